// Stand-in for the Jet OLE DB engine: a command. Its Jet SQL is translated for SQLite and run on
// the connection's SQLite database.
using System;
using System.ComponentModel;
using System.Data;
using System.Data.Common;
using System.Globalization;
using Mono.Data.Sqlite;

namespace JetEngine
{
    public sealed class JetCommand : DbCommand, ICloneable
    {
        private readonly JetParameterCollection _parameters = new JetParameterCollection();
        private string _commandText = string.Empty;
        private JetConnection _connection;
        private JetTransaction _transaction;

        public JetCommand()
        {
        }

        public JetCommand(string commandText) : this(commandText, null)
        {
        }

        public JetCommand(string commandText, JetConnection connection)
        {
            CommandText = commandText;
            Connection = connection;
        }

        public override string CommandText
        {
            get => _commandText;
            set => _commandText = value ?? string.Empty;
        }

        public override int CommandTimeout { get; set; } = 30;

        public override CommandType CommandType { get; set; } = CommandType.Text;

        [Browsable(false)]
        public override bool DesignTimeVisible { get; set; } = true;

        public override UpdateRowSource UpdatedRowSource { get; set; } = UpdateRowSource.Both;

        protected override DbConnection DbConnection
        {
            get => _connection;
            set => _connection = (JetConnection)value;
        }

        protected override DbParameterCollection DbParameterCollection => _parameters;

        protected override DbTransaction DbTransaction
        {
            get => _transaction;
            set => _transaction = (JetTransaction)value;
        }

        public override void Cancel()
        {
        }

        public override void Prepare()
        {
        }

        protected override DbParameter CreateDbParameter() => new JetParameter();

        public override int ExecuteNonQuery()
        {
            using (SqliteCommand command = CreateInnerCommand())
            {
                return command.ExecuteNonQuery();
            }
        }

        public override object ExecuteScalar()
        {
            using (DbDataReader reader = ExecuteDbDataReader(CommandBehavior.Default))
            {
                return reader.Read() && reader.FieldCount > 0 ? reader.GetValue(0) : null;
            }
        }

        protected override DbDataReader ExecuteDbDataReader(CommandBehavior behavior)
        {
            SqliteCommand command = CreateInnerCommand();
            try
            {
                // SQLite reads rows one at a time anyway; closing the connection is done by the
                // JetDataReader, since the SQLite connection is not the one the caller holds.
                SqliteDataReader reader = command.ExecuteReader(behavior & ~(CommandBehavior.CloseConnection | CommandBehavior.SequentialAccess));
                return new JetDataReader(reader, command, (behavior & CommandBehavior.CloseConnection) != 0 ? _connection : null);
            }
            catch
            {
                command.Dispose();
                throw;
            }
        }

        public object Clone()
        {
            var clone = new JetCommand(CommandText, _connection)
            {
                CommandTimeout = CommandTimeout,
                CommandType = CommandType,
                Transaction = _transaction,
                UpdatedRowSource = UpdatedRowSource,
            };
            foreach (JetParameter parameter in _parameters.Items) clone.Parameters.Add(parameter.Clone());
            return clone;
        }

        private SqliteCommand CreateInnerCommand()
        {
            if (_connection == null) throw new InvalidOperationException("The Connection property has not been initialized.");
            if (_connection.State != ConnectionState.Open) throw new InvalidOperationException("The command requires an open and available Connection. The connection's current state is closed.");

            string text = CommandType == CommandType.TableDirect ? "SELECT * FROM [" + CommandText + "]" : CommandText;
            var command = new SqliteCommand(JetSql.Translate(text, _parameters.Items, _connection.Inner), _connection.Inner)
            {
                CommandTimeout = CommandTimeout,
            };
            if (_connection.CurrentTransaction != null) command.Transaction = _connection.CurrentTransaction.Inner;
            for (int i = 0; i < _parameters.Count; i++)
            {
                command.Parameters.Add(new SqliteParameter(JetSql.BoundPrefix + i.ToString(CultureInfo.InvariantCulture), ToSqlite(_parameters.Items[i].Value)));
            }
            return command;
        }

        /// <summary>Values as Jet would store them: booleans and enums as numbers, dates as text.</summary>
        private static object ToSqlite(object value)
        {
            switch (value)
            {
                case null:
                    return DBNull.Value;
                case bool b:
                    return b ? 1L : 0L;
                case Enum e:
                    return Convert.ToInt64(e, CultureInfo.InvariantCulture);
                case DateTime d:
                    return JetDataReader.FormatDate(d);
                case decimal m:
                    return (double)m;
                case float f:
                    return (double)f;
                case char c:
                    return c.ToString();
                case Guid g:
                    return g.ToString("B");
                default:
                    return value;
            }
        }
    }
}
