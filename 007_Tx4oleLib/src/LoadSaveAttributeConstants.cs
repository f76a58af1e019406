/*
 * Keys for document load and save settings such as page size, margins, title, colours, fonts and
 * link handling. The values are explicit and have gaps (9 then 28, 40 then 50), so an int from 10
 * to 27 cast to this enum has no name.
 */
using System.Runtime.InteropServices.ComTypes;

namespace Tx4oleLib
{
	public enum LoadSaveAttributeConstants
	{
		txDocWidth = 0,
		txDocHeight = 1,
		txDocLeftMargin = 2,
		txDocTopMargin = 3,
		txDocRightMargin = 4,
		txDocBottomMargin = 5,
		txDocTitle = 6,
		txDocBkColor = 7,
		txCSSFile = 8,
		txCSSSaveMode = 9,
		txAbsPath = 28,
		txBasePath = 29,
		txBaseFontSize = 30,
		txPropFontName = 31,
		txMonoFontName = 32,
		txTextColor = 33,
		txOverwriteTextColor = 34,
		txTextBkColor = 35,
		txOverwriteTextBkColor = 36,
		txLoadImages = 37,
		txEnableLinks = 38,
		txEnableHighlights = 39,
		txEnableTopics = 40,
		txLinkColor = 50,
		txOverwriteLinkColor = 51,
		txUnderlineLinks = 52
	}
}
