// Stand-in for the Jet OLE DB engine: a command parameter. Like OleDb, a parameter is matched to
// a placeholder by its position ('?'), or by its name where every '@name' in the command text
// names one of the command's parameters.
using System;
using System.Data;
using System.Data.Common;

namespace JetEngine
{
    public sealed class JetParameter : DbParameter, ICloneable
    {
        private DbType? _dbType;
        private string _parameterName = string.Empty;
        private string _sourceColumn = string.Empty;

        public JetParameter()
        {
        }

        public JetParameter(string parameterName, object value)
        {
            ParameterName = parameterName;
            Value = value;
        }

        public override DbType DbType
        {
            get => _dbType ?? InferDbType(Value);
            set => _dbType = value;
        }

        public override ParameterDirection Direction { get; set; } = ParameterDirection.Input;

        public override bool IsNullable { get; set; }

        public override string ParameterName
        {
            get => _parameterName;
            set => _parameterName = value ?? string.Empty;
        }

        public override int Size { get; set; }

        public override string SourceColumn
        {
            get => _sourceColumn;
            set => _sourceColumn = value ?? string.Empty;
        }

        public override bool SourceColumnNullMapping { get; set; }

        public override DataRowVersion SourceVersion { get; set; } = DataRowVersion.Current;

        public override object Value { get; set; }

        public override void ResetDbType()
        {
            _dbType = null;
        }

        public object Clone()
        {
            var clone = (JetParameter)MemberwiseClone();
            if (Value is ICloneable cloneable) clone.Value = cloneable.Clone();
            return clone;
        }

        private static DbType InferDbType(object value)
        {
            switch (value == null ? TypeCode.Empty : Type.GetTypeCode(value.GetType()))
            {
                case TypeCode.Boolean: return DbType.Boolean;
                case TypeCode.Byte: return DbType.Byte;
                case TypeCode.Int16: return DbType.Int16;
                case TypeCode.Int32: return DbType.Int32;
                case TypeCode.Int64: return DbType.Int64;
                case TypeCode.Single: return DbType.Single;
                case TypeCode.Double: return DbType.Double;
                case TypeCode.Decimal: return DbType.Decimal;
                case TypeCode.DateTime: return DbType.DateTime;
                case TypeCode.String: return DbType.String;
                default: return value is byte[] ? DbType.Binary : value is Guid ? DbType.Guid : DbType.Object;
            }
        }
    }
}
