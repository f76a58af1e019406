/*
 * A late-bound view of one style object: Apply acts on the style, and getter/setter pairs read and
 * write indexed tab types plus bullet and numbering attributes. Each pair shares one DISPID, so
 * the getter and setter reach the same COM property, and the enum argument picks which attribute
 * the VARIANT value belongs to.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace Tx4oleLib
{
	/// <summary>
	/// TypeLibType 4096 is FDispatchable, and InterfaceIsIDispatch sends every call through
	/// IDispatch::Invoke by DISPID, so the DispId values, not the method order, must match the COM
	/// type.
	/// </summary>
	[Guid("A8A0F662-1FAE-11D6-9E2A-004005A9ABD2")]
	[ComImport]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[TypeLibType(4096)]
	public interface IStyle
	{
		[DispId(1)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void Apply();

		/// <summary>
		/// An indexed property: index picks the tab, and a short tab type is returned or stored.
		/// </summary>
		[DispId(24)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		short get_TabType(short index);

		[DispId(24)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void set_TabType(short index, short p1);

		/// <summary>
		/// The value crosses as a VARIANT and arrives as a boxed object, which the caller must
		/// cast.
		/// </summary>
		[DispId(25)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object get_BulletAttribute(BulletConstants Attribute);

		[DispId(25)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void set_BulletAttribute(BulletConstants Attribute, [MarshalAs(UnmanagedType.Struct)] [In] object p1);

		[DispId(26)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object get_NumberingAttribute(NumberingConstants Attribute);

		[DispId(26)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void set_NumberingAttribute(NumberingConstants Attribute, [MarshalAs(UnmanagedType.Struct)] [In] object p1);
	}
}
