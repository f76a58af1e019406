/*
 * A collection of styles that Item fetches by name as the DISPID 0 default member, and that
 * foreach walks through the DISPID -4 enumerator.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace Tx4oleLib
{
	[Guid("A8A0F660-1FAE-11D6-9E2A-004005A9ABD2")]
	[ComImport]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[TypeLibType(4096)]
	[DefaultMember("Item")]
	public interface IStyles : System.Collections.IEnumerable
	{
		/// <summary>
		/// The name goes out as a BSTR, and the style comes back as an untyped IDispatch object.
		/// </summary>
		[DispId(0)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		object Item([MarshalAs(UnmanagedType.BStr)] [In] string StyleName);

		/// <summary>
		/// The custom marshaler wraps the COM IEnumVARIANT as a .NET IEnumerator, and new hides the
		/// IEnumerable method with this one.
		/// </summary>
		[DispId(-4)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		new System.Collections.IEnumerator GetEnumerator();
	}
}
