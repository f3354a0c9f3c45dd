' Both programs' forms, made as their My.Application makes them, shown and used; run under Xvfb.
Public Class FormTests
    ''' <summary>
    ''' Instance, non-public reflection flags reach the protected members the tests use: the
    ''' application's OnCreateMainForm and MainForm, and Control's OnMouseDown and OnMouseMove.
    ''' </summary>
    Private Shared ReadOnly Hidden As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic

    ' What My.Application does at the start: OnCreateMainForm names the main form, which is then shown.
    Private Shared Function Start(ByVal formType As Type) As Form
        ' My.MyApplication sits under the project's root namespace, which is taken here from the
        ' form's namespace; True lets Activator use the class's non-public constructor.
        Dim app = Activator.CreateInstance(formType.Assembly.GetType(formType.Namespace & ".My.MyApplication"), True)
        GetType(WindowsFormsApplicationBase).GetMethod("OnCreateMainForm", Hidden).Invoke(app, Nothing)
        Dim main = CType(GetType(WindowsFormsApplicationBase).GetProperty("MainForm", Hidden).GetValue(app, Nothing), Form)
        ' Show creates the form's handle and raises Load, so whatever the form sets up there is in
        ' place before a test reads its controls.
        main.Show()
        Return main
    End Function

    Private Shared Function Gauge(ByVal f As Form, ByVal name As String) As Angulum.Angulum
        Return CType(f.Controls(name), Angulum.Angulum)
    End Function

    ' The first needle of a gauge's first scale, the one each form drives.
    Private Shared Function Needle(ByVal f As Form, ByVal name As String) As Needle
        Return Gauge(f, name).Scales(0).Needles(0)
    End Function

    ' Picks a mode from 001's Control list and returns the needle it drives.
    Private Shared Function Choose(ByVal f As Form, ByVal mode As NeedleControlType) As Needle
        ' SelectedIndex takes the enum's number, so this relies on the list holding the modes in
        ' NeedleControlType's order; nothing here sets the needle's Control, so the form must act
        ' on the selection.
        CType(f.Controls("ComboBox1"), ComboBox).SelectedIndex = mode
        Return Needle(f, "Angulum1")
    End Function

    ' Raises a mouse event at an offset from the gauge's centre.
    Private Shared Sub Mouse(ByVal g As Control, ByVal handler As String, ByVal button As MouseButtons, ByVal dx As Integer, ByVal dy As Integer)
        ' Integer halving of the client size puts the point at the dial's centre, because Dial
        ' insets every side by 4 and a circular dial shrinks evenly; dx runs right and dy runs
        ' down, so (50, 0) is three o'clock and (0, 50) is six.
        Dim args As New MouseEventArgs(button, 1, g.ClientSize.Width \ 2 + dx, g.ClientSize.Height \ 2 + dy, 0)
        ' Calling the protected handler directly needs no real mouse or focus, and the event runs
        ' before this returns.
        GetType(Control).GetMethod(handler, Hidden).Invoke(g, New Object() {args})
    End Sub

    Private Shared Sub Pump(ByVal milliseconds As Integer)
        Dim until = Now.AddMilliseconds(milliseconds)
        ' Timer ticks arrive only as window messages, so clock and demo needles move only while
        ' DoEvents runs here; the short sleep keeps the loop from spinning.
        Do While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    <Fact()> Public Sub NeedleControlStartsUnderMouseControl()
        Using f = Start(GetType(NeedleControl.Form1))
            Assert.Equal("Mouse", f.Controls("ComboBox1").Text)
            Assert.Equal(NeedleControlType.Mouse, Needle(f, "Angulum1").Control)
        End Using
    End Sub

    <Fact()> Public Sub SynchronizedNeedlesStartsWithTheSecondNeedleSynchronized()
        Using f = Start(GetType(Synchronized_Needles.Form1))
            Assert.Equal(NeedleControlType.Synchronized, Needle(f, "Angulum2").Control)
        End Using
    End Sub

    <Fact()> Public Sub ButtonsStepTheNeedleByFiveAndWrap()
        Using f = Start(GetType(NeedleControl.Form1))
            Dim n = Choose(f, NeedleControlType.Programmatic)
            ' From 0, Button1 steps down five and wraps to 55, Button2 climbs to 60 and then wraps
            ' on to 5, and Button1 brings it back to 0.
            For Each [step] In {Tuple.Create("Button1", 55), Tuple.Create("Button2", 60), Tuple.Create("Button2", 5), Tuple.Create("Button1", 0)}
                CType(f.Controls([step].Item1), Button).PerformClick()
                Assert.Equal([step].Item2, n.Value)
            Next
        End Using
    End Sub

    <Fact()> Public Sub ProgrammaticNeedleIgnoresTheMouseAndTheClock()
        Using f = Start(GetType(NeedleControl.Form1))
            Dim n = Choose(f, NeedleControlType.Programmatic)
            Mouse(Gauge(f, "Angulum1"), "OnMouseDown", MouseButtons.Left, 50, 0)
            Pump(300)
            ' Under Mouse, a left press at three o'clock would give 15, and the pumped ticks would
            ' move any clock or demo needle, so an unchanged 0 shows that neither reaches a
            ' Programmatic needle.
            Assert.Equal(0, n.Value)
        End Using
    End Sub

    <Fact()> Public Sub MouseTurnsTheNeedleToThePointerWhileTheLeftButtonIsDown()
        Using f = Start(GetType(NeedleControl.Form1))
            Dim g = Gauge(f, "Angulum1"), n = Choose(f, NeedleControlType.Mouse)
            Mouse(g, "OnMouseDown", MouseButtons.Left, 50, 0)
            ' Three o'clock is a quarter turn, which is 15 on this 0 to 60 whole-turn scale; six
            ' o'clock is half a turn, 30; a move with no button held leaves the value at 30.
            Assert.Equal(15, n.Value, 0)
            Mouse(g, "OnMouseMove", MouseButtons.Left, 0, 50)
            Assert.Equal(30, n.Value, 0)
            Mouse(g, "OnMouseMove", MouseButtons.None, -50, 0)
            Assert.Equal(30, n.Value, 0)
        End Using
    End Sub

    <Theory(), InlineData(NeedleControlType.HoursHand), InlineData(NeedleControlType.MinutesHand), InlineData(NeedleControlType.SecondsHand)>
    Public Sub ClockHandsShowTheTimeOnTheScale(ByVal mode As NeedleControlType)
        Using f = Start(GetType(NeedleControl.Form1))
            Dim n = Choose(f, mode)
            Pump(300)
            Dim t = Now
            ' Subtracting HoursHand picks index 0, 1 or 2 for the hour, minute or second fraction,
            ' and 60 scales it to the gauge; at 3:30, for example, the hours hand shows (3 + 0.5)
            ' / 12 × 60 = 17.5.
            Dim shown = Function(c As Date) 60 * {(c.Hour Mod 12 + c.Minute / 60) / 12, c.Minute / 60, c.Second / 60}(mode - NeedleControlType.HoursHand)
            ' The last tick can fall just before a second boundary that t has passed, so the value
            ' one second earlier is also accepted.
            Assert.True(Math.Abs(n.Value - shown(t)) < 0.01 OrElse Math.Abs(n.Value - shown(t.AddSeconds(-1))) < 0.01, n.Value & " at " & t.ToString("T"))
        End Using
    End Sub

    <Fact()> Public Sub DemoMovesTheNeedleAcrossTheScaleByItself()
        Using f = Start(GetType(NeedleControl.Form1))
            Dim n = Choose(f, NeedleControlType.Demo)
            Pump(300)
            ' The lower bound only needs one tick to have moved the needle off 0, and the top of
            ' the range is the end of the scale.
            Assert.InRange(n.Value, 0.01F, 60)
        End Using
    End Sub

    <Fact()> Public Sub SecondGaugeFollowsTheKnobAtTheSameFractionOfItsScale()
        Using f = Start(GetType(Synchronized_Needles.Form1))
            Dim knob = Needle(f, "Angulum1")
            Mouse(Gauge(f, "Angulum1"), "OnMouseDown", MouseButtons.Left, 50, 0)
            Assert.Equal(83, knob.Value, 0)
            ' The follower is synchronized in proportion and stands at the knob's fraction of its
            ' own scale, which the test expects to be a tenth of the knob's value, checked to
            ' three decimals.
            Assert.Equal(knob.Value / 10, Needle(f, "Angulum2").Value, 3)
        End Using
    End Sub

    ' False takes the leader's value as it is; a needle taken off Synchronized stops following.
    <Fact()> Public Sub SynchronizeWithFalseTakesTheValueAndOnlySynchronizedNeedlesFollow()
        Using f = Start(GetType(Synchronized_Needles.Form1))
            Dim leader = Needle(f, "Angulum1"), follower = Needle(f, "Angulum2")
            follower.SynchronizeWith(leader, False)
            ' Relinking with False makes the follower copy the leader's value as it is, so 40 in
            ' gives 40 out whatever the two scales are.
            leader.Value = 40
            Assert.Equal(40, follower.Value)
            follower.Control = NeedleControlType.Programmatic
            ' Value's setter makes only Synchronized followers follow, so after the switch to
            ' Programmatic the follower keeps 40.
            leader.Value = 70
            Assert.Equal(40, follower.Value)
        End Using
    End Sub

    ' Beyond an arc that is not a whole turn the pointer gives the nearer end; on a whole turn it is not held.
    <Fact()> Public Sub PointerOutsideTheArcGivesTheNearerEnd()
        Using f = Start(GetType(Synchronized_Needles.Form1)), clock = Start(GetType(NeedleControl.Form1))
            Dim knob = Gauge(f, "Angulum1")
            ' Points just right and just left of straight down fall in the gap of the knob's arc;
            ' each is nearer the arc's end on its own side, giving 100 and then 0.
            Mouse(knob, "OnMouseDown", MouseButtons.Left, 10, 50)
            Assert.Equal(100, Needle(f, "Angulum1").Value)
            Mouse(knob, "OnMouseMove", MouseButtons.Left, -10, 50)
            Assert.Equal(0, Needle(f, "Angulum1").Value)
            ' The clock form starts under Mouse, and on its whole-turn scale a point just left of
            ' twelve maps to nearly 360°, just under 60, with no snapping to an end; the range
            ' allows for the gauge's proportions.
            Mouse(Gauge(clock, "Angulum1"), "OnMouseDown", MouseButtons.Left, -10, -90)
            Assert.InRange(Needle(clock, "Angulum1").Value, 58, 60)
        End Using
    End Sub
End Class
