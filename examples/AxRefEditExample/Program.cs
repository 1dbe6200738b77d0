// Example: an AxRefEdit with no ActiveX attached (none can be created here); its multicaster
// delivers the control's events as the ActiveX would, and Text falls back to the stored value.
using System;
using AxRefEdit;

class Program
{
    static void Main()
    {
        var refEdit = new AxRefEdit.AxRefEdit();
        refEdit.Text = "Feuil1!$A$1:$B$4";
        refEdit.Change += (sender, e) => Console.WriteLine("Change, Text = " + ((AxRefEdit.AxRefEdit)sender).Text);
        refEdit.KeyPressEvent += (sender, e) =>
        {
            Console.WriteLine("KeyPress " + (char)e.keyAscii);
            e.keyAscii = (short)char.ToUpper((char)e.keyAscii);
        };

        var events = new AxRefEditEventMulticaster(refEdit);
        events.Change();
        short key = (short)'b';
        events.KeyPress(ref key);
        Console.WriteLine("Key handed back to the control: " + (char)key);
    }
}
