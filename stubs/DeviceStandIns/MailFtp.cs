// DeviceStandIns: the mail server (Utilities/invii/Mail.vb sends through SmtpClient) and the FTP
// server of the web update and the file exchanges (F_Ftp uploads in active mode; Utilities FTPclient
// lists, downloads, uploads and deletes). The mail server takes every message and journals its
// sender, recipients and text; the FTP server keeps the files in a local folder.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;

namespace DeviceStandIns
{
    public static class SmtpStandIn
    {
        public static void Serve(TcpClient client, Journal journal)
        {
            string peer = client.Client.RemoteEndPoint.ToString();
            var s = client.GetStream();
            var reader = new StreamReader(s, Encoding.UTF8);
            var writer = new StreamWriter(s, new UTF8Encoding(false)) { NewLine = "\r\n", AutoFlush = true };
            writer.WriteLine("220 127.0.0.1 stand-in mail server ready");
            string from = null;
            var to = new List<string>();
            string line;
            while ((line = reader.ReadLine()) != null)
            {
                string verb = line.Split(' ')[0].ToUpperInvariant();
                switch (verb)
                {
                    case "EHLO": writer.WriteLine("250-127.0.0.1 hello " + line.Substring(4).Trim()); writer.WriteLine("250-AUTH LOGIN PLAIN"); writer.WriteLine("250 8BITMIME"); break;
                    case "HELO": writer.WriteLine("250 127.0.0.1 hello " + line.Substring(4).Trim()); break;
                    case "AUTH":
                        // every user and password are taken
                        string[] p = line.Split(' ');
                        if (p.Length > 1 && p[1].ToUpperInvariant() == "LOGIN")
                        {
                            // With AUTH LOGIN, a username given on the command line skips the
                            // username prompt. The answers to the prompts are read and discarded,
                            // so 235 always follows, where a real server could answer 535.
                            if (p.Length < 3) { writer.WriteLine("334 VXNlcm5hbWU6"); reader.ReadLine(); }
                            writer.WriteLine("334 UGFzc3dvcmQ6"); reader.ReadLine();
                        }
                        writer.WriteLine("235 authenticated");
                        break;
                    case "MAIL": from = line.Substring(line.IndexOf(':') + 1).Trim(); to.Clear(); writer.WriteLine("250 sender " + from + " ok"); break;
                    case "RCPT": string r = line.Substring(line.IndexOf(':') + 1).Trim(); to.Add(r); writer.WriteLine("250 recipient " + r + " ok"); break;
                    case "DATA":
                        writer.WriteLine("354 end with <CRLF>.<CRLF>");
                        var text = new StringBuilder();
                        while ((line = reader.ReadLine()) != null && line != ".") text.Append(line.StartsWith("..") ? line.Substring(1) : line).Append("\r\n");
                        journal.Write(peer, new { from, to = to.ToArray(), message = text.ToString() }, "250");
                        writer.WriteLine("250 message of " + text.Length + " bytes for " + to.Count + " recipient(s) accepted");
                        break;
                    case "RSET": from = null; to.Clear(); writer.WriteLine("250 ok"); break;
                    case "NOOP": writer.WriteLine("250 ok"); break;
                    case "QUIT": writer.WriteLine("221 bye"); return;
                    default: writer.WriteLine("502 " + verb + " not implemented"); break;
                }
            }
        }
    }

    public sealed class FtpStandIn
    {
        readonly Journal _journal;
        readonly string _root;
        string _cwd = "/";
        IPEndPoint _active;
        TcpListener _passive;

        public FtpStandIn(Journal journal, string root) { _journal = journal; _root = Path.GetFullPath(root); }

        string Local(string path)
        {
            string p = path.StartsWith("/") ? path : (_cwd.TrimEnd('/') + "/" + path);
            var parts = new List<string>();
            foreach (string part in p.Split('/'))
                if (part == "..") { if (parts.Count > 0) parts.RemoveAt(parts.Count - 1); }
                else if (part.Length > 0 && part != ".") parts.Add(part);
            return Path.Combine(new[] { _root }.Concat(parts).ToArray());
        }

        Stream Data()
        {
            TcpClient c;
            if (_passive != null) { c = _passive.AcceptTcpClient(); _passive.Stop(); _passive = null; }
            else { c = new TcpClient(); c.Connect(_active); }
            return c.GetStream();
        }

        public void Serve(TcpClient client)
        {
            string peer = client.Client.RemoteEndPoint.ToString();
            var s = client.GetStream();
            var reader = new StreamReader(s, Encoding.UTF8);
            var writer = new StreamWriter(s, new UTF8Encoding(false)) { NewLine = "\r\n", AutoFlush = true };
            writer.WriteLine("220 stand-in FTP server ready");
            string line;
            while ((line = reader.ReadLine()) != null)
            {
                int sp = line.IndexOf(' ');
                string verb = (sp < 0 ? line : line.Substring(0, sp)).ToUpperInvariant();
                string arg = sp < 0 ? "" : line.Substring(sp + 1);
                string reply;
                try { reply = Command(verb, arg, writer); }
                catch (Exception ex) { reply = "550 " + ex.Message; }
                _journal.Write(peer, verb == "PASS" ? "PASS ****" : line, reply);
                writer.WriteLine(reply);
                if (verb == "QUIT") return;
            }
        }

        string Command(string verb, string arg, StreamWriter control)
        {
            switch (verb)
            {
                case "USER": return "331 password please";
                // Any user and password log in, where a real FTP server answers 530 to a wrong
                // password.
                case "PASS": return "230 logged in";
                case "SYST": return "215 UNIX Type: L8";
                case "FEAT": return "211 no features";
                case "OPTS": return "200 ok";
                case "TYPE": return "200 type " + arg;
                case "PWD": return "257 \"" + _cwd + "\"";
                case "CWD":
                    string dir = Local(arg);
                    if (!Directory.Exists(dir)) return "550 no such folder";
                    _cwd = "/" + dir.Substring(_root.Length).Replace('\\', '/').Trim('/');
                    return "250 folder " + _cwd;
                case "PORT":
                    int[] n = arg.Split(',').Select(int.Parse).ToArray();
                    _active = new IPEndPoint(IPAddress.Parse(n[0] + "." + n[1] + "." + n[2] + "." + n[3]), n[4] * 256 + n[5]);
                    return "200 PORT ok";
                case "PASV":
                    _passive = new TcpListener(IPAddress.Loopback, 0);
                    _passive.Start();
                    int port = ((IPEndPoint)_passive.LocalEndpoint).Port;
                    // The passive listener accepts only on loopback and is always announced as
                    // 127,0,0,1; port 50000 goes out as 195,80. Data stops it after one accept, so
                    // each transfer needs its own PASV.
                    return "227 Entering Passive Mode (127,0,0,1," + port / 256 + "," + port % 256 + ")";
                case "SIZE":
                    return File.Exists(Local(arg)) ? "213 " + new FileInfo(Local(arg)).Length : "550 no such file";
                case "MKD": Directory.CreateDirectory(Local(arg)); return "257 created";
                case "DELE":
                    if (!File.Exists(Local(arg))) return "550 no such file";
                    File.Delete(Local(arg)); return "250 deleted";
                case "STOR":
                case "RETR":
                case "LIST":
                case "NLST":
                    // A LIST or NLST argument starting with "-" is treated as ls flags and
                    // dropped, so the current folder is listed.
                    string path = Local(verb == "LIST" || verb == "NLST" ? (arg.StartsWith("-") ? "" : arg) : arg);
                    if (verb == "RETR" && !File.Exists(path)) return "550 no such file";
                    control.WriteLine("150 opening data connection");
                    using (Stream data = Data())
                    {
                        if (verb == "STOR")
                        {
                            Directory.CreateDirectory(Path.GetDirectoryName(path));
                            using (var f = File.Create(path)) data.CopyTo(f);
                            return "226 stored " + new FileInfo(path).Length + " bytes";
                        }
                        if (verb == "RETR")
                        {
                            using (var f = File.OpenRead(path)) f.CopyTo(data);
                            return "226 sent";
                        }
                        var listing = new StringBuilder();
                        if (Directory.Exists(path))
                            foreach (string e in Directory.GetFileSystemEntries(path).OrderBy(x => x))
                                listing.Append(verb == "NLST" ? Path.GetFileName(e) : ListLine(e)).Append("\r\n");
                        byte[] b = Encoding.UTF8.GetBytes(listing.ToString());
                        data.Write(b, 0, b.Length);
                        return "226 listed";
                    }
                case "QUIT": return "221 bye";
                default: return "502 " + verb + " not implemented";
            }
        }

        static string ListLine(string entry)
        {
            bool dir = Directory.Exists(entry);
            DateTime t = dir ? Directory.GetLastWriteTime(entry) : File.GetLastWriteTime(entry);
            long size = dir ? 0 : new FileInfo(entry).Length;
            // Links, owner and group are fixed values, and the year is never shown, unlike a real
            // ls listing of an old file.
            return (dir ? "drwxr-xr-x" : "-rw-r--r--") + " 1 owner group " + size.ToString().PadLeft(12) + " " +
                   t.ToString("MMM dd HH:mm", System.Globalization.CultureInfo.InvariantCulture) + " " + Path.GetFileName(entry);
        }
    }
}
