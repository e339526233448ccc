/*
 * Handler type for destroyed_1; it takes no arguments and returns nothing.
 */
using System.Runtime.InteropServices;

namespace Cosmic191Lib
{
	[ComVisible(false)]
	public delegate void INewcosmic19Events_destroyed_1EventHandler();
}
