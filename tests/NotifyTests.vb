' myNotify is shared, and its tray window belongs to the thread that made it: one thread.
<Assembly: CollectionBehavior(MaxParallelThreads:=1)>

Public Class NotifyTests

    ''' <summary>
    ''' Every test reads and sets this one shared tray icon, so each test must leave it hidden, with
    ''' its timer stopped, before the next one starts.
    ''' </summary>
    Private Shared ReadOnly Tray As NotifyIcon = myNotify.NotifyIconBar

    ' Opens the main window as the program does and fills its inputs.
    Private Shared Function Open(ByVal colour As String, ByVal title As String, ByVal symbol As String, ByVal seconds As String) As frm_SAndPi
        ' Show runs the form's Load handler, which fills the inputs from myNotify, so the test's
        ' values are written afterwards to replace them.
        Dim f As New frm_SAndPi
        f.Show()
        f.Controls("cmbColor").Text = colour
        f.Controls("txtTitle").Text = title
        f.Controls("txtText").Text = title & " text"
        f.Controls("cmbSymbol").Text = symbol
        f.Controls("txtSeconds").Text = seconds
        Return f
    End Function

    Private Shared Sub Click(ByVal f As frm_SAndPi, ByVal button As String)
        ' Looks the button up by name among the form's own top-level controls and raises its Click
        ' handler as a user click would.
        CType(f.Controls(button), Button).PerformClick()
    End Sub

    ' Pumps the window's messages until the condition holds or the limit passes.
    Private Shared Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 15) As Boolean
        Dim limit As Date = Date.Now.AddSeconds(seconds)
        Do Until condition() OrElse Date.Now > limit
            ' The timer ticks on this form's thread, so pumping messages here is what lets ticks
            ' run while the test waits.
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        ' Checks once more after the loop ends, so a condition that became true just at the limit
        ' still passes.
        Return condition()
    End Function

    Private Shared Function Shown() As Boolean
        Return Tray.Tag.ToString = "off"
    End Function

    Private Shared Sub AssertColour(ByVal red As Integer, ByVal green As Integer, ByVal blue As Integer)
        ' Samples the icon's pixel at (8, 8): red must read 220, 0, 0.
        Assert.Equal(Color.FromArgb(red, green, blue).ToArgb(), Tray.Icon.ToBitmap().GetPixel(8, 8).ToArgb())
    End Sub

    ' The timer ends its run before the window it ticks on closes.
    Private Shared Sub Close(ByVal f As frm_SAndPi)
        ' Closing the form runs Notify_Stop, so the run must first end while its window still
        ' exists.
        Assert.True(WaitFor(Function() Not myNotify.myTimer.Enabled))
        f.Close()
    End Sub

    <Fact>
    Public Sub ShowGivesTheChosenNotificationUntilTheTimerHidesIt()
        Dim f = Open("red", "Backup", "warn", "2")
        Click(f, "btnShow")
        Assert.True(WaitFor(AddressOf Shown))
        Assert.True(Tray.Visible)
        AssertColour(220, 0, 0)
        Assert.Equal("Backup", Tray.BalloonTipTitle)
        Assert.Equal("Backup text", Tray.BalloonTipText)
        Assert.Equal(ToolTipIcon.Warning, Tray.BalloonTipIcon)
        ' The tray text comes from MainTitle, set by the form's Load handler.
        Assert.Equal("ETP", Tray.Text)
        Assert.True(WaitFor(Function() Not Tray.Visible))
        Close(f)
    End Sub

    <Fact>
    Public Sub StopHidesTheIcon()
        Dim f = Open("green", "Sync", "info", "3")
        Click(f, "btnShow")
        Assert.True(WaitFor(AddressOf Shown))
        Assert.True(Tray.Visible)
        Click(f, "btnStop")
        Assert.False(Tray.Visible)
        Close(f)
    End Sub

    <Fact>
    Public Sub UnknownColourAndSymbolFallBackToNormalAndInfo()
        Dim f = Open("purple", "Odd", "sparkle", "1")
        ' Starting from Error shows that the unknown symbol really resets the balloon icon to
        ' Info.
        Tray.BalloonTipIcon = ToolTipIcon.Error
        Click(f, "btnShow")
        Assert.True(WaitFor(AddressOf Shown))
        AssertColour(128, 128, 128)
        Assert.Equal(ToolTipIcon.Info, Tray.BalloonTipIcon)
        Close(f)
    End Sub

    <Fact>
    Public Sub NonNumericSecondsSkipTheIconAndBalloon()
        Dim f = Open("blue", "After", "error", "soon")
        Dim before As Icon = SystemIcons.Error
        Tray.Icon = before
        Tray.BalloonTipTitle = "Before"
        Tray.Visible = True
        Click(f, "btnShow")
        ' Nothing marks the end of a skipped run: the worker gets a second.
        Assert.False(WaitFor(AddressOf Shown, 1))
        ' The colour is still recorded in Tag even though the icon and balloon are left as they
        ' were.
        Assert.Equal("blue", Tray.Tag)
        Assert.Equal("Before", Tray.BalloonTipTitle)
        Assert.Same(before, Tray.Icon)
        ' Turning the timer off by hand lets the wait in Close return at once.
        myNotify.myTimer.Enabled = False
        Close(f)
    End Sub

End Class
