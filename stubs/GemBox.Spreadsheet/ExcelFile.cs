// Replacement for the GemBox.Spreadsheet members the program calls (a commercial library that is
// not to be had). The workbook is kept as a list of sheets and written by NPOI: SaveXls writes an
// Excel 97-2003 (.xls) file.
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using NPOI.HSSF.UserModel;
using NPOI.SS.UserModel;
using NPOI.SS.Util;

namespace GemBox.Spreadsheet
{
    public class ExcelFile
    {
        public ExcelWorksheetCollection Worksheets { get; } = new ExcelWorksheetCollection();

        /// <summary>Writes the workbook as an .xls file.</summary>
        public void SaveXls(string fileName)
        {
            var workbook = new HSSFWorkbook();
            var dateStyle = workbook.CreateCellStyle();
            dateStyle.DataFormat = workbook.CreateDataFormat().GetFormat("dd/mm/yyyy hh:mm");
            foreach (var ws in Worksheets)
            {
                var sheet = workbook.CreateSheet(ws.Name);
                foreach (var cell in ws.Cells)
                {
                    var row = sheet.GetRow(cell.Key.Row) ?? sheet.CreateRow(cell.Key.Row);
                    var c = row.CreateCell(cell.Key.Column);
                    var v = cell.Value;
                    if (v is DateTime d) { c.SetCellValue(d); c.CellStyle = dateStyle; }
                    else if (v is bool b) c.SetCellValue(b);
                    else if (v is byte || v is short || v is int || v is long || v is float || v is double || v is decimal) c.SetCellValue(Convert.ToDouble(v));
                    else c.SetCellValue(Convert.ToString(v));
                }
            }
            using (var fs = new FileStream(fileName, FileMode.Create, FileAccess.Write)) workbook.Write(fs);
        }
    }

    public class ExcelWorksheetCollection : IEnumerable<ExcelWorksheet>
    {
        private readonly List<ExcelWorksheet> _sheets = new List<ExcelWorksheet>();

        public ExcelWorksheet Add(string name)
        {
            var ws = new ExcelWorksheet(name);
            _sheets.Add(ws);
            return ws;
        }

        public IEnumerator<ExcelWorksheet> GetEnumerator() { return _sheets.GetEnumerator(); }

        System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    public class ExcelWorksheet
    {
        internal readonly SortedDictionary<(int Row, int Column), object> Cells = new SortedDictionary<(int Row, int Column), object>();

        internal ExcelWorksheet(string name) { Name = name; }

        public string Name { get; }

        /// <summary>Writes the table from the cell named by startCell ("A1"), with a row of column names first when columnHeaders is set.</summary>
        public void InsertDataTable(DataTable dataTable, string startCell, bool columnHeaders)
        {
            var start = new CellReference(startCell);
            int r = start.Row;
            if (columnHeaders)
            {
                for (int c = 0; c < dataTable.Columns.Count; c++) Cells[(r, start.Col + c)] = dataTable.Columns[c].ColumnName;
                r++;
            }
            foreach (DataRow row in dataTable.Rows)
            {
                if (row.RowState == DataRowState.Deleted) continue;
                for (int c = 0; c < dataTable.Columns.Count; c++)
                    if (!(row[c] is DBNull)) Cells[(r, start.Col + c)] = row[c];
                r++;
            }
        }
    }

    /// <summary>Declared by the screens that export; no member of it is used.</summary>
    public class CellStyle { }

    /// <summary>Declared by the screens that export; no member of it is used.</summary>
    public class FillPatternStyle { }
}
