using System;
using System.Data.OleDb;
using PelraLin.Kernel.BE;

namespace EldeRa.DataLayer
{
    /// <summary>
    /// Access (Jet) counterpart of MappingSqlClientException: converts an OleDbException into a
    /// typed DAL exception. DoIt never returns, because every path throws.
    /// </summary>
    public static class MappingMSJetException
    {
        public static Exception DoIt(Exception ex)
        {
            // Anything that is not an OleDbException is rethrown unmapped.
            if (!(ex is OleDbException)) throw ex;

            OleDbException oleDbEx = (OleDbException)ex;
            // Jet reports its own error number in SQLState.
            string jetError = oleDbEx.Errors.Count > 0 ? oleDbEx.Errors[0].SQLState : string.Empty;

            ExceptionDAL exDAL;
            switch (jetError)
            {
                case "3022": // duplicate value in a unique index
                    exDAL = new DuplicatedKeyExceptionDAL(ex.Message, ex);
                    break;
                case "3314": // null in a required field
                    exDAL = new InvalidNullExceptionDAL(ex.Message, ex);
                    break;
                case "3075": // syntax error in a query expression
                case "3134": // syntax error in INSERT INTO
                case "3144": // syntax error in UPDATE
                    exDAL = new SystaxErrorOnSqlStatementExceptionDAL(ex.Message, ex);
                    break;
                case "3200": // related records prevent the delete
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
