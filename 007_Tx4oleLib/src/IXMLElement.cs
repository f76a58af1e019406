/*
 * A late-bound XML element: Select acts on the element, and child elements are added, removed or
 * fetched by element name plus an optional index. Each call goes through IDispatch by its DISPID
 * rather than by vtable slot.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace Tx4oleLib
{
	[Guid("CF9A05E2-BDAC-11D5-9E29-004005A9ABD2")]
	[ComImport]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[TypeLibType(4096)]
	[DefaultMember("Text")]
	public interface IXMLElement
	{
		[DispId(1)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void Select();

		/// <summary>
		/// The child is passed as IDispatch, while before and after are optional VARIANTs, and an
		/// omitted one is sent as a missing value.
		/// </summary>
		[DispId(2)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		short AddChild([MarshalAs(UnmanagedType.IDispatch)] [In] object XMLElement, [MarshalAs(UnmanagedType.Struct)] [In] [Optional] object before, [MarshalAs(UnmanagedType.Struct)] [In] [Optional] object after);

		[DispId(3)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		short RemoveChild([MarshalAs(UnmanagedType.BStr)] [In] string ElementName, [MarshalAs(UnmanagedType.Struct)] [In] [Optional] object index);

		/// <summary>
		/// Looks up a child by name and optional index, and returns it as an untyped IDispatch
		/// object.
		/// </summary>
		[DispId(5)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		object ChildItem([MarshalAs(UnmanagedType.BStr)] [In] string ElementName, [MarshalAs(UnmanagedType.Struct)] [In] [Optional] object index);
	}
}
