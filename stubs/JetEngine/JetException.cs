// Stand-in for the Jet OLE DB engine: the error the provider raises, with Jet's E_FAIL result
// code like OleDbException.
using System;
using System.Data.Common;

namespace JetEngine
{
    [Serializable]
    public sealed class JetException : DbException
    {
        private const int E_FAIL = unchecked((int)0x80004005);

        public JetException(string message) : this(message, null)
        {
        }

        public JetException(string message, Exception innerException) : base(message, innerException)
        {
            HResult = E_FAIL;
        }
    }
}
