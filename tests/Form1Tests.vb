' Runs Form1 as the program does, on an X display, with the stand-ins of stubs/ for User32.dll and
' kernel32.dll (see README.md).
Public Class Form1Tests
    Implements IDisposable

    Private Const KeyPath As String = "SOFTWARE\SampleDev\AutoMouseMover"
    Private Const Awake As Integer = &H80000003
    Private Const Asleep As Integer = &H80000000

    ' Sets the keep-awake flags and returns the ones that stood before.
    Private Declare Function SetThreadExecutionState Lib "kernel32.dll" (ByVal esflags As Integer) As Integer

    Private form As Form1

    Public Sub New()
        Registry.CurrentUser.DeleteSubKeyTree(KeyPath, False)
        SetThreadExecutionState(Asleep)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If form IsNot Nothing AndAlso Not form.IsDisposed Then form.Dispose()
        Registry.CurrentUser.DeleteSubKeyTree(KeyPath, False)
    End Sub

    ' Opens the window as the program's start does, which runs Form1_Load.
    Private Sub Open()
        form = New Form1()
        form.Show()
        Application.DoEvents()
    End Sub

    ' Pumps the window's messages, so that Timer1 ticks, until done holds or five seconds pass.
    Private Shared Function WaitFor(done As Func(Of Boolean)) As Boolean
        Dim deadline As Date = Date.Now.AddSeconds(5)
        While Not done() AndAlso Date.Now < deadline
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        End While
        Return done()
    End Function

    ' Both labels, the timer and the keep-awake flags tell whether the mover runs.
    Private Sub AssertMover(running As Boolean)
        Dim label As String = If(running, "Stop", "Start")
        Dim flags As Integer = If(running, Awake, Asleep)
        Assert.Equal(label, form.btn_onoff.Text)
        Assert.Equal(label, form.menu_startstop.Text)
        Assert.Equal(running, form.Timer1.Enabled)
        Assert.Equal(flags, SetThreadExecutionState(flags))
    End Sub

    ' Starts the mover with the given settings, ticking every 50 ms instead of every second.
    Private Sub StartMover(idletime As Integer, movepixel As Integer, vertically As Boolean)
        Open()
        form.num_idletime.Value = idletime
        form.num_movepixel.Value = movepixel
        form.cb_movevertically.Checked = vertically
        form.Timer1.Interval = 50
        form.btn_onoff.PerformClick()
    End Sub

    <Fact>
    Public Sub Start_WithStoredSettings_ShowsThem()
        Form1.SaveProperty("idletime", 12D)
        Form1.SaveProperty("movepixel", 7D)
        Form1.SaveProperty("movevertically", False)
        Form1.SaveProperty("onatstart", False)
        Form1.SaveProperty("startminimized", False)
        Open()
        Assert.Equal(12D, form.num_idletime.Value)
        Assert.Equal(7D, form.num_movepixel.Value)
        Assert.False(form.cb_movevertically.Checked)
        Assert.False(form.cb_onatstart.Checked)
        Assert.False(form.cb_startminimized.Checked)
    End Sub

    <Fact>
    Public Sub Start_WithNothingStored_ShowsTheDefaults()
        Open()
        Assert.Equal(30D, form.num_idletime.Value)
        Assert.Equal(10D, form.num_movepixel.Value)
        Assert.True(form.cb_movevertically.Checked)
        ' The designer checks "On at App start"; GetProperty's default turns it off.
        Assert.False(form.cb_onatstart.Checked)
        Assert.False(form.cb_startminimized.Checked)
        AssertMover(False)
    End Sub

    <Fact>
    Public Sub OnAtAppStart_StartsTheMover()
        Form1.SaveProperty("onatstart", True)
        Open()
        AssertMover(True)
    End Sub

    <Fact>
    Public Sub StartMinimized_OpensInTheTray()
        Form1.SaveProperty("startminimized", True)
        Open()
        ' Form1_Resize drops the taskbar button once the window is minimized.
        Assert.True(WaitFor(Function() Not form.ShowInTaskbar))
        Assert.True(form.NotifyIcon1.Visible)
    End Sub

    <Fact>
    Public Sub StartStopButton_TogglesTheMoverAndKeepAwake()
        Open()
        form.pb_idle.Value = 5
        form.btn_onoff.PerformClick()
        AssertMover(True)
        Assert.Equal(0, form.pb_idle.Value)
        form.btn_onoff.PerformClick()
        AssertMover(False)
    End Sub

    <Fact>
    Public Sub TrayMenuStartStop_TogglesTheMover()
        Open()
        form.menu_startstop.PerformClick()
        AssertMover(True)
        form.menu_startstop.PerformClick()
        AssertMover(False)
    End Sub

    <Fact>
    Public Sub IdleWatch_CountsWhileStill_HoldsAtMaximum_ResetsOnMove()
        ' With 0 pixels the nudge moves nothing, and the jump lands where the pointer stands.
        Cursor.Position = New Point(300, 300)
        StartMover(2, 0, True)
        Assert.True(WaitFor(Function() form.pb_idle.Value = 1))
        Assert.True(WaitFor(Function() form.pb_idle.Value = 2))
        ' The count goes on past the idle time while the bar stays full.
        WaitFor(Function() False)
        Assert.Equal(2, form.pb_idle.Value)
        Assert.Equal(New Point(300, 300), Cursor.Position)

        Cursor.Position = New Point(400, 300)
        Assert.True(WaitFor(Function() form.pb_idle.Value = 0))
    End Sub

    ' Leaves the pointer still at (500, 400), starts the mover and returns where its first move
    ' puts the pointer.
    Private Function FirstMove(idletime As Integer, movepixel As Integer, vertically As Boolean) As Point
        Dim still As New Point(500, 400)
        Cursor.Position = still
        StartMover(idletime, movepixel, vertically)
        Assert.True(WaitFor(Function() Cursor.Position <> still))
        Return Cursor.Position
    End Function

    <Fact>
    Public Sub IdlePointer_IsNudgedVertically()
        Dim moved As Point = FirstMove(1, 10, True)
        Assert.Equal(500, moved.X)
        Assert.Equal(10, Math.Abs(moved.Y - 400))
    End Sub

    <Fact>
    Public Sub IdlePointer_IsNudgedDiagonallyByHalfThePixels()
        Dim moved As Point = FirstMove(1, 10, False)
        Assert.Equal(5, Math.Abs(moved.X - 500))
        Assert.Equal(moved.X - 500, moved.Y - 400)
    End Sub

    <Fact>
    Public Sub PointerTheNudgeCannotMove_JumpsToTheFixedPoint()
        ' One pixel diagonally is 0 on each axis, so only the jump moves the pointer.
        Assert.Equal(New Point(300, 300), FirstMove(1, 1, False))
    End Sub

    <Fact>
    Public Sub IdleTime_SetsTheBarsMaximum()
        Open()
        form.num_idletime.Value = 45
        Assert.Equal(45, form.pb_idle.Maximum)
    End Sub

    <Fact>
    Public Sub SaveAndHide_StoresTheSettingsAndGoesToTheTray()
        Open()
        form.num_idletime.Value = 12
        form.num_movepixel.Value = 7
        form.cb_movevertically.Checked = False
        form.cb_onatstart.Checked = True
        form.cb_startminimized.Checked = True
        form.btn_savehide.PerformClick()
        Assert.Equal("12", Form1.GetProperty("idletime", Nothing).ToString())
        Assert.Equal("7", Form1.GetProperty("movepixel", Nothing).ToString())
        Assert.Equal("False", Form1.GetProperty("movevertically", Nothing).ToString())
        Assert.Equal("True", Form1.GetProperty("onatstart", Nothing).ToString())
        Assert.Equal("True", Form1.GetProperty("startminimized", Nothing).ToString())
        Assert.True(form.NotifyIcon1.Visible)
        Assert.True(WaitFor(Function() Not form.ShowInTaskbar))
    End Sub

    <Fact>
    Public Sub Minimize_ShowsTheTrayIconAndDropsTheTaskbarButton()
        Open()
        form.WindowState = FormWindowState.Minimized
        Assert.True(WaitFor(Function() form.NotifyIcon1.Visible))
        Assert.Equal("is now in the Systemtray :)", form.NotifyIcon1.BalloonTipText)
        Assert.False(form.ShowInTaskbar)
    End Sub

    <Fact>
    Public Sub TrayIconDoubleClick_RestoresTheWindow()
        Open()
        form.WindowState = FormWindowState.Minimized
        Assert.True(WaitFor(Function() form.NotifyIcon1.Visible))
        GetType(NotifyIcon).GetMethod("OnMouseDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).
            Invoke(form.NotifyIcon1, {New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)})
        Assert.Equal(FormWindowState.Normal, form.WindowState)
        Assert.True(form.ShowInTaskbar)
        Assert.False(form.NotifyIcon1.Visible)
    End Sub

    <Fact>
    Public Sub TrayMenuExit_ClosesTheProgram()
        Open()
        form.menu_exit.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub

End Class
