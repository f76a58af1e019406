// Short example of the two interop libraries (006 AxInterop.Tx4oleLib, 007 Interop.Tx4oleLib).
// They wrap a Windows ActiveX text control that is not installed here (and there is no COM under
// Mono), so the control itself cannot be created or shown: the example only uses what the
// libraries declare.
using System;
using AxTx4oleLib;
using Tx4oleLib;

namespace Tx4oleExemple
{
    internal static class Program
    {
        private static void Main()
        {
            Console.WriteLine("Interop.Tx4oleLib / AxInterop.Tx4oleLib");
            Console.WriteLine("Le contrôle ActiveX n'est pas installé sur cette machine : il ne peut être ni créé ni affiché ici.");
            Console.WriteLine();
            Console.WriteLine("HeaderFooterConstants.txHeader | txFooter = " + (int)(HeaderFooterConstants.txHeader | HeaderFooterConstants.txFooter));
            Console.WriteLine("LoadSaveAttributeConstants.txAbsPath = " + (int)LoadSaveAttributeConstants.txAbsPath);
            Console.WriteLine("CLSID de TXTextControlClass = {" + typeof(TXTextControlClass).GUID.ToString().ToUpperInvariant() + "}");
            Console.WriteLine("TXTextControl implémente _DTX4OLE : " + typeof(_DTX4OLE).IsAssignableFrom(typeof(TXTextControl)));

            var clic = new _DTX4OLEEvents_ViewClickedEvent((short)FieldTypeConstants.txFieldExternalLink, "http://localhost/");
            AxTx4oleLib._DTX4OLEEvents_ViewClickedEventHandler gestionnaire = (sender, e) =>
                Console.WriteLine("ViewClicked : champ de type " + (FieldTypeConstants)e.fieldType + ", contenu " + e.fieldContents);
            gestionnaire(null, clic);

            var souris = new _DTXRULEREvents_MouseDownEvent(1, 0, 120, 8);
            Console.WriteLine("MouseDown sur la règle : bouton " + souris.button + " en (" + souris.x + ", " + souris.y + ")");
        }
    }
}
