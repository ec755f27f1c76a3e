/*
 * Wraps a COM collection of advanced studies that supports foreach and lookup by a string id, both
 * handled by the COM object.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;

namespace QUAREVIA
{
	[ComImport, Guid("F2CC525A-EF90-4E2B-A521-E6A6FD7EBFA3"), ClassInterface(ClassInterfaceType.None)]
	public class QUAREVIAAdvancedStudiesClass : ICQGAdvancedStudies, QUAREVIAAdvancedStudies, IEnumerable
	{
		[MethodImpl(MethodImplOptions.InternalCall), DispId(-4)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		extern public virtual IEnumerator GetEnumerator();
		/// <summary>
		/// The get_ prefix with SpecialName marks an indexed property accessor. id_ is sent as a
		/// BSTR and the study returns as an interface pointer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(1)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern public virtual QUAREVIAAdvancedStudy get_ItemById([In, MarshalAs(UnmanagedType.BStr)] string id_);
	}
}
