// The host's part: take the control's events, handle them, let the control fire them, let them go.
using System;
using NumericBox;
using NumericBox.Stubs;

class Program
{
    static void Main()
    {
        var control = new NumBoxControl();
        __NumBox_Event events = control.Events();

        __NumBox_KeyPressEventHandler comaADecimal = (ref short KeyAscii) =>
        {
            if (KeyAscii == ',') KeyAscii = (short)'.';
        };
        __NumBox_ChangeEventHandler cambio = () => Console.WriteLine("Change");
        events.KeyPress += comaADecimal;
        events.Change += cambio;
        Console.WriteLine("sinks advised: " + control.Sinks.Count);

        short key = (short)',';
        control.Fire(s => s.KeyPress(ref key));
        control.Fire(s => s.Change());
        Console.WriteLine("KeyPress ',' came back as '" + (char)key + "'");

        events.Change -= cambio;
        Console.WriteLine("after removing Change, sinks advised: " + control.Sinks.Count);
        try
        {
            ((IDisposable)events).Dispose();
        }
        catch (ArgumentException)
        {
            // Dispose ends with Marshal.ReleaseComObject, which takes only a real COM object.
            Console.WriteLine("Dispose: sinks unadvised, ReleaseComObject needs a COM control");
        }
        Console.WriteLine("after Dispose, sinks advised: " + control.Sinks.Count);
    }
}
