// Stand-in for the NumBox ActiveX control, which needs COM and cannot run here: a plain object with the
// control's connection point for __NumBox (IConnectionPointContainer + IConnectionPoint). It keeps the
// advised sinks by cookie and fires the control's events on each of them, as the control would.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace NumericBox.Stubs
{
    public class NumBoxControl : IConnectionPointContainer, IConnectionPoint
    {
        public readonly Dictionary<int, __NumBox> Sinks = new Dictionary<int, __NumBox>();
        private int lastCookie;

        /// <summary>What the runtime does for a control's RCW: creates the event provider that
        /// __NumBox_Event names, on this control, and hands it out as the events interface.</summary>
        public __NumBox_Event Events()
        {
            var attr = (ComEventInterfaceAttribute)Attribute.GetCustomAttribute(typeof(__NumBox_Event), typeof(ComEventInterfaceAttribute));
            return (__NumBox_Event)Activator.CreateInstance(attr.EventProvider, this);
        }

        /// <summary>Fires an event on every advised sink, e.g. Fire(s => s.KeyPress(ref key)).</summary>
        public void Fire(Action<__NumBox> evento)
        {
            foreach (__NumBox sink in Sinks.Values.ToList())
                evento(sink);
        }

        public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP)
        {
            if (riid != typeof(__NumBox).GUID)
                throw new COMException("CONNECT_E_NOCONNECTION", unchecked((int)0x80040200));
            ppCP = this;
        }

        public void Advise(object pUnkSink, out int pdwCookie)
        {
            pdwCookie = ++lastCookie;
            Sinks.Add(pdwCookie, (__NumBox)pUnkSink);
        }

        public void Unadvise(int dwCookie)
        {
            Sinks.Remove(dwCookie);
        }

        public void GetConnectionInterface(out Guid pIID) { pIID = typeof(__NumBox).GUID; }
        public void GetConnectionPointContainer(out IConnectionPointContainer ppCPC) { ppCPC = this; }
        public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum) { throw new NotImplementedException(); }
        public void EnumConnections(out IEnumConnections ppEnum) { throw new NotImplementedException(); }
    }
}
