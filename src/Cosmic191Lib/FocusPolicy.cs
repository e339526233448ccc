/*
 * Focus modes; StrongFocus (11) and WheelFocus (15) both contain the TabFocus (1) and ClickFocus
 * (2) bits.
 */
namespace Cosmic191Lib
{
	public enum FocusPolicy
	{
		NoFocus = 0,
		TabFocus = 1,
		ClickFocus = 2,
		StrongFocus = 11,
		WheelFocus = 15,
	}
}
