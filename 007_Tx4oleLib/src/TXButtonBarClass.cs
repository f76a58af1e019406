/*
 * A COM button bar control class, where TypeLibType 34 is FControl | FCanCreate, with events
 * raised through _DTXBBAREvents.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace Tx4oleLib
{
	[ComSourceInterfaces("Tx4oleLib._DTXBBAREvents\0\0")]
	[ClassInterface(ClassInterfaceType.None)]
	[Guid("B6A084E0-BF8F-101C-AED5-00608CF525A5")]
	[TypeLibType(34)]
	[ComImport]
	public partial class TXButtonBarClass : _DTXBBAR, TXButtonBar, _DTXBBAREvents_Event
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
