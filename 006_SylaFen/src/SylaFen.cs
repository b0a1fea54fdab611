/*
 * A user control that shows a tree above a PropertyGrid, with an optional custom editor panel
 * between them. The client supplies callbacks: Rebuild empties the tree and grid and then hands
 * the empty TreeView to the rebuild callback. Selecting a node loads its Tag into the grid. Each
 * grid selection change asks the editor callback for a panel, then shows or collapses that area
 * before raising SelectedObjectChanged. Grid edits raise SelectedObjectEdited, and UpdateMe passes
 * every node through the update callback.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using System.ComponentModel;

namespace SylaFen
{
    public class SylaFen : UserControl
    {
        public delegate void SelectedNodeChangedHandler(
                            TreeNode theNode);
        [Category("Property Changed")]
        [Description("Fires after the selected node in the control changes.")]
        public event SelectedNodeChangedHandler SelectedNodeChanged;
        public delegate void SelectedObjectChangedHandler(
                            object newObject);
        [Description(
        "Fires after the object shown in the PropertyGrid (and the first edit panel) changes.")]
        [Category("Property Changed")]
        public event SelectedObjectChangedHandler SelectedObjectChanged;
        public delegate void SelectedObjectEditedHandler(
                            object theObject);
        [Description(
        "Fires after the object shown in the PropertyGrid (and the first edit panel) has been edited.")]
        [Category("Property Changed")]
        public event SelectedObjectEditedHandler SelectedObjectEdited;

        /// <summary>
        /// Used by SetSelectedObject with each node's Tag first and the sought object second; Tag
        /// may be null, so the predicate must accept null.
        /// </summary>
        public delegate bool ObjectsAreEqual(object tag,
                                             object obj);
        
        //  This is the delegate that is invoked to set up tree data.
        //    The client supplies a method that knows how to use an
        //    empty TreeView and a user's data to set the tree up.
        //    We don't know what the user means to do with the tree-
        //    we just treat it as opaque from there.  It is called
        //    whenever the Rebuild() method runs.
        public delegate void TreeRebuilder(TreeView tree);
        /// <summary>
        /// When null, Rebuild only empties the tree and grid.
        /// </summary>
        private TreeRebuilder m_Rebuilder;

        //  If the user wants property edit panels for some of their
        //    items, this delegate is called when an item is selected
        //    (in the grid, right now).  It should return null when there
        //    isn't a custom editor for the item - the default behavior.
        //    The returned UserControl is slapped in above the grid.
        public delegate UserControl CustomEditorFetcher (object obj);
        /// <summary>
        /// When null, no custom editor is ever shown and the editor area stays collapsed.
        /// </summary>
        private CustomEditorFetcher m_EditorFetcher;

        //  Called for every node when the tree is updated
        public delegate void TreeUpdater(TreeNode node);
        /// <summary>
        /// When null, UpdateNodes visits nothing, not even child nodes.
        /// </summary>
        private TreeUpdater m_NodeUpdater;

        /// <summary>
        /// Set and cleared only by the grid's Enter and Leave events, so focus in the tree does not
        /// count.
        /// </summary>
        private bool m_bHasKeyboardFocus;

        //  Clean up our ... stuff
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        //  Build our UI
        private void InitializeComponent()
        {
            Tree = new TreeView();
            Grid = new PropertyGrid();
            MainContainer = new SplitContainer();
            TreeOutlinePanel = new Panel();
            ItemContainer = new SplitContainer();
            CustomOutline = new Panel();
            GridOutlinePanel = new Panel();
            MainContainer.Panel1.SuspendLayout();
            MainContainer.Panel2.SuspendLayout();
            MainContainer.SuspendLayout();
            TreeOutlinePanel.SuspendLayout();
            ItemContainer.Panel1.SuspendLayout();
            ItemContainer.Panel2.SuspendLayout();
            ItemContainer.SuspendLayout();
            GridOutlinePanel.SuspendLayout();
            this.SuspendLayout();

            //
            // Tree
            //
            this.Tree.Dock = DockStyle.Fill;
            this.Tree.HideSelection = false;
            this.Tree.Location = new System.Drawing.Point( 2, 2 );
            this.Tree.Name = "Tree";
            this.Tree.Size = new System.Drawing.Size( 382, 172 );
            this.Tree.TabIndex = 0;
            this.Tree.AfterSelect += new TreeViewEventHandler(
                                         this.Tree_AfterSelect );

            //
            // Grid
            //
            this.Grid.BackColor = System.Drawing.Color.CornflowerBlue;
            this.Grid.Dock = DockStyle.Fill;
            this.Grid.HelpVisible = false;
            this.Grid.Location = new System.Drawing.Point( 2, 2 );
            this.Grid.Name = "Grid";
            this.Grid.Size = new System.Drawing.Size( 382, 206 );
            this.Grid.TabIndex = 1;
            this.Grid.PropertyValueChanged += 
                new PropertyValueChangedEventHandler(
                                         this.Grid_PropertyValueChanged );
            this.Grid.SelectedObjectsChanged += 
                new EventHandler( this.Grid_SelectedObjectsChanged );
            this.Grid.Enter += new EventHandler( Grid_Enter );
            this.Grid.Leave += new EventHandler( Grid_Leave );

            //
            // MainContainer
            //
            this.MainContainer.BackColor = 
                System.Drawing.Color.LightSteelBlue;
            this.MainContainer.Dock = DockStyle.Fill;
            this.MainContainer.Location = new System.Drawing.Point( 0, 0 );
            this.MainContainer.Name = "MainContainer";
            this.MainContainer.Orientation = 
                Orientation.Horizontal;

            // 
            // MainContainer.Panel1
            // 
            this.MainContainer.Panel1.BackColor = 
                System.Drawing.Color.White;
            this.MainContainer.Panel1.Controls.Add(
                this.TreeOutlinePanel );
            this.MainContainer.Panel1.RightToLeft = RightToLeft.No;

            // 
            // MainContainer.Panel2
            // 
            this.MainContainer.Panel2.BackColor = 
                System.Drawing.Color.White;
            this.MainContainer.Panel2.Controls.Add( this.ItemContainer );
            this.MainContainer.Panel2.RightToLeft = RightToLeft.No;

            this.MainContainer.RightToLeft = RightToLeft.No;
            this.MainContainer.Size = new System.Drawing.Size( 388, 512 );
            this.MainContainer.SplitterDistance = 178;
            this.MainContainer.SplitterWidth = 3;
            this.MainContainer.TabIndex = 4;

            // 
            // TreeOutlinePanel
            //
            this.TreeOutlinePanel.BorderStyle = System.Windows.Forms.
                                                    BorderStyle.FixedSingle;
            this.TreeOutlinePanel.Controls.Add( this.Tree );
            this.TreeOutlinePanel.Dock = DockStyle.Fill;
            this.TreeOutlinePanel.Location = new System.Drawing.Point( 0, 0 );
            this.TreeOutlinePanel.Name = "TreeOutlinePanel";
            this.TreeOutlinePanel.Padding = new System.Windows.Forms.
                                                Padding( 2 );
            this.TreeOutlinePanel.Size = new System.Drawing.Size( 388, 178 );
            this.TreeOutlinePanel.TabIndex = 1;

            //
            // ItemContainer
            //
            this.ItemContainer.BackColor = 
                System.Drawing.Color.LightSteelBlue;
            this.ItemContainer.Dock = DockStyle.Fill;
            this.ItemContainer.FixedPanel = System.Windows.Forms.
                                            FixedPanel.Panel1;
            this.ItemContainer.Location = new System.Drawing.Point( 0, 0 );
            this.ItemContainer.Name = "ItemContainer";
            this.ItemContainer.Orientation = Orientation.Horizontal;

            // 
            // ItemContainer.Panel1
            // 
            this.ItemContainer.Panel1.Controls.Add( CustomOutline );

            // 
            // ItemContainer.Panel2
            // 
            this.ItemContainer.Panel2.Controls.Add( this.GridOutlinePanel );

            this.ItemContainer.Size = new System.Drawing.Size( 388, 331 );
            this.ItemContainer.SplitterDistance = 115;
            this.ItemContainer.TabIndex = 2;

            //
            // CustomOutline
            //
            this.CustomOutline.BackColor = System.Drawing.Color.White;
            this.CustomOutline.BorderStyle = System.Windows.Forms.
                                                    BorderStyle.FixedSingle;
            this.CustomOutline.Dock = DockStyle.Fill;
            this.CustomOutline.Location = new System.Drawing.Point( 0, 0 );
            this.CustomOutline.Name = "CustomOutline";
            this.CustomOutline.Padding = new System.Windows.Forms.
                                                Padding( 2 );
            this.CustomOutline.Size = new System.Drawing.Size( 388, 115 );
            this.CustomOutline.TabIndex = 0;

            //
            // GridOutlinePanel
            // 
            this.GridOutlinePanel.BackColor = System.Drawing.Color.White;
            this.GridOutlinePanel.BorderStyle = 
                                System.Windows.Forms.BorderStyle.FixedSingle;
            this.GridOutlinePanel.Controls.Add( this.Grid );
            this.GridOutlinePanel.Dock = DockStyle.Fill;
            this.GridOutlinePanel.Location = new System.Drawing.Point( 0, 0 );
            this.GridOutlinePanel.Name = "GridOutlinePanel";
            this.GridOutlinePanel.Padding = new System.Windows.Forms.
                                                Padding( 2 );
            this.GridOutlinePanel.Size = new System.Drawing.Size( 388, 212 );
            this.GridOutlinePanel.TabIndex = 2;

            //
            // SylaFen
            //
            this.AutoScaleDimensions = new System.Drawing.SizeF( 6F, 13F );
            this.AutoScaleMode = AutoScaleMode.Font;

            this.Controls.Add( this.MainContainer );
            this.Name = "SylaFen";
            this.Size = new System.Drawing.Size( 388, 512 );
            MainContainer.Panel1.ResumeLayout( false );
            MainContainer.Panel2.ResumeLayout( false );
            MainContainer.ResumeLayout( false );
            TreeOutlinePanel.ResumeLayout( false );
            ItemContainer.Panel1.ResumeLayout( false );
            ItemContainer.Panel2.ResumeLayout( false );
            ItemContainer.ResumeLayout( false );
            GridOutlinePanel.ResumeLayout( false );
            this.ResumeLayout( false );

        }

        //  containers and layout panels
        private IContainer components;
        private TreeView Tree;
        private PropertyGrid Grid;
        private SplitContainer MainContainer;
        private SplitContainer ItemContainer;
        private Panel GridOutlinePanel;
        private Panel TreeOutlinePanel;
        private Panel CustomOutline;

        //  Construct!
        public SylaFen()
        {
            InitializeComponent();
            // The editor area starts hidden; Grid_SelectedObjectsChanged opens it only when the
            // fetcher returns an editor.
            ItemContainer.Panel1Collapsed = true;
        }

        //  Do we show the right part?
        [DefaultValue(true)]
        [Category("Layout")]
        [Description(
         "True if the right side of the tree control shows " + 
         "the property browser and editor.")]
        public bool ShowItemEditing
        {
            // Collapsing Panel2 hides the editor and the grid together, leaving only the tree.
            get { return ! MainContainer.Panel2Collapsed;  }
            set { MainContainer.Panel2Collapsed = ! value; }
        }

        //  Do we show the toolbar above the PropertyGrid?
        [DefaultValue( false )]
        [Category( "Layout" )]
        [Description( "Set to true to show the property grid's cattegories/alpha toolbar" )]
        public bool GridToolbarVisible
        {
            get { return Grid.ToolbarVisible;   }
            set { Grid.ToolbarVisible = value;  }
        }

        //  this controls the "height" of the tree.
        [Category("Layout")]
        [Description(
         "The height of the Tree portion of the tree control.")]
        public int SplitterHeight
        {
            // SplitterDistance follows Orientation, so with a vertical layout this is the tree's
            // width; SplitContainer rejects values that break the panel minimum sizes.
            get { return MainContainer.SplitterDistance;    }
            set { MainContainer.SplitterDistance = value;   }
        }

        //  this controls the 'height' of the property browser.
        [DefaultValue(114)]
        [Category("Layout")]
        [Description(
         "The height of the custom editor portion of the tree control.")]
        public int SubSplitterHeight
        {
            // Grid_SelectedObjectsChanged overwrites this each time a custom editor appears.
            get { return ItemContainer.SplitterDistance;    }
            set { ItemContainer.SplitterDistance = value;   }
        }

        /// <summary>
        /// DefaultValue only tells the designer which value to leave unserialized; it does not set
        /// the property.
        /// </summary>
        [DefaultValue(50)]
        [Category("Layout")]
        [Description(
         "Minimum size of the tree control portion of the control.")]
        public int TreePanelMinSize
        {
            get { return MainContainer.Panel1MinSize;   }
            set { MainContainer.Panel1MinSize = value;  }
        }

        [DefaultValue(50)]
        [Category("Layout")]
        [Description(
         "Minimum size of the item Editor presentation panel.")]
        public int EditorPanelMinSize
        {
            get { return ItemContainer.Panel1MinSize;   }
            set { ItemContainer.Panel1MinSize = value;  }
        }

        [DefaultValue(50)]
        [Category("Layout")]
        [Description(
         "Minimum size of the property browser panel.")]
        public int PropertyPanelMinSize
        {
            get { return ItemContainer.Panel2MinSize;   }
            set { ItemContainer.Panel2MinSize = value;  }
        }

        public PropertySort PropertySort
        {
            get { return Grid.PropertySort; }
            set { Grid.PropertySort = value; }
        }

        [Category("Layout")]
        [Description(
            "Determines whether we arrange the tree vertically or horizontally.")]
        public Orientation Orientation
        {
            get { return MainContainer.Orientation; }
            set
            {
                // Both containers take the same orientation, so the tree, editor and grid line up
                // in one direction.
                MainContainer.Orientation = value;
                ItemContainer.Orientation = value;
            }
        }
        public void SetRebuildDelegate(TreeRebuilder rebuilder)
        {
            // Replacing the callback does not redraw the tree; call Rebuild afterwards.
            m_Rebuilder = rebuilder;
        }
        public void SetUpdateDelegate(TreeUpdater updater)
        {
            m_NodeUpdater = updater;
        }

        public void SetCustomEditorDelegate(CustomEditorFetcher fetcher)
        {
            m_EditorFetcher = fetcher;
        }
        //  Wipe the Tree, PropertyGrid of content, then ask the
        //    user to rebuild the tree using callback function
        public void Rebuild()
        {
            Tree.Nodes.Clear();
            // Clearing the grid keeps an object from the old tree from staying on display after
            // its node is gone.
            Grid.SelectedObject = null;
            if ( m_Rebuilder != null )
            {
                m_Rebuilder(Tree);
            }
        }

        //  Handle tree selection change internally
        //  fire event handler by either item selection (Grid)
        //  or notify that node selection has changed.
        private void Tree_AfterSelect( object sender, 
                                       TreeViewEventArgs e )
        {
            // Raised before the grid changes, so handlers still see the previously shown object.
            if ( SelectedNodeChanged != null )
            {
                SelectedNodeChanged( e.Node );
            }
            //  Select data into the PropertyGrid only if this
            // node has data in its Tag property.
            if ( e.Node != null && e.Node.Tag != null )
            {
                // Assigning the Tag fires Grid_SelectedObjectsChanged, which loads any custom
                // editor and raises SelectedObjectChanged.
                Grid.SelectedObject = e.Node.Tag;
            }
            else
            {
                Grid.SelectedObject = null;
            }

        }

        public TreeNode GetSelectedNode()
        {
            return Tree.SelectedNode;
        }
        public object GetSelectedObject()
        {
            // Returns null both when nothing is selected and when the selected node has no Tag.
            if ( Tree.SelectedNode == null )
                return null;
            return Tree.SelectedNode.Tag;
        }

        public void SetSelectedObject(object selected, 
                                      ObjectsAreEqual comp)
        {
            // Depth-first search, parent before children and roots in order; the first match wins.
            // With roots A (child A1) and B both matching through A1 and B, A1 is selected.
            foreach ( TreeNode node in Tree.Nodes )
            {
                bool bFound = SetSelectedObject( node, 
                                                 selected, comp );
                if ( bFound )
                    break;
            }
        }

        public bool SetSelectedObject( TreeNode root, object selected, ObjectsAreEqual comp )
        {
            // The predicate runs on every node visited, Tag-less ones included; if nothing
            // matches, the current selection is left unchanged.
            if ( comp( root.Tag, selected ) )
            {
                // Assigning SelectedNode raises AfterSelect, so the node event, grid load and
                // editor swap all follow from this line.
                Tree.SelectedNode = root;
                // EnsureVisible expands parents and scrolls so the match can be seen.
                root.EnsureVisible();
                return true;
            }
            foreach ( TreeNode node in root.Nodes )
            {
                bool bFound = SetSelectedObject( node, selected, comp );
                if ( bFound )
                    return true;
            }
            return false;
        }

        public void UpdateMe()
        {
            UpdateNodes( Tree.Nodes );
            // The update callback changes node data; Refresh then repaints both views with it.
            Tree.Refresh();
            Grid.Refresh();
        }

        private void UpdateNodes( TreeNodeCollection Nodes)
        {
            for ( int i = 0; i < Nodes.Count; i++)
            {
                // The callback runs on a parent before its children, and the children are only
                // visited when a callback is set.
                if ( m_NodeUpdater != null )
                {
                    m_NodeUpdater( Nodes[i] );
                    UpdateNodes( Nodes[i].Nodes );
                }
            }
        }

        //  Fire a refresh event
        private void Grid_PropertyValueChanged( 
                        object s, 
                        PropertyValueChangedEventArgs e)
        {
            if ( SelectedObjectEdited != null )
            {
                // Passes the grid's current object, which is the selected node's Tag when
                // selection came from the tree.
                SelectedObjectEdited( Grid.SelectedObject );
            }
            // Refresh only repaints; node text that depends on the edited object changes only
            // through UpdateMe and the update callback.
            Tree.Refresh();
            Grid.Refresh();
        }

        private void Grid_SelectedObjectsChanged(
                        object sender,
                        EventArgs e)
        {
            UserControl edit = null;
            Panel outline = this.CustomOutline;
            // Removes the previous editor from the panel; Controls.Clear does not dispose it.
            outline.Controls.Clear();
            if (m_EditorFetcher != null)
            {
                edit = m_EditorFetcher(Grid.SelectedObject );
            }
            if ( edit != null )
            {
                outline.Controls.Add( edit ); 
                edit.Dock = DockStyle.Fill;
                // The extra 6 covers the outline's 2-pixel padding and 1-pixel border on each
                // side; an editor with MinimumSize.Height 100 gives a splitter distance of 106.
                SubSplitterHeight = edit.MinimumSize.Height + 6;
            }
            // With no editor the area collapses and the grid fills the lower half.
            ItemContainer.Panel1Collapsed = edit == null;
            if ( SelectedObjectChanged != null )
            {
                SelectedObjectChanged( Grid.SelectedObject );
            }
        }

        private void Grid_Enter( object sender, EventArgs e )
        {
            m_bHasKeyboardFocus = true;
        }

        private void Grid_Leave( object sender, EventArgs e )
        {
            m_bHasKeyboardFocus = false;
        }

        public bool HasKeyboardFocus()
        {
            // Reports focus in the PropertyGrid only, as tracked by Grid_Enter and Grid_Leave.
            return m_bHasKeyboardFocus; 
        }                
    }
}
