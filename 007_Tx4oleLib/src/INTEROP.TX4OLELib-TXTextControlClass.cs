/*
 * Declares a managed class for a creatable, licensed COM control. The runtime creates it through
 * COM by the class Guid when a caller uses `new`, and forwards every bodiless extern method to
 * that COM object by its DispId. A get_/set_ pair with SpecialName and a shared DispId is one COM
 * property that takes arguments, which C# cannot declare directly. Strings cross as BSTRs and
 * object parameters as VARIANTs. Events are raised through the source interface named in
 * ComSourceInterfaces, whose string ends each interface name with a null character and closes the
 * list with a second one.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Tx4oleLib
{
	[Guid("3D6D5D2F-B9F2-101C-AED5-00608CF525A5")]
	[ComSourceInterfaces("Tx4oleLib._DTX4OLEEvents\0\0")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FControl)]
	[ClassInterface(ClassInterfaceType.None)]
	[ComImport]
	public partial class TXTextControlClass : _DTX4OLE, TXTextControl, _DTX4OLEEvents_Event
	{
		/// <summary>
		/// -550 is the standard OLE dispatch ID for Refresh, so this call reaches the control's
		/// stock repaint member rather than one of its own numbered ones. PreserveSig, here and on
		/// every member below, keeps each signature exactly as written.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(-550)]
		public virtual extern void Refresh();
		/// <summary>
		/// The page number crosses as a 16-bit short, so no page above 32767 can be named.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(83)]
		public virtual extern void PrintPage(short PageNumber);
		/// <summary>
		/// The bool result comes from the COM boolean the control returns; the control decides what
		/// true means.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(84)]
		public virtual extern bool ParagraphDialog();
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(85)]
		public virtual extern bool FontDialog();
		/// <summary>
		/// TypeOfDialog is a plain short, not an enum, so nothing here checks its range before it
		/// reaches the control.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(86)]
		public virtual extern void FindReplace(short TypeOfDialog);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(87)]
		public virtual extern bool Undo();
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(88)]
		public virtual extern bool Redo();
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(89)]
		public virtual extern bool VTSpellCheck();
		/// <summary>
		/// Action is a raw short with no named constants in this class, and it is passed through
		/// unchecked.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(90)]
		public virtual extern void Clip(short Action);
		/// <summary>
		/// Extended is optional. A C# caller may leave it out, and the compiler then sends
		/// Type.Missing, which COM receives as a VARIANT that marks the parameter as not supplied.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(91)]
		public virtual extern bool RTFImport([MarshalAs(UnmanagedType.BStr)] string FileName, [Optional][MarshalAs(UnmanagedType.Struct)] object Extended);
		/// <summary>
		/// FileName is marshalled as a BSTR, and a null string arrives as a null BSTR.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(92)]
		public virtual extern bool RTFExport([MarshalAs(UnmanagedType.BStr)] string FileName);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(93)]
		public virtual extern bool TextImport([MarshalAs(UnmanagedType.BStr)] string FileName);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(94)]
		public virtual extern bool TextExport([MarshalAs(UnmanagedType.BStr)] string FileName);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(95)]
		public virtual extern bool FieldInsert([MarshalAs(UnmanagedType.BStr)] string FieldText);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(96)]
		public virtual extern bool FieldDelete(bool DeleteTotal);
		/// <summary>
		/// hWnd carries the stdole.OLE_HANDLE alias, so it crosses as a 32-bit int. The short
		/// result has the same type as the ObjectId parameter of ObjectDelete and ObjectNext, so it
		/// can be passed to them directly.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(97)]
		public virtual extern short ObjectInsertAsChar([ComAliasName("stdole.OLE_HANDLE")] int hWnd, [MarshalAs(UnmanagedType.BStr)] string FileName, int TextPos, short ScaleX, short ScaleY, short ImageDisplayMode, short ImageSaveMode, [Optional][MarshalAs(UnmanagedType.Struct)] object KindOfObject);
		/// <summary>
		/// There are fourteen required positional arguments before the optional KindOfObject, and
		/// ten of them are shorts. Swapping two of them, such as DistanceL and DistanceT, still
		/// compiles, so named arguments are the safer way to call this.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(98)]
		public virtual extern short ObjectInsertFixed([ComAliasName("stdole.OLE_HANDLE")] int hWnd, [MarshalAs(UnmanagedType.BStr)] string FileName, int PosX, int PosY, short ScaleX, short ScaleY, short ImageDisplayMode, short ImageSaveMode, short SizeMode, short Textflow, short DistanceL, short DistanceT, short DistanceR, short DistanceB, [Optional][MarshalAs(UnmanagedType.Struct)] object KindOfObject);
		/// <summary>
		/// Offset, Format and CurSelection are each optional on their own. Any of them can be left
		/// out, and named arguments let a caller pass only CurSelection, for example.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(99)]
		public virtual extern int Load([MarshalAs(UnmanagedType.BStr)] string FileName, [Optional][MarshalAs(UnmanagedType.Struct)] object Offset, [Optional][MarshalAs(UnmanagedType.Struct)] object Format, [Optional][MarshalAs(UnmanagedType.Struct)] object CurSelection);
		/// <summary>
		/// Takes the same optional VARIANT triple as Load, in the same order.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(100)]
		public virtual extern int Save([MarshalAs(UnmanagedType.BStr)] string FileName, [Optional][MarshalAs(UnmanagedType.Struct)] object Offset, [Optional][MarshalAs(UnmanagedType.Struct)] object Format, [Optional][MarshalAs(UnmanagedType.Struct)] object CurSelection);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(101)]
		public virtual extern bool ObjectDelete(short ObjectId);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(102)]
		public virtual extern short ObjectNext(short ObjectId, short ObjectGroup);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(104)]
		public virtual extern bool ViewNextHighlight();
		/// <summary>
		/// TableId is an optional VARIANT, while the result is a short. That short has the type
		/// that get_TableColumns, get_TableRows and the cell accessors expect.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(108)]
		public virtual extern short TableInsert(short Rows, short Columns, int TextPos, [Optional][MarshalAs(UnmanagedType.Struct)] object TableId);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(109)]
		public virtual extern bool TableDeleteLines();
		/// <summary>
		/// The value comes back as a VARIANT boxed in object, so the caller must cast it to
		/// whatever type that attribute holds.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(112)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object get_LoadSaveAttribute(LoadSaveAttributeConstants Attribute);
		/// <summary>
		/// This setter shares DispId 112 with the getter above. Following the COM rule for property
		/// puts, the new value p1 comes last, after the indexing argument.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(112)]
		public virtual extern void set_LoadSaveAttribute(LoadSaveAttributeConstants Attribute, [MarshalAs(UnmanagedType.Struct)] object p1);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(114)]
		public virtual extern bool TableAttrDialog();
		/// <summary>
		/// Only a getter is declared for DispId 117, so the column count is read-only through this
		/// class.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(117)]
		public virtual extern short get_TableColumns(short TableId);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(118)]
		public virtual extern short get_TableRows(short TableId);
		/// <summary>
		/// The cell is indexed by table, row and column, all shorts.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(119)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_TableCellText(short TableId, short Row, short Column);
		/// <summary>
		/// The new text p3 goes after the three index arguments, matching the getter's order.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(119)]
		public virtual extern void set_TableCellText(short TableId, short Row, short Column, [MarshalAs(UnmanagedType.BStr)] string p3);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(124)]
		public virtual extern short get_FieldEditAttr(short FieldId);
		/// <summary>
		/// The same FieldId indexes both the getter and this setter at DispId 124.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(124)]
		public virtual extern void set_FieldEditAttr(short FieldId, short p1);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(125)]
		public virtual extern short FieldNext(short FieldId, short FieldGroup);
		/// <summary>
		/// Returns a VARIANT, so the caller must cast the result. The setter below takes any boxed
		/// value as p1.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(126)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object get_FieldData(short FieldId);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(126)]
		public virtual extern void set_FieldData(short FieldId, [MarshalAs(UnmanagedType.Struct)] object p1);
		/// <summary>
		/// DataBuffer is required. Whatever object is passed is wrapped in a VARIANT, and a managed
		/// array such as byte[] becomes a SAFEARRAY inside it.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(127)]
		public virtual extern bool LoadFromMemory([MarshalAs(UnmanagedType.Struct)] object DataBuffer, [Optional][MarshalAs(UnmanagedType.Struct)] object Format, [Optional][MarshalAs(UnmanagedType.Struct)] object CurSelection);
		/// <summary>
		/// If the control returns a SAFEARRAY of bytes, it arrives here as a managed byte[] boxed
		/// in object.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(128)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object SaveToMemory([Optional][MarshalAs(UnmanagedType.Struct)] object Format, [Optional][MarshalAs(UnmanagedType.Struct)] object CurSelection);
		/// <summary>
		/// The property is indexed by four arguments, the last one naming which attribute to read.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(129)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object get_TableCellAttribute(short TableId, short Row, short Column, TableCellAttributeConstants Attribute);
		/// <summary>
		/// The value p4 comes after all four indexers, so it is the fifth argument.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(129)]
		public virtual extern void set_TableCellAttribute(short TableId, short Row, short Column, TableCellAttributeConstants Attribute, [MarshalAs(UnmanagedType.Struct)] object p4);
		/// <summary>
		/// Start and Options may be omitted. The int result is handed back exactly as the control
		/// returns it.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(130)]
		public virtual extern int Find([MarshalAs(UnmanagedType.BStr)] string FindWhat, [Optional][MarshalAs(UnmanagedType.Struct)] object Start, [Optional][MarshalAs(UnmanagedType.Struct)] object Options);
		/// <summary>
		/// TableId is passed by reference, so the control can write into the caller's variable. The
		/// caller must therefore pass an assignable local or field, not a literal.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(131)]
		public virtual extern short TableNext(short EnumerationNumber, ref short TableId);
		/// <summary>
		/// The start position is an int even though the table, row and column indexes are shorts.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(132)]
		public virtual extern int get_TableCellStart(short TableId, short Row, short Column);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(133)]
		public virtual extern int get_TableCellLength(short TableId, short Row, short Column);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(137)]
		public virtual extern bool HeaderFooterActivate(HeaderFooterConstants HeaderFooter);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(138)]
		public virtual extern bool HeaderFooterSelect(HeaderFooterConstants HeaderFooter);
		/// <summary>
		/// The position is an int, indexed by the HeaderFooterConstants value. The setter at the
		/// same DispId takes the new value as p1.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(141)]
		public virtual extern int get_HeaderFooterPosition(HeaderFooterConstants HeaderFooter);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(141)]
		public virtual extern void set_HeaderFooterPosition(HeaderFooterConstants HeaderFooter, int p1);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(142)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object get_FieldTypeData(short FieldId);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(142)]
		public virtual extern void set_FieldTypeData(short FieldId, [MarshalAs(UnmanagedType.Struct)] object p1);
		/// <summary>
		/// FieldIdOrName is a VARIANT, so whatever is boxed keeps its own type: an int goes as
		/// VT_I4 and a string as VT_BSTR. The control decides how to read it.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(143)]
		public virtual extern bool FieldGoto(FieldTypeConstants FieldType, [MarshalAs(UnmanagedType.Struct)] object FieldIdOrName);
		/// <summary>
		/// The getter and setter at DispId 144 use the FieldTypeConstants enum, so callers pass
		/// named values instead of raw numbers.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(144)]
		public virtual extern FieldTypeConstants get_FieldType(short FieldId);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(144)]
		public virtual extern void set_FieldType(short FieldId, FieldTypeConstants p1);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(147)]
		public virtual extern bool ResetContents();
		/// <summary>
		/// X and Y are ints, and the result is an int text position.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(148)]
		public virtual extern int InputPosFromPoint(int X, int Y);
		/// <summary>
		/// FromPage, ToPage and Copies are shorts, so each is limited to 32767.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(149)]
		public virtual extern void PrintDoc([MarshalAs(UnmanagedType.BStr)] string DocName, short FromPage, short ToPage, short Copies);
		/// <summary>
		/// Returns a VARIANT chosen by the BulletConstants value; the setter below at DispId 153
		/// takes the new value last.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(153)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object get_BulletAttribute(BulletConstants Attribute);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(153)]
		public virtual extern void set_BulletAttribute(BulletConstants Attribute, [MarshalAs(UnmanagedType.Struct)] object p1);
		/// <summary>
		/// Works the same way as the bullet attributes, but is keyed by NumberingConstants at
		/// DispId 154.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(154)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object get_NumberingAttribute(NumberingConstants Attribute);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(154)]
		public virtual extern void set_NumberingAttribute(NumberingConstants Attribute, [MarshalAs(UnmanagedType.Struct)] object p1);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(156)]
		public virtual extern bool ListAttrDialog();
		/// <summary>
		/// Unlike SaveToMemory, this takes a DataBuffer argument as well as returning a VARIANT.
		/// Its result arrives as the return value.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(157)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object SaveToMemoryBuffer([MarshalAs(UnmanagedType.Struct)] object DataBuffer, [Optional][MarshalAs(UnmanagedType.Struct)] object Format, [Optional][MarshalAs(UnmanagedType.Struct)] object CurSelection);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(158)]
		public virtual extern bool TableDeleteColumn();
		/// <summary>
		/// Position is a TableInsertConstants value, and Lines is a short count.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(159)]
		public virtual extern bool TableInsertLines(TableInsertConstants Position, short Lines);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(160)]
		public virtual extern bool TableInsertColumn(TableInsertConstants Position);
		/// <summary>
		/// Line indexes and character positions in this group are all ints, so they can go beyond
		/// the short range used for table and field ids.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(164)]
		public virtual extern int GetBaseLinePos(int Line);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(165)]
		public virtual extern int GetCharFromLine(int Line);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(166)]
		public virtual extern int GetLineCount();
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(167)]
		public virtual extern int GetLineFromChar(int Char);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(168)]
		public virtual extern int GetLineFromPoint(int X, int Y);
		/// <summary>
		/// The rectangle comes back as a VARIANT, and the caller must cast it to the shape the
		/// control returns.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(169)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object GetLineRect(int Line);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(170)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object GetTextExtent();
		/// <summary>
		/// The Caret short indexes the width. The setter at DispId 171 takes the new width as p1.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(171)]
		public virtual extern short get_CaretWidth(short Caret);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(171)]
		public virtual extern void set_CaretWidth(short Caret, short p1);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(173)]
		public virtual extern bool TabDialog();
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(174)]
		public virtual extern bool StyleDialog();
		/// <summary>
		/// Because the return is marshalled as IDispatch, the caller gets a COM object typed as
		/// object and reaches its members by late binding, for example through dynamic.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(177)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object XMLElements([MarshalAs(UnmanagedType.BStr)] string ElementName);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(183)]
		public virtual extern bool EnableAutomationServer();
		/// <summary>
		/// -552 is the standard OLE dispatch ID for AboutBox, so this calls the control's stock
		/// about-box member.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(-552)]
		public virtual extern void AboutBox();
	}
}
