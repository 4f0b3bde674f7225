/*
 * Reads the data source or database name out of a connection string by letting a provider factory
 * create a connection, assigning the string to it and reading the parsed property back. The
 * connection is never opened and is disposed after the read. If the factory creates no connection,
 * both methods return null.
 */
using System.Data.Common;

namespace PELNOVAN.Tools.Extensions
{
    public static class DbProviderFactoryExtensions
    {
        public static string GetDataSource(this DbProviderFactory value, string connectionString)
        {
            value.Check4ArgumentNull();

            using var disConnection = value.CreateConnection();
            var connection = GetConnection(disConnection, connectionString);
            return connection?.DataSource;
        }

        public static string GetDatabase(this DbProviderFactory value, string connectionString)
        {
            value.Check4ArgumentNull();

            using var disConnection = value.CreateConnection();
            var connection = GetConnection(disConnection, connectionString);
            return connection?.Database;
        }

        private static DbConnection GetConnection(DbConnection connection, string connectionString)
        {
            // The connection string is checked even when the factory produced no connection, so a
            // null string is rejected in every case.
            connectionString.Check4ArgumentNull();

            if (connection != null) connection.ConnectionString = connectionString;
            return connection;
        }
    }
}
