using System;
using System.IO;
using System.Linq;

namespace CaptureAssistant
{
    internal static class Program
    {
        // CaptureAssistant [--delete] files...: lists each clip by its ID, one a line; with --delete,
        // deletes each clip and then lists them again.
        internal static void Main(string[] args)
        {
            bool delete = args.Length > 0 && args[0] == "--delete";
            var files = args.Skip(delete ? 1 : 0).Select(name => new ListFile(new FileInfo(name))).ToList();
            files.ForEach(Console.WriteLine);
            if (!delete)
                return;
            foreach (ListFile file in files.Where(f => f.File.Exists))
                file.Delete();
            files.ForEach(Console.WriteLine);
        }
    }
}
