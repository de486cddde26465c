// DeviceStandIns: the devices reached over a TCP line, a serial line or a drop folder:
//  - CashlogyStandIn: the Cashlogy connector (A010/A012 through Cls_SocketTCPClient): commands
//    "#X#field#...#", replies "#0#..." with the amounts the command names (#P# pays out the amount,
//    #C# takes the amount in: "#0#<notes in>#<notes out>#<coins in>#<coins out>#"; a collection of
//    the amount given with --cancels is given up at the machine: "#WR:CANCEL#", nothing taken);
//  - SerialStandIn: a serial device on a pseudo-terminal linked where the program opens its port
//    ("COM<n>", a file in Mono's working folder). The echo form answers each byte with itself, as
//    the customer displays (VIS_EPSON_DM_D110, VIS_RCH_POS) and the XON/XOFF fiscal printers
//    (FIS_XONXOFF) do, whose driver waits for that echo. The Mifare form is the MifareForMe reader:
//    it sends each card code given as the reader's frame (STX, 12 characters, CR LF);
//  - FolderStandIn: the fiscal printers whose driver program takes command files from a folder
//    (FIS_DATAPROCESS, FIS_DITRON, FIS_EPSONFPMATE, FIS_PRT100F, FIS_RCH_GLOBE, FIS_RCH_SWING,
//    FIS_MICRELEC): each file is journalled and removed once its writer has closed it; for FPMate a reply file in Output
//    carries the number of the last receipt taken (LastNumSF) and the read's state (LastTotAC).
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net.Sockets;
using System.Runtime.InteropServices;
using System.Text;
using System.Text.RegularExpressions;
using System.Threading;

namespace DeviceStandIns
{
    public static class CashlogyStandIn
    {
        static readonly CashStore Cash = new CashStore();
        /// <summary>The collection amount (cents) that the customer gives up at the machine (--cancels); -1: none.</summary>
        public static long Cancels = -1;

        public static void Serve(TcpClient client, Journal journal)
        {
            string peer = client.Client.RemoteEndPoint.ToString();
            NetworkStream s = client.GetStream();
            var buffer = new byte[4096];
            while (true)
            {
                int n = s.Read(buffer, 0, buffer.Length);
                if (n <= 0) return;
                string command = Encoding.ASCII.GetString(buffer, 0, n);
                string reply = Answer(command);
                journal.Write(peer, command, reply);
                byte[] b = Encoding.ASCII.GetBytes(reply);
                s.Write(b, 0, b.Length);
            }
        }

        static long Field(string[] f, int i) { long v; return f.Length > i && long.TryParse(f[i], out v) ? v : 0; }

        public static string Answer(string command)
        {
            string[] f = command.Split('#');          // "", code, fields..., ""
            string code = f.Length > 1 ? f[1] : "";
            lock (Cash)
                switch (code)
                {
                    case "P": // pay out <amount>
                        return "#0#" + Cash.PayOut(Field(f, 2)) + "#";
                    case "C": // take in <amount> (quantity, operation, amount, ...)
                        long amount = Field(f, 4);
                        if (amount == Cancels) return "#WR:CANCEL#";
                        long notes = amount - amount % 500;
                        Cash.PayIn(amount);
                        return "#0#" + notes + "#0#" + (amount - notes) + "#0#";
                    default:  // I (start), E (end), G (menu), ...
                        return "#0#";
                }
        }
    }

    public static class SerialStandIn
    {
        [DllImport("libc", SetLastError = true)] static extern int posix_openpt(int flags);
        [DllImport("libc", SetLastError = true)] static extern int grantpt(int fd);
        [DllImport("libc", SetLastError = true)] static extern int unlockpt(int fd);
        [DllImport("libc", SetLastError = true)] static extern IntPtr ptsname(int fd);
        [DllImport("libc", SetLastError = true)] static extern int open(string path, int flags);
        [DllImport("libc", SetLastError = true)] static extern int symlink(string target, string link);
        [DllImport("libc", SetLastError = true)] static extern IntPtr read(int fd, byte[] buf, IntPtr count);
        [DllImport("libc", SetLastError = true)] static extern IntPtr write(int fd, byte[] buf, IntPtr count);
        [DllImport("libc", SetLastError = true)] static extern int tcgetattr(int fd, byte[] termios);
        [DllImport("libc", SetLastError = true)] static extern int tcsetattr(int fd, int when, byte[] termios);
        [DllImport("libc")] static extern void cfmakeraw(byte[] termios);

        const int O_RDWR = 2, O_NOCTTY = 0x100;

        /// <summary>Opens a pseudo-terminal, links its device at <paramref name="link"/> and returns the master side.</summary>
        static int OpenLinked(string link)
        {
            int master = posix_openpt(O_RDWR | O_NOCTTY);
            if (master < 0 || grantpt(master) != 0 || unlockpt(master) != 0) throw new IOException("no pseudo-terminal: errno " + Marshal.GetLastWin32Error());
            string slave = Marshal.PtrToStringAnsi(ptsname(master));
            // Held open so that the line stays up while the program closes and reopens its port;
            // raw, so that nothing is echoed or translated by the terminal itself.
            int keep = open(slave, O_RDWR | O_NOCTTY);
            var t = new byte[256];
            tcgetattr(keep, t); cfmakeraw(t); tcsetattr(keep, 0, t);
            string full = Path.GetFullPath(link);
            if (File.Exists(full) || Directory.Exists(full)) File.Delete(full);
            if (symlink(slave, full) != 0) throw new IOException("cannot link " + full + ": errno " + Marshal.GetLastWin32Error());
            Console.WriteLine("DeviceStandIns serial line " + slave + " linked at " + full);
            Console.Out.Flush();
            return master;
        }

        static void Send(int fd, byte[] b) { write(fd, b, (IntPtr)b.Length); }

        public static int RunEcho(string link, Journal journal)
        {
            int master = OpenLinked(link);
            var buf = new byte[4096];
            while (true)
            {
                int n = (int)read(master, buf, (IntPtr)buf.Length);
                if (n <= 0) { Thread.Sleep(100); continue; }
                var got = new byte[n];
                Array.Copy(buf, got, n);
                Send(master, got);
                journal.Write(link, Encoding.GetEncoding(28591).GetString(got), "echo");
            }
        }

        public static int RunMifare(string link, Journal journal, string cardsFile)
        {
            int master = OpenLinked(link);
            new Thread(() => { var buf = new byte[256]; while (true) { if ((int)read(master, buf, (IntPtr)buf.Length) <= 0) Thread.Sleep(100); } }) { IsBackground = true }.Start();
            Action<string> present = code =>
            {
                code = code.Trim();
                if (code.Length == 0) return;
                string frame = "\u0002" + code.PadLeft(12, '0').Substring(0, 12) + "\r\n";
                Send(master, Encoding.ASCII.GetBytes(frame));
                journal.Write(link, "card " + code, frame);
            };
            if (cardsFile != null)
                new Thread(() =>
                {
                    int done = 0;
                    while (true)
                    {
                        if (File.Exists(cardsFile))
                        {
                            string[] lines = File.ReadAllLines(cardsFile);
                            for (; done < lines.Length; done++) present(lines[done]);
                        }
                        Thread.Sleep(300);
                    }
                }) { IsBackground = true }.Start();
            string line;
            while ((line = Console.ReadLine()) != null) present(line);
            Thread.Sleep(Timeout.Infinite);
            return 0;
        }
    }

    public static class FolderStandIn
    {
        [DllImport("libc", SetLastError = true)] static extern IntPtr readlink(string path, byte[] buf, IntPtr size);

        /// <summary>Whether a process has the file open (a link to it among the descriptors of /proc/&lt;pid&gt;/fd).</summary>
        static bool OpenElsewhere(string file)
        {
            string full = Path.GetFullPath(file);
            var buf = new byte[4096];
            foreach (string pid in Directory.GetDirectories("/proc"))
            {
                if (!Path.GetFileName(pid).All(char.IsDigit)) continue;
                string[] fds;
                try { fds = Directory.GetFiles(Path.Combine(pid, "fd")); } catch (Exception) { continue; }
                foreach (string fd in fds)
                {
                    long n = (long)readlink(fd, buf, (IntPtr)buf.Length);
                    if (n > 0 && Encoding.UTF8.GetString(buf, 0, (int)n) == full) return true;
                }
            }
            return false;
        }

        public static int Run(string folder, Journal journal, string outputFolder, string extension)
        {
            Directory.CreateDirectory(folder);
            if (outputFolder != null) Directory.CreateDirectory(outputFolder);
            Console.WriteLine("DeviceStandIns folder watching " + Path.GetFullPath(folder));
            Console.Out.Flush();
            long receipts = 0;
            var sizes = new Dictionary<string, long>();
            while (true)
            {
                foreach (string file in Directory.GetFiles(folder))
                {
                    long size = new FileInfo(file).Length;
                    long last;
                    // taken once it has stopped growing and the driver has closed it (no process holds it open:
                    // Mono does not keep another process off a file that a writer holds, as FileShare.None does on Windows)
                    if (!sizes.TryGetValue(file, out last) || last != size || OpenElsewhere(file)) { sizes[file] = size; continue; }
                    string text;
                    try { using (var s = new FileStream(file, FileMode.Open, FileAccess.Read, FileShare.None)) text = new StreamReader(s, Encoding.GetEncoding(28591)).ReadToEnd(); }
                    catch (IOException) { continue; }
                    sizes.Remove(file);
                    string name = Path.GetFileName(file);
                    string replied = "taken";
                    if (Regex.IsMatch(text, "beginFiscalReceipt|printRecTotal", RegexOptions.IgnoreCase)) receipts++;
                    if (outputFolder != null)
                    {
                        // the read-back of FPMate's properties, cut as FIS_EPSONFPMATE.NEXT_NSCONTRINO cuts it:
                        // one character after the receipt number, six after LastTotAC's state ("T": read)
                        replied = "LastNumSF=" + receipts + "\nLastTotAC=T\nEND\r\n";
                        string outName = name.Length > 3 ? name.Substring(0, name.Length - 3) + extension : name + "." + extension;
                        FileCashMachines.Reply(outputFolder, outName, replied);
                    }
                    File.Delete(file);
                    journal.Write(name, text, replied);
                }
                Thread.Sleep(200);
            }
        }
    }
}
