/*
 * Signals a duplicated key as an ExceptionDAL subtype. The parameterless and message-only
 * constructors both route to the two-argument one and pass a null inner exception.
 */
using System;
using System.Runtime.Serialization;

namespace PelraLin.Kernel.BE
{
    public class DuplicatedKeyExceptionDAL : ExceptionDAL
    {
        public DuplicatedKeyExceptionDAL() :
            this("Duplicated key exception", null)
        {
        }

        public DuplicatedKeyExceptionDAL(string message) :
            this(message, null)
        {
        }

        /// <summary>
        /// The given exception is kept as InnerException, so the underlying cause stays available.
        /// </summary>
        public DuplicatedKeyExceptionDAL(string message, Exception exception)
            : base(message, exception)
        {
        }

        protected DuplicatedKeyExceptionDAL(SerializationInfo info, StreamingContext context)
            : base(info, context)
        {
        }
    }
}
