// Stand-in for the Jet OLE DB engine: reads the Jet connection strings the program writes
// (Provider, Data Source, Mode). Passwords, the workgroup file (Jet OLEDB:System Database), the
// user and the engine type are kept in the string and otherwise ignored.
using System;
using System.Data.Common;

namespace JetEngine
{
    public sealed class JetConnectionStringBuilder : DbConnectionStringBuilder
    {
        public JetConnectionStringBuilder()
        {
        }

        public JetConnectionStringBuilder(string connectionString)
        {
            ConnectionString = connectionString ?? string.Empty;
        }

        public string Provider
        {
            get => Get("Provider");
            set => this["Provider"] = value;
        }

        public string DataSource
        {
            get => Get("Data Source");
            set => this["Data Source"] = value;
        }

        /// <summary>Jet's access mode, e.g. "Read", "ReadWrite" or "Share Deny Write|Read".</summary>
        public string Mode
        {
            get => Get("Mode");
            set => this["Mode"] = value;
        }

        /// <summary>
        /// True when the mode asks for reading only. Without a mode, Jet opens for reading and
        /// writing.
        /// </summary>
        internal bool IsReadOnly
        {
            get
            {
                string mode = Mode;
                if (string.IsNullOrWhiteSpace(mode)) return false;
                bool read = false, write = false;
                foreach (string part in mode.Split('|'))
                {
                    string p = part.Trim();
                    if (p.Equals("Read", StringComparison.OrdinalIgnoreCase)) read = true;
                    else if (p.Equals("Write", StringComparison.OrdinalIgnoreCase) || p.Equals("ReadWrite", StringComparison.OrdinalIgnoreCase)) write = true;
                }
                return read && !write;
            }
        }

        private string Get(string key)
        {
            return TryGetValue(key, out object value) ? Convert.ToString(value)?.Trim() : null;
        }
    }
}
