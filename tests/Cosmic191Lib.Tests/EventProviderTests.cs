/*
 * Tests the event provider named on INewcosmic19Events_Event by building it around an in-test
 * Server, adding and removing handlers through the event interface, and then checking which sinks
 * the server holds and what firing them reaches. Each handler added is expected to advise its own
 * sink through the one connection point, and each removal or Dispose to unadvise it by cookie.
 */
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using Cosmic191Lib;
using Xunit;

public class EventProviderTests
{
    /// <summary>
    /// The COM server's side, held by the test: one connection point whose advised sinks it keeps
    /// by cookie, so that it can fire events into them.
    /// </summary>
    class Server : IConnectionPointContainer, IConnectionPoint
    {
        /// <summary>
        /// Records the interface id the provider asked for, so a test can check it looked up the
        /// INewcosmic19Events connection point.
        /// </summary>
        public Guid Found;
        public readonly Dictionary<int, INewcosmic19Events> Sinks = new Dictionary<int, INewcosmic19Events>();
        /// <summary>
        /// Last cookie handed out; it is pre-incremented, so cookies run 1, 2, 3 and none is 0.
        /// </summary>
        int next;

        public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP) { Found = riid; ppCP = this; }
        /// <summary>
        /// The cast fails unless the advised sink implements INewcosmic19Events.
        /// </summary>
        public void Advise(object pUnkSink, out int pdwCookie) { pdwCookie = ++next; Sinks.Add(pdwCookie, (INewcosmic19Events)pUnkSink); }
        /// <summary>
        /// Asserting the removal makes an unknown or already-used cookie fail the test.
        /// </summary>
        public void Unadvise(int dwCookie) { Assert.True(Sinks.Remove(dwCookie)); }
        /// <summary>
        /// Members the provider should never call throw, so any such call fails the test.
        /// </summary>
        public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum) { throw new NotSupportedException(); }
        public void GetConnectionInterface(out Guid pIID) { throw new NotSupportedException(); }
        public void GetConnectionPointContainer(out IConnectionPointContainer ppCPC) { throw new NotSupportedException(); }
        public void EnumConnections(out IEnumConnections ppEnum) { throw new NotSupportedException(); }
    }

    /// <summary>The provider that the runtime makes for a COM object's events, as it makes it.</summary>
    static INewcosmic19Events_Event Provider(Server server)
    {
        var attribute = (ComEventInterfaceAttribute)Attribute.GetCustomAttribute(typeof(INewcosmic19Events_Event), typeof(ComEventInterfaceAttribute));
        Assert.Equal(typeof(INewcosmic19Events), attribute.SourceInterface);
        // The server goes to the provider's constructor as the object whose connection points it
        // uses.
        return (INewcosmic19Events_Event)Activator.CreateInstance(attribute.EventProvider, server);
    }

    [Fact]
    public void EachHandlerGetsItsOwnSinkAndItsEvent()
    {
        var server = new Server();
        var events = Provider(server);
        var seen = new List<string>();
        events.MachineState += connected => seen.Add("state " + connected);
        events.ErrorEmitted += (number, text) => seen.Add("error " + number + ":" + text);

        Assert.Equal(typeof(INewcosmic19Events).GUID, server.Found);
        Assert.Equal(2, server.Sinks.Count);
        // Every sink gets all three events, yet only one entry per handler is expected, so a sink
        // passes on only its handler's event.
        foreach (var sink in server.Sinks.Values)
        {
            sink.MachineState(true);
            sink.ErrorEmitted(7, "Emergency");
            sink.MarkingComplete(12);
        }
        Assert.Equal(new[] { "state True", "error 7:Emergency" }, seen);
    }

    [Fact]
    public void RemovingAHandlerUnadvisesOnlyItsOwnSink()
    {
        var server = new Server();
        var events = Provider(server);
        var seen = new List<string>();
        INewcosmic19Events_MarkingCompleteEventHandler first = time => seen.Add("first " + time);
        INewcosmic19Events_MarkingCompleteEventHandler second = time => seen.Add("second " + time);
        events.MarkingComplete += first;
        events.MarkingComplete += second;
        // Adding first again advises a third sink, so removing first once below must leave one.
        events.MarkingComplete += first;

        // Removing a handler never added, or one from an event with no handlers, must unadvise
        // nothing.
        events.MarkingComplete -= time => seen.Add("never added");
        events.MarkingStopped -= () => seen.Add("never added");
        Assert.Equal(3, server.Sinks.Count);

        events.MarkingComplete -= first;
        events.MarkingComplete -= second;
        foreach (var sink in server.Sinks.Values)
        {
            sink.MarkingComplete(5);
        }
        Assert.Equal(new[] { "first 5" }, seen);
    }

    [Fact]
    public void DisposeUnadvisesEverySinkStillThere()
    {
        var server = new Server();
        var events = Provider(server);
        events.WaitingforStartSwitch += () => { };
        events.DebugMessage += message => { };

        ((IDisposable)events).Dispose();

        // Dispose must unadvise both sinks still advised.
        Assert.Empty(server.Sinks);
    }
}
