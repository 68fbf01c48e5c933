' Watches the cursor on each timer tick and, once it has stayed put for a set number of ticks,
' nudges it by a set pixel distance, while asking Windows to keep the system and display awake.
' Settings come from a per-user registry key at load and go back on save. toggleonoff switches the
' timer and the wake request together, and the button and tray menu labels double as the on/off
' state. Minimizing hands the form over to the tray icon, and double-clicking the icon restores
' it.
Imports Microsoft.Win32
Imports WindowsAPI

Public Class Form1

    Private mousepos As Point
    ''' <summary>
    ''' Holds the last position as the digits of X followed by Y, so (120, 45) is stored as "12045".
    ''' </summary>
    Private lastpos As String = 0
    ''' <summary>
    ''' Counts consecutive ticks with an unchanged position and resets to 0 on any movement.
    ''' </summary>
    Private counter As Integer = 0
    Private active As Boolean = False

    Public Declare Auto Function GetCursorPos Lib "User32.dll" (ByRef lpPoint As System.Drawing.Point) As Integer

    ''' <summary>
    ''' With ES_CONTINUOUS, the flags passed stay in force until the next call, so No_Sleep and
    ''' Sleep each replace the other's request.
    ''' </summary>
    Private Declare Function SetThreadExecutionState Lib "kernel32.dll" (ByVal esflags As EXECUTION_STATE) As EXECUTION_STATE
    Private Enum EXECUTION_STATE As Integer
        ES_SYSTEM_REQUIRED = &H1
        ES_DISPLAY_REQUIRED = &H2
        ES_CONTINUOUS = &H80000000
    End Enum

    Private Function No_Sleep() As EXECUTION_STATE
        Return SetThreadExecutionState(EXECUTION_STATE.ES_CONTINUOUS Or EXECUTION_STATE.ES_SYSTEM_REQUIRED Or EXECUTION_STATE.ES_DISPLAY_REQUIRED)
    End Function

    Private Function Sleep() As EXECUTION_STATE
        ' Passing ES_CONTINUOUS alone clears the earlier system and display requirements.
        Return SetThreadExecutionState(EXECUTION_STATE.ES_CONTINUOUS)
    End Function


    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        loadcfg()
        If cb_onatstart.Checked = True Then
            ' Starts the timer only if a label still reads "Start", as toggleonoff decides.
            toggleonoff()
        End If
        If cb_startminimized.Checked = True Then
            Me.WindowState = FormWindowState.Minimized
        End If
    End Sub

    Private Sub loadcfg()
        ' Values saved earlier come back from the registry as strings and are converted implicitly
        ' on assignment.
        Me.num_idletime.Value = GetProperty("idletime", "30")
        Me.num_movepixel.Value = GetProperty("movepixel", "10")
        Me.cb_movevertically.Checked = GetProperty("movevertically", True)
        Me.cb_onatstart.Checked = GetProperty("onatstart", False)
        Me.cb_startminimized.Checked = GetProperty("startminimized", False)
    End Sub


    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Rnd returns a value in [0, 1), so direction is 1 or 2, picking which way the nudge goes.
        Dim direction As Integer = Int(Rnd() * 2 + 1)
        GetCursorPos(mousepos)

        If lastpos = mousepos.X & mousepos.Y Then
            counter = counter + 1
        Else
            counter = 0
        End If
        ' Clamped because setting a ProgressBar Value above Maximum throws.
        If counter > pb_idle.Maximum Then
            pb_idle.Value = pb_idle.Maximum
        Else
            pb_idle.Value = counter
        End If

        lastpos = mousepos.X & mousepos.Y

        ' With idletime 30 and movepixel 10, tick 30 moves the cursor 10 pixels up or down, or 5
        ' pixels on both axes. The next tick then sees a new position and restarts the count.
        If counter >= num_idletime.Value Then
            If cb_movevertically.Checked = True Then
                If direction = 1 Then
                    Mouse.Move(mousepos.X, mousepos.Y + num_movepixel.Value)
                Else
                    Mouse.Move(mousepos.X, mousepos.Y - num_movepixel.Value)
                End If
            Else
                If direction = 1 Then
                    ' Integer division here means a movepixel of 1 gives a 0-pixel move, so the
                    ' position never changes.
                    Mouse.Move(mousepos.X + num_movepixel.Value \ 2, mousepos.Y + num_movepixel.Value \ 2)
                Else
                    Mouse.Move(mousepos.X - num_movepixel.Value \ 2, mousepos.Y - num_movepixel.Value \ 2)
                End If
            End If
        End If

        ' Reached only if the nudge left the position unchanged, as with the 0-pixel case, where
        ' tick 60 of a 30-tick threshold jumps the cursor to (300, 300).
        If counter >= (num_idletime.Value * 2) Then
            Mouse.Move(300, 300)
        End If

    End Sub

    Private Sub NotifyIcon1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        Me.ShowInTaskbar = True
        Me.WindowState = FormWindowState.Normal
        Me.NotifyIcon1.Visible = False
    End Sub

    Private Sub Form1_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If Me.WindowState = FormWindowState.Minimized Then
            Me.NotifyIcon1.Visible = True
            Me.NotifyIcon1.BalloonTipIcon = ToolTipIcon.Info
            Me.NotifyIcon1.BalloonTipTitle = "Auto Mouse Mover by SampleDev"
            Me.NotifyIcon1.BalloonTipText = "is now in the Systemtray :)"
            Me.NotifyIcon1.ShowBalloonTip(5000)
            Me.ShowInTaskbar = False
        End If
    End Sub

    Private Sub btn_savehide_Click(sender As Object, e As EventArgs) Handles btn_savehide.Click
        SaveProperty("idletime", Me.num_idletime.Value)
        SaveProperty("movepixel", Me.num_movepixel.Value)
        SaveProperty("movevertically", Me.cb_movevertically.Checked)
        SaveProperty("onatstart", Me.cb_onatstart.Checked)
        SaveProperty("startminimized", Me.cb_startminimized.Checked)
        Me.NotifyIcon1.Visible = True
        ' Minimizing fires Form1_Resize, which shows the balloon and removes the form from the
        ' taskbar.
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs)
        active = True
        Timer1.Enabled = True
    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs)
        active = True
        Timer1.Enabled = True
    End Sub

    Private Sub menu_exit_Click(sender As Object, e As EventArgs) Handles menu_exit.Click
        Me.Close()
    End Sub

    Private Sub num_idletime_ValueChanged(sender As Object, e As EventArgs) Handles num_idletime.ValueChanged
        ' Keeps the progress bar full exactly when the idle threshold is reached.
        Me.pb_idle.Maximum = num_idletime.Value
    End Sub

    Private Sub toggleonoff()
        pb_idle.Value = 0
        ' Either label reading "Start" counts as stopped, and both labels are then rewritten
        ' together so they stay in step.
        If btn_onoff.Text = "Start" Or menu_startstop.Text = "Start" Then
            Timer1.Enabled = True
            btn_onoff.Text = "Stop"
            menu_startstop.Text = "Stop"
            No_Sleep()
        Else
            btn_onoff.Text = "Start"
            menu_startstop.Text = "Start"
            Timer1.Enabled = False
            Sleep()
        End If
    End Sub

    Private Sub btn_onoff_Click(sender As Object, e As EventArgs) Handles btn_onoff.Click
        toggleonoff()
    End Sub

    Private Sub menu_startstop_Click(sender As Object, e As EventArgs) Handles menu_startstop.Click
        toggleonoff()
    End Sub

    'My Personal Code about the registry
    Public Shared Sub SaveProperty(keyName As String, value As Object)
        Try
            ' CreateSubKey opens the key or creates it, and any failure is swallowed, so a save
            ' can silently do nothing.
            Using key As RegistryKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\SampleDev\AutoMouseMover")
                key.SetValue(keyName, value)
            End Using
        Catch
        End Try
    End Sub

    Public Shared Function GetProperty(keyName As String, defaultValue As Object) As Object
        Try
            Dim outp As Object
            Using key As RegistryKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\SampleDev\AutoMouseMover")
                outp = key.GetValue(keyName, defaultValue)
            End Using
            Return outp
        Catch
            ' Any registry error falls back to the caller's default.
            Return defaultValue
        End Try
    End Function

End Class
