// Stand-in for the POS for .NET service object of the RCH fiscal printers
// (Microsoft.PointOfService with RCHGROUP.UPOS.MULTIFiscalPrinter), which cannot be had.
// It speaks to the printer the way the program uses it: a serial port (ECRPortCOM) or a TCP
// connection (OpenIP) carrying one command a line through DirectIO, whose reply line comes back
// in DirectIOData.Object. Events are raised as the program expects them (LANSocketEvent once the
// TCP connection is up, TimeOutEvent when no reply comes, ErrorEvent on a failure).
using System;
using System.IO;
using System.IO.Ports;
using System.Net.Sockets;
using System.Text;

namespace Microsoft.PointOfService
{
    public enum ErrorCode { Success = 0, Closed = 101, NoHardware = 107, Offline = 108, Failure = 111, Timeout = 112 }

    public class DirectIOData
    {
        public DirectIOData(object obj) { Object = obj; }
        public object Object { get; }
    }

    public class DirectIOEventArgs : EventArgs
    {
    }

    public class StatusUpdateEventArgs : EventArgs
    {
    }

    public class DeviceErrorEventArgs : EventArgs
    {
        public DeviceErrorEventArgs(ErrorCode errorCode, int errorCodeExtended) { ErrorCode = errorCode; ErrorCodeExtended = errorCodeExtended; }
        public ErrorCode ErrorCode { get; }
        public int ErrorCodeExtended { get; }
    }

    public delegate void DirectIOEventHandler(object sender, DirectIOEventArgs e);
    public delegate void StatusUpdateEventHandler(object sender, StatusUpdateEventArgs e);
    public delegate void DeviceErrorEventHandler(object sender, DeviceErrorEventArgs e);
}

namespace Microsoft.PointOfService.RCHGROUP.UPOS
{
    public delegate void MessageEventHandler(string message);

    public class MULTIFiscalPrinter : IDisposable
    {
        public enum CurrentECRModels
        {
            UNIMODELLO_FISCALE_GLOBE, UNIMODELLO_FISCALE_IGLOBE, UNIMODELLO_FISCALE_SWING, UNIMODELLO_FISCALE_ISWING,
            UNIMODELLO_FISCALE_FLEA, UNIMODELLO_FISCALE_TILL, UNIMODELLO_FISCALE_ONDA, UNIMODELLO_FISCALE_PRINTF,
            UNIMODELLO_NONFISCALE_SPOT, UNIMODELLO_FISCALE_OVER
        }

        private SerialPort _serial;
        private TcpClient _tcp;
        private StreamReader _reader;
        private StreamWriter _writer;

        public CurrentECRModels ECRModels { get; set; }
        public string ECRPortCOM { get; set; } = "COM1";
        public int BaudRate { get; set; } = 9600;
        public bool BypassCTS { get; set; }
        public bool USBComMode { get; set; }
        public bool IsServer { get; set; }
        public bool IsLAN { get; set; }
        public bool FormMode { get; set; }
        /// <summary>Milliseconds to wait for a reply line.</summary>
        public int ReplyTimeout { get; set; } = 5000;

        public event DirectIOEventHandler DirectIOEvent;
        public event StatusUpdateEventHandler StatusUpdateEvent;
        public event DeviceErrorEventHandler ErrorEvent;
        public event MessageEventHandler TimeOutEvent;
        public event MessageEventHandler LANSocketEvent;

        public bool IsOpen { get { return _writer != null; } }

        /// <summary>Opens the serial port ECRPortCOM. USB mode has no port of its own here and fails.</summary>
        public void Open()
        {
            Close();
            if (USBComMode) { Fail(ErrorCode.NoHardware, "USB mode is not available"); }
            try
            {
                _serial = new SerialPort(ECRPortCOM, BaudRate) { Handshake = BypassCTS ? Handshake.None : Handshake.RequestToSend, ReadTimeout = ReplyTimeout, NewLine = "\r" };
                _serial.Open();
                _reader = new StreamReader(_serial.BaseStream, Encoding.ASCII);
                _writer = new StreamWriter(_serial.BaseStream, Encoding.ASCII) { AutoFlush = true, NewLine = "\r" };
                StatusUpdateEvent?.Invoke(this, new StatusUpdateEventArgs());
            }
            catch (Exception ex) when (!(ex is PosException))
            {
                Close();
                Fail(ErrorCode.NoHardware, ex.Message);
            }
        }

        /// <summary>Connects to the printer at address:port; LANSocketEvent tells the connection is up.</summary>
        public void OpenIP(string address, string port)
        {
            Close();
            try
            {
                _tcp = new TcpClient();
                _tcp.Connect(address, int.Parse(port));
                var stream = _tcp.GetStream();
                stream.ReadTimeout = ReplyTimeout;
                _reader = new StreamReader(stream, Encoding.ASCII);
                _writer = new StreamWriter(stream, Encoding.ASCII) { AutoFlush = true, NewLine = "\r" };
            }
            catch (Exception ex)
            {
                Close();
                Fail(ErrorCode.Offline, ex.Message);
            }
            LANSocketEvent?.Invoke("CONNECTED " + address + ":" + port);
        }

        /// <summary>Sends the command line and returns the printer's reply line.</summary>
        public DirectIOData DirectIO(int command, int data, object obj)
        {
            if (!IsOpen) Fail(ErrorCode.Closed, "Device not open");
            _writer.WriteLine(Convert.ToString(obj));
            string reply;
            // the reply ends at its \r: reading on for a \n (ReadLine) would wait for a character that never comes
            try { var line = new StringBuilder(); int c; while ((c = _reader.Read()) >= 0 && c != '\r') line.Append((char)c); reply = line.ToString(); }
            catch (Exception ex) when (ex is IOException || ex is TimeoutException)
            {
                TimeOutEvent?.Invoke("No reply to " + obj);
                throw new PosException("No reply from the printer");
            }
            var result = new DirectIOData(reply);
            DirectIOEvent?.Invoke(this, new DirectIOEventArgs());
            return result;
        }

        public void Close()
        {
            _reader = null; _writer = null;
            if (_serial != null) { try { _serial.Close(); } catch (IOException) { } _serial = null; }
            if (_tcp != null) { _tcp.Close(); _tcp = null; }
        }

        private void Fail(ErrorCode code, string message)
        {
            ErrorEvent?.Invoke(this, new DeviceErrorEventArgs(code, 0));
            throw new PosException(message);
        }

        public void Dispose() { Close(); }
    }

    public class PosException : Exception
    {
        public PosException(string message) : base(message) { }
    }
}
