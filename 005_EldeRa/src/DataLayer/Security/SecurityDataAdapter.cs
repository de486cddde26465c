/*
 * Declares the abstract contract for loading and saving users, operators, work activities and
 * software access levels through a SecurityDS, plus a static Create that returns the concrete
 * adapter that BaseDAL builds for this abstract type. Fill methods load rows into the DataSet's
 * tables, and Update methods write its pending changes back, all on the connection and transaction
 * passed to the constructor.
 */
using System.Data;
using PelraLin.Kernel.BE;


namespace EldeRa.DataLayer.Security
{
    public abstract class SecurityDataAdapter : BaseDAL
    {
        public SecurityDataAdapter(IDbConnection connection, IDbTransaction transaction)
            : base(connection, transaction)
        {
        }

        // For creation of new objects, abstract factory pattern is applied
        public static SecurityDataAdapter Create(IDbConnection connection, IDbTransaction transaction)
        {
            return (SecurityDataAdapter)BaseDAL.Create(typeof(SecurityDataAdapter), connection, transaction);
        }

        public abstract void FillAllUsers(SecurityDS ds);
        public abstract void FillAllOperators(SecurityDS ds);

        /// <summary>
        /// The ID and code lookups are not limited to one kind of user: in the SqlClient
        /// implementation both query Users without the SystemUser filter that separates
        /// FillAllUsers from FillAllOperators.
        /// </summary>
        public abstract void FillUserOrOperatorByID(SecurityDS ds, int userID);
        public abstract void FillUserOrOperatorByCode(SecurityDS ds, string userCode);

        public abstract void FillAllUsersWithSWAccessLevelNotNull(SecurityDS ds);
        public abstract void FillAllUsersWithSWAccessLevelNull(SecurityDS ds);
        public abstract void FillAllUsersWithSWAccessLevel(SecurityDS ds, int swAccessLevelID);
        public abstract void FillAllUsersWithSWAccessLevelDifferent(SecurityDS ds, int swAccessLevelID);
        public abstract void UpdateUsers(SecurityDS ds);

        public abstract void FillAllWorkActivities(SecurityDS ds);
        public abstract void UpdateWorkActivities(SecurityDS ds);

        public abstract void FillAllSWAccessLevels(SecurityDS ds);
        public abstract void UpdateSWAccessLevels(SecurityDS ds);
    }
}
