/*
 * A typed DataSet built by hand that holds one table, SystemSettings, of string entry and value
 * pairs keyed on the entry. The constructor adds that table, and the SystemSettings property finds
 * it again by name. The table's row-factory overrides make NewRow return SystemSettingsRow, which
 * AddSystemSettingsRow and the indexer cast to. Reading a value that holds DBNull throws
 * StrongTypingException rather than giving null.
 */
using System;
using System.Data;

namespace PelraLin.Kernel.BE
{
    /// <summary>
    /// System settings, as entry and value.
    /// </summary>
    public class SettingsDS : DataSet
    {
        public SettingsDS()
        {
            DataSetName = "SettingsDS";
            Tables.Add(new SystemSettingsDataTable());
        }

        public SystemSettingsDataTable SystemSettings
        {
            // The lookup is by name, so it must match the TableName set in
            // SystemSettingsDataTable. With another name the indexer gives null and so does this
            // property.
            get { return (SystemSettingsDataTable)Tables["SystemSettings"]; }
        }

        /// <summary>
        /// The value of a column, or StrongTypingException when it is DBNull, as typed rows do.
        /// </summary>
        private static object ValueOrThrow(DataRow row, string columnName)
        {
            object value = row[columnName];
            // A value cell that was never set, or was cleared, holds DBNull, so the row's getter
            // throws instead of returning a null string.
            if (value == DBNull.Value)
            {
                throw new StrongTypingException("The value for column '" + columnName + "' in table '" + row.Table.TableName + "' is DBNull.", null);
            }
            return value;
        }

        /// <summary>
        /// One value per setting entry.
        /// </summary>
        public class SystemSettingsDataTable : TypedTableBase<SystemSettingsRow>
        {
            public SystemSettingsDataTable()
            {
                TableName = "SystemSettings";
                Columns.Add("SystemSettingEntry", typeof(string));
                Columns.Add("SystemSettingValue", typeof(string));
                // As the key, the entry column takes no null and no repeats. Adding a row with an
                // entry already present, or with a null entry, makes Rows.Add throw.
                PrimaryKey = new DataColumn[] { Columns["SystemSettingEntry"] };
            }

            public int Count
            {
                get { return Rows.Count; }
            }

            public SystemSettingsRow this[int index]
            {
                get { return (SystemSettingsRow)Rows[index]; }
            }

            public SystemSettingsRow AddSystemSettingsRow(string systemSettingEntry, string systemSettingValue)
            {
                // The cast holds only because NewRowFromBuilder builds SystemSettingsRow.
                SystemSettingsRow row = (SystemSettingsRow)NewRow();
                row["SystemSettingEntry"] = systemSettingEntry;
                row["SystemSettingValue"] = systemSettingValue;
                Rows.Add(row);
                return row;
            }

            /// <summary>
            /// DataTable calls this when it copies or clones the table, so copies are still
            /// SystemSettingsDataTable.
            /// </summary>
            protected override DataTable CreateInstance()
            {
                return new SystemSettingsDataTable();
            }

            protected override DataRow NewRowFromBuilder(DataRowBuilder builder)
            {
                return new SystemSettingsRow(builder);
            }

            protected override Type GetRowType()
            {
                return typeof(SystemSettingsRow);
            }
        }

        public class SystemSettingsRow : DataRow
        {
            internal SystemSettingsRow(DataRowBuilder builder)
                : base(builder)
            {
            }

            /// <summary>
            /// The value is the only typed accessor; the entry is read as
            /// row["SystemSettingEntry"].
            /// </summary>
            public string SystemSettingValue
            {
                get { return (string)ValueOrThrow(this, "SystemSettingValue"); }
                set { this["SystemSettingValue"] = value; }
            }
        }
    }
}
