/*
 * COM class for an expression request. Sub-expressions are added with optional aliases, and the
 * alias at a given index can be read back.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
    [Guid("EC27194C-EC5E-41E6-A299-5552F0809BA3")]
    [ComImport]
    [ClassInterface(ClassInterfaceType.None)]
    public class QUAREVIAExpressionRequestClass : ICQGExpressionRequest, QUAREVIAExpressionRequest
    {
        /// <summary>
        /// Getter of an indexed property that returns the alias stored at index_ as a BSTR.
        /// </summary>
        [SpecialName]
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_SubExpressionAlias([In] int index_);
        /// <summary>
        /// Both strings cross as BSTRs. alias_ is optional, and when it is omitted the declared
        /// default is passed.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(15)]
        public virtual extern void AddSubExpression([In][MarshalAs(UnmanagedType.BStr)] string sub_expression, [In][MarshalAs(UnmanagedType.BStr)][Optional][DefaultParameterValue("")] string alias_);
    }
}
