// Stand-in for the OPOS fiscal printer control (Interop.OposFiscalPrinter_1_11_Lib), which
// cannot be had. It is a virtual fiscal printer: Open/ClaimDevice/DeviceEnabled follow the OPOS
// order, and every receipt line, total, report and DirectIO command is written to its journal
// (Journal, and the text file named by the OPOS_JOURNAL environment variable when set).
// Calls return 0 (OPOS_SUCCESS) or an OPOS error code: 101 closed, 103 not claimed, 105 disabled,
// 106 illegal.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;

namespace OposFiscalPrinter_1_11_Lib
{
    public interface OPOSFiscalPrinter
    {
        int Open(string deviceName);
        int ClaimDevice(int timeout);
        int ReleaseDevice();
        int Close();
        bool DeviceEnabled { get; set; }
        int FiscalReceiptType { get; set; }
        string AdditionalHeader { get; set; }
        int ResultCode { get; }
        int BeginFiscalReceipt(bool printHeader);
        int PrintRecItem(string description, decimal price, int quantity, int vatInfo, decimal unitPrice, string unitName);
        int PrintRecItemAdjustment(int adjustmentType, string description, decimal amount, int vatInfo);
        int PrintRecSubtotalAdjustment(int adjustmentType, string description, decimal amount);
        int PrintRecTotal(decimal total, decimal payment, string description);
        int EndFiscalReceipt(bool printHeader);
        int BeginNonFiscal();
        int PrintNormal(int station, string data);
        int EndNonFiscal();
        int PrintXReport();
        int PrintZReport();
        int DirectIO(int command, ref int data, ref string text);
    }

    public class OPOSFiscalPrinterClass : OPOSFiscalPrinter
    {
        private string _device;
        private bool _claimed;
        private bool _enabled;
        private bool _inFiscal;
        private bool _inNonFiscal;
        private decimal _receiptTotal;
        private decimal _paid;

        /// <summary>Everything the printer was asked to print, one line each.</summary>
        public List<string> Journal { get; } = new List<string>();

        public int FiscalReceiptType { get; set; }
        public string AdditionalHeader { get; set; } = "";
        public int ResultCode { get; private set; }

        private int Result(int code) { ResultCode = code; return code; }

        private int Ready()
        {
            if (_device == null) return 101;
            if (!_claimed) return 103;
            if (!_enabled) return 105;
            return 0;
        }

        private void Write(string line)
        {
            Journal.Add(line);
            var path = Environment.GetEnvironmentVariable("OPOS_JOURNAL");
            if (!string.IsNullOrEmpty(path)) File.AppendAllText(path, line + Environment.NewLine);
        }

        private static string Money(decimal v) { return v.ToString("0.00", CultureInfo.InvariantCulture); }

        public int Open(string deviceName)
        {
            if (string.IsNullOrEmpty(deviceName)) return Result(106);
            _device = deviceName;
            return Result(0);
        }

        /// <summary>
        /// The timeout is ignored, and the claim succeeds whenever the device is open; the OPOS
        /// control waits up to timeout for another holder to release the device and fails if it
        /// does not.
        /// </summary>
        public int ClaimDevice(int timeout) { if (_device == null) return Result(101); _claimed = true; return Result(0); }

        public int ReleaseDevice() { if (_device == null) return Result(101); _claimed = false; _enabled = false; return Result(0); }

        public int Close() { _device = null; _claimed = false; _enabled = false; return Result(0); }

        public bool DeviceEnabled
        {
            get { return _enabled; }
            set { if (value && (!_claimed || _device == null)) { Result(103); return; } _enabled = value; Result(0); }
        }

        public int BeginFiscalReceipt(bool printHeader)
        {
            int r = Ready(); if (r != 0 || _inFiscal || _inNonFiscal) return Result(r != 0 ? r : 106);
            _inFiscal = true; _receiptTotal = 0; _paid = 0;
            Write("FISCAL RECEIPT");
            foreach (var l in (AdditionalHeader ?? "").Split(new[] { "\r\n", "\n" }, StringSplitOptions.RemoveEmptyEntries)) Write(l);
            return Result(0);
        }

        /// <summary>
        /// Only description, price and vatInfo reach the journal and the total; quantity, unitPrice
        /// and unitName are ignored here, while a real fiscal printer prints the quantity and unit
        /// price on the item line.
        /// </summary>
        public int PrintRecItem(string description, decimal price, int quantity, int vatInfo, decimal unitPrice, string unitName)
        {
            if (!_inFiscal) return Result(106);
            _receiptTotal += price;
            Write(description + "  " + Money(price) + "  REP " + vatInfo);
            return Result(0);
        }

        public int PrintRecItemAdjustment(int adjustmentType, string description, decimal amount, int vatInfo)
        {
            if (!_inFiscal) return Result(106);
            _receiptTotal += amount;
            Write(description + "  " + Money(amount));
            return Result(0);
        }

        public int PrintRecSubtotalAdjustment(int adjustmentType, string description, decimal amount)
        {
            if (!_inFiscal) return Result(106);
            _receiptTotal += amount;
            Write(description + "  " + Money(amount));
            return Result(0);
        }

        public int PrintRecTotal(decimal total, decimal payment, string description)
        {
            if (!_inFiscal) return Result(106);
            _paid += payment;
            Write("TOTAL " + Money(_receiptTotal) + "  PAYMENT " + description + " " + Money(payment));
            return Result(0);
        }

        public int EndFiscalReceipt(bool printHeader)
        {
            if (!_inFiscal) return Result(106);
            _inFiscal = false;
            if (_paid > _receiptTotal) Write("CHANGE " + Money(_paid - _receiptTotal));
            Write("END FISCAL RECEIPT");
            return Result(0);
        }

        public int BeginNonFiscal()
        {
            int r = Ready(); if (r != 0 || _inFiscal || _inNonFiscal) return Result(r != 0 ? r : 106);
            _inNonFiscal = true; Write("NON FISCAL");
            return Result(0);
        }

        public int PrintNormal(int station, string data)
        {
            int r = Ready(); if (r != 0) return Result(r);
            var text = data ?? "";
            if (text.StartsWith("\u001b|1C")) text = text.Substring(4);
            Write(text);
            return Result(0);
        }

        public int EndNonFiscal() { if (!_inNonFiscal) return Result(106); _inNonFiscal = false; Write("END NON FISCAL"); return Result(0); }

        public int PrintXReport() { int r = Ready(); if (r != 0 || _inFiscal) return Result(r != 0 ? r : 106); Write("X REPORT"); return Result(0); }

        public int PrintZReport() { int r = Ready(); if (r != 0 || _inFiscal) return Result(r != 0 ? r : 106); Write("Z REPORT"); return Result(0); }

        /// <summary>
        /// The command is only written to the journal, and data and text come back unchanged; the
        /// real control passes the command to the device's vendor code, which can return values in
        /// both.
        /// </summary>
        public int DirectIO(int command, ref int data, ref string text)
        {
            int r = Ready(); if (r != 0) return Result(r);
            Write("DIRECTIO " + command + " " + data + " " + text);
            return Result(0);
        }
    }
}

// The imports "Interop.OposFiscalPrinter_1_11_Lib" left in some files name the interop assembly,
// not a namespace; this empty marker lets them resolve.
namespace Interop.OposFiscalPrinter_1_11_Lib { internal static class AssemblyNamespace { } }
