/*
 * Signals a syntax error in an SQL statement. It derives from ExceptionDAL, and all three of its
 * public constructors end in the two-argument one.
 */
using System;
using System.Runtime.Serialization;

namespace PelraLin.Kernel.BE
{
    public class SystaxErrorOnSqlStatementExceptionDAL : ExceptionDAL
    {
        public SystaxErrorOnSqlStatementExceptionDAL() :
            this("Syntax error on SQL statement", null)
        {
        }

        public SystaxErrorOnSqlStatementExceptionDAL(string message) :
            this(message, null)
        {
        }

        /// <summary>
        /// The given exception is kept as InnerException, so callers can still reach the underlying
        /// cause.
        /// </summary>
        public SystaxErrorOnSqlStatementExceptionDAL(string message, Exception exception)
            : base(message, exception)
        {
        }

        protected SystaxErrorOnSqlStatementExceptionDAL(SerializationInfo info, StreamingContext context)
            : base(info, context)
        {
        }
    }
}
