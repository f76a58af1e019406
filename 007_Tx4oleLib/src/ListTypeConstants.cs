/*
 * List kinds, where txListBulleted takes the implicit value 2, between 1 and 4.
 */
using System.Runtime.InteropServices.ComTypes;

namespace Tx4oleLib
{
	public enum ListTypeConstants
	{
		txListNone = 1,
		txListBulleted,
		txListNumbered = 4
	}
}
