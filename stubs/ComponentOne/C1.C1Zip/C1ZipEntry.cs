// Stand-in for ComponentOne C1Zip (C1.C1Zip.C1ZipEntry): one entry of an open zip file, read from
// the DotNetZip entry it wraps (held as object and never inlined, see C1ZipFile).
using System;
using System.Runtime.CompilerServices;
using Ionic.Zip;

namespace C1.C1Zip
{
    public class C1ZipEntry
    {
        private readonly object _entry; // a DotNetZip ZipEntry

        internal C1ZipEntry(object entry) { _entry = entry; }

        /// <summary>Name of the entry inside the zip, folders separated by "/".</summary>
        public string FileName { [MethodImpl(MethodImplOptions.NoInlining)] get => ((ZipEntry)_entry).FileName; }

        /// <summary>Last write time stored for the entry.</summary>
        public DateTime Date { [MethodImpl(MethodImplOptions.NoInlining)] get => ((ZipEntry)_entry).LastModified; }

        public long SizeUncompressed { [MethodImpl(MethodImplOptions.NoInlining)] get => ((ZipEntry)_entry).UncompressedSize; }

        public long SizeCompressed { [MethodImpl(MethodImplOptions.NoInlining)] get => ((ZipEntry)_entry).CompressedSize; }
    }
}
