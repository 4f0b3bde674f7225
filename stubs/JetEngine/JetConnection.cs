// Stand-in for the Jet OLE DB engine: a connection to a database file kept in SQLite through
// Mono.Data.Sqlite. Like Jet it refuses a file whose first bytes are not a database header. A
// database opened for reading only (Mode=Read) is worked on as a private copy taken at Open, so
// the open connection keeps working when the file itself is rewritten afterwards.
using System;
using System.Data;
using System.Data.Common;
using System.IO;
using System.Linq;
using System.Text;
using Mono.Data.Sqlite;

namespace JetEngine
{
    public sealed class JetConnection : DbConnection, ICloneable
    {
        private static readonly byte[] SqliteHeader = Encoding.ASCII.GetBytes("SQLite format 3\0");

        private string _connectionString = string.Empty;
        private ConnectionState _state = ConnectionState.Closed;
        private SqliteConnection _inner;
        private string _copyPath;
        private JetTransaction _transaction;

        public JetConnection()
        {
        }

        public JetConnection(string connectionString)
        {
            ConnectionString = connectionString;
        }

        public override string ConnectionString
        {
            get => _connectionString;
            set
            {
                if (_state != ConnectionState.Closed) throw new InvalidOperationException("The ConnectionString property cannot be changed while the connection is open.");
                _connectionString = value ?? string.Empty;
            }
        }

        /// <summary>The provider named in the connection string, as OleDbConnection.Provider.</summary>
        public string Provider => new JetConnectionStringBuilder(_connectionString).Provider ?? string.Empty;

        public override string Database => string.Empty;

        public override string DataSource => new JetConnectionStringBuilder(_connectionString).DataSource ?? string.Empty;

        public override string ServerVersion => "04.00.0000";

        public override ConnectionState State => _state;

        protected override DbProviderFactory DbProviderFactory => JetProviderFactory.Instance;

        internal SqliteConnection Inner
        {
            get
            {
                if (_state != ConnectionState.Open) throw new InvalidOperationException("The connection is not open.");
                return _inner;
            }
        }

        internal JetTransaction CurrentTransaction => _transaction;

        public override void Open()
        {
            if (_state != ConnectionState.Closed) throw new InvalidOperationException("The connection is already open.");

            var builder = new JetConnectionStringBuilder(_connectionString);
            string path = builder.DataSource;
            if (string.IsNullOrEmpty(path) || !File.Exists(path)) throw new JetException($"Could not find file '{path}'.");

            bool readOnly = builder.IsReadOnly;
            string dataPath = path;
            if (readOnly)
            {
                byte[] content;
                using (var stream = new FileStream(path, FileMode.Open, FileAccess.Read, FileShare.ReadWrite | FileShare.Delete))
                using (var memory = new MemoryStream())
                {
                    stream.CopyTo(memory);
                    content = memory.ToArray();
                }
                CheckHeader(content, path);
                _copyPath = Path.Combine(Path.GetTempPath(), "jet-" + Guid.NewGuid().ToString("N") + ".db");
                File.WriteAllBytes(_copyPath, content);
                dataPath = _copyPath;
            }
            else
            {
                var header = new byte[SqliteHeader.Length];
                int read;
                using (var stream = new FileStream(path, FileMode.Open, FileAccess.Read, FileShare.ReadWrite | FileShare.Delete))
                {
                    read = stream.Read(header, 0, header.Length);
                }
                CheckHeader(read == header.Length ? header : new byte[0], path);
            }

            var inner = new SqliteConnection(new SqliteConnectionStringBuilder { DataSource = dataPath, Version = 3, FailIfMissing = true, ReadOnly = readOnly }.ConnectionString);
            try
            {
                inner.Open();
                using (var check = inner.CreateCommand())
                {
                    // Reading the schema makes SQLite look at the whole first page, not only at
                    // the magic string.
                    check.CommandText = "SELECT COUNT(*) FROM sqlite_master";
                    check.ExecuteScalar();
                }
            }
            catch (SqliteException ex)
            {
                inner.Dispose();
                DeleteCopy();
                throw new JetException($"Unrecognized database format '{path}'.", ex);
            }

            _inner = inner;
            _state = ConnectionState.Open;
            OnStateChange(new StateChangeEventArgs(ConnectionState.Closed, ConnectionState.Open));
        }

        private void CheckHeader(byte[] content, string path)
        {
            if (content.Length < SqliteHeader.Length || !content.Take(SqliteHeader.Length).SequenceEqual(SqliteHeader))
            {
                DeleteCopy();
                throw new JetException($"Unrecognized database format '{path}'.");
            }
        }

        public override void Close()
        {
            if (_state == ConnectionState.Closed) return;
            _transaction = null;
            _inner.Dispose();
            _inner = null;
            DeleteCopy();
            _state = ConnectionState.Closed;
            OnStateChange(new StateChangeEventArgs(ConnectionState.Open, ConnectionState.Closed));
        }

        private void DeleteCopy()
        {
            if (_copyPath == null) return;
            try
            {
                File.Delete(_copyPath);
            }
            catch (IOException)
            {
            }
            _copyPath = null;
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) Close();
            base.Dispose(disposing);
        }

        public override void ChangeDatabase(string databaseName)
        {
            throw new NotSupportedException("Jet databases have no catalogue to change to.");
        }

        protected override DbTransaction BeginDbTransaction(IsolationLevel isolationLevel)
        {
            if (_transaction != null) throw new InvalidOperationException("A transaction is already running on this connection.");
            _transaction = new JetTransaction(this, Inner.BeginTransaction(), isolationLevel);
            return _transaction;
        }

        internal void EndTransaction(JetTransaction transaction)
        {
            if (ReferenceEquals(_transaction, transaction)) _transaction = null;
        }

        protected override DbCommand CreateDbCommand() => new JetCommand(string.Empty, this);

        public object Clone() => new JetConnection(_connectionString);

        public override DataTable GetSchema() => GetSchema("MetaDataCollections", null);

        public override DataTable GetSchema(string collectionName) => GetSchema(collectionName, null);

        /// <summary>
        /// The OLE DB schema collections the program asks for: Tables (restrictions catalog,
        /// schema, table, type) and Columns (catalog, schema, table, column).
        /// </summary>
        public override DataTable GetSchema(string collectionName, string[] restrictionValues)
        {
            string Restriction(int index) => restrictionValues != null && restrictionValues.Length > index ? restrictionValues[index] : null;

            switch ((collectionName ?? string.Empty).ToUpperInvariant())
            {
                case "METADATACOLLECTIONS":
                    var collections = new DataTable("MetaDataCollections");
                    collections.Columns.Add("CollectionName", typeof(string));
                    collections.Columns.Add("NumberOfRestrictions", typeof(int));
                    collections.Columns.Add("NumberOfIdentifierParts", typeof(int));
                    collections.Rows.Add("Tables", 4, 1);
                    collections.Rows.Add("Columns", 4, 2);
                    return collections;

                case "TABLES":
                    var tables = new DataTable("Tables");
                    tables.Columns.Add("TABLE_CATALOG", typeof(string));
                    tables.Columns.Add("TABLE_SCHEMA", typeof(string));
                    tables.Columns.Add("TABLE_NAME", typeof(string));
                    tables.Columns.Add("TABLE_TYPE", typeof(string));
                    using (var cmd = Inner.CreateCommand())
                    {
                        cmd.CommandText = "SELECT name, type FROM sqlite_master WHERE type IN ('table', 'view') AND name NOT LIKE 'sqlite%' ORDER BY name";
                        using (var reader = cmd.ExecuteReader())
                        {
                            while (reader.Read())
                            {
                                string name = reader.GetString(0);
                                string type = reader.GetString(1) == "view" ? "VIEW" : "TABLE";
                                if (Restriction(2) != null && !string.Equals(Restriction(2), name, StringComparison.OrdinalIgnoreCase)) continue;
                                if (Restriction(3) != null && !string.Equals(Restriction(3), type, StringComparison.OrdinalIgnoreCase)) continue;
                                tables.Rows.Add(null, null, name, type);
                            }
                        }
                    }
                    return tables;

                case "COLUMNS":
                    var columns = new DataTable("Columns");
                    columns.Columns.Add("TABLE_CATALOG", typeof(string));
                    columns.Columns.Add("TABLE_SCHEMA", typeof(string));
                    columns.Columns.Add("TABLE_NAME", typeof(string));
                    columns.Columns.Add("COLUMN_NAME", typeof(string));
                    columns.Columns.Add("ORDINAL_POSITION", typeof(long));
                    columns.Columns.Add("COLUMN_HASDEFAULT", typeof(bool));
                    columns.Columns.Add("COLUMN_DEFAULT", typeof(string));
                    columns.Columns.Add("IS_NULLABLE", typeof(bool));
                    columns.Columns.Add("DATA_TYPE", typeof(string));
                    foreach (DataRow table in GetSchema("Tables", new[] { null, null, Restriction(2), null }).Rows)
                    {
                        string tableName = (string)table["TABLE_NAME"];
                        using (var cmd = Inner.CreateCommand())
                        {
                            cmd.CommandText = "SELECT name, type, [notnull], dflt_value, cid FROM pragma_table_info(@table)";
                            cmd.Parameters.Add(new SqliteParameter("@table", tableName));
                            using (var reader = cmd.ExecuteReader())
                            {
                                while (reader.Read())
                                {
                                    string name = reader.GetString(0);
                                    if (Restriction(3) != null && !string.Equals(Restriction(3), name, StringComparison.OrdinalIgnoreCase)) continue;
                                    object defaultValue = reader.GetValue(3);
                                    columns.Rows.Add(null, null, tableName, name, Convert.ToInt64(reader.GetValue(4)) + 1,
                                        !(defaultValue is DBNull), defaultValue is DBNull ? null : Convert.ToString(defaultValue),
                                        Convert.ToInt64(reader.GetValue(2)) == 0, Convert.ToString(reader.GetValue(1)));
                                }
                            }
                        }
                    }
                    return columns;

                default:
                    throw new ArgumentException($"The schema collection '{collectionName}' is not supported.", nameof(collectionName));
            }
        }
    }
}
