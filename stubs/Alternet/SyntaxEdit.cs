// Stand-in for Alternet.Editor.SyntaxEdit, the code editor of the Sky script window: a multi-line text
// box that holds, edits, loads, saves and prints the script, with a gutter (click it to raise
// GutterClick, bookmarks are marked in it), the caret Position, the selection, and a completion list
// that opens after a CodeCompletionChars character when NeedCodeCompletion asks for it.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Printing;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using Alternet.Syntax;
using Alternet.Syntax.CodeCompletion;

namespace Alternet.Editor
{
    [Flags]
    public enum GutterOptions { }

    [Flags]
    public enum SelectionOptions { }

    public class EditGutter
    {
        public GutterOptions Options { get; set; }
    }

    public class EditSelection
    {
        private readonly TextBox m_text;
        internal EditSelection(TextBox text) { m_text = text; }

        public SelectionOptions Options { get; set; }

        /// <summary>Replaces the selection (or inserts at the caret) with s.</summary>
        public void InsertString(string s) => m_text.SelectedText = s;
    }

    /// <summary>Bookmarks by index; each marks a position (X column, Y line).</summary>
    public class BookMarkList
    {
        internal readonly Dictionary<int, Point> Marks = new Dictionary<int, Point>();
        internal event EventHandler Changed;

        public int Count => Marks.Count;

        public void SetBookMark(Point position, int index) { Marks[index] = position; Changed?.Invoke(this, EventArgs.Empty); }

        public void ClearBookMark(int index) { Marks.Remove(index); Changed?.Invoke(this, EventArgs.Empty); }
    }

    public class EditSource
    {
        public BookMarkList BookMarks { get; } = new BookMarkList();
    }

    /// <summary>Prints the text, as many lines to a page as fit.</summary>
    public class EditPrinting
    {
        private readonly SyntaxEdit m_edit;
        private readonly PrintDocument m_document = new PrintDocument();
        private int m_nextLine;

        internal EditPrinting(SyntaxEdit edit)
        {
            m_edit = edit;
            m_document.BeginPrint += (s, e) => m_nextLine = 0;
            m_document.PrintPage += PrintPage;
            PrintDialog = new PrintDialog { Document = m_document, UseEXDialog = true };
        }

        public PrintDialog PrintDialog { get; }

        public void Print() => m_document.Print();

        private void PrintPage(object sender, PrintPageEventArgs e)
        {
            string[] lines = m_edit.Text.Replace("\r\n", "\n").Split('\n');
            Font font = m_edit.EditorFont;
            float y = e.MarginBounds.Top, lineHeight = font.GetHeight(e.Graphics);
            while (m_nextLine < lines.Length && y + lineHeight <= e.MarginBounds.Bottom)
            {
                e.Graphics.DrawString(lines[m_nextLine++], font, Brushes.Black, e.MarginBounds.Left, y);
                y += lineHeight;
            }
            e.HasMorePages = m_nextLine < lines.Length;
        }
    }

    public class SyntaxEdit : UserControl
    {
        private readonly TextBox m_text;
        private readonly Panel m_gutter;
        private readonly ListBox m_completion;
        private List<IListMember> m_completionItems = new List<IListMember>();

        public SyntaxEdit()
        {
            // The text is held in a plain TextBox in one fixed monospace font, and nothing in this
            // stub reads Lexer, so the script is never coloured, unlike Alternet's SyntaxEdit,
            // which highlights its text through the parser set as its Lexer.
            m_text = new TextBox
            {
                Multiline = true, AcceptsReturn = true, AcceptsTab = true, WordWrap = false,
                ScrollBars = ScrollBars.Both, BorderStyle = BorderStyle.None, Dock = DockStyle.Fill,
                Font = new Font(FontFamily.GenericMonospace, 10f),
            };
            m_gutter = new Panel { Dock = DockStyle.Left, Width = 18, BackColor = SystemColors.Control };
            m_completion = new ListBox { Visible = false, Width = 220, Height = 140, IntegralHeight = false };
            Controls.Add(m_completion);
            Controls.Add(m_text);
            Controls.Add(m_gutter);

            Gutter = new EditGutter();
            Selection = new EditSelection(m_text);
            Source = new EditSource();
            Printing = new EditPrinting(this);

            m_gutter.Paint += PaintGutter;
            m_gutter.MouseDown += GutterMouseDown;
            Source.BookMarks.Changed += (s, e) => m_gutter.Invalidate();
            m_text.TextChanged += (s, e) => { m_gutter.Invalidate(); OnTextChanged(e); };
            m_text.KeyUp += (s, e) => m_gutter.Invalidate();
            m_text.MouseWheel += (s, e) => m_gutter.Invalidate();
            m_text.Click += (s, e) => OnClick(e);
            m_text.DragOver += (s, e) => OnDragOver(e);
            m_text.DragDrop += (s, e) => OnDragDrop(e);
            m_text.KeyDown += TextKeyDown;
            m_text.KeyPress += TextKeyPress;
            m_completion.DoubleClick += (s, e) => InsertCompletion();
            m_completion.KeyDown += TextKeyDown;
        }

        public SyntaxEdit(IContainer container) : this() { container?.Add(this); }

        public EditGutter Gutter { get; }
        public EditSelection Selection { get; }
        public EditSource Source { get; }
        public EditPrinting Printing { get; }

        /// <summary>The parser that colours the text; the editor holds it.</summary>
        public Lexer Lexer { get; set; }

        public char[] CodeCompletionChars { get; set; } = new char[0];

        public event EventHandler<CodeCompletionArgs> NeedCodeCompletion;
        public event EventHandler GutterClick;

        internal Font EditorFont => m_text.Font;

        [Browsable(true)]
        public override string Text
        {
            get => m_text.Text;
            set { m_text.Text = value; m_text.Modified = false; }
        }

        public bool ReadOnly { get => m_text.ReadOnly; set => m_text.ReadOnly = value; }

        /// <summary>True once the text was edited after the last load, save or Text assignment.</summary>
        public bool Modified { get => m_text.Modified; set => m_text.Modified = value; }

        public override bool AllowDrop { get => base.AllowDrop; set { base.AllowDrop = value; m_text.AllowDrop = value; } }

        /// <summary>The caret: X is the column, Y the line (both from 0).</summary>
        public Point Position
        {
            get
            {
                int pos = m_text.SelectionStart;
                return new Point(pos - LineStart(pos), m_text.Text.Take(pos).Count(c => c == '\n'));
            }
        }

        // Counted from the text itself (the text box's own line functions count from 1 under Mono).
        private int LineStart(int index) => index == 0 ? 0 : m_text.Text.LastIndexOf('\n', Math.Min(index, m_text.TextLength) - 1) + 1;

        private int FirstCharOfLine(int line)
        {
            int index = 0;
            for (int i = 0; i < line; i++)
            {
                index = m_text.Text.IndexOf('\n', index) + 1;
                if (index == 0) return -1;
            }
            return index;
        }

        public void LoadFile(string fileName)
        {
            Text = File.ReadAllText(fileName);
        }

        public void SaveFile(string fileName)
        {
            File.WriteAllText(fileName, m_text.Text);
            m_text.Modified = false;
        }

        /// <summary>The word (letters, digits, underscores) the caret is in or next to.</summary>
        public string GetTextAtCursor()
        {
            string text = m_text.Text;
            int start = Math.Min(m_text.SelectionStart, text.Length), end = start;
            while (start > 0 && IsWordChar(text[start - 1])) start--;
            while (end < text.Length && IsWordChar(text[end])) end++;
            return text.Substring(start, end - start);
        }

        private static bool IsWordChar(char c) => char.IsLetterOrDigit(c) || c == '_';

        protected override void OnGotFocus(EventArgs e)
        {
            base.OnGotFocus(e);
            m_text.Focus();
        }

        private void PaintGutter(object sender, PaintEventArgs e)
        {
            int lineHeight = m_text.Font.Height;
            foreach (Point mark in Source.BookMarks.Marks.Values)
            {
                int first = FirstCharOfLine(mark.Y);
                if (first < 0) continue;
                int y = m_text.GetPositionFromCharIndex(first).Y;
                e.Graphics.FillEllipse(Brushes.SteelBlue, 4, y + (lineHeight - 10) / 2, 10, 10);
            }
        }

        /// <summary>A click in the gutter puts the caret at the start of that line, then raises GutterClick.</summary>
        private void GutterMouseDown(object sender, MouseEventArgs e)
        {
            m_text.Select(LineStart(m_text.GetCharIndexFromPosition(new Point(1, e.Y))), 0);
            GutterClick?.Invoke(this, EventArgs.Empty);
            m_gutter.Invalidate();
        }

        private void TextKeyPress(object sender, KeyPressEventArgs e)
        {
            if (m_text.ReadOnly || CodeCompletionChars == null || !CodeCompletionChars.Contains(e.KeyChar)) return;
            // Ask once the typed character is in the text.
            BeginInvoke(new Action(() =>
            {
                var args = new CodeCompletionArgs();
                NeedCodeCompletion?.Invoke(this, args);
                if (args.NeedShow && args.Provider != null && args.Provider.Count > 0) ShowCompletion(args.Provider);
            }));
        }

        private void ShowCompletion(IListMembers provider)
        {
            m_completionItems = provider.ToList();
            m_completion.Items.Clear();
            m_completion.Items.AddRange(m_completionItems.Select(item => (object)Regex.Replace(item.DisplayText ?? item.Name ?? "", "<[^>]*>", "")).ToArray());
            m_completion.SelectedIndex = 0;
            Point caret = m_text.GetPositionFromCharIndex(Math.Max(m_text.SelectionStart - 1, 0));
            m_completion.Location = new Point(
                Math.Min(m_text.Left + caret.X, Math.Max(ClientSize.Width - m_completion.Width, 0)),
                Math.Min(m_text.Top + caret.Y + m_text.Font.Height, Math.Max(ClientSize.Height - m_completion.Height, 0)));
            m_completion.Visible = true;
            m_completion.BringToFront();
        }

        private void TextKeyDown(object sender, KeyEventArgs e)
        {
            if (!m_completion.Visible) return;
            switch (e.KeyCode)
            {
                case Keys.Down: m_completion.SelectedIndex = Math.Min(m_completion.SelectedIndex + 1, m_completion.Items.Count - 1); break;
                case Keys.Up: m_completion.SelectedIndex = Math.Max(m_completion.SelectedIndex - 1, 0); break;
                case Keys.Enter: case Keys.Tab: InsertCompletion(); break;
                case Keys.Escape: m_completion.Visible = false; break;
                default: m_completion.Visible = false; return;
            }
            e.Handled = e.SuppressKeyPress = true;
        }

        private void InsertCompletion()
        {
            if (m_completion.SelectedIndex >= 0) m_text.SelectedText = m_completionItems[m_completion.SelectedIndex].Name;
            m_completion.Visible = false;
            m_text.Focus();
        }
    }
}
