/*
 * Declares two event-handler delegate signatures that are hidden from COM.
 */
using System.Runtime.InteropServices;

namespace NumericBox
{
	/// <summary>
	/// Arguments pass by reference, so changes a handler makes reach the caller.
	/// </summary>
	[ComVisible(false)]
	public delegate void __NumBox_MouseUpEventHandler(
		[In, Out] ref short Button, 
		[In, Out] ref short Shift, 
		[In, Out] ref float X, 
		[In, Out] ref float Y);

	[ComVisible(false)]
	public delegate void __NumBox_ResizeEventHandler();
}
