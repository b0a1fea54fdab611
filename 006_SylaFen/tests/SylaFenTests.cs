/*
 * These tests host the SylaFen control in a shown form. Its tree is filled through a rebuild
 * delegate, its property grid shows the Tag of the selected node, and an optional custom editor
 * appears in a pane above the grid. Control builds that setup with a fixed four-node tree. Find
 * looks for nested controls by type. Same is the match test handed to SetSelectedObject.
 */
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Xunit;

public class SylaFenTests
{
    /// <summary>
    /// Count starts at 5 while its DefaultValue is 0, so resetting the property in the grid makes a
    /// visible edit without typing.
    /// </summary>
    public class Item
    {
        [DefaultValue(0)]
        public int Count { get; set; } = 5;
    }

    // Rebuilds a tree of root "a" (Tag "A") holding "b" (Tag "B") holding "c" (no Tag), and root "d" (Tag "D").
    private static SylaFen.SylaFen Control(object tagOfB = null)
    {
        var control = new SylaFen.SylaFen();
        control.SetRebuildDelegate(tree =>
        {
            var a = tree.Nodes.Add("a");
            a.Tag = "A";
            var b = a.Nodes.Add("b");
            // A test can put its own object on node b; null keeps "B".
            b.Tag = tagOfB ?? "B";
            b.Nodes.Add("c");
            tree.Nodes.Add("d").Tag = "D";
        });
        control.Rebuild();
        // The form is shown so the control and its tree and grid have live handles.
        new Form { Controls = { control } }.Show();
        return control;
    }

    private static T Find<T>(Control parent) where T : Control
    {
        foreach (Control c in parent.Controls)
        {
            // The search is depth first and returns a child or its first matching descendant
            // before trying the next sibling.
            var found = c as T ?? Find<T>(c);
            if (found != null)
                return found;
        }
        return null;
    }

    /// <summary>
    /// The static Equals handles null on either side, which the null-tag case relies on.
    /// </summary>
    private static bool Same(object tag, object obj) => Equals(tag, obj);

    [Fact]
    public void RebuildRefillsTheTreeAndSetSelectedObjectFindsANodeByTag()
    {
        var control = Control();
        control.Rebuild();
        // A second Rebuild still leaves two roots, so rebuilding replaces the nodes rather than
        // appending.
        Assert.Equal(2, Find<TreeView>(control).Nodes.Count);

        control.SetSelectedObject("B", Same);
        Assert.Equal("b", control.GetSelectedNode().Text);
        control.SetSelectedObject("X", Same);
        // No node has the tag "X", so the earlier selection stays.
        Assert.Equal("b", control.GetSelectedNode().Text);
    }

    [Fact]
    public void SelectingANodeShowsItsTagInTheGridAndFiresTheEvents()
    {
        var control = Control();
        var grid = Find<PropertyGrid>(control);
        var fired = new List<string>();
        control.SelectedNodeChanged += node => fired.Add("node " + node.Text);
        control.SelectedObjectChanged += obj => fired.Add("object " + obj);

        control.SetSelectedObject("D", Same);
        Assert.Equal("D", grid.SelectedObject);
        // The node event fires before the object event.
        Assert.Equal(new[] { "node d", "object D" }, fired);

        fired.Clear();
        // The predicate matches untagged nodes only, and c is the one node without a Tag.
        control.SetSelectedObject(null, (tag, obj) => tag == null);
        Assert.Equal("c", control.GetSelectedNode().Text);
        Assert.Null(grid.SelectedObject);
        // A null object concatenates as an empty string, giving "object ".
        Assert.Equal(new[] { "node c", "object " }, fired);
    }

    [Fact]
    public void TheFetchersEditorIsShownAboveTheGridAndThePaneCollapsesWithoutOne()
    {
        var control = Control();
        var editor = new UserControl { MinimumSize = new Size(0, 60) };
        control.SetCustomEditorDelegate(obj => Equals(obj, "A") ? editor : null);

        control.SetSelectedObject("A", Same);
        // The editor sits three parents below the split container, and the property grid lives in
        // Panel2.
        var split = (SplitContainer)editor.Parent.Parent.Parent;
        Assert.Same(Find<PropertyGrid>(split.Panel2), Find<PropertyGrid>(control));
        Assert.False(split.Panel1Collapsed);
        // For an editor with a minimum height of 60, the sub splitter height reads 66.
        Assert.Equal(66, control.SubSplitterHeight);

        control.SetSelectedObject("D", Same);
        // A node with no editor detaches the last one and collapses Panel1.
        Assert.Null(editor.Parent);
        Assert.True(split.Panel1Collapsed);
    }

    [Fact]
    public void EditingAValueInTheGridFiresSelectedObjectEdited()
    {
        var item = new Item();
        var control = Control(item);
        object edited = null;
        control.SelectedObjectEdited += obj => edited = obj;
        control.SetSelectedObject(item, Same);

        var grid = Find<PropertyGrid>(control);
        var root = grid.SelectedGridItem;
        // Walks up to the root grid item, then searches its categories and their direct children
        // for the Count row; Prepend keeps the categories themselves in the search.
        while (root.Parent != null)
            root = root.Parent;
        grid.SelectedGridItem = root.GridItems.Cast<GridItem>()
            .SelectMany(g => g.GridItems.Cast<GridItem>().Prepend(g)).First(g => g.Label == "Count");
        // Resetting applies the DefaultValue of 0, which must raise SelectedObjectEdited with the
        // item.
        grid.ResetSelectedProperty();

        Assert.Equal(0, item.Count);
        Assert.Same(item, edited);
    }

    [Fact]
    public void UpdateMeCallsTheUpdaterForEveryNode()
    {
        var control = Control();
        var updated = new List<string>();
        control.SetUpdateDelegate(node => updated.Add(node.Text));
        control.UpdateMe();
        // Nodes are visited depth first, so the nested b and c come between a and d.
        Assert.Equal(new[] { "a", "b", "c", "d" }, updated);
    }
}
