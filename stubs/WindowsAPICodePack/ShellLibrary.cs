// Stand-in for Microsoft.WindowsAPICodePack.Shell's ShellLibrary, ShellObject and
// ShellFileSystemFolder over the file system: the Libraries known folder is
// <application data>/Microsoft/Windows/Libraries, a library is the .library-ms file of its name there,
// and its folders are the plain paths in that file's simpleLocation/url entries.
using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Xml.Linq;

namespace Microsoft.WindowsAPICodePack.Shell
{
    public class ShellObject
    {
        public string Name { get; protected set; }
    }

    public class ShellFileSystemFolder : ShellObject
    {
        internal ShellFileSystemFolder(string path)
        {
            Path = path;
            Name = System.IO.Path.GetFileName(path.TrimEnd(System.IO.Path.DirectorySeparatorChar));
        }

        public string Path { get; }
    }

    public class ShellLibrary : IEnumerable<ShellFileSystemFolder>, IDisposable
    {
        private readonly List<ShellFileSystemFolder> m_folders;

        private ShellLibrary(List<ShellFileSystemFolder> folders)
        {
            m_folders = folders;
        }

        public static ShellFileSystemFolder LibrariesKnownFolder => new ShellFileSystemFolder(
            Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Microsoft", "Windows", "Libraries"));

        /// <summary>True where the Libraries folder exists.</summary>
        public static bool IsPlatformSupported => Directory.Exists(LibrariesKnownFolder.Path);

        /// <summary>Reads the library's folder list (the file is only ever read, whatever isReadOnly says).</summary>
        public static ShellLibrary Load(string libraryName, bool isReadOnly)
        {
            string file = Path.Combine(LibrariesKnownFolder.Path, libraryName + ".library-ms");
            var folders = XDocument.Load(file).Descendants()
                .Where(e => e.Name.LocalName == "url" && e.Parent != null && e.Parent.Name.LocalName == "simpleLocation")
                .Select(e => e.Value.Trim())
                .Where(p => Path.IsPathRooted(p))
                .Select(p => new ShellFileSystemFolder(p))
                .ToList();
            return new ShellLibrary(folders);
        }

        public IEnumerator<ShellFileSystemFolder> GetEnumerator() => m_folders.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();

        /// <summary>The folder list is plain memory: nothing to release.</summary>
        public void Dispose() { }
    }
}
