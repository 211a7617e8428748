namespace NumericBox
{
    using System;
    using System.Runtime.InteropServices;
    
    
    /// The ArrayList can disappear, so we need to hold on to a reference to it (the Add doesn't hold this reference)
    /// The RCW will maintain a reference to us (the sink) and we maintain a reference to it. Circular refernece GC won't
    /// pick it up and we won't get cleaned up (nor will the ConnectionPointContainer), so we need to do it deterministically.
    /// We keep an ArrayList of delegates to maintain for multicast.
    /// A class is used instead of a struct (as in C++) since we don't want to dereference the ArrayList in order
    /// for it to be able to maintain state.
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class __NumBox_SinkHelper : __NumBox
    {
        /// <summary>
        /// Each sink carries exactly one non-null delegate, set by the add_ method that created it;
        /// one sink is advised per subscribed handler.
        /// </summary>
        public __NumBox_ClickEventHandler m_ClickDelegate;
        public __NumBox_DblClickEventHandler m_DblClickDelegate;
        public __NumBox_KeyDownEventHandler m_KeyDownDelegate;
        public __NumBox_KeyPressEventHandler m_KeyPressDelegate;
        public __NumBox_KeyUpEventHandler m_KeyUpDelegate;
        public __NumBox_MouseDownEventHandler m_MouseDownDelegate;
        public __NumBox_MouseMoveEventHandler m_MouseMoveDelegate;
        public __NumBox_MouseUpEventHandler m_MouseUpDelegate;
        public __NumBox_ResizeEventHandler m_ResizeDelegate;
        public __NumBox_ChangeEventHandler m_ChangeDelegate;
        /// <summary>
        /// Cookie returned by Advise for this sink; Unadvise needs it to detach this one sink and
        /// no other.
        /// </summary>
        public int m_dwCookie;

        #region __NumBox Members

        /// <summary>
        /// Called by the control through IDispatch with DispId 1; a sink advised for another event
        /// has a null delegate here and ignores the call.
        /// </summary>
        public void Click()
        {
            // Only call this sink if there is an event to call
            if (m_ClickDelegate == null)
                return;

            m_ClickDelegate();
        }

        public void DblClick()
        {
            // Only call this sink if there is an event to call
            if (m_DblClickDelegate == null)
                return;

            m_DblClickDelegate();
        }

        /// <summary>
        /// The ref values are passed straight through, so a handler that changes KeyCode or Shift
        /// hands the new value back to the control.
        /// </summary>
        public void KeyDown(ref short KeyCode, ref short Shift)
        {
            // Only call this sink if there is an event to call
            if (m_KeyDownDelegate == null)
                return;

            m_KeyDownDelegate(ref KeyCode, ref Shift);
        }

        /// <summary>
        /// A handler may rewrite KeyAscii; the changed value flows back to the control through the
        /// ref parameter.
        /// </summary>
        public void KeyPress(ref short KeyAscii)
        {
            // Only call this sink if there is an event to call
            if (m_KeyPressDelegate == null)
                return;

            m_KeyPressDelegate(ref KeyAscii);
        }

        public void KeyUp(ref short KeyCode, ref short Shift)
        {
            // Only call this sink if there is an event to call
            if (m_KeyUpDelegate == null)
                return;

            m_KeyUpDelegate(ref KeyCode, ref Shift);
        }

        /// <summary>
        /// Button, Shift, X and Y are ref in the event interface, so the signature must keep them
        /// ref to match the dispatch call.
        /// </summary>
        public void MouseDown(ref short Button, ref short Shift, ref float X, ref float Y)
        {
            // Only call this sink if there is an event to call
            if (m_MouseDownDelegate == null)
                return;

            m_MouseDownDelegate(ref Button, ref Shift, ref X, ref Y);
        }

        public void MouseMove(ref short Button, ref short Shift, ref float X, ref float Y)
        {
            // Only call this sink if there is an event to call
            if (m_MouseMoveDelegate == null)
                return;

            m_MouseMoveDelegate(ref Button, ref Shift, ref X, ref Y);
        }

        public void MouseUp(ref short Button, ref short Shift, ref float X, ref float Y)
        {
            // Only call this sink if there is an event to call
            if (m_MouseUpDelegate == null)
                return;

            m_MouseUpDelegate(ref Button, ref Shift, ref X, ref Y);
        }
        
        public void Resize()
        {
            // Only call this sink if there is an event to call
            if (m_ResizeDelegate == null)
                return;

            m_ResizeDelegate();
        }

        public void Change()
        {
            // Only call this sink if there is an event to call
            if (m_ChangeDelegate == null)
                return;

            m_ChangeDelegate();
        }

		#endregion

        /// <summary>
        /// Starts with no cookie and no delegates; the add_ method fills in exactly one delegate
        /// after Advise succeeds.
        /// </summary>
        internal __NumBox_SinkHelper()
        {
            m_dwCookie = 0;
            m_ClickDelegate = null;
            m_DblClickDelegate = null;
            m_KeyDownDelegate = null;
            m_KeyPressDelegate = null;
            m_KeyUpDelegate = null;
            m_MouseDownDelegate = null;
            m_MouseMoveDelegate = null;
            m_MouseUpDelegate = null;
            m_ResizeDelegate = null;
            m_ChangeDelegate = null;
        }
	}
    
    /// The default COM Event Provider
    /// A class is used instead of a struct (as in C++) since we don't want to dereference the ArrayList in order
    /// for it to be able to maintain state
    internal sealed partial class __NumBox_EventProvider : __NumBox_Event, IDisposable
    {
        /// <summary>
        /// Set once by the constructor; Init looks up the connection point from it.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Holds every advised sink so the delegates stay reachable; null until the first add and
        /// again after the last remove.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null means no listener is attached; the add_ methods test this to decide whether Init
        /// must run.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        #region __NumBox_EventProvider Members

        /// <summary>
        /// Called lazily from every add_ method under the lock, whenever m_ConnectionPoint is null.
        /// </summary>
        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pCPLooseRef = null;

            // Must equal the Guid on the __NumBox interface; FindConnectionPoint looks up the
            // control's event source by this IID, so a mismatch leaves no connection point to
            // advise.
            Guid IID___NumBox = new Guid("83c177f2-2254-11d6-9a02-0080296a949a");
            m_ConnectionPointContainer.FindConnectionPoint(ref IID___NumBox, out pCPLooseRef);
            m_ConnectionPoint = pCPLooseRef;
            // Each Init starts with an empty list, so after the last listener is removed and
            // fields are nulled, the next add builds fresh state.
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        /// <summary>
        /// Each call advises a new sink, so adding the same delegate twice gives two sinks and two
        /// calls per Click.
        /// </summary>
        public void add_Click(__NumBox_ClickEventHandler NewDelegate)
        {
            // The lock on this serializes all add_ and remove_ methods, which share the list and
            // connection point.
            System.Threading.Monitor.Enter(this);
            try
            {
                // Lazy creation of the ConnectionPoint since it will keep us alive
                // We only want that to happen if we have someone to call
                if (m_ConnectionPoint == null)
                    Init();

                __NumBox_SinkHelper pSink = new __NumBox_SinkHelper();
                int cookie = 0;
                // Advise runs before the sink is stored; if it throws, the list is unchanged and
                // no cookie is recorded.
                m_ConnectionPoint.Advise(pSink, out cookie);

                // Set values in the helper
                pSink.m_dwCookie = cookie;
                pSink.m_ClickDelegate = NewDelegate;

                // Keeps the sink reachable from managed code while the control calls it.
                m_aEventSinkHelpers.Add(pSink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes only the first sink whose delegate equals OldDelegate; a delegate added twice
        /// needs two removes. An unknown delegate, or a call before any add, does nothing.
        /// </summary>
        public void remove_Click(__NumBox_ClickEventHandler OldDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Count is read before RemoveAt; the loop breaks right after removing, so the
                    // shifted indices are never visited.
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; ++i)
                    {
                        __NumBox_SinkHelper sink = (__NumBox_SinkHelper)m_aEventSinkHelpers[i];

                        // Is it the right one?
                        if ((sink.m_ClickDelegate != null) && sink.m_ClickDelegate.Equals(OldDelegate))
                        {
                            // Found it. Remove it from the ArrayList and stop listening
                            // (the EventInterface will Release/Dispose when the RCW is finalized)
                            m_aEventSinkHelpers.RemoveAt(i);
                            // Uses the cookie of the removed sink, so other listeners on the same
                            // connection point keep receiving events.
                            m_ConnectionPoint.Unadvise(sink.m_dwCookie);

                            // Shut it down if there aren't any more listeners
                            if (count == 1)
                            {
                                // Releasing the connection point and nulling both fields returns
                                // to the initial state; the next add calls Init again.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same pattern as add_Click: lazy Init, one new sink per handler, Advise before storing.
        /// </summary>
        public void add_DblClick(__NumBox_DblClickEventHandler NewDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                // Lazy creation of the ConnectionPoint since it will keep us alive
                // We only want that to happen if we have someone to call
                if (m_ConnectionPoint == null)
                    Init();

                __NumBox_SinkHelper pSink = new __NumBox_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(pSink, out cookie);

                // Set values in the helper
                pSink.m_dwCookie = cookie;
                pSink.m_DblClickDelegate = NewDelegate;

                m_aEventSinkHelpers.Add(pSink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same pattern as remove_Click; matches on m_DblClickDelegate only.
        /// </summary>
        public void remove_DblClick(__NumBox_DblClickEventHandler OldDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; ++i)
                    {
                        __NumBox_SinkHelper sink = (__NumBox_SinkHelper)m_aEventSinkHelpers[i];

                        // Is it the right one?
                        if ((sink.m_DblClickDelegate != null) && sink.m_DblClickDelegate.Equals(OldDelegate))
                        {
                            // Found it. Remove it from the ArrayList and stop listening
                            // (the EventInterface will Release/Dispose when the RCW is finalized)
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sink.m_dwCookie);

                            // Shut it down if there aren't any more listeners
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same pattern as add_Click, storing the handler in m_KeyDownDelegate.
        /// </summary>
        public void add_KeyDown(__NumBox_KeyDownEventHandler NewDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                // Lazy creation of the ConnectionPoint since it will keep us alive
                // We only want that to happen if we have someone to call
                if (m_ConnectionPoint == null)
                    Init();

                __NumBox_SinkHelper pSink = new __NumBox_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(pSink, out cookie);

                // Set values in the helper
                pSink.m_dwCookie = cookie;
                pSink.m_KeyDownDelegate = NewDelegate;

                m_aEventSinkHelpers.Add(pSink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same pattern as remove_Click; matches on m_KeyDownDelegate only.
        /// </summary>
        public void remove_KeyDown(__NumBox_KeyDownEventHandler OldDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; ++i)
                    {
                        __NumBox_SinkHelper sink = (__NumBox_SinkHelper)m_aEventSinkHelpers[i];

                        // Is it the right one?
                        if ((sink.m_KeyDownDelegate != null) && sink.m_KeyDownDelegate.Equals(OldDelegate))
                        {
                            // Found it. Remove it from the ArrayList and stop listening
                            // (the EventInterface will Release/Dispose when the RCW is finalized)
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sink.m_dwCookie);

                            // Shut it down if there aren't any more listeners
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same pattern as add_Click, storing the handler in m_KeyPressDelegate.
        /// </summary>
        public void add_KeyPress(__NumBox_KeyPressEventHandler NewDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                // Lazy creation of the ConnectionPoint since it will keep us alive
                // We only want that to happen if we have someone to call
                if (m_ConnectionPoint == null)
                    Init();

                __NumBox_SinkHelper pSink = new __NumBox_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(pSink, out cookie);

                // Set values in the helper
                pSink.m_dwCookie = cookie;
                pSink.m_KeyPressDelegate = NewDelegate;

                m_aEventSinkHelpers.Add(pSink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same pattern as remove_Click; matches on m_KeyPressDelegate only.
        /// </summary>
        public void remove_KeyPress(__NumBox_KeyPressEventHandler OldDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; ++i)
                    {
                        __NumBox_SinkHelper sink = (__NumBox_SinkHelper)m_aEventSinkHelpers[i];

                        // Is it the right one?
                        if ((sink.m_KeyPressDelegate != null) && sink.m_KeyPressDelegate.Equals(OldDelegate))
                        {
                            // Found it. Remove it from the ArrayList and stop listening
                            // (the EventInterface will Release/Dispose when the RCW is finalized)
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sink.m_dwCookie);

                            // Shut it down if there aren't any more listeners
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same pattern as add_Click, storing the handler in m_KeyUpDelegate.
        /// </summary>
        public void add_KeyUp(__NumBox_KeyUpEventHandler NewDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                // Lazy creation of the ConnectionPoint since it will keep us alive
                // We only want that to happen if we have someone to call
                if (m_ConnectionPoint == null)
                    Init();

                __NumBox_SinkHelper pSink = new __NumBox_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(pSink, out cookie);

                // Set values in the helper
                pSink.m_dwCookie = cookie;
                pSink.m_KeyUpDelegate = NewDelegate;

                m_aEventSinkHelpers.Add(pSink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same pattern as remove_Click; matches on m_KeyUpDelegate only.
        /// </summary>
        public void remove_KeyUp(__NumBox_KeyUpEventHandler OldDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; ++i)
                    {
                        __NumBox_SinkHelper sink = (__NumBox_SinkHelper)m_aEventSinkHelpers[i];

                        // Is it the right one?
                        if ((sink.m_KeyUpDelegate != null) && sink.m_KeyUpDelegate.Equals(OldDelegate))
                        {
                            // Found it. Remove it from the ArrayList and stop listening
                            // (the EventInterface will Release/Dispose when the RCW is finalized)
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sink.m_dwCookie);

                            // Shut it down if there aren't any more listeners
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same pattern as add_Click, storing the handler in m_MouseDownDelegate.
        /// </summary>
        public void add_MouseDown(__NumBox_MouseDownEventHandler NewDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                // Lazy creation of the ConnectionPoint since it will keep us alive
                // We only want that to happen if we have someone to call
                if (m_ConnectionPoint == null)
                    Init();

                __NumBox_SinkHelper pSink = new __NumBox_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(pSink, out cookie);

                // Set values in the helper
                pSink.m_dwCookie = cookie;
                pSink.m_MouseDownDelegate = NewDelegate;

                m_aEventSinkHelpers.Add(pSink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same pattern as remove_Click; matches on m_MouseDownDelegate only.
        /// </summary>
        public void remove_MouseDown(__NumBox_MouseDownEventHandler OldDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; ++i)
                    {
                        __NumBox_SinkHelper sink = (__NumBox_SinkHelper)m_aEventSinkHelpers[i];

                        // Is it the right one?
                        if ((sink.m_MouseDownDelegate != null) && sink.m_MouseDownDelegate.Equals(OldDelegate))
                        {
                            // Found it. Remove it from the ArrayList and stop listening
                            // (the EventInterface will Release/Dispose when the RCW is finalized)
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sink.m_dwCookie);

                            // Shut it down if there aren't any more listeners
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same pattern as add_Click, storing the handler in m_MouseMoveDelegate.
        /// </summary>
        public void add_MouseMove(__NumBox_MouseMoveEventHandler NewDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                // Lazy creation of the ConnectionPoint since it will keep us alive
                // We only want that to happen if we have someone to call
                if (m_ConnectionPoint == null)
                    Init();

                __NumBox_SinkHelper pSink = new __NumBox_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(pSink, out cookie);

                // Set values in the helper
                pSink.m_dwCookie = cookie;
                pSink.m_MouseMoveDelegate = NewDelegate;

                m_aEventSinkHelpers.Add(pSink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same pattern as remove_Click; matches on m_MouseMoveDelegate only.
        /// </summary>
        public void remove_MouseMove(__NumBox_MouseMoveEventHandler OldDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; ++i)
                    {
                        __NumBox_SinkHelper sink = (__NumBox_SinkHelper)m_aEventSinkHelpers[i];

                        // Is it the right one?
                        if ((sink.m_MouseMoveDelegate != null) && sink.m_MouseMoveDelegate.Equals(OldDelegate))
                        {
                            // Found it. Remove it from the ArrayList and stop listening
                            // (the EventInterface will Release/Dispose when the RCW is finalized)
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sink.m_dwCookie);

                            // Shut it down if there aren't any more listeners
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same pattern as add_Click, storing the handler in m_MouseUpDelegate.
        /// </summary>
        public void add_MouseUp(__NumBox_MouseUpEventHandler NewDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                // Lazy creation of the ConnectionPoint since it will keep us alive
                // We only want that to happen if we have someone to call
                if (m_ConnectionPoint == null)
                    Init();

                __NumBox_SinkHelper pSink = new __NumBox_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(pSink, out cookie);

                // Set values in the helper
                pSink.m_dwCookie = cookie;
                pSink.m_MouseUpDelegate = NewDelegate;

                m_aEventSinkHelpers.Add(pSink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same pattern as remove_Click; matches on m_MouseUpDelegate only.
        /// </summary>
        public void remove_MouseUp(__NumBox_MouseUpEventHandler OldDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; ++i)
                    {
                        __NumBox_SinkHelper sink = (__NumBox_SinkHelper)m_aEventSinkHelpers[i];

                        // Is it the right one?
                        if ((sink.m_MouseUpDelegate != null) && sink.m_MouseUpDelegate.Equals(OldDelegate))
                        {
                            // Found it. Remove it from the ArrayList and stop listening
                            // (the EventInterface will Release/Dispose when the RCW is finalized)
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sink.m_dwCookie);

                            // Shut it down if there aren't any more listeners
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same pattern as add_Click, storing the handler in m_ResizeDelegate.
        /// </summary>
        public void add_Resize(__NumBox_ResizeEventHandler NewDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                // Lazy creation of the ConnectionPoint since it will keep us alive
                // We only want that to happen if we have someone to call
                if (m_ConnectionPoint == null)
                    Init();

                __NumBox_SinkHelper pSink = new __NumBox_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(pSink, out cookie);

                // Set values in the helper
                pSink.m_dwCookie = cookie;
                pSink.m_ResizeDelegate = NewDelegate;

                m_aEventSinkHelpers.Add(pSink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same pattern as remove_Click; matches on m_ResizeDelegate only.
        /// </summary>
        public void remove_Resize(__NumBox_ResizeEventHandler OldDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; ++i)
                    {
                        __NumBox_SinkHelper sink = (__NumBox_SinkHelper)m_aEventSinkHelpers[i];

                        // Is it the right one?
                        if ((sink.m_ResizeDelegate != null) && sink.m_ResizeDelegate.Equals(OldDelegate))
                        {
                            // Found it. Remove it from the ArrayList and stop listening
                            // (the EventInterface will Release/Dispose when the RCW is finalized)
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sink.m_dwCookie);

                            // Shut it down if there aren't any more listeners
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same pattern as add_Click, storing the handler in m_ChangeDelegate.
        /// </summary>
        public void add_Change(__NumBox_ChangeEventHandler NewDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                // Lazy creation of the ConnectionPoint since it will keep us alive
                // We only want that to happen if we have someone to call
                if (m_ConnectionPoint == null)
                    Init();

                __NumBox_SinkHelper pSink = new __NumBox_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(pSink, out cookie);

                // Set values in the helper
                pSink.m_dwCookie = cookie;
                pSink.m_ChangeDelegate = NewDelegate;

                m_aEventSinkHelpers.Add(pSink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same pattern as remove_Click; matches on m_ChangeDelegate only.
        /// </summary>
        public void remove_Change(__NumBox_ChangeEventHandler OldDelegate)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; ++i)
                    {
                        __NumBox_SinkHelper sink = (__NumBox_SinkHelper)m_aEventSinkHelpers[i];

                        // Is it the right one?
                        if ((sink.m_ChangeDelegate != null) && sink.m_ChangeDelegate.Equals(OldDelegate))
                        {
                            // Found it. Remove it from the ArrayList and stop listening
                            // (the EventInterface will Release/Dispose when the RCW is finalized)
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sink.m_dwCookie);

                            // Shut it down if there aren't any more listeners
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

		#endregion

		/// <summary>
		/// pContainer must be the control object; the cast throws InvalidCastException if it does
		/// not implement IConnectionPointContainer. Nothing is advised until the first add.
		/// </summary>
		public __NumBox_EventProvider(object pContainer)
        {
            m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)pContainer;
        }

        #region IDisposable Members

        public void Dispose()
        {
			Finalize();
            // The finalizer is suppressed after the explicit cleanup so it does not run a second
            // time.
            System.GC.SuppressFinalize(this);
        }

        #endregion
    }

	#region Custom Events
	[ComVisible(false)] 
	public delegate void __NumBox_ClickEventHandler();

	[ComVisible(false)] 
	public delegate void __NumBox_DblClickEventHandler();

	/// <summary>
	/// ref parameters match the event interface, so handler changes return to the control.
	/// </summary>
	[ComVisible(false)] 
	public delegate void __NumBox_KeyDownEventHandler([In, Out] ref short KeyCode, [In, Out] ref short Shift);

	[ComVisible(false)] 
	public delegate void __NumBox_KeyPressEventHandler([In, Out] ref short KeyAscii);

	[ComVisible(false)] 
	public delegate void __NumBox_KeyUpEventHandler([In, Out] ref short KeyCode, [In, Out] ref short Shift);

	[ComVisible(false)] 
	public delegate void __NumBox_MouseDownEventHandler([In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float X, [In, Out] ref float Y);

	[ComVisible(false)] 
	public delegate void __NumBox_MouseMoveEventHandler([In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float X, [In, Out] ref float Y);

	[ComVisible(false)] 
	public delegate void __NumBox_ChangeEventHandler();
	#endregion
}

#pragma warning restore 1591
