using System;
using System.Runtime.InteropServices;

namespace NumericBox
{
    /// <summary>
    /// Coclass interface of the control: its methods (_NumBox) and its events (__NumBox_Event).
    /// </summary>
    [ComImport]
    [Guid("83C177F0-2254-11D6-9A02-0080296A949A")]
    [CoClass(typeof(NumBoxClass))]
    public interface NumBox : _NumBox, __NumBox_Event
    {
    }

    /// <summary>
    /// The control's events as .NET events; the runtime hands adds and removes to
    /// __NumBox_EventProvider, which advises sinks on the __NumBox connection point.
    /// </summary>
    [ComEventInterface(typeof(__NumBox), typeof(__NumBox_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface __NumBox_Event
    {
        event __NumBox_ClickEventHandler Click;
        event __NumBox_DblClickEventHandler DblClick;
        event __NumBox_KeyDownEventHandler KeyDown;
        event __NumBox_KeyPressEventHandler KeyPress;
        event __NumBox_KeyUpEventHandler KeyUp;
        event __NumBox_MouseDownEventHandler MouseDown;
        event __NumBox_MouseMoveEventHandler MouseMove;
        event __NumBox_MouseUpEventHandler MouseUp;
        event __NumBox_ResizeEventHandler Resize;
        event __NumBox_ChangeEventHandler Change;
    }

    internal sealed partial class __NumBox_EventProvider
    {
        event __NumBox_ClickEventHandler __NumBox_Event.Click { add { add_Click(value); } remove { remove_Click(value); } }
        event __NumBox_DblClickEventHandler __NumBox_Event.DblClick { add { add_DblClick(value); } remove { remove_DblClick(value); } }
        event __NumBox_KeyDownEventHandler __NumBox_Event.KeyDown { add { add_KeyDown(value); } remove { remove_KeyDown(value); } }
        event __NumBox_KeyPressEventHandler __NumBox_Event.KeyPress { add { add_KeyPress(value); } remove { remove_KeyPress(value); } }
        event __NumBox_KeyUpEventHandler __NumBox_Event.KeyUp { add { add_KeyUp(value); } remove { remove_KeyUp(value); } }
        event __NumBox_MouseDownEventHandler __NumBox_Event.MouseDown { add { add_MouseDown(value); } remove { remove_MouseDown(value); } }
        event __NumBox_MouseMoveEventHandler __NumBox_Event.MouseMove { add { add_MouseMove(value); } remove { remove_MouseMove(value); } }
        event __NumBox_MouseUpEventHandler __NumBox_Event.MouseUp { add { add_MouseUp(value); } remove { remove_MouseUp(value); } }
        event __NumBox_ResizeEventHandler __NumBox_Event.Resize { add { add_Resize(value); } remove { remove_Resize(value); } }
        event __NumBox_ChangeEventHandler __NumBox_Event.Change { add { add_Change(value); } remove { remove_Change(value); } }

        /// <summary>
        /// Cleanup run by Dispose: unadvises every sink still listening and releases the
        /// connection point, since the circular reference with the control's RCW keeps the GC
        /// from doing it.
        /// </summary>
#pragma warning disable 465 // Dispose calls Finalize() by name, so it is a method, not a destructor
        public void Finalize()
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint != null)
                {
                    foreach (__NumBox_SinkHelper sink in m_aEventSinkHelpers)
                        m_ConnectionPoint.Unadvise(sink.m_dwCookie);

                    Marshal.ReleaseComObject(m_ConnectionPoint);
                    m_ConnectionPoint = null;
                    m_aEventSinkHelpers = null;
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
    }
}
