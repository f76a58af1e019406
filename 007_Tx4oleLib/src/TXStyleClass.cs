/*
 * A creatable COM class behind IStyle, whose extern methods each forward to the COM object under
 * the same DISPID as the interface, so the class and IStyle stay in step.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace Tx4oleLib
{
	/// <summary>
	/// ComImport with this CLSID makes new TXStyleClass() create the COM object; TypeLibType 2 is
	/// FCanCreate, and ClassInterfaceType.None exposes the class only through its interfaces.
	/// </summary>
	[Guid("A8A0F663-1FAE-11D6-9E2A-004005A9ABD2")]
	[ClassInterface(ClassInterfaceType.None)]
	[ComImport]
	[TypeLibType(2)]
	public class TXStyleClass : IStyle, TXStyle
	{
		[DispId(1)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Apply();

		/// <summary>
		/// The getter and setter share DISPID 24 as one indexed property, so changing only one of
		/// the two DISPIDs would point them at different properties.
		/// </summary>
		[DispId(24)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern short get_TabType(short index);

		[DispId(24)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void set_TabType(short index, short p1);

		/// <summary>
		/// The bullet value crosses as a VARIANT, boxed in object.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[return: MarshalAs(UnmanagedType.Struct)]
		[DispId(25)]
		public virtual extern object get_BulletAttribute(BulletConstants Attribute);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(25)]
		public virtual extern void set_BulletAttribute(BulletConstants Attribute, [MarshalAs(UnmanagedType.Struct)][In] object p1);

		/// <summary>
		/// Numbering attributes follow the same VARIANT get/set pattern under DISPID 26.
		/// </summary>
		[DispId(26)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object get_NumberingAttribute(NumberingConstants Attribute);

		[DispId(26)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void set_NumberingAttribute(NumberingConstants Attribute, [MarshalAs(UnmanagedType.Struct)][In] object p1);
	}
}
