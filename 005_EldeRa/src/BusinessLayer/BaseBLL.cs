using System;
using System.Data;
using System.Data.Common;

namespace EldeRa.BusinessLayer
{
    /// <summary>
    /// Base of the business classes: one open connection, made through the provider factory named
    /// by providerName (for example "System.Data.SqlClient"), and the transaction in progress on it.
    /// Dispose closes the connection, rolling back a transaction left open.
    /// </summary>
    public abstract class BaseBLL : IDisposable
    {
        private DbConnection _connection;
        private DbTransaction _transaction;

        protected BaseBLL(string providerName, string connectionString)
        {
            DbProviderFactory factory = DbProviderFactories.GetFactory(providerName);
            _connection = factory.CreateConnection();
            _connection.ConnectionString = connectionString;
            _connection.Open();
        }

        public IDbConnection DBConnection
        {
            get { return _connection; }
        }

        /// <summary>
        /// The transaction begun by BeginTransaction, or null outside one.
        /// </summary>
        public IDbTransaction Transaction
        {
            get { return _transaction; }
        }

        public void BeginTransaction()
        {
            _transaction = _connection.BeginTransaction();
        }

        public void Commit()
        {
            _transaction.Commit();
            _transaction.Dispose();
            _transaction = null;
        }

        public void Rollback()
        {
            if (_transaction != null)
            {
                _transaction.Rollback();
                _transaction.Dispose();
                _transaction = null;
            }
        }

        public void Dispose()
        {
            Rollback();
            if (_connection != null)
            {
                _connection.Dispose();
                _connection = null;
            }
        }
    }
}
