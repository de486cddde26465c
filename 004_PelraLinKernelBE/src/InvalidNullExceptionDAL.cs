/*
 * Signals an invalid null value as an ExceptionDAL subtype, with the usual message,
 * message-plus-inner and serialization constructors.
 */
using System;
using System.Runtime.Serialization;

namespace PelraLin.Kernel.BE
{
    public class InvalidNullExceptionDAL : ExceptionDAL
    {
        /// <summary>
        /// Chains to the two-argument constructor with a default message and a null inner
        /// exception.
        /// </summary>
        public InvalidNullExceptionDAL() :
            this("Invalid null value", null)
        {
        }

        public InvalidNullExceptionDAL(string message) :
            this(message, null)
        {
        }

        public InvalidNullExceptionDAL(string message, Exception exception)
            : base(message, exception)
        {
        }

        protected InvalidNullExceptionDAL(SerializationInfo info, StreamingContext context)
            : base(info, context)
        {
        }
    }
}
