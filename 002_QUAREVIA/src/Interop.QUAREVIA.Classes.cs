/*
 * Declares the managed types through which .NET code reaches COM objects: a sequential
 * configuration struct, and ComImport classes whose extern members the runtime forwards to the COM
 * object behind each instance. Every class except QUAREVIACustomStudyRequestClass implements
 * IEnumerable through a DISPID_NEWENUM GetEnumerator, whose IEnumVARIANT the CustomMarshalers
 * library adapts to an IEnumerator so foreach works. Several classes add Count and an int indexer,
 * lookups by id, name, abbreviation or price, and Tag accessors keyed by name. Values cross the
 * boundary as BSTR strings, VARIANT objects and interface pointers, as the MarshalAs attributes
 * direct. Objects lead into one another: a condition or custom study returns its request and error
 * objects, and a custom study's items are curve collections. The using directive lets later
 * members write MethodImpl(MethodImplOptions.InternalCall) in short form.
 */
using System.Runtime.CompilerServices;

namespace QUAREVIA {
    /// <summary>
    /// Sequential layout with Pack=8 fixes the native field order to the declaration order and caps
    /// alignment at 8 bytes, so any native reader sees fields at fixed offsets; reordering, adding
    /// or retyping a field shifts every offset after it. An 8-byte member such as the DateTime is
    /// aligned to an 8-byte boundary, so when a single 4-byte field precedes it, 4 bytes of padding
    /// follow that field.
    /// </summary>
    [System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack = 8)]
    public struct CQGCELConfiguration {

        /// <summary>
        /// The width of this field comes from the enum's underlying type, which is declared outside
        /// this struct; changing that type moves every field after it.
        /// </summary>
        public eTimeZone TimeZoneCode;

        /// <summary>
        /// Plain 32-bit int with no validation in the struct, so zero or negative values pass
        /// through unchanged to whatever reads them.
        /// </summary>
        public int MaxLogFileCount;

        /// <summary>
        /// 8-byte DateTime; under Pack=8 it starts on an 8-byte boundary, so padding may sit
        /// between it and the int before it.
        /// </summary>
        public System.DateTime MaxLogFileDuration;

        /// <summary>
        /// 32-bit int whose unit is not defined by this struct; nothing here keeps it positive.
        /// </summary>
        public int MaxLogFileSize;

        /// <summary>
        /// An enum-typed field holds any integer cast into it; C# does not limit it to the declared
        /// members, so out-of-range values reach the reader as is.
        /// </summary>
        public eLogSeverity LogSeverity;

        /// <summary>
        /// Another enum field; like the others, its size follows the enum's underlying type.
        /// </summary>
        public eReadyStatusCheck ReadyStatusCheck;

        /// <summary>
        /// Enum field applied as a default level; the struct itself does nothing with it beyond
        /// carrying the value.
        /// </summary>
        public eDataSubscriptionLevel DefaultInstrumentSubscriptionLevel;

        /// <summary>
        /// Declared as a 16-bit short rather than bool: a bool field in a sequential struct
        /// marshals as a 4-byte Win32 BOOL by default, so switching the type would change this
        /// field's size and shift the fields after it.
        /// </summary>
        public short MetaDataEnabled;

        /// <summary>
        /// 32-bit int period; the struct states no unit and performs no range check.
        /// </summary>
        public int DOMUpdatesPeriod;

        /// <summary>
        /// Last field; the marshaled size of the struct is rounded up to a multiple of its largest
        /// field alignment, at most 8 here, so trailing padding may follow it.
        /// </summary>
        public eDOMUpdatesMode DOMUpdatesMode;
    }

    /// <summary>
    /// ComImport with this Guid makes the class a runtime-callable wrapper for the COM class with
    /// that CLSID: new asks COM to create that class, and COM objects of it handed back to managed
    /// code are wrapped with it. ClassInterfaceType.None means no class interface is generated, so
    /// COM callers see only the listed interfaces.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("34B78524-2C42-470F-89A0-B99F00A8C105")]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class QUAREVIAChangedTradeEntriesClass : QUAREVIA.ICQGChangedTradeEntries, QUAREVIA.QUAREVIAChangedTradeEntries, System.Collections.IEnumerable { // QUAREVIAChangedTradeEntriesClass
        
        /// <summary>
        /// DispId -4 is the standard DISPID_NEWENUM, the member COM callers use to get an
        /// IEnumVARIANT. The custom marshaler adapts that IEnumVARIANT into a
        /// System.Collections.IEnumerator, which is what lets foreach run over the collection. The
        /// marshaler's assembly-qualified name is split into string pieces joined at compile time;
        /// altering its text stops the marshaler from loading when the method is first called.
        /// extern with InternalCall means no managed body: the runtime forwards the call to the COM
        /// object.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, Cu" +
            "stomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a" +
            "")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Same wrapper pattern as the changed trade entries class under its own CLSID; each ComImport
    /// class needs a distinct Guid that matches the COM class it wraps.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.Guid("3B8251F2-84E0-47E0-91B0-A97499289EEA")]
    public class QUAREVIAChangedTradeExitsClass : QUAREVIA.ICQGChangedTradeExits, QUAREVIA.QUAREVIAChangedTradeExits, System.Collections.IEnumerable { // QUAREVIAChangedTradeExitsClass
        
        /// <summary>
        /// Enumeration is the only access declared here; items come back as object through the
        /// non-generic IEnumerator, so callers cast each one, and a wrong cast throws
        /// InvalidCastException at that element.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, Cu" +
            "stomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a" +
            "")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }

    /// <summary>
    /// String collection offering both enumeration and positional access, so callers can loop with
    /// foreach or with Count and the indexer.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("82162321-B5C5-4432-B65B-0AE9F9FDF53F")]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class QUAREVIACommoditiesClass : QUAREVIA.ICQGCommodities, QUAREVIA.QUAREVIACommodities, System.Collections.IEnumerable { // QUAREVIACommoditiesClass
        
        /// <summary>
        /// The marshaler makes no managed copy of the collection: each MoveNext asks the COM
        /// enumerator for its next element.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, Cu" +
            "stomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a" +
            "")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        /// <summary>
        /// Count is an extern getter, so every read is a COM call; a loop such as for (int i = 0; i
        /// &lt; c.Count; i++) calls it once per pass, while copying it to a local first makes one
        /// call.
        /// </summary>
        public virtual extern int Count { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Index base and out-of-range handling are decided by the COM object; a failing HRESULT
        /// from the call reaches managed code as an exception at the call site.
        /// </summary>
        public virtual extern string this[int index] { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
    }

    /// <summary>
    /// Same shape as the commodities wrapper: enumerable, with Count and a string indexer, under a
    /// different CLSID.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.Guid("BA083B61-DC53-4865-9897-107A029679EE")]
    public class QUAREVIACommodityInstrumentsClass : QUAREVIA.ICQGCommodityInstruments, QUAREVIA.QUAREVIACommodityInstruments, System.Collections.IEnumerable { // QUAREVIACommodityInstrumentsClass
        
        /// <summary>
        /// Enumerator items arrive as object even though the indexer below is typed string, so a
        /// foreach body needs a cast before using an item as a string.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, Cu" +
            "stomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a" +
            "")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        /// <summary>
        /// Nothing here holds a snapshot; two reads of Count are two COM calls and can differ if
        /// the COM object changes between them.
        /// </summary>
        public virtual extern int Count { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// The string returned from COM is a BSTR under default COM marshaling; the runtime copies
        /// it into a managed string and frees the BSTR.
        /// </summary>
        public virtual extern string this[int index] { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
    }

    /// <summary>
    /// Wraps a condition's result series: Count and the indexer return QUAREVIAConditionResult
    /// items, IndexForDate turns a date into a position, and Request, Status, LastError and the two
    /// timestamps describe the request behind it. A Tags object and a name-keyed Tag pair also hang
    /// off it.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.Guid("286A416A-C19C-493D-9BB3-54E8447325D8")]
    public class QUAREVIAConditionClass : QUAREVIA.ICQGCondition, QUAREVIA.QUAREVIACondition, System.Collections.IEnumerable { // QUAREVIAConditionClass
        
        /// <summary>
        /// Enumeration through DISPID_NEWENUM and indexed reads through the indexer getter are
        /// separate COM entry points; the wrapper keeps no state linking them.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, Cu" +
            "stomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a" +
            "")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// C# cannot declare a named property that takes an argument, so the COM indexed property
        /// Tag appears as a get_Tag/set_Tag method pair marked SpecialName. Both carry DispId 6
        /// because the read and write of one dispatch property share an id. tag_name crosses as a
        /// BSTR and the value returns as a VARIANT unboxed to object, so callers cast it to the
        /// type they expect.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName()]
        public virtual extern object get_Tag([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string tag_name);
        
        /// <summary>
        /// pVal is marshaled as a VARIANT built from the managed value, for example an int becomes
        /// VT_I4 and a string VT_BSTR; the In attributes mark both arguments as passed only into
        /// the call.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName()]
        public virtual extern void set_Tag([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string tag_name, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object pVal);
        
        /// <summary>
        /// DispId 10 routes this call; the DateTime is converted to the COM date type by default
        /// marshaling. The int result is whatever the COM object reports, and the wrapper adds no
        /// bounds check before it is used with the indexer.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(10)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int IndexForDate([System.Runtime.InteropServices.InAttribute()] System.DateTime date_);
        /// <summary>
        /// Each read of Id is a fresh COM call; no value is cached in the wrapper.
        /// </summary>
        public virtual extern string Id { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern int Count { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Typed indexer over QUAREVIAConditionResult; an index obtained from IndexForDate can be
        /// passed here to reach the result for a date.
        /// </summary>
        public virtual extern QUAREVIA.QUAREVIAConditionResult this[int index] { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Returns the request object tied to this condition as the QUAREVIAConditionRequest
        /// interface, fetched from COM on every access.
        /// </summary>
        public virtual extern QUAREVIA.QUAREVIAConditionRequest Request { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern QUAREVIA.eRequestStatus Status { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Status and LastError are plain getters; the wrapper raises nothing for a failed request,
        /// so a failure is seen only by reading them.
        /// </summary>
        public virtual extern QUAREVIA.QUAREVIAError LastError { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// The COM date converts to a DateTime whose Kind is Unspecified, so the value carries no
        /// time zone of its own.
        /// </summary>
        public virtual extern System.DateTime StartTimestamp { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern System.DateTime EndTimestamp { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Parameterless Tag getter returning the Tags object; it shares its name with
        /// get_Tag(string) but differs by signature, so both compile and the argument count picks
        /// the member.
        /// </summary>
        public virtual extern Tags Tag { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
    }

    /// <summary>
    /// Condition definitions looked up by name, through either the get_ItemByName accessor or the
    /// ItemByName method, plus enumeration.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.Guid("66153306-0387-4F93-AEAB-A648E12F9A88")]
    public class QUAREVIAConditionDefinitionsClass : QUAREVIA.ICQGConditionDefinitions, QUAREVIA.QUAREVIAConditionDefinitions, System.Collections.IEnumerable { // QUAREVIAConditionDefinitionsClass
        
        /// <summary>
        /// Declaring GetEnumerator with IEnumerable among the listed interfaces is what lets
        /// foreach compile over this class.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, Cu" +
            "stomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a" +
            "")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// Accessor form of the COM indexed property ItemByName at DispId 1, kept as a SpecialName
        /// method because C# lacks named indexed properties. The name crosses as a BSTR and the
        /// result is marshaled as an interface pointer wrapped as QUAREVIAConditionDefinition; for
        /// an unknown name the caller gets whatever the COM object returns, either a null reference
        /// or an exception from a failing HRESULT.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName()]
        public virtual extern QUAREVIA.QUAREVIAConditionDefinition get_ItemByName([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string condition_name);
        /// <summary>
        /// Plain-method form of the name lookup with no DispId or MarshalAs; a string parameter on
        /// a COM call marshals as BSTR by default, so the name crosses the same way as in
        /// get_ItemByName.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern QUAREVIA.QUAREVIAConditionDefinition ItemByName(string condition_name);
    }

    /// <summary>
    /// Collection of condition objects keyed by id; both lookup forms return QUAREVIACondition, the
    /// interface implemented by the condition wrapper above.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.Guid("78012A33-4B7B-4CDA-B578-733BB0DC3CD4")]
    public class QUAREVIAConditionsClass : QUAREVIA.ICQGConditions, QUAREVIA.QUAREVIAConditions, System.Collections.IEnumerable { // QUAREVIAConditionsClass
        
        /// <summary>
        /// Same DISPID_NEWENUM enumeration as the other collections; items arrive as object.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, Cu" +
            "stomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a" +
            "")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// DispId 1 indexed-property accessor taking the id as a BSTR; the result is an interface
        /// pointer, so the caller gets a wrapper around the existing COM object rather than a
        /// managed copy.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName()]
        public virtual extern QUAREVIA.QUAREVIACondition get_ItemById([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string id_);
        /// <summary>
        /// Method form of the id lookup; its string parameter also crosses as BSTR by default, so
        /// callers may use either form.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern QUAREVIA.QUAREVIACondition ItemById(string id_);
    }

    /// <summary>
    /// Wrapper for a constant-volume bar series with enumeration and name-keyed Tag accessors at
    /// DispId 6.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.Guid("4CFCEFF6-FDD4-443D-A147-465AC2D9D28B")]
    public class QUAREVIAConstantVolumeBarsClass : QUAREVIA.ICQGConstantVolumeBars, QUAREVIA.QUAREVIAConstantVolumeBars, System.Collections.IEnumerable { // QUAREVIAConstantVolumeBarsClass
        
        /// <summary>
        /// Enumeration gives items as object; their concrete type is set by what the COM enumerator
        /// returns.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, Cu" +
            "stomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a" +
            "")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// Same indexed Tag read as on the condition wrapper: BSTR name in, VARIANT out. Because
        /// the result is object, a cast must match the stored type, e.g. (int)bars.get_Tag(name)
        /// throws InvalidCastException when the stored value is a string.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName()]
        public virtual extern object get_Tag([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string tag_name);
        
        /// <summary>
        /// Write half of the Tag pair, with the same DispId 6 as the getter; the two ids must stay
        /// equal, since a dispatch caller uses one id for both reading and writing the property.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName()]
        public virtual extern void set_Tag([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string tag_name, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object pVal);
    }

    /// <summary>
    /// Collection of bar-series objects with an id lookup returning QUAREVIAConstantVolumeBars.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.Guid("23A1310C-62D8-4216-A4A6-CB4D2399D27A")]
    public class QUAREVIAConstantVolumeBarsCollectionClass : QUAREVIA.ICQGConstantVolumeBarsCollection, QUAREVIA.QUAREVIAConstantVolumeBarsCollection, System.Collections.IEnumerable { // QUAREVIAConstantVolumeBarsCollectionClass
        
        /// <summary>
        /// Enumeration through the shared IEnumVARIANT adapter, as in the other collection
        /// wrappers.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, Cu" +
            "stomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a" +
            "")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// DispId 1 accessor whose result is wrapped as the QUAREVIAConstantVolumeBars interface;
        /// only this get_ form is declared on the class, so C# callers write
        /// collection.get_ItemById(id).
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName()]
        public virtual extern QUAREVIA.QUAREVIAConstantVolumeBars get_ItemById([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string id_);
    }

    /// <summary>
    /// Enumeration-only wrapper under its own CLSID; its items reach managed code solely through
    /// foreach or the IEnumerator.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.Guid("DA9FA862-D78D-4DDA-9807-55B2622B1149")]
    public class QUAREVIACurrencyRatesClass : QUAREVIA.ICQGCurrencyRates, QUAREVIA.QUAREVIACurrencyRates, System.Collections.IEnumerable { // QUAREVIACurrencyRatesClass
        
        /// <summary>
        /// Only GetEnumerator is declared here, so every read of this collection goes through the
        /// IEnumVARIANT adapter.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, Cu" +
            "stomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a" +
            "")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Curve definitions reached by name, plus enumeration.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.Guid("4733C005-E857-4861-BDB3-2B8103ECEED5")]
    public class QUAREVIACurveDefinitionsClass : QUAREVIA.ICQGCurveDefinitions, QUAREVIA.QUAREVIACurveDefinitions, System.Collections.IEnumerable { // QUAREVIACurveDefinitionsClass
        
        /// <summary>
        /// DISPID_NEWENUM enumeration, adapted to IEnumerator by the custom marshaler.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, Cu" +
            "stomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a" +
            "")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// Name lookup at DispId 1: curve_name crosses as a BSTR and a QUAREVIACurveDefinition
        /// wrapper comes back.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName()]
        public virtual extern QUAREVIA.QUAREVIACurveDefinition get_ItemByName([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string curve_name);
    }

    /// <summary>
    /// Header strings with enumeration, Count and a string indexer;
    /// QUAREVIACustomStudyClass.CurveHeaders returns this interface type.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.Guid("582C7CDD-82C5-410B-8A60-C6863D486787")]
    public class QUAREVIACurveHeadersClass : QUAREVIA.ICQGCurveHeaders, QUAREVIA.QUAREVIACurveHeaders, System.Collections.IEnumerable { // QUAREVIACurveHeadersClass
        
        /// <summary>
        /// Same enumeration member as the other collections; items arrive as object rather than
        /// string.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, Cu" +
            "stomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a" +
            "")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        /// <summary>
        /// The short MethodImpl form, made possible by the using directive at the top, is the same
        /// InternalCall as the fully qualified attributes elsewhere.
        /// </summary>
        public virtual extern int Count { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Returns one header string by position; compare QUAREVIACurvesClass, whose indexer
        /// returns object instead.
        /// </summary>
        public virtual extern string this[int index] { [MethodImpl(MethodImplOptions.InternalCall)] get; }
    }

    /// <summary>
    /// Curve collection with a single Timestamp; QUAREVIACustomStudyClass's indexer returns this
    /// interface type, so study[i] leads to one QUAREVIACurves whose items this class exposes as
    /// object.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.Guid("B6C42A96-495D-4765-82F7-2741EAB1772B")]
    public class QUAREVIACurvesClass : QUAREVIA.ICQGCurves, QUAREVIA.QUAREVIACurves, System.Collections.IEnumerable { // QUAREVIACurvesClass
        
        /// <summary>
        /// Enumeration member, identical in attributes to the rest.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, Cu" +
            "stomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a" +
            "")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        /// <summary>
        /// One timestamp for the whole collection, read through its own COM call.
        /// </summary>
        public virtual extern System.DateTime Timestamp { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Each read of Count is a separate COM call.
        /// </summary>
        public virtual extern int Count { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Items are typed object because they come back as VARIANTs; a cast must match the
        /// returned type, e.g. (double)curves[0] succeeds only when a double-typed VARIANT was
        /// returned.
        /// </summary>
        public virtual extern object this[int index] { [MethodImpl(MethodImplOptions.InternalCall)] get; }
    }

    /// <summary>
    /// Collection of custom study objects keyed by id, built like the conditions collection.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.Guid("0ADEBF98-D20B-4595-BFDA-4BF83E675445")]
    public class QUAREVIACustomStudiesClass : QUAREVIA.ICQGCustomStudies, QUAREVIA.QUAREVIACustomStudies, System.Collections.IEnumerable { // QUAREVIACustomStudiesClass
        
        /// <summary>
        /// Enumeration through DISPID_NEWENUM as elsewhere.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, Cu" +
            "stomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a" +
            "")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// DispId 1 accessor for the id lookup; the result is wrapped as a QUAREVIACustomStudy
        /// interface.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName()]
        public virtual extern QUAREVIA.QUAREVIACustomStudy get_ItemById([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string id_);
        /// <summary>
        /// Method form of the id lookup, written with the short MethodImpl attribute; like every
        /// extern member here it becomes a COM call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern QUAREVIA.QUAREVIACustomStudy ItemById(string id_);
    }

    /// <summary>
    /// Wraps one custom study result: Count and the indexer give a QUAREVIACurves per position,
    /// IndexForDate maps a date to a position, CurveHeaders gives the header strings, and Request,
    /// Status, LastError and the timestamps describe the request. Its Tag accessors use DispId 7,
    /// not 6 as on the condition wrapper, because dispatch ids are defined per interface.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.Guid("DBCF3491-7147-40DE-80E3-2E86C8DFF280")]
    public class QUAREVIACustomStudyClass : QUAREVIA.ICQGCustomStudy, QUAREVIA.QUAREVIACustomStudy, System.Collections.IEnumerable { // QUAREVIACustomStudyClass
        
        /// <summary>
        /// Standard enumeration member for this collection.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, Cu" +
            "stomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a" +
            "")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// Indexed Tag read at DispId 7; BSTR name in, VARIANT out as object.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName()]
        public virtual extern object get_Tag([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string tag_name);
        
        /// <summary>
        /// Tag write at DispId 7, matching the getter so both halves address one dispatch property.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName()]
        public virtual extern void set_Tag([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string tag_name, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object pVal);
        
        /// <summary>
        /// DispId 11 here against 10 on the condition wrapper; each class's ids must match its own
        /// COM type, so a member copied between classes needs its id checked.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(11)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int IndexForDate([System.Runtime.InteropServices.InAttribute()] System.DateTime date_);
        /// <summary>
        /// Id string fetched from COM on each access.
        /// </summary>
        public virtual extern string Id { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        public virtual extern int Count { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Indexer yields whole curve collections rather than single values, so reaching one value
        /// takes two indexing steps.
        /// </summary>
        public virtual extern QUAREVIA.QUAREVIACurves this[int index] { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        public virtual extern QUAREVIA.Tags Tag { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Returns the QUAREVIACustomStudyRequest that describes this study, as an interface
        /// wrapper from COM.
        /// </summary>
        public virtual extern QUAREVIA.QUAREVIACustomStudyRequest Request { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        public virtual extern QUAREVIA.QUAREVIAError LastError { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Request state read on demand; the wrapper itself reports nothing when a request fails.
        /// </summary>
        public virtual extern QUAREVIA.eRequestStatus Status { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Start and end timestamps come back as DateTime with Kind Unspecified after COM date
        /// conversion.
        /// </summary>
        public virtual extern System.DateTime StartTimestamp { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        public virtual extern System.DateTime EndTimestamp { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Header strings for the study's curves, returned as the QUAREVIACurveHeaders interface.
        /// </summary>
        public virtual extern QUAREVIA.QUAREVIACurveHeaders CurveHeaders { [MethodImpl(MethodImplOptions.InternalCall)] get; }
    }

    /// <summary>
    /// Custom study definitions with two lookups, by name and by abbreviation, plus enumeration.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.Guid("C461F79C-CA7B-471A-9473-F0CE980EA7A2")]
    public class QUAREVIACustomStudyDefinitionsClass : QUAREVIA.ICQGCustomStudyDefinitions, QUAREVIA.QUAREVIACustomStudyDefinitions, System.Collections.IEnumerable { // QUAREVIACustomStudyDefinitionsClass
        
        /// <summary>
        /// Same IEnumVARIANT-to-IEnumerator enumeration as the other collections.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, Cu" +
            "stomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a" +
            "")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// Name lookup at DispId 1; the result is marshaled as an interface and wrapped as
        /// QUAREVIACustomStudyDefinition.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName()]
        public virtual extern QUAREVIA.QUAREVIACustomStudyDefinition get_ItemByName([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string custom_study_name);
        
        /// <summary>
        /// Abbreviation lookup at DispId 2, a separate dispatch property from the name lookup; both
        /// return the same definition interface type.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName()]
        public virtual extern QUAREVIA.QUAREVIACustomStudyDefinition get_ItemByAbbreviation([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string custom_study_abbreviation);
        /// <summary>
        /// Method form of the name lookup; its string parameter crosses as BSTR by default.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern QUAREVIA.QUAREVIACustomStudyDefinition ItemByName(string custom_study_name);
    }

    /// <summary>
    /// Request settings for a custom study; unlike every other class here it does not implement
    /// IEnumerable, so it cannot be used in foreach. Most members are read-write properties, and
    /// each get or set is its own COM call.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.Guid("E9DB1EA4-4BA3-48C0-A36C-C04E0D206068")]
    public class QUAREVIACustomStudyRequestClass : QUAREVIA.ICQGCustomStudyRequest, QUAREVIA.QUAREVIACustomStudyRequest {
        
        /// <summary>
        /// curve_key is marshaled as a VARIANT, so the compiler accepts any value for it; which key
        /// types the COM object accepts is decided on the COM side.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(15)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void IncludeCurve([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object curve_key);
        
        /// <summary>
        /// Same VARIANT key as IncludeCurve; the bool result comes back from COM and is converted
        /// to a managed bool by the runtime.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(16)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool IsCurveIncluded([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object curve_key);
        /// <summary>
        /// Read-only link to the definition this request is based on.
        /// </summary>
        public virtual extern QUAREVIA.QUAREVIACustomStudyDefinition Definition { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Read-only Tags object; callers change entries through it rather than replacing the
        /// property.
        /// </summary>
        public virtual extern QUAREVIA.Tags Parameter { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// String property marshaled as a BSTR in both directions.
        /// </summary>
        public virtual extern string BaseExpression { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// Typed object, so it crosses as a VARIANT; the compiler allows any value here, and the
        /// COM object decides what it accepts.
        /// </summary>
        public virtual extern object RangeStart { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
        public virtual extern object RangeEnd { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// Plain 32-bit int; no range check happens in the wrapper.
        /// </summary>
        public virtual extern int IntradayPeriod { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
        public virtual extern QUAREVIA.eHistoricalPeriod HistoricalPeriod { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// Read-write bool; each set is sent to the COM object at once, with no batching in the
        /// wrapper.
        /// </summary>
        public virtual extern bool UpdatesEnabled { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
        public virtual extern bool IncludeEnd { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// Another VARIANT-typed setting, so any value compiles and the COM object decides what it
        /// accepts.
        /// </summary>
        public virtual extern object SessionsFilter { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
        public virtual extern QUAREVIA.eTimeSeriesContinuationType Continuation { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
        public virtual extern bool EqualizeCloses { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// 32-bit int passed through with no check for zero or negative values.
        /// </summary>
        public virtual extern int DaysBeforeExpiration { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// Enum property; like any C# enum it carries whatever integer is cast into it.
        /// </summary>
        public virtual extern QUAREVIA.eSessionFlag SessionFlags { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
        public virtual extern QUAREVIA.eTimeSeriesSubscriptionLevel SubscriptionLevel { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// Int setting sent straight to COM on each set.
        /// </summary>
        public virtual extern int RecalcPeriod { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
    }

    /// <summary>
    /// The QUAREVIA-prefixed names here and in the next class are part of the imported type names.
    /// The dispatch and interface wiring is the same as in the QUAREVIA-prefixed classes.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.Guid("7887E1D7-E1E6-4334-BEDB-2DEA8CCD0E6F")]
    public class CQGDOMOrdersClass : QUAREVIA.ICQGDOMOrders, QUAREVIA.CQGDOMOrders, System.Collections.IEnumerable { // CQGDOMOrdersClass
        
        /// <summary>
        /// Enumeration member identical to the QUAREVIA-prefixed collections: DISPID_NEWENUM with
        /// the IEnumVARIANT adapter.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, Cu" +
            "stomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a" +
            "")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Order-book quote collection with enumeration, Count, an int indexer and a price lookup, all
    /// returning QUAREVIAQuote items.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.Guid("73653B35-3DE6-4924-9627-E7250C414CF2")]
    public class CQGDOMQuotesClass : QUAREVIA.ICQGDOMQuotes, QUAREVIA.CQGDOMQuotes, System.Collections.IEnumerable { // CQGDOMQuotesClass
        
        /// <summary>
        /// Enumeration items arrive as object; the indexer and price lookup give the typed
        /// QUAREVIAQuote instead.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, Cu" +
            "stomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a" +
            "")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// Lookup by price at DispId 1. round_to_better is an optional parameter defaulting to
        /// true, so get_ItemByPrice(p) compiles as get_ItemByPrice(p, true); passing false is the
        /// only way to ask for the other behaviour. Both arguments are In only, and the bool is
        /// converted to the COM boolean type by default marshaling.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName()]
        public virtual extern QUAREVIA.QUAREVIAQuote get_ItemByPrice([System.Runtime.InteropServices.InAttribute()] double price_, [System.Runtime.InteropServices.InAttribute()] bool round_to_better = true);
        /// <summary>
        /// Count is a COM call on every read.
        /// </summary>
        public virtual extern int Count { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Positional access to QUAREVIAQuote items; index base and out-of-range handling come from
        /// the COM object.
        /// </summary>
        public virtual extern QUAREVIA.QUAREVIAQuote this[int index] { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
    }

    /// <summary>
    /// Enumeration-only wrapper for a symbol collection under its own CLSID.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.Guid("89289DB8-D0E4-41AD-BFBA-0014E14FCA41")]
    public class QUAREVIADataSourceSymbolsClass : QUAREVIA.ICQGDataSourceSymbols, QUAREVIA.QUAREVIADataSourceSymbols, System.Collections.IEnumerable { // QUAREVIADataSourceSymbolsClass
        
        /// <summary>
        /// Only GetEnumerator is declared, so foreach is the way to read these items.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, Cu" +
            "stomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a" +
            "")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Collection of data sources looked up by abbreviation, plus enumeration.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.Guid("7A52CB1D-B85F-4099-AFAD-613A5FE51222")]
    public class QUAREVIADataSourcesClass : QUAREVIA.ICQGDataSources, QUAREVIA.QUAREVIADataSources, System.Collections.IEnumerable { // QUAREVIADataSourcesClass
        
        /// <summary>
        /// Same DISPID_NEWENUM enumeration as the rest of the collections.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, Cu" +
            "stomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a" +
            "")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// Abbreviation lookup at DispId 1; the abbreviation crosses as a BSTR and the result is
        /// wrapped as the QUAREVIADataSource interface, with only this get_ form declared on the
        /// class.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName()]
        public virtual extern QUAREVIA.QUAREVIADataSource get_ItemByAbbreviation([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string data_source_abbreviation);
    }
}
