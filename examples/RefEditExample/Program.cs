// Example: connect handlers through the RefEvents event provider to the stand-in RefEdit control,
// then let the control fire Change and KeyPress.
using System;
using System.Reflection;
using System.Runtime.InteropServices;
using RefEdit;

class Program
{
    static void Main()
    {
        var control = new Stubs.RefEditControl();
        // The provider is internal: .NET creates it from the interface's ComEventInterface attribute.
        var provider = typeof(RefEvents_Event).GetCustomAttribute<ComEventInterfaceAttribute>().EventProvider;
        var events = (RefEvents_Event)Activator.CreateInstance(provider, control);

        events.add_Change(() => Console.WriteLine("Change"));
        events.add_KeyPress((ref short keyAscii) =>
        {
            Console.WriteLine("KeyPress " + (char)keyAscii);
            keyAscii = 0;
        });
        Console.WriteLine("Sinks advised: " + control.Sinks.Count);

        control.Fire(sink => sink.Change());
        short key = (short)'x';
        control.Fire(sink => sink.KeyPress(ref key));
        Console.WriteLine("Key handed back to the control: " + key);

        ((IDisposable)events).Dispose();
        Console.WriteLine("Sinks advised after Dispose: " + control.Sinks.Count);
    }
}
