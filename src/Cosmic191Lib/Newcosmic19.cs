using System.Runtime.InteropServices;

namespace Cosmic191Lib
{
	/// <summary>
	/// Coclass interface: `New Newcosmic19` creates Newcosmic19Class, and the object carries both the
	/// methods of INewcosmic19 and the events of INewcosmic19Events.
	/// </summary>
	[ComImport, Guid("FC4F46E8-7875-4157-BFD7-2A448BD73E9B"), CoClass(typeof(Newcosmic19Class))]
	public interface Newcosmic19 : INewcosmic19, INewcosmic19Events_Event
	{
	}
}
