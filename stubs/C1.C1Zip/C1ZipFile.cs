// Stand-in for the commercial ZIP component, handing on to System.IO.Compression, written from the callers' use:
// every change is written to the archive file at once, entries are named by file name only, and
// Extract writes an entry beside the archive.
using System;
using System.Collections.Generic;
using System.IO;
using System.IO.Compression;

namespace C1.C1Zip
{
    public class C1ZipFile
    {
        public C1ZipEntryCollection Entries { get; private set; }

        public void Open(string path)
        {
            // A path that does not exist yet becomes a new, empty archive; an existing one must read as ZIP.
            using (ZipFile.Open(path, File.Exists(path) ? ZipArchiveMode.Read : ZipArchiveMode.Create)) { }
            Entries = new C1ZipEntryCollection(path);
        }
    }

    public class C1ZipEntryCollection
    {
        readonly string _path;

        internal C1ZipEntryCollection(string path) { _path = path; }

        public IEnumerator<C1ZipEntry> GetEnumerator()
        {
            var list = new List<C1ZipEntry>();
            using (var zip = ZipFile.OpenRead(_path))
                foreach (var e in zip.Entries) list.Add(new C1ZipEntry(e));
            return list.GetEnumerator();
        }

        public int IndexOf(string name)
        {
            using (var zip = ZipFile.OpenRead(_path))
                for (int i = 0; i < zip.Entries.Count; i++)
                    if (string.Equals(zip.Entries[i].FullName, name, StringComparison.OrdinalIgnoreCase)) return i;
            return -1;
        }

        public void Add(string fileName)
        {
            string name = fileName.Substring(fileName.LastIndexOfAny(new[] { '\\', '/' }) + 1);
            int i = IndexOf(name);
            using (var zip = ZipFile.Open(_path, ZipArchiveMode.Update))
            {
                if (i >= 0) zip.Entries[i].Delete();
                zip.CreateEntryFromFile(fileName, name);
            }
        }

        public void Extract(string name)
        {
            int i = IndexOf(name);
            if (i < 0) throw new ArgumentException("No entry " + name + " in " + _path);
            string dest = Path.Combine(Path.GetDirectoryName(_path), name);
            using (var zip = ZipFile.OpenRead(_path))
                zip.Entries[i].ExtractToFile(dest, true);
        }
    }

    public class C1ZipEntry
    {
        internal C1ZipEntry(ZipArchiveEntry e)
        {
            FileName = e.FullName;
            Date = e.LastWriteTime.DateTime;
            SizeCompressed = e.CompressedLength;
            SizeUncompressed = e.Length;
        }

        public string FileName { get; private set; }
        public DateTime Date { get; private set; }
        public long SizeCompressed { get; private set; }
        public long SizeUncompressed { get; private set; }
    }
}
