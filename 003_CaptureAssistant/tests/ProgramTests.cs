/*
 * Each test runs Program.Main in-process on paths to empty files made under a fresh temporary
 * folder and checks the console lines it prints. Those lines are the IDs ListFile builds relative
 * to the working folder. With --delete, each argument appears twice, once before deletion and once
 * after it with the "*not found*" prefix. The constructor sets the working folder and Make creates
 * files. Run redirects the console output and splits what was printed into lines.
 */
using System;
using System.IO;
using CaptureAssistant;
using Xunit;

public class ProgramTests
{
    /// <summary>
    /// Expected IDs are built with the platform separator because ListFile joins path segments with
    /// it, so the assertions hold on any OS.
    /// </summary>
    private static readonly char S = Path.DirectorySeparatorChar;
    /// <summary>
    /// xUnit creates a new instance for each test, so each test gets its own random root folder.
    /// </summary>
    private readonly string m_Root = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());

    // Makes the files under a fresh root folder whose "work" folder is the working folder.
    public ProgramTests()
    {
        Directory.CreateDirectory(Path.Combine(m_Root, "work"));
        // ListFile measures IDs from the current directory; work sits one level below the root, so
        // files elsewhere under the root get a leading "..".
        Environment.CurrentDirectory = Path.Combine(m_Root, "work");
    }

    private string Make(string relative)
    {
        string path = Path.Combine(m_Root, relative);
        // Parent folders are created first so nested paths such as work/sub/in.vc1 can be written.
        Directory.CreateDirectory(Path.GetDirectoryName(path));
        File.WriteAllText(path, "");
        return path;
    }

    private static string[] Run(params string[] args)
    {
        TextWriter console = Console.Out;
        var output = new StringWriter();
        Console.SetOut(output);
        try
        {
            Program.Main(args);
        }
        finally
        {
            // Restored in finally so a throwing Main does not leave later tests writing into this
            // StringWriter.
            Console.SetOut(console);
        }
        // RemoveEmptyEntries drops the empty piece after the final newline.
        return output.ToString().Split(new[] { Environment.NewLine }, StringSplitOptions.RemoveEmptyEntries);
    }

    [Fact]
    public void ListsEachClipByItsIDRelativeToTheWorkingFolder()
    {
        Make("work/here.vc1");
        Make("work/sub/in.vc1");
        Make("above.vc1");
        // An absolute argument still yields a relative ID: root/other and root/work share the
        // root, goUp is 1, giving ..\other\side.vc1.
        string side = Make("other/side.vc1");
        Assert.Equal(new[] { "here.vc1", $"sub{S}in.vc1", $"..{S}above.vc1", $"..{S}other{S}side.vc1" },
                     Run("here.vc1", "sub/in.vc1", "../above.vc1", side));
    }

    [Fact]
    public void DeletingAMultiPartClipRemovesItsPartsAndTheEmptiedFolder()
    {
        Make("clips/take.vc1");
        Make("clips/take.vc2");
        Make("clips/take.vc3");
        Make("gap/take.vc1");
        Make("gap/take.vc2");
        Make("gap/take.vc4");

        Assert.Equal(new[] { $"..{S}clips{S}take.vc1", $"..{S}gap{S}take.vc1",
                             $"*not found* ..{S}clips{S}take.vc1", $"*not found* ..{S}gap{S}take.vc1" },
                     Run("--delete", "../clips/take.vc1", "../gap/take.vc1"));
        Assert.False(Directory.Exists(Path.Combine(m_Root, "clips")));
        // The gap folder keeps take.vc4 because the part search stops at the missing take.vc3, so
        // the folder is not emptied and stays.
        Assert.Equal(new[] { Path.Combine(m_Root, "gap", "take.vc4") }, Directory.GetFiles(Path.Combine(m_Root, "gap")));
    }

    [Fact]
    public void DeletingAPlainFileLeavesItsNeighbours()
    {
        Make("work/take.avi");
        string part = Make("work/take.vc2");
        // take.avi does not end in vc1, so no part search runs and take.vc2 stays, which keeps the
        // work folder from being deleted.
        Assert.Equal(new[] { "take.avi", "*not found* take.avi" }, Run("--delete", "take.avi"));
        Assert.Equal(new[] { part }, Directory.GetFiles(Path.Combine(m_Root, "work")));
    }

    [Fact]
    public void AMissingFileIsListedAsNotFound()
    {
        Assert.Equal(new[] { "*not found* gone.vc1", "*not found* gone.vc1" }, Run("--delete", "gone.vc1"));
        // The ID is built from the path alone, so a folder that does not exist still gives
        // ..\nowhere\gone.vc1.
        Assert.Equal(new[] { $"*not found* ..{S}nowhere{S}gone.vc1" }, Run("../nowhere/gone.vc1"));
    }
}
