// Stand-in for the Jet OLE DB engine: builds the insert, update and delete commands of a
// JetDataAdapter from the key columns of its select command, as OleDbCommandBuilder does.
using System.Data;
using System.Data.Common;
using System.Globalization;

namespace JetEngine
{
    public sealed class JetCommandBuilder : DbCommandBuilder
    {
        public JetCommandBuilder()
        {
            QuotePrefix = "[";
            QuoteSuffix = "]";
        }

        public JetCommandBuilder(JetDataAdapter adapter) : this()
        {
            DataAdapter = adapter;
        }

        protected override void ApplyParameterInfo(DbParameter parameter, DataRow row, StatementType statementType, bool whereClause)
        {
        }

        protected override string GetParameterName(int parameterOrdinal) => "@p" + parameterOrdinal.ToString(CultureInfo.InvariantCulture);

        protected override string GetParameterName(string parameterName) => "@" + parameterName;

        protected override string GetParameterPlaceholder(int parameterOrdinal) => GetParameterName(parameterOrdinal);

        protected override void SetRowUpdatingHandler(DbDataAdapter adapter)
        {
            var jetAdapter = (JetDataAdapter)adapter;
            if (adapter == DataAdapter) jetAdapter.RowUpdating -= OnRowUpdating;
            else jetAdapter.RowUpdating += OnRowUpdating;
        }

        private void OnRowUpdating(object sender, RowUpdatingEventArgs e) => RowUpdatingHandler(e);
    }
}
