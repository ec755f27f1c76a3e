/*
 * COM class for one fill. Most getters take an optional leg_ that defaults to 0 when omitted, so a
 * caller can read leg 0 without passing an argument. get_GWTradesCount is the exception and needs
 * leg_. Strings come back as BSTRs. get_GWTrades returns the CQGGWTrades collection, which links a
 * fill leg to its trades.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    [Guid("8331F816-6E59-420B-B9C4-82C2D86D9422")]
    [ComImport]
    [ClassInterface(ClassInterfaceType.None)]
    public class QUAREVIAFillClass : ICQGFill, QUAREVIAFill
    {
        /// <summary>
        /// Indexed getter for the price of a leg. Calling it with no argument reads leg 0.
        /// </summary>
        [SpecialName]
        [DispId(7)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern double get_Price([In][Optional][DefaultParameterValue(0)] int leg_);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(8)]
        [SpecialName]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_Currency([In][Optional][DefaultParameterValue(0)] int leg_);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(9)]
        public virtual extern int get_Quantity([In][Optional][DefaultParameterValue(0)] int leg_);
        /// <summary>
        /// Returns the side of a leg as the eOrderSide enum. Leg 0 is read when leg_ is omitted.
        /// </summary>
        [DispId(10)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        public virtual extern eOrderSide get_Side([In][Optional][DefaultParameterValue(0)] int leg_);
        /// <summary>
        /// Both date getters return DateTime values marshaled from the COM object for the chosen
        /// leg.
        /// </summary>
        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(11)]
        public virtual extern DateTime get_StatementDate([In][Optional][DefaultParameterValue(0)] int leg_);
        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(12)]
        public virtual extern DateTime get_ExchangeTradeDate([In][Optional][DefaultParameterValue(0)] int leg_);
        [DispId(13)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        public virtual extern bool get_Aggressive([In][Optional][DefaultParameterValue(0)] int leg_);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(14)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_GWTradeId([In][Optional][DefaultParameterValue(0)] int leg_);
        [SpecialName]
        [DispId(15)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern string get_DisplayPrice([In][Optional][DefaultParameterValue(0)] int leg_);
        /// <summary>
        /// Returns the trade collection for one leg as a COM interface. That collection can then be
        /// enumerated or indexed through CQGGWTradesClass.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(18)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [SpecialName]
        public virtual extern CQGGWTrades get_GWTrades([In][Optional][DefaultParameterValue(0)] int leg_);
        /// <summary>
        /// Unlike its neighbours, this getter gives leg_ no default, so every caller must pass a
        /// leg.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(19)]
        public virtual extern int get_GWTradesCount([In] int leg_);
        /// <summary>
        /// Reports the quantity as a decimal, unlike get_Quantity, which returns an int for the
        /// same leg.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(20)]
        [SpecialName]
        public virtual extern decimal get_QuantityFractional([In][Optional][DefaultParameterValue(0)] int leg_);
        /// <summary>
        /// These five properties take no leg parameter. Each getter still crosses into the COM
        /// object on every read.
        /// </summary>
        public virtual extern string Id { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        public virtual extern string RefFillId { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        public virtual extern eFillStatus Status { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        public virtual extern DateTime ServerTimestamp { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        public virtual extern DateTime Timestamp { [MethodImpl(MethodImplOptions.InternalCall)] get; }
    }
}
