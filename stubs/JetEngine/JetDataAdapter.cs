// Stand-in for the Jet OLE DB engine: fills DataSets from JetCommands and writes changed rows
// back through the adapter's insert, update and delete commands.
using System;
using System.Data;
using System.Data.Common;

namespace JetEngine
{
    public sealed class JetDataAdapter : DbDataAdapter
    {
        public JetDataAdapter()
        {
        }

        public JetDataAdapter(JetCommand selectCommand)
        {
            SelectCommand = selectCommand;
        }

        public JetDataAdapter(string selectCommandText, JetConnection connection) : this(new JetCommand(selectCommandText, connection))
        {
        }

        public event EventHandler<RowUpdatingEventArgs> RowUpdating;

        public event EventHandler<RowUpdatedEventArgs> RowUpdated;

        protected override void OnRowUpdating(RowUpdatingEventArgs value) => RowUpdating?.Invoke(this, value);

        protected override void OnRowUpdated(RowUpdatedEventArgs value) => RowUpdated?.Invoke(this, value);

        protected override RowUpdatingEventArgs CreateRowUpdatingEvent(DataRow dataRow, IDbCommand command, StatementType statementType, DataTableMapping tableMapping) =>
            new RowUpdatingEventArgs(dataRow, command, statementType, tableMapping);

        protected override RowUpdatedEventArgs CreateRowUpdatedEvent(DataRow dataRow, IDbCommand command, StatementType statementType, DataTableMapping tableMapping) =>
            new RowUpdatedEventArgs(dataRow, command, statementType, tableMapping);
    }
}
