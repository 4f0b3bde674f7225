// Stand-in for the Jet OLE DB engine (provider "Microsoft.Jet.OLEDB.4.0"): the provider factory,
// registered in a program's config under DbProviderFactories with that invariant name.
using System.Data.Common;

namespace JetEngine
{
    public sealed class JetProviderFactory : DbProviderFactory
    {
        public static readonly JetProviderFactory Instance = new JetProviderFactory();

        private JetProviderFactory()
        {
        }

        public override DbCommand CreateCommand() => new JetCommand();

        public override DbCommandBuilder CreateCommandBuilder() => new JetCommandBuilder();

        public override DbConnection CreateConnection() => new JetConnection();

        public override DbConnectionStringBuilder CreateConnectionStringBuilder() => new JetConnectionStringBuilder();

        public override DbDataAdapter CreateDataAdapter() => new JetDataAdapter();

        public override DbParameter CreateParameter() => new JetParameter();
    }
}
