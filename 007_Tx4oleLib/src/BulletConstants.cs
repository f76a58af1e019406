/*
 * Keys, 0 to 5, that choose which bullet setting the BulletAttribute accessors of IStyle read or
 * write.
 */
using System.Runtime.InteropServices.ComTypes;

namespace Tx4oleLib
{
	public enum BulletConstants
	{
		txBulletChar = 0,
		txBulletFormatChar = 1,
		txBulletLevel = 2,
		txBulletPos = 3,
		txBulletSize = 4,
		txBulletTextPos = 5
	}
}
