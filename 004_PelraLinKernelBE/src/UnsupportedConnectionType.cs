/*
 * Signals an unsupported connection type. Unlike the DAL exceptions, it derives from
 * System.Data.DataException, so a catch of ExceptionDAL does not see it, while a catch of
 * DataException does.
 */
using System;
using System.Data;
using System.Runtime.Serialization;

namespace PelraLin.Kernel.BE
{
    public class UnsupportedConnectionType : DataException
    {
        /// <summary>
        /// Sets a default message and passes a null inner exception.
        /// </summary>
        public UnsupportedConnectionType() :
            this("Unsupported connection type", null)
        {
        }
        
        public UnsupportedConnectionType(string message) :
            this(message, null)
        {
        }
        
        public UnsupportedConnectionType(string message, Exception innerException)
            : base(message, innerException)
        {
        }
        
        protected UnsupportedConnectionType(SerializationInfo info, StreamingContext context)
            : base(info, context)
        {
        }
    }
}
