/*
 * Signals that a delete cannot be carried out. It derives from ExceptionDAL, so handlers that
 * catch ExceptionDAL also receive it.
 */
using System;
using System.Runtime.Serialization;

namespace PelraLin.Kernel.BE
{
    public class DeleteIsNotPossibleExceptionDAL : ExceptionDAL
    {
        public DeleteIsNotPossibleExceptionDAL() :
            this("Delete is not possible", null)
        {
        }

        public DeleteIsNotPossibleExceptionDAL(string message) :
            this(message, null)
        {
        }

        public DeleteIsNotPossibleExceptionDAL(string message, Exception exception)
            : base(message, exception)
        {
        }

        /// <summary>
        /// Serialization constructor that restores the exception state through the base
        /// ExceptionDAL constructor.
        /// </summary>
        protected DeleteIsNotPossibleExceptionDAL(SerializationInfo info, StreamingContext context)
            : base(info, context)
        {
        }
    }
}
