/*
 * Defines the typed dataset for users and operators, work activities and software access levels,
 * as three tables each keyed by one integer column. Each key column counts down from -1 for rows
 * added in memory, and each table creates its own row type through the same three overrides. Row
 * getters go through ValueOrThrow, so a null column throws StrongTypingException. No relations
 * link the tables, and Users holds SWAccessLevelID only as a plain column.
 */
using System;
using System.Data;

namespace PelraLin.Kernel.BE
{
    /// <summary>
    /// Users, work activities and software access levels.
    /// </summary>
    public class SecurityDS : DataSet
    {
        public SecurityDS()
        {
            DataSetName = "SecurityDS";
            // Each table is registered under the name that its property below looks up.
            Tables.Add(new UsersDataTable());
            Tables.Add(new WorkActivitiesDataTable());
            Tables.Add(new SWAccessLevelsDataTable());
        }

        public UsersDataTable Users
        {
            // The cast holds as long as the tables the constructor adds keep these names.
            get { return (UsersDataTable)Tables["Users"]; }
        }

        public WorkActivitiesDataTable WorkActivities
        {
            get { return (WorkActivitiesDataTable)Tables["WorkActivities"]; }
        }

        public SWAccessLevelsDataTable SWAccessLevels
        {
            get { return (SWAccessLevelsDataTable)Tables["SWAccessLevels"]; }
        }

        /// <summary>
        /// The value of a column, or StrongTypingException when it is DBNull, as typed rows do.
        /// </summary>
        private static object ValueOrThrow(DataRow row, string columnName)
        {
            object value = row[columnName];
            if (value == DBNull.Value)
            {
                // Example: reading UserCode on a row whose UserCode is DBNull throws, naming
                // column UserCode and table Users in the message.
                throw new StrongTypingException("The value for column '" + columnName + "' in table '" + row.Table.TableName + "' is DBNull.", null);
            }
            return value;
        }

        /// <summary>
        /// Users and operators; SystemUser tells them apart.
        /// </summary>
        public class UsersDataTable : TypedTableBase<UsersRow>
        {
            public UsersDataTable()
            {
                TableName = "Users";
                DataColumn userID = Columns.Add("UserID", typeof(int));
                userID.AutoIncrement = true;
                // With seed -1 and step -1, new rows get UserID -1, -2, -3 and so on, so keys made
                // in memory are negative and never clash with each other.
                userID.AutoIncrementSeed = -1;
                userID.AutoIncrementStep = -1;
                Columns.Add("UserCode", typeof(string));
                Columns.Add("UserPassword", typeof(string));
                Columns.Add("SystemUser", typeof(bool));
                // SWAccessLevelID has no typed property on UsersRow and no relation to
                // SWAccessLevels, so it is read by name.
                Columns.Add("SWAccessLevelID", typeof(int));
                // As the key, UserID is unique and may not be null; auto-increment fills it when a
                // row is added without one.
                PrimaryKey = new DataColumn[] { Columns["UserID"] };
            }

            public DataColumn UserIDColumn
            {
                get { return Columns["UserID"]; }
            }

            protected override DataTable CreateInstance()
            {
                // Used when DataTable copies its structure, as Clone and Copy do, so the copy is
                // again a UsersDataTable.
                return new UsersDataTable();
            }

            protected override DataRow NewRowFromBuilder(DataRowBuilder builder)
            {
                // Makes every row of the table a UsersRow, so its rows can be cast to it.
                return new UsersRow(builder);
            }

            protected override Type GetRowType()
            {
                // Tells DataTable the row type to use for its typed row arrays.
                return typeof(UsersRow);
            }
        }

        public class UsersRow : DataRow
        {
            internal UsersRow(DataRowBuilder builder)
                : base(builder)
            {
            }

            public int UserID
            {
                // A row added without a UserID already holds a negative auto-increment value, so
                // this getter reads it without throwing.
                get { return (int)ValueOrThrow(this, "UserID"); }
                set { this["UserID"] = value; }
            }

            public string UserCode
            {
                get { return (string)ValueOrThrow(this, "UserCode"); }
                set { this["UserCode"] = value; }
            }

            public string UserPassword
            {
                get { return (string)ValueOrThrow(this, "UserPassword"); }
                set { this["UserPassword"] = value; }
            }

            public bool SystemUser
            {
                // The cast to bool needs a value, and a row whose SystemUser was never set holds
                // DBNull, so reading it throws.
                get { return (bool)ValueOrThrow(this, "SystemUser"); }
                set { this["SystemUser"] = value; }
            }
        }

        /// <summary>
        /// Work activities.
        /// </summary>
        public class WorkActivitiesDataTable : TypedTableBase<WorkActivitiesRow>
        {
            public WorkActivitiesDataTable()
            {
                TableName = "WorkActivities";
                // WorkActivities carries only its key column, counted down from -1 like UserID.
                DataColumn workActivityID = Columns.Add("WorkActivityID", typeof(int));
                workActivityID.AutoIncrement = true;
                workActivityID.AutoIncrementSeed = -1;
                workActivityID.AutoIncrementStep = -1;
                PrimaryKey = new DataColumn[] { Columns["WorkActivityID"] };
            }

            public DataColumn WorkActivityIDColumn
            {
                get { return Columns["WorkActivityID"]; }
            }

            protected override DataTable CreateInstance()
            {
                return new WorkActivitiesDataTable();
            }

            protected override DataRow NewRowFromBuilder(DataRowBuilder builder)
            {
                return new WorkActivitiesRow(builder);
            }

            protected override Type GetRowType()
            {
                return typeof(WorkActivitiesRow);
            }
        }

        public class WorkActivitiesRow : DataRow
        {
            internal WorkActivitiesRow(DataRowBuilder builder)
                : base(builder)
            {
            }

            public int WorkActivityID
            {
                // On an added row this never meets DBNull, because auto-increment assigns the key
                // and the key cannot be null.
                get { return (int)ValueOrThrow(this, "WorkActivityID"); }
                set { this["WorkActivityID"] = value; }
            }
        }

        /// <summary>
        /// Software access levels.
        /// </summary>
        public class SWAccessLevelsDataTable : TypedTableBase<SWAccessLevelsRow>
        {
            public SWAccessLevelsDataTable()
            {
                TableName = "SWAccessLevels";
                // SWAccessLevels likewise has only its auto-increment key, numbered -1, -2 and
                // onward for rows added in memory.
                DataColumn sWAccessLevelID = Columns.Add("SWAccessLevelID", typeof(int));
                sWAccessLevelID.AutoIncrement = true;
                sWAccessLevelID.AutoIncrementSeed = -1;
                sWAccessLevelID.AutoIncrementStep = -1;
                PrimaryKey = new DataColumn[] { Columns["SWAccessLevelID"] };
            }

            public DataColumn SWAccessLevelIDColumn
            {
                get { return Columns["SWAccessLevelID"]; }
            }

            protected override DataTable CreateInstance()
            {
                return new SWAccessLevelsDataTable();
            }

            protected override DataRow NewRowFromBuilder(DataRowBuilder builder)
            {
                return new SWAccessLevelsRow(builder);
            }

            protected override Type GetRowType()
            {
                return typeof(SWAccessLevelsRow);
            }
        }

        public class SWAccessLevelsRow : DataRow
        {
            internal SWAccessLevelsRow(DataRowBuilder builder)
                : base(builder)
            {
            }

            public int SWAccessLevelID
            {
                // Users rows keep a number in their own SWAccessLevelID column, and nothing here
                // checks that number against this table.
                get { return (int)ValueOrThrow(this, "SWAccessLevelID"); }
                set { this["SWAccessLevelID"] = value; }
            }
        }
    }
}
