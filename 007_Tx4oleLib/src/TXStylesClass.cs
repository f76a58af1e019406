/*
 * A creatable COM class behind IStyles: Item looks up a style by name and GetEnumerator supports
 * foreach, and each forwards to the COM object.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace Tx4oleLib
{
	/// <summary>
	/// DefaultMember Item with DISPID 0 lets late-bound callers index the collection by style name.
	/// </summary>
	[DefaultMember("Item")]
	[Guid("A8A0F661-1FAE-11D6-9E2A-004005A9ABD2")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(2)]
	[ComImport]
	public class TXStylesClass : IStyles, TXStyles, System.Collections.IEnumerable
	{
		[DispId(0)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object Item([MarshalAs(UnmanagedType.BStr)][In] string StyleName);

		/// <summary>
		/// EnumeratorToEnumVariantMarshaler turns the returned IEnumVARIANT into a .NET
		/// IEnumerator.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		[DispId(-4)]
		public virtual extern System.Collections.IEnumerator GetEnumerator();
	}
}
