using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using AxRefEdit;
using Microsoft.Vbe.Interop.Forms;
using Xunit;

public class AxRefEditTests
{
    [Fact]
    public void MulticasterRaisesEachEventAndCopiesWritableFieldsBack()
    {
        var ax = new AxRefEdit.AxRefEdit();
        var log = new List<string>();
        ax.BeforeDragOver += (s, e) => { log.Add("BeforeDragOver " + e.x + e.dragState); e.cancel = true; e.effect = (fmDropEffect)1; };
        ax.BeforeDropOrPaste += (s, e) => { log.Add("BeforeDropOrPaste " + e.y + e.action); e.cancel = true; e.effect = (fmDropEffect)2; };
        ax.Change += (s, e) => log.Add("Change " + (s == ax));
        ax.DblClick += (s, e) => { log.Add("DblClick"); e.cancel = true; };
        ax.DropButtonClick += (s, e) => log.Add("DropButtonClick");
        ax.Error += (s, e) => { log.Add("Error " + e.number + e.description + e.sCode + e.source + e.helpFile + e.helpContext); e.description = "vu"; e.cancelDisplay = true; };
        ax.KeyDownEvent += (s, e) => { log.Add("KeyDown " + e.keyCode + e.shift); e.keyCode = 0; };
        ax.KeyPressEvent += (s, e) => { log.Add("KeyPress " + e.keyAscii); e.keyAscii = 66; };
        ax.KeyUpEvent += (s, e) => { log.Add("KeyUp " + e.keyCode + e.shift); e.keyCode = 0; };
        ax.MouseDownEvent += (s, e) => log.Add("MouseDown " + e.button + e.shift + e.x + e.y);
        ax.MouseMoveEvent += (s, e) => log.Add("MouseMove " + e.button + e.shift + e.x + e.y);
        ax.MouseUpEvent += (s, e) => log.Add("MouseUp " + e.button + e.shift + e.x + e.y);
        var m = new AxRefEditEventMulticaster(ax);

        bool cancel1 = false, cancel2 = false, cancel3 = false, cancelDisplay = false;
        fmDropEffect effect1 = 0, effect2 = 0;
        string description = "boom";
        short down = 13, key = 65, up = 27;
        m.BeforeDragOver(ref cancel1, null, 1, 2, (fmDragState)3, ref effect1, 0);
        m.BeforeDropOrPaste(ref cancel2, (fmAction)5, null, 3, 4, ref effect2, 0);
        m.Change();
        m.DblClick(ref cancel3);
        m.DropButtonClick();
        m.Error(5, ref description, 6, "s", "h", 7, ref cancelDisplay);
        m.KeyDown(ref down, 1);
        m.KeyPress(ref key);
        m.KeyUp(ref up, 2);
        m.MouseDown(1, 2, 3, 4);
        m.MouseMove(5, 6, 7, 8);
        m.MouseUp(9, 1, 2, 3);

        Assert.Equal(new[] { "BeforeDragOver 13", "BeforeDropOrPaste 45", "Change True", "DblClick", "DropButtonClick", "Error 5boom6sh7",
            "KeyDown 131", "KeyPress 65", "KeyUp 272", "MouseDown 1234", "MouseMove 5678", "MouseUp 9123" }, log);
        Assert.True(cancel1 && cancel2 && cancel3 && cancelDisplay);
        Assert.Equal((fmDropEffect)1, effect1);
        Assert.Equal((fmDropEffect)2, effect2);
        Assert.Equal("vu", description);
        Assert.Equal(new short[] { 0, 66, 0 }, new[] { down, key, up });
    }

    [Fact]
    public void RemovedOrMissingHandlerGetsNothingAndLeavesRefValues()
    {
        var ax = new AxRefEdit.AxRefEdit();
        int changes = 0;
        EventHandler change = (s, e) => changes++;
        ax.Change += change;
        ax.Change -= change;
        var m = new AxRefEditEventMulticaster(ax);
        short key = 65;

        m.Change();
        m.KeyPress(ref key);

        Assert.Equal(0, changes);
        Assert.Equal(65, key);
    }

    [Fact]
    public void MembersFallBackOrThrowWhileNoControlIsAttached()
    {
        var ax = new AxRefEdit.AxRefEdit();
        ax.Text = "Feuil1!$A$1";
        ax.BackColor = Color.Red;
        ax.Enabled = false;
        Assert.Equal("Feuil1!$A$1", ax.Text);
        Assert.Equal(Color.Red, ax.BackColor);
        Assert.False(ax.Enabled);

        Assert.Throws<AxHost.InvalidActiveXStateException>(() => ax.SelText);
        Assert.Throws<AxHost.InvalidActiveXStateException>(() => ax.SelStart = 1);
        Assert.Throws<AxHost.InvalidActiveXStateException>(() => ax.Cut());
        Assert.Throws<AxHost.InvalidActiveXStateException>(() => ax.get_Value());
    }
}
