/*
 * Wraps one captured clip file: the constructor labels it once with a path relative to the current
 * working directory, ID reports that label, and Delete removes the file, any numbered companion
 * parts and then the folder if it is left empty.
 */
using System.Collections.Generic;
using System.IO;

namespace CaptureAssistant
{
    internal class ListFile
    {
        private readonly FileInfo m_File;
        private readonly string m_ID;

        public ListFile(FileInfo file)
        {
            m_File = file;
            // Compute relative path from program directory to this file
            string[] thisPath = System.Environment.CurrentDirectory.Split(Path.DirectorySeparatorChar);
            string[] filePath = m_File.DirectoryName.Split(Path.DirectorySeparatorChar);
            int i = 0;
            // Counts the leading directory parts shared with the working directory; e.g. working
            // directory C:\a\b and file in C:\a\c give i=2, goUp=1 and the label ..\c\name.
            for (int iEnd = System.Math.Min(thisPath.Length, filePath.Length); i < iEnd; ++i)
	        {
                if (thisPath[i] != filePath[i])
                    break;
	        }
            int goUp = (thisPath.Length - i);
            string pathFromHere = "";
            for (int j = 0; j < goUp; ++j)
                pathFromHere += ".." + Path.DirectorySeparatorChar;
            for (int j = i; j < filePath.Length; ++j)
                pathFromHere += filePath[j] + Path.DirectorySeparatorChar;
            pathFromHere += m_File.Name;
            m_ID = pathFromHere;
            // A leading separator appears when nothing is climbed and the first remaining part is
            // empty.
            if (m_ID[0] == Path.DirectorySeparatorChar)
                m_ID = m_ID.Remove(0, 1);
        }

        public FileInfo File
        {
            get { return m_File; }
        }

        public string ID
        {
            get
            {
                // FileInfo caches its state, so without Refresh a file deleted after first access
                // would still read as existing.
                m_File.Refresh();
                if (!m_File.Exists)
                    return "*not found* " + m_ID;
                return m_ID;
            }
        }

        public override string ToString()
        {
            return ID;
        }

        public void Delete()
        {
            List<FileInfo> filesToDelete = new List<FileInfo>();
            filesToDelete.Add(m_File);
            // Check if this was part of a multi-file clip
            if (m_File.Name.EndsWith("vc1"))
            {
                // yes, figure out the other files and delete them too
                string lookFor = Path.GetDirectoryName(m_File.FullName) + Path.DirectorySeparatorChar +
                                 Path.GetFileNameWithoutExtension(m_File.Name) + ".vc";
                // Increments before use, so probing starts at name.vc2 and stops at the first
                // missing number; parts after a gap are not found.
                int i = 1;
                while (true)
                {
                    ++i;
                    FileInfo nextFile = new FileInfo(lookFor + i);
                    if (!nextFile.Exists)
                        break;
                    filesToDelete.Add(nextFile);
                }
            }
            // Delete the files we found
            foreach (FileInfo file in filesToDelete)
                file.Delete();
            // Further delete the directory if they are gone
            if (m_File.Directory.GetFiles().Length == 0)
                m_File.Directory.Delete();
        }
    }
}
