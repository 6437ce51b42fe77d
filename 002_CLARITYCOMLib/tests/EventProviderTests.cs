/*
 * Tests DClarityXMLEvent10_EventProvider against a fake server that records which source interface
 * it was asked for and which sinks it holds under which cookies. Each test wraps the fake in a
 * provider and adds or removes HaveDisconnected handlers through the managed event interface. It
 * then inspects the advised sinks directly, calling a sink's HaveDisconnected as the server would,
 * to see which handlers run.
 */
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using CLARITYCOMLib;
using Xunit;

public class EventProviderTests
{
    // A connection point container and point that keep the sinks advised to them, as the
    // Clarity server's would.
    private class ConnectionPoint : UCOMIConnectionPointContainer, UCOMIConnectionPoint
    {
        /// <summary>
        /// Set by FindConnectionPoint, so a test can check that the provider asked for the
        /// DClarityXMLEvent10 interface id.
        /// </summary>
        public Guid AskedFor;
        public readonly Dictionary<int, object> Sinks = new Dictionary<int, object>();
        /// <summary>
        /// Cookies start at 1 and rise by one on each Advise, so every sink gets its own key in
        /// Sinks.
        /// </summary>
        private int nextCookie = 1;

        public void FindConnectionPoint(ref Guid riid, out UCOMIConnectionPoint ppCP)
        {
            AskedFor = riid;
            ppCP = this;
        }

        public void Advise(object pUnkSink, out int pdwCookie)
        {
            pdwCookie = nextCookie++;
            Sinks.Add(pdwCookie, pUnkSink);
        }

        /// <summary>
        /// Removes the sink under that cookie; a cookie that is not in Sinks leaves it unchanged.
        /// </summary>
        public void Unadvise(int dwCookie) => Sinks.Remove(dwCookie);

        /// <summary>
        /// A call to any of these fails the test with NotImplementedException.
        /// </summary>
        public void EnumConnectionPoints(out UCOMIEnumConnectionPoints ppEnum) => throw new NotImplementedException();
        public void GetConnectionInterface(out Guid pIID) => throw new NotImplementedException();
        public void GetConnectionPointContainer(out UCOMIConnectionPointContainer ppCPC) => throw new NotImplementedException();
        public void EnumConnections(out UCOMIEnumConnections ppEnum) => throw new NotImplementedException();
    }

    [Fact]
    public void AddingAHandlerAdvisesTheEventInterfaceAndTheSinkCallsTheHandler()
    {
        var server = new ConnectionPoint();
        DClarityXMLEvent10_Event events = new DClarityXMLEvent10_EventProvider(server);
        int received = 0;

        events.HaveDisconnected += code => received = code;

        Assert.Equal(typeof(DClarityXMLEvent10).GUID, server.AskedFor);
        var sink = Assert.Single(server.Sinks.Values);
        ((DClarityXMLEvent10)sink).HaveDisconnected(-5);
        Assert.Equal(-5, received);
    }

    [Fact]
    public void RemovingOneOfTwoHandlersUnadvisesThatOneAlone()
    {
        var server = new ConnectionPoint();
        DClarityXMLEvent10_Event events = new DClarityXMLEvent10_EventProvider(server);
        var calls = new List<string>();
        DClarityXMLEvent10_HaveDisconnectedEventHandler first = code => calls.Add("first"), second = code => calls.Add("second");
        events.HaveDisconnected += first;
        events.HaveDisconnected += second;

        events.HaveDisconnected -= first;

        var sink = Assert.Single(server.Sinks.Values);
        ((DClarityXMLEvent10)sink).HaveDisconnected(1);
        Assert.Equal(new[] { "second" }, calls);
    }

    [Fact]
    public void RemovingAHandlerWhenNoneIsAddedLeavesTheServerAlone()
    {
        var server = new ConnectionPoint();
        DClarityXMLEvent10_Event events = new DClarityXMLEvent10_EventProvider(server);

        // This lambda was never added, so removing it must neither advise nor unadvise a sink.
        events.HaveDisconnected -= code => { };

        Assert.Empty(server.Sinks);
    }
}
