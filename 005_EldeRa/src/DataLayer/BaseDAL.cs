using System;
using System.Data;
using System.Data.OleDb;
using System.Data.SqlClient;
using PelraLin.Kernel.BE;

namespace EldeRa.DataLayer
{
    /// <summary>
    /// Base of every data adapter: the connection and transaction its commands run on, and the
    /// factory that picks the adapter written for the connection's provider.
    /// </summary>
    public abstract class BaseDAL
    {
        private IDbConnection _connection;
        private IDbTransaction _transaction;

        protected BaseDAL(IDbConnection connection, IDbTransaction transaction)
        {
            _connection = connection;
            _transaction = transaction;
        }

        public IDbConnection Connection
        {
            get { return _connection; }
        }

        public IDbTransaction Transaction
        {
            get { return _transaction; }
        }

        /// <summary>
        /// Creates the adapter for the connection's provider. For an abstract adapter
        /// N.X the one created is N.SqlClient.XSqlClient on a SqlConnection and N.MSJet.XMSJet on an
        /// OleDbConnection.
        /// </summary>
        public static BaseDAL Create(Type adapterType, IDbConnection connection, IDbTransaction transaction)
        {
            string provider;
            if (connection is SqlConnection)
            {
                provider = "SqlClient";
            }
            else if (connection is OleDbConnection)
            {
                provider = "MSJet";
            }
            else
            {
                throw new UnsupportedConnectionType(string.Format("Unsupported connection type {0}",
                    connection == null ? "null" : connection.GetType().FullName));
            }

            string typeName = adapterType.Namespace + "." + provider + "." + adapterType.Name + provider;
            Type concreteType = adapterType.Assembly.GetType(typeName);
            if (concreteType == null)
            {
                throw new CreateInstanceViaReflectionFailedException("Type not found: " + typeName);
            }
            try
            {
                return (BaseDAL)Activator.CreateInstance(concreteType, connection, transaction);
            }
            catch (Exception ex)
            {
                throw new CreateInstanceViaReflectionFailedException("Cannot create " + typeName, ex);
            }
        }
    }
}
