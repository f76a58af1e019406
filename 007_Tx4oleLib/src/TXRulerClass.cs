/*
 * A COM ruler control class, where TypeLibType 34 is FControl | FCanCreate, with events raised
 * through _DTXRULEREvents.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace Tx4oleLib
{
	[Guid("B6A084E5-BF8F-101C-AED5-00608CF525A5")]
	[ClassInterface(ClassInterfaceType.None)]
	[ComImport]
	[TypeLibType(34)]
	[ComSourceInterfaces("Tx4oleLib._DTXRULEREvents\0\0")]
	public partial class TXRulerClass : _DTXRULER, TXRuler, _DTXRULEREvents_Event
	{
		/// <summary>
		/// DISPID -552 is the standard about-box id, and the extern body forwards the call to the
		/// COM object.
		/// </summary>
		[DispId(-552)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void AboutBox();
	}
}
