/*
 * Header and footer options as bits 1, 2, 4 and 8, which can be combined with OR.
 */
using System.Runtime.InteropServices.ComTypes;

namespace Tx4oleLib
{
	public enum HeaderFooterStyleConstants
	{
		txMouseClick = 1,
		txNoDblClk = 2,
		txSolidFrame = 4,
		txUnframed = 8
	}
}
