// The argument classes that the event handler delegates of this library take: one public field
// per argument of the control's event (as the event delegates of Interop.Tx4oleLib list them,
// where they exist), set by the constructor; a handler may change a field to hand a value back.
namespace AxTx4oleLib
{
	/// <summary>
	/// Carries the three arguments of the ObjectMoved event. Like every class here it holds no
	/// logic: the constructor copies each parameter into the field of the same name, so a new
	/// argument has to be added both to the field list and to the constructor.
	/// </summary>
	public class _DTX4OLEEvents_ObjectMovedEvent
	{
		/// <summary>
		/// A 16-bit object id, the same type that ObjectInsertAsChar, ObjectInsertFixed and
		/// ObjectNext in _DTX4OLE return and that ObjectDelete takes, so it can be passed to them
		/// without a cast.
		/// </summary>
		public short objectId;
		/// <summary>
		/// posX and posY are 32-bit, unlike the 16-bit id. The fields are public and not readonly,
		/// so they hold whatever a handler last wrote.
		/// </summary>
		public int posX;
		public int posY;

		public _DTX4OLEEvents_ObjectMovedEvent(short objectId, int posX, int posY)
		{
			this.objectId = objectId;
			this.posX = posX;
			this.posY = posY;
		}
	}

	/// <summary>
	/// Same shape as _DTX4OLEEvents_ObjectSetZoomEvent: an id followed by two 16-bit scale values,
	/// stored as given with no range check.
	/// </summary>
	public class _DTX4OLEEvents_ObjectSizedEvent
	{
		public short objectId;
		public short scaleX;
		public short scaleY;

		public _DTX4OLEEvents_ObjectSizedEvent(short objectId, short scaleX, short scaleY)
		{
			this.objectId = objectId;
			this.scaleX = scaleX;
			this.scaleY = scaleY;
		}
	}

	public class _DTX4OLEEvents_ObjectPrintEvent
	{
		public short objectId;

		public _DTX4OLEEvents_ObjectPrintEvent(short objectId)
		{
			this.objectId = objectId;
		}
	}

	public class _DTX4OLEEvents_ObjectSetDataEvent
	{
		public short objectId;

		public _DTX4OLEEvents_ObjectSetDataEvent(short objectId)
		{
			this.objectId = objectId;
		}
	}

	public class _DTX4OLEEvents_ObjectSetZoomEvent
	{
		public short objectId;
		public short scaleX;
		public short scaleY;

		public _DTX4OLEEvents_ObjectSetZoomEvent(short objectId, short scaleX, short scaleY)
		{
			this.objectId = objectId;
			this.scaleX = scaleX;
			this.scaleY = scaleY;
		}
	}

	public class _DTX4OLEEvents_ObjectGethWndEvent
	{
		public short objectId;
		/// <summary>
		/// The window handle is kept in a 32-bit int, matching the hWnd parameters of
		/// ObjectInsertAsChar and ObjectInsertFixed, which the type library marks as OLE_HANDLE.
		/// </summary>
		public int hWnd;

		public _DTX4OLEEvents_ObjectGethWndEvent(short objectId, int hWnd)
		{
			this.objectId = objectId;
			this.hWnd = hWnd;
		}
	}

	public class _DTX4OLEEvents_ObjectScrollOutEvent
	{
		public short objectId;

		public _DTX4OLEEvents_ObjectScrollOutEvent(short objectId)
		{
			this.objectId = objectId;
		}
	}

	public class _DTX4OLEEvents_ViewClickedEvent
	{
		/// <summary>
		/// Holds a field type as a short. The example program builds one from
		/// (short)FieldTypeConstants.txFieldExternalLink, and its handler casts it back with
		/// (FieldTypeConstants)e.fieldType. A value outside the enum still round-trips and prints
		/// as a bare number.
		/// </summary>
		public short fieldType;
		public string fieldContents;

		public _DTX4OLEEvents_ViewClickedEvent(short fieldType, string fieldContents)
		{
			this.fieldType = fieldType;
			this.fieldContents = fieldContents;
		}
	}

	public class _DTX4OLEEvents_ViewWordDblClickedEvent
	{
		public string selectedText;

		public _DTX4OLEEvents_ViewWordDblClickedEvent(string selectedText)
		{
			this.selectedText = selectedText;
		}
	}

	/// <summary>
	/// Of the seven arguments, only cancelDisplay is a flag. The two strings may be null, since no
	/// argument is checked.
	/// </summary>
	public class _DTX4OLEEvents_XMLNotWellFormedEvent
	{
		public int filePos;
		public int lineNumber;
		public int linePos;
		public int scode;
		public string description;
		public string uRL;
		public bool cancelDisplay;

		public _DTX4OLEEvents_XMLNotWellFormedEvent(int filePos, int lineNumber, int linePos, int scode, string description, string uRL, bool cancelDisplay)
		{
			this.filePos = filePos;
			this.lineNumber = lineNumber;
			this.linePos = linePos;
			this.scode = scode;
			this.description = description;
			this.uRL = uRL;
			this.cancelDisplay = cancelDisplay;
		}
	}

	/// <summary>
	/// Holds a subset of the not-well-formed arguments (filePos, scode, description and
	/// cancelDisplay) without the line and position pair.
	/// </summary>
	public class _DTX4OLEEvents_XMLInvalidEvent
	{
		public int filePos;
		public int scode;
		public string description;
		public bool cancelDisplay;

		public _DTX4OLEEvents_XMLInvalidEvent(int filePos, int scode, string description, bool cancelDisplay)
		{
			this.filePos = filePos;
			this.scode = scode;
			this.description = description;
			this.cancelDisplay = cancelDisplay;
		}
	}

	public class _DTX4OLEEvents_TableCreatedEvent
	{
		/// <summary>
		/// A 16-bit table id: the type that TableInsert returns and that get_TableRows,
		/// get_TableColumns and the table cell members of _DTX4OLE take.
		/// </summary>
		public short tableId;

		public _DTX4OLEEvents_TableCreatedEvent(short tableId)
		{
			this.tableId = tableId;
		}
	}

	public class _DTX4OLEEvents_TableDeletedEvent
	{
		public short tableId;

		public _DTX4OLEEvents_TableDeletedEvent(short tableId)
		{
			this.tableId = tableId;
		}
	}

	/// <summary>
	/// The nine mouse classes for the ruler, button bar and status bar share the same four fields
	/// in the same order, yet they are distinct types, so each control's handler delegate accepts
	/// only its own class. A change to one shape has to be repeated in the others to keep them
	/// alike.
	/// </summary>
	public class _DTXRULEREvents_MouseDownEvent
	{
		public short button;
		public short shift;
		/// <summary>
		/// The example program builds one with button 1, shift 0 and point (120, 8), then reads
		/// button, x and y back unchanged.
		/// </summary>
		public int x;
		public int y;

		public _DTXRULEREvents_MouseDownEvent(short button, short shift, int x, int y)
		{
			this.button = button;
			this.shift = shift;
			this.x = x;
			this.y = y;
		}
	}

	public class _DTXRULEREvents_MouseMoveEvent
	{
		public short button;
		public short shift;
		public int x;
		public int y;

		public _DTXRULEREvents_MouseMoveEvent(short button, short shift, int x, int y)
		{
			this.button = button;
			this.shift = shift;
			this.x = x;
			this.y = y;
		}
	}

	public class _DTXRULEREvents_MouseUpEvent
	{
		public short button;
		public short shift;
		public int x;
		public int y;

		public _DTXRULEREvents_MouseUpEvent(short button, short shift, int x, int y)
		{
			this.button = button;
			this.shift = shift;
			this.x = x;
			this.y = y;
		}
	}

	public class _DTXBBAREvents_MouseDownEvent
	{
		public short button;
		public short shift;
		public int x;
		public int y;

		public _DTXBBAREvents_MouseDownEvent(short button, short shift, int x, int y)
		{
			this.button = button;
			this.shift = shift;
			this.x = x;
			this.y = y;
		}
	}

	public class _DTXBBAREvents_MouseMoveEvent
	{
		public short button;
		public short shift;
		public int x;
		public int y;

		public _DTXBBAREvents_MouseMoveEvent(short button, short shift, int x, int y)
		{
			this.button = button;
			this.shift = shift;
			this.x = x;
			this.y = y;
		}
	}

	public class _DTXBBAREvents_MouseUpEvent
	{
		public short button;
		public short shift;
		public int x;
		public int y;

		public _DTXBBAREvents_MouseUpEvent(short button, short shift, int x, int y)
		{
			this.button = button;
			this.shift = shift;
			this.x = x;
			this.y = y;
		}
	}

	public class _DTXSBAREvents_MouseDownEvent
	{
		public short button;
		public short shift;
		public int x;
		public int y;

		public _DTXSBAREvents_MouseDownEvent(short button, short shift, int x, int y)
		{
			this.button = button;
			this.shift = shift;
			this.x = x;
			this.y = y;
		}
	}

	public class _DTXSBAREvents_MouseMoveEvent
	{
		public short button;
		public short shift;
		public int x;
		public int y;

		public _DTXSBAREvents_MouseMoveEvent(short button, short shift, int x, int y)
		{
			this.button = button;
			this.shift = shift;
			this.x = x;
			this.y = y;
		}
	}

	public class _DTXSBAREvents_MouseUpEvent
	{
		public short button;
		public short shift;
		public int x;
		public int y;

		public _DTXSBAREvents_MouseUpEvent(short button, short shift, int x, int y)
		{
			this.button = button;
			this.shift = shift;
			this.x = x;
			this.y = y;
		}
	}
}
