/*
 * Handler type for MarkingStarted; it takes no arguments and returns nothing.
 */
using System.Runtime.InteropServices;

namespace Cosmic191Lib
{
	[ComVisible(false)]
	public delegate void INewcosmic19Events_MarkingStartedEventHandler();
}
