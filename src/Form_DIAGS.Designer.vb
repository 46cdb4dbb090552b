<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_DIAGS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_DIAGS))
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LabelRunTime = New System.Windows.Forms.Label()
        Me.NumericUpDownDelay = New System.Windows.Forms.NumericUpDown()
        Me.TimerDEC = New System.Windows.Forms.Timer(Me.components)
        Me.ButtonDEC = New System.Windows.Forms.Button()
        Me.ButtonRA = New System.Windows.Forms.Button()
        Me.TimerRA = New System.Windows.Forms.Timer(Me.components)
        Me.LabelDelay = New System.Windows.Forms.Label()
        Me.NumericUpDownRun = New System.Windows.Forms.NumericUpDown()
        Me.TimerRAdelay = New System.Windows.Forms.Timer(Me.components)
        Me.TimerDECdelay = New System.Windows.Forms.Timer(Me.components)
        Me.LabelN = New System.Windows.Forms.Label()
        Me.LabelE = New System.Windows.Forms.Label()
        Me.LabelW = New System.Windows.Forms.Label()
        Me.LabelS = New System.Windows.Forms.Label()
        CType(Me.NumericUpDownDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownRun, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonClose
        '
        Me.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonClose.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClose.Location = New System.Drawing.Point(201, 8)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(54, 21)
        Me.ButtonClose.TabIndex = 14
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'LabelRunTime
        '
        Me.LabelRunTime.AutoSize = True
        Me.LabelRunTime.Location = New System.Drawing.Point(86, 42)
        Me.LabelRunTime.Name = "LabelRunTime"
        Me.LabelRunTime.Size = New System.Drawing.Size(118, 13)
        Me.LabelRunTime.TabIndex = 16
        Me.LabelRunTime.Text = "Axis run time in ms"
        Me.ToolTip1.SetToolTip(Me.LabelRunTime, "1000ms = 1 second")
        '
        'NumericUpDownDelay
        '
        Me.NumericUpDownDelay.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDownDelay.Location = New System.Drawing.Point(12, 68)
        Me.NumericUpDownDelay.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDownDelay.Name = "NumericUpDownDelay"
        Me.NumericUpDownDelay.Size = New System.Drawing.Size(68, 21)
        Me.NumericUpDownDelay.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me.NumericUpDownDelay, "Time to wait after sending stop before sending next move")
        Me.NumericUpDownDelay.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TimerDEC
        '
        '
        'ButtonDEC
        '
        Me.ButtonDEC.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonDEC.Enabled = False
        Me.ButtonDEC.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonDEC.Location = New System.Drawing.Point(15, 8)
        Me.ButtonDEC.Name = "ButtonDEC"
        Me.ButtonDEC.Size = New System.Drawing.Size(80, 26)
        Me.ButtonDEC.TabIndex = 18
        Me.ButtonDEC.Text = "Start DEC"
        Me.ButtonDEC.UseVisualStyleBackColor = True
        '
        'ButtonRA
        '
        Me.ButtonRA.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonRA.Enabled = False
        Me.ButtonRA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonRA.Location = New System.Drawing.Point(101, 8)
        Me.ButtonRA.Name = "ButtonRA"
        Me.ButtonRA.Size = New System.Drawing.Size(80, 26)
        Me.ButtonRA.TabIndex = 21
        Me.ButtonRA.Text = "Start RA"
        Me.ButtonRA.UseVisualStyleBackColor = True
        '
        'TimerRA
        '
        '
        'LabelDelay
        '
        Me.LabelDelay.AutoSize = True
        Me.LabelDelay.Location = New System.Drawing.Point(86, 70)
        Me.LabelDelay.Name = "LabelDelay"
        Me.LabelDelay.Size = New System.Drawing.Size(103, 13)
        Me.LabelDelay.TabIndex = 23
        Me.LabelDelay.Text = "Stop delay in ms"
        '
        'NumericUpDownRun
        '
        Me.NumericUpDownRun.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDownRun.Location = New System.Drawing.Point(12, 40)
        Me.NumericUpDownRun.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDownRun.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDownRun.Name = "NumericUpDownRun"
        Me.NumericUpDownRun.Size = New System.Drawing.Size(68, 21)
        Me.NumericUpDownRun.TabIndex = 24
        Me.NumericUpDownRun.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'TimerRAdelay
        '
        '
        'TimerDECdelay
        '
        '
        'LabelN
        '
        Me.LabelN.AutoSize = True
        Me.LabelN.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelN.Location = New System.Drawing.Point(221, 47)
        Me.LabelN.Name = "LabelN"
        Me.LabelN.Size = New System.Drawing.Size(16, 13)
        Me.LabelN.TabIndex = 25
        Me.LabelN.Text = "N"
        '
        'LabelE
        '
        Me.LabelE.AutoSize = True
        Me.LabelE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelE.Location = New System.Drawing.Point(238, 62)
        Me.LabelE.Name = "LabelE"
        Me.LabelE.Size = New System.Drawing.Size(15, 13)
        Me.LabelE.TabIndex = 26
        Me.LabelE.Text = "E"
        '
        'LabelW
        '
        Me.LabelW.AutoSize = True
        Me.LabelW.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelW.Location = New System.Drawing.Point(203, 62)
        Me.LabelW.Name = "LabelW"
        Me.LabelW.Size = New System.Drawing.Size(19, 13)
        Me.LabelW.TabIndex = 27
        Me.LabelW.Text = "W"
        '
        'LabelS
        '
        Me.LabelS.AutoSize = True
        Me.LabelS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelS.Location = New System.Drawing.Point(222, 75)
        Me.LabelS.Name = "LabelS"
        Me.LabelS.Size = New System.Drawing.Size(15, 13)
        Me.LabelS.TabIndex = 28
        Me.LabelS.Text = "S"
        '
        'Form_DIAGS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(260, 96)
        Me.Controls.Add(Me.LabelS)
        Me.Controls.Add(Me.LabelW)
        Me.Controls.Add(Me.LabelE)
        Me.Controls.Add(Me.LabelN)
        Me.Controls.Add(Me.NumericUpDownRun)
        Me.Controls.Add(Me.LabelDelay)
        Me.Controls.Add(Me.NumericUpDownDelay)
        Me.Controls.Add(Me.ButtonRA)
        Me.Controls.Add(Me.ButtonDEC)
        Me.Controls.Add(Me.LabelRunTime)
        Me.Controls.Add(Me.ButtonClose)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", My.MySettings.Default, "DiagsPos", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = My.MySettings.Default.DiagsPos
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_DIAGS"
        Me.ShowInTaskbar = False
        Me.Text = "Oscillate mount axis"
        CType(Me.NumericUpDownDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownRun, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TimerDEC As System.Windows.Forms.Timer
    Friend WithEvents LabelRunTime As System.Windows.Forms.Label
    Friend WithEvents ButtonDEC As System.Windows.Forms.Button
    Friend WithEvents ButtonRA As System.Windows.Forms.Button
    Friend WithEvents TimerRA As System.Windows.Forms.Timer
    Friend WithEvents NumericUpDownDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelDelay As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownRun As System.Windows.Forms.NumericUpDown
    Friend WithEvents TimerRAdelay As System.Windows.Forms.Timer
    Friend WithEvents TimerDECdelay As System.Windows.Forms.Timer
    Friend WithEvents LabelN As System.Windows.Forms.Label
    Friend WithEvents LabelE As System.Windows.Forms.Label
    Friend WithEvents LabelW As System.Windows.Forms.Label
    Friend WithEvents LabelS As System.Windows.Forms.Label
End Class
