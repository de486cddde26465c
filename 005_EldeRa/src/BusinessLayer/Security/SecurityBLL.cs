/*
 * Reads users and operators into a caller's SecurityDS, each read going through the adapter that
 * SecurityDataAdapter.Create returns for the open connection.
 */
using PelraLin.Kernel.BE;
using EldeRa.DataLayer.Security;

namespace EldeRa.BusinessLayer.Security
{
    /// <summary>
    /// Business layer for users and operators, which share the Users table.
    /// </summary>
    public class SecurityBLL : BaseBLL
    {
        public SecurityBLL(string providerName, string connectionString)
            : base(providerName, connectionString)
        {
        }

        public void FillUserOrOperatorByID(SecurityDS ds, int userID)
        {
            // Transaction is null here unless BeginTransaction was called on this instance, since
            // these reads never begin one.
            SecurityDataAdapter da = SecurityDataAdapter.Create(DBConnection, Transaction);
            da.FillUserOrOperatorByID(ds, userID);
        }

        public void FillUserOrOperatorByCode(SecurityDS ds, string userCode)
        {
            SecurityDataAdapter da = SecurityDataAdapter.Create(DBConnection, Transaction);
            da.FillUserOrOperatorByCode(ds, userCode);
        }
    }
}
