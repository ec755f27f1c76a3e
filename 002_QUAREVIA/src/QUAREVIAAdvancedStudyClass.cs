/*
 * Wraps a COM advanced study that can be enumerated, carries named Tag values and maps a date to
 * an int index.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;

namespace QUAREVIA
{
	[ComImport, Guid("2A062237-4A45-4A02-B5E5-58DDC794F514"), ClassInterface(ClassInterfaceType.None)]
	public class QUAREVIAAdvancedStudyClass : ICQGAdvancedStudy, QUAREVIAAdvancedStudy, IEnumerable
	{
		[MethodImpl(MethodImplOptions.InternalCall), DispId(-4)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		extern public virtual IEnumerator GetEnumerator();
		/// <summary>
		/// Tag is a property indexed by name, and the getter returns a VARIANT marshaled as object.
		/// It shares dispatch id 7 with set_Tag, so the two act as one get and put pair.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(7)]
		[return: MarshalAs(UnmanagedType.Struct)]
		extern public virtual object get_Tag([MarshalAs(UnmanagedType.BStr), In] string tag_name);
		[MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(7)]
		extern public virtual void set_Tag([MarshalAs(UnmanagedType.BStr), In] string tag_name, [In, MarshalAs(UnmanagedType.Struct)] object pVal);
		/// <summary>
		/// The COM object computes the int index for date_.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(11)]
		extern public virtual int IndexForDate([In] DateTime date_);
	}
}
