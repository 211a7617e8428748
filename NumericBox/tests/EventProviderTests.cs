/*
 * Checks the event provider of the NumericBox control against a test control: each handler added
 * gets its own sink, by-ref arguments reach every handler and come back to the firer, removing a
 * handler drops only its sink, and Dispose unadvises whatever is left.
 */
using System;
using NumericBox;
using NumericBox.Stubs;
using Xunit;

public class EventProviderTests
{
    private readonly NumBoxControl control = new NumBoxControl();
    private readonly __NumBox_Event events;

    /// <summary>
    /// xUnit builds a new instance for each test, so every test gets its own control and provider.
    /// </summary>
    public EventProviderTests() { events = control.Events(); }

    [Fact]
    public void TwoHandlersAdviseTwoSinksBothGetTheByRefValues()
    {
        string recibido = "";
        events.MouseDown += (ref short b, ref short s, ref float x, ref float y) => recibido += $"a{b}{s}{x}{y} ";
        events.MouseDown += (ref short b, ref short s, ref float x, ref float y) => recibido += $"b{b}{s}{x}{y} ";
        Assert.Equal(2, control.Sinks.Count);

        short boton = 1, shift = 2; float px = 3, py = 4;
        control.Fire(sink => sink.MouseDown(ref boton, ref shift, ref px, ref py));
        // The string shows that both handlers ran, in the order they were added, and that each saw
        // all four by-ref values.
        Assert.Equal("a1234 b1234 ", recibido);
    }

    [Fact]
    public void KeyPressHandlerHandsBackTheChangedKey()
    {
        events.KeyPress += (ref short KeyAscii) => KeyAscii = 0;
        short tecla = (short)'x';
        control.Fire(sink => sink.KeyPress(ref tecla));
        // Setting KeyAscii to 0 in the handler reaches the test's variable through the ref
        // argument.
        Assert.Equal(0, tecla);
    }

    [Fact]
    public void RemovingOneHandlerLeavesTheOtherCalled()
    {
        int a = 0, b = 0;
        __NumBox_ChangeEventHandler ha = () => a++, hb = () => b++;
        events.Change += ha;
        events.Change += hb;
        events.Change -= ha;
        control.Fire(sink => sink.Change());
        Assert.Single(control.Sinks);
        // The tuple shows that the removed handler never ran and the kept one ran once.
        Assert.Equal((0, 1), (a, b));
    }

    [Fact]
    public void RemovingAnUnknownHandlerDoesNothing()
    {
        int clicks = 0;
        // A new lambda never equals one that was added, so these removals must neither throw nor
        // drop the real handler.
        events.Click -= () => { };   // before any add
        events.Click += () => clicks++;
        events.Click -= () => { };
        control.Fire(sink => sink.Click());
        Assert.Single(control.Sinks);
        Assert.Equal(1, clicks);
    }

    [Fact]
    public void DisposeUnadvisesWhatIsLeft()
    {
        events.Resize += () => { };
        events.KeyUp += (ref short k, ref short s) => { };
        // Unadvises every sink, then Marshal.ReleaseComObject refuses the stand-in: it is no COM object.
        Assert.Throws<ArgumentException>(() => ((IDisposable)events).Dispose());
        // The sinks are gone even though Dispose threw, so unadvising comes before the release
        // step.
        Assert.Empty(control.Sinks);
    }
}
