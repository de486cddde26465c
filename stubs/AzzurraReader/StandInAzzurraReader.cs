// Stand-in for the Azzurra (GQ8) card reader on a serial port, as DISPOSITIVO_GQ8CardsReader
// (003_Retail/src) speaks to it: each request is a line of hex digits closed by CR, command (2)
// + area (2) + data; the reply repeats command and area, then the outcome (4: 5500 done, 5501 no
// card or a blank card where a formatted one is needed, 5502 wrong checksum, 5503 malformed
// request, 5590 unknown command) and the data:
//   10 card state   -> type (00 none, 01 card, 02 blank) + value (8, two's complement) + code
//   20 read area    -> length in bytes (2) + the area's 14 bytes
//   30 write area   <- the area's 14 bytes, the last being 1 XOR the others; no data zeroes the area
//   40 load/unload  <- amount (8, two's complement) -> the new value (8)
//   50 format       -> a blank card becomes a card: value 0, every area at zero
// The reader holds at most one card (StandInAzzurraCard). A test inserts or removes it with
// Insert/Remove; a run of the program can point AZZURRA_STANDIN_CARD (or --card) at a card file:
// the card is in the reader while that file exists, and what is written to it goes back to the file.
// Run: mono AzzurraReader.exe <link> [journal] [--card file] [--blank]
// opens a pseudo-terminal and links it at <link>, where the program opens its port (Mono opens
// "COM<n>" as that file in the program's working folder; the program needs
// LD_PRELOAD=stubs/DeviceStandIns/.../libserialsignals.so for the signal lines of a pseudo-terminal).
// Without a card file the reader starts with one formatted card (a blank one with --blank).
// Every request goes to the journal (default ./azzurra-journal.jsonl), one JSON object a line.
namespace AzzurraReader
{
    using System;
    using System.Globalization;
    using System.IO;
    using System.Runtime.InteropServices;
    using System.Text;
    using System.Threading;

    public static class StandInAzzurraReader
    {
        public const string Done = "5500";
        public const string NoCard = "5501";
        public const string WrongChecksum = "5502";
        public const string Malformed = "5503";
        public const string UnknownCommand = "5590";

        private static readonly object Sync = new object();
        private static StandInAzzurraCard _card;

        static StandInAzzurraReader()
        {
            CardFile = Environment.GetEnvironmentVariable("AZZURRA_STANDIN_CARD");
        }

        /// <summary>File that holds the card of a run; null for a card kept in memory.</summary>
        public static string CardFile { get; set; }

        /// <summary>Journal file of every request and reply; null for none.</summary>
        public static string JournalFile { get; set; }

        public static StandInAzzurraCard Card
        {
            get { lock (Sync) { SyncWithCardFile(); return _card; } }
        }

        public static void Insert(StandInAzzurraCard card)
        {
            lock (Sync) { _card = card; }
        }

        public static void Remove()
        {
            lock (Sync) { _card = null; }
        }

        private static void SyncWithCardFile()
        {
            if (CardFile == null) return;
            _card = File.Exists(CardFile) ? StandInAzzurraCard.Load(CardFile) : null;
        }

        /// <summary>The reply line (without CR) to one request line.</summary>
        public static string Answer(string request)
        {
            request = (request ?? "").Trim().ToUpperInvariant();
            lock (Sync)
            {
                SyncWithCardFile();
                string reply = Reply(request);
                if (CardFile != null && _card != null) _card.Save(CardFile);
                if (JournalFile != null)
                {
                    File.AppendAllText(JournalFile, "{\"time\":\"" + DateTime.Now.ToString("yyyy-MM-ddTHH:mm:ss.fff") +
                        "\",\"mode\":\"azzurra\",\"received\":\"" + Escape(request) + "\",\"replied\":\"" + Escape(reply) + "\"}\n");
                }
                return reply;
            }
        }

        private static string Reply(string request)
        {
            if (request.Length < 4 || !IsHex(request)) return (request + "0000").Substring(0, 4) + Malformed;
            string head = request.Substring(0, 4);
            int area = int.Parse(request.Substring(2, 2), NumberStyles.HexNumber);
            string data = request.Substring(4);
            StandInAzzurraCard card = _card;
            switch (request.Substring(0, 2))
            {
                case "10":
                    if (card == null) return head + Done + "00" + "00000000";
                    if (card.Blank) return head + Done + "02" + "00000000";
                    return head + Done + "01" + card.Value.ToString("X8") + card.Code;
                case "20":
                    if (card == null || card.Blank) return head + NoCard;
                    return head + Done + StandInAzzurraCard.AreaSize.ToString("X2") + Hex(card.Area(area));
                case "30":
                    if (card == null || card.Blank) return head + NoCard;
                    if (data.Length == 0) { card.Areas[area] = new byte[StandInAzzurraCard.AreaSize]; return head + Done; }
                    if (data.Length != StandInAzzurraCard.AreaSize * 2) return head + Malformed;
                    byte[] bytes = Bytes(data, StandInAzzurraCard.AreaSize);
                    byte check = 1;
                    for (int i = 0; i < bytes.Length - 1; i++) check ^= bytes[i];
                    if (check != bytes[bytes.Length - 1]) return head + WrongChecksum;
                    card.Areas[area] = bytes;
                    return head + Done;
                case "40":
                    if (card == null || card.Blank) return head + NoCard;
                    if (data.Length != 8) return head + Malformed;
                    card.Value = unchecked(card.Value + (int)uint.Parse(data, NumberStyles.HexNumber));
                    return head + Done + card.Value.ToString("X8");
                case "50":
                    if (card == null || !card.Blank) return head + NoCard;
                    card.Blank = false;
                    card.Value = 0;
                    card.Areas.Clear();
                    return head + Done;
                default:
                    return head + UnknownCommand;
            }
        }

        internal static string Hex(byte[] bytes)
        {
            var sb = new StringBuilder();
            foreach (byte b in bytes) sb.Append(b.ToString("X2"));
            return sb.ToString();
        }

        internal static byte[] Bytes(string hex, int size)
        {
            var bytes = new byte[size];
            for (int i = 0; i < size && i * 2 + 1 < hex.Length; i++) bytes[i] = byte.Parse(hex.Substring(i * 2, 2), NumberStyles.HexNumber);
            return bytes;
        }

        private static bool IsHex(string s)
        {
            foreach (char c in s) if (!Uri.IsHexDigit(c)) return false;
            return true;
        }

        private static string Escape(string s)
        {
            return s.Replace("\\", "\\\\").Replace("\"", "\\\"");
        }

        #region serial line (pseudo-terminal)

        [DllImport("libc", SetLastError = true)] private static extern int posix_openpt(int flags);
        [DllImport("libc", SetLastError = true)] private static extern int grantpt(int fd);
        [DllImport("libc", SetLastError = true)] private static extern int unlockpt(int fd);
        [DllImport("libc", SetLastError = true)] private static extern IntPtr ptsname(int fd);
        [DllImport("libc", SetLastError = true)] private static extern int open(string path, int flags);
        [DllImport("libc", SetLastError = true)] private static extern int symlink(string target, string link);
        [DllImport("libc", SetLastError = true)] private static extern IntPtr read(int fd, byte[] buf, IntPtr count);
        [DllImport("libc", SetLastError = true)] private static extern IntPtr write(int fd, byte[] buf, IntPtr count);
        [DllImport("libc", SetLastError = true)] private static extern int tcgetattr(int fd, byte[] termios);
        [DllImport("libc", SetLastError = true)] private static extern int tcsetattr(int fd, int when, byte[] termios);
        [DllImport("libc")] private static extern void cfmakeraw(byte[] termios);

        /// <summary>
        /// Opens a pseudo-terminal linked at <paramref name="link"/> and answers each request line
        /// on it from a background thread; returns once the link is there.
        /// </summary>
        public static void Start(string link)
        {
            const int O_RDWR = 2, O_NOCTTY = 0x100;
            int master = posix_openpt(O_RDWR | O_NOCTTY);
            if (master < 0 || grantpt(master) != 0 || unlockpt(master) != 0) throw new IOException("no pseudo-terminal: errno " + Marshal.GetLastWin32Error());
            string slave = Marshal.PtrToStringAnsi(ptsname(master));
            // held open (and raw) so that the line stays up while the program closes and reopens its port
            int keep = open(slave, O_RDWR | O_NOCTTY);
            var t = new byte[256];
            tcgetattr(keep, t); cfmakeraw(t); tcsetattr(keep, 0, t);
            string full = Path.GetFullPath(link);
            if (File.Exists(full)) File.Delete(full);
            if (symlink(slave, full) != 0) throw new IOException("cannot link " + full + ": errno " + Marshal.GetLastWin32Error());
            new Thread(() => Serve(master)) { IsBackground = true }.Start();
        }

        private static void Serve(int master)
        {
            var buf = new byte[512];
            var line = new StringBuilder();
            while (true)
            {
                int n = (int)read(master, buf, (IntPtr)buf.Length);
                if (n <= 0) { Thread.Sleep(50); continue; }
                for (int i = 0; i < n; i++)
                {
                    char c = (char)buf[i];
                    if (c != '\r') { if (c != '\n') line.Append(c); continue; }
                    byte[] reply = Encoding.ASCII.GetBytes(Answer(line.ToString()) + "\r");
                    line.Clear();
                    write(master, reply, (IntPtr)reply.Length);
                }
            }
        }

        #endregion

        public static int Main(string[] args)
        {
            if (args.Length < 1)
            {
                Console.Error.WriteLine("usage: AzzurraReader <link> [journal] [--card file] [--blank]");
                return 2;
            }
            JournalFile = Path.GetFullPath(args.Length > 1 && !args[1].StartsWith("--") ? args[1] : "azzurra-journal.jsonl");
            int c = Array.IndexOf(args, "--card");
            if (c >= 0 && c + 1 < args.Length) CardFile = Path.GetFullPath(args[c + 1]);
            if (CardFile == null) Insert(new StandInAzzurraCard(Array.IndexOf(args, "--blank") >= 0));
            Start(args[0]);
            Console.WriteLine("AzzurraReader serial line linked at " + Path.GetFullPath(args[0]));
            Console.Out.Flush();
            Thread.Sleep(Timeout.Infinite);
            return 0;
        }
    }
}
