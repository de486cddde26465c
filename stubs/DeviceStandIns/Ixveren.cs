// DeviceStandIns: the IXVEREN vending machine (IXVEREN_Lib_byTortavio through
// Cls_SocketTCPClient.INVIA_SPECIFICO_IXVEREN; _VG_IXVEREN_DEVICE_IP/PORT). Each message, both
// ways, is a 6-byte header - its total length, 0, a field, 0, the command, 0 - and ASCII text;
// the connection stays open. The machine has <channels> motors, each with a stock of pieces, an
// internal code and the product codes set on it. Commands (text after the header):
//   0x69            machine info          -> "OK,<model>,<channels>"
//   0x6A <n>        motor state           -> "<n>,<1 stocked | 3 empty>,<internal code>"
//   0x68 <n>,<code> set the internal code -> "<n>,<code>,OK"
//   0x6B <n>        product codes on <n>  -> "<n>[,<code>...]"
//   0x65 <code>,<n> set a product code    -> "<code>,<n>,OK"
//   0x64 <code>,<q> vend                  -> "<code>,<q>,<n>,PROCESS", then a second message
//                                            "<code>,<q>,<n>,OK" once the piece has dropped
//                                            (or "<code>,<q>,0,EMPTY" when none is there)
using System;
using System.Collections.Generic;
using System.Linq;
using System.Net.Sockets;
using System.Text;

namespace DeviceStandIns
{
    public sealed class IxverenStandIn
    {
        readonly Journal _journal;
        readonly int[] _stock;
        readonly string[] _internal;
        readonly List<string>[] _codes;

        public IxverenStandIn(Journal journal, int channels, int pieces)
        {
            _journal = journal;
            _stock = Enumerable.Repeat(pieces, channels + 1).ToArray();
            _internal = Enumerable.Repeat("0", channels + 1).ToArray();
            _codes = Enumerable.Range(0, channels + 1).Select(i => new List<string>()).ToArray();
        }

        int Channels { get { return _stock.Length - 1; } }

        static byte[] ReadMessage(NetworkStream s)
        {
            int length = s.ReadByte();
            if (length <= 0) return null;
            var m = new byte[length];
            m[0] = (byte)length;
            int got = 1;
            while (got < length)
            {
                int n = s.Read(m, got, length - got);
                if (n <= 0) return null;
                got += n;
            }
            return m;
        }

        static void Send(NetworkStream s, byte[] request, string text)
        {
            byte[] body = Encoding.ASCII.GetBytes(text);
            var m = new byte[6 + body.Length];
            Array.Copy(request, m, Math.Min(6, request.Length));
            m[0] = (byte)m.Length;
            body.CopyTo(m, 6);
            s.Write(m, 0, m.Length);
        }

        int Motor(string text) { int n; return int.TryParse(text, out n) && n >= 1 && n <= Channels ? n : 0; }

        public void Serve(TcpClient client)
        {
            string peer = client.Client.RemoteEndPoint.ToString();
            NetworkStream s = client.GetStream();
            byte[] request;
            while ((request = ReadMessage(s)) != null)
            {
                byte command = request.Length > 4 ? request[4] : (byte)0;
                string text = request.Length > 6 ? Encoding.ASCII.GetString(request, 6, request.Length - 6) : "";
                string[] f = text.Split(',');
                var replies = new List<string>();
                lock (this)
                    switch (command)
                    {
                        case 0x69:
                            replies.Add("OK,IXVEREN-STANDIN," + Channels);
                            break;
                        case 0x6A:
                            {
                                int n = Motor(f[0]);
                                replies.Add(n == 0 ? text + ",0,0" : n + "," + (_stock[n] > 0 ? 1 : 3) + "," + _internal[n]);
                                break;
                            }
                        case 0x68:
                            {
                                int n = Motor(f[0]);
                                if (n > 0 && f.Length > 1) _internal[n] = f[1];
                                replies.Add(text + (n > 0 && f.Length > 1 ? ",OK" : ",KO"));
                                break;
                            }
                        case 0x6B:
                            {
                                int n = Motor(f[0]);
                                replies.Add(string.Join(",", new[] { f[0] }.Concat(n > 0 ? _codes[n] : new List<string>())));
                                break;
                            }
                        case 0x65:
                            {
                                int n = f.Length > 1 ? Motor(f[1]) : 0;
                                if (n > 0 && !_codes[n].Contains(f[0])) _codes[n].Add(f[0]);
                                replies.Add(text + (n > 0 ? ",OK" : ",KO"));
                                break;
                            }
                        case 0x64:
                            {
                                int n = Enumerable.Range(1, Channels).FirstOrDefault(i => _codes[i].Contains(f[0]) && _stock[i] > 0);
                                if (n == 0) { replies.Add(text + ",0,EMPTY"); break; }
                                _stock[n]--;
                                replies.Add(text + "," + n + ",PROCESS");
                                replies.Add(text + "," + n + ",OK");
                                break;
                            }
                        default:
                            replies.Add(text + ",KO");
                            break;
                    }
                foreach (string r in replies) Send(s, request, r);
                _journal.Write(peer, BitConverter.ToString(request, 0, Math.Min(6, request.Length)) + " " + text, string.Join(" | ", replies));
            }
        }
    }
}
