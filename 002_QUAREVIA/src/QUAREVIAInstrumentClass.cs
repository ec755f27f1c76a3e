/*
 * COM class for an instrument. Its methods convert prices between double and display-string form
 * and answer tick and tradeable-price queries, with every result computed by the COM object. Its
 * properties hand out the related collections as COM interfaces.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    [Guid("F0026643-20B1-48F3-93E0-7D0FF06F237E")]
    [ComImport]
    [ClassInterface(ClassInterfaceType.None)]
    public class QUAREVIAInstrumentClass : ICQGInstrument, QUAREVIAInstrument
    {
        /// <summary>
        /// Sends a double price and gets its display form back as a BSTR. FromDisplayPrice goes the
        /// other way.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(52)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string ToDisplayPrice([In] double correct_price);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(53)]
        public virtual extern double FromDisplayPrice([In][MarshalAs(UnmanagedType.BStr)] string display_price);
        /// <summary>
        /// Returns the double that the COM object picks for the given price. No rounding happens on
        /// the managed side.
        /// </summary>
        [DispId(54)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern double GetNearestTradeablePrice([In] double price_);
        /// <summary>
        /// Both tick queries take a price argument, so their results may depend on the price level.
        /// Reusing a single value across prices assumes it does not.
        /// </summary>
        [DispId(62)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern double GetTickSizeFor([In] double Price);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(63)]
        public virtual extern double GetTickValueFor([In] double Price);
        /// <summary>
        /// Each getter crosses into the COM object on every read. Collection properties return COM
        /// interfaces rather than copies.
        /// </summary>
        public virtual extern string FullName { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        public virtual extern QUAREVIAInstrumentProperties Properties { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        public virtual extern QUAREVIAQuotes Quotes { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        public virtual extern QUAREVIASessions Sessions { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        public virtual extern CQGDOMQuotes DOMAsks { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        public virtual extern CQGDOMQuotes DOMBids { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        public virtual extern ePropertySubscriptionLevel PropertyLevel { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        public virtual extern eQuoteSubscriptionLevel QuoteLevel { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        public virtual extern eDOMandBBAType BBAType { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        public virtual extern bool DOMStatus { [MethodImpl(MethodImplOptions.InternalCall)] get; }
    }
}
