/*
 * Base type for the data-layer exceptions, derived from System.Exception. Each DAL-suffixed
 * exception here inherits from it, so one catch of ExceptionDAL covers them all.
 */
using System;
using System.Runtime.Serialization;

namespace PelraLin.Kernel.BE
{
    public class ExceptionDAL : System.Exception
    {
        public ExceptionDAL() :
            this("Unspecified exception in DAL", null)
        {
        }
        
        public ExceptionDAL(string message) :
            this(message, null)
        {
        }
        
        public ExceptionDAL(string message, Exception exception)
            : base(message, exception)
        {
        }
        
        /// <summary>
        /// Protected so that subclass serialization constructors can chain to it.
        /// </summary>
        protected ExceptionDAL(SerializationInfo info, StreamingContext context)
            : base(info, context)
        {
        }
    }
}
