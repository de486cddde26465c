/*
 * Declares the COM views of the three card event payloads and the .NET delegates that carry them.
 * The COM event interface passes these interfaces, while the delegates take the event-args classes
 * with the same names less the leading I. Every property is read-only, so a COM client can only
 * read what a card event reports.
 */
using System;
using System.Runtime.InteropServices;

namespace EldeRa
{
    /// <summary>
    /// COM view of SmartCardAdvancedInsertedEventArgs: the data read from the inserted card.
    /// </summary>
    [Guid("7FA6B7EF-8B2D-4AF9-B65A-F583C8B18AAE")]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface ISmartCardAdvancedInsertedEventArgs
    {
        bool IsPelraLinCard { get; }
        bool IsPscValidated { get; }
        bool IsVirginCard { get; }
        ValidationTypes Validation { get; }
        CardType CardType { get; }
        string PlantCode { get; }
        string PlantFinal { get; }
        int CardID { get; }
        DateTime ExpirationDate { get; }
        double Amount { get; }
        double Caution { get; }
        string AvailableOnces { get; }
        string ExpirationOnces { get; }
        int CustomerID { get; }
        int UserID { get; }
        bool IsSystemUser { get; }
        string UserCode { get; }
        string TableName { get; }
        string UserPassword { get; }
        double MaxAmountAvailable { get; }
        bool DailyAvailabilityEnabled { get; }
        DateTime DailyAvailabilityStartTime { get; }
        DateTime DailyAvailabilityStopTime { get; }
    }

    /// <summary>
    /// COM view of SmartCardErrorEventArgs: the error reported by the reader, as strings.
    /// </summary>
    [Guid("17864CA9-81A7-4B9C-A1FA-147FEC66694F")]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface ISmartCardErrorEventArgs
    {
        /// <summary>
        /// The error arrives as type names and messages in strings, so COM clients get it without
        /// having to handle .NET exception objects.
        /// </summary>
        string ExceptionTypeName { get; }
        string ExceptionMessage { get; }
        string InnerExceptionTypeName { get; }
        string InnerExceptionMessage { get; }
    }

    /// <summary>
    /// COM view of SmartCardRemovedEventArgs, which carries no data.
    /// </summary>
    [Guid("DE62BBB0-8533-4DC1-A340-C1DDEDE19530")]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface ISmartCardRemovedEventArgs
    {
    }

    /// <summary>
    /// Each delegate has the same name stem and single parameter as its method in
    /// IMoneyCardManagerEvents.
    /// </summary>
    public delegate void SmartCardAdvancedInsertedHandler(SmartCardAdvancedInsertedEventArgs e);

    public delegate void SmartCardErrorHandler(SmartCardErrorEventArgs e);

    public delegate void SmartCardRemovedHandler(SmartCardRemovedEventArgs e);
}
