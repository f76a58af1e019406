/*
 * A COM status bar control class, where TypeLibType 34 is FControl | FCanCreate, with events
 * raised through _DTXSBAREvents.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace Tx4oleLib
{
	[Guid("B6A084EA-BF8F-101C-AED5-00608CF525A5")]
	[ComSourceInterfaces("Tx4oleLib._DTXSBAREvents\0\0")]
	[TypeLibType(34)]
	[ClassInterface(ClassInterfaceType.None)]
	[ComImport]
	public partial class TXStatusBarClass : _DTXSBAR, TXStatusBar, _DTXSBAREvents_Event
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
