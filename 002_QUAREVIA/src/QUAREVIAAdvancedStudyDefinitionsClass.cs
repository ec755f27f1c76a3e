/*
 * Wraps a COM collection of advanced study definitions that supports foreach and two string
 * lookups, one by name and one by abbreviation, each resolved by the COM object.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;

namespace QUAREVIA
{
	[ComImport, Guid("FCC2A660-0FA7-4337-AC89-EC9BA4C012A8"), ClassInterface(ClassInterfaceType.None)]
	public class QUAREVIAAdvancedStudyDefinitionsClass : ICQGAdvancedStudyDefinitions, QUAREVIAAdvancedStudyDefinitions, IEnumerable
	{
		/// <summary>
		/// This follows the same new-enum pattern as the other collections: dispatch id -4, with a
		/// marshaler that adapts IEnumVARIANT to IEnumerator.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(-4)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		extern public virtual IEnumerator GetEnumerator();
		/// <summary>
		/// Dispatch ids 2 and 3 keep the name and abbreviation lookups as separate COM members.
		/// Each string is sent as a BSTR and the definition returns as an interface pointer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(2)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern public virtual QUAREVIAAdvancedStudyDefinition get_ItemByName([In, MarshalAs(UnmanagedType.BStr)] string advanced_study_name);
		[MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(3)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern public virtual QUAREVIAAdvancedStudyDefinition get_ItemByAbbreviation([In, MarshalAs(UnmanagedType.BStr)] string advanced_study_abbreviation);
	}
}
