using System;
using System.Collections.Generic;
using System.Reflection;
using Microsoft.Vbe.Interop.Forms;
using RefEdit;
using Stubs;
using Xunit;

public class RefEditTests
{
    [Fact]
    public void SinkHelperForwardsEachCallAndHandsRefValuesBack()
    {
        var log = new List<string>();
        var sink = new RefEvents_SinkHelper();
        short key = 65;
        sink.KeyPress(ref key);
        Assert.Equal(65, key);

        sink.m_BeforeDragOverDelegate = (ref bool c, DataObject d, float x, float y, fmDragState s, ref fmDropEffect e, short sh) => { log.Add("BeforeDragOver " + x); c = true; e = (fmDropEffect)1; };
        sink.m_BeforeDropOrPasteDelegate = (ref bool c, fmAction a, DataObject d, float x, float y, ref fmDropEffect e, short sh) => { log.Add("BeforeDropOrPaste " + y); c = true; e = (fmDropEffect)2; };
        sink.m_ChangeDelegate = () => log.Add("Change");
        sink.m_DblClickDelegate = (ref bool c) => { log.Add("DblClick"); c = true; };
        sink.m_DropButtonClickDelegate = () => log.Add("DropButtonClick");
        sink.m_ErrorDelegate = (short n, ref string desc, int sc, string src, string hf, int hc, ref bool cd) => { log.Add("Error " + n + " " + desc); desc = "handled"; cd = true; };
        sink.m_KeyDownDelegate = (ref short k, short sh) => { log.Add("KeyDown " + k); k = 0; };
        sink.m_KeyPressDelegate = (ref short k) => { log.Add("KeyPress " + k); k = 66; };
        sink.m_KeyUpDelegate = (ref short k, short sh) => { log.Add("KeyUp " + k); k = 0; };
        sink.m_MouseDownDelegate = (b, sh, x, y) => log.Add("MouseDown " + b);
        sink.m_MouseMoveDelegate = (b, sh, x, y) => log.Add("MouseMove " + x);
        sink.m_MouseUpDelegate = (b, sh, x, y) => log.Add("MouseUp " + y);

        bool cancel1 = false, cancel2 = false, cancel3 = false, cancelDisplay = false;
        fmDropEffect effect1 = 0, effect2 = 0;
        string description = "boom";
        short down = 13, up = 27;
        sink.BeforeDragOver(ref cancel1, null, 1, 2, 0, ref effect1, 0);
        sink.BeforeDropOrPaste(ref cancel2, 0, null, 3, 4, ref effect2, 0);
        sink.Change();
        sink.DblClick(ref cancel3);
        sink.DropButtonClick();
        sink.Error(5, ref description, 0, "src", "", 0, ref cancelDisplay);
        sink.KeyDown(ref down, 0);
        sink.KeyPress(ref key);
        sink.KeyUp(ref up, 0);
        sink.MouseDown(1, 0, 5, 6);
        sink.MouseMove(1, 0, 7, 8);
        sink.MouseUp(1, 0, 9, 10);

        Assert.Equal(new[] { "BeforeDragOver 1", "BeforeDropOrPaste 4", "Change", "DblClick", "DropButtonClick", "Error 5 boom",
            "KeyDown 13", "KeyPress 65", "KeyUp 27", "MouseDown 1", "MouseMove 7", "MouseUp 10" }, log);
        Assert.True(cancel1 && cancel2 && cancel3 && cancelDisplay);
        Assert.Equal((fmDropEffect)1, effect1);
        Assert.Equal((fmDropEffect)2, effect2);
        Assert.Equal("handled", description);
        Assert.Equal(new short[] { 0, 66, 0 }, new[] { down, key, up });
    }

    static object ConnectionPoint(RefEvents_EventProvider p) =>
        typeof(RefEvents_EventProvider).GetField("m_ConnectionPoint", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(p);

    [Fact]
    public void ProviderAdvisesASinkPerHandlerAndReleasesWithTheLast()
    {
        var control = new RefEditControl();
        var provider = new RefEvents_EventProvider(control);
        RefEvents_ChangeEventHandler change = () => { };
        RefEvents_KeyPressEventHandler keyPress = (ref short k) => { };

        provider.add_Change(change);
        Assert.Same(control, ConnectionPoint(provider));
        provider.add_KeyPress(keyPress);
        provider.add_Change(change);
        Assert.Equal(3, control.Sinks.Count);

        provider.remove_Change(change);
        provider.remove_KeyPress(keyPress);
        Assert.Single(control.Sinks);
        Assert.NotNull(ConnectionPoint(provider));
        provider.remove_Change(change);
        Assert.Empty(control.Sinks);
        Assert.Null(ConnectionPoint(provider));
        provider.remove_Change(change);

        provider.add_Change(change);
        Assert.Single(control.Sinks);
    }

    [Fact]
    public void HandlersGetTheControlsCallsWithRefValuesAndNothingOnceRemoved()
    {
        var control = new RefEditControl();
        var provider = new RefEvents_EventProvider(control);
        int changes = 0;
        RefEvents_ChangeEventHandler change = () => changes++;
        provider.add_Change(change);
        provider.add_KeyPress((ref short k) => k = 0);
        provider.add_Error((short n, ref string d, int sc, string s, string hf, int hc, ref bool cd) => { d = "Plage invalide"; cd = true; });

        short key = 97;
        string description = "Reference";
        bool cancelDisplay = false;
        control.Fire(s => s.Change());
        control.Fire(s => s.KeyPress(ref key));
        control.Fire(s => s.Error(1, ref description, 0, "", "", 0, ref cancelDisplay));
        Assert.Equal(1, changes);
        Assert.Equal(0, key);
        Assert.Equal("Plage invalide", description);
        Assert.True(cancelDisplay);

        provider.remove_Change(change);
        control.Fire(s => s.Change());
        Assert.Equal(1, changes);
    }

    [Fact]
    public void DisposeWithHandlersAttachedDisconnectsThemAll()
    {
        var control = new RefEditControl();
        var provider = new RefEvents_EventProvider(control);
        int calls = 0;
        provider.add_Change(() => calls++);
        provider.add_DropButtonClick(() => calls++);

        provider.Dispose();
        control.Fire(s => { s.Change(); s.DropButtonClick(); });

        Assert.Empty(control.Sinks);
        Assert.Null(ConnectionPoint(provider));
        Assert.Equal(0, calls);
        new RefEvents_EventProvider(control).Dispose();
    }
}
