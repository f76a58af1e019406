/*
 * An indexed collection of XML elements: Item reads by integer index as the DISPID 0 default
 * member, Add and Remove change the list, InputItem returns one element object, and the DISPID -4
 * enumerator lets foreach walk it. Each call is resolved through IDispatch by DISPID.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace Tx4oleLib
{
	[Guid("CF9A05E0-BDAC-11D5-9E29-004005A9ABD2")]
	[ComImport]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[TypeLibType(4096)]
	[DefaultMember("Item")]
	public interface IXMLElements : System.Collections.IEnumerable
	{
		/// <summary>
		/// Returns the element as an untyped IDispatch object, which the caller casts as needed.
		/// </summary>
		[DispId(0)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		object Item(int index);

		/// <summary>
		/// Uses the same optional before/after VARIANT pattern as IXMLElement.AddChild, so omitted
		/// positions are sent as missing values.
		/// </summary>
		[DispId(2)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		short Add([MarshalAs(UnmanagedType.IDispatch)] [In] object XMLElement, [MarshalAs(UnmanagedType.Struct)] [In] [Optional] object before, [MarshalAs(UnmanagedType.Struct)] [In] [Optional] object after);

		[DispId(3)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		short Remove(int index);

		[DispId(4)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		object InputItem();

		/// <summary>
		/// Wraps the COM IEnumVARIANT as a .NET IEnumerator so that foreach works.
		/// </summary>
		[DispId(-4)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		new System.Collections.IEnumerator GetEnumerator();
	}
}
