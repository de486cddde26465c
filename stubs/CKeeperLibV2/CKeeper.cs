// Stand-in for the CashKeeper cash machine library (CKeeperLibV2), which cannot be had.
// It keeps a cash machine in memory: coins and notes by denomination (in cents) in the recycler
// and in the cash box, maximum levels and accepted/refused denominations, so that the program's
// device screen (B064) can run its commands. Lists are comma-separated, in the order asked.
using System;
using System.Collections.Generic;
using System.Linq;

namespace CKeeperLibV2
{
    public enum _CKeeper_States { NotConnected = 0, Ready = 1, Busy = 2, Fault = 3 }

    public enum LC_CashBox { Coins = 0, Notes = 1, Both = 2 }

    public enum LC_Logical_Devices { Coin_Validator = 0, Coin_Refounder = 1, Bill_Validator = 2, Bill_Refounder = 3 }

    public interface CKeeper
    {
        _CKeeper_States State { get; }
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
        bool TargetValue(int amount, int timeout);
        bool ValueIN(ref int deposited, int timeout);
        bool EmptyDevice(LC_CashBox what);
        bool EmptyDeviceSpecific(string denominations, ref string remaining);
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
        private readonly Dictionary<int, bool> _inhibited = Denominations.ToDictionary(d => d, d => false);
        private int _brokenCents;
        private int _target;
        private int _deposited;
        private bool _disabled;

        public _CKeeper_States State { get; private set; } = _CKeeper_States.Ready;
        public int CoinsLowLevel { get; set; } = 5;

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
            quantities = string.Join(",", d.Select(x => _recycler[x] <= CoinsLowLevel ? 1 : 0));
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
            if (!_maxLevel.ContainsKey(d) || max < 0) return false;
            _maxLevel[d] = max;
            return true;
        }

        public bool GetInhibitState(string countryCode, string denominations, ref string states)
        {
            var d = Parse(denominations).ToList();
            if (!Known(d)) return false;
            states = string.Join(",", d.Select(x => _inhibited[x] ? 1 : 0));
            return true;
        }

        public bool SetInhibitState(string countryCode, string denomination, string state)
        {
            int d = int.Parse(denomination);
            if (!_inhibited.ContainsKey(d)) return false;
            _inhibited[d] = state.Trim() == "1";
            return true;
        }

        /// <summary>Pays out the amount (cents) from the recycler, largest pieces first; false if it cannot be made.</summary>
        public bool Pay(int amount, bool wait)
        {
            if (State != _CKeeper_States.Ready || amount < 0) return false;
            var plan = new Dictionary<int, int>();
            int rest = amount;
            foreach (var d in Denominations.Reverse())
            {
                int n = Math.Min(rest / d, _recycler[d]);
                if (n > 0) { plan[d] = n; rest -= n * d; }
            }
            if (rest != 0) return false;
            foreach (var p in plan) _recycler[p.Key] -= p.Value;
            return true;
        }

        public bool PaySpecific(string denominations, string quantities, bool wait)
        {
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
            if (State != _CKeeper_States.Ready || _disabled || amount < 0) return false;
            int rest = amount;
            foreach (var d in Denominations.Reverse())
            {
                if (_inhibited[d]) continue;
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

        public bool TargetValue(int amount, int timeout)
        {
            if (State != _CKeeper_States.Ready || amount < 0) return false;
            _target = amount;
            _deposited = 0;
            return true;
        }

        public bool ValueIN(ref int deposited, int timeout)
        {
            deposited = _deposited;
            return State == _CKeeper_States.Ready;
        }

        public bool EmptyDevice(LC_CashBox what)
        {
            if (State != _CKeeper_States.Ready) return false;
            foreach (var d in Denominations)
                if (what == LC_CashBox.Both || (what == LC_CashBox.Notes) == IsNote(d)) { _cashBox[d] += _recycler[d]; _recycler[d] = 0; }
            return true;
        }

        public bool EmptyDeviceSpecific(string denominations, ref string remaining)
        {
            var d = Parse(denominations).ToList();
            if (!Known(d)) return false;
            foreach (var x in d) { _cashBox[x] += _recycler[x]; _recycler[x] = 0; }
            remaining = string.Join(",", d.Select(x => _recycler[x]));
            return true;
        }

        public bool EmptyCashBox(LC_CashBox what)
        {
            foreach (var d in Denominations)
                if (what == LC_CashBox.Both || (what == LC_CashBox.Notes) == IsNote(d)) _cashBox[d] = 0;
            return true;
        }

        public bool Reset()
        {
            _target = 0; _deposited = 0; _disabled = false;
            State = _CKeeper_States.Ready;
            return true;
        }

        public bool Disable(bool disable)
        {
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
