<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.btn_savehide = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.menu_strip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menu_startstop = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.menu_exit = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.num_idletime = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.num_movepixel = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cb_movevertically = New System.Windows.Forms.CheckBox()
        Me.cb_onatstart = New System.Windows.Forms.CheckBox()
        Me.btn_onoff = New System.Windows.Forms.Button()
        Me.pb_idle = New System.Windows.Forms.ProgressBar()
        Me.cb_startminimized = New System.Windows.Forms.CheckBox()
        Me.menu_strip.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.num_idletime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.num_movepixel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_savehide
        '
        Me.btn_savehide.Location = New System.Drawing.Point(200, 134)
        Me.btn_savehide.Name = "btn_savehide"
        Me.btn_savehide.Size = New System.Drawing.Size(147, 64)
        Me.btn_savehide.TabIndex = 0
        Me.btn_savehide.Text = "Save && Hide to System Tray"
        Me.btn_savehide.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.menu_strip
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "Auto Mouse Mover by SampleDev"
        '
        'menu_strip
        '
        Me.menu_strip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menu_startstop, Me.ToolStripSeparator1, Me.menu_exit})
        Me.menu_strip.Name = "menu_strip"
        Me.menu_strip.Size = New System.Drawing.Size(99, 54)
        '
        'menu_startstop
        '
        Me.menu_startstop.Name = "menu_startstop"
        Me.menu_startstop.Size = New System.Drawing.Size(98, 22)
        Me.menu_startstop.Text = "Start"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(95, 6)
        '
        'menu_exit
        '
        Me.menu_exit.Name = "menu_exit"
        Me.menu_exit.Size = New System.Drawing.Size(98, 22)
        Me.menu_exit.Text = "Exit"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.num_idletime)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 28)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(339, 47)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "How to Start / Stop Mouse Cursor Movements"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(280, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Move Mouse whenever Computer Remains Idle for (Sec.) "
        '
        'num_idletime
        '
        Me.num_idletime.Location = New System.Drawing.Point(286, 19)
        Me.num_idletime.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.num_idletime.Name = "num_idletime"
        Me.num_idletime.Size = New System.Drawing.Size(47, 20)
        Me.num_idletime.TabIndex = 6
        Me.num_idletime.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.num_movepixel)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 81)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(339, 47)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Configure Mouse Movement Parameters Here"
        '
        'num_movepixel
        '
        Me.num_movepixel.Location = New System.Drawing.Point(286, 19)
        Me.num_movepixel.Name = "num_movepixel"
        Me.num_movepixel.Size = New System.Drawing.Size(49, 20)
        Me.num_movepixel.TabIndex = 1
        Me.num_movepixel.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(222, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Number of Pixels (Not Exact) to Move Mouse:"
        '
        'cb_movevertically
        '
        Me.cb_movevertically.AutoSize = True
        Me.cb_movevertically.Checked = True
        Me.cb_movevertically.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_movevertically.Location = New System.Drawing.Point(21, 157)
        Me.cb_movevertically.Name = "cb_movevertically"
        Me.cb_movevertically.Size = New System.Drawing.Size(166, 17)
        Me.cb_movevertically.TabIndex = 6
        Me.cb_movevertically.Text = "Move Mouse Cursor Vertically"
        Me.cb_movevertically.UseVisualStyleBackColor = True
        '
        'cb_onatstart
        '
        Me.cb_onatstart.AutoSize = True
        Me.cb_onatstart.Checked = True
        Me.cb_onatstart.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_onatstart.Location = New System.Drawing.Point(21, 134)
        Me.cb_onatstart.Name = "cb_onatstart"
        Me.cb_onatstart.Size = New System.Drawing.Size(97, 17)
        Me.cb_onatstart.TabIndex = 13
        Me.cb_onatstart.Text = "On at App start"
        Me.cb_onatstart.UseVisualStyleBackColor = True
        '
        'btn_onoff
        '
        Me.btn_onoff.Location = New System.Drawing.Point(288, 5)
        Me.btn_onoff.Name = "btn_onoff"
        Me.btn_onoff.Size = New System.Drawing.Size(63, 23)
        Me.btn_onoff.TabIndex = 14
        Me.btn_onoff.Text = "Start"
        Me.btn_onoff.UseVisualStyleBackColor = True
        '
        'pb_idle
        '
        Me.pb_idle.Location = New System.Drawing.Point(12, 9)
        Me.pb_idle.Name = "pb_idle"
        Me.pb_idle.Size = New System.Drawing.Size(270, 13)
        Me.pb_idle.TabIndex = 15
        '
        'cb_startminimized
        '
        Me.cb_startminimized.AutoSize = True
        Me.cb_startminimized.Location = New System.Drawing.Point(21, 181)
        Me.cb_startminimized.Name = "cb_startminimized"
        Me.cb_startminimized.Size = New System.Drawing.Size(96, 17)
        Me.cb_startminimized.TabIndex = 16
        Me.cb_startminimized.Text = "Start minimized"
        Me.cb_startminimized.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(359, 204)
        Me.Controls.Add(Me.cb_startminimized)
        Me.Controls.Add(Me.pb_idle)
        Me.Controls.Add(Me.btn_onoff)
        Me.Controls.Add(Me.cb_onatstart)
        Me.Controls.Add(Me.cb_movevertically)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btn_savehide)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "Auto Mouse Mover by SampleDev"
        Me.menu_strip.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.num_idletime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.num_movepixel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_savehide As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents num_movepixel As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cb_movevertically As System.Windows.Forms.CheckBox
    Friend WithEvents num_idletime As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents menu_strip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents menu_exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cb_onatstart As System.Windows.Forms.CheckBox
    Friend WithEvents btn_onoff As System.Windows.Forms.Button
    Friend WithEvents pb_idle As System.Windows.Forms.ProgressBar
    Friend WithEvents menu_startstop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cb_startminimized As System.Windows.Forms.CheckBox
End Class
