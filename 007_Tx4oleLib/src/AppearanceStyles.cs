/*
 * Three appearance choices, numbered 0 to 2: flat, 3D and XP.
 */
using System.Runtime.InteropServices.ComTypes;

namespace Tx4oleLib
{
	public enum AppearanceStyles
	{
		txFlat = 0,
		tx3D = 1,
		txXP = 2
	}
}
