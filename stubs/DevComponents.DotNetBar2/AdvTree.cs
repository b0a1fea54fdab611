// Stand-in for DevComponents.AdvTree (AdvTree, Node, NodeCollection, Cell, NodeConnector and their
// events) and for DotNetBar.Controls.ComboTree: a tree drawn row by row in a scrolling panel, with
// nodes that host controls, multi-selection and in-place text editing.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevComponents.DotNetBar;

namespace DevComponents.AdvTree
{
    public class AdvTreeNodeEventArgs : EventArgs
    {
        internal AdvTreeNodeEventArgs(bool byMouse, Node node) { ByMouse = byMouse; Node = node; }
        internal bool ByMouse { get; }
        public Node Node { get; }
    }

    public class CellEditEventArgs : EventArgs
    {
        /// <summary>
        /// Each event gets a new Cell that knows only its node. In DevComponents' AdvTree, a node
        /// holds its own cells, and the edit events pass the cell being edited.
        /// </summary>
        internal CellEditEventArgs(Node node, string newText) { Cell = new Cell { Parent = node }; NewText = newText; }
        public Cell Cell { get; }
        public string NewText { get; set; }
        public bool Cancel { get; set; }
        public bool IsUserCanceled { get; internal set; }
    }

    /// <summary>The colour of the node connectors (the expand triangles are drawn in it).</summary>
    public class NodeConnector
    {
        public Color LineColor { get; set; } = SystemColors.ControlText;
    }

    /// <summary>The cell of a node whose text is edited.</summary>
    public class Cell
    {
        public Node Parent { get; internal set; }
    }

    /// <summary>A node of an AdvTree: text, image, tag, child nodes and optionally a hosted control.</summary>
    public class Node
    {
        string m_Text = "";
        bool m_Expanded;
        bool m_Visible = true;
        Control m_HostedControl;

        public Node() { Nodes = new NodeCollection(this); }
        public Node(string text) : this() { m_Text = text ?? ""; }

        public NodeCollection Nodes { get; }
        public string Name { get; set; }
        public object Tag { get; set; }
        public string Text { get { return m_Text; } set { m_Text = value ?? ""; Invalidate(); } }
        public int ImageIndex { get; set; } = -1;
        public bool Editable { get; set; } = true;
        public bool FullRowBackground { get; set; }
        public ElementStyle Style { get; set; }
        public ElementStyle StyleExpanded { get; set; }
        public bool Visible { get { return m_Visible; } set { m_Visible = value; Invalidate(); } }
        public bool Expanded
        {
            get { return m_Expanded; }
            set { if (m_Expanded == value) return; m_Expanded = value; Invalidate(); }
        }
        public void Expand() { Expanded = true; }
        internal void CollapseAll() { Expanded = false; foreach (Node n in Nodes) n.CollapseAll(); }
        /// <summary>A control shown in the node's row, below the node's text.</summary>
        public Control HostedControl
        {
            get { return m_HostedControl; }
            set
            {
                m_HostedControl = value;
                var tree = TreeControl;
                if (value != null && tree != null && value.Parent != tree) tree.Controls.Add(value);
                Invalidate();
            }
        }
        internal object OwnerObject;
        public Node Parent { get { return OwnerObject as Node; } }
        internal AdvTree TreeControl { get { return OwnerObject is Node ? ((Node)OwnerObject).TreeControl : OwnerObject as AdvTree; } }
        public int Level { get { return Parent == null ? 0 : Parent.Level + 1; } }
        public int Index
        {
            get
            {
                var owner = Parent != null ? Parent.Nodes : TreeControl?.Nodes;
                return owner == null ? -1 : owner.IndexOf(this);
            }
        }
        internal void EnsureVisible() { for (Node p = Parent; p != null; p = p.Parent) p.Expanded = true; }
        internal void Invalidate() { TreeControl?.RefreshLayout(); }
    }

    /// <summary>The child nodes of a tree or a node.</summary>
    public class NodeCollection : Collection<Node>
    {
        readonly object m_Owner;
        internal NodeCollection(object owner) { m_Owner = owner; }
        public void AddRange(Node[] nodes) { foreach (var n in nodes) Add(n); }
        AdvTree Tree { get { return m_Owner as AdvTree ?? (m_Owner as Node)?.TreeControl; } }
        protected override void InsertItem(int index, Node item)
        {
            item.OwnerObject = m_Owner;
            base.InsertItem(index, item);
            Tree?.NodeAdded(item);
        }
        protected override void RemoveItem(int index)
        {
            Node n = this[index];
            AdvTree tree = Tree;
            base.RemoveItem(index);
            tree?.NodeRemoved(n);
            n.OwnerObject = null;
        }
        protected override void ClearItems()
        {
            AdvTree tree = Tree;
            var old = new List<Node>(this);
            base.ClearItems();
            foreach (var n in old) { tree?.NodeRemoved(n); n.OwnerObject = null; }
        }
    }

    /// <summary>A tree drawn in rows: click the triangle (or double-click) to expand, click to select
    /// (Ctrl-click adds with MultiSelect), F2 or a click on the selected node edits its text.</summary>
    public class AdvTree : Panel, ISupportInitialize
    {
        /// <summary>
        /// A row has one text area per node, with no columns, unlike DevComponents' AdvTree, whose
        /// nodes can show several cells in columns.
        /// </summary>
        class Row { public Node Node; public int Y; public int Height; public int X; }

        readonly List<Row> m_Rows = new List<Row>();
        readonly List<Node> m_Selected = new List<Node>();
        TextBox m_Editor;
        Node m_EditNode;
        int m_Update;
        bool m_LayoutPending;
        const int Indent = 16;

        public AdvTree()
        {
            Nodes = new NodeCollection(this);
            AutoScroll = true;
            BackColor = SystemColors.Window;
            BorderStyle = BorderStyle.FixedSingle;
            SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer | ControlStyles.AllPaintingInWmPaint | ControlStyles.Selectable, true);
        }

        public NodeCollection Nodes { get; }
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public Collection<ElementStyle> Styles { get; } = new Collection<ElementStyle>();
        public ElementStyle NodeStyle { get; set; }
        public NodeConnector NodesConnector { get; set; }
        /// <summary>
        /// This stub stores this value and never reads it: OnPaint always draws a triangle.
        /// DevComponents' AdvTree draws the expand button in the style chosen here.
        /// </summary>
        public eExpandButtonType ExpandButtonType { get; set; }
        public ImageList ImageList { get; set; }
        public string PathSeparator { get; set; }
        public string LicenseKey { get; set; }
        public bool MultiSelect { get; set; }
        public eMultiSelectRule MultiSelectRule { get; set; }
        public bool CellEdit { get; set; }

        public event EventHandler<AdvTreeNodeEventArgs> AfterNodeSelect;
        public event EventHandler<AdvTreeNodeEventArgs> AfterNodeDeselect;
        public event EventHandler<CellEditEventArgs> BeforeCellEdit;
        public event EventHandler<CellEditEventArgs> AfterCellEdit;

        public void BeginInit() { m_Update++; }
        public void EndInit() { if (--m_Update <= 0) { m_Update = 0; RefreshLayout(); } }

        /// <summary>The selected nodes, in selection order.</summary>
        public ReadOnlyCollection<Node> SelectedNodes { get { return m_Selected.AsReadOnly(); } }

        public Node SelectedNode
        {
            get { return m_Selected.Count > 0 ? m_Selected[m_Selected.Count - 1] : null; }
            set { SelectOnly(value, false); }
        }

        void SelectOnly(Node node, bool byMouse)
        {
            if (m_Selected.Count == 1 && m_Selected[0] == node) return;
            var old = new List<Node>(m_Selected);
            m_Selected.Clear();
            foreach (var n in old) if (n != node) AfterNodeDeselect?.Invoke(this, new AdvTreeNodeEventArgs(byMouse, n));
            if (node != null)
            {
                m_Selected.Add(node);
                node.EnsureVisible();
                RefreshLayout();
                AfterNodeSelect?.Invoke(this, new AdvTreeNodeEventArgs(byMouse, node));
            }
            Invalidate();
        }

        void ToggleSelect(Node node)
        {
            if (m_Selected.Remove(node)) AfterNodeDeselect?.Invoke(this, new AdvTreeNodeEventArgs(true, node));
            else
            {
                m_Selected.Add(node);
                AfterNodeSelect?.Invoke(this, new AdvTreeNodeEventArgs(true, node));
            }
            Invalidate();
        }

        public void CollapseAll() { BeginInit(); foreach (Node n in Nodes) n.CollapseAll(); EndInit(); }

        public Node GetNodeAt(Point p)
        {
            int cy = p.Y - AutoScrollPosition.Y;
            foreach (var r in m_Rows) if (cy >= r.Y && cy < r.Y + r.Height) return r.Node;
            return null;
        }

        internal void NodeAdded(Node node)
        {
            if (node.HostedControl != null && node.HostedControl.Parent != this) Controls.Add(node.HostedControl);
            foreach (Node child in node.Nodes) NodeAdded(child);
            RefreshLayout();
        }
        internal void NodeRemoved(Node node)
        {
            if (m_Selected.Remove(node)) AfterNodeDeselect?.Invoke(this, new AdvTreeNodeEventArgs(false, node));
            if (node.HostedControl != null && node.HostedControl.Parent == this) node.HostedControl.Visible = false;
            foreach (Node child in node.Nodes) NodeRemoved(child);
            RefreshLayout();
        }

        internal void RefreshLayout()
        {
            if (m_Update > 0) { m_LayoutPending = true; return; }
            m_LayoutPending = false;
            m_Rows.Clear();
            int y = 0;
            int width = 0;
            foreach (Node n in Nodes) y = LayoutNode(n, y, true, ref width);
            AutoScrollMinSize = new Size(width, y);
            Invalidate();
        }

        int RowHeight { get { return Math.Max(Font.Height + 6, ImageList != null ? ImageList.ImageSize.Height + 2 : 0); } }

        int LayoutNode(Node node, int y, bool shown, ref int width)
        {
            Control hosted = node.HostedControl;
            bool rowShown = shown && node.Visible;
            if (rowShown)
            {
                int x = node.Level * Indent + Indent + (ImageList != null ? ImageList.ImageSize.Width + 2 : 0);
                int h = RowHeight;
                var row = new Row { Node = node, Y = y, X = x };
                if (hosted != null)
                {
                    // A node in view shows its control, also one the program hid while its node was collapsed.
                    hosted.Visible = true;
                    int textH = string.IsNullOrEmpty(node.Text) ? 0 : RowHeight;
                    hosted.Location = new Point(x + AutoScrollPosition.X, y + textH + 2 + AutoScrollPosition.Y);
                    h = textH + hosted.Height + 4;
                    width = Math.Max(width, x + hosted.Width + 4);
                }
                width = Math.Max(width, x + TextRenderer.MeasureText(node.Text, Font).Width + 8);
                row.Height = h;
                m_Rows.Add(row);
                y += h;
            }
            else if (hosted != null) hosted.Visible = false;
            foreach (Node child in node.Nodes) y = LayoutNode(child, y, rowShown && node.Expanded, ref width);
            return y;
        }

        protected override void OnFontChanged(EventArgs e) { base.OnFontChanged(e); RefreshLayout(); }
        protected override void OnHandleCreated(EventArgs e) { base.OnHandleCreated(e); RefreshLayout(); }
        protected override void OnScroll(ScrollEventArgs se) { base.OnScroll(se); Invalidate(); }
        protected override void OnMouseWheel(MouseEventArgs e) { base.OnMouseWheel(e); Invalidate(); }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            if (m_LayoutPending && m_Update == 0) RefreshLayout();
            Graphics g = e.Graphics;
            Point off = AutoScrollPosition;
            Color lineColor = NodesConnector?.LineColor ?? SystemColors.ControlDark;
            foreach (var r in m_Rows)
            {
                Node n = r.Node;
                int y = r.Y + off.Y, textH = RowHeight;
                bool sel = m_Selected.Contains(n);
                Rectangle textRect = new Rectangle(r.X + off.X, y, TextRenderer.MeasureText(g, n.Text, Font).Width + 6, textH);
                ElementStyle style = n.Expanded && n.StyleExpanded != null ? n.StyleExpanded : n.Style ?? NodeStyle;
                if (style != null && !style.BackColor.IsEmpty)
                {
                    Rectangle back = n.FullRowBackground ? new Rectangle(0, y, Math.Max(ClientSize.Width, AutoScrollMinSize.Width), r.Height) : textRect;
                    using (var b = new SolidBrush(style.BackColor)) g.FillRectangle(b, back);
                }
                if (sel)
                {
                    Rectangle back = n.FullRowBackground ? new Rectangle(0, y, Math.Max(ClientSize.Width, AutoScrollMinSize.Width), textH) : textRect;
                    g.FillRectangle(Focused ? SystemBrushes.Highlight : SystemBrushes.ControlLight, back);
                }
                int gx = n.Level * Indent + off.X + 4, gy = y + textH / 2;
                if (n.Nodes.Count > 0)
                {
                    Point[] tri = n.Expanded ? new[] { new Point(gx, gy - 3), new Point(gx + 8, gy - 3), new Point(gx + 4, gy + 2) }
                                             : new[] { new Point(gx + 2, gy - 4), new Point(gx + 2, gy + 4), new Point(gx + 6, gy) };
                    using (var b = new SolidBrush(lineColor)) g.FillPolygon(b, tri);
                }
                if (ImageList != null && n.ImageIndex >= 0 && n.ImageIndex < ImageList.Images.Count)
                    g.DrawImage(ImageList.Images[n.ImageIndex], r.X + off.X - ImageList.ImageSize.Width - 2, y + (textH - ImageList.ImageSize.Height) / 2);
                Color fore = sel && Focused ? SystemColors.HighlightText : style != null && !style.TextColor.IsEmpty ? style.TextColor : ForeColor;
                TextRenderer.DrawText(g, n.Text, Font, textRect, fore, TextFormatFlags.VerticalCenter | TextFormatFlags.Left);
            }
        }

        protected override void OnGotFocus(EventArgs e) { base.OnGotFocus(e); Invalidate(); }
        protected override void OnLostFocus(EventArgs e) { base.OnLostFocus(e); Invalidate(); }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            Focus();
            Node n = GetNodeAt(e.Location);
            if (n != null && e.Button == MouseButtons.Left)
            {
                int gx = n.Level * Indent + AutoScrollPosition.X;
                if (n.Nodes.Count > 0 && e.X >= gx && e.X < gx + Indent) n.Expanded = !n.Expanded;
                else if (MultiSelect && (ModifierKeys & Keys.Control) != 0) ToggleSelect(n);
                else if (CellEdit && n.Editable && SelectedNode == n && m_Selected.Count == 1) BeginEdit(n);
                else SelectOnly(n, true);
            }
            else if (n != null && e.Button == MouseButtons.Right && !m_Selected.Contains(n)) SelectOnly(n, true);
            base.OnMouseDown(e);
        }

        protected override void OnMouseDoubleClick(MouseEventArgs e)
        {
            base.OnMouseDoubleClick(e);
            Node n = GetNodeAt(e.Location);
            if (n == null) return;
            if (n.Nodes.Count > 0) n.Expanded = !n.Expanded;
        }


        protected override bool IsInputKey(Keys keyData)
        {
            switch (keyData & Keys.KeyCode) { case Keys.Up: case Keys.Down: case Keys.Left: case Keys.Right: return true; }
            return base.IsInputKey(keyData);
        }

        protected override void OnKeyDown(KeyEventArgs e)
        {
            base.OnKeyDown(e);
            Node cur = SelectedNode;
            int i = -1;
            for (int k = 0; k < m_Rows.Count; k++) if (m_Rows[k].Node == cur) i = k;
            switch (e.KeyCode)
            {
                case Keys.Down: if (i + 1 < m_Rows.Count) SelectOnly(m_Rows[i + 1].Node, false); break;
                case Keys.Up: if (i > 0) SelectOnly(m_Rows[i - 1].Node, false); break;
                case Keys.Right: if (cur != null && !cur.Expanded && cur.Nodes.Count > 0) cur.Expanded = true; break;
                case Keys.Left:
                    if (cur != null && cur.Expanded) cur.Expanded = false;
                    else if (cur?.Parent != null) SelectOnly(cur.Parent, false);
                    break;
                case Keys.F2: if (cur != null && CellEdit && cur.Editable) BeginEdit(cur); break;
            }
        }

        /// <summary>Starts editing a node's text in place (BeforeCellEdit may cancel it).</summary>
        void BeginEdit(Node node)
        {
            EndEdit(true);
            var before = new CellEditEventArgs(node, node.Text);
            BeforeCellEdit?.Invoke(this, before);
            if (before.Cancel) return;
            Row row = m_Rows.Find(r => r.Node == node);
            if (row == null) return;
            m_EditNode = node;
            m_Editor = new TextBox { Text = node.Text, Font = Font, BorderStyle = BorderStyle.FixedSingle };
            m_Editor.Bounds = new Rectangle(row.X + AutoScrollPosition.X, row.Y + AutoScrollPosition.Y, Math.Max(80, ClientSize.Width - row.X - 4), RowHeight);
            m_Editor.KeyDown += (s, a) =>
            {
                if (a.KeyCode == Keys.Enter) { a.SuppressKeyPress = true; EndEdit(false); }
                else if (a.KeyCode == Keys.Escape) { a.SuppressKeyPress = true; EndEdit(true); }
            };
            m_Editor.LostFocus += (s, a) => EndEdit(false);
            Controls.Add(m_Editor);
            m_Editor.Focus();
            m_Editor.SelectAll();
        }

        /// <summary>Ends an edit: AfterCellEdit gets the new text (IsUserCanceled on cancel); unless it
        /// cancels, the node takes the text.</summary>
        void EndEdit(bool cancelEdit)
        {
            if (m_Editor == null) return;
            TextBox editor = m_Editor;
            Node node = m_EditNode;
            m_Editor = null;
            m_EditNode = null;
            var after = new CellEditEventArgs(node, editor.Text) { IsUserCanceled = cancelEdit };
            AfterCellEdit?.Invoke(this, after);
            if (!cancelEdit && !after.Cancel) node.Text = after.NewText;
            Controls.Remove(editor);
            editor.Dispose();
            Focus();
        }
    }
}

namespace DevComponents.DotNetBar.Controls
{
    using DevComponents.AdvTree;

    /// <summary>A drop-down whose list is a tree: the button (or a click) opens the tree, PopupOpen is
    /// raised first; picking a node closes it, shows the node's text and raises SelectionChanged.</summary>
    public class ComboTree : Control
    {
        readonly global::DevComponents.AdvTree.AdvTree m_Tree = new global::DevComponents.AdvTree.AdvTree();
        ToolStripDropDown m_DropDown;
        bool m_Opening;

        public ComboTree()
        {
            SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer | ControlStyles.AllPaintingInWmPaint | ControlStyles.UserPaint | ControlStyles.Selectable, true);
            BackColor = SystemColors.Window;
            ButtonDropDown.Visible = true;
            m_Tree.BorderStyle = BorderStyle.None;
            m_Tree.AfterNodeSelect += Tree_AfterNodeSelect;
        }
        public NodeCollection Nodes { get { return m_Tree.Nodes; } }
        public global::DevComponents.AdvTree.AdvTree AdvTree { get { return m_Tree; } }
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public Editors.InputButtonSettings ButtonDropDown { get; } = new Editors.InputButtonSettings();
        public int DropDownHeight { get; set; } = 200;
        public int DropDownWidth { get; set; }
        public string LicenseKey { get; set; }
        public event EventHandler<AdvTreeNodeEventArgs> SelectionChanged;
        public event EventHandler PopupOpen;

        public Node SelectedNode
        {
            get { return m_Tree.SelectedNode; }
            set { m_Tree.SelectedNode = value; Invalidate(); }
        }

        void Tree_AfterNodeSelect(object sender, AdvTreeNodeEventArgs e)
        {
            Invalidate();
            if (!m_Opening) SelectionChanged?.Invoke(this, e);
            if (e.ByMouse && m_DropDown != null) m_DropDown.Close();
        }

        /// <summary>Opens the tree under the control.</summary>
        void ShowDropDown()
        {
            if (m_DropDown != null) return;
            m_Opening = true;
            try { PopupOpen?.Invoke(this, EventArgs.Empty); } finally { m_Opening = false; }
            m_Tree.Size = new Size(DropDownWidth > 0 ? DropDownWidth : Width, DropDownHeight);
            var host = new ToolStripControlHost(m_Tree) { AutoSize = false, Size = m_Tree.Size, Margin = Padding.Empty, Padding = Padding.Empty };
            m_DropDown = new ToolStripDropDown { Padding = Padding.Empty };
            m_DropDown.Items.Add(host);
            m_DropDown.Closed += (s, a) =>
            {
                var dd = m_DropDown;
                m_DropDown = null;
                dd.Items.Clear();
            };
            m_DropDown.Show(this, new Point(0, Height));
            m_Tree.Focus();
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            if (Enabled && e.Button == MouseButtons.Left) ShowDropDown();
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            var r = ClientRectangle;
            ControlPaint.DrawBorder(e.Graphics, r, SystemColors.ControlDark, ButtonBorderStyle.Solid);
            int bw = ButtonDropDown.Visible ? 16 : 0;
            TextRenderer.DrawText(e.Graphics, SelectedNode?.Text ?? "", Font, new Rectangle(3, 0, r.Width - bw - 4, r.Height),
                Enabled ? ForeColor : SystemColors.GrayText, TextFormatFlags.VerticalCenter | TextFormatFlags.Left | TextFormatFlags.EndEllipsis);
            if (bw > 0)
            {
                int cx = r.Width - 9, cy = r.Height / 2;
                e.Graphics.FillPolygon(SystemBrushes.ControlText, new[] { new Point(cx - 4, cy - 2), new Point(cx + 4, cy - 2), new Point(cx, cy + 2) });
            }
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) m_Tree.Dispose();
            base.Dispose(disposing);
        }
    }
}
