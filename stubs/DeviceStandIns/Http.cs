// DeviceStandIns: the HTTP/1.1 side (plain or TLS) shared by the devices and services that the
// program reaches over HTTP (CashDro, VNE, Evx, LSRV, Glory, SatisPay, the takings export).
// Not a device itself: it reads each request (Content-Length or chunked body, "Expect:
// 100-continue"), hands it to the device's handler and writes the reply, keeping the connection
// open as HttpWebRequest and WebClient expect.
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Net.Security;
using System.Net.Sockets;
using System.Security.Authentication;
using System.Security.Cryptography.X509Certificates;
using System.Text;

namespace DeviceStandIns
{
    public sealed class HttpRequest
    {
        public string Method;
        public string Target;
        public string Path;
        public Dictionary<string, string> Query = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
        public Dictionary<string, string> Headers = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
        public byte[] Body = new byte[0];
        public string BodyText { get { return Encoding.UTF8.GetString(Body); } }

        public string Header(string name) { string v; return Headers.TryGetValue(name, out v) ? v : null; }
        public string Param(string name) { string v; return Query.TryGetValue(name, out v) ? v : null; }
    }

    public sealed class HttpReply
    {
        public int Status = 200;
        public string ContentType = "text/plain; charset=utf-8";
        public string Body = "";
        public Dictionary<string, string> Headers = new Dictionary<string, string>();

        public HttpReply() { }
        public HttpReply(string contentType, string body) { ContentType = contentType; Body = body; }
    }

    public interface IHttpHandler
    {
        HttpReply Handle(HttpRequest request, string peer);
    }

    public sealed class HttpStandInServer
    {
        readonly IHttpHandler _handler;
        readonly Journal _journal;
        readonly X509Certificate2 _certificate;

        public HttpStandInServer(IHttpHandler handler, Journal journal, X509Certificate2 certificate)
        {
            _handler = handler;
            _journal = journal;
            _certificate = certificate;
        }

        public void Serve(TcpClient client)
        {
            string peer = client.Client.RemoteEndPoint.ToString();
            Stream stream = client.GetStream();
            // a TLS connection starts with a handshake record (0x16); anything else is served plain,
            // so that a setting may name the stand-in with http:// as well as https://
            var first = new byte[1];
            if (_certificate != null && client.Client.Receive(first, 0, 1, SocketFlags.Peek) == 1 && first[0] == 0x16)
            {
                var ssl = new SslStream(stream, false);
                ssl.AuthenticateAsServer(_certificate, false, SslProtocols.Tls12 | SslProtocols.Tls11 | SslProtocols.Tls, false);
                stream = ssl;
            }
            while (true)
            {
                HttpRequest request = Read(stream);
                if (request == null) return;
                HttpReply reply;
                try { reply = _handler.Handle(request, peer); }
                catch (Exception ex) { reply = new HttpReply { Status = 500, Body = ex.Message }; }
                _journal.Write(peer, new { method = request.Method, target = request.Target, body = request.BodyText },
                               new { status = reply.Status, body = reply.Body });
                Write(stream, reply);
                // The request line's HTTP version is never read, so every client, HTTP/1.0 ones
                // included, is kept for further requests until it sends Connection: close or
                // closes its side, which makes Read return null.
                if (string.Equals(request.Header("Connection"), "close", StringComparison.OrdinalIgnoreCase)) return;
            }
        }

        static string ReadLine(Stream s)
        {
            var sb = new StringBuilder();
            while (true)
            {
                int b = s.ReadByte();
                if (b < 0) return sb.Length == 0 ? null : sb.ToString();
                if (b == '\n') return sb.ToString().TrimEnd('\r');
                sb.Append((char)b);
            }
        }

        static void ReadExactly(Stream s, byte[] buffer, int count)
        {
            int read = 0;
            while (read < count)
            {
                int n = s.Read(buffer, read, count - read);
                if (n <= 0) throw new EndOfStreamException();
                read += n;
            }
        }

        internal static HttpRequest Read(Stream s)
        {
            string first = ReadLine(s);
            while (first != null && first.Length == 0) first = ReadLine(s);
            if (first == null) return null;
            string[] parts = first.Split(' ');
            var r = new HttpRequest { Method = parts[0], Target = parts.Length > 1 ? parts[1] : "/" };
            string line;
            while (!string.IsNullOrEmpty(line = ReadLine(s)))
            {
                int colon = line.IndexOf(':');
                if (colon > 0) r.Headers[line.Substring(0, colon).Trim()] = line.Substring(colon + 1).Trim();
            }
            int q = r.Target.IndexOf('?');
            r.Path = Uri.UnescapeDataString(q < 0 ? r.Target : r.Target.Substring(0, q));
            if (q >= 0)
                foreach (string pair in r.Target.Substring(q + 1).Split('&'))
                {
                    if (pair.Length == 0) continue;
                    int eq = pair.IndexOf('=');
                    string key = Uri.UnescapeDataString(eq < 0 ? pair : pair.Substring(0, eq));
                    r.Query[key] = eq < 0 ? "" : Uri.UnescapeDataString(pair.Substring(eq + 1).Replace('+', ' '));
                }
            if (string.Equals(r.Header("Expect"), "100-continue", StringComparison.OrdinalIgnoreCase))
            {
                byte[] cont = Encoding.ASCII.GetBytes("HTTP/1.1 100 Continue\r\n\r\n");
                s.Write(cont, 0, cont.Length);
                s.Flush();
            }
            if (string.Equals(r.Header("Transfer-Encoding"), "chunked", StringComparison.OrdinalIgnoreCase))
            {
                var body = new MemoryStream();
                while (true)
                {
                    int size = Convert.ToInt32(ReadLine(s).Split(';')[0].Trim(), 16);
                    if (size == 0) { while (!string.IsNullOrEmpty(ReadLine(s))) { } break; }
                    byte[] chunk = new byte[size];
                    ReadExactly(s, chunk, size);
                    body.Write(chunk, 0, size);
                    ReadLine(s);
                }
                r.Body = body.ToArray();
            }
            else if (r.Header("Content-Length") != null)
            {
                r.Body = new byte[int.Parse(r.Header("Content-Length"))];
                ReadExactly(s, r.Body, r.Body.Length);
            }
            return r;
        }

        static void Write(Stream s, HttpReply reply)
        {
            byte[] body = Encoding.UTF8.GetBytes(reply.Body ?? "");
            var head = new StringBuilder();
            // Every status gets one of three reason phrases: OK for 200, Bad Request for any other
            // status below 500, and Error from 500 up. HTTP/1.1 gives each code its own phrase, so
            // a 404 from a handler goes out as "404 Bad Request".
            head.Append("HTTP/1.1 ").Append(reply.Status).Append(' ').Append(reply.Status == 200 ? "OK" : reply.Status < 500 ? "Bad Request" : "Error").Append("\r\n");
            head.Append("Content-Type: ").Append(reply.ContentType).Append("\r\n");
            head.Append("Content-Length: ").Append(body.Length).Append("\r\n");
            foreach (var h in reply.Headers) head.Append(h.Key).Append(": ").Append(h.Value).Append("\r\n");
            head.Append("\r\n");
            byte[] h1 = Encoding.ASCII.GetBytes(head.ToString());
            s.Write(h1, 0, h1.Length);
            s.Write(body, 0, body.Length);
            s.Flush();
        }
    }

    /// <summary>
    /// The self-signed certificate of the HTTPS stand-ins (the CashDro driver accepts any
    /// certificate). Made once with openssl next to the journal, as a PKCS#12 that Mono reads.
    /// </summary>
    public static class Certificates
    {
        const string Password = "standin";

        public static X509Certificate2 ForServer(string folder)
        {
            if (string.IsNullOrEmpty(folder)) folder = ".";
            string pfx = Path.Combine(folder, "standin-cert.pfx");
            if (!File.Exists(pfx))
            {
                string key = Path.Combine(folder, "standin-key.pem"), crt = Path.Combine(folder, "standin-cert.pem");
                Run("req -x509 -newkey rsa:2048 -nodes -days 3650 -subj /CN=127.0.0.1 -keyout \"" + key + "\" -out \"" + crt + "\"");
                Run("pkcs12 -export -keypbe PBE-SHA1-3DES -certpbe PBE-SHA1-3DES -macalg sha1 -passout pass:" + Password +
                    " -inkey \"" + key + "\" -in \"" + crt + "\" -out \"" + pfx + "\"");
                File.Delete(key);
            }
            return new X509Certificate2(pfx, Password, X509KeyStorageFlags.Exportable);
        }

        static void Run(string arguments)
        {
            var p = Process.Start(new ProcessStartInfo("openssl", arguments) { UseShellExecute = false, RedirectStandardError = true });
            string err = p.StandardError.ReadToEnd();
            p.WaitForExit();
            if (p.ExitCode != 0) throw new InvalidOperationException("openssl " + arguments + ": " + err);
        }
    }
}
