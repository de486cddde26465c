// DeviceStandIns "ipp": the printers the program prints to through the system's print service,
// which it reaches through System.Drawing.Printing (PrintDocument with a printer name, as
// A300_LabelSystem does) and which Mono hands to CUPS. A CUPS server with one printer, reached
// by pointing CUPS_SERVER at 127.0.0.1:<port>: it answers the IPP requests libcups sends
// (CUPS-Get-Default, CUPS-Get-Printers, Get-Printer-Attributes, Create-Job, Send-Document,
// Print-Job), serves the printer's PPD (its paper sizes: A4 and a 100x50 mm label) and keeps the
// document of each job as job-<id>.ps next to the journal, journaling its pages.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net.Sockets;
using System.Text;

namespace DeviceStandIns
{
    public sealed class IppStandIn
    {
        const byte OperationGroup = 1, JobGroup = 2, End = 3, PrinterGroup = 4;
        const byte Integer = 0x21, Boolean = 0x22, Enum = 0x23, Text = 0x41, Name = 0x42, Keyword = 0x44, Uri = 0x45, Charset = 0x47, Language = 0x48;
        static readonly Dictionary<int, string> Operations = new Dictionary<int, string>
        {
            { 0x0002, "Print-Job" }, { 0x0005, "Create-Job" }, { 0x0006, "Send-Document" }, { 0x000B, "Get-Printer-Attributes" },
            { 0x4001, "CUPS-Get-Default" }, { 0x4002, "CUPS-Get-Printers" }
        };
        const string Ppd = "*PPD-Adobe: \"4.3\"\n*FormatVersion: \"4.3\"\n*FileVersion: \"1.0\"\n*LanguageVersion: English\n*LanguageEncoding: ISOLatin1\n" +
            "*PCFileName: \"LABEL.PPD\"\n*Manufacturer: \"Stand-in\"\n*Product: \"(Label printer)\"\n*ModelName: \"Label printer\"\n*ShortNickName: \"Label printer\"\n" +
            "*NickName: \"Label printer\"\n*PSVersion: \"(3010.000) 0\"\n*LanguageLevel: \"3\"\n*ColorDevice: False\n*DefaultColorSpace: Gray\n*FileSystem: False\n" +
            "*LandscapeOrientation: Plus90\n*OpenUI *PageSize/Media Size: PickOne\n*OrderDependency: 10 AnySetup *PageSize\n*DefaultPageSize: A4\n" +
            "*PageSize A4/A4: \"<</PageSize[595 842]>>setpagedevice\"\n*PageSize L100x50/Etichetta 100x50: \"<</PageSize[283 142]>>setpagedevice\"\n*CloseUI: *PageSize\n" +
            "*DefaultImageableArea: A4\n*ImageableArea A4/A4: \"0 0 595 842\"\n*ImageableArea L100x50/Etichetta 100x50: \"0 0 283 142\"\n" +
            "*DefaultPaperDimension: A4\n*PaperDimension A4/A4: \"595 842\"\n*PaperDimension L100x50/Etichetta 100x50: \"283 142\"\n*DefaultResolution: 300dpi\n";

        readonly Journal _journal;
        readonly string _printer;
        readonly string _folder;
        int _lastJob;

        public IppStandIn(Journal journal, string printer)
        {
            _journal = journal;
            _printer = printer;
            _folder = Path.GetDirectoryName(journal.Path);
        }

        public void Serve(TcpClient client)
        {
            string peer = client.Client.RemoteEndPoint.ToString();
            Stream stream = client.GetStream();
            HttpRequest request;
            while ((request = HttpStandInServer.Read(stream)) != null)
            {
                byte[] reply;
                string type = "application/ipp";
                if (request.Method == "GET")
                {
                    // Only the one printer's PPD is served over GET. Any other GET gets an empty
                    // 404, unlike CUPS, which serves its web pages and files on the same port.
                    bool ppd = request.Path == "/printers/" + _printer + ".ppd";
                    reply = Encoding.ASCII.GetBytes(ppd ? Ppd : "");
                    type = "application/vnd.cups-ppd";
                    _journal.Write(peer, new { method = "GET", target = request.Target }, new { status = ppd ? 200 : 404 });
                    Write(stream, ppd ? 200 : 404, type, reply);
                }
                else
                {
                    Write(stream, 200, type, Answer(request.Body, peer, "ipp://" + client.Client.LocalEndPoint));
                }
            }
        }

        /// <summary>Decodes an IPP request, journals it and builds the reply.</summary>
        byte[] Answer(byte[] body, string peer, string server)
        {
            int operation = (body[2] << 8) | body[3];
            int requestId = (body[4] << 24) | (body[5] << 16) | (body[6] << 8) | body[7];
            var attributes = new List<KeyValuePair<string, object>>();
            int i = 8;
            string last = null;
            while (i < body.Length && body[i] != End)
            {
                byte tag = body[i++];
                if (tag < 0x10) continue;
                int nameLength = (body[i] << 8) | body[i + 1];
                string name = Encoding.UTF8.GetString(body, i + 2, nameLength);
                i += 2 + nameLength;
                int valueLength = (body[i] << 8) | body[i + 1];
                object value = tag == Integer || tag == Enum ? (object)((body[i + 2] << 24) | (body[i + 3] << 16) | (body[i + 4] << 8) | body[i + 5])
                             : tag == Boolean ? (object)(body[i + 2] != 0) : Encoding.UTF8.GetString(body, i + 2, valueLength);
                i += 2 + valueLength;
                if (name.Length == 0) name = last; else last = name;
                attributes.Add(new KeyValuePair<string, object>(name, value));
            }
            int documentStart = Math.Min(body.Length, i + 1);
            var reply = new MemoryStream();
            // The status bytes of the reply are always zero (successful-ok, as journaled), even
            // for an operation the switch does not know. CUPS answers such an operation with an
            // error status instead.
            reply.Write(new byte[] { 2, 0, 0, 0, body[4], body[5], body[6], body[7] }, 0, 8);
            reply.WriteByte(OperationGroup);
            Attribute(reply, Charset, "attributes-charset", "utf-8");
            Attribute(reply, Language, "attributes-natural-language", "en");
            object journaled = null;
            switch (operation)
            {
                // All three operations get the same fixed attribute set for the one printer,
                // whatever requested-attributes asks for. CUPS returns only the attributes
                // requested.
                case 0x4001: case 0x4002: case 0x000B:
                    reply.WriteByte(PrinterGroup);
                    Attribute(reply, Name, "printer-name", _printer);
                    Attribute(reply, Uri, "printer-uri-supported", server + "/printers/" + _printer);
                    Attribute(reply, Enum, "printer-type", 4);
                    Attribute(reply, Enum, "printer-state", 3);
                    Attribute(reply, Keyword, "printer-state-reasons", "none");
                    Attribute(reply, Boolean, "printer-is-accepting-jobs", true);
                    Attribute(reply, Text, "printer-info", "Label printer");
                    Attribute(reply, Text, "printer-make-and-model", "Label printer");
                    break;
                case 0x0002: case 0x0005: case 0x0006:
                    int job = operation == 0x0006 ? Convert.ToInt32(attributes.First(a => a.Key == "job-id").Value) : System.Threading.Interlocked.Increment(ref _lastJob);
                    if (operation != 0x0005)
                    {
                        string file = Path.Combine(_folder, "job-" + job + ".ps");
                        using (var f = new FileStream(file, FileMode.Append)) f.Write(body, documentStart, body.Length - documentStart);
                        string document = Encoding.ASCII.GetString(body, documentStart, body.Length - documentStart);
                        journaled = new { file, bytes = body.Length - documentStart, pages = document.Split('\n').Count(l => l.StartsWith("%%Page:")) };
                    }
                    reply.WriteByte(JobGroup);
                    Attribute(reply, Integer, "job-id", job);
                    Attribute(reply, Uri, "job-uri", server + "/jobs/" + job);
                    // Every job reply carries the same fixed job-state at once, and jobs are never
                    // queued or listed afterwards.
                    Attribute(reply, Enum, "job-state", 9);
                    break;
            }
            reply.WriteByte(End);
            string op;
            if (!Operations.TryGetValue(operation, out op)) op = "0x" + operation.ToString("x4");
            _journal.Write(peer, new { operation = op, attributes = attributes.Where(a => !a.Key.StartsWith("attributes-") && a.Key != "requested-attributes").ToDictionary(a => a.Key, a => a.Value), document = journaled },
                           new { status = "successful-ok" });
            return reply.ToArray();
        }

        static void Attribute(Stream s, byte tag, string name, object value)
        {
            byte[] n = Encoding.UTF8.GetBytes(name);
            byte[] v = value is int ? new[] { (byte)((int)value >> 24), (byte)((int)value >> 16), (byte)((int)value >> 8), (byte)(int)value }
                     : value is bool ? new[] { (byte)((bool)value ? 1 : 0) } : Encoding.UTF8.GetBytes((string)value);
            s.WriteByte(tag);
            s.WriteByte((byte)(n.Length >> 8)); s.WriteByte((byte)n.Length); s.Write(n, 0, n.Length);
            s.WriteByte((byte)(v.Length >> 8)); s.WriteByte((byte)v.Length); s.Write(v, 0, v.Length);
        }

        static void Write(Stream s, int status, string type, byte[] body)
        {
            byte[] head = Encoding.ASCII.GetBytes("HTTP/1.1 " + status + (status == 200 ? " OK" : " Not Found") + "\r\nContent-Type: " + type + "\r\nContent-Length: " + body.Length + "\r\n\r\n");
            s.Write(head, 0, head.Length);
            s.Write(body, 0, body.Length);
            s.Flush();
        }
    }
}
