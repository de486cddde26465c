/*
 * Defines an exception for a failed reflective instance creation. It derives straight from
 * Exception rather than from ExceptionDAL, so a catch of ExceptionDAL does not handle it.
 */
using System;
using System.Runtime.Serialization;

namespace PelraLin.Kernel.BE
{
    public class CreateInstanceViaReflectionFailedException : Exception
    {
        /// <summary>
        /// Supplies a default message and a null inner exception through the two-argument
        /// constructor.
        /// </summary>
        public CreateInstanceViaReflectionFailedException() :
            this("Create instance via reflection failed", null)
        {
        }

        public CreateInstanceViaReflectionFailedException(string message) :
            this(message, null)
        {
        }
        
        public CreateInstanceViaReflectionFailedException(string message, Exception innerException)
            : base(message, innerException)
        {
        }
        
        protected CreateInstanceViaReflectionFailedException(SerializationInfo info, StreamingContext context)
            : base(info, context)
        {
        }
    }
}
