// DeviceStandIns: plain stand-ins for the devices and outside services that the program drives
// and this machine lacks. Each mode speaks the device's side of the protocol that the program's
// own driver code uses (003_Retail/src), answers every command with a success reply of the shape
// the driver parses, computed from the request, and writes what it received to a journal
// (one JSON object a line: time, mode, peer, what came in, what went out).
//
//   mono DeviceStandIns.exe <mode> <port|path> [journalFile] [options]
//
// Modes (port 0 takes a free port; once listening it prints
// "DeviceStandIns <mode> listening on 127.0.0.1:<port>"):
//   cashdro  <port>  CashDro cash machine web service, HTTPS GET /Cashdro3WS/index.php?operation=...  (B065)
//   vne      <port>  VNE AutomaticCash, HTTP POST of JSON {"tipo":n,...}                            (B068)
//   evx      <port>  Evx vending machine stock, HTTP POST answered with "col;level;code;ean;max" lines (Evx.vb)
//                    [--columns file] gives the machine's columns in that same format
//   lsrv     <port>  LSRV vending machine web service WsExportData (SOAP: GetStock, InsertVendita,
//                    GetLastIDSales, GetSales) at any path                                        (LSRV.vb)
//                    [--columns file] gives the machine's columns, as for evx
//   glory    <port>  Glory BrueBox web service (SOAP, bruebox.xsd) and, after RegisterEvent, the
//                    event connection to the Url/Port the program registers (55561)                (B060-B062)
//                    [--fault id]: the next change jams with that device error (its recovery page served
//                    here); the machine stays in ERROR until a Reset
//   satispay <port>  SatisPay online API, HTTPS (or plain HTTP) /online/v1/users|charges|refunds      (B070)
//                    [--declining phone]: the user of that phone number declines every charge
//   export   <port>  the takings-export receiver: multipart POST of a file, answered "OK"             (Export_Corrispettivi)
//   cashlogy <port>  Cashlogy connector, TCP text commands "#X#...#"                                 (Cls_SocketTCPClient)
//                    [--cancels cents]: a collection of that amount is given up at the machine
//   serial   <path>  a serial device on a pseudo-terminal linked at <path> (the program opens "COM<n>",
//                    which Mono opens as the file COM<n> in its working folder): echoes each byte
//                    back, as the displays (VIS_*) and the XON/XOFF fiscal printers do
//   mifare   <path>  the Mifare serial reader on a pseudo-terminal at <path>: every card code written
//                    on standard input (or listed in [--cards file]) is sent as the reader's 15-character frame
//   folder   <dir>   the fiscal printers' file drivers (FIS_DATAPROCESS, FIS_DITRON, FIS_EPSONFPMATE,
//                    FIS_PRT100F, FIS_RCH_GLOBE, FIS_RCH_SWING, FIS_MICRELEC): takes each command file
//                    dropped in <dir>, journals it and removes it as the printer's driver does;
//                    with --output <dir> [--ext Out] writes the FPMate reply file for each one
//   smtp     <port>  a mail server: takes each message (HELO/EHLO, MAIL, RCPT, DATA) and journals it (Mail.vb)
//   ixveren  <port>  the IXVEREN vending machine: length-prefixed binary messages ([--channels n] motors,
//                    default 8, [--pieces n] each, default 5)              (IXVEREN_Lib_byTortavio)
//   cashmatic <dir>  CashMatic's file exchange in <dir> (subtotale.txt -> pagato/saldato or
//                    erogato/nonerogato.txt, checklevels.txt -> levels.xml); [--key k --iv v]: the
//                    amounts' AES key and IV, default those of DISPOSITIVO_CASHMATIC           (B051/B052)
//   misterup <dir>   MisterUp's file exchange in <dir>: ingresso.txt -> uscita.txt                  (B057)
//   ipp      <port>  a CUPS print server with one printer ([--printer name], default LABEL01) for the
//                    programs that print through System.Drawing.Printing (run them with
//                    CUPS_SERVER=127.0.0.1:<port>): each job's document is kept as job-<id>.ps   (A300)
//   ftp      <port>  an FTP server on a folder ([--root dir], default: next to the journal): USER, PASS,
//                    TYPE, PORT, PASV, STOR, RETR, LIST, NLST, DELE, CWD, PWD, SIZE                (F_Ftp, FTPclient)
// The journal defaults to ./<mode>-journal.jsonl.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;

namespace DeviceStandIns
{
    public static class Program
    {
        public static int Main(string[] args)
        {
            if (args.Length < 2)
            {
                Console.Error.WriteLine("usage: DeviceStandIns <mode> <port|path> [journalFile] [options]  (modes: see the top of Program.cs)");
                return 2;
            }
            string mode = args[0].ToLowerInvariant();
            string target = args[1];
            string journalPath = args.Length > 2 && !args[2].StartsWith("--") ? args[2] : Path.GetFullPath(mode + "-journal.jsonl");
            var options = Options(args);
            var journal = new Journal(journalPath, mode);
            switch (mode)
            {
                case "cashdro": return Http(new CashDroStandIn(journal), target, mode, journal, true);
                case "vne": return Http(new VneStandIn(journal), target, mode, journal, false);
                case "evx": return Http(new EvxStandIn(journal, Option(options, "columns")), target, mode, journal, false);
                case "lsrv": return Http(new LsrvStandIn(journal, Option(options, "columns")), target, mode, journal, false);
                case "glory": return Http(new GloryStandIn(journal, Option(options, "fault")), target, mode, journal, false);
                case "satispay": return Http(new SatispayStandIn(journal, Option(options, "declining")), target, mode, journal, true);
                case "export": return Http(new ExportStandIn(journal), target, mode, journal, false);
                case "cashlogy":
                    CashlogyStandIn.Cancels = long.Parse(Option(options, "cancels") ?? "-1");
                    return Listen(target, mode, (c) => CashlogyStandIn.Serve(c, journal));
                case "smtp": return Listen(target, mode, (c) => SmtpStandIn.Serve(c, journal));
                case "ftp":
                    string root = Option(options, "root") ?? Path.Combine(Path.GetDirectoryName(journalPath), "ftp-root");
                    Directory.CreateDirectory(root);
                    return Listen(target, mode, (c) => new FtpStandIn(journal, root).Serve(c));
                case "ixveren":
                    var machine = new IxverenStandIn(journal, int.Parse(Option(options, "channels") ?? "8"), int.Parse(Option(options, "pieces") ?? "5"));
                    return Listen(target, mode, machine.Serve);
                case "cashmatic":
                    return FileCashMachines.RunCashMatic(target, journal, Option(options, "key") ?? "CASHMATIC_AES_KEY_PLACEHOLDER_32", Option(options, "iv") ?? "IV_PLACEHOLDER16");
                case "misterup": return FileCashMachines.RunMisterUp(target, journal);
                case "serial": return SerialStandIn.RunEcho(target, journal);
                case "mifare": return SerialStandIn.RunMifare(target, journal, Option(options, "cards"));
                case "folder": return FolderStandIn.Run(target, journal, Option(options, "output"), Option(options, "ext") ?? "Out");
                case "ipp": return Listen(target, mode, new IppStandIn(journal, Option(options, "printer") ?? "LABEL01").Serve);
                default:
                    Console.Error.WriteLine("unknown mode " + mode);
                    return 2;
            }
        }

        static Dictionary<string, string> Options(string[] args)
        {
            var d = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
            for (int i = 2; i < args.Length; i++)
                if (args[i].StartsWith("--") && i + 1 < args.Length) { d[args[i].Substring(2)] = args[i + 1]; i++; }
            return d;
        }

        static string Option(Dictionary<string, string> options, string name)
        {
            string v;
            return options.TryGetValue(name, out v) ? v : null;
        }

        static int Http(IHttpHandler handler, string port, string mode, Journal journal, bool tls)
        {
            var server = new HttpStandInServer(handler, journal, tls ? Certificates.ForServer(Path.GetDirectoryName(journal.Path)) : null);
            return Listen(port, mode, server.Serve);
        }

        /// <summary>Listens on 127.0.0.1 and serves every connection on its own thread.</summary>
        static int Listen(string port, string mode, Action<TcpClient> serve)
        {
            var listener = new TcpListener(IPAddress.Loopback, int.Parse(port));
            listener.Start();
            Console.WriteLine("DeviceStandIns " + mode + " listening on 127.0.0.1:" + ((IPEndPoint)listener.LocalEndpoint).Port);
            Console.Out.Flush();
            while (true)
            {
                TcpClient client = listener.AcceptTcpClient();
                var t = new System.Threading.Thread(() =>
                {
                    try { using (client) serve(client); }
                    catch (Exception ex) { Console.Error.WriteLine(mode + ": " + ex.Message); }
                });
                t.IsBackground = true;
                t.Start();
            }
        }
    }

    /// <summary>The stand-in's log: one JSON object a line for every exchange.</summary>
    public sealed class Journal
    {
        readonly object _lock = new object();
        public string Path { get; private set; }
        readonly string _mode;

        public Journal(string path, string mode)
        {
            Path = System.IO.Path.GetFullPath(path);
            _mode = mode;
            string dir = System.IO.Path.GetDirectoryName(Path);
            if (!string.IsNullOrEmpty(dir)) Directory.CreateDirectory(dir);
        }

        public void Write(string peer, object received, object replied)
        {
            var o = new JObject
            {
                ["time"] = DateTime.Now.ToString("yyyy-MM-ddTHH:mm:ss.fff"),
                ["mode"] = _mode,
                ["peer"] = peer,
                ["received"] = received == null ? null : JToken.FromObject(received),
                ["replied"] = replied == null ? null : JToken.FromObject(replied)
            };
            lock (_lock) File.AppendAllText(Path, o.ToString(Formatting.None) + "\n");
        }
    }

    /// <summary>
    /// The cash held by a cash machine stand-in, in cents by denomination: a pay-in stores the
    /// amount in the largest pieces, a pay-out takes it from the largest pieces held.
    /// </summary>
    public sealed class CashStore
    {
        public static readonly int[] Coins = { 1, 2, 5, 10, 20, 50, 100, 200 };
        public static readonly int[] Notes = { 500, 1000, 2000, 5000, 10000, 20000, 50000 };
        readonly SortedDictionary<int, int> _pieces = new SortedDictionary<int, int>();
        readonly object _lock = new object();

        public CashStore()
        {
            foreach (int c in Coins) _pieces[c] = 50;
            foreach (int n in Notes) _pieces[n] = n <= 5000 ? 20 : 0;
        }

        public int Count(int value) { lock (_lock) { int n; return _pieces.TryGetValue(value, out n) ? n : 0; } }

        public long Total { get { lock (_lock) return _pieces.Sum(p => (long)p.Key * p.Value); } }

        public void PayIn(long cents)
        {
            lock (_lock)
                foreach (int v in _pieces.Keys.Reverse().ToList())
                    while (cents >= v) { _pieces[v]++; cents -= v; }
        }

        /// <summary>Takes the pieces of the value asked, as many as are held; returns the amount taken.</summary>
        public long Take(int value, int pieces)
        {
            lock (_lock)
            {
                int n = Math.Min(pieces, Count(value));
                if (n > 0) _pieces[value] -= n;
                return (long)n * value;
            }
        }

        /// <summary>Pays out what the pieces held allow; returns the amount paid.</summary>
        public long PayOut(long cents)
        {
            long paid = 0;
            lock (_lock)
                foreach (int v in _pieces.Keys.Reverse().ToList())
                    while (cents - paid >= v && _pieces[v] > 0) { _pieces[v]--; paid += v; }
            return paid;
        }
    }
}
