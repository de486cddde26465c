using System.Data;

namespace EldeRa.DataLayer.AdvancedLock
{
    /// <summary>
    /// Sets the ToReplicate flag of saved rows, which tells the replication what is still to be
    /// sent; obtain an instance through Create.
    /// </summary>
    public abstract class AdvancedLockAdapter : BaseDAL
    {
        public AdvancedLockAdapter(IDbConnection connection, IDbTransaction transaction)
            : base(connection, transaction)
        {
        }

        /// <summary>
        /// Sets ToReplicate to toReplicate on the rows of tableName that have the key values of
        /// rowsToMark, the key being the primaryKey columns.
        /// </summary>
        public abstract void MarkToReplicate(string tableName, DataColumn[] primaryKey, DataRow[] rowsToMark, bool toReplicate);

        public static AdvancedLockAdapter Create(IDbConnection connection, IDbTransaction transaction)
        {
            return (AdvancedLockAdapter)BaseDAL.Create(typeof(AdvancedLockAdapter), connection, transaction);
        }
    }
}
