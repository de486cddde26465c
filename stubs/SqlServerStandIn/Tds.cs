// SqlServerStandIn: the TDS wire pieces of the stand-in for the program's SQL Server —
// a little-endian reader and writer and the TYPE_INFO/value coding of the column and
// parameter types that SqlClient sends and reads (MS-TDS 2.2.5).
using System;
using System.Data.SqlTypes;
using System.Globalization;
using System.IO;
using System.Text;

namespace SqlServerStandIn
{
    internal sealed class Rd
    {
        private readonly byte[] _b;
        public int Pos;
        public Rd(byte[] b, int pos) { _b = b; Pos = pos; }
        public bool More { get { return Pos < _b.Length; } }
        public byte Byte() { return _b[Pos++]; }
        public byte Peek() { return _b[Pos]; }
        public int U16() { int v = BitConverter.ToUInt16(_b, Pos); Pos += 2; return v; }
        public int I32() { int v = BitConverter.ToInt32(_b, Pos); Pos += 4; return v; }
        public long I64() { long v = BitConverter.ToInt64(_b, Pos); Pos += 8; return v; }
        public byte[] Bytes(int n)
        {
            if (n < 0 || Pos + n > _b.Length) throw new InvalidDataException("truncated TDS message");
            byte[] r = new byte[n]; Buffer.BlockCopy(_b, Pos, r, 0, n); Pos += n; return r;
        }
        public string Chars(int n) { return Encoding.Unicode.GetString(Bytes(n * 2)); }
        public string BVarChar() { return Chars(Byte()); }
        public string UsVarChar() { return Chars(U16()); }
    }

    internal sealed class Wr
    {
        private readonly MemoryStream _m = new MemoryStream();
        public void Byte(int v) { _m.WriteByte((byte)v); }
        public void Bytes(byte[] b) { _m.Write(b, 0, b.Length); }
        public void U16(int v) { Bytes(BitConverter.GetBytes((ushort)v)); }
        public void I32(int v) { Bytes(BitConverter.GetBytes(v)); }
        public void I64(long v) { Bytes(BitConverter.GetBytes(v)); }
        public void BVarChar(string s) { Byte(s.Length); Bytes(Encoding.Unicode.GetBytes(s)); }
        public void UsVarChar(string s) { U16(s.Length); Bytes(Encoding.Unicode.GetBytes(s)); }
        public int Length { get { return (int)_m.Length; } }
        public byte[] ToArray() { return _m.ToArray(); }
    }

    /// <summary>One TDS TYPE_INFO: the type byte and its length, precision, scale and collation.</summary>
    internal sealed class TdsType
    {
        public const byte Int1 = 0x30, Bit = 0x32, Int2 = 0x34, Int4 = 0x38, DateTim4 = 0x3A, Flt4 = 0x3B,
            Money = 0x3C, DateTime = 0x3D, Flt8 = 0x3E, Money4 = 0x7A, Int8 = 0x7F,
            Guid = 0x24, IntN = 0x26, BitN = 0x68, FltN = 0x6D, MoneyN = 0x6E, DateTimeN = 0x6F,
            Decimal = 0x37, Numeric = 0x3F, DecimalN = 0x6A, NumericN = 0x6C,
            Date = 0x28, Time = 0x29, DateTime2 = 0x2A, DateTimeOffset = 0x2B,
            BigVarBin = 0xA5, BigVarChar = 0xA7, BigBinary = 0xAD, BigChar = 0xAF, NVarChar = 0xE7, NChar = 0xEF,
            Image = 0x22, Text = 0x23, NText = 0x63, Variant = 0x62, Xml = 0xF1;

        /// <summary>Latin1_General_CI_AS: LCID 0x0409, code page 1252.</summary>
        public static readonly byte[] DefaultCollation = { 0x09, 0x04, 0xD0, 0x00, 0x34 };
        private static readonly System.DateTime Base1900 = new System.DateTime(1900, 1, 1);
        private static readonly Encoding Ansi = GetAnsi();

        public byte Type;
        public int Length;
        public byte Precision, Scale;
        public byte[] Collation;
        public bool Plp;

        private static Encoding GetAnsi()
        {
            try { return Encoding.GetEncoding(1252); } catch (Exception) { return Encoding.GetEncoding(28591); }
        }

        private bool IsFixed
        {
            get
            {
                switch (Type)
                {
                    case Int1: case Bit: case Int2: case Int4: case DateTim4: case Flt4:
                    case Money: case DateTime: case Flt8: case Money4: case Int8: return true;
                    default: return false;
                }
            }
        }
        private bool IsUShortLen { get { return (Type & 0x80) != 0 && Type != Xml; } }
        private bool IsLongLen { get { return Type == Image || Type == Text || Type == NText || Type == Variant; } }
        private bool IsUnicode { get { return Type == NVarChar || Type == NChar || Type == NText || Type == Xml; } }
        private bool HasCollation { get { return Type == BigVarChar || Type == BigChar || Type == NVarChar || Type == NChar || Type == Text || Type == NText; } }

        public static TdsType Read(Rd r)
        {
            var t = new TdsType { Type = r.Byte() };
            switch (t.Type)
            {
                case Int1: case Bit: t.Length = 1; break;
                case Int2: t.Length = 2; break;
                case Int4: case DateTim4: case Flt4: case Money4: t.Length = 4; break;
                case Money: case DateTime: case Flt8: case Int8: t.Length = 8; break;
                case Guid: case IntN: case BitN: case FltN: case MoneyN: case DateTimeN: t.Length = r.Byte(); break;
                case Decimal: case Numeric: case DecimalN: case NumericN:
                    t.Length = r.Byte(); t.Precision = r.Byte(); t.Scale = r.Byte(); break;
                case Date: break;
                case Time: case DateTime2: case DateTimeOffset: t.Scale = r.Byte(); break;
                case BigVarBin: case BigBinary: case BigVarChar: case BigChar: case NVarChar: case NChar:
                    t.Length = r.U16(); t.Plp = t.Length == 0xFFFF; break;
                case Image: case Text: case NText: case Variant: t.Length = r.I32(); break;
                case Xml:
                    if (r.Byte() != 0) { r.BVarChar(); r.BVarChar(); r.UsVarChar(); }
                    t.Plp = true; break;
                // Types outside this switch, such as table-valued parameters or CLR user-defined
                // types, stop the read with NotSupportedException, where SQL Server accepts them.
                default: throw new NotSupportedException("TDS type 0x" + t.Type.ToString("X2") + " is not supported by the stand-in");
            }
            if (t.HasCollation) t.Collation = r.Bytes(5);
            return t;
        }

        /// <summary>Parses a type written in a data file: int, nvarchar(50), decimal(10,2), varbinary(max), ...</summary>
        public static TdsType Parse(string spec)
        {
            string s = spec.Trim().ToLowerInvariant().Replace(" ", "");
            string name = s, a = null, b = null;
            int p = s.IndexOf('(');
            if (p > 0 && s.EndsWith(")"))
            {
                name = s.Substring(0, p);
                string[] args = s.Substring(p + 1, s.Length - p - 2).Split(',');
                a = args[0]; if (args.Length > 1) b = args[1];
            }
            int n = a == null || a == "max" ? -1 : int.Parse(a, CultureInfo.InvariantCulture);
            var t = new TdsType();
            switch (name)
            {
                case "tinyint": t.Type = IntN; t.Length = 1; break;
                case "smallint": t.Type = IntN; t.Length = 2; break;
                case "int": t.Type = IntN; t.Length = 4; break;
                case "bigint": t.Type = IntN; t.Length = 8; break;
                case "bit": t.Type = BitN; t.Length = 1; break;
                case "real": t.Type = FltN; t.Length = 4; break;
                // A float(n) spec ignores n and always gives the 8-byte float, unlike SQL Server,
                // where float(1) to float(24) is stored as real.
                case "float": t.Type = FltN; t.Length = 8; break;
                case "smallmoney": t.Type = MoneyN; t.Length = 4; break;
                case "money": t.Type = MoneyN; t.Length = 8; break;
                case "smalldatetime": t.Type = DateTimeN; t.Length = 4; break;
                case "datetime": t.Type = DateTimeN; t.Length = 8; break;
                case "uniqueidentifier": t.Type = Guid; t.Length = 16; break;
                case "decimal": case "numeric":
                    t.Type = NumericN; t.Length = 17;
                    t.Precision = (byte)(n < 0 ? 18 : n);
                    // A bare decimal or numeric becomes decimal(18,4) here, unlike SQL Server,
                    // where it means decimal(18,0); decimal(10) still gets scale 0 as in SQL
                    // Server.
                    t.Scale = (byte)(a == null ? 4 : b == null ? 0 : int.Parse(b, CultureInfo.InvariantCulture)); break;
                case "date": t.Type = Date; break;
                case "time": t.Type = Time; t.Scale = (byte)(n < 0 ? 7 : n); break;
                case "datetime2": t.Type = DateTime2; t.Scale = (byte)(n < 0 ? 7 : n); break;
                case "datetimeoffset": t.Type = DateTimeOffset; t.Scale = (byte)(n < 0 ? 7 : n); break;
                case "nvarchar": case "nchar": case "ntext":
                    // A length left off gives nvarchar(4000) here, and varchar or varbinary(8000)
                    // below, unlike a SQL Server declaration, where a missing n means a length of
                    // 1.
                    t.Type = name == "nchar" ? NChar : NVarChar; t.Length = 2 * (n < 0 ? 4000 : n); break;
                case "varchar": case "char": case "text":
                    t.Type = name == "char" ? BigChar : BigVarChar; t.Length = n < 0 ? 8000 : n; break;
                case "varbinary": case "binary": case "image":
                    t.Type = name == "binary" ? BigBinary : BigVarBin; t.Length = n < 0 ? 8000 : n; break;
                case "xml": t.Type = Xml; t.Plp = true; break;
                default: throw new FormatException("unknown column type '" + spec + "'");
            }
            if (t.IsUShortLen && (a == "max" || name == "ntext" || name == "text" || name == "image")) { t.Plp = true; t.Length = 0xFFFF; }
            if (t.HasCollation) t.Collation = DefaultCollation;
            return t;
        }

        /// <summary>The type of a data-file column written without one, from its first non-null value.</summary>
        public static TdsType Infer(object v)
        {
            if (v is bool) return Parse("bit");
            if (v is long) return Parse((long)v == (int)(long)v ? "int" : "bigint");
            if (v is decimal || v is double) return Parse("decimal");
            return Parse("nvarchar");
        }

        public string Name
        {
            get
            {
                string len = Plp ? "max" : (Type == NVarChar || Type == NChar ? Length / 2 : Length).ToString(CultureInfo.InvariantCulture);
                switch (Type)
                {
                    case Int1: case Int2: case Int4: case Int8: case IntN:
                        return Length == 1 ? "tinyint" : Length == 2 ? "smallint" : Length == 4 ? "int" : "bigint";
                    case Bit: case BitN: return "bit";
                    case Flt4: case Flt8: case FltN: return Length == 4 ? "real" : "float";
                    case Money: case Money4: case MoneyN: return Length == 4 ? "smallmoney" : "money";
                    case DateTim4: case DateTime: case DateTimeN: return Length == 4 ? "smalldatetime" : "datetime";
                    case Guid: return "uniqueidentifier";
                    case Decimal: case Numeric: case DecimalN: case NumericN: return "decimal(" + Precision + "," + Scale + ")";
                    case Date: return "date";
                    case Time: return "time(" + Scale + ")";
                    case DateTime2: return "datetime2(" + Scale + ")";
                    case DateTimeOffset: return "datetimeoffset(" + Scale + ")";
                    case NVarChar: return "nvarchar(" + len + ")";
                    case NChar: return "nchar(" + len + ")";
                    case BigVarChar: return "varchar(" + len + ")";
                    case BigChar: return "char(" + len + ")";
                    case BigVarBin: return "varbinary(" + len + ")";
                    case BigBinary: return "binary(" + len + ")";
                    case Text: return "text";
                    case NText: return "ntext";
                    case Image: return "image";
                    case Xml: return "xml";
                    default: return "sql_variant";
                }
            }
        }

        /// <summary>The same type in its nullable form, as the stand-in writes it back.</summary>
        public TdsType Nullable()
        {
            var t = (TdsType)MemberwiseClone();
            switch (Type)
            {
                case Int1: case Int2: case Int4: case Int8: t.Type = IntN; break;
                case Bit: t.Type = BitN; break;
                case Flt4: case Flt8: t.Type = FltN; break;
                case Money: case Money4: t.Type = MoneyN; break;
                case DateTim4: case DateTime: t.Type = DateTimeN; break;
                case Decimal: case Numeric: t.Type = NumericN; break;
                case Text: t = Parse("varchar(max)"); break;
                case NText: t = Parse("nvarchar(max)"); break;
                case Image: t = Parse("varbinary(max)"); break;
                // A sql_variant is described back as nvarchar(max), not with its own type as SQL
                // Server sends it.
                case Variant: t = Parse("nvarchar(max)"); break;
            }
            return t;
        }

        public void WriteInfo(Wr w)
        {
            w.Byte(Type);
            switch (Type)
            {
                case Guid: case IntN: case BitN: case FltN: case MoneyN: case DateTimeN: w.Byte(Length); break;
                case NumericN: case DecimalN: w.Byte(Length); w.Byte(Precision); w.Byte(Scale); break;
                case Time: case DateTime2: case DateTimeOffset: w.Byte(Scale); break;
                // This always writes that no XML schema collection is bound, so a column typed
                // with a schema is never described as SQL Server would describe it.
                case Xml: w.Byte(0); break;
                default: if (IsUShortLen) w.U16(Plp ? 0xFFFF : Length); break;
            }
            if (HasCollation) w.Bytes(Collation ?? DefaultCollation);
        }

        public object ReadValue(Rd r)
        {
            byte[] b;
            if (Plp)
            {
                long total = r.I64();
                if (total == -1) return null;
                var m = new MemoryStream();
                for (int n = r.I32(); n != 0; n = r.I32()) { byte[] c = r.Bytes(n); m.Write(c, 0, n); }
                b = m.ToArray();
            }
            else if (IsFixed) b = r.Bytes(Length);
            else if (IsUShortLen) { int n = r.U16(); if (n == 0xFFFF) return null; b = r.Bytes(n); }
            else if (IsLongLen)
            {
                int n = r.I32();
                if (n == -1 || (Type == Variant && n == 0)) return null;
                b = r.Bytes(n);
                // A sql_variant value is consumed but not decoded: every non-null one reads as
                // this placeholder string rather than as its inner base type and value.
                if (Type == Variant) return "(sql_variant)";
            }
            else { int n = r.Byte(); if (n == 0) return null; b = r.Bytes(n); }
            return Decode(b);
        }

        private object Decode(byte[] b)
        {
            switch (Type)
            {
                case Int1: case Int2: case Int4: case Int8: case IntN:
                    if (b.Length == 1) return b[0];
                    if (b.Length == 2) return BitConverter.ToInt16(b, 0);
                    if (b.Length == 4) return BitConverter.ToInt32(b, 0);
                    return BitConverter.ToInt64(b, 0);
                case Bit: case BitN: return b[0] != 0;
                case Flt4: case Flt8: case FltN:
                    return b.Length == 4 ? (object)BitConverter.ToSingle(b, 0) : BitConverter.ToDouble(b, 0);
                case Money: case Money4: case MoneyN:
                    if (b.Length == 4) return BitConverter.ToInt32(b, 0) / 10000m;
                    return (((long)BitConverter.ToInt32(b, 0) << 32) | BitConverter.ToUInt32(b, 4)) / 10000m;
                case DateTim4: case DateTime: case DateTimeN:
                    if (b.Length == 4) return Base1900.AddDays(BitConverter.ToUInt16(b, 0)).AddMinutes(BitConverter.ToUInt16(b, 2));
                    return Base1900.AddDays(BitConverter.ToInt32(b, 0)).AddMilliseconds((int)(BitConverter.ToUInt32(b, 4) / 0.3 + 0.5));
                case Guid: return new System.Guid(b);
                case Decimal: case Numeric: case DecimalN: case NumericN:
                    {
                        int[] d = new int[4];
                        for (int i = 0; i < 4 && 1 + 4 * i < b.Length; i++) d[i] = BitConverter.ToInt32(b, 1 + 4 * i);
                        var sd = new SqlDecimal(Precision, Scale, b[0] == 1, d);
                        try { return sd.Value; } catch (OverflowException) { return sd.ToString(); }
                    }
                case Date: return new System.DateTime(Days(b, 0) * TimeSpan.TicksPerDay);
                case Time: return new TimeSpan(TimeTicks(b, b.Length));
                case DateTime2: return new System.DateTime(Days(b, b.Length - 3) * TimeSpan.TicksPerDay + TimeTicks(b, b.Length - 3));
                case DateTimeOffset:
                    {
                        int tl = b.Length - 5;
                        long utc = Days(b, tl) * TimeSpan.TicksPerDay + TimeTicks(b, tl);
                        var off = TimeSpan.FromMinutes(BitConverter.ToInt16(b, b.Length - 2));
                        return new System.DateTimeOffset(utc + off.Ticks, off);
                    }
                default:
                    if (IsUnicode) return Encoding.Unicode.GetString(b);
                    if (HasCollation) return Ansi.GetString(b);
                    return b;
            }
        }

        private static long Days(byte[] b, int at) { return b[at] | (b[at + 1] << 8) | (b[at + 2] << 16); }

        private long TimeTicks(byte[] b, int len)
        {
            long v = 0;
            for (int i = 0; i < len; i++) v |= (long)b[i] << (8 * i);
            for (int i = Scale; i < 7; i++) v *= 10;
            return v;
        }

        public void WriteValue(Wr w, object v)
        {
            if (v is DBNull) v = null;
            if (Plp)
            {
                if (v == null) { w.I64(-1); return; }
                byte[] p = Encode(v);
                w.I64(p.Length);
                if (p.Length > 0) { w.I32(p.Length); w.Bytes(p); }
                w.I32(0);
                return;
            }
            if (IsUShortLen)
            {
                if (v == null) { w.U16(0xFFFF); return; }
                byte[] s = Encode(v); w.U16(s.Length); w.Bytes(s); return;
            }
            if (v == null) { w.Byte(0); return; }
            byte[] b = Encode(v);
            w.Byte(b.Length); w.Bytes(b);
        }

        private byte[] Encode(object v)
        {
            var ic = CultureInfo.InvariantCulture;
            switch (Type)
            {
                case IntN:
                    if (Length == 1) return new[] { Convert.ToByte(v, ic) };
                    if (Length == 2) return BitConverter.GetBytes(Convert.ToInt16(v, ic));
                    if (Length == 4) return BitConverter.GetBytes(Convert.ToInt32(v, ic));
                    return BitConverter.GetBytes(Convert.ToInt64(v, ic));
                case BitN: return new[] { (byte)(ToBool(v) ? 1 : 0) };
                case FltN: return Length == 4 ? BitConverter.GetBytes(Convert.ToSingle(v, ic)) : BitConverter.GetBytes(Convert.ToDouble(v, ic));
                case MoneyN:
                    {
                        long m = (long)Math.Round(Convert.ToDecimal(v, ic) * 10000m);
                        if (Length == 4) return BitConverter.GetBytes((int)m);
                        return Concat(BitConverter.GetBytes((int)(m >> 32)), BitConverter.GetBytes((uint)m));
                    }
                case DateTimeN:
                    {
                        System.DateTime d = ToDateTime(v);
                        if (Length == 4)
                        {
                            int mins = (int)Math.Round(d.TimeOfDay.TotalMinutes);
                            return Concat(BitConverter.GetBytes((ushort)(d.Date - Base1900).Days), BitConverter.GetBytes((ushort)mins));
                        }
                        int ticks = (int)Math.Round(d.TimeOfDay.Ticks / (double)TimeSpan.TicksPerMillisecond * 0.3);
                        return Concat(BitConverter.GetBytes((d.Date - Base1900).Days), BitConverter.GetBytes(ticks));
                    }
                case Guid: return (v is System.Guid ? (System.Guid)v : new System.Guid(Convert.ToString(v, ic))).ToByteArray();
                case NumericN: case DecimalN:
                    {
                        var sd = SqlDecimal.ConvertToPrecScale(new SqlDecimal(Convert.ToDecimal(v, ic)), Precision, Scale);
                        var r = new Wr();
                        r.Byte(sd.IsPositive ? 1 : 0);
                        foreach (int part in sd.Data) r.I32(part);
                        return r.ToArray();
                    }
                case Date: return DateBytes(ToDateTime(v));
                case Time: return TimeBytes((v is TimeSpan ? (TimeSpan)v : TimeSpan.Parse(Convert.ToString(v, ic), ic)).Ticks);
                case DateTime2: { var d = ToDateTime(v); return Concat(TimeBytes(d.TimeOfDay.Ticks), DateBytes(d)); }
                case DateTimeOffset:
                    {
                        var o = v is System.DateTimeOffset ? (System.DateTimeOffset)v : System.DateTimeOffset.Parse(Convert.ToString(v, ic), ic);
                        var u = o.UtcDateTime;
                        return Concat(Concat(TimeBytes(u.TimeOfDay.Ticks), DateBytes(u)), BitConverter.GetBytes((short)o.Offset.TotalMinutes));
                    }
                case BigVarBin: case BigBinary:
                    if (v is byte[]) return (byte[])v;
                    return FromHex(Convert.ToString(v, ic));
                default:
                    // A DateTime put into a character column is written as yyyy-MM-dd
                    // HH:mm:ss.fff, not in the default style that SQL Server uses when it converts
                    // a datetime to text.
                    string s = v is System.DateTime ? ((System.DateTime)v).ToString("yyyy-MM-dd HH:mm:ss.fff", ic) : Convert.ToString(v, ic);
                    return IsUnicode ? Encoding.Unicode.GetBytes(s) : Ansi.GetBytes(s);
            }
        }

        private static byte[] Concat(byte[] a, byte[] b)
        {
            byte[] r = new byte[a.Length + b.Length];
            Buffer.BlockCopy(a, 0, r, 0, a.Length); Buffer.BlockCopy(b, 0, r, a.Length, b.Length);
            return r;
        }

        private static byte[] DateBytes(System.DateTime d)
        {
            long days = d.Date.Ticks / TimeSpan.TicksPerDay;
            return new[] { (byte)days, (byte)(days >> 8), (byte)(days >> 16) };
        }

        private byte[] TimeBytes(long ticks)
        {
            for (int i = Scale; i < 7; i++) ticks /= 10;
            int n = Scale <= 2 ? 3 : Scale <= 4 ? 4 : 5;
            byte[] r = new byte[n];
            for (int i = 0; i < n; i++) r[i] = (byte)(ticks >> (8 * i));
            return r;
        }

        private static bool ToBool(object v)
        {
            if (v is bool) return (bool)v;
            string s = v as string;
            if (s != null) return s == "1" || s.Equals("true", StringComparison.OrdinalIgnoreCase);
            return Convert.ToDecimal(v, CultureInfo.InvariantCulture) != 0;
        }

        private static System.DateTime ToDateTime(object v)
        {
            if (v is System.DateTime) return (System.DateTime)v;
            return System.DateTime.Parse(Convert.ToString(v, CultureInfo.InvariantCulture), CultureInfo.InvariantCulture);
        }

        public static byte[] FromHex(string s)
        {
            if (s.StartsWith("0x", StringComparison.OrdinalIgnoreCase)) s = s.Substring(2);
            byte[] r = new byte[s.Length / 2];
            for (int i = 0; i < r.Length; i++) r[i] = byte.Parse(s.Substring(2 * i, 2), NumberStyles.HexNumber, CultureInfo.InvariantCulture);
            return r;
        }
    }
}
