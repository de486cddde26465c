// Stand-in for the Azzurra card held by the stand-in reader (StandInAzzurraReader.cs): a card with
// a factory serial number (its code), a value (a signed 32-bit count the reader loads and unloads)
// and its areas of 14 bytes each: areas 0-5 hold an access permit (sub-areas 9-16 and 1-8, valid
// from and to, accesses, daily accesses, checksum) and areas 20-25 the counters of those permits.
// A blank card comes as from the factory: not formatted, value 0, every area at zero; formatting
// makes it a card the reader reports with its code.
// The card file of a run is plain text, one "key=value" a line: codice, vergine (1/0), valore,
// and areaNN=<28 hex digits> for each area written.
namespace AzzurraReader
{
    using System;
    using System.Collections.Generic;
    using System.Globalization;
    using System.IO;
    using System.Linq;
    using System.Text;

    public class StandInAzzurraCard
    {
        public const int AreaSize = 14;

        private static int _serial = 0x5A000000;

        public StandInAzzurraCard(bool blank)
        {
            Code = System.Threading.Interlocked.Increment(ref _serial).ToString("X8");
            Blank = blank;
        }

        /// <summary>The card's serial number as the reader reports it (8 hex digits).</summary>
        public string Code { get; set; }

        /// <summary>True until the card is formatted.</summary>
        public bool Blank { get; set; }

        public int Value { get; set; }

        /// <summary>The areas written so far, by number; an area not here reads as zeros.</summary>
        public Dictionary<int, byte[]> Areas { get; } = new Dictionary<int, byte[]>();

        public byte[] Area(int number)
        {
            byte[] area;
            return Areas.TryGetValue(number, out area) ? area : new byte[AreaSize];
        }

        public void Save(string file)
        {
            var sb = new StringBuilder();
            sb.Append("codice=").Append(Code).Append('\n');
            sb.Append("vergine=").Append(Blank ? "1" : "0").Append('\n');
            sb.Append("valore=").Append(Value.ToString(CultureInfo.InvariantCulture)).Append('\n');
            foreach (var a in Areas.OrderBy(a => a.Key))
            {
                sb.Append("area").Append(a.Key.ToString("00")).Append('=').Append(StandInAzzurraReader.Hex(a.Value)).Append('\n');
            }
            File.WriteAllText(file, sb.ToString());
        }

        /// <summary>Reads a card file; a file without "codice" is a blank card with a new serial.</summary>
        public static StandInAzzurraCard Load(string file)
        {
            var card = new StandInAzzurraCard(true);
            foreach (string line in File.ReadAllLines(file))
            {
                int eq = line.IndexOf('=');
                if (eq < 0) continue;
                string key = line.Substring(0, eq).Trim().ToLowerInvariant();
                string value = line.Substring(eq + 1).Trim();
                if (key == "codice") { card.Code = value; }
                else if (key == "vergine") { card.Blank = value == "1"; }
                else if (key == "valore") { card.Value = int.Parse(value, CultureInfo.InvariantCulture); }
                else if (key.StartsWith("area"))
                {
                    card.Areas[int.Parse(key.Substring(4), CultureInfo.InvariantCulture)] = StandInAzzurraReader.Bytes(value, AreaSize);
                }
            }
            return card;
        }
    }
}
