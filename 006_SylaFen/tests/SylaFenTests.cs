using System.Windows.Forms;
using Xunit;

public class SylaFenTests
{
    [Fact]
    public void RebuildFillsTheTreeThroughTheDelegate()
    {
        var control = new SylaFen.SylaFen();
        control.SetRebuildDelegate(tree => tree.Nodes.Add(new TreeNode("a") { Tag = "A" }));
        control.Rebuild();
        control.SetSelectedObject("A", (tag, obj) => Equals(tag, obj));
        Assert.Equal("A", control.GetSelectedObject());
    }
}
