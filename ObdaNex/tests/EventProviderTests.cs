/*
 * Tests IObdaNexEvents_EventProvider against a fake component that is both its connection-point
 * container and its single connection point. The provider is built the way the runtime finds it,
 * from ComEventInterface on IObdaNexEvents_Event. Events are raised by calling the advised sinks
 * directly.
 */
using System;
using System.Collections.Generic;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using ObdaNex;
using Xunit;

public class EventProviderTests
{
    /// <summary>The component's side: one connection point that keeps the sinks it is advised.</summary>
    class Component : IConnectionPointContainer, IConnectionPoint
    {
        public readonly Dictionary<int, IObdaNexEvents> Sinks = new Dictionary<int, IObdaNexEvents>();
        public Guid Asked;
        int lastCookie;

        public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP) { Asked = riid; ppCP = this; }
        /// <summary>
        /// Cookies start at 1 and rise with each Advise, so two handlers get cookies 1 and 2 and
        /// each keeps its own sink.
        /// </summary>
        public void Advise(object pUnkSink, out int pdwCookie) { pdwCookie = ++lastCookie; Sinks.Add(pdwCookie, (IObdaNexEvents)pUnkSink); }
        /// <summary>
        /// Unadvise fails the test if the cookie was never advised or was already removed.
        /// </summary>
        public void Unadvise(int dwCookie) { Assert.True(Sinks.Remove(dwCookie)); }
        public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum) { throw new NotSupportedException(); }
        public void GetConnectionInterface(out Guid pIID) { throw new NotSupportedException(); }
        public void GetConnectionPointContainer(out IConnectionPointContainer ppCPC) { throw new NotSupportedException(); }
        public void EnumConnections(out IEnumConnections ppEnum) { throw new NotSupportedException(); }
    }

    /// <summary>The provider named by the event interface's ComEventInterface, as the runtime finds it.</summary>
    static IObdaNexEvents_Event ProviderFor(Component component)
    {
        // Reading the type from the attribute checks that the attribute names this provider;
        // Activator passes the component to the provider's one-argument constructor.
        Type provider = typeof(IObdaNexEvents_Event).GetCustomAttribute<ComEventInterfaceAttribute>().EventProvider;
        return (IObdaNexEvents_Event)Activator.CreateInstance(provider, component);
    }

    [Fact]
    public void AddedHandlerIsAdvisedOnTheEventInterfaceAndReceivesNotifications()
    {
        var component = new Component();
        var received = new List<string>();
        ProviderFor(component).OnNotification += (state, message) => received.Add(state + " " + message);

        // Init asks for the event interface's Guid, and the first += is what triggers it.
        Assert.Equal(typeof(IObdaNexEvents).GUID, component.Asked);
        IObdaNexEvents sink = Assert.Single(component.Sinks.Values);
        sink.OnNotification(TxState.sSent, "OK");
        Assert.Equal(new[] { "sSent OK" }, received);
    }

    [Fact]
    public void RemovingOneOfTwoHandlersUnadvisesOnlyThatOne()
    {
        var component = new Component();
        var received = new List<string>();
        IObdaNexEvents_Event events = ProviderFor(component);
        IObdaNexEvents_OnNotificationEventHandler first = (state, message) => received.Add("first");
        IObdaNexEvents_OnNotificationEventHandler second = (state, message) => received.Add("second");
        events.OnNotification += first;
        events.OnNotification += second;

        // The provider unadvises cookie 1, the first handler's sink. The list still holds one
        // sink, so the connection point is kept.
        events.OnNotification -= first;

        IObdaNexEvents sink = Assert.Single(component.Sinks.Values);
        sink.OnNotification(TxState.sError, "ERROR");
        Assert.Equal(new[] { "second" }, received);
    }
}
