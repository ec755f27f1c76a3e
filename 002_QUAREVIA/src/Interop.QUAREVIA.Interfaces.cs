/*
 * Declares COM interop contracts that let managed code call an external automation server's
 * expression, fill, instrument, logger and order objects through runtime-callable wrappers. Every
 * method is marked InternalCall and has no managed body: the runtime routes each call to the COM
 * object behind the wrapper, converting strings to BSTR, object to VARIANT and interface types to
 * COM interface pointers. Collection interfaces expose a DispId -4 enumerator so callers can use
 * foreach, while their indexed accessors return single items. An order comes from CreateOrder, is
 * sent with Place, and is changed by fetching a modify object with PrepareModify and passing it
 * back to Modify.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    /// <summary>
    /// Hidden, dual, dispatchable interface with a fixed GUID; ComImport means the GUID must match
    /// the server's interface ID or casting a wrapper to it fails.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [Guid("E2245D3C-06EB-4AEE-BC87-8FADA4D4B8FE")]
    [ComImport]
    public interface ICQGExpression
    : System.Collections.IEnumerable
    {
        /// <summary>
        /// DispId -4 is the standard new-enum member; the custom marshaler turns the returned COM
        /// IEnumVARIANT into a .NET IEnumerator, and redeclaring with new places this marshaling on
        /// the inherited IEnumerable method.
        /// </summary>
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();

        /// <summary>
        /// Getter of a named-tag property: the name goes in as a BSTR and the value comes back as a
        /// VARIANT, so callers receive whatever runtime type the server stored.
        /// </summary>
        [SpecialName]
        [DispId(7)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object get_Tag([In] [MarshalAs(UnmanagedType.BStr)] string tag_name);

        /// <summary>
        /// Setter paired with the getter through the shared DispId 7, forming one parameterized
        /// property; the value is packed into a VARIANT, so its managed type must be one COM can
        /// represent.
        /// </summary>
        [SpecialName]
        [DispId(7)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void set_Tag(
          [In] [MarshalAs(UnmanagedType.BStr)] string tag_name,
          [In] [MarshalAs(UnmanagedType.Struct)] object pVal);

        /// <summary>
        /// The DateTime argument is marshaled as an OLE Automation date, a double; the returned int
        /// is whatever index the server maps that date to.
        /// </summary>
        [DispId(10)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int IndexForDate([In] DateTime date_);
    }

    /// <summary>
    /// Only enumeration is exposed, so items are reached solely through foreach or GetEnumerator.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [Guid("2B231D03-CB1E-4631-8D0E-C54F3C68AA0C")]
    [ComImport]
    public interface ICQGExpressionOutputHeaders
    : System.Collections.IEnumerable
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
    }

    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [Guid("552CE101-6267-4CCB-95A7-FDF596DC1DEA")]
    [ComImport]
    public interface ICQGExpressionOutputs
    : System.Collections.IEnumerable
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Holds no enumerator; sub-expressions are added by position and their aliases read back by
    /// index.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [Guid("B9D1D6CE-2901-461A-9061-C3154D7C26A2")]
    [ComImport]
    public interface ICQGExpressionRequest
    {
        /// <summary>
        /// Reads the alias stored for a sub-expression at the given index; the valid index range is
        /// decided by the server.
        /// </summary>
        [SpecialName]
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_SubExpressionAlias([In] int index_);

        /// <summary>
        /// The alias parameter is optional, and C# substitutes its declared default at the call
        /// site when it is omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(15)]
        void AddSubExpression(
          [In] [MarshalAs(UnmanagedType.BStr)] string sub_expression,
          [In] [MarshalAs(UnmanagedType.BStr)] string alias_ = "");
    }

    /// <summary>
    /// In ComImport interfaces, declaration order maps to vtable slot order, so members here and in
    /// the other interfaces must not be reordered.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [Guid("FA20DFAA-C6CD-4D9D-AB3C-43E6B35CF7A6")]
    [ComImport]
    public interface ICQGExpressions
    : System.Collections.IEnumerable
    {
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();

        /// <summary>
        /// Looks up an expression by a string id; the result is a COM interface pointer wrapped in
        /// a runtime-callable wrapper.
        /// </summary>
        [SpecialName]
        [DispId(1)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        QUAREVIAExpression get_ItemById([In] [MarshalAs(UnmanagedType.BStr)] string id_);
    }

    /// <summary>
    /// Every accessor takes a leg index so one fill can describe several legs; the default of 0
    /// lets single-leg callers omit it.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [Guid("9CBC745E-6D81-4117-96FE-0E2CD4D29736")]
    [ComImport]
    public interface ICQGFill
    {
        /// <summary>
        /// Getters marked SpecialName with a parameter act as indexed properties on the COM side,
        /// read here as methods.
        /// </summary>
        [SpecialName]
        [DispId(7)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        double get_Price([In] int leg_ = 0);

        [DispId(8)]
        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_Currency([In] int leg_ = 0);

        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(9)]
        int get_Quantity([In] int leg_ = 0);

        /// <summary>
        /// The side comes back as a member of the eOrderSide enum, marshaled as its underlying
        /// integer.
        /// </summary>
        [DispId(10)]
        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall)]
        eOrderSide get_Side([In] int leg_ = 0);

        /// <summary>
        /// Both date getters return OLE Automation dates that the marshaler converts to DateTime.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(11)]
        [SpecialName]
        DateTime get_StatementDate([In] int leg_ = 0);

        [DispId(12)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        DateTime get_ExchangeTradeDate([In] int leg_ = 0);

        /// <summary>
        /// By default, bool return values in COM interop interfaces are marshaled as VARIANT_BOOL.
        /// </summary>
        [SpecialName]
        [DispId(13)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool get_Aggressive([In] int leg_ = 0);

        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(14)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_GWTradeId([In] int leg_ = 0);

        [DispId(15)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_DisplayPrice([In] int leg_ = 0);

        /// <summary>
        /// Returns the trade collection for one leg; the count getter below gives its size without
        /// enumerating.
        /// </summary>
        [DispId(18)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [return: MarshalAs(UnmanagedType.Interface)]
        CQGGWTrades get_GWTrades([In] int leg_ = 0);

        /// <summary>
        /// Unlike the other accessors, leg_ has no default here, so callers must always pass it.
        /// </summary>
        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(19)]
        int get_GWTradesCount([In] int leg_);

        /// <summary>
        /// Returns the quantity as a decimal carried as a COM DECIMAL, keeping fractional amounts
        /// the int quantity getter cannot hold.
        /// </summary>
        [DispId(20)]
        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall)]
        decimal get_QuantityFractional([In] int leg_ = 0);
    }

    /// <summary>
    /// Fills can be enumerated or fetched by position through ItemByIndex.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [Guid("8D5AB4B6-B950-4F64-991C-2D2904BCAD0A")]
    [ComImport]
    public interface ICQGFills
    : System.Collections.IEnumerable
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();

        /// <summary>
        /// Index-based access to a single fill; out-of-range handling is left to the server, which
        /// reports it as a COM error.
        /// </summary>
        [DispId(1)]
        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        QUAREVIAFill get_ItemByIndex([In] int index_);
    }

    /// <summary>
    /// Collection of trades returned per leg by the fill accessor above.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [Guid("E6C9418A-80FD-482F-A8E6-C660A335B599")]
    [ComImport]
    public interface ICQGGWTrades
    : System.Collections.IEnumerable
    {
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();

        [DispId(1)]
        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CQGGWTrade get_ItemByIndex([In] int index_);
    }

    /// <summary>
    /// Several enumeration-only collections follow, each with its own GUID and the same DispId -4
    /// enumerator pattern.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [Guid("0ABB2165-CBFC-4954-9B05-9922DDEA5BD4")]
    [ComImport]
    public interface ICQGHolidays
    : System.Collections.IEnumerable
    {
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Price conversion helpers; every computation runs in the server, and managed code only passes
    /// doubles and strings.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [Guid("1DFCC4C4-86C4-4A9C-9C3A-2ABA7653A0F9")]
    [ComImport]
    public interface ICQGInstrument
    {
        /// <summary>
        /// Formats a numeric price into the server's display string.
        /// </summary>
        [DispId(52)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string ToDisplayPrice([In] double correct_price);

        /// <summary>
        /// Parses a display string back to a numeric price, the reverse of ToDisplayPrice.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(53)]
        double FromDisplayPrice(
          [In] [MarshalAs(UnmanagedType.BStr)] string display_price);

        /// <summary>
        /// Returns the tradeable price the server picks as nearest to the input.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(54)]
        double GetNearestTradeablePrice([In] double price_);

        /// <summary>
        /// Tick size and tick value take a price argument, so callers must pass the price they are
        /// working at rather than assume one size.
        /// </summary>
        [DispId(62)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        double GetTickSizeFor([In] double Price);

        [DispId(63)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        double GetTickValueFor([In] double Price);
    }

    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [Guid("FA7441BD-4EE8-4BB2-89D8-C86A2F098B48")]
    [ComImport]
    public interface ICQGInstrumentProperties
    : System.Collections.IEnumerable
    {
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
    }

    [Guid("B56AD9A8-680A-4D30-9A34-80534CC0EF3B")]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface ICQGInstruments
    : System.Collections.IEnumerable
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
    }

    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [Guid("4A58D6C2-FBD6-441C-8108-B21EF3E99EF7")]
    [ComImport]
    public interface ICQGInstrumentsGroups
    : System.Collections.IEnumerable
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
    }

    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [Guid("783D500D-7201-4D05-8831-35AA7C013632")]
    [ComImport]
    public interface ICQGIntegerCollection
    : System.Collections.IEnumerable
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Lets managed code write entries into the server's log.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [Guid("D1C6EB96-0D1B-454F-8F4E-E6C7EA4ECFFA")]
    [ComImport]
    public interface ICQGLogger
    {
        /// <summary>
        /// Severity defaults to lsInfo when omitted; the message goes as a BSTR.
        /// </summary>
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Log(
          [In] [MarshalAs(UnmanagedType.BStr)] string content_,
          [In] eLogSeverity severity_ = eLogSeverity.lsInfo);
    }

    /// <summary>
    /// Manual fills are reached by position through ItemByIndex under DispId 2.
    /// </summary>
    [Guid("0D916E96-72C7-41D1-852A-1396B6031AFF")]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface ICQGManualFills
    : System.Collections.IEnumerable
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();

        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [return: MarshalAs(UnmanagedType.Interface)]
        QUAREVIAManualFill get_ItemByIndex([In] int index_);
    }

    /// <summary>
    /// Each item of this collection is itself a manual-fills collection, so reaching a single fill
    /// takes two ItemByIndex calls.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [Guid("416B7334-2625-49BD-8825-52945119A384")]
    [ComImport]
    public interface ICQGManualFillsCollection
    : System.Collections.IEnumerable
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();

        [DispId(2)]
        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        QUAREVIAManualFills get_ItemByIndex([In] int index_);
    }

    /// <summary>
    /// Enumerates modified properties, or fetches one by position.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [Guid("17E30C78-4F87-4E3C-9653-9F44B07AAA69")]
    [ComImport]
    public interface ICQGModifiedProperties
    : System.Collections.IEnumerable
    {
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();

        [DispId(2)]
        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        QUAREVIAModifiedProperty get_ItemByIndex([In] int index_);
    }

    /// <summary>
    /// Lifecycle actions on an order; every call is forwarded to the server and returns no status,
    /// so failures surface as COM exceptions.
    /// </summary>
    [Guid("22A4B3F8-AE16-44F0-9022-951FCB651615")]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface ICQGOrder
    {
        /// <summary>
        /// Submits the order to the server.
        /// </summary>
        [DispId(29)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Place();

        /// <summary>
        /// Returns a fresh modify object; callers set changes on it and then pass it to Modify.
        /// </summary>
        [DispId(30)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        QUAREVIAOrderModify PrepareModify();

        /// <summary>
        /// Takes the object obtained from PrepareModify and applies its changes.
        /// </summary>
        [DispId(31)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Modify(
          [In] [MarshalAs(UnmanagedType.Interface)] QUAREVIAOrderModify quarevia_order_modify);

        /// <summary>
        /// Requests cancellation of the order.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(32)]
        void Cancel();

        [DispId(33)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Activate();

        [DispId(40)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SendCareOrderAck();

        /// <summary>
        /// The until_ argument is optional; when omitted, the DateTimeConstant tick value is
        /// supplied as the default.
        /// </summary>
        [DispId(50)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Park(
          [DateTimeConstant(599264352000000000)] [In] [Optional] DateTime until_);
    }

    /// <summary>
    /// Links orders together; each AddOrder call passes one order interface pointer.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [Guid("7A55585B-9D0A-4A53-9CB6-FB7CEE5398CE")]
    [ComImport]
    public interface ICQGOrderChain
    {
        /// <summary>
        /// Adds one order to the chain.
        /// </summary>
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void AddOrder(
          [In] [MarshalAs(UnmanagedType.Interface)] QUAREVIAOrder quarevia_order);
    }

    /// <summary>
    /// DefaultMember names Properties as the member that late-bound callers reach when they give no
    /// member name.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [Guid("A425114A-831F-4E92-83E7-7026B9456649")]
    [DefaultMember("Properties")]
    [ComImport]
    public interface ICQGOrderConstructor
    {
        /// <summary>
        /// Creates a new order object; Place on the result submits it.
        /// </summary>
        [DispId(1)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        QUAREVIAOrder CreateOrder();
    }

    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [Guid("E6517C29-498D-4845-A4C4-5DD076250069")]
    [ComImport]
    public interface ICQGOrderProperties
    : System.Collections.IEnumerable
    {
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Its type-library flags mark it dispatchable but, unlike the other interfaces here, not dual.
    /// </summary>
    [Guid("8D1AE1AB-3AD1-45CF-9AA9-8BF73CEDA18A")]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface ICQGOrderStatistics
    {
        /// <summary>
        /// The statistics getter takes a GUID string as a BSTR and returns a VARIANT, so callers
        /// must inspect the runtime type of the result.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Struct)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        object get_StatisticsOnSend(
          [In] [MarshalAs(UnmanagedType.BStr)] string i_GUID);
    }
}
