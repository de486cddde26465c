// DeviceStandIns: the cash machines whose own program talks to the point of sale through files in
// a shared folder, stood in for by a watcher of that folder that answers as the machine's program:
//  - CashMaticStandIn: CashMatic (A012_Scontrino, B051_DispositivoCashMatic,
//    B052_DispositivoCashMaticCassetto; folder _VG_CASHMATIC_path). The program writes
//    subtotale.txt: the amount in cents, nine digits, "-" in front for a payout, AES-encoded as
//    DISPOSITIVO_CASHMATIC.Encode does (plain while debug.txt is in the folder). A payment is
//    taken whole: saldato.txt (paid so far) and pagato.txt (paid); a payout pays what the pieces
//    held allow: erogato.txt (paid out) and, if short, nonerogato.txt (the part not paid out);
//    all in cents, encoded the same way. annulla.txt is taken and removed; checklevels.txt is
//    answered with levels.xml (<coins>/<notes>, one child a denomination: value in cents, count).
//  - MisterUpStandIn: MisterUp (B057_DispositivoMisterUp; folder _VG_MISTERUP_port). The program
//    writes ingresso.txt: "I<xxx.xx>" to take a payment, "E<xxx.xx>" to pay out, or "ANNULLA";
//    the machine answers in uscita.txt, lines ending CR LF: "I<taken>", "I000.00",
//    "E<change not paid>" for a payment, "E<paid out>", "E<not paid out>", "R<paid out>" for a
//    payout. A cancel is answered as a payment of nothing.
using System;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Security.Cryptography;
using System.Text;
using System.Threading;

namespace DeviceStandIns
{
    public static class FileCashMachines
    {
        /// <summary>Writes a reply file whole (through a temporary name), as the program reads it at once.</summary>
        internal static void Reply(string folder, string name, string text)
        {
            string tmp = Path.Combine(folder, "." + name + ".tmp");
            File.WriteAllText(tmp, text);
            string path = Path.Combine(folder, name);
            if (File.Exists(path)) File.Delete(path);
            File.Move(tmp, path);
        }

        /// <summary>Reads and removes a request file; null while it is absent or still being written.</summary>
        static string Take(string folder, string name)
        {
            string path = Path.Combine(folder, name);
            if (!File.Exists(path)) return null;
            try
            {
                string text = File.ReadAllText(path);
                if (text.Length == 0) return null;
                File.Delete(path);
                return text;
            }
            catch (IOException) { return null; }
        }

        static void Started(string mode, string folder)
        {
            Directory.CreateDirectory(folder);
            Console.WriteLine("DeviceStandIns " + mode + " watching " + Path.GetFullPath(folder));
            Console.Out.Flush();
        }

        // ---------------------------------------------------------------- CashMatic

        public static int RunCashMatic(string folder, Journal journal, string key, string iv)
        {
            Started("cashmatic", folder);
            var cash = new CashStore();
            byte[] k = Encoding.ASCII.GetBytes(key), v = Encoding.ASCII.GetBytes(iv);
            while (true)
            {
                bool plain = File.Exists(Path.Combine(folder, "debug.txt"));
                Func<long, string> encode = cents =>
                {
                    string digits = (cents < 0 ? "-" : "") + Math.Abs(cents).ToString("000000000");
                    return plain ? digits : Aes(digits, k, v, true);
                };
                string request = Take(folder, "subtotale.txt");
                if (request != null)
                {
                    string text = request.Trim();
                    try { text = Aes(text, k, v, false); } catch (FormatException) { } catch (CryptographicException) { }
                    long cents;
                    if (!long.TryParse(text, NumberStyles.AllowLeadingSign, CultureInfo.InvariantCulture, out cents))
                        journal.Write("subtotale.txt", request, "not an amount: " + text);
                    else if (cents >= 0)
                    {
                        cash.PayIn(cents);
                        Reply(folder, "saldato.txt", encode(cents));
                        Reply(folder, "pagato.txt", encode(cents));
                        journal.Write("subtotale.txt", text, "pagato " + cents);
                    }
                    else
                    {
                        long paid = cash.PayOut(-cents);
                        Reply(folder, "erogato.txt", encode(paid));
                        if (paid < -cents) Reply(folder, "nonerogato.txt", encode(-cents - paid));
                        journal.Write("subtotale.txt", text, "erogato " + paid + (paid < -cents ? ", nonerogato " + (-cents - paid) : ""));
                    }
                }
                string cancel = Take(folder, "annulla.txt");
                if (cancel != null) journal.Write("annulla.txt", cancel, "taken");
                if (Take(folder, "checklevels.txt") != null)
                {
                    var xml = new StringBuilder("<levels><coins>");
                    foreach (int c in CashStore.Coins) xml.Append("<coin value=\"" + c + "\">" + cash.Count(c) + "</coin>");
                    xml.Append("</coins><notes>");
                    foreach (int n in CashStore.Notes) xml.Append("<note value=\"" + n + "\">" + cash.Count(n) + "</note>");
                    xml.Append("</notes></levels>");
                    Reply(folder, "levels.xml", xml.ToString());
                    journal.Write("checklevels.txt", "checklevels", xml.ToString());
                }
                Thread.Sleep(200);
            }
        }

        /// <summary>AES-256 CBC with PKCS7 padding over Base64 text, as DISPOSITIVO_CASHMATIC codes the amounts.</summary>
        static string Aes(string text, byte[] key, byte[] iv, bool encrypt)
        {
            using (var aes = System.Security.Cryptography.Aes.Create())
            {
                aes.KeySize = 256; aes.BlockSize = 128; aes.Mode = CipherMode.CBC; aes.Padding = PaddingMode.PKCS7;
                aes.Key = key; aes.IV = iv;
                if (encrypt)
                {
                    byte[] b = Encoding.ASCII.GetBytes(text);
                    return Convert.ToBase64String(aes.CreateEncryptor().TransformFinalBlock(b, 0, b.Length));
                }
                byte[] c = Convert.FromBase64String(text);
                return Encoding.ASCII.GetString(aes.CreateDecryptor().TransformFinalBlock(c, 0, c.Length));
            }
        }

        // ---------------------------------------------------------------- MisterUp

        static string Amount(long cents) { return (cents / 100m).ToString("000.00", CultureInfo.InvariantCulture); }

        public static int RunMisterUp(string folder, Journal journal)
        {
            Started("misterup", folder);
            var cash = new CashStore();
            while (true)
            {
                string request = Take(folder, "ingresso.txt");
                if (request != null)
                {
                    string r = request.Trim();
                    string reply;
                    decimal euros = 0;
                    bool isAmount = r.Length > 1 && decimal.TryParse(r.Substring(1), NumberStyles.AllowDecimalPoint, CultureInfo.InvariantCulture, out euros);
                    long cents = isAmount ? (long)Math.Round(euros * 100) : 0;
                    if (isAmount && r[0] == 'I')
                    {
                        cash.PayIn(cents);
                        reply = "I" + Amount(cents) + "\r\nI000.00\r\nE000.00\r\n";
                    }
                    else if (isAmount && r[0] == 'E')
                    {
                        long paid = cash.PayOut(cents);
                        reply = "E" + Amount(paid) + "\r\nE" + Amount(cents - paid) + "\r\nR" + Amount(paid) + "\r\n";
                    }
                    else // ANNULLA, or what the machine does not know: nothing taken
                        reply = "I000.00\r\nI000.00\r\nE000.00\r\n";
                    Reply(folder, "uscita.txt", reply);
                    journal.Write("ingresso.txt", request, reply);
                }
                Thread.Sleep(200);
            }
        }
    }
}
