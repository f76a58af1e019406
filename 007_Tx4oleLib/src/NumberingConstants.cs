/*
 * Keys, 0 to 9, that pick which numbering setting the NumberingAttribute accessors of IStyle read
 * or write.
 */
using System.Runtime.InteropServices.ComTypes;

namespace Tx4oleLib
{
	public enum NumberingConstants
	{
		txNumberingContinue = 0,
		txNumberingFormat = 1,
		txNumberingFormatChar = 2,
		txNumberingLevel = 3,
		txNumberingPos = 4,
		txNumberingPostChar = 5,
		txNumberingPreChar = 6,
		txNumberingReStart = 7,
		txNumberingStart = 8,
		txNumberingTextPos = 9
	}
}
