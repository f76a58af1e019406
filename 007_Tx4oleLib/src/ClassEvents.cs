// The events of the control classes, declared by the event interfaces they implement. The
// runtime supplies their add and remove methods, as it does the classes' other members.
namespace Tx4oleLib
{
	public partial class TXTextControlClass
	{
		public virtual extern event _DTX4OLEEvents_ViewClickedEventHandler ViewClicked;
		public virtual extern event _DTX4OLEEvents_ViewWordDblClickedEventHandler ViewWordDblClicked;
		public virtual extern event _DTX4OLEEvents_XMLInvalidEventHandler XMLInvalid;
		public virtual extern event _DTX4OLEEvents_XMLNotWellFormedEventHandler XMLNotWellFormed;
		public virtual extern event _DTX4OLEEvents_ZoomedEventHandler Zoomed;
	}

	public partial class TXButtonBarClass
	{
		public virtual extern event _DTXBBAREvents_MouseDownEventHandler MouseDown;
		public virtual extern event _DTXBBAREvents_MouseMoveEventHandler MouseMove;
		public virtual extern event _DTXBBAREvents_MouseUpEventHandler MouseUp;
	}

	public partial class TXRulerClass
	{
		public virtual extern event _DTXRULEREvents_MouseDownEventHandler MouseDown;
		public virtual extern event _DTXRULEREvents_MouseMoveEventHandler MouseMove;
		public virtual extern event _DTXRULEREvents_MouseUpEventHandler MouseUp;
	}

	public partial class TXStatusBarClass
	{
		public virtual extern event _DTXSBAREvents_MouseDownEventHandler MouseDown;
		public virtual extern event _DTXSBAREvents_MouseMoveEventHandler MouseMove;
		public virtual extern event _DTXSBAREvents_MouseUpEventHandler MouseUp;
	}
}
