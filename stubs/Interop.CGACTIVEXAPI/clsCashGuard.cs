// Stand-in for the CashGuard ActiveX API (cg.ActiveXApi / Interop.CGACTIVEXAPI), which cannot be had.
// It keeps the cash of a CashGuard in memory (cents) so that the program's device code (B066)
// runs: every call returns 0 on success or a non-zero code with its message.
// The customer's cash: each line (an amount in cents) appended to the file named by the
// environment variable CASHGUARD_PAYIN is paid in while connected; the machine then reports the
// amount paid in so far with CGStatusEvent (status 1 busy while counting, then 0 ready), on the
// thread of the window that subscribed, as an ActiveX control raises its events.
using System;
using System.IO;
using System.Threading;

namespace cgactivexapi
{
    public delegate void CGStatusEventHandler(int amount, short status, short mode);
    public delegate void CGErrorEventHandler(int errorCode, string errorText, string extInfo);
    public delegate void CGCashLevelEventHandler(int denomination, short numberOf, string extInfo);
    public delegate void CGLevelWarningEventHandler(short warningType, int denomination, short numberOf, string typeString, string denominationString, string warningMessage, string extInfo);
    public delegate void CGCashSessionEventHandler(short infoType, int amount, string extInfo);

    public interface _clsCashGuard
    {
        short initCG(string connectionString, string password, ref string message);
        short logoutCG(ref string message);
        short exitCG(ref string message);
        short resetCG(ref string message);
        short enablePayinCG(ref string message);
        short disablePayinCG(ref string message);
        short depositCG(string transactionId, ref string message);
        short dispenseCG(int amount, string transactionId, ref int restAmount, ref string message);
        short askPayout2CG(int amount, ref int restAmount, ref string message);
        short amountDueCG(int amount, string transactionId, ref int restAmount, ref string message);
        short payout2CG(int amountDispense, int amountDeposit, string transactionId, ref int restAmount, ref string message);
        short changeCG(ref string message);
        short regretCG(short all, ref string message);
        short infoCG(ref int level, ref string commands, ref string master, ref string info, ref string message);
    }

    public interface clsCashGuard : _clsCashGuard
    {
        event CGStatusEventHandler CGStatusEvent;
        event CGErrorEventHandler CGErrorEvent;
        event CGCashLevelEventHandler CGCashLevelEvent;
        event CGLevelWarningEventHandler CGLevelWarningEvent;
        event CGCashSessionEventHandler CGCashSessionEvent;
    }

    public class clsCashGuardClass : clsCashGuard
    {
        private bool _connected;
        private bool _payinEnabled;
        private int _cashInside;
        private int _payin;
        private int _due;
        private System.Windows.Forms.Control _owner;
        private CGStatusEventHandler _statusEvent;
        private Timer _slot;
        private long _slotRead;

        public event CGStatusEventHandler CGStatusEvent
        {
            add { _owner = value.Target as System.Windows.Forms.Control; _statusEvent += value; }
            remove { _statusEvent -= value; }
        }
        public event CGErrorEventHandler CGErrorEvent;
        public event CGCashLevelEventHandler CGCashLevelEvent;
        public event CGLevelWarningEventHandler CGLevelWarningEvent;
        public event CGCashSessionEventHandler CGCashSessionEvent;

        /// <summary>The customer pays in the amount (cents): reported busy, then ready, with the total paid in.</summary>
        public void PayIn(int cents)
        {
            if (!_connected || cents <= 0) return;
            _payin += cents;
            Raise(_payin, 1);
            Raise(_payin, 0);
        }

        private void Raise(int amount, short status)
        {
            var handler = _statusEvent;
            if (handler == null) return;
            var owner = _owner;
            if (owner != null && owner.IsHandleCreated) owner.BeginInvoke(handler, amount, status, (short)0);
            else handler(amount, status, 0);
        }

        /// <summary>Reads the lines added to the CASHGUARD_PAYIN file since the last look.</summary>
        private void LookAtSlot(object state)
        {
            string path = Environment.GetEnvironmentVariable("CASHGUARD_PAYIN");
            if (string.IsNullOrEmpty(path) || !File.Exists(path)) return;
            lock (this)
                using (var stream = new FileStream(path, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
                {
                    if (stream.Length <= _slotRead) return;
                    stream.Seek(_slotRead, SeekOrigin.Begin);
                    string added = new StreamReader(stream).ReadToEnd();
                    int end = added.LastIndexOf('\n');
                    if (end < 0) return;
                    _slotRead += System.Text.Encoding.UTF8.GetByteCount(added.Substring(0, end + 1));
                    foreach (string line in added.Substring(0, end).Split('\n'))
                    {
                        int cents;
                        if (int.TryParse(line.Trim(), out cents)) PayIn(cents);
                    }
                }
        }

        private short Ok(ref string message) { message = "OK"; return 0; }

        private bool Check(ref string message, out short code)
        {
            code = 0;
            if (_connected) return true;
            message = "Not connected"; code = 1;
            return false;
        }

        public short initCG(string connectionString, string password, ref string message)
        {
            if (string.IsNullOrEmpty(connectionString) || connectionString.IndexOf("Name:", StringComparison.OrdinalIgnoreCase) < 0)
            { message = "Invalid connection string"; return 2; }
            _connected = true;
            if (_slot == null) _slot = new Timer(LookAtSlot, null, 200, 200);
            return Ok(ref message);
        }

        public short logoutCG(ref string message) { if (!Check(ref message, out var c)) return c; _payinEnabled = false; return Ok(ref message); }

        public short exitCG(ref string message)
        {
            _connected = false; _payinEnabled = false;
            if (_slot != null) { _slot.Dispose(); _slot = null; }
            return Ok(ref message);
        }

        public short resetCG(ref string message) { if (!Check(ref message, out var c)) return c; _payin = 0; _due = 0; return Ok(ref message); }

        public short enablePayinCG(ref string message) { if (!Check(ref message, out var c)) return c; _payinEnabled = true; return Ok(ref message); }

        public short disablePayinCG(ref string message) { if (!Check(ref message, out var c)) return c; _payinEnabled = false; return Ok(ref message); }

        /// <summary>Closes the pay-in: what was paid in stays in the machine.</summary>
        public short depositCG(string transactionId, ref string message)
        {
            if (!Check(ref message, out var c)) return c;
            _cashInside += _payin; _payin = 0; _due = 0;
            return Ok(ref message);
        }

        /// <summary>Pays out the amount; restAmount is the part the machine cannot pay.</summary>
        public short dispenseCG(int amount, string transactionId, ref int restAmount, ref string message)
        {
            if (!Check(ref message, out var c)) return c;
            int paid = Math.Min(amount, _cashInside);
            _cashInside -= paid;
            restAmount = amount - paid;
            return Ok(ref message);
        }

        public short askPayout2CG(int amount, ref int restAmount, ref string message)
        {
            if (!Check(ref message, out var c)) return c;
            restAmount = Math.Max(0, amount - _cashInside);
            return Ok(ref message);
        }

        /// <summary>Sets the amount due; restAmount is what is still to be paid in.</summary>
        public short amountDueCG(int amount, string transactionId, ref int restAmount, ref string message)
        {
            if (!Check(ref message, out var c)) return c;
            _due = amount;
            restAmount = Math.Max(0, _due - _payin);
            // paid in full: the amount stays in the machine, the change goes back to the customer
            if (restAmount == 0) { _cashInside += _due; _payin = 0; _due = 0; }
            return Ok(ref message);
        }

        public short payout2CG(int amountDispense, int amountDeposit, string transactionId, ref int restAmount, ref string message)
        {
            if (!Check(ref message, out var c)) return c;
            _cashInside += amountDeposit;
            int paid = Math.Min(amountDispense, _cashInside);
            _cashInside -= paid;
            restAmount = amountDispense - paid;
            return Ok(ref message);
        }

        public short changeCG(ref string message) { if (!Check(ref message, out var c)) return c; return Ok(ref message); }

        /// <summary>Gives back what was paid in (all = 1) and cancels the amount due.</summary>
        public short regretCG(short all, ref string message)
        {
            if (!Check(ref message, out var c)) return c;
            if (all == 1) _payin = 0;
            _due = 0;
            return Ok(ref message);
        }

        public short infoCG(ref int level, ref string commands, ref string master, ref string info, ref string message)
        {
            if (!Check(ref message, out var c)) return c;
            level = _cashInside; commands = _payinEnabled ? "PAYIN" : ""; master = ""; info = "CashGuard stand-in";
            return Ok(ref message);
        }
    }
}

// The imports "Interop.CGACTIVEXAPI" left in some files name the interop assembly, not a
// namespace; this empty marker lets them resolve.
namespace Interop.CGACTIVEXAPI { internal static class AssemblyNamespace { } }
