/*
 * Declares managed views of COM dispatch interfaces and event-handler delegate types from a type
 * library, so .NET code can call into the controls and receive their events. Three control
 * interfaces each expose only the stock AboutBox method. Each is paired with an event interface
 * whose MouseDown, MouseMove and MouseUp methods carry the standard stock mouse-event dispatch
 * IDs. Each event interface is followed by three delegates whose parameters match its methods one
 * for one, and five further delegates cover view, XML and zoom events. Nothing here holds state;
 * calls are routed through IDispatch using the declared Guid and DispId values.
 */
namespace Tx4oleLib {
    // Tx4oleLib._DTX4OLEEvents
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DTX4OLEEvents_ViewClickedEventHandler(short FieldType, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string FieldContents);
    /// <summary>
    /// SelectedText is passed by reference as a BSTR, so a handler may assign a new string and the
    /// updated value is marshaled back to the caller instead of being read-only.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DTX4OLEEvents_ViewWordDblClickedEventHandler([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string SelectedText);
    /// <summary>
    /// Description and CancelDisplay are both by reference, so a handler's changes to either flow
    /// back to the raiser; FilePos and Scode arrive by value and edits to them are lost.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DTX4OLEEvents_XMLInvalidEventHandler(int FilePos, int Scode, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string Description, ref bool CancelDisplay);
    /// <summary>
    /// Same shape as the invalid-XML delegate, with LineNumber and LinePos added before Scode and a
    /// URL string added after Description. URL is marshaled as a BSTR by value, so, unlike
    /// Description, a handler's assignment to it is not returned.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DTX4OLEEvents_XMLNotWellFormedEventHandler(int FilePos, int LineNumber, int LinePos, int Scode, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string Description, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string URL, ref bool CancelDisplay);
    /// <summary>
    /// Takes no arguments, so any detail a handler needs must be read from the control after the
    /// event.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DTX4OLEEvents_ZoomedEventHandler();

    // Tx4oleLib._DTXBBAR
    [System.Runtime.InteropServices.Guid("B6A084E1-BF8F-101C-AED5-00608CF525A5")]
    [System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable | System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ComImport()]
    public interface _DTXBBAR {
        /// <summary>
        /// -552 is the standard OLE dispatch ID for the stock AboutBox method, so late-bound calls
        /// reach it by ID rather than by name. PreserveSig with InternalCall gives the method no
        /// managed body and leaves the call to the runtime's COM interop layer.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute((int)-552)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void AboutBox();
    }

    // Tx4oleLib._DTXBBAREvents
    [System.Runtime.InteropServices.Guid("B6A084E2-BF8F-101C-AED5-00608CF525A5")]
    [System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.ComImport()]
    public interface _DTXBBAREvents {
        /// <summary>
        /// This event interface is dispatchable but not hidden, unlike its control interface. -605
        /// is the stock MouseDown dispatch ID, and X and Y carry stdole's pixel coordinate aliases,
        /// so both are in pixels.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute((int)-605)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void MouseDown(short Button, short Shift, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_XPOS_PIXELS")] int X, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_YPOS_PIXELS")] int Y);
        /// <summary>
        /// -606 is the stock MouseMove dispatch ID. Button and Shift are 16-bit values following
        /// the stock convention of a mouse-button mask and a modifier-key mask.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute((int)-606)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void MouseMove(short Button, short Shift, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_XPOS_PIXELS")] int X, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_YPOS_PIXELS")] int Y);
        /// <summary>
        /// -607 is the stock MouseUp dispatch ID. Dispatch events are matched by ID, so renaming
        /// the method is harmless, but changing -607 would stop MouseUp calls from reaching it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute((int)-607)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void MouseUp(short Button, short Shift, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_XPOS_PIXELS")] int X, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_YPOS_PIXELS")] int Y);
    }
    /// <summary>
    /// ComVisible(false) keeps this delegate out of COM exports; its parameter list matches
    /// MouseDown above, including the pixel aliases on X and Y.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DTXBBAREvents_MouseDownEventHandler(short Button, short Shift, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_XPOS_PIXELS")] int X, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_YPOS_PIXELS")] int Y);
    /// <summary>
    /// Parameters match MouseMove in order and type, so a handler can take the event's arguments
    /// unchanged.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DTXBBAREvents_MouseMoveEventHandler(short Button, short Shift, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_XPOS_PIXELS")] int X, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_YPOS_PIXELS")] int Y);
    /// <summary>
    /// Parameters match MouseUp; all four are by value, so nothing a handler does is returned to
    /// the control.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DTXBBAREvents_MouseUpEventHandler(short Button, short Shift, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_XPOS_PIXELS")] int X, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_YPOS_PIXELS")] int Y);

    // Tx4oleLib._DTXRULER
    [System.Runtime.InteropServices.Guid("B6A084E6-BF8F-101C-AED5-00608CF525A5")]
    [System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable | System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ComImport()]
    public interface _DTXRULER {
        /// <summary>
        /// Same stock AboutBox ID as the first control. The Guid is the interface ID used when
        /// casting a COM object to this type, so it must match the control's registration or the
        /// cast fails.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute((int)-552)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void AboutBox();
    }

    // Tx4oleLib._DTXRULEREvents
    [System.Runtime.InteropServices.Guid("B6A084E7-BF8F-101C-AED5-00608CF525A5")]
    [System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.ComImport()]
    public interface _DTXRULEREvents {
        /// <summary>
        /// Mouse-down event for the ruler control, with the same stock ID -605 and pixel
        /// coordinates as the other event interfaces.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute((int)-605)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void MouseDown(short Button, short Shift, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_XPOS_PIXELS")] int X, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_YPOS_PIXELS")] int Y);
        /// <summary>
        /// Stock MouseMove ID -606. Button and Shift are shorts here, as in the type library, so
        /// widening them would break the dispatch signature.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute((int)-606)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void MouseMove(short Button, short Shift, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_XPOS_PIXELS")] int X, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_YPOS_PIXELS")] int Y);
        /// <summary>
        /// Stock MouseUp ID -607. The interface's own Guid differs from the ruler control
        /// interface's, so the event sink and the control are looked up separately.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute((int)-607)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void MouseUp(short Button, short Shift, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_XPOS_PIXELS")] int X, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_YPOS_PIXELS")] int Y);
    }
    /// <summary>
    /// ComVisible(false) delegate for the ruler's mouse-down event; its signature copies MouseDown
    /// above.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DTXRULEREvents_MouseDownEventHandler(short Button, short Shift, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_XPOS_PIXELS")] int X, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_YPOS_PIXELS")] int Y);
    /// <summary>
    /// Delegate for the ruler's mouse-move event, with the same parameter order Button, Shift, X,
    /// Y.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DTXRULEREvents_MouseMoveEventHandler(short Button, short Shift, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_XPOS_PIXELS")] int X, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_YPOS_PIXELS")] int Y);
    /// <summary>
    /// Delegate for the ruler's mouse-up event; X and Y keep the stdole pixel aliases of the
    /// interface method.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DTXRULEREvents_MouseUpEventHandler(short Button, short Shift, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_XPOS_PIXELS")] int X, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_YPOS_PIXELS")] int Y);

    // Tx4oleLib._DTXSBAR
    [System.Runtime.InteropServices.Guid("B6A084EB-BF8F-101C-AED5-00608CF525A5")]
    [System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable | System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ComImport()]
    public interface _DTXSBAR {
        /// <summary>
        /// Stock AboutBox for the third control, again the only method on an interface marked
        /// hidden and dispatchable.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute((int)-552)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void AboutBox();
    }

    // Tx4oleLib._DTXSBAREvents
    [System.Runtime.InteropServices.Guid("B6A084EC-BF8F-101C-AED5-00608CF525A5")]
    [System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.ComImport()]
    public interface _DTXSBAREvents {
        /// <summary>
        /// Mouse-down event for the third control, with stock ID -605 and X and Y in pixels via the
        /// stdole aliases.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute((int)-605)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void MouseDown(short Button, short Shift, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_XPOS_PIXELS")] int X, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_YPOS_PIXELS")] int Y);
        /// <summary>
        /// Stock MouseMove ID -606, with the same Button and Shift conventions as the other
        /// controls' events.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute((int)-606)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void MouseMove(short Button, short Shift, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_XPOS_PIXELS")] int X, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_YPOS_PIXELS")] int Y);
        /// <summary>
        /// Stock MouseUp ID -607; this completes the press, move and release trio that all three
        /// event interfaces declare identically.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute((int)-607)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void MouseUp(short Button, short Shift, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_XPOS_PIXELS")] int X, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_YPOS_PIXELS")] int Y);
    }
    /// <summary>
    /// Delegate for the third control's mouse-down event, not exposed to COM, matching MouseDown
    /// parameter for parameter.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DTXSBAREvents_MouseDownEventHandler(short Button, short Shift, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_XPOS_PIXELS")] int X, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_YPOS_PIXELS")] int Y);
    /// <summary>
    /// Delegate for the third control's mouse-move event; its signature is identical to the other
    /// two mouse-move delegates, but the types are distinct and not interchangeable.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DTXSBAREvents_MouseMoveEventHandler(short Button, short Shift, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_XPOS_PIXELS")] int X, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_YPOS_PIXELS")] int Y);
    /// <summary>
    /// Delegate for the third control's mouse-up event, taking the same four by-value arguments as
    /// its interface method.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DTXSBAREvents_MouseUpEventHandler(short Button, short Shift, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_XPOS_PIXELS")] int X, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_YPOS_PIXELS")] int Y);
}
