/*
 * Reads and writes a fixed five-sector application area on a card through a PC/SC reader handle.
 * The area is located with a directory in blocks 1 and 2 of sector 0, whose two-byte entries tag
 * sectors as free, used or belonging to this application, and which carries a CRC. Every exchange
 * goes through SendCommand, so SetCardIOParameters must be called first. Each read or write first
 * loads a key and authenticates. Directory access uses the factory key and then reloads Psc in a
 * finally block. The current PSC and the cached MadInfo are shared by ReadCard, WriteCard and
 * ChangePsc.
 */
namespace NormeNo
{
    using System;
    using System.Globalization;
    using System.Runtime.InteropServices;

    public class ZenderixCardMadManager
    {
        /// <summary>
        /// Result of CheckStatusBytes. Every caller here throws only on Error, so a Warning reply
        /// is accepted as success.
        /// </summary>
        public enum Status
        {
            Ok,
            Warning,
            Error
        }

        /// <summary>
        /// All-0xFF six-byte key, used to authenticate sector 0 whenever the directory is read or
        /// written, and compared against by IsFactoryPsc.
        /// </summary>
        protected static readonly byte[] FactoryPsc = new byte[] { 0xff, 0xff, 0xff, 0xff, 0xff, 0xff };

        /// <summary>
        /// When true, ReadCard and WriteCard build the directory in memory instead of reading it
        /// from the card.
        /// </summary>
        private bool _isBlankCard;
        private byte[] _psc;
        private MadInfo _madInfo;
        private byte[] _callaniaPsc;

        private byte[] _plantPsc;
        private byte[] _virginPsc;
        /// <summary>
        /// The getter throws MadCardException while no PSC is set. The constructor that takes the
        /// virgin, callania and plant PSCs never sets it, so it must be assigned before any read,
        /// write or directory call.
        /// </summary>
        public byte[] Psc
        {
            get
            {
                if (_psc == null)
                {
                    throw new MadCardException("Unknown PSC");
                }
                return _psc;
            }
            set
            {
                _psc = value;
            }
        }

        public ZenderixCardMadManager(byte[] virginPsc, byte[] callaniaPsc, byte[] plantPsc)
            : this(virginPsc, callaniaPsc, plantPsc, false)
        {
        }

        /// <summary>
        /// IntPtr.Zero and -1 mean "not set", and CheckCardIOParameters rejects them;
        /// SetCardIOParameters must replace them before card I/O.
        /// </summary>
        protected IntPtr _cardHandle = IntPtr.Zero;
        protected int _protocol = -1;

        /// <summary>
        /// Builds the plant's card manager
        /// </summary>
        public ZenderixCardMadManager(byte[] virginPsc, byte[] callaniaPsc, byte[] plantPsc, bool isBlankCard)
        {
            // Each stored PSC is normalised to six bytes so the Is*Psc comparisons match the form
            // Psc is held in.
            _virginPsc = DoublePsc(virginPsc);
            _callaniaPsc = DoublePsc(callaniaPsc);
            _plantPsc = DoublePsc(plantPsc);
            _isBlankCard = isBlankCard;
        }

        public ZenderixCardMadManager(byte[] psc)
            : this(psc, false)
        {
        }

        /// <summary>
        /// Builds the table's card manager with a PSC already determined
        /// </summary>
        public ZenderixCardMadManager(byte[] psc, bool isBlankCard)
        {
            // Doubling here means a three-byte PSC is held and sent as six bytes.
            _psc = DoublePsc(psc);
            _isBlankCard = isBlankCard;

        }

        public void SetCardIOParameters(int protocol, IntPtr cardHandle)
        {
            _protocol = protocol;
            _cardHandle = cardHandle;
        }

        private void CheckCardIOParameters()
        {
            if (_protocol < 0
                ||
                _cardHandle == IntPtr.Zero)
            {
                throw new MadCardException("Card handle and/or protocol not correctly set");
            }
        }



        /// <summary>
        /// On a fresh MadInfo every directory entry is zero, so the scan picks sectors 1 to 5.
        /// PrepareForWriting then tags those sectors and sets the CRC, and the directory is written
        /// to the card.
        /// </summary>
        public void CreateMadInfo()
        {
            _madInfo = new MadInfo();
            if (!_madInfo.FindAvailableSectorIndexes())
            {
                throw new MadCardException("Cannot create MAD. Not enough sectors available");
            }
            _madInfo.PrepareForWriting();

            WriteMadInfo();
        }

        /// <summary>
        /// The directory in sector 0 is written with the factory key, so this works only while
        /// sector 0 still accepts that key. The finally block restores Psc as the loaded key even
        /// when a write fails. It throws if Psc is unset.
        /// </summary>
        private void WriteMadInfo()
        {
            CheckCardIOParameters();

            try
            {
                LoadKey(FactoryPsc);

                InternalAuthenticate(0, 0);

                WriteBlock(0, 1, _madInfo.DirectoryBlock1);
                WriteBlock(0, 2, _madInfo.DirectoryBlock2);
            }
            finally
            {
                LoadKey(Psc);
            }
        }



        /// <summary>
        /// Returns null rather than throwing when the directory fails its CRC or lists neither five
        /// tagged nor five free sectors, because the MadInfo constructor's MadCardException is
        /// swallowed. Reader or authentication failures still throw. The loaded key is reset to Psc
        /// on every exit.
        /// </summary>
        public MadInfo ReadMadInfo()
        {
            CheckCardIOParameters();

            try
            {
                LoadKey(FactoryPsc);

                InternalAuthenticate(0, 0);

                byte[] block1 = ReadBlock(0, 1);
                if (block1 == null)
                {
                    return null;
                }
                byte[] block2 = ReadBlock(0, 2);
                if (block2 == null)
                {
                    return null;
                }

                byte[] trailerBlock = new byte[MadInfo.BlockLength];
                MadInfo madInfo = null;
                try
                {
                    madInfo = new MadInfo(block1, block2, trailerBlock);
                }
                catch (MadCardException)
                {
                }

                return madInfo;
            }
            finally
            {
                LoadKey(Psc);
            }
        }

        /// <summary>
        /// Also caches the directory in _madInfo for later ReadCard and WriteCard calls. The card
        /// qualifies when its directory has content past the CRC byte, passes the CRC, and lists
        /// either five tagged or five free sectors.
        /// </summary>
        public bool IsMadCard()
        {
            CheckCardIOParameters();

            _madInfo = ReadMadInfo();

            return _madInfo != null
                &&
                _madInfo.IsMadValid()
                &&
                (_madInfo.CallaniaSectorsAvailable || _madInfo.SectorsAvailable);
        }



        /// <summary>
        /// A three-byte PSC becomes six by repetition, e.g. {0x12,0x34,0x56} becomes
        /// {0x12,0x34,0x56,0x12,0x34,0x56}. Any other length is returned as the same array
        /// instance.
        /// </summary>
        private byte[] DoublePsc(byte[] psc)
        {
            byte[] doublePsc = null;
            if (psc.Length == 3)
            {
                doublePsc = new byte[6];
                Array.Copy(psc, doublePsc, 3);
                Array.Copy(psc, 0, doublePsc, 3, 3);
            }
            else
            {
                doublePsc = psc;
            }
            return doublePsc;
        }

        /// <summary>
        /// Leaves the tested key loaded in the reader whatever the outcome. Only a failed
        /// authentication yields false; a failure while loading the key is outside the try and
        /// propagates.
        /// </summary>
        public bool CheckPsc(byte[] psc)
        {
            psc = DoublePsc(psc);
            LoadKey(psc);

            try
            {
                InternalAuthenticate();
                return true;
            }
            catch (MadCardException)
            {
                return false;
            }
        }

        public bool IsPlantPsc()
        {
            return ZenderixCardManager.ComparePsc(Psc, _plantPsc);
        }

        public bool IsCallaniaPsc()
        {
            return ZenderixCardManager.ComparePsc(Psc, _callaniaPsc);
        }

        public bool IsFactoryPsc()
        {
            return ZenderixCardManager.ComparePsc(Psc, FactoryPsc);
        }

        public bool IsVirginPsc()
        {
            return ZenderixCardManager.ComparePsc(Psc, _virginPsc);
        }

        /// <summary>
        /// The result is always 240 bytes: 5 sectors × 3 data blocks × 16 bytes. Any path that
        /// reads nothing returns it all zeros, with isPscValidated false only when Psc fails to
        /// authenticate.
        /// </summary>
        public byte[] ReadCard(out bool isPscValidated)
        {
            isPscValidated = true;

            byte[] cardContent = new byte[MadInfo.NumberOfSectors * MadInfo.BlockLength * 3];

            try
            {
                LoadKey(Psc);
                InternalAuthenticate();
            }
            catch (MadCardException)
            {
                isPscValidated = false;
                return cardContent;
            }

            CheckCardIOParameters();

            // A blank card gets a fresh MadInfo whose DataSectorIndexes are all -1.
            // CallaniaSectorsAvailable is then false, so the zero buffer is returned without
            // reading sectors.
            if (_madInfo == null)
            {
                if (_isBlankCard)
                    _madInfo = new MadInfo();
                else
                    _madInfo = ReadMadInfo();
            }
            if (_madInfo == null
                ||
                !_madInfo.CallaniaSectorsAvailable)
            {
                return cardContent;
            }

            // The buffer is returned either way, so blocks already copied before an early stop are
            // kept.
            if (ReadSectors(cardContent))
            {
                return cardContent;
            }

            return cardContent;
        }

        /// <summary>
        /// Each of the five tagged sectors is authenticated through its block 0, then its blocks
        /// 0–2 are read; the trailer block 3 is skipped. k advances 16 per block, so 15 blocks fill
        /// exactly the 240-byte buffer. Sector 3, for example, gives blocks 12, 13 and 14.
        /// </summary>
        private bool ReadSectors(byte[] cardContent)
        {
            int[] sectorIndexes = _madInfo.DataSectorIndexes;

            int k = 0;
            LoadKey(Psc);
            InternalAuthenticate();
            foreach (int i in sectorIndexes)
            {
                InternalAuthenticate(i, 0);
                for (int j = 0; j < 3; j++)
                {
                    byte[] blockContent = ReadBlock(i, j);
                    if (blockContent == null)
                    {
                        return false;
                    }
                    Array.Copy(blockContent, 0, cardContent, k, blockContent.Length);
                    k += blockContent.Length;
                }
            }

            return true;
        }

        /// <summary>
        /// Order matters. The directory is validated and, if the sectors are not tagged yet,
        /// prepared in memory first. The data sectors are written next. The directory is written
        /// last, so sectors are tagged on the card only after the data writes succeed.
        /// </summary>
        public void WriteCard(byte[] content)
        {
            CheckCardIOParameters();

            if (!_isBlankCard)
                _madInfo = ReadMadInfo();

            CheckMadInfo();

            WriteSectors(content);

            WriteMadInfo();
        }

        /// <summary>
        /// Content is zero-padded to 240 bytes, so shorter input clears the rest of the area;
        /// longer input makes CopyTo throw. The sectors come from AvailableDataSectorIndexes, which
        /// equal the tagged sectors after PrepareForWriting or after reading a tagged directory.
        /// </summary>
        private void WriteSectors(byte[] content)
        {
            if (_madInfo == null)
            {
                _madInfo = new MadInfo();
            }

            byte[] contentToWrite = new byte[MadInfo.NumberOfSectors * MadInfo.BlockLength * 3];
            content.CopyTo(contentToWrite, 0);

            int[] sectorIndexes = _madInfo.AvailableDataSectorIndexes;

            int k = 0;
            LoadKey(Psc);
            InternalAuthenticate();
            for (int i = 0; i < sectorIndexes.Length; i++)
            {
                InternalAuthenticate(sectorIndexes[i], 0);
                for (int j = 0; j < 3; j++)
                {
                    byte[] block = new byte[MadInfo.BlockLength];
                    Array.Copy(contentToWrite, k, block, 0, block.Length);
                    k += block.Length;
                    WriteBlock(sectorIndexes[i], j, block);
                }
            }
        }

        public void EraseCard()
        {
        }

        #region Card IO

        /// <summary>
        /// 0x90 0x00 is Ok. The listed 0x62 pairs and any 0x63 pair are Warning. Everything else is
        /// Error with a message; an unlisted pair such as 0x62 0x85 falls through to "Unknown
        /// error".
        /// </summary>
        private Status CheckStatusBytes(byte[] statusBytes, out string errorMessage)
        {
            errorMessage = string.Empty;

            if (statusBytes[0] == 0x90
                &&
                statusBytes[1] == 0x00)
            {
                return Status.Ok;
            }
            else
            {
                if (statusBytes[0] == 0x62
                    &&
                    statusBytes[1] == 0x00)
                {
                    errorMessage = "Warning - no information provided";
                }
                else if (statusBytes[0] == 0x62
                         &&
                         statusBytes[1] == 0x81)
                {
                    errorMessage = "Warning - part of returned data may be corrupt";
                }
                else if (statusBytes[0] == 0x62
                         &&
                         statusBytes[1] == 0x82)
                {
                    errorMessage = "Warning - end of file/record reached (bad cmd)";
                }
                else if (statusBytes[0] == 0x62
                         &&
                         statusBytes[1] == 0x83)
                {
                    errorMessage = "Warning - selected file invalidated";
                }
                else if (statusBytes[0] == 0x62
                         &&
                         statusBytes[1] == 0x84)
                {
                    errorMessage = "Warning - bad file control information format";
                }
                else if (statusBytes[0] == 0x63
                         &&
                         statusBytes[1] == 0x00)
                {
                    errorMessage = "Warning - no information provided";
                }
                else if (statusBytes[0] == 0x63
                         &&
                         statusBytes[1] == 0x81)
                {
                    errorMessage = "Warning - file filled up with last write";
                }
                else if (statusBytes[0] == 0x63)
                {
                    errorMessage = "Warning - no information provided";
                }

                // A non-empty message at this point can only come from the warning branches above.
                if (errorMessage != string.Empty)
                {
                    return Status.Warning;
                }


                if (statusBytes[0] == 0x64)
                {
                    errorMessage = "Error - no information provided";
                }
                else if (statusBytes[0] == 0x65
                         &&
                         statusBytes[1] == 0x00)
                {
                    errorMessage = "Error - no information provided";
                }
                else if (statusBytes[0] == 0x65
                         &&
                         statusBytes[1] == 0x81)
                {
                    errorMessage = "Error - memory failure";
                }
                else if (statusBytes[0] == 0x66)
                {
                    errorMessage = "Security Error";
                }
                else if (statusBytes[0] == 0x67
                         &&
                         statusBytes[1] == 0x00)
                {
                    errorMessage = "Check Error - wrong length";
                }
                else if (statusBytes[0] == 0x68
                         &&
                         statusBytes[1] == 0x00)
                {
                    errorMessage = "Check Error - no information provided";
                }
                else if (statusBytes[0] == 0x68
                         &&
                         statusBytes[1] == 0x81)
                {
                    errorMessage = "Check Error - logical channel not supported";
                }
                else if (statusBytes[0] == 0x68
                         &&
                         statusBytes[1] == 0x82)
                {
                    errorMessage = "Check Error - secure messaging not supported";
                }
                else if (statusBytes[0] == 0x68)
                {
                    errorMessage = "Check Error - CLA function not supported";
                }
                else if (statusBytes[0] == 0x69
                         &&
                         statusBytes[1] == 0x00)
                {
                    errorMessage = "Check Error - no information provided";
                }
                else if (statusBytes[0] == 0x69
                         &&
                         statusBytes[1] == 0x81)
                {
                    errorMessage = "Check Error - command incompatible with file structure";
                }
                else if (statusBytes[0] == 0x69
                         &&
                         statusBytes[1] == 0x82)
                {
                    errorMessage = "Check Error - security status not satisfied";
                }
                else if (statusBytes[0] == 0x69
                         &&
                         statusBytes[1] == 0x83)
                {
                    errorMessage = "Check Error - authentication method blocked";
                }
                else if (statusBytes[0] == 0x69
                         &&
                         statusBytes[1] == 0x84)
                {
                    errorMessage = "Check Error - referenced data invalidated";
                }
                else if (statusBytes[0] == 0x69
                         &&
                         statusBytes[1] == 0x85)
                {
                    errorMessage = "Check Error - conditions of use not satisfied";
                }
                else if (statusBytes[0] == 0x69
                         &&
                         statusBytes[1] == 0x86)
                {
                    errorMessage = "Check Error - command not allowed (no current EF)";
                }
                else if (statusBytes[0] == 0x69
                         &&
                         statusBytes[1] == 0x87)
                {
                    errorMessage = "Check Error - expected SM data objects missing";
                }
                else if (statusBytes[0] == 0x69
                         &&
                         statusBytes[1] == 0x88)
                {
                    errorMessage = "heck Error - SM data objects incorrect";
                }
                else if (statusBytes[0] == 0x69)
                {
                    errorMessage = "Check Error - command not allowed";
                }
                else if (statusBytes[0] == 0x6A
                         &&
                         statusBytes[1] == 0x00)
                {
                    errorMessage = "Check Error - no information provided";
                }
                else if (statusBytes[0] == 0x6A
                         &&
                         statusBytes[1] == 0x80)
                {
                    errorMessage = "Check Error - incorrect parameters in data field";
                }
                else if (statusBytes[0] == 0x6A
                         &&
                         statusBytes[1] == 0x81)
                {
                    errorMessage = "Check Error - function not supported";
                }
                else if (statusBytes[0] == 0x6A
                         &&
                         statusBytes[1] == 0x82)
                {
                    errorMessage = "Check Error - file not found";
                }
                else if (statusBytes[0] == 0x6A
                         &&
                         statusBytes[1] == 0x83)
                {
                    errorMessage = "Check Error - record not found";
                }
                else if (statusBytes[0] == 0x6A
                         &&
                         statusBytes[1] == 0x84)
                {
                    errorMessage = "Check Error - not enough memory space in the file";
                }
                else if (statusBytes[0] == 0x6A
                         &&
                         statusBytes[1] == 0x85)
                {
                    errorMessage = "Check Error - Lc inconsistant with TLV structure";
                }
                else if (statusBytes[0] == 0x6A
                         &&
                         statusBytes[1] == 0x86)
                {
                    errorMessage = "Check Error - inconsistant parameters P1-P2";
                }
                else if (statusBytes[0] == 0x6A
                         &&
                         statusBytes[1] == 0x87)
                {
                    errorMessage = "Check Error - Lc inconsistant with P1-P2";
                }
                else if (statusBytes[0] == 0x6A
                         &&
                         statusBytes[1] == 0x88)
                {
                    errorMessage = "Check Error - referenced data not found";
                }
                else if (statusBytes[0] == 0x6B
                         &&
                         statusBytes[1] == 0x00)
                {
                    errorMessage = "Check Error - wrong parameters";
                }
                else if (statusBytes[0] == 0x6C)
                {
                    // For this reply the second status byte carries the length the card expects,
                    // and it is reported in the message.
                    errorMessage =
                        string.Format("Check Error - wrong length - {0} is the correct length", statusBytes[1]);
                }
                else if (statusBytes[0] == 0x6D
                         &&
                         statusBytes[1] == 0x00)
                {
                    errorMessage = "Check Error - instruction code not supported or invalid";
                }
                else if (statusBytes[0] == 0x6E
                         &&
                         statusBytes[1] == 0x00)
                {
                    errorMessage = "Check Error - Class not supported";
                }
                else if (statusBytes[0] == 0x6F
                         &&
                         statusBytes[1] == 0x00)
                {
                    errorMessage = "Check Error - no precise diagnosis";
                }
                else
                {
                    errorMessage = "Unknown error";
                }

                return Status.Error;
            }
        }


        /// <summary>
        /// The receive buffer holds 24 bytes, enough for 16 data bytes plus the 2 status bytes. The
        /// returned length is the count the reader actually wrote, and callers take the last two
        /// bytes within it as the status. A non-success SCardTransmit code throws before any status
        /// is inspected.
        /// </summary>
        private int SendCommand(byte[] sendBuffer, out byte[] receiveBuffer)
        {

            SmartCardStuff.SCARD_IO_REQUEST IOStruct;
            IOStruct = new SmartCardStuff.SCARD_IO_REQUEST();
            IOStruct.dwProtocol = _protocol;
            IOStruct.cbPciLength = Marshal.SizeOf(typeof(SmartCardStuff.SCARD_IO_REQUEST));

            byte[] bufReceive = new byte[24];
            int bufReceiveLength = bufReceive.Length;

            int retCode = SmartCardStuff.SCardTransmit(
                 _cardHandle,
                 ref IOStruct,
                  sendBuffer,
                  sendBuffer.Length,
                 ref IOStruct,
                 ref bufReceive[0],
                 ref bufReceiveLength);

            if (retCode != SmartCardStuff.SCARD_S_SUCCESS)
            {
                throw new MadCardException(
                    String.Format(CultureInfo.InvariantCulture, "SCardTransmit(FFB0) call has failed with error code {0}: {1}",
                                  retCode, SmartCardStuff.GetSCardErrMsg(retCode)));
            }

            receiveBuffer = bufReceive;
            return bufReceiveLength;
        }




        /// <summary>
        /// Sends a fixed authentication command with no block argument, using the key last passed
        /// to LoadKey. Callers run it right after LoadKey to test that key, and CheckPsc maps its
        /// exception to false.
        /// </summary>
        public void InternalAuthenticate()
        {
            byte[] sendbuff = new byte[6] { 0xFF, 0x88, 0x00, 0x06, 0x60, 0x00 };
            byte[] receivebuff;
            int r_len = SendCommand(sendbuff, out receivebuff);
            byte[] statusBytes = new byte[2] { receivebuff[r_len - 2], receivebuff[r_len - 1] };
            string errorMessage;
            if (CheckStatusBytes(statusBytes, out errorMessage) == Status.Error)
            {
                throw new MadCardException("Internal authentication failed: " + errorMessage);
            }
        }

        protected void InternalAuthenticate(int sectorIndex, int sectorBlockIndex)
        {
            // Card blocks are numbered four per sector, e.g. sector 5 block 3 is block 23.
            int block = sectorIndex * 4 + sectorBlockIndex;
            byte[] sendbuff = new byte[10] { 0xFF, 0x86, 0x00, 0x00, 0x05, 0x01, 0x00, (byte)block, 0x60, 0x00 };
            byte[] receivebuff;
            int r_len = SendCommand(sendbuff, out receivebuff);
            byte[] statusBytes = new byte[2] { receivebuff[r_len - 2], receivebuff[r_len - 1] };
            string errorMessage;
            if (CheckStatusBytes(statusBytes, out errorMessage) == Status.Error)
            {
                throw new MadCardException(string.Format("Internal authentication of block {0} of sector {1} failed: {2}",
                   sectorBlockIndex, sectorIndex, errorMessage));
            }
        }

        /// <summary>
        /// The key bytes follow a five-byte header whose last byte gives their count, so a doubled
        /// six-byte PSC produces an 11-byte command.
        /// </summary>
        private void LoadKey(byte[] psc)
        {
            byte[] sendbuff = new byte[5 + psc.Length];
            sendbuff[0] = 0xFF;
            sendbuff[1] = 0x82;
            sendbuff[2] = 0x00;
            sendbuff[3] = 0x60;
            sendbuff[4] = (byte)psc.Length;
            Array.Copy(psc, 0, sendbuff, 5, psc.Length);
            byte[] receivebuff;
            int r_len = SendCommand(sendbuff, out receivebuff);
            byte[] statusBytes = new byte[2] { receivebuff[r_len - 2], receivebuff[r_len - 1] };
            string errorMessage;
            if (CheckStatusBytes(statusBytes, out errorMessage) == Status.Error)
            {
                throw new MadCardException("PSC loading failed: " + errorMessage);
            }
        }

        protected byte[] ReadBlock(int sectorIndex, int sectorBlockIndex)
        {
            int block = sectorIndex * 4 + sectorBlockIndex;
            byte[] sendbuff = new byte[5] { 0xFF, 0xB0, 0x00, (byte)block, 0x00 };
            byte[] receivebuff;
            int r_len = SendCommand(sendbuff, out receivebuff);
            byte[] statusBytes = new byte[2] { receivebuff[r_len - 2], receivebuff[r_len - 1] };
            string errorMessage;
            if (CheckStatusBytes(statusBytes, out errorMessage) == Status.Error)
            {
                throw new MadCardException(string.Format("Block {0} of sector {1} reading failed: {2}",
                    sectorBlockIndex, sectorIndex, errorMessage));
            }
            // Trim to len = 0x10 (16)
            r_len -= 2;
            // The block data is whatever precedes the two status bytes; with an 18-byte reply that
            // is 16 bytes.
            byte[] blockData = new byte[r_len];
            Array.Copy(receivebuff, blockData, r_len);
            return blockData;
        }

        /// <summary>
        /// Always sends exactly 16 bytes taken from the start of data, so data shorter than 16
        /// bytes makes Array.Copy throw.
        /// </summary>
        protected void WriteBlock(int sectorIndex, int sectorBlockIndex, byte[] data)
        {
            int block = sectorIndex * 4 + sectorBlockIndex;
            byte[] sendbuff = new byte[21];
            sendbuff[0] = 0xFF;
            sendbuff[1] = 0xD6;
            sendbuff[2] = 0x00;
            sendbuff[3] = (byte)block;
            sendbuff[4] = 0x10;
            Array.Copy(data, 0, sendbuff, 5, 16);
            byte[] receivebuff;
            int r_len = SendCommand(sendbuff, out receivebuff);
            byte[] statusBytes = new byte[2] { receivebuff[r_len - 2], receivebuff[r_len - 1] };
            string errorMessage;
            if (CheckStatusBytes(statusBytes, out errorMessage) == Status.Error)
            {
                throw new MadCardException(string.Format("Block {0} of sector {1} writing failed: {2}",
                    sectorBlockIndex, sectorIndex, errorMessage));
            }
        }

        #endregion



        /// <summary>
        /// Requires _madInfo to be loaded, because the trailer of each tagged sector is rewritten
        /// with the new key. Sectors are written one after another, so an exception partway leaves
        /// earlier sectors on the new key while Psc still holds the old one.
        /// </summary>
        public void ChangePsc(byte[] newPsc)
        {
            LoadKey(Psc);
            InternalAuthenticate();

            byte[] trailerBlock = new byte[MadInfo.BlockLength];

            // A three-byte PSC is written twice to fill key bytes 0–5; otherwise the first six
            // bytes are used. Input is expected to be 3 or 6 bytes long.
            if (newPsc.Length == 3)
            { //RFID card
                Array.Copy(newPsc, 0, trailerBlock, 0, 3);
                Array.Copy(newPsc, 0, trailerBlock, 3, 3);
            }
            else
            { //chip card
                Array.Copy(newPsc, 0, trailerBlock, 0, 6);
            }

            // Bytes 6–9 are fixed values written unchanged into every trailer.
            trailerBlock[6] = 0xFF;
            trailerBlock[7] = 0x07;
            trailerBlock[8] = 0x80;
            trailerBlock[9] = 0xFF;

            // Each PSC byte is stored inverted from byte 10 on, e.g. 0x12 becomes 0xED. A
            // three-byte PSC fills bytes 10–12 and leaves 13–15 zero.
            for (int i = 0; i < newPsc.Length; i++)
            {
                trailerBlock[10 + i] = (byte)(0xFF - newPsc[i]);
            }

            int[] sectorIndexes = _madInfo.DataSectorIndexes;

            for (int i = 0; i < sectorIndexes.Length; i++)
            {
                InternalAuthenticate(sectorIndexes[i], 3);
                WriteBlock(sectorIndexes[i], 3, trailerBlock);
            }

            // The doubled new PSC becomes Psc and is loaded and authenticated, so later calls run
            // under the new key.
            Psc = DoublePsc(newPsc);
            LoadKey(Psc);
            InternalAuthenticate();
        }

        /// <summary>
        /// Throws for a missing directory, a bad CRC, or fewer than five usable sectors. When the
        /// sectors are not yet tagged it tags them and refreshes the CRC in memory; WriteMadInfo
        /// writes that to the card afterwards.
        /// </summary>
        private void CheckMadInfo()
        {
            if (_madInfo == null)
            {
                throw new MadCardException("MAD read error");
            }

            if (!_madInfo.VerifyCrc())
            {
                throw new MadCardException("MAD CRC not valid");
            }

            if (!_madInfo.SectorsAvailable)
            {
                throw new MadCardException("Not enough sectors available");
            }

            if (!_madInfo.CallaniaSectorsAvailable)
            {
                _madInfo.PrepareForWriting();
            }
        }

        /// <summary>
        /// The 80-byte zero array is padded to 240 bytes by WriteSectors, so all 15 data blocks are
        /// zeroed.
        /// </summary>
        private void CleanCard()
        {
            WriteCard(new byte[MadInfo.NumberOfSectors * MadInfo.BlockLength]);
        }

        /// <summary>
        /// The key changes only when the requested PSC differs from the current one, so repeating
        /// the call with the same PSC leaves every trailer untouched.
        /// </summary>
        public void WriteVirginCard(byte[] newPsc)
        {
            CleanCard();
            if (!ZenderixCardManager.ComparePsc(Psc, newPsc))
            {
                ChangePsc(newPsc);

            }
        }


        /// <summary>
        /// The content is written under the current key before the sector keys are switched to
        /// newPsc.
        /// </summary>
        public void WriteCard(byte[] content, byte[] newPsc)
        {
            WriteCard(content);
            if (!ZenderixCardManager.ComparePsc(Psc, newPsc))
            {
                ChangePsc(newPsc);
            }
        }

        /// <summary>
        /// Creates a virgin card form a factory card
        /// </summary>
        public void MakeVirginCardFromBlankCard(byte[] newPsc)
        {
            // Marking the card blank makes WriteCard keep this in-memory directory rather than
            // read one. PrepareForWriting tags sectors 1–5 and sets the CRC, so CheckMadInfo
            // passes and the directory is written with the factory key.
            _isBlankCard = true;
            _madInfo = new MadInfo();
            _madInfo.PrepareForWriting();
            CleanCard();
            if (!ZenderixCardManager.ComparePsc(Psc, newPsc))
            {
                ChangePsc(newPsc);
            }
        }

        /// <summary>
        /// In-memory copy of the two directory blocks, plus two five-entry arrays of sector
        /// numbers. DataSectorIndexes holds sectors tagged for this application.
        /// AvailableDataSectorIndexes holds sectors that can be written. A value below 1 in either
        /// array means no sector.
        /// </summary>
        public class MadInfo
        {
            private const byte _foodFunctionClusterCode = 0x60;
            private const byte _applicationIdentifier = 0x01;

            public enum MadInfoValue
            {
                Available, Used, Callania
            }





            public byte[] TrailerBlock;

            public bool MadAvailable;
            public int[] DataSectorIndexes;
            public int[] AvailableDataSectorIndexes;

            public byte[] DirectoryBlock1;
            public byte[] DirectoryBlock2;

            /// <summary>
            /// True only when all five writable sector numbers are at least 1.
            /// </summary>
            public bool SectorsAvailable
            {
                get
                {
                    for (int i = 0; i < _numberOfSectors; i++)
                    {
                        if (AvailableDataSectorIndexes[i] < 1)
                        {
                            return false;
                        }
                    }
                    return true;
                }
            }
            /// <summary>
            /// True only when all five tagged sector numbers are at least 1. A fresh instance holds
            /// -1 in each slot, so it is false until PrepareForWriting runs.
            /// </summary>
            public bool CallaniaSectorsAvailable
            {
                get
                {
                    for (int i = 0; i < _numberOfSectors; i++)
                    {
                        if (DataSectorIndexes[i] < 1)
                        {
                            return false;
                        }
                    }
                    return true;
                }
            }

            /// <summary>
            /// Decodes as ASCII, where bytes above 0x7F become '?'. A non-empty block shorter than
            /// 16 bytes makes Substring throw.
            /// </summary>
            private string BlockToString(byte[] block)
            {
                if (block == null
                    ||
                    block.Length == 0)
                {
                    return string.Empty;
                }

                return System.Text.Encoding.ASCII.GetString(block).Substring(0, 16).Trim();
            }

            public string DirectoryBlock1AsString
            {
                get
                {
                    return BlockToString(DirectoryBlock1);
                }
            }

            public string DirectoryBlock2AsString
            {
                get
                {
                    return BlockToString(DirectoryBlock2);
                }
            }

            public string TrailerBlockAsString
            {
                get
                {
                    return BlockToString(TrailerBlock);
                }
            }

            public bool IsWritable
            {
                get
                {
                    foreach (int sectorIndex in AvailableDataSectorIndexes)
                    {
                        if (sectorIndex <= 0)
                        {
                            return false;
                        }
                    }
                    return true;
                }
            }

            /// <summary>
            /// Five sectors and 16-byte blocks fix the 240-byte area size used by ReadCard,
            /// WriteSectors and CleanCard.
            /// </summary>
            private static int _numberOfSectors = 5;
            public static int NumberOfSectors
            {
                get
                {
                    return _numberOfSectors;
                }
            }

            private static int _blockLength = 16;
            public static int BlockLength
            {
                get
                {
                    return _blockLength;
                }
            }



            /// <summary>
            /// Defaults to writable sectors 1–5, no tagged sectors and all-zero blocks. The
            /// directory CRC is not valid until SetCrc runs.
            /// </summary>
            public MadInfo()
            {
                MadAvailable = true;
                DataSectorIndexes = new int[_numberOfSectors];
                AvailableDataSectorIndexes = new int[_numberOfSectors];
                for (int i = 0; i < _numberOfSectors; i++)
                {
                    DataSectorIndexes[i] = -1;
                    AvailableDataSectorIndexes[i] = i + 1;
                }
                TrailerBlock = new byte[_blockLength];
                DirectoryBlock1 = new byte[_blockLength];
                DirectoryBlock2 = new byte[_blockLength];
            }

            /// <summary>
            /// The block arrays are kept by reference, not copied. The CRC is checked first. The
            /// tagged sectors are preferred; if fewer than five are tagged, five free entries are
            /// tried, and otherwise the constructor throws.
            /// </summary>
            public MadInfo(byte[] block1, byte[] block2, byte[] trailerBlock)
            {
                DirectoryBlock1 = block1;
                DirectoryBlock2 = block2;

                AvailableDataSectorIndexes = new int[_numberOfSectors];
                DataSectorIndexes = new int[_numberOfSectors];

                if (VerifyCrc())
                {
                    if (!FindCallaniaSectorIndexes()
                        &&
                        !FindAvailableSectorIndexes())
                    {
                        throw new MadCardException("Not enough sectors available");
                    }
                }
                else
                {
                    throw new MadCardException("MAD CRC error");
                }
            }

            /// <summary>
            /// When the sectors are already tagged nothing changes. Otherwise the five writable
            /// sectors become the tagged ones, their directory entries are set, and the CRC is
            /// recomputed.
            /// </summary>
            public void PrepareForWriting()
            {
                if (!SectorsAvailable)
                {
                    throw new MadCardException("No sectors available for writing");
                }

                if (!CallaniaSectorsAvailable)
                {
                    for (int i = 0; i < _numberOfSectors; i++)
                    {
                        DataSectorIndexes[i] = AvailableDataSectorIndexes[i];
                    }

                    SetCallaniaMadInfo();

                    SetCrc();
                }
            }

            /// <summary>
            /// On success the tagged sectors are also copied into AvailableDataSectorIndexes, so
            /// later writes target the same sectors the data was read from.
            /// </summary>
            private bool FindCallaniaSectorIndexes()
            {
                bool result = FindMadSectorIndexes(ref DataSectorIndexes, MadInfoValue.Callania);
                if (result)
                {
                    for (int i = 0; i < _numberOfSectors; i++)
                    {
                        AvailableDataSectorIndexes[i] = DataSectorIndexes[i];
                    }
                }
                return result;
            }

            public bool FindAvailableSectorIndexes()
            {
                return FindMadSectorIndexes(ref AvailableDataSectorIndexes, MadInfoValue.Available);
            }

            /// <summary>
            /// Entries are two bytes each. Block 1 bytes 2–15 describe sectors 1–7, because bytes
            /// 0–1 hold the CRC slot. Block 2 bytes 0–15 describe sectors 8–15. The scan stops at
            /// five matches. Example: if sectors 1 and 2 are used and the rest are free, the result
            /// is 3–7. Matches found before a shortfall stay written in the array.
            /// </summary>
            private bool FindMadSectorIndexes(ref int[] sectorIndexes, MadInfoValue matchingValue)
            {
                int j = 0;

                byte[] madSectorEntry = new byte[2];

                int i = 2;
                for (int sectorId = 1; i < 0x10; i += 2)
                {
                    madSectorEntry[0] = DirectoryBlock1[i];
                    madSectorEntry[1] = DirectoryBlock1[i + 1];
                    if (CheckMadSectorEntry(madSectorEntry) == matchingValue)
                    {
                        sectorIndexes[j++] = sectorId;
                    }
                    if (j == _numberOfSectors)
                    {
                        break;
                    }
                    sectorId += 1;
                }

                if (j < _numberOfSectors)
                {
                    i = 0;
                    for (int sectorId = 8; i < 0x10; i += 2)
                    {
                        madSectorEntry[0] = DirectoryBlock2[i];
                        madSectorEntry[1] = DirectoryBlock2[i + 1];
                        if (CheckMadSectorEntry(madSectorEntry) == matchingValue)
                        {
                            sectorIndexes[j++] = sectorId;
                        }
                        if (j == _numberOfSectors)
                        {
                            break;
                        }
                        sectorId += 1;
                    }
                }

                return j == _numberOfSectors;
            }

            /// <summary>
            /// Starts block 1 at index 1 so the CRC byte alone does not count as content.
            /// </summary>
            private bool AreDirectoryBlocksNonEmpty()
            {
                for (int i = 1; i < DirectoryBlock1.Length; i++)
                {
                    if (DirectoryBlock1[i] != 0)
                    {
                        return true;
                    }
                }

                for (int i = 0; i < DirectoryBlock2.Length; i++)
                {
                    if (DirectoryBlock2[i] != 0)
                    {
                        return true;
                    }
                }
                return false;
            }

            public bool IsMadValid()
            {
                return AreDirectoryBlocksNonEmpty()
                       &&
                       VerifyCrc();
            }

            /// <summary>
            /// Entry 00 00 is free. The application identifier followed by the cluster code marks
            /// this application's sector. Any other pair is treated as used by something else.
            /// </summary>
            private MadInfoValue CheckMadSectorEntry(byte[] madSectorEntry)
            {
                if (madSectorEntry[0] == 0 && madSectorEntry[1] == 0)
                {
                    return MadInfoValue.Available;
                }
                else if (madSectorEntry[0] == _applicationIdentifier && madSectorEntry[1] == _foodFunctionClusterCode)
                {
                    return MadInfoValue.Callania;
                }
                else
                {
                    return MadInfoValue.Used;
                }
            }

            /// <summary>
            /// Runs only when all five tagged sector numbers are valid.
            /// </summary>
            public void SetCallaniaMadInfo()
            {
                if (CallaniaSectorsAvailable)
                {
                    foreach (int sectorIndex in DataSectorIndexes)
                    {
                        SetCallaniaMadInfo(sectorIndex);
                    }
                }
            }

            /// <summary>
            /// Sector 3 sets bytes 6–7 of block 1; sector 9 sets bytes 2–3 of block 2. Sector 0
            /// would overwrite the CRC byte, and sector 16 or higher runs past block 2, so callers
            /// pass 1–15.
            /// </summary>
            public void SetCallaniaMadInfo(int sectorIndex)
            {
                byte[] dataBlock = null;
                int k = 0;
                if (sectorIndex < 8)
                {
                    dataBlock = DirectoryBlock1;
                    k = sectorIndex * 2;
                }
                else
                {
                    dataBlock = DirectoryBlock2;
                    k = (sectorIndex - 8) * 2;
                }
                int l = k + 1;
                dataBlock[k] = _applicationIdentifier;
                dataBlock[l] = _foodFunctionClusterCode;
            }

            /// <summary>
            /// The CRC covers 31 bytes, block 1 bytes 1–15 followed by all of block 2, and is
            /// stored in block 1 byte 0. It must be recomputed after any entry changes.
            /// </summary>
            public void SetCrc()
            {
                byte[] body = new byte[2 * _blockLength - 1];
                System.Array.Copy(DirectoryBlock1, 1, body, 0, _blockLength - 1);
                System.Array.Copy(DirectoryBlock2, 0, body, _blockLength - 1, _blockLength);

                DirectoryBlock1[0] = ComputeCrc(body);
            }

            public bool VerifyCrc()
            {
                byte[] body = new byte[2 * _blockLength - 1];
                System.Array.Copy(DirectoryBlock1, 1, body, 0, _blockLength - 1);
                System.Array.Copy(DirectoryBlock2, 0, body, _blockLength - 1, _blockLength);

                return DirectoryBlock1[0] == ComputeCrc(body);
            }

            /// <summary>
            /// CRC-8 with polynomial 0x1D and initial value 0xC7, processed most significant bit
            /// first, with no final XOR. Bits shifted above bit 7 in the int never move back down,
            /// so the final byte cast gives the correct 8-bit value.
            /// </summary>
            private byte ComputeCrc(byte[] body)
            {
                int crc = 0xC7;
                for (int i = 0; i < body.Length; i++)
                {
                    crc ^= body[i];
                    for (int bit = 0; bit < 8; bit++)
                    {
                        if ((crc & 0x80) != 0)
                        {
                            crc = ((crc << 1) ^ 0x1D);
                        }
                        else
                        {
                            crc <<= 1;
                        }
                    }
                }
                return (byte)crc;
            }

            /// <summary>
            /// Reads position 9 of the in-memory TrailerBlock, the same position ChangePsc fills
            /// with a fixed byte in every trailer it writes.
            /// </summary>
            private byte GetGeneralPurposeByte()
            {
                return TrailerBlock[9];
            }

            private void SetGeneralPurposeByte(byte value)
            {
                TrailerBlock[9] = value;
            }

            private byte GetGeneralPurposeByteForBlankCards()
            {
                return 0xC1;
            }
        }
    }
}
