/*
 * Turns a SqlClient exception into a data-layer exception type chosen by its SQL Server error
 * number.
 */
using System;
using System.Data.SqlClient;
using PelraLin.Kernel.BE;
using System.Data.OleDb;


namespace EldeRa.DataLayer
{
    public static class MappingSqlClientException
    {
        /// <summary>
        /// This method never returns normally: it either rethrows ex or throws the mapped
        /// exception. Callers write "throw MappingSqlClientException.DoIt(ex)" so the compiler sees
        /// the path end. Any exception that is not a SqlException is rethrown unchanged. Numbers
        /// 933 and 6550 map to the syntax-error type, 547 to DeleteIsNotPossibleExceptionDAL, and
        /// every other number to a plain ExceptionDAL. Each mapped exception keeps the original
        /// message and wraps the original exception.
        /// </summary>
        public static Exception DoIt(Exception ex)
        {
            if (!(ex is SqlException)) throw ex;

            ExceptionDAL exDAL;
            switch ((ex as SqlException).Number)
            {
                case 933: //INVALID COLUMN NAME (origine da un errore di sintassi e non facilmente identificabile)
                case 6550://ERRORE DI SINTASSI
                    exDAL = new SystaxErrorOnSqlStatementExceptionDAL(ex.Message, ex);
                    break;
                case 547:
                    exDAL = new DeleteIsNotPossibleExceptionDAL(ex.Message, ex);
                    break;
                default:
                    exDAL = new ExceptionDAL(ex.Message, ex);
                    break;
            }
            throw exDAL;
        }
    }
}
