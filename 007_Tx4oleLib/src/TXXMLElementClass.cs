/*
 * Declares a COM-imported class for one XML element. Creating it loads the COM object registered
 * under the class GUID, and each extern method is forwarded to the COM member with its DispId.
 * Arguments and results are converted as the marshaling attributes state.
 */
namespace Tx4oleLib {

    using System.Reflection;
    using System.Runtime.InteropServices;

    [ComImport]
    [Guid("CF9A05E3-BDAC-11D5-9E29-004005A9ABD2")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [DefaultMember("Text")]
    public class TXXMLElementClass : TXXMLElement, IXMLElement {

        [DispId(1)]
        public virtual extern void Select();

        /// <summary>
        /// The before and after arguments go out as VARIANTs, and the short result is whatever
        /// value the COM method returns.
        /// </summary>
        [DispId(2)]
        public virtual extern short AddChild(
            [In, MarshalAs(UnmanagedType.IDispatch)] object XMLElement, 
            [Optional, In, MarshalAs(UnmanagedType.Struct)] object before, 
            [Optional, In, MarshalAs(UnmanagedType.Struct)] object after);

        [DispId(3)]
        public virtual extern short RemoveChild(
            [In, MarshalAs(UnmanagedType.BStr)] string ElementName, 
            [Optional, In, MarshalAs(UnmanagedType.Struct)] object index);

        [DispId(5)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object ChildItem(
            [In, MarshalAs(UnmanagedType.BStr)] string ElementName, 
            [Optional, In, MarshalAs(UnmanagedType.Struct)] object index);
    }
}
