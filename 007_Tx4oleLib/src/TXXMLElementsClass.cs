/*
 * Declares a COM-imported collection of XML elements that is reached by index, edited through Add
 * and Remove, and walked with foreach. Each extern call is forwarded to the COM member with the
 * matching DispId.
 */
namespace Tx4oleLib {

    using System.Reflection;
    using System.Runtime.InteropServices;
    using System.Collections;

    [ComImport]
    [Guid("CF9A05E1-BDAC-11D5-9E29-004005A9ABD2")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [DefaultMember("Item")]
    public class TXXMLElementsClass : TXXMLElements, IXMLElements, IEnumerable {
        
        /// <summary>
        /// DispId 0 is the COM default-value member, so this method is also the collection's
        /// default Item.
        /// </summary>
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Item(int index);

        [DispId(2)]
        public virtual extern short Add(
            [In, MarshalAs(UnmanagedType.IDispatch)] object XMLElement, 
            [Optional, In, MarshalAs(UnmanagedType.Struct)] object before, 
            [Optional, In, MarshalAs(UnmanagedType.Struct)] object after);

        [DispId(3)]
        public virtual extern short Remove(int index);

        [DispId(4)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object InputItem();

        /// <summary>
        /// DispId -4 is the COM new-enumerator member. The custom marshaler wraps the returned
        /// IEnumVARIANT as an IEnumerator so that foreach can walk the elements.
        /// </summary>
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalCookie="", 
        	MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }
}
