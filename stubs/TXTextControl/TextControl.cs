// Stand-in for TX Text Control's TextControl (and its Selection, HypertextLinks, Images, LoadSettings,
// SaveSettings and format enums): a RichTextBox that loads and saves its document in the StreamTypes
// 001_coRTex uses. Plain text and RTF are read and written as such; HTML and XML as plain documents of
// paragraphs (HTML keeps hypertext links); PDF is written as plain text pages (it cannot be loaded);
// a style sheet is plain text; the internal and Word formats are kept as RTF.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using System.Xml.Linq;

namespace TXTextControl
{
    /// <summary>
    /// A RichTextBox subclass holds the document, and Selection, HypertextLinks and Images act on
    /// its selection. Links keep one-based positions. OnTextChanged compares the new text with the
    /// previous text by their common prefix and suffix, moves links that lie after the edit and
    /// drops links the edit overlaps. Load and Save switch on the StreamType. HTML goes through
    /// SetHtml and GetHtml, which map block ends to newlines and keep anchors as links, and XML
    /// uses p elements. PDF output is built by hand, with one Helvetica text stream per 60-line
    /// page and an xref table of byte offsets. Setting a bar property calls that bar's Attach.
    /// </summary>
    public enum StreamType { PlainText, RichTextFormat, HTMLFormat, InternalFormat, InternalUnicodeFormat, WordprocessingML, XMLFormat, CascadingStyleSheet, AdobePDF }
    public enum StringStreamType { HTMLFormat }
    public enum EditMode { Edit, ReadOnly }
    public enum BorderStyle { None, FixedSingle }
    public enum FontUnderlineStyle { None, Single }
    public enum HorizontalAlignment { Left }
    public enum ImageInsertionMode { AsCharacter }
    public enum LineEndType { CarriageReturnLineFeed }

    public class LoadSettings
    {
        public string DocumentBasePath { get; set; }
    }

    public class SaveSettings
    {
        public LineEndType LineEndType { get; set; }
        /// <summary>The file the last Save with these settings wrote.</summary>
        public string SavedFile { get; internal set; }
    }

    /// <summary>An image to insert; adding it asks the user for its file.</summary>
    public class Image
    {
    }

    public class HypertextLink
    {
        internal TextControl Owner;
        private string m_text;

        public HypertextLink(string text, string target) { m_text = text; Target = target; }

        /// <summary>One-based character position of the link text.</summary>
        public int Start { get; internal set; }
        public int Length => m_text.Length;
        public string Target { get; set; }
        public string Text
        {
            get => m_text;
            set
            {
                if (Owner != null)
                {
                    Owner.EditedLink = this;
                    Owner.Select(Start - 1, m_text.Length);
                    Owner.SelectedText = value;
                    Owner.EditedLink = null;
                }
                m_text = value;
            }
        }
    }

    public class HypertextLinkCollection : IEnumerable<HypertextLink>
    {
        private readonly TextControl m_owner;
        internal readonly List<HypertextLink> Items = new List<HypertextLink>();
        internal HypertextLinkCollection(TextControl owner) { m_owner = owner; }

        /// <summary>The link at the current input position, or Nothing.</summary>
        public HypertextLink GetItem()
        {
            int pos = m_owner.SelectionStart + 1;
            return Items.FirstOrDefault(l => pos >= l.Start && pos <= l.Start + l.Length);
        }

        /// <summary>Inserts the link's text at the input position.</summary>
        public void Add(HypertextLink link)
        {
            int pos = m_owner.SelectionStart;
            m_owner.SelectedText = link.Text;
            Insert(link, pos);
        }

        internal void Insert(HypertextLink link, int zeroBasedPos)
        {
            link.Owner = m_owner;
            link.Start = zeroBasedPos + 1;
            Items.Add(link);
        }

        public IEnumerator<HypertextLink> GetEnumerator() => Items.ToList().GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
    }

    public class ImageCollection
    {
        private readonly TextControl m_owner;
        internal ImageCollection(TextControl owner) { m_owner = owner; }

        public bool Add(Image image, HorizontalAlignment alignment) => Add(image, alignment, -1, ImageInsertionMode.AsCharacter);

        /// <summary>Inserts the image file the user picks as a character at textPosition (-1: the input position).</summary>
        public bool Add(Image image, HorizontalAlignment alignment, int textPosition, ImageInsertionMode insertionMode)
        {
            string file;
            using (var dlg = new OpenFileDialog { Filter = "Images|*.png;*.jpg;*.jpeg;*.bmp;*.gif|All files|*.*" })
            {
                if (dlg.ShowDialog(m_owner) != DialogResult.OK) return false;
                file = dlg.FileName;
            }
            byte[] png;
            Size size;
            using (var bmp = new Bitmap(file))
            using (var ms = new MemoryStream())
            {
                bmp.Save(ms, System.Drawing.Imaging.ImageFormat.Png);
                png = ms.ToArray();
                size = bmp.Size;
            }
            if (textPosition >= 0) m_owner.Select(textPosition, 0);
            var rtf = new StringBuilder(@"{\rtf1{\pict\pngblip\picw" + size.Width + @"\pich" + size.Height + " ");
            foreach (byte b in png) rtf.Append(b.ToString("x2"));
            m_owner.SelectedRtf = rtf.Append("}}").ToString();
            return true;
        }
    }

    public class Selection
    {
        private readonly TextControl m_owner;
        internal Selection(TextControl owner) { m_owner = owner; }

        public int Start { get => m_owner.SelectionStart; set => m_owner.SelectionStart = value; }
        public int Length { get => m_owner.SelectionLength; set => m_owner.SelectionLength = value; }
        public string Text { get => m_owner.SelectedText; set => m_owner.SelectedText = value; }
        public Color ForeColor { get => m_owner.SelectionColor; set => m_owner.SelectionColor = value; }

        public FontUnderlineStyle Underline
        {
            get => (m_owner.SelectionFont ?? m_owner.Font).Underline ? FontUnderlineStyle.Single : FontUnderlineStyle.None;
            set
            {
                Font f = m_owner.SelectionFont ?? m_owner.Font;
                FontStyle style = value == FontUnderlineStyle.Single ? f.Style | FontStyle.Underline : f.Style & ~FontStyle.Underline;
                m_owner.SelectionFont = new Font(f, style);
            }
        }
    }

    public class TextControl : RichTextBox
    {
        private string m_lastText = "";
        internal HypertextLink EditedLink;
        private ButtonBar m_buttonBar;
        private RulerBar m_rulerBar;
        private StatusBar m_statusBar;

        public TextControl()
        {
            Selection = new Selection(this);
            HypertextLinks = new HypertextLinkCollection(this);
            Images = new ImageCollection(this);
        }

        /// <summary>Keeps the links on their text: those after an edit move with it, those it cuts into are dropped.</summary>
        protected override void OnTextChanged(EventArgs e)
        {
            string text = Text;
            int prefix = 0, suffix = 0;
            while (prefix < text.Length && prefix < m_lastText.Length && text[prefix] == m_lastText[prefix]) prefix++;
            while (suffix < text.Length - prefix && suffix < m_lastText.Length - prefix
                   && text[text.Length - 1 - suffix] == m_lastText[m_lastText.Length - 1 - suffix]) suffix++;
            int oldEnd = m_lastText.Length - suffix, delta = text.Length - m_lastText.Length;
            foreach (HypertextLink link in HypertextLinks.Items.ToList())
            {
                if (link == EditedLink || link.Start - 1 + link.Length <= prefix) continue;
                if (link.Start - 1 >= oldEnd) link.Start += delta;
                else HypertextLinks.Items.Remove(link);
            }
            m_lastText = text;
            base.OnTextChanged(e);
        }

        public Selection Selection { get; }
        public HypertextLinkCollection HypertextLinks { get; }
        public ImageCollection Images { get; }

        public ButtonBar ButtonBar { get => m_buttonBar; set { m_buttonBar = value; value?.Attach(this); } }
        public RulerBar RulerBar { get => m_rulerBar; set { m_rulerBar = value; value?.Attach(this); } }
        public StatusBar StatusBar { get => m_statusBar; set { m_statusBar = value; value?.Attach(this); } }

        public EditMode EditMode
        {
            get => ReadOnly ? EditMode.ReadOnly : EditMode.Edit;
            set { ReadOnly = value == EditMode.ReadOnly; BackColor = SystemColors.Window; }
        }

        public new BorderStyle BorderStyle
        {
            get => base.BorderStyle == System.Windows.Forms.BorderStyle.None ? BorderStyle.None : BorderStyle.FixedSingle;
            set => base.BorderStyle = value == BorderStyle.None ? System.Windows.Forms.BorderStyle.None : System.Windows.Forms.BorderStyle.FixedSingle;
        }

        /// <summary>Deletes the selected text.</summary>
        public new void Clear() => SelectedText = "";

        /// <summary>Empties the document: text, formatting and links.</summary>
        public void ResetContents()
        {
            base.Clear();
            HypertextLinks.Items.Clear();
            SelectAll();
            SelectionFont = Font;
            SelectionColor = ForeColor;
        }

        public void Load(string path, StreamType streamType) => Load(path, streamType, null);

        public void Load(string path, StreamType streamType, LoadSettings settings)
        {
            switch (streamType)
            {
                case StreamType.PlainText:
                case StreamType.CascadingStyleSheet:
                    string text = File.ReadAllText(path);
                    ResetContents();
                    Text = text;
                    break;
                case StreamType.HTMLFormat:
                    string html = File.ReadAllText(path);
                    ResetContents();
                    SetHtml(html);
                    break;
                case StreamType.XMLFormat:
                    XElement root = XDocument.Load(path).Root;
                    var paragraphs = root.Descendants("p").Select(p => p.Value).ToList();
                    ResetContents();
                    Text = paragraphs.Count > 0 ? string.Join("\n", paragraphs) : root.Value;
                    break;
                case StreamType.AdobePDF:
                    throw new NotSupportedException("PDF documents can be saved, not loaded.");
                default:
                    ResetContents();
                    LoadFile(path, RichTextBoxStreamType.RichText);
                    break;
            }
            Modified = false;
        }

        public void Save(string path, StreamType streamType, SaveSettings settings)
        {
            string text = Text.Replace("\r\n", "\n").Replace("\n", "\r\n");
            switch (streamType)
            {
                case StreamType.PlainText:
                case StreamType.CascadingStyleSheet:
                    File.WriteAllText(path, text);
                    break;
                case StreamType.HTMLFormat:
                    File.WriteAllText(path, GetHtml());
                    break;
                case StreamType.XMLFormat:
                    new XDocument(new XElement("document", Lines.Select(l => new XElement("p", l)))).Save(path);
                    break;
                case StreamType.AdobePDF:
                    File.WriteAllBytes(path, PlainPdf(Lines));
                    break;
                default:
                    SaveFile(path, RichTextBoxStreamType.RichText);
                    break;
            }
            if (settings != null) settings.SavedFile = path;
            Modified = false;
        }

        public void Save(out string text, StringStreamType streamType) => text = GetHtml();

        private string GetHtml()
        {
            var sb = new StringBuilder("<html>\r\n<head><meta charset=\"utf-8\"></head>\r\n<body>\r\n<p>");
            string doc = Text.Replace("\r\n", "\n");
            var links = HypertextLinks.Items.OrderBy(l => l.Start).ToList();
            int i = 0;
            while (i < doc.Length)
            {
                HypertextLink link = links.FirstOrDefault(l => l.Start - 1 == i && l.Length > 0);
                if (link != null)
                {
                    sb.Append("<a href=\"").Append(WebUtility.HtmlEncode(link.Target)).Append("\">")
                      .Append(WebUtility.HtmlEncode(link.Text)).Append("</a>");
                    i += link.Length;
                    continue;
                }
                sb.Append(doc[i] == '\n' ? "</p>\r\n<p>" : WebUtility.HtmlEncode(doc[i].ToString()));
                i++;
            }
            return sb.Append("</p>\r\n</body>\r\n</html>\r\n").ToString();
        }

        /// <summary>Takes the text of an HTML document: block ends become line breaks, links are kept.</summary>
        private void SetHtml(string html)
        {
            html = Regex.Replace(html, @"<(head|script|style)\b.*?</\1\s*>", "", RegexOptions.Singleline | RegexOptions.IgnoreCase);
            var sb = new StringBuilder();
            HypertextLink open = null;
            var found = new List<HypertextLink>();
            foreach (Match m in Regex.Matches(html, @"<(/?)(\w+)([^>]*)>|[^<]+", RegexOptions.Singleline))
            {
                if (!m.Value.StartsWith("<"))
                {
                    string piece = Regex.Replace(WebUtility.HtmlDecode(m.Value), @"\s+", " ");
                    if (sb.Length == 0 || sb[sb.Length - 1] == '\n') piece = piece.TrimStart();
                    sb.Append(piece);
                    continue;
                }
                string tag = m.Groups[2].Value.ToLowerInvariant();
                bool closing = m.Groups[1].Value == "/";
                if (tag == "a" && !closing)
                {
                    Match href = Regex.Match(m.Groups[3].Value, "href\\s*=\\s*[\"']?([^\"'\\s>]*)", RegexOptions.IgnoreCase);
                    open = new HypertextLink("", WebUtility.HtmlDecode(href.Groups[1].Value)) { Start = sb.Length + 1 };
                }
                else if (tag == "a" && open != null)
                {
                    open = new HypertextLink(sb.ToString(open.Start - 1, sb.Length - open.Start + 1), open.Target) { Start = open.Start };
                    found.Add(open);
                    open = null;
                }
                else if (tag == "br" || (closing && (tag == "p" || tag == "div" || tag == "li" || tag == "tr" || Regex.IsMatch(tag, "^h[1-6]$"))))
                {
                    sb.Append('\n');
                }
            }
            Text = sb.ToString().TrimEnd('\n', ' ');
            foreach (HypertextLink link in found) HypertextLinks.Insert(link, link.Start - 1);
        }

        /// <summary>A PDF of the lines in 11-point Helvetica, 60 lines to an A4 page.</summary>
        private static byte[] PlainPdf(string[] lines)
        {
            const int perPage = 60;
            var pages = new List<string>();
            for (int p = 0; p == 0 || p * perPage < lines.Length; p++)
            {
                var content = new StringBuilder("BT /F1 11 Tf 13 TL 50 800 Td\n");
                foreach (string line in lines.Skip(p * perPage).Take(perPage))
                    content.Append('(').Append(line.Replace("\\", "\\\\").Replace("(", "\\(").Replace(")", "\\)")).Append(") Tj T*\n");
                pages.Add(content.Append("ET").ToString());
            }
            var objects = new List<string>
            {
                "<< /Type /Catalog /Pages 2 0 R >>",
                "<< /Type /Pages /Kids [" + string.Join(" ", pages.Select((_, i) => (4 + 2 * i) + " 0 R")) + "] /Count " + pages.Count + " >>",
                "<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica /Encoding /WinAnsiEncoding >>",
            };
            for (int i = 0; i < pages.Count; i++)
            {
                objects.Add("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Resources << /Font << /F1 3 0 R >> >> /Contents " + (5 + 2 * i) + " 0 R >>");
                objects.Add("<< /Length " + pages[i].Length + " >>\nstream\n" + pages[i] + "\nendstream");
            }
            Encoding latin = Encoding.GetEncoding(1252);
            var pdf = new StringBuilder("%PDF-1.4\n");
            var offsets = new List<int>();
            for (int i = 0; i < objects.Count; i++)
            {
                offsets.Add(latin.GetByteCount(pdf.ToString()));
                pdf.Append(i + 1).Append(" 0 obj\n").Append(objects[i]).Append("\nendobj\n");
            }
            int xref = latin.GetByteCount(pdf.ToString());
            pdf.Append("xref\n0 ").Append(objects.Count + 1).Append("\n0000000000 65535 f \n");
            foreach (int o in offsets) pdf.Append(o.ToString("D10", CultureInfo.InvariantCulture)).Append(" 00000 n \n");
            pdf.Append("trailer\n<< /Size ").Append(objects.Count + 1).Append(" /Root 1 0 R >>\nstartxref\n").Append(xref).Append("\n%%EOF\n");
            return latin.GetBytes(pdf.ToString());
        }
    }
}
