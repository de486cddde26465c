// Stand-in for the card reader's programming interfaces as NormeNo calls them: the PC/SC calls
// (SCard*, of winscard) and the vendor memory-card API for SLE4442 chip cards (MCard*). They work
// on the stand-in reader and its card (StandInReader, StandInCard) instead of a device. Over
// SCardTransmit the contactless slot answers the Mifare commands the card managers send:
// FF 82 (load key), FF 86 and FF 88 (authenticate a sector with the loaded key), FF B0 (read a
// block) and FF D6 (write a block). A failed authentication answers 69 82 (security status not
// satisfied), as does reading or writing a block of a sector not authenticated.
// Only the members the callers use are here; return codes are the PC/SC ones (0 = success).
namespace NormeNo
{
    using System;
    using System.Collections.Generic;
    using System.Globalization;
    using System.Runtime.InteropServices;

    public static class SmartCardStuff
    {
        public const int SCARD_S_SUCCESS = 0;
        public const int SCARD_E_INVALID_HANDLE = unchecked((int)0x80100003);
        public const int SCARD_E_INVALID_PARAMETER = unchecked((int)0x80100004);
        public const int SCARD_E_INSUFFICIENT_BUFFER = unchecked((int)0x80100008);
        public const int SCARD_E_UNKNOWN_READER = unchecked((int)0x80100009);
        public const int SCARD_E_NO_SMARTCARD = unchecked((int)0x8010000C);
        public const int SCARD_E_NO_READERS_AVAILABLE = unchecked((int)0x8010002E);
        public const int SCARD_W_REMOVED_CARD = unchecked((int)0x80100069);
        public const int SCARD_W_SECURITY_VIOLATION = unchecked((int)0x8010006A);
        public const int SCARD_W_WRONG_CHV = unchecked((int)0x8010006B);
        public const int SCARD_W_CHV_BLOCKED = unchecked((int)0x8010006C);

        private const int SCARD_STATE_EMPTY = 0x10;
        private const int SCARD_STATE_PRESENT = 0x20;
        private const int SCARD_PROTOCOL_T1 = 2;

        public struct SCARD_READERSTATE
        {
            public string RdrName;
            /// <summary>Slot state flags; the upper 16 bits count the insertions and removals.</summary>
            public int RdrEventState;
        }

        [StructLayout(LayoutKind.Sequential)]
        public struct SCARD_IO_REQUEST
        {
            public int dwProtocol;
            public int cbPciLength;
        }

        /// <summary>An open card connection: the slot, the card and insertion it was made on, and
        /// the session state (SLE4442 code presented; Mifare key loaded and sector authenticated).</summary>
        private class Connection
        {
            public string Reader;
            public StandInCard Card;
            public int Insertion;
            public bool CodeVerified;
            public byte[] Key;
            public int AuthenticatedSector = -1;
        }

        private static int _nextHandle;
        private static readonly HashSet<IntPtr> _contexts = new HashSet<IntPtr>();
        private static readonly Dictionary<IntPtr, string> _memoryContexts = new Dictionary<IntPtr, string>();
        private static readonly Dictionary<IntPtr, Connection> _connections = new Dictionary<IntPtr, Connection>();

        #region PC/SC
        public static int SCardEstablishContext(int scope, int reserved1, int reserved2, ref IntPtr context)
        {
            lock (StandInReader.Sync)
            {
                context = NewHandle();
                _contexts.Add(context);
                return SCARD_S_SUCCESS;
            }
        }

        public static int SCardReleaseContext(IntPtr context)
        {
            lock (StandInReader.Sync)
            {
                return _contexts.Remove(context) ? SCARD_S_SUCCESS : SCARD_E_INVALID_HANDLE;
            }
        }

        /// <summary>Writes the reader names into the buffer, each ended by a NUL and the list by a
        /// second NUL; length comes back as the number of bytes used.</summary>
        public static int SCardListReaders(IntPtr context, string groups, byte[] readers, ref int length)
        {
            lock (StandInReader.Sync)
            {
                if (!_contexts.Contains(context))
                {
                    return SCARD_E_INVALID_HANDLE;
                }
                if (!StandInReader.Attached)
                {
                    return SCARD_E_NO_READERS_AVAILABLE;
                }
                byte[] list = System.Text.Encoding.ASCII.GetBytes(
                    StandInReader.ContactReaderName + "\0" + StandInReader.ContactlessReaderName + "\0\0");
                // A null buffer gets SCARD_E_INSUFFICIENT_BUFFER here, while winscard answers a
                // null buffer with success and only the needed length. The groups argument is
                // ignored.
                if (readers == null || length < list.Length || readers.Length < list.Length)
                {
                    length = list.Length;
                    return SCARD_E_INSUFFICIENT_BUFFER;
                }
                list.CopyTo(readers, 0);
                length = list.Length;
                return SCARD_S_SUCCESS;
            }
        }

        /// <summary>Answers at once with the present state of each named slot.</summary>
        public static int SCardGetStatusChange(IntPtr context, int timeout, SCARD_READERSTATE[] readerStates, int count)
        {
            lock (StandInReader.Sync)
            {
                if (!_contexts.Contains(context))
                {
                    return SCARD_E_INVALID_HANDLE;
                }
                // The timeout is ignored and no change flag is set, only PRESENT or EMPTY under
                // the event count. Winscard instead waits until a slot's state differs from the
                // current state it was given, or until the timeout runs out.
                for (int i = 0; i < count; i++)
                {
                    string name = readerStates[i].RdrName;
                    if (!StandInReader.IsReader(name))
                    {
                        return SCARD_E_UNKNOWN_READER;
                    }
                    bool present = StandInReader.CardIn(name) != null;
                    readerStates[i].RdrEventState = (StandInReader.EventCount(name) << 16) | (present ? SCARD_STATE_PRESENT : SCARD_STATE_EMPTY);
                }
                return SCARD_S_SUCCESS;
            }
        }

        public static int SCardConnect(IntPtr context, string readerName, int shareMode, int preferredProtocols, ref IntPtr card, ref int activeProtocol)
        {
            lock (StandInReader.Sync)
            {
                if (!_contexts.Contains(context))
                {
                    return SCARD_E_INVALID_HANDLE;
                }
                // shareMode and preferredProtocols are ignored and T=1 is always reported, whereas
                // winscard negotiates the protocol from preferredProtocols and honours the share
                // mode.
                int res = Connect(readerName, out card);
                if (res == SCARD_S_SUCCESS)
                {
                    activeProtocol = SCARD_PROTOCOL_T1;
                }
                return res;
            }
        }

        public static int SCardDisconnect(IntPtr card, int disposition)
        {
            lock (StandInReader.Sync)
            {
                // disposition is ignored, unlike winscard, which leaves, resets, unpowers or
                // ejects the card as it asks. The load key and the authenticated sector go with
                // the dropped Connection either way.
                return _connections.Remove(card) ? SCARD_S_SUCCESS : SCARD_E_INVALID_HANDLE;
            }
        }

        /// <summary>Sends one command to the card; the answer (data, then the two status bytes)
        /// is written from recvBuffer on, and recvLength, the room there, becomes its length.</summary>
        public static unsafe int SCardTransmit(IntPtr card, ref SCARD_IO_REQUEST sendPci, byte[] sendBuffer, int sendLength,
            ref SCARD_IO_REQUEST recvPci, ref byte recvBuffer, ref int recvLength)
        {
            byte[] answer;
            lock (StandInReader.Sync)
            {
                Connection c;
                int res = GetConnection(card, out c);
                if (res != SCARD_S_SUCCESS)
                {
                    return res;
                }
                // sendPci and recvPci are not read or filled in, where winscard checks the
                // protocol of the send header and can fill in the receive header.
                byte[] command = new byte[Math.Min(sendLength, sendBuffer.Length)];
                Array.Copy(sendBuffer, command, command.Length);
                answer = c.Card.Kind == StandInCardKind.Mifare1K ? MifareCommand(c, command) : Status(0x6E, 0x00);
            }
            if (answer.Length > recvLength)
            {
                return SCARD_E_INSUFFICIENT_BUFFER;
            }
            fixed (byte* p = &recvBuffer)
            {
                Marshal.Copy(answer, 0, (IntPtr)p, answer.Length);
            }
            recvLength = answer.Length;
            return SCARD_S_SUCCESS;
        }

        public static string GetSCardErrMsg(int code)
        {
            switch (code)
            {
                case SCARD_S_SUCCESS: return "No error.";
                case SCARD_E_INVALID_HANDLE: return "The supplied handle was invalid.";
                case SCARD_E_INVALID_PARAMETER: return "One or more of the supplied parameters could not be properly interpreted.";
                case SCARD_E_INSUFFICIENT_BUFFER: return "The data buffer to receive returned data is too small for the returned data.";
                case SCARD_E_UNKNOWN_READER: return "The specified reader name is not recognized.";
                case SCARD_E_NO_SMARTCARD: return "The operation requires a smart card, but no smart card is currently in the device.";
                case SCARD_E_NO_READERS_AVAILABLE: return "Cannot find a smart card reader.";
                case SCARD_W_REMOVED_CARD: return "The smart card has been removed, so that further communication is not possible.";
                case SCARD_W_SECURITY_VIOLATION: return "Access was denied because of a security violation.";
                case SCARD_W_WRONG_CHV: return "The card cannot be accessed because the wrong PIN was presented.";
                case SCARD_W_CHV_BLOCKED: return "The card cannot be accessed because the maximum number of PIN entry attempts has been reached.";
                default: return string.Format(CultureInfo.InvariantCulture, "Unknown error 0x{0:X8}.", code);
            }
        }
        #endregion

        #region Memory-card API (SLE4442)
        public static int MCardInitialize(IntPtr scardContext, string readerName, out IntPtr memoryContext, out uint version)
        {
            lock (StandInReader.Sync)
            {
                memoryContext = IntPtr.Zero;
                version = 1;
                if (!_contexts.Contains(scardContext))
                {
                    return SCARD_E_INVALID_HANDLE;
                }
                if (!StandInReader.IsReader(readerName))
                {
                    return SCARD_E_UNKNOWN_READER;
                }
                memoryContext = NewHandle();
                _memoryContexts.Add(memoryContext, readerName);
                return SCARD_S_SUCCESS;
            }
        }

        public static int MCardShutdown(IntPtr memoryContext)
        {
            lock (StandInReader.Sync)
            {
                return _memoryContexts.Remove(memoryContext) ? SCARD_S_SUCCESS : SCARD_E_INVALID_HANDLE;
            }
        }

        public static int MCardConnect(IntPtr memoryContext, int connectMode, byte cardType, out IntPtr card)
        {
            lock (StandInReader.Sync)
            {
                card = IntPtr.Zero;
                string readerName;
                if (!_memoryContexts.TryGetValue(memoryContext, out readerName))
                {
                    return SCARD_E_INVALID_HANDLE;
                }
                return Connect(readerName, out card);
            }
        }

        public static int MCardDisconnect(IntPtr card, int disposition)
        {
            return SCardDisconnect(card, disposition);
        }

        public static int MCardReadMemory(IntPtr card, byte memoryZone, int offset, byte[] buffer, ref int length)
        {
            lock (StandInReader.Sync)
            {
                Connection c;
                int res = GetMemoryConnection(card, offset, buffer, length, out c);
                if (res == SCARD_S_SUCCESS)
                {
                    Array.Copy(c.Card.Memory, offset, buffer, 0, length);
                }
                return res;
            }
        }

        /// <summary>Writing needs the card's code to have been presented on this connection.</summary>
        public static int MCardWriteMemory(IntPtr card, byte memoryZone, int offset, byte[] buffer, ref int length)
        {
            lock (StandInReader.Sync)
            {
                Connection c;
                int res = GetMemoryConnection(card, offset, buffer, length, out c);
                if (res != SCARD_S_SUCCESS)
                {
                    return res;
                }
                if (!c.CodeVerified)
                {
                    return SCARD_W_SECURITY_VIOLATION;
                }
                Array.Copy(buffer, 0, c.Card.Memory, offset, length);
                StandInReader.CardChanged(c.Card);
                return SCARD_S_SUCCESS;
            }
        }

        public static int MCardVerifyPIN(IntPtr card, byte memoryZone, byte[] pin, byte pinLength)
        {
            lock (StandInReader.Sync)
            {
                Connection c;
                int res = GetConnection(card, out c);
                return res != SCARD_S_SUCCESS ? res : Verify(c, pin, pinLength);
            }
        }

        /// <summary>The old code must be the card's (a wrong one takes a try, as in a verification).</summary>
        public static int MCardChangePIN(IntPtr card, byte memoryZone, byte[] oldPin, byte oldPinLength, byte[] newPin, byte newPinLength)
        {
            lock (StandInReader.Sync)
            {
                Connection c;
                int res = GetConnection(card, out c);
                if (res == SCARD_S_SUCCESS)
                {
                    res = newPinLength != 3 || newPin == null || newPin.Length < 3 ? SCARD_E_INVALID_PARAMETER : Verify(c, oldPin, oldPinLength);
                }
                if (res == SCARD_S_SUCCESS)
                {
                    c.Card.Code = new byte[] { newPin[0], newPin[1], newPin[2] };
                    StandInReader.CardChanged(c.Card);
                }
                return res;
            }
        }

        public static string GetMCardErrMsg(int code)
        {
            return GetSCardErrMsg(code);
        }
        #endregion

        #region the reader's side
        private static IntPtr NewHandle()
        {
            return new IntPtr(0x5C00 + ++_nextHandle);
        }

        private static int Connect(string readerName, out IntPtr card)
        {
            card = IntPtr.Zero;
            if (!StandInReader.IsReader(readerName))
            {
                return SCARD_E_UNKNOWN_READER;
            }
            StandInCard inserted = StandInReader.CardIn(readerName);
            if (inserted == null)
            {
                return SCARD_E_NO_SMARTCARD;
            }
            card = NewHandle();
            _connections.Add(card, new Connection { Reader = readerName, Card = inserted, Insertion = StandInReader.Insertion });
            return SCARD_S_SUCCESS;
        }

        private static int GetConnection(IntPtr card, out Connection c)
        {
            if (!_connections.TryGetValue(card, out c))
            {
                return SCARD_E_INVALID_HANDLE;
            }
            if (StandInReader.CardIn(c.Reader) != c.Card || StandInReader.Insertion != c.Insertion)
            {
                return SCARD_W_REMOVED_CARD;
            }
            return SCARD_S_SUCCESS;
        }

        private static int GetMemoryConnection(IntPtr card, int offset, byte[] buffer, int length, out Connection c)
        {
            int res = GetConnection(card, out c);
            if (res == SCARD_S_SUCCESS && (c.Card.Kind != StandInCardKind.SLE4442 || offset < 0 || length < 0
                || buffer == null || length > buffer.Length || offset + length > c.Card.Memory.Length))
            {
                res = SCARD_E_INVALID_PARAMETER;
            }
            return res;
        }

        private static int Verify(Connection c, byte[] pin, byte pinLength)
        {
            StandInCard card = c.Card;
            if (card.ErrorCounter <= 0)
            {
                return SCARD_W_CHV_BLOCKED;
            }
            bool right = pin != null && pinLength == 3 && pin.Length >= 3
                && pin[0] == card.Code[0] && pin[1] == card.Code[1] && pin[2] == card.Code[2];
            c.CodeVerified = right;
            card.ErrorCounter = right ? 3 : card.ErrorCounter - 1;
            StandInReader.CardChanged(card);
            return right ? SCARD_S_SUCCESS : SCARD_W_WRONG_CHV;
        }

        private static byte[] Status(byte sw1, byte sw2)
        {
            return new byte[] { sw1, sw2 };
        }

        private static byte[] MifareCommand(Connection c, byte[] cmd)
        {
            if (cmd.Length < 5 || cmd[0] != 0xFF)
            {
                return Status(0x6E, 0x00);
            }
            switch (cmd[1])
            {
                // The key slot byte is not looked at: a load into any slot replaces the one key of
                // the connection, and both authenticate forms use that key whatever slot they
                // name. A reader following PC/SC part 3 keeps a key per slot.
                case 0x82: // load key: FF 82 00 <slot> 06 <key>
                    if (cmd[4] != 6 || cmd.Length < 11)
                    {
                        return Status(0x67, 0x00);
                    }
                    c.Key = new byte[6];
                    Array.Copy(cmd, 5, c.Key, 0, 6);
                    return Status(0x90, 0x00);
                case 0x86: // authenticate: FF 86 00 00 05 01 00 <block> <key type> <slot>
                    return cmd.Length < 10 ? Status(0x67, 0x00) : Authenticate(c, cmd[7], cmd[8]);
                case 0x88: // authenticate: FF 88 00 <block> <key type> <slot>
                    return Authenticate(c, cmd[3], cmd[4]);
                // The length byte is not checked, so a full 16-byte block always comes back
                // whatever length was asked.
                case 0xB0: // read block: FF B0 00 <block> <length>
                    {
                        int block = cmd[3];
                        if (block >= StandInCard.MifareBlocks || block / 4 != c.AuthenticatedSector)
                        {
                            return Status(0x69, 0x82);
                        }
                        byte[] data = c.Card.ReadBlock(block);
                        if (block % 4 == 3)
                        {
                            // Key A reads back as zeros. The access bytes and key B read back as
                            // stored, since no access bits are applied.
                            Array.Clear(data, 0, 6); // key A never reads back
                        }
                        byte[] answer = new byte[data.Length + 2];
                        data.CopyTo(answer, 0);
                        answer[data.Length] = 0x90;
                        return answer;
                    }
                case 0xD6: // write block: FF D6 00 <block> 10 <16 bytes>
                    {
                        int block = cmd[3];
                        if (cmd[4] != StandInCard.BlockSize || cmd.Length < 5 + StandInCard.BlockSize)
                        {
                            return Status(0x67, 0x00);
                        }
                        // The access bytes of the trailer are never checked, so either key opens
                        // every block of its sector to reading and writing, trailer included. A
                        // real Mifare Classic card grants each block only what those bits allow
                        // for the key used.
                        if (block >= StandInCard.MifareBlocks || block / 4 != c.AuthenticatedSector)
                        {
                            return Status(0x69, 0x82);
                        }
                        // A write to block 0 is refused with 69 86 here, after the sector check,
                        // so block 0 needs sector 0 authenticated first to reach this answer.
                        if (block == 0)
                        {
                            return Status(0x69, 0x86);
                        }
                        byte[] data = new byte[StandInCard.BlockSize];
                        Array.Copy(cmd, 5, data, 0, data.Length);
                        c.Card.WriteBlock(block, data);
                        StandInReader.CardChanged(c.Card);
                        return Status(0x90, 0x00);
                    }
                default:
                    return Status(0x6D, 0x00);
            }
        }

        private static byte[] Authenticate(Connection c, int block, byte keyType)
        {
            c.AuthenticatedSector = -1;
            // keyType is passed on to SectorKey, which reads key B for 0x61 and key A for any
            // other value, so an unknown key type authenticates as key A instead of failing.
            if (block >= StandInCard.MifareBlocks || c.Key == null)
            {
                return Status(0x69, 0x82);
            }
            byte[] key = c.Card.SectorKey(block / 4, keyType);
            for (int i = 0; i < key.Length; i++)
            {
                if (key[i] != c.Key[i])
                {
                    return Status(0x69, 0x82);
                }
            }
            c.AuthenticatedSector = block / 4;
            return Status(0x90, 0x00);
        }
        #endregion
    }
}
