// Stand-in for the Jet OLE DB engine: a transaction on a JetConnection, carried out by SQLite.
using System.Data;
using System.Data.Common;
using Mono.Data.Sqlite;

namespace JetEngine
{
    public sealed class JetTransaction : DbTransaction
    {
        private readonly JetConnection _connection;
        private readonly IsolationLevel _isolationLevel;
        private SqliteTransaction _inner;

        internal JetTransaction(JetConnection connection, SqliteTransaction inner, IsolationLevel isolationLevel)
        {
            _connection = connection;
            _inner = inner;
            _isolationLevel = isolationLevel == IsolationLevel.Unspecified ? IsolationLevel.ReadCommitted : isolationLevel;
        }

        internal SqliteTransaction Inner => _inner;

        protected override DbConnection DbConnection => _inner == null ? null : _connection;

        public override IsolationLevel IsolationLevel => _isolationLevel;

        public override void Commit()
        {
            _inner.Commit();
            Finish();
        }

        public override void Rollback()
        {
            _inner.Rollback();
            Finish();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && _inner != null)
            {
                _inner.Dispose();
                Finish();
            }
            base.Dispose(disposing);
        }

        private void Finish()
        {
            _inner = null;
            _connection.EndTransaction(this);
        }
    }
}
