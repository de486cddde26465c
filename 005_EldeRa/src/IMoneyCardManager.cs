/*
 * Declares the COM contract of the money-card manager: a dual interface for the calls a client
 * makes and an IDispatch interface for the events it receives. The fixed GUIDs give both
 * interfaces their identity for COM clients, so changing them breaks registered clients. In a dual
 * interface the vtable follows the order of declaration, so members are added at the end rather
 * than reordered.
 */
using System;
using System.Runtime.InteropServices;

namespace EldeRa
{
    /// <summary>
    /// COM interface of MoneyCardManager: the calls a cash register makes on the money-card reader.
    /// </summary>
    [Guid("E081C86F-4294-4154-901C-17CD9DBD595E")]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IMoneyCardManager
    {
        void Initialize(string providerName, string connectionString, SmartCardType sct, Boolean isMadEnabled, String plantCode);
        void Start();
        void Stop();
        string GetSystemSetting(string entryName);
        String GetCustomerCode(int customerID);
        /// <summary>
        /// Creation takes the customer as a code string, while UpdateFidelityCard takes an int
        /// customerID; the card kinds differ only in that the VIP calls add maxAmountAvailable.
        /// </summary>
        int CreateFidelityCardWithCustomerCode(String plantFinal, String cardPlantFinal, DateTime expirationDate, Double amount, String availableOnces, String expirationOnces, String customerCode,
            Boolean dailyAvailabilityEnabled, DateTime dailyAvailabilityStartTime, DateTime dailyAvailabilityStopTime);
        void UpdateFidelityCard(String plantFinal, String cardPlantFinal, DateTime expirationDate, Double amount, String availableOnces, String expirationOnces, int customerID,
            Boolean dailyAvailabilityEnabled, DateTime dailyAvailabilityStartTime, DateTime dailyAvailabilityStopTime);
        int CreateVipCardWithCustomerCode(String plantFinal, String cardPlantFinal, DateTime expirationDate, Double amount,
            String availableOnces, String expirationOnces, Double maxAmountAvailable, String customerCode,
            Boolean dailyAvailabilityEnabled, DateTime dailyAvailabilityStartTime, DateTime dailyAvailabilityStopTime);
        void UpdateVipCard(String plantFinal, String cardPlantFinal, DateTime expirationDate, Double amount, String availableOnces, String expirationOnces, Double maxAmountAvailable, int customerID,
            Boolean dailyAvailabilityEnabled, DateTime dailyAvailabilityStartTime, DateTime dailyAvailabilityStopTime);
        void RefundCard(String plantFinal);
        void ClearCard();
    }

    /// <summary>
    /// Events MoneyCardManager raises to COM clients (its ComSourceInterfaces).
    /// </summary>
    [Guid("0F08773A-9D0F-454E-B656-B7620E5FDB2F")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IMoneyCardManagerEvents
    {
        /// <summary>
        /// IDispatch clients bind their handlers by these DispIds, so each id has to stay with its
        /// method.
        /// </summary>
        [DispId(1)]
        void SmartCardAdvancedInserted(ISmartCardAdvancedInsertedEventArgs e);
        [DispId(2)]
        void SmartCardError(ISmartCardErrorEventArgs e);
        [DispId(3)]
        void SmartCardRemoved(ISmartCardRemovedEventArgs e);
    }
}
