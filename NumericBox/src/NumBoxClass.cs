/*
 * Managed face of the COM control. ComImport with extern members means the runtime creates the
 * object from the class GUID and forwards each method call to it through _NumBox. Event
 * subscriptions are routed through the event interface to __NumBox_EventProvider, which advises
 * sinks on the __NumBox source.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace NumericBox
{
    
    
    /// <summary>
    /// ComSourceInterfaces names __NumBox as the only source interface, in a null-separated list
    /// that ends with a null.
    /// </summary>
    [Guid("4C584688-160B-11D5-9A00-0080296A949A")]
    [TypeLibType(TypeLibTypeFlags.FControl)]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("NumericBox.__NumBox\x0\0")]
    [ComImport]
    public class NumBoxClass : _NumBox, NumBox, __NumBox_Event
    {
        [DispId(1610809379)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Refresh();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809390)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object limitTo([In][Out] ref short KeyAscii);

        [DispId(1610809391)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void FormatoText([In][Out][MarshalAs(UnmanagedType.BStr)] ref string Texto);

        /// <summary>
        /// Events of the control; the runtime routes them to __NumBox_EventProvider.
        /// </summary>
        public virtual extern event __NumBox_ClickEventHandler Click;
        /// <summary>
        /// For every event here, each add creates its own sink connection and each remove drops the
        /// first match, so a handler added twice fires twice.
        /// </summary>
        public virtual extern event __NumBox_DblClickEventHandler DblClick;
        public virtual extern event __NumBox_KeyDownEventHandler KeyDown;
        public virtual extern event __NumBox_KeyPressEventHandler KeyPress;
        public virtual extern event __NumBox_KeyUpEventHandler KeyUp;
        public virtual extern event __NumBox_MouseDownEventHandler MouseDown;
        public virtual extern event __NumBox_MouseMoveEventHandler MouseMove;
        public virtual extern event __NumBox_MouseUpEventHandler MouseUp;
        public virtual extern event __NumBox_ResizeEventHandler Resize;
        public virtual extern event __NumBox_ChangeEventHandler Change;
    }
}
