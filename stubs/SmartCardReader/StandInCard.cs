// Stand-in for the smart card held by the stand-in reader (see StandInReader.cs). It is one of the
// two kinds of card that NormeNo handles:
// - an SLE4442 memory chip card: 256 bytes of memory and a 3-byte access code guarded by an error
//   counter of 3 tries (a wrong code takes one try, the right one restores all three; at 0 the
//   card is locked);
// - a Mifare Classic 1K contactless card: 64 blocks of 16 bytes in 16 sectors of 4 blocks; the
//   last block of each sector (the trailer) holds key A (bytes 0-5), the access bytes (6-9) and
//   key B (10-15). Block 0 holds the card's serial number and cannot be written.
// A blank card comes as from the factory: an SLE4442 with its data bytes (32 on) at 0xFF and code
// FF FF FF; a Mifare with data blocks at zero and every key FF FF FF FF FF FF.
namespace NormeNo
{
    using System;
    using System.Globalization;
    using System.IO;
    using System.Text;

    public enum StandInCardKind
    {
        SLE4442,
        Mifare1K
    }

    public class StandInCard
    {
        public const int Sle4442Size = 256;
        public const int MifareBlocks = 64;
        public const int BlockSize = 16;

        private static int _serial = 0x1A2B3C00;

        public StandInCard(StandInCardKind kind)
        {
            Kind = kind;
            if (kind == StandInCardKind.SLE4442)
            {
                Memory = new byte[Sle4442Size];
                for (int i = 32; i < Memory.Length; i++)
                {
                    Memory[i] = 0xFF;
                }
                Code = new byte[] { 0xFF, 0xFF, 0xFF };
                ErrorCounter = 3;
            }
            else
            {
                Memory = new byte[MifareBlocks * BlockSize];
                BitConverter.GetBytes(System.Threading.Interlocked.Increment(ref _serial)).CopyTo(Memory, 0);
                byte[] trailer = { 0xFF, 0xFF, 0xFF, 0xFF, 0xFF, 0xFF, 0xFF, 0x07, 0x80, 0x69, 0xFF, 0xFF, 0xFF, 0xFF, 0xFF, 0xFF };
                for (int sector = 0; sector < MifareBlocks / 4; sector++)
                {
                    trailer.CopyTo(Memory, (sector * 4 + 3) * BlockSize);
                }
            }
        }

        public StandInCardKind Kind { get; private set; }

        /// <summary>The whole memory: 256 bytes (SLE4442) or the 64 blocks one after the other (Mifare).</summary>
        public byte[] Memory { get; private set; }

        /// <summary>SLE4442 access code (3 bytes); unused on a Mifare card, whose keys are in the trailers.</summary>
        public byte[] Code { get; set; }

        /// <summary>SLE4442 tries left before the card locks.</summary>
        public int ErrorCounter { get; set; }

        public byte[] ReadBlock(int block)
        {
            byte[] data = new byte[BlockSize];
            Array.Copy(Memory, block * BlockSize, data, 0, BlockSize);
            return data;
        }

        public void WriteBlock(int block, byte[] data)
        {
            Array.Copy(data, 0, Memory, block * BlockSize, BlockSize);
        }

        /// <summary>Key A (keyType 0x60) or key B (0x61) of a Mifare sector, as held in its trailer.</summary>
        public byte[] SectorKey(int sector, byte keyType)
        {
            byte[] key = new byte[6];
            Array.Copy(Memory, (sector * 4 + 3) * BlockSize + (keyType == 0x61 ? 10 : 0), key, 0, 6);
            return key;
        }

        /// <summary>Text form kept in a card file: kind, code, tries left and memory, one per line.</summary>
        public void Save(string path)
        {
            File.WriteAllText(path, string.Join(Environment.NewLine, new string[] {
                Kind.ToString(), ToHex(Code ?? new byte[0]), ErrorCounter.ToString(CultureInfo.InvariantCulture), ToHex(Memory) }));
        }

        public static StandInCard Load(string path)
        {
            string[] lines = File.ReadAllLines(path);
            StandInCard card = new StandInCard((StandInCardKind)Enum.Parse(typeof(StandInCardKind), lines[0].Trim(), true));
            if (lines.Length > 3)
            {
                card.Code = FromHex(lines[1]);
                card.ErrorCounter = int.Parse(lines[2], CultureInfo.InvariantCulture);
                FromHex(lines[3]).CopyTo(card.Memory, 0);
            }
            return card;
        }

        private static string ToHex(byte[] data)
        {
            StringBuilder sb = new StringBuilder();
            foreach (byte b in data)
            {
                sb.Append(b.ToString("X2", CultureInfo.InvariantCulture));
            }
            return sb.ToString();
        }

        private static byte[] FromHex(string hex)
        {
            hex = hex.Trim();
            byte[] data = new byte[hex.Length / 2];
            for (int i = 0; i < data.Length; i++)
            {
                data[i] = byte.Parse(hex.Substring(2 * i, 2), NumberStyles.HexNumber, CultureInfo.InvariantCulture);
            }
            return data;
        }
    }
}
