using System.Data.SqlClient;

namespace EldeRa.DataLayer.AdvancedLock.SqlClient
{
    /// <summary>
    /// SQL Server version of AdvancedLockAdapterMSJet: the same UPDATE per row, with named
    /// parameters in place of the ? marks.
    /// </summary>
    internal class AdvancedLockAdapterSqlClient : AdvancedLockAdapter
    {
        public AdvancedLockAdapterSqlClient(System.Data.IDbConnection connection, System.Data.IDbTransaction transaction)
            : base(connection, transaction) { }

        public override void MarkToReplicate(string tableName, System.Data.DataColumn[] primaryKey, System.Data.DataRow[] rowsToMark, bool toReplicate)
        {
            if (rowsToMark == null)
            {
                return;
            }

            foreach (System.Data.DataRow dr in rowsToMark)
            {
                // Example with two keys: "UPDATE Cards SET ToReplicate = @ToReplicate WHERE
                // CardID= @p0 AND PlantFinal= @p1 AND  1 = 1".
                string commandText = "UPDATE " + tableName + " SET ToReplicate = @ToReplicate WHERE ";

                for (int i = 0; i < primaryKey.Length; i++)
                {
                    commandText += (primaryKey[i].ColumnName + "= @p" + i + " AND ");
                }
                commandText += " 1 = 1";

                using (SqlCommand command = new SqlCommand(commandText, Connection as SqlConnection))
                {
                    command.Transaction = Transaction as SqlTransaction;
                    command.Parameters.AddWithValue("@ToReplicate", toReplicate);
                    for (int i = 0; i < primaryKey.Length; i++)
                    {
                        command.Parameters.AddWithValue("@p" + i, dr[primaryKey[i].ColumnName]);
                    }
                    command.ExecuteNonQuery();
                }
            }
        }
    }
}
