// Stand-in for the Jet OLE DB engine: reads the rows of a JetCommand from SQLite and hands out
// the .NET types Jet's OLE DB provider gives for the declared column types (LONG and COUNTER as
// Int32, SHORT as Int16, BIT as Boolean, DOUBLE as Double, TEXT and MEMO as String, DATETIME as
// DateTime, CURRENCY as Decimal). A computed integer column reads as Int32 like Jet's Long.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Data.Common;
using System.Globalization;
using Mono.Data.Sqlite;

namespace JetEngine
{
    public sealed class JetDataReader : DbDataReader
    {
        private readonly SqliteDataReader _inner;
        private readonly SqliteCommand _command;
        private readonly JetConnection _closeWith;
        private readonly Dictionary<int, Type> _types = new Dictionary<int, Type>();
        private bool _closed;

        internal JetDataReader(SqliteDataReader inner, SqliteCommand command, JetConnection closeWith)
        {
            _inner = inner;
            _command = command;
            _closeWith = closeWith;
        }

        internal static string FormatDate(DateTime date) => date.ToString(date.TimeOfDay == TimeSpan.Zero ? "yyyy-MM-dd" : "yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture);

        public override int Depth => 0;

        public override int FieldCount => _inner.FieldCount;

        public override bool HasRows => _inner.HasRows;

        public override bool IsClosed => _closed;

        public override int RecordsAffected => _inner.RecordsAffected;

        public override object this[int ordinal] => GetValue(ordinal);

        public override object this[string name] => GetValue(GetOrdinal(name));

        public override bool Read() => _inner.Read();

        public override bool NextResult()
        {
            _types.Clear();
            return _inner.NextResult();
        }

        public override void Close()
        {
            if (_closed) return;
            _closed = true;
            _inner.Close();
            _command.Dispose();
            _closeWith?.Close();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) Close();
            base.Dispose(disposing);
        }

        public override string GetName(int ordinal) => _inner.GetName(ordinal);

        public override int GetOrdinal(string name)
        {
            for (int i = 0; i < FieldCount; i++)
            {
                if (string.Equals(GetName(i), name, StringComparison.OrdinalIgnoreCase)) return i;
            }
            throw new IndexOutOfRangeException(name);
        }

        public override string GetDataTypeName(int ordinal) => _inner.GetDataTypeName(ordinal);

        public override Type GetFieldType(int ordinal)
        {
            if (!_types.TryGetValue(ordinal, out Type type))
            {
                type = JetType(_inner.GetDataTypeName(ordinal));
                if (type == null)
                {
                    type = _inner.GetFieldType(ordinal);
                    if (type == typeof(long)) type = typeof(int);
                }
                _types[ordinal] = type;
            }
            return type;
        }

        public override object GetValue(int ordinal)
        {
            object value = _inner.GetValue(ordinal);
            if (value == null || value is DBNull) return DBNull.Value;
            Type type = GetFieldType(ordinal);
            if (type == typeof(object) || type.IsInstanceOfType(value)) return value;
            try
            {
                if (type == typeof(bool)) return value is string s ? (s == "1" || bool.Parse(s)) : Convert.ToInt64(value, CultureInfo.InvariantCulture) != 0;
                if (type == typeof(Guid)) return value is byte[] bytes ? new Guid(bytes) : new Guid(Convert.ToString(value, CultureInfo.InvariantCulture));
                if (type == typeof(DateTime) && value is string text) return DateTime.Parse(text, CultureInfo.InvariantCulture);
                if (type == typeof(int) && value is long number && (number > int.MaxValue || number < int.MinValue)) return value;
                return Convert.ChangeType(value, type, CultureInfo.InvariantCulture);
            }
            catch (Exception ex) when (ex is FormatException || ex is InvalidCastException || ex is OverflowException)
            {
                return value;
            }
        }

        public override int GetValues(object[] values)
        {
            int count = Math.Min(values.Length, FieldCount);
            for (int i = 0; i < count; i++) values[i] = GetValue(i);
            return count;
        }

        public override bool IsDBNull(int ordinal) => _inner.IsDBNull(ordinal);

        public override bool GetBoolean(int ordinal) => Convert.ToBoolean(GetValue(ordinal), CultureInfo.InvariantCulture);

        public override byte GetByte(int ordinal) => Convert.ToByte(GetValue(ordinal), CultureInfo.InvariantCulture);

        public override long GetBytes(int ordinal, long dataOffset, byte[] buffer, int bufferOffset, int length) => _inner.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length);

        public override char GetChar(int ordinal) => Convert.ToChar(GetValue(ordinal), CultureInfo.InvariantCulture);

        public override long GetChars(int ordinal, long dataOffset, char[] buffer, int bufferOffset, int length) => _inner.GetChars(ordinal, dataOffset, buffer, bufferOffset, length);

        public override DateTime GetDateTime(int ordinal) => Convert.ToDateTime(GetValue(ordinal), CultureInfo.InvariantCulture);

        public override decimal GetDecimal(int ordinal) => Convert.ToDecimal(GetValue(ordinal), CultureInfo.InvariantCulture);

        public override double GetDouble(int ordinal) => Convert.ToDouble(GetValue(ordinal), CultureInfo.InvariantCulture);

        public override float GetFloat(int ordinal) => Convert.ToSingle(GetValue(ordinal), CultureInfo.InvariantCulture);

        public override Guid GetGuid(int ordinal) => (Guid)GetValue(ordinal);

        public override short GetInt16(int ordinal) => Convert.ToInt16(GetValue(ordinal), CultureInfo.InvariantCulture);

        public override int GetInt32(int ordinal) => Convert.ToInt32(GetValue(ordinal), CultureInfo.InvariantCulture);

        public override long GetInt64(int ordinal) => Convert.ToInt64(GetValue(ordinal), CultureInfo.InvariantCulture);

        public override string GetString(int ordinal) => Convert.ToString(GetValue(ordinal), CultureInfo.InvariantCulture);

        public override IEnumerator GetEnumerator() => new DbEnumerator(this, closeReader: false);

        /// <summary>SQLite's schema table, with the column types as this reader hands them out.</summary>
        public override DataTable GetSchemaTable()
        {
            DataTable schema = _inner.GetSchemaTable();
            if (schema == null) return null;
            DataColumn dataType = schema.Columns["DataType"];
            dataType.ReadOnly = false;
            foreach (DataRow row in schema.Rows)
            {
                row[dataType] = GetFieldType(Convert.ToInt32(row["ColumnOrdinal"], CultureInfo.InvariantCulture));
            }
            return schema;
        }

        /// <summary>The type Jet's OLE DB provider returns for a declared column type, or Nothing.</summary>
        private static Type JetType(string declaredType)
        {
            if (string.IsNullOrWhiteSpace(declaredType)) return null;
            string name = declaredType.Trim();
            int paren = name.IndexOf('(');
            if (paren >= 0) name = name.Substring(0, paren).Trim();
            switch (name.ToUpperInvariant())
            {
                case "LONG": case "INTEGER": case "INT": case "INT4": case "COUNTER": case "AUTOINCREMENT": case "IDENTITY":
                    return typeof(int);
                case "BIGINT": case "INT8":
                    return typeof(long);
                case "SHORT": case "SMALLINT": case "INT2":
                    return typeof(short);
                case "BYTE": case "TINYINT":
                    return typeof(byte);
                case "BIT": case "YESNO": case "BOOLEAN": case "BOOL": case "LOGICAL":
                    return typeof(bool);
                case "DOUBLE": case "FLOAT": case "FLOAT8": case "REAL": case "NUMBER":
                    return typeof(double);
                case "SINGLE": case "FLOAT4":
                    return typeof(float);
                case "CURRENCY": case "MONEY": case "DECIMAL": case "NUMERIC": case "DEC":
                    return typeof(decimal);
                case "DATETIME": case "DATE": case "TIME": case "TIMESTAMP": case "SMALLDATETIME":
                    return typeof(DateTime);
                case "TEXT": case "VARCHAR": case "CHAR": case "NVARCHAR": case "NCHAR": case "MEMO": case "LONGTEXT": case "NOTE": case "STRING": case "CHARACTER": case "NTEXT": case "LONGCHAR":
                    return typeof(string);
                case "GUID": case "UNIQUEIDENTIFIER":
                    return typeof(Guid);
                case "BLOB": case "BINARY": case "VARBINARY": case "LONGBINARY": case "IMAGE": case "OLEOBJECT": case "GENERAL":
                    return typeof(byte[]);
                default:
                    return null;
            }
        }
    }
}
