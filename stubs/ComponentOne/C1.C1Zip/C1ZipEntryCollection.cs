// Stand-in for ComponentOne C1Zip (C1.C1Zip.C1ZipEntryCollection): the entries of an open zip file,
// extracted through DotNetZip with the password set on the C1ZipFile (DotNetZip code never inlined, see C1ZipFile).
using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Runtime.CompilerServices;
using Ionic.Zip;

namespace C1.C1Zip
{
    public class C1ZipEntryCollection : IEnumerable<C1ZipEntry>
    {
        private readonly C1ZipFile _owner;

        internal C1ZipEntryCollection(C1ZipFile owner) { _owner = owner; }

        [MethodImpl(MethodImplOptions.NoInlining)]
        private List<C1ZipEntry> Items()
        {
            var list = new List<C1ZipEntry>();
            foreach (var e in ((ZipFile)_owner.Zip).Entries)
                if (!e.IsDirectory) list.Add(new C1ZipEntry(e));
            return list;
        }

        public int Count => Items().Count;

        public C1ZipEntry this[int index] => Items()[index];

        public C1ZipEntry this[string name]
        {
            [MethodImpl(MethodImplOptions.NoInlining)]
            get
            {
                var e = ((ZipFile)_owner.Zip)[name];
                return e == null ? null : new C1ZipEntry(e);
            }
        }

        /// <summary>Writes the entry's uncompressed data to destFileName (overwriting it) and gives it the entry's date.</summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public void Extract(string entryName, string destFileName)
        {
            var e = ((ZipFile)_owner.Zip)[entryName];
            if (e == null) throw new ArgumentException("Entry not found: " + entryName, nameof(entryName));
            using (var fs = new FileStream(destFileName, FileMode.Create, FileAccess.Write))
            {
                if (string.IsNullOrEmpty(_owner.Password)) e.Extract(fs);
                else e.ExtractWithPassword(fs, _owner.Password);
            }
            File.SetLastWriteTime(destFileName, e.LastModified);
        }

        public IEnumerator<C1ZipEntry> GetEnumerator() => Items().GetEnumerator();

        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
    }
}
