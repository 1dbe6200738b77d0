// Stand-in for the RefEdit ActiveX control, which is not here: its RefEvents connection point.
// Advise keeps each sink under a cookie, Unadvise drops it, Fire calls every advised sink.
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices.ComTypes;
using RefEdit;

namespace Stubs
{
    public class RefEditControl : IConnectionPointContainer, IConnectionPoint
    {
        public readonly Dictionary<int, RefEvents> Sinks = new Dictionary<int, RefEvents>();
        int lastCookie;

        public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP)
        {
            ppCP = riid == typeof(RefEvents).GUID ? this : null;
        }

        public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum) { throw new NotImplementedException(); }

        public void GetConnectionInterface(out Guid pIID) { pIID = typeof(RefEvents).GUID; }

        public void GetConnectionPointContainer(out IConnectionPointContainer ppCPC) { ppCPC = this; }

        public void Advise(object pUnkSink, out int pdwCookie)
        {
            pdwCookie = ++lastCookie;
            Sinks.Add(pdwCookie, (RefEvents)pUnkSink);
        }

        public void Unadvise(int dwCookie) { Sinks.Remove(dwCookie); }

        public void EnumConnections(out IEnumConnections ppEnum) { throw new NotImplementedException(); }

        public void Fire(Action<RefEvents> call)
        {
            foreach (RefEvents sink in new List<RefEvents>(Sinks.Values)) call(sink);
        }
    }
}
