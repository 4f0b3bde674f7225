// Stand-in for ComponentOne C1Zip (C1.C1Zip.C1ZipFile): opens a zip file, optionally with the password
// its entries are encrypted with, and lists and extracts the entries through DotNetZip (Ionic.Zip).
// DotNetZip comes from DotNetZip.dll beside the program or, where there is none (the updater's self-copy
// carries only C1.C1Zip.4.dll), from the copy inside this assembly. For that, no signature here names a
// DotNetZip type and the members that use one are never inlined into a caller: the runtime then asks for
// DotNetZip only after the static constructor has shown it where to look.
using System;
using System.IO;
using System.Reflection;
using System.Runtime.CompilerServices;
using Ionic.Zip;

namespace C1.C1Zip
{
    public class C1ZipFile : IDisposable
    {
        private object _zip; // a DotNetZip ZipFile
        private C1ZipEntryCollection _entries;

        static C1ZipFile()
        {
            AppDomain.CurrentDomain.AssemblyResolve += (sender, args) =>
            {
                if (new AssemblyName(args.Name).Name != "DotNetZip") return null;
                using (Stream s = typeof(C1ZipFile).Assembly.GetManifestResourceStream("DotNetZip.dll"))
                {
                    if (s == null) return null;
                    var bytes = new byte[s.Length];
                    s.Read(bytes, 0, bytes.Length);
                    return Assembly.Load(bytes);
                }
            };
        }

        /// <summary>Password used to read encrypted entries; null or empty reads them unencrypted.</summary>
        public string Password { get; set; }

        /// <summary>Opens an existing zip file; the one opened before is closed.</summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public void Open(string fileName)
        {
            Close();
            _zip = ZipFile.Read(fileName);
            _entries = new C1ZipEntryCollection(this);
        }

        public C1ZipEntryCollection Entries
        {
            get
            {
                if (_zip == null) throw new InvalidOperationException("No zip file is open.");
                return _entries;
            }
        }

        internal object Zip => _zip;

        [MethodImpl(MethodImplOptions.NoInlining)]
        public void Close()
        {
            if (_zip != null)
            {
                ((ZipFile)_zip).Dispose();
                _zip = null;
                _entries = null;
            }
        }

        public void Dispose() => Close();
    }
}
