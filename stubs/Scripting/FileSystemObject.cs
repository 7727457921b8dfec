// Stands in for the Microsoft Scripting Runtime (scrrun.dll, COM ProgId "Scripting.FileSystemObject"),
// which is not to be had here: the migration utility (003) checks folders and files through it and
// writes its log and comments files through its TextStream. Only the members 003 calls, on real
// files: FolderExists, FileExists, CreateTextFile(path, overwrite); WriteLine, WriteBlankLines, Close.
using System.IO;
using System.Runtime.InteropServices;
using System.Text;

namespace Scripting
{
    /// <summary>003 declares its file systems as FileSystemObject and makes them with New of either name.</summary>
    public class FileSystemObject
    {
        public bool FolderExists(string FolderSpec)
        {
            return Directory.Exists(FolderSpec);
        }

        public bool FileExists(string FileSpec)
        {
            return File.Exists(FileSpec);
        }

        /// <summary>
        /// Creates the file, empty, for writing. An existing file is replaced only when Overwrite is
        /// True; otherwise an IOException is raised and the file is left as it was.
        /// </summary>
        public TextStream CreateTextFile(string FileName, bool Overwrite = false)
        {
            FileStream objFile = new FileStream(FileName, Overwrite ? FileMode.Create : FileMode.CreateNew, FileAccess.Write, FileShare.Read);
            return new TextStream(new StreamWriter(objFile, Encoding.Default));
        }
    }

    [ProgId("Scripting.FileSystemObject")]
    public class FileSystemObjectClass : FileSystemObject
    {
    }

    /// <summary>A text file open for writing; lines end in CR LF, as on Windows, and reach the file as written.</summary>
    public class TextStream
    {
        private readonly StreamWriter mobjWriter;

        internal TextStream(StreamWriter vobjWriter)
        {
            mobjWriter = vobjWriter;
            mobjWriter.NewLine = "\r\n";
            mobjWriter.AutoFlush = true;
        }

        public void WriteLine(string Text)
        {
            mobjWriter.WriteLine(Text);
        }

        public void WriteBlankLines(int Lines)
        {
            for (int intLine = 0; intLine < Lines; intLine++)
            {
                mobjWriter.WriteLine();
            }
        }

        public void Close()
        {
            mobjWriter.Close();
        }
    }
}
