/*
 * Sets the ToReplicate flag of chosen rows in a table through an OLE DB connection, one UPDATE per
 * row, on the connection and transaction given to the base adapter.
 */
using System.Data.OleDb;

namespace EldeRa.DataLayer.AdvancedLock.MSJet
{
    internal class AdvancedLockAdapterMSJet : AdvancedLockAdapter
    {
        public AdvancedLockAdapterMSJet(System.Data.IDbConnection connection, System.Data.IDbTransaction transaction)
            : base(connection, transaction) { }

        /// <summary>
        /// For each row, the WHERE clause gets one "column = ?" per primary key column and ends
        /// with "1 = 1" to close the trailing AND. For CardID and PlantFinal this gives "UPDATE
        /// Cards SET ToReplicate = ? WHERE CardID= ? AND PlantFinal= ? AND  1 = 1". A null array
        /// returns at once, and an empty array runs no command.
        /// </summary>
        public override void MarkToReplicate(string tableName, System.Data.DataColumn[] primaryKey, System.Data.DataRow[] rowsToMark, bool toReplicate)
        {
            if (rowsToMark == null)
            {
                return;
            }

            foreach (System.Data.DataRow dr in rowsToMark)
            {
                string commandText = "UPDATE " + tableName + " SET ToReplicate = ? WHERE ";

                foreach (System.Data.DataColumn pkColumn in primaryKey)
                {
                    commandText += (pkColumn.ColumnName + "= ? AND ");
                }
                commandText += " 1 = 1";

                using (OleDbCommand command = new OleDbCommand(commandText, Connection as OleDbConnection))
                {
                    command.Transaction = Transaction as OleDbTransaction;
                    // OLE DB parameters are bound by position, so the flag must be added first and
                    // the key values must follow in the same order as the primaryKey array.
                    command.Parameters.AddWithValue(string.Empty, toReplicate);
                    foreach (System.Data.DataColumn pkColumn in primaryKey)
                    {
                        command.Parameters.AddWithValue(string.Empty, dr[pkColumn.ColumnName]);
                    }
                    command.ExecuteNonQuery();
                }
            }
        }

    }
}
