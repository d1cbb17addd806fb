// Stands in for the common library's file helpers.
using System.Collections;
using System.Collections.Specialized;
using System.Diagnostics;
using System.IO;
using System.IO.Compression;
using System.Linq;

namespace SyreRa.Common.Utilities
{
    public static partial class File
    {
        /// <summary>Writes a zip archive of the named streams (name -> MemoryStream) into output
        /// and rewinds it.</summary>
        public static void ZipStreams(Stream output, ListDictionary streams)
        {
            using (ZipArchive zip = new ZipArchive(output, ZipArchiveMode.Create, true))
                foreach (DictionaryEntry entry in streams)
                {
                    byte[] data = ((MemoryStream)entry.Value).ToArray();
                    using (Stream s = zip.CreateEntry(entry.Key.ToString()).Open())
                        s.Write(data, 0, data.Length);
                }
            output.Position = 0;
        }

        /// <summary>Replaces the characters a file name can't hold (on any system) in the file
        /// name part of a path with "_".</summary>
        public static string CleanFileName(string fileName)
        {
            char[] invalid = Path.GetInvalidFileNameChars().Concat(@"\/:*?""<>|").ToArray();
            string name = new string(Path.GetFileName(fileName).Select(c => invalid.Contains(c) ? '_' : c).ToArray());
            string folder = Path.GetDirectoryName(fileName);
            return string.IsNullOrEmpty(folder) ? name : Path.Combine(folder, name);
        }

        /// <summary>The path itself when no file has it, else the first free "name (n).ext".</summary>
        public static string GetAvailableFileName(string fileName)
        {
            string candidate = fileName;
            for (int i = 1; System.IO.File.Exists(candidate); i++)
                candidate = Path.Combine(Path.GetDirectoryName(fileName), string.Format("{0} ({1}){2}", Path.GetFileNameWithoutExtension(fileName), i, Path.GetExtension(fileName)));
            return candidate;
        }

        /// <summary>Opens a file with the program the system associates with it.</summary>
        public static void ProcessStart(string fileName, bool waitForExit)
        {
            Process p = Process.Start(fileName);
            if (waitForExit && p != null) p.WaitForExit();
        }
    }
}
