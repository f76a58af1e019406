// Declarations that the interop classes of this library implement and that no file held: the
// dispatch interface of the text control, the interfaces named after each control class, and the
// event interfaces through which handlers attach to the control's events.
using System.Runtime.InteropServices;

namespace Tx4oleLib
{
	/// <summary>
	/// Dispatch interface of the text control, with the members that TXTextControlClass holds.
	/// </summary>
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FHidden)]
	public interface _DTX4OLE
	{
		/// <summary>
		/// Calls through this interface go through IDispatch::Invoke with the DispId, as
		/// InterfaceIsIDispatch sets. Each member is therefore matched to the control by its
		/// DispId, not by its place in the list, and changing a number sends the call to another
		/// member or makes it fail. The negative ids, -550 for Refresh and -552 for AboutBox, are
		/// the standard ids OLE Automation reserves for those stock members.
		/// </summary>
		[DispId(-550)]
		void Refresh();
		[DispId(83)]
		void PrintPage(short PageNumber);
		[DispId(84)]
		bool ParagraphDialog();
		[DispId(85)]
		bool FontDialog();
		[DispId(86)]
		void FindReplace(short TypeOfDialog);
		[DispId(87)]
		bool Undo();
		[DispId(88)]
		bool Redo();
		[DispId(89)]
		bool VTSpellCheck();
		[DispId(90)]
		void Clip(short Action);
		/// <summary>
		/// BStr marshals the file name as a BSTR, and Struct marshals the object as a VARIANT.
		/// Optional lets a C# caller leave Extended out, in which case the compiler passes
		/// Type.Missing in its place.
		/// </summary>
		[DispId(91)]
		bool RTFImport([MarshalAs(UnmanagedType.BStr)] string FileName, [Optional][MarshalAs(UnmanagedType.Struct)] object Extended);
		[DispId(92)]
		bool RTFExport([MarshalAs(UnmanagedType.BStr)] string FileName);
		[DispId(93)]
		bool TextImport([MarshalAs(UnmanagedType.BStr)] string FileName);
		[DispId(94)]
		bool TextExport([MarshalAs(UnmanagedType.BStr)] string FileName);
		[DispId(95)]
		bool FieldInsert([MarshalAs(UnmanagedType.BStr)] string FieldText);
		[DispId(96)]
		bool FieldDelete(bool DeleteTotal);
		/// <summary>
		/// hWnd travels as a 32-bit int under the type library's OLE_HANDLE alias. The short that
		/// comes back has the same type as the ids that ObjectDelete and ObjectNext take.
		/// </summary>
		[DispId(97)]
		short ObjectInsertAsChar([ComAliasName("stdole.OLE_HANDLE")] int hWnd, [MarshalAs(UnmanagedType.BStr)] string FileName, int TextPos, short ScaleX, short ScaleY, short ImageDisplayMode, short ImageSaveMode, [Optional][MarshalAs(UnmanagedType.Struct)] object KindOfObject);
		[DispId(98)]
		short ObjectInsertFixed([ComAliasName("stdole.OLE_HANDLE")] int hWnd, [MarshalAs(UnmanagedType.BStr)] string FileName, int PosX, int PosY, short ScaleX, short ScaleY, short ImageDisplayMode, short ImageSaveMode, short SizeMode, short Textflow, short DistanceL, short DistanceT, short DistanceR, short DistanceB, [Optional][MarshalAs(UnmanagedType.Struct)] object KindOfObject);
		/// <summary>
		/// Load and Save take the same four arguments, and each returns an int. The last three are
		/// optional VARIANTs, so a call may pass only FileName.
		/// </summary>
		[DispId(99)]
		int Load([MarshalAs(UnmanagedType.BStr)] string FileName, [Optional][MarshalAs(UnmanagedType.Struct)] object Offset, [Optional][MarshalAs(UnmanagedType.Struct)] object Format, [Optional][MarshalAs(UnmanagedType.Struct)] object CurSelection);
		[DispId(100)]
		int Save([MarshalAs(UnmanagedType.BStr)] string FileName, [Optional][MarshalAs(UnmanagedType.Struct)] object Offset, [Optional][MarshalAs(UnmanagedType.Struct)] object Format, [Optional][MarshalAs(UnmanagedType.Struct)] object CurSelection);
		[DispId(101)]
		bool ObjectDelete(short ObjectId);
		[DispId(102)]
		short ObjectNext(short ObjectId, short ObjectGroup);
		[DispId(104)]
		bool ViewNextHighlight();
		[DispId(108)]
		short TableInsert(short Rows, short Columns, int TextPos, [Optional][MarshalAs(UnmanagedType.Struct)] object TableId);
		[DispId(109)]
		bool TableDeleteLines();
		/// <summary>
		/// A property with a parameter appears as a get_ and set_ pair sharing one DispId. Invoke
		/// tells them apart by property-get or property-put, and the setter's last argument, p1
		/// here, is the new value. Such a pair must keep matching DispIds and index parameters, or
		/// one half reaches a different member.
		/// </summary>
		[DispId(112)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object get_LoadSaveAttribute(LoadSaveAttributeConstants Attribute);
		[DispId(112)]
		void set_LoadSaveAttribute(LoadSaveAttributeConstants Attribute, [MarshalAs(UnmanagedType.Struct)] object p1);
		[DispId(114)]
		bool TableAttrDialog();
		/// <summary>
		/// get_TableColumns, get_TableRows, get_TableCellStart and get_TableCellLength have no set_
		/// partner, so these values can only be read through this interface.
		/// </summary>
		[DispId(117)]
		short get_TableColumns(short TableId);
		[DispId(118)]
		short get_TableRows(short TableId);
		[DispId(119)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string get_TableCellText(short TableId, short Row, short Column);
		/// <summary>
		/// Here the new value comes after the three index arguments, as p3, following the same rule
		/// that the put's value is the last parameter.
		/// </summary>
		[DispId(119)]
		void set_TableCellText(short TableId, short Row, short Column, [MarshalAs(UnmanagedType.BStr)] string p3);
		[DispId(124)]
		short get_FieldEditAttr(short FieldId);
		[DispId(124)]
		void set_FieldEditAttr(short FieldId, short p1);
		[DispId(125)]
		short FieldNext(short FieldId, short FieldGroup);
		[DispId(126)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object get_FieldData(short FieldId);
		[DispId(126)]
		void set_FieldData(short FieldId, [MarshalAs(UnmanagedType.Struct)] object p1);
		/// <summary>
		/// LoadFromMemory takes the buffer as a VARIANT, and SaveToMemory hands one back, so what
		/// type sits inside is up to the control, not these declarations.
		/// </summary>
		[DispId(127)]
		bool LoadFromMemory([MarshalAs(UnmanagedType.Struct)] object DataBuffer, [Optional][MarshalAs(UnmanagedType.Struct)] object Format, [Optional][MarshalAs(UnmanagedType.Struct)] object CurSelection);
		[DispId(128)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object SaveToMemory([Optional][MarshalAs(UnmanagedType.Struct)] object Format, [Optional][MarshalAs(UnmanagedType.Struct)] object CurSelection);
		[DispId(129)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object get_TableCellAttribute(short TableId, short Row, short Column, TableCellAttributeConstants Attribute);
		[DispId(129)]
		void set_TableCellAttribute(short TableId, short Row, short Column, TableCellAttributeConstants Attribute, [MarshalAs(UnmanagedType.Struct)] object p4);
		[DispId(130)]
		int Find([MarshalAs(UnmanagedType.BStr)] string FindWhat, [Optional][MarshalAs(UnmanagedType.Struct)] object Start, [Optional][MarshalAs(UnmanagedType.Struct)] object Options);
		/// <summary>
		/// TableId is a ref parameter, marshalled by reference, so the control can write into the
		/// caller's variable as well as return a short.
		/// </summary>
		[DispId(131)]
		short TableNext(short EnumerationNumber, ref short TableId);
		[DispId(132)]
		int get_TableCellStart(short TableId, short Row, short Column);
		[DispId(133)]
		int get_TableCellLength(short TableId, short Row, short Column);
		[DispId(137)]
		bool HeaderFooterActivate(HeaderFooterConstants HeaderFooter);
		[DispId(138)]
		bool HeaderFooterSelect(HeaderFooterConstants HeaderFooter);
		[DispId(141)]
		int get_HeaderFooterPosition(HeaderFooterConstants HeaderFooter);
		[DispId(141)]
		void set_HeaderFooterPosition(HeaderFooterConstants HeaderFooter, int p1);
		[DispId(142)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object get_FieldTypeData(short FieldId);
		[DispId(142)]
		void set_FieldTypeData(short FieldId, [MarshalAs(UnmanagedType.Struct)] object p1);
		[DispId(143)]
		bool FieldGoto(FieldTypeConstants FieldType, [MarshalAs(UnmanagedType.Struct)] object FieldIdOrName);
		/// <summary>
		/// The getter returns and the setter takes FieldTypeConstants, an enum, where most other
		/// field members use short ids and VARIANTs.
		/// </summary>
		[DispId(144)]
		FieldTypeConstants get_FieldType(short FieldId);
		[DispId(144)]
		void set_FieldType(short FieldId, FieldTypeConstants p1);
		[DispId(147)]
		bool ResetContents();
		[DispId(148)]
		int InputPosFromPoint(int X, int Y);
		[DispId(149)]
		void PrintDoc([MarshalAs(UnmanagedType.BStr)] string DocName, short FromPage, short ToPage, short Copies);
		[DispId(153)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object get_BulletAttribute(BulletConstants Attribute);
		[DispId(153)]
		void set_BulletAttribute(BulletConstants Attribute, [MarshalAs(UnmanagedType.Struct)] object p1);
		[DispId(154)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object get_NumberingAttribute(NumberingConstants Attribute);
		[DispId(154)]
		void set_NumberingAttribute(NumberingConstants Attribute, [MarshalAs(UnmanagedType.Struct)] object p1);
		[DispId(156)]
		bool ListAttrDialog();
		[DispId(157)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object SaveToMemoryBuffer([MarshalAs(UnmanagedType.Struct)] object DataBuffer, [Optional][MarshalAs(UnmanagedType.Struct)] object Format, [Optional][MarshalAs(UnmanagedType.Struct)] object CurSelection);
		[DispId(158)]
		bool TableDeleteColumn();
		[DispId(159)]
		bool TableInsertLines(TableInsertConstants Position, short Lines);
		[DispId(160)]
		bool TableInsertColumn(TableInsertConstants Position);
		[DispId(164)]
		int GetBaseLinePos(int Line);
		[DispId(165)]
		int GetCharFromLine(int Line);
		[DispId(166)]
		int GetLineCount();
		[DispId(167)]
		int GetLineFromChar(int Char);
		[DispId(168)]
		int GetLineFromPoint(int X, int Y);
		[DispId(169)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object GetLineRect(int Line);
		[DispId(170)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object GetTextExtent();
		[DispId(171)]
		short get_CaretWidth(short Caret);
		[DispId(171)]
		void set_CaretWidth(short Caret, short p1);
		[DispId(173)]
		bool TabDialog();
		[DispId(174)]
		bool StyleDialog();
		/// <summary>
		/// The result is marshalled as an IDispatch pointer and reaches managed code as a plain
		/// object. Casting it to a COM interface asks the object by QueryInterface for that
		/// interface's Guid.
		/// </summary>
		[DispId(177)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		object XMLElements([MarshalAs(UnmanagedType.BStr)] string ElementName);
		[DispId(183)]
		bool EnableAutomationServer();
		[DispId(-552)]
		void AboutBox();
	}

	/// <summary>
	/// ComVisible(false) keeps this interface out of anything exported to COM. It exists so managed
	/// code can attach handlers to the five events, which TXTextControlClass declares under the
	/// same names and delegate types.
	/// </summary>
	[ComVisible(false)]
	public interface _DTX4OLEEvents_Event
	{
		event _DTX4OLEEvents_ViewClickedEventHandler ViewClicked;
		event _DTX4OLEEvents_ViewWordDblClickedEventHandler ViewWordDblClicked;
		event _DTX4OLEEvents_XMLInvalidEventHandler XMLInvalid;
		event _DTX4OLEEvents_XMLNotWellFormedEventHandler XMLNotWellFormed;
		event _DTX4OLEEvents_ZoomedEventHandler Zoomed;
	}

	/// <summary>
	/// Joins the dispatch members and the managed events into one type, so a single reference
	/// reaches both. The example program checks that _DTX4OLE is assignable from it.
	/// </summary>
	public interface TXTextControl : _DTX4OLE, _DTX4OLEEvents_Event
	{
	}

	[ComVisible(false)]
	public interface _DTXBBAREvents_Event
	{
		event _DTXBBAREvents_MouseDownEventHandler MouseDown;
		event _DTXBBAREvents_MouseMoveEventHandler MouseMove;
		event _DTXBBAREvents_MouseUpEventHandler MouseUp;
	}

	/// <summary>
	/// ComImport with the Guid marks this as a COM interface whose IID is that Guid. CoClass lets
	/// C# code write new TXButtonBar(), which creates a TXButtonBarClass instance and returns it as
	/// this interface.
	/// </summary>
	[Guid("B6A084E1-BF8F-101C-AED5-00608CF525A5")]
	[CoClass(typeof(TXButtonBarClass))]
	[ComImport]
	public interface TXButtonBar : _DTXBBAR, _DTXBBAREvents_Event
	{
	}

	[ComVisible(false)]
	public interface _DTXRULEREvents_Event
	{
		event _DTXRULEREvents_MouseDownEventHandler MouseDown;
		event _DTXRULEREvents_MouseMoveEventHandler MouseMove;
		event _DTXRULEREvents_MouseUpEventHandler MouseUp;
	}

	/// <summary>
	/// Built the same way as TXButtonBar, pairing the ruler's dispatch interface with its three
	/// mouse events.
	/// </summary>
	[Guid("B6A084E6-BF8F-101C-AED5-00608CF525A5")]
	[CoClass(typeof(TXRulerClass))]
	[ComImport]
	public interface TXRuler : _DTXRULER, _DTXRULEREvents_Event
	{
	}

	[ComVisible(false)]
	public interface _DTXSBAREvents_Event
	{
		event _DTXSBAREvents_MouseDownEventHandler MouseDown;
		event _DTXSBAREvents_MouseMoveEventHandler MouseMove;
		event _DTXSBAREvents_MouseUpEventHandler MouseUp;
	}

	[Guid("B6A084EB-BF8F-101C-AED5-00608CF525A5")]
	[CoClass(typeof(TXStatusBarClass))]
	[ComImport]
	public interface TXStatusBar : _DTXSBAR, _DTXSBAREvents_Event
	{
	}

	/// <summary>
	/// TXStyle, TXStyles, TXXMLElement and TXXMLElements add no members of their own. Each only
	/// renames IStyle, IStyles, IXMLElement or IXMLElements under its own Guid and class.
	/// </summary>
	[Guid("A8A0F662-1FAE-11D6-9E2A-004005A9ABD2")]
	[CoClass(typeof(TXStyleClass))]
	[ComImport]
	public interface TXStyle : IStyle
	{
	}

	[Guid("A8A0F660-1FAE-11D6-9E2A-004005A9ABD2")]
	[CoClass(typeof(TXStylesClass))]
	[ComImport]
	public interface TXStyles : IStyles
	{
	}

	[Guid("CF9A05E2-BDAC-11D5-9E29-004005A9ABD2")]
	[CoClass(typeof(TXXMLElementClass))]
	[ComImport]
	public interface TXXMLElement : IXMLElement
	{
	}

	[Guid("CF9A05E0-BDAC-11D5-9E29-004005A9ABD2")]
	[CoClass(typeof(TXXMLElementsClass))]
	[ComImport]
	public interface TXXMLElements : IXMLElements
	{
	}
}
