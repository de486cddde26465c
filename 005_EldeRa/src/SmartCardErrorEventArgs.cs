/*
 * Copies a System.IO.ErrorEventArgs into four read-only strings, so error details reach COM
 * clients through ISmartCardErrorEventArgs. ClassInterfaceType.None generates no class interface,
 * and the fixed Guid keeps the COM class identity stable.
 */
using System;
using System.Runtime.InteropServices;

namespace EldeRa
{
    [ClassInterface(ClassInterfaceType.None), Guid("EAA625CD-87D5-4810-8EA5-E85C5FC5790C")]

    public class SmartCardErrorEventArgs : EventArgs, ISmartCardErrorEventArgs
    {
        #region Attributes

        private string _exceptionTypeName = null;
		private string _exceptionMessage = null;
		private string _innerExceptionTypeName = null;
		private string _innerExceptionMessage = null;

        #endregion

        #region "Properties"

        public string ExceptionTypeName
        {
        	get { return _exceptionTypeName; }
        }

        public string ExceptionMessage
        {
        	get { return _exceptionMessage; }
        }

        public string InnerExceptionTypeName
        {
        	get { return _innerExceptionTypeName; }
        }

        public string InnerExceptionMessage
        {
        	get { return _innerExceptionMessage; }
        }

        #endregion

        #region "Constructor"

        internal SmartCardErrorEventArgs(System.IO.ErrorEventArgs e)
        {
            _exceptionTypeName = e.GetException().GetType().FullName;
            _exceptionMessage = e.GetException().Message;
            // Both inner fields stay null when there is no inner exception. When there is one,
            // they come from GetBaseException, the innermost exception in the chain, so if A wraps
            // B and B wraps C, C's type and message are reported.
            if (e.GetException().InnerException != null)
            {
                _innerExceptionTypeName = e.GetException().GetBaseException().GetType().FullName;
                _innerExceptionMessage = e.GetException().GetBaseException().Message;
            }
        }

        #endregion
    }
}
