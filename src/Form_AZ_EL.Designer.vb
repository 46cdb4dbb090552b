<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_AZ_EL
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_AZ_EL))
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ButtonGotoRD = New System.Windows.Forms.Button()
        Me.ButtonGetRD = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LabelAz = New System.Windows.Forms.Label()
        Me.LabelAlt = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.AZs = New System.Windows.Forms.NumericUpDown()
        Me.AZm = New System.Windows.Forms.NumericUpDown()
        Me.AZd = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ALminus = New System.Windows.Forms.RadioButton()
        Me.ALplus = New System.Windows.Forms.RadioButton()
        Me.ALs = New System.Windows.Forms.NumericUpDown()
        Me.ALm = New System.Windows.Forms.NumericUpDown()
        Me.ALd = New System.Windows.Forms.NumericUpDown()
        Me.ButtonStop = New System.Windows.Forms.Button()
        Me.LabelMer = New System.Windows.Forms.Label()
        Me.ButtonSetPark4 = New System.Windows.Forms.Button()
        Me.ButtonClearPark4 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.AZs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AZm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AZd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.ALs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ALm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ALd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonClose
        '
        Me.ButtonClose.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClose.Location = New System.Drawing.Point(190, 5)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(48, 21)
        Me.ButtonClose.TabIndex = 16
        Me.ButtonClose.TabStop = False
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'ButtonGotoRD
        '
        Me.ButtonGotoRD.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonGotoRD.Location = New System.Drawing.Point(65, 5)
        Me.ButtonGotoRD.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ButtonGotoRD.Name = "ButtonGotoRD"
        Me.ButtonGotoRD.Size = New System.Drawing.Size(52, 21)
        Me.ButtonGotoRD.TabIndex = 300
        Me.ButtonGotoRD.Text = "Slew"
        Me.ButtonGotoRD.UseVisualStyleBackColor = True
        '
        'ButtonGetRD
        '
        Me.ButtonGetRD.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonGetRD.Location = New System.Drawing.Point(5, 5)
        Me.ButtonGetRD.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ButtonGetRD.Name = "ButtonGetRD"
        Me.ButtonGetRD.Size = New System.Drawing.Size(52, 21)
        Me.ButtonGetRD.TabIndex = 0
        Me.ButtonGetRD.Text = "Get"
        Me.ButtonGetRD.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 244)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 18, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(244, 22)
        Me.StatusStrip1.TabIndex = 17
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(225, 17)
        Me.ToolStripStatusLabel.Spring = True
        Me.ToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(225, 17)
        Me.ToolStripStatusLabel1.Spring = True
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelAz
        '
        Me.LabelAz.AutoSize = True
        Me.LabelAz.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAz.Location = New System.Drawing.Point(4, 179)
        Me.LabelAz.Name = "LabelAz"
        Me.LabelAz.Size = New System.Drawing.Size(88, 16)
        Me.LabelAz.TabIndex = 19
        Me.LabelAz.Text = "0° Azimuth"
        '
        'LabelAlt
        '
        Me.LabelAlt.AutoSize = True
        Me.LabelAlt.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAlt.Location = New System.Drawing.Point(4, 158)
        Me.LabelAlt.Name = "LabelAlt"
        Me.LabelAlt.Size = New System.Drawing.Size(85, 16)
        Me.LabelAlt.TabIndex = 18
        Me.LabelAlt.Text = "0° Altitude"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.AZs)
        Me.GroupBox2.Controls.Add(Me.AZm)
        Me.GroupBox2.Controls.Add(Me.AZd)
        Me.GroupBox2.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.MediumBlue
        Me.GroupBox2.Location = New System.Drawing.Point(5, 96)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(233, 58)
        Me.GroupBox2.TabIndex = 200
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Azimuth"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(133, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(12, 16)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "'"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(75, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(15, 16)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "°"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(185, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 16)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = """"
        '
        'AZs
        '
        Me.AZs.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AZs.Location = New System.Drawing.Point(169, 25)
        Me.AZs.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.AZs.Name = "AZs"
        Me.AZs.Size = New System.Drawing.Size(50, 27)
        Me.AZs.TabIndex = 8
        Me.AZs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'AZm
        '
        Me.AZm.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AZm.Location = New System.Drawing.Point(113, 25)
        Me.AZm.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.AZm.Name = "AZm"
        Me.AZm.Size = New System.Drawing.Size(50, 27)
        Me.AZm.TabIndex = 7
        Me.AZm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'AZd
        '
        Me.AZd.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AZd.Location = New System.Drawing.Point(47, 25)
        Me.AZd.Maximum = New Decimal(New Integer() {359, 0, 0, 0})
        Me.AZd.Name = "AZd"
        Me.AZd.Size = New System.Drawing.Size(60, 27)
        Me.AZd.TabIndex = 6
        Me.AZd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.ALminus)
        Me.GroupBox1.Controls.Add(Me.ALplus)
        Me.GroupBox1.Controls.Add(Me.ALs)
        Me.GroupBox1.Controls.Add(Me.ALm)
        Me.GroupBox1.Controls.Add(Me.ALd)
        Me.GroupBox1.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.MediumBlue
        Me.GroupBox1.Location = New System.Drawing.Point(5, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(233, 58)
        Me.GroupBox1.TabIndex = 100
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Altitude"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(185, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(15, 16)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = """"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(75, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(15, 16)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "°"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(133, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(12, 16)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "'"
        '
        'ALminus
        '
        Me.ALminus.AutoSize = True
        Me.ALminus.Font = New System.Drawing.Font("Verdana", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ALminus.Location = New System.Drawing.Point(12, 34)
        Me.ALminus.Name = "ALminus"
        Me.ALminus.Size = New System.Drawing.Size(33, 21)
        Me.ALminus.TabIndex = 2
        Me.ALminus.Text = "-"
        Me.ALminus.UseVisualStyleBackColor = True
        '
        'ALplus
        '
        Me.ALplus.AutoSize = True
        Me.ALplus.Checked = True
        Me.ALplus.Font = New System.Drawing.Font("Verdana", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ALplus.Location = New System.Drawing.Point(12, 16)
        Me.ALplus.Name = "ALplus"
        Me.ALplus.Size = New System.Drawing.Size(38, 21)
        Me.ALplus.TabIndex = 1
        Me.ALplus.TabStop = True
        Me.ALplus.Text = "+"
        Me.ALplus.UseVisualStyleBackColor = True
        '
        'ALs
        '
        Me.ALs.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ALs.Location = New System.Drawing.Point(169, 25)
        Me.ALs.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.ALs.Name = "ALs"
        Me.ALs.Size = New System.Drawing.Size(50, 27)
        Me.ALs.TabIndex = 5
        Me.ALs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ALm
        '
        Me.ALm.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ALm.Location = New System.Drawing.Point(113, 25)
        Me.ALm.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.ALm.Name = "ALm"
        Me.ALm.Size = New System.Drawing.Size(50, 27)
        Me.ALm.TabIndex = 4
        Me.ALm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ALd
        '
        Me.ALd.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ALd.Location = New System.Drawing.Point(57, 25)
        Me.ALd.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.ALd.Name = "ALd"
        Me.ALd.Size = New System.Drawing.Size(50, 27)
        Me.ALd.TabIndex = 3
        Me.ALd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ButtonStop
        '
        Me.ButtonStop.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonStop.Location = New System.Drawing.Point(125, 5)
        Me.ButtonStop.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ButtonStop.Name = "ButtonStop"
        Me.ButtonStop.Size = New System.Drawing.Size(52, 21)
        Me.ButtonStop.TabIndex = 301
        Me.ButtonStop.Text = "Stop"
        Me.ButtonStop.UseVisualStyleBackColor = True
        '
        'LabelMer
        '
        Me.LabelMer.AutoSize = True
        Me.LabelMer.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMer.Location = New System.Drawing.Point(4, 200)
        Me.LabelMer.Name = "LabelMer"
        Me.LabelMer.Size = New System.Drawing.Size(137, 16)
        Me.LabelMer.TabIndex = 306
        Me.LabelMer.Text = "Meridian Distance"
        '
        'ButtonSetPark4
        '
        Me.ButtonSetPark4.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSetPark4.Location = New System.Drawing.Point(5, 219)
        Me.ButtonSetPark4.Name = "ButtonSetPark4"
        Me.ButtonSetPark4.Size = New System.Drawing.Size(156, 21)
        Me.ButtonSetPark4.TabIndex = 307
        Me.ButtonSetPark4.TabStop = False
        Me.ButtonSetPark4.Text = "Set as Position Park4"
        Me.ButtonSetPark4.UseVisualStyleBackColor = True
        '
        'ButtonClearPark4
        '
        Me.ButtonClearPark4.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClearPark4.Location = New System.Drawing.Point(167, 219)
        Me.ButtonClearPark4.Name = "ButtonClearPark4"
        Me.ButtonClearPark4.Size = New System.Drawing.Size(71, 21)
        Me.ButtonClearPark4.TabIndex = 308
        Me.ButtonClearPark4.TabStop = False
        Me.ButtonClearPark4.Text = "Clear"
        Me.ToolTip1.SetToolTip(Me.ButtonClearPark4, "Clear Position Park 4")
        Me.ButtonClearPark4.UseVisualStyleBackColor = True
        '
        'Form_AZ_EL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(244, 266)
        Me.Controls.Add(Me.ButtonClearPark4)
        Me.Controls.Add(Me.ButtonSetPark4)
        Me.Controls.Add(Me.LabelMer)
        Me.Controls.Add(Me.ButtonStop)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.LabelAz)
        Me.Controls.Add(Me.LabelAlt)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.ButtonGotoRD)
        Me.Controls.Add(Me.ButtonGetRD)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", My.MySettings.Default, "AzElPos", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = My.MySettings.Default.AzElPos
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_AZ_EL"
        Me.Text = "WELTEDEX Altitude/Azimuth"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.AZs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AZm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AZd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ALs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ALm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ALd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ButtonGotoRD As System.Windows.Forms.Button
    Friend WithEvents ButtonGetRD As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents LabelAz As System.Windows.Forms.Label
    Friend WithEvents LabelAlt As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents AZs As System.Windows.Forms.NumericUpDown
    Friend WithEvents AZm As System.Windows.Forms.NumericUpDown
    Friend WithEvents AZd As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ALminus As System.Windows.Forms.RadioButton
    Friend WithEvents ALplus As System.Windows.Forms.RadioButton
    Friend WithEvents ALs As System.Windows.Forms.NumericUpDown
    Friend WithEvents ALm As System.Windows.Forms.NumericUpDown
    Friend WithEvents ALd As System.Windows.Forms.NumericUpDown
    Friend WithEvents ButtonStop As System.Windows.Forms.Button
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents LabelMer As System.Windows.Forms.Label
    Friend WithEvents ButtonSetPark4 As System.Windows.Forms.Button
    Friend WithEvents ButtonClearPark4 As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
