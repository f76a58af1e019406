/*
 * Text areas as distinct bits, so txHeader | txFooter gives 5 and each part stays separable.
 */
using System.Runtime.InteropServices.ComTypes;

namespace Tx4oleLib
{
	public enum HeaderFooterConstants
	{
		txHeader = 1,
		txFirstHeader = 2,
		txFooter = 4,
		txFirstFooter = 8,
		txMainText = 16
	}
}
