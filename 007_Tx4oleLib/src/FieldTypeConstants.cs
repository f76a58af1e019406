/*
 * Seven field kinds, numbered 0 to 6: standard, external and internal link, page number, link
 * target, highlight and topic.
 */
using System.Runtime.InteropServices.ComTypes;

namespace Tx4oleLib
{
	public enum FieldTypeConstants
	{
		txFieldStandard = 0,
		txFieldExternalLink = 1,
		txFieldInternalLink = 2,
		txFieldPageNumber = 3,
		txFieldLinkTarget = 4,
		txFieldHighlight = 5,
		txFieldTopic = 6
	}
}
