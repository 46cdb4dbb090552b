<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_DATE_TIME
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_DATE_TIME))
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ButtonGetDate = New System.Windows.Forms.Button()
        Me.ButtonSetDate = New System.Windows.Forms.Button()
        Me.DateYear = New System.Windows.Forms.NumericUpDown()
        Me.DateDay = New System.Windows.Forms.NumericUpDown()
        Me.DateMonth = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ButtonGetTime = New System.Windows.Forms.Button()
        Me.ButtonSetTime = New System.Windows.Forms.Button()
        Me.TimeSecond = New System.Windows.Forms.NumericUpDown()
        Me.TimeMinute = New System.Windows.Forms.NumericUpDown()
        Me.TimeHour = New System.Windows.Forms.NumericUpDown()
        Me.ButtonCurDateTime = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DateYear, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateDay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.TimeSecond, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TimeMinute, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TimeHour, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonClose
        '
        Me.ButtonClose.Location = New System.Drawing.Point(240, 3)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(64, 21)
        Me.ButtonClose.TabIndex = 2
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 194)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(322, 22)
        Me.StatusStrip1.TabIndex = 3
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(307, 17)
        Me.ToolStripStatusLabel1.Spring = True
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ButtonGetDate)
        Me.GroupBox1.Controls.Add(Me.ButtonSetDate)
        Me.GroupBox1.Controls.Add(Me.DateYear)
        Me.GroupBox1.Controls.Add(Me.DateDay)
        Me.GroupBox1.Controls.Add(Me.DateMonth)
        Me.GroupBox1.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(6, 28)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(310, 56)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Date (GTOCP3)"
        Me.ToolTip1.SetToolTip(Me.GroupBox1, "Only works on GTOCP3")
        '
        'ButtonGetDate
        '
        Me.ButtonGetDate.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonGetDate.Location = New System.Drawing.Point(11, 20)
        Me.ButtonGetDate.Name = "ButtonGetDate"
        Me.ButtonGetDate.Size = New System.Drawing.Size(50, 21)
        Me.ButtonGetDate.TabIndex = 4
        Me.ButtonGetDate.Text = "Get"
        Me.ButtonGetDate.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonGetDate.UseVisualStyleBackColor = True
        '
        'ButtonSetDate
        '
        Me.ButtonSetDate.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSetDate.Location = New System.Drawing.Point(71, 20)
        Me.ButtonSetDate.Name = "ButtonSetDate"
        Me.ButtonSetDate.Size = New System.Drawing.Size(50, 21)
        Me.ButtonSetDate.TabIndex = 3
        Me.ButtonSetDate.Text = "Set"
        Me.ButtonSetDate.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonSetDate.UseVisualStyleBackColor = True
        '
        'DateYear
        '
        Me.DateYear.Location = New System.Drawing.Point(250, 22)
        Me.DateYear.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.DateYear.Name = "DateYear"
        Me.DateYear.Size = New System.Drawing.Size(50, 20)
        Me.DateYear.TabIndex = 2
        '
        'DateDay
        '
        Me.DateDay.Location = New System.Drawing.Point(194, 22)
        Me.DateDay.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.DateDay.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.DateDay.Name = "DateDay"
        Me.DateDay.Size = New System.Drawing.Size(50, 20)
        Me.DateDay.TabIndex = 1
        Me.DateDay.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'DateMonth
        '
        Me.DateMonth.Location = New System.Drawing.Point(138, 22)
        Me.DateMonth.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.DateMonth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.DateMonth.Name = "DateMonth"
        Me.DateMonth.Size = New System.Drawing.Size(50, 20)
        Me.DateMonth.TabIndex = 0
        Me.DateMonth.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ButtonGetTime)
        Me.GroupBox2.Controls.Add(Me.ButtonSetTime)
        Me.GroupBox2.Controls.Add(Me.TimeSecond)
        Me.GroupBox2.Controls.Add(Me.TimeMinute)
        Me.GroupBox2.Controls.Add(Me.TimeHour)
        Me.GroupBox2.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(6, 88)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(310, 55)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Time"
        '
        'ButtonGetTime
        '
        Me.ButtonGetTime.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonGetTime.Location = New System.Drawing.Point(11, 20)
        Me.ButtonGetTime.Name = "ButtonGetTime"
        Me.ButtonGetTime.Size = New System.Drawing.Size(50, 21)
        Me.ButtonGetTime.TabIndex = 7
        Me.ButtonGetTime.Text = "Get"
        Me.ButtonGetTime.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonGetTime.UseVisualStyleBackColor = True
        '
        'ButtonSetTime
        '
        Me.ButtonSetTime.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSetTime.Location = New System.Drawing.Point(71, 20)
        Me.ButtonSetTime.Name = "ButtonSetTime"
        Me.ButtonSetTime.Size = New System.Drawing.Size(50, 21)
        Me.ButtonSetTime.TabIndex = 6
        Me.ButtonSetTime.Text = "Set"
        Me.ButtonSetTime.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonSetTime.UseVisualStyleBackColor = True
        '
        'TimeSecond
        '
        Me.TimeSecond.Location = New System.Drawing.Point(250, 22)
        Me.TimeSecond.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.TimeSecond.Name = "TimeSecond"
        Me.TimeSecond.Size = New System.Drawing.Size(50, 20)
        Me.TimeSecond.TabIndex = 5
        '
        'TimeMinute
        '
        Me.TimeMinute.Location = New System.Drawing.Point(194, 22)
        Me.TimeMinute.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.TimeMinute.Name = "TimeMinute"
        Me.TimeMinute.Size = New System.Drawing.Size(50, 20)
        Me.TimeMinute.TabIndex = 4
        '
        'TimeHour
        '
        Me.TimeHour.Location = New System.Drawing.Point(138, 22)
        Me.TimeHour.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.TimeHour.Name = "TimeHour"
        Me.TimeHour.Size = New System.Drawing.Size(50, 20)
        Me.TimeHour.TabIndex = 3
        '
        'ButtonCurDateTime
        '
        Me.ButtonCurDateTime.Location = New System.Drawing.Point(10, 3)
        Me.ButtonCurDateTime.Name = "ButtonCurDateTime"
        Me.ButtonCurDateTime.Size = New System.Drawing.Size(187, 21)
        Me.ButtonCurDateTime.TabIndex = 6
        Me.ButtonCurDateTime.Text = "PC Current Date/Time"
        Me.ToolTip1.SetToolTip(Me.ButtonCurDateTime, "Initialize values to PC's current date & time")
        Me.ButtonCurDateTime.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DarkRed
        Me.Label3.Location = New System.Drawing.Point(7, 146)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(308, 42)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Date and Time are only changed during current " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "power up cycle.  Must be changed us" & _
            "ing the hand " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "controller to keep between power cycles."
        '
        'Form_DATE_TIME
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(322, 216)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ButtonCurDateTime)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ButtonClose)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", My.MySettings.Default, "TimeDatePos", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = My.MySettings.Default.TimeDatePos
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_DATE_TIME"
        Me.Text = "WELTEDEX - Date/Time"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.DateYear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateDay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateMonth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.TimeSecond, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TimeMinute, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TimeHour, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents DateMonth As System.Windows.Forms.NumericUpDown
    Friend WithEvents DateYear As System.Windows.Forms.NumericUpDown
    Friend WithEvents DateDay As System.Windows.Forms.NumericUpDown
    Friend WithEvents TimeSecond As System.Windows.Forms.NumericUpDown
    Friend WithEvents TimeMinute As System.Windows.Forms.NumericUpDown
    Friend WithEvents TimeHour As System.Windows.Forms.NumericUpDown
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ButtonSetDate As System.Windows.Forms.Button
    Friend WithEvents ButtonSetTime As System.Windows.Forms.Button
    Friend WithEvents ButtonGetDate As System.Windows.Forms.Button
    Friend WithEvents ButtonGetTime As System.Windows.Forms.Button
    Friend WithEvents ButtonCurDateTime As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
