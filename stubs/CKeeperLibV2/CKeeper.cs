// Stand-in for the CashKeeper cash machine library (CKeeperLibV2), which cannot be had.
// It keeps a cash machine in memory: coins and notes by denomination (in cents) in the recycler
// and in the cash box, maximum levels and accepted/refused denominations, so that the program's
// device screen (B064) can run its commands. Lists are comma-separated, in the order asked.
// Each command it receives is appended to the file named by CKEEPERLIBV2_LOG, when that is set.
using System;
using System.IO;
using System.Collections.Generic;
using System.Linq;

namespace CKeeperLibV2
{
    // The codes B064 reads from State and from StateChange: 0 off, 1 waiting, 2 receiving cash, 3 paying,
    // 4 moving to the cash box, 5 emptying the cash box, 6 fault, 7 validating.
    public enum _CKeeper_States { NotConnected = 0, Ready = 1, Busy = 2, Paying = 3, Transferring = 4, EmptyingCashBox = 5, Fault = 6, Validating = 7 }

    public delegate void StateChangeHandler(byte currentState, byte oldState);
    public delegate void RemoveNoteHandler(bool notePresent);

    public enum LC_CashBox { Coins = 0, Notes = 1, Both = 2 }

    public enum LC_Logical_Devices { Coin_Validator = 0, Coin_Refounder = 1, Bill_Validator = 2, Bill_Refounder = 3 }

    public interface CKeeper
    {
        _CKeeper_States State { get; }
        event StateChangeHandler StateChange;
        event RemoveNoteHandler RemoveNote;
        bool Connect(string hostIP, int port, int securitySeed);
        bool Disconnect();
        bool SetLowLevelNotes(string denomination, string lowLevel);
        int CoinsLowLevel { get; set; }
        bool GetCurrentLevel(string denominations, ref string quantities);
        bool GetCashBoxLevel(ref string info, ref string values, ref string quantities);
        bool GetBrokenCents(ref int cents, bool reset);
        bool GetLowLevelNotes(string denominations, ref string quantities);
        bool GetMaxLevel(string denominations, ref string quantities);
        bool SetMaxLevel(string denomination, string maxLevel);
        bool GetInhibitState(string countryCode, string denominations, ref string states);
        bool SetInhibitState(string countryCode, string denomination, string state);
        bool Pay(int amount, bool wait);
        bool PaySpecific(string denominations, string quantities, bool wait);
        bool Totalize(int amount, bool wait);
        bool TargetValue(ref int amount, int timeout);
        bool ValueIN(ref int deposited, int timeout);
        bool EmptyDevice(LC_CashBox what);
        bool EmptyDeviceSpecific(string denominations, string remaining);
        bool EmptyCashBox(LC_CashBox what);
        bool Reset();
        bool Disable(bool disable);
        bool GetFirmWareVersion(LC_Logical_Devices device, ref string firmware, ref string version);
    }

    public class CKeeperClass : CKeeper
    {
        private static readonly int[] Denominations = { 1, 2, 5, 10, 20, 50, 100, 200, 500, 1000, 2000, 5000, 10000, 20000, 50000 };
        private readonly Dictionary<int, int> _recycler = Denominations.ToDictionary(d => d, d => 0);
        private readonly Dictionary<int, int> _cashBox = Denominations.ToDictionary(d => d, d => 0);
        private readonly Dictionary<int, int> _maxLevel = Denominations.ToDictionary(d => d, d => d < 500 ? 100 : 50);
        private readonly Dictionary<int, int> _lowLevel = Denominations.ToDictionary(d => d, d => 2);
        // 0 accepts and pays out, 1 only accepts, 2 is off
        private readonly Dictionary<int, int> _inhibit = Denominations.ToDictionary(d => d, d => 0);
        private int _brokenCents;
        private int _target;
        private int _deposited;
        private bool _disabled;

        public _CKeeper_States State { get; private set; } = _CKeeper_States.NotConnected;
        public int CoinsLowLevel { get; set; } = 5;
        public event StateChangeHandler StateChange;
        public event RemoveNoteHandler RemoveNote;

        private static void Log(string command)
        {
            string path = Environment.GetEnvironmentVariable("CKEEPERLIBV2_LOG");
            if (!string.IsNullOrEmpty(path)) File.AppendAllText(path, DateTime.Now.ToString("s") + " " + command + Environment.NewLine);
        }

        private void SetState(_CKeeper_States state)
        {
            var old = State;
            State = state;
            if (old != state && StateChange != null) StateChange((byte)state, (byte)old);
        }

        public bool Connect(string hostIP, int port, int securitySeed)
        {
            Log("Connect " + hostIP + ":" + port);
            if (string.IsNullOrEmpty(hostIP) || port <= 0) return false;
            SetState(_CKeeper_States.Ready);
            return true;
        }

        public bool Disconnect()
        {
            Log("Disconnect");
            SetState(_CKeeper_States.NotConnected);
            return true;
        }

        private static IEnumerable<int> Parse(string list)
        {
            return (list ?? "").Split(new[] { ',' }, StringSplitOptions.RemoveEmptyEntries).Select(s => int.Parse(s.Trim()));
        }

        private static bool IsNote(int cents) { return cents >= 500; }

        private bool Known(IEnumerable<int> denominations) { return denominations.All(d => _recycler.ContainsKey(d)); }

        public bool GetCurrentLevel(string denominations, ref string quantities)
        {
            var d = Parse(denominations).ToList();
            if (!Known(d)) return false;
            quantities = string.Join(",", d.Select(x => _recycler[x]));
            return true;
        }

        public bool GetCashBoxLevel(ref string info, ref string values, ref string quantities)
        {
            var inBox = Denominations.Where(d => _cashBox[d] > 0).ToList();
            info = inBox.Count + "," + inBox.Sum(d => d * _cashBox[d]);
            values = string.Join(",", inBox);
            quantities = string.Join(",", inBox.Select(d => _cashBox[d]));
            return true;
        }

        public bool GetBrokenCents(ref int cents, bool reset)
        {
            cents = _brokenCents;
            if (reset) _brokenCents = 0;
            return true;
        }

        public bool GetLowLevelNotes(string denominations, ref string quantities)
        {
            var d = Parse(denominations).ToList();
            if (!Known(d)) return false;
            quantities = string.Join(",", d.Select(x => _lowLevel[x]));
            return true;
        }

        public bool SetLowLevelNotes(string denomination, string lowLevel)
        {
            Log("SetLowLevelNotes " + denomination + " " + lowLevel);
            int d = int.Parse(denomination), low = int.Parse(lowLevel);
            if (!_lowLevel.ContainsKey(d) || !IsNote(d) || low < 0) return false;
            _lowLevel[d] = low;
            return true;
        }

        public bool GetMaxLevel(string denominations, ref string quantities)
        {
            var d = Parse(denominations).ToList();
            if (!Known(d)) return false;
            quantities = string.Join(",", d.Select(x => _maxLevel[x]));
            return true;
        }

        public bool SetMaxLevel(string denomination, string maxLevel)
        {
            int d = int.Parse(denomination), max = int.Parse(maxLevel);
            Log("SetMaxLevel " + denomination + " " + maxLevel);
            if (!_maxLevel.ContainsKey(d) || max < 0) return false;
            _maxLevel[d] = max;
            return true;
        }

        public bool GetInhibitState(string countryCode, string denominations, ref string states)
        {
            var d = Parse(denominations).ToList();
            if (!Known(d)) return false;
            states = string.Join(",", d.Select(x => _inhibit[x]));
            return true;
        }

        public bool SetInhibitState(string countryCode, string denomination, string state)
        {
            int d = int.Parse(denomination), code = int.Parse(state.Trim());
            Log("SetInhibitState " + denomination + " " + state);
            if (!_inhibit.ContainsKey(d) || code < 0 || code > 2) return false;
            _inhibit[d] = code;
            return true;
        }

        /// <summary>Pays out the amount (cents) from the recycler, largest pieces first; false if it cannot be made.</summary>
        public bool Pay(int amount, bool wait)
        {
            Log("Pay " + amount);
            if (State != _CKeeper_States.Ready || amount < 0) return false;
            var plan = new Dictionary<int, int>();
            int rest = amount;
            foreach (var d in Denominations.Reverse())
            {
                if (_inhibit[d] != 0) continue;
                int n = Math.Min(rest / d, _recycler[d]);
                if (n > 0) { plan[d] = n; rest -= n * d; }
            }
            if (rest != 0) return false;
            foreach (var p in plan) _recycler[p.Key] -= p.Value;
            // notes are presented at the outlet and taken at once
            if (plan.Keys.Any(IsNote) && RemoveNote != null) { RemoveNote(true); RemoveNote(false); }
            return true;
        }

        public bool PaySpecific(string denominations, string quantities, bool wait)
        {
            Log("PaySpecific " + denominations + " " + quantities);
            var d = Parse(denominations).ToList();
            var q = Parse(quantities).ToList();
            if (!Known(d) || d.Count != q.Count) return false;
            for (int i = 0; i < d.Count; i++) if (q[i] > _recycler[d[i]]) return false;
            for (int i = 0; i < d.Count; i++) _recycler[d[i]] -= q[i];
            return true;
        }

        /// <summary>Accepts a cash-in of the amount (cents): notes and coins go to the recycler up to the maximum level, then to the cash box.</summary>
        public bool Totalize(int amount, bool wait)
        {
            Log("Totalize " + amount);
            if (State != _CKeeper_States.Ready || _disabled || amount < 0) return false;
            _target = amount;
            _deposited = 0;
            int rest = amount;
            foreach (var d in Denominations.Reverse())
            {
                if (_inhibit[d] == 2) continue;
                int n = rest / d;
                for (int i = 0; i < n; i++)
                {
                    if (_recycler[d] < _maxLevel[d]) _recycler[d]++; else _cashBox[d]++;
                }
                rest -= n * d;
            }
            _brokenCents += rest;
            _deposited += amount;
            return true;
        }

        /// <summary>Reads the amount (cents) of the current cash-in.</summary>
        public bool TargetValue(ref int amount, int timeout)
        {
            amount = _target;
            return State != _CKeeper_States.NotConnected;
        }

        public bool ValueIN(ref int deposited, int timeout)
        {
            deposited = _deposited;
            return State != _CKeeper_States.NotConnected;
        }

        public bool EmptyDevice(LC_CashBox what)
        {
            Log("EmptyDevice " + what);
            if (State != _CKeeper_States.Ready) return false;
            foreach (var d in Denominations)
                if (what == LC_CashBox.Both || (what == LC_CashBox.Notes) == IsNote(d)) { _cashBox[d] += _recycler[d]; _recycler[d] = 0; }
            return true;
        }

        /// <summary>Moves pieces to the cash box so that each denomination keeps the count given in remaining.</summary>
        public bool EmptyDeviceSpecific(string denominations, string remaining)
        {
            Log("EmptyDeviceSpecific " + denominations + " " + remaining);
            var d = Parse(denominations).ToList();
            var r = Parse(remaining).ToList();
            if (!Known(d) || d.Count != r.Count) return false;
            for (int i = 0; i < d.Count; i++) if (r[i] < 0 || r[i] > _recycler[d[i]]) return false;
            for (int i = 0; i < d.Count; i++) { _cashBox[d[i]] += _recycler[d[i]] - r[i]; _recycler[d[i]] = r[i]; }
            return true;
        }

        public bool EmptyCashBox(LC_CashBox what)
        {
            Log("EmptyCashBox " + what);
            foreach (var d in Denominations)
                if (what == LC_CashBox.Both || (what == LC_CashBox.Notes) == IsNote(d)) _cashBox[d] = 0;
            return true;
        }

        public bool Reset()
        {
            Log("Reset");
            _target = 0; _deposited = 0; _disabled = false;
            SetState(_CKeeper_States.Ready);
            return true;
        }

        public bool Disable(bool disable)
        {
            Log("Disable " + disable);
            _disabled = disable;
            return true;
        }

        public bool GetFirmWareVersion(LC_Logical_Devices device, ref string firmware, ref string version)
        {
            firmware = "stand-in " + device;
            version = "0";
            return true;
        }
    }
}
