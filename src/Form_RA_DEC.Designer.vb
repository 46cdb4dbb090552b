<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_RA_DEC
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
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ButtonGotoRD = New System.Windows.Forms.Button()
        Me.ButtonGetRD = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.RAh = New System.Windows.Forms.NumericUpDown()
        Me.RAm = New System.Windows.Forms.NumericUpDown()
        Me.RAs = New System.Windows.Forms.NumericUpDown()
        Me.RAss = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.DECminus = New System.Windows.Forms.RadioButton()
        Me.DECplus = New System.Windows.Forms.RadioButton()
        Me.DECd = New System.Windows.Forms.NumericUpDown()
        Me.DECm = New System.Windows.Forms.NumericUpDown()
        Me.DECs = New System.Windows.Forms.NumericUpDown()
        Me.ButtonGoto1 = New System.Windows.Forms.Button()
        Me.ButtonGoto2 = New System.Windows.Forms.Button()
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.RAh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RAm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RAs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RAss, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DECd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DECm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DECs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonClose
        '
        Me.ButtonClose.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClose.Location = New System.Drawing.Point(196, 5)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(48, 21)
        Me.ButtonClose.TabIndex = 30
        Me.ButtonClose.TabStop = False
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'ButtonGotoRD
        '
        Me.ButtonGotoRD.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonGotoRD.Location = New System.Drawing.Point(65, 5)
        Me.ButtonGotoRD.Name = "ButtonGotoRD"
        Me.ButtonGotoRD.Size = New System.Drawing.Size(52, 21)
        Me.ButtonGotoRD.TabIndex = 21
        Me.ButtonGotoRD.Text = "Slew"
        Me.ButtonGotoRD.UseVisualStyleBackColor = True
        '
        'ButtonGetRD
        '
        Me.ButtonGetRD.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonGetRD.Location = New System.Drawing.Point(5, 5)
        Me.ButtonGetRD.Name = "ButtonGetRD"
        Me.ButtonGetRD.Size = New System.Drawing.Size(52, 21)
        Me.ButtonGetRD.TabIndex = 0
        Me.ButtonGetRD.Text = "Get"
        Me.ButtonGetRD.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 192)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 18, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(250, 22)
        Me.StatusStrip1.TabIndex = 31
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(231, 17)
        Me.ToolStripStatusLabel.Spring = True
        Me.ToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.RAh)
        Me.GroupBox1.Controls.Add(Me.RAm)
        Me.GroupBox1.Controls.Add(Me.RAs)
        Me.GroupBox1.Controls.Add(Me.RAss)
        Me.GroupBox1.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.MediumBlue
        Me.GroupBox1.Location = New System.Drawing.Point(5, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(239, 58)
        Me.GroupBox1.TabIndex = 100
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Right Ascension"
        '
        'RAh
        '
        Me.RAh.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RAh.Location = New System.Drawing.Point(8, 25)
        Me.RAh.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.RAh.Name = "RAh"
        Me.RAh.Size = New System.Drawing.Size(44, 27)
        Me.RAh.TabIndex = 1
        Me.RAh.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'RAm
        '
        Me.RAm.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RAm.Location = New System.Drawing.Point(68, 25)
        Me.RAm.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.RAm.Name = "RAm"
        Me.RAm.Size = New System.Drawing.Size(44, 27)
        Me.RAm.TabIndex = 2
        Me.RAm.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'RAs
        '
        Me.RAs.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RAs.Location = New System.Drawing.Point(130, 25)
        Me.RAs.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.RAs.Name = "RAs"
        Me.RAs.Size = New System.Drawing.Size(44, 27)
        Me.RAs.TabIndex = 3
        Me.RAs.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'RAss
        '
        Me.RAss.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RAss.Location = New System.Drawing.Point(186, 25)
        Me.RAss.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.RAss.Name = "RAss"
        Me.RAss.Size = New System.Drawing.Size(36, 27)
        Me.RAss.TabIndex = 4
        Me.RAss.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(52, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 16)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "h"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(112, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 16)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "m"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(222, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(15, 16)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "s"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(174, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(15, 16)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "."
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.DECminus)
        Me.GroupBox2.Controls.Add(Me.DECplus)
        Me.GroupBox2.Controls.Add(Me.DECd)
        Me.GroupBox2.Controls.Add(Me.DECm)
        Me.GroupBox2.Controls.Add(Me.DECs)
        Me.GroupBox2.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.MediumBlue
        Me.GroupBox2.Location = New System.Drawing.Point(5, 96)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(239, 58)
        Me.GroupBox2.TabIndex = 200
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Declination"
        '
        'DECd
        '
        Me.DECd.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DECd.Location = New System.Drawing.Point(57, 25)
        Me.DECd.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.DECd.Name = "DECd"
        Me.DECd.Size = New System.Drawing.Size(50, 27)
        Me.DECd.TabIndex = 7
        Me.DECd.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'DECm
        '
        Me.DECm.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DECm.Location = New System.Drawing.Point(113, 25)
        Me.DECm.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.DECm.Name = "DECm"
        Me.DECm.Size = New System.Drawing.Size(50, 27)
        Me.DECm.TabIndex = 8
        Me.DECm.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'DECs
        '
        Me.DECs.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DECs.Location = New System.Drawing.Point(169, 25)
        Me.DECs.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.DECs.Name = "DECs"
        Me.DECs.Size = New System.Drawing.Size(50, 27)
        Me.DECs.TabIndex = 9
        Me.DECs.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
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
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(133, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(15, 16)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "'"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(185, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(15, 16)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = """"
        '
        'DECminus
        '
        Me.DECminus.AutoSize = True
        Me.DECminus.Font = New System.Drawing.Font("Verdana", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DECminus.Location = New System.Drawing.Point(12, 34)
        Me.DECminus.Name = "DECminus"
        Me.DECminus.Size = New System.Drawing.Size(33, 21)
        Me.DECminus.TabIndex = 6
        Me.DECminus.Text = "-"
        Me.DECminus.UseVisualStyleBackColor = True
        '
        'DECplus
        '
        Me.DECplus.AutoSize = True
        Me.DECplus.Checked = True
        Me.DECplus.Font = New System.Drawing.Font("Verdana", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DECplus.Location = New System.Drawing.Point(12, 16)
        Me.DECplus.Name = "DECplus"
        Me.DECplus.Size = New System.Drawing.Size(38, 21)
        Me.DECplus.TabIndex = 5
        Me.DECplus.TabStop = True
        Me.DECplus.Text = "+"
        Me.DECplus.UseVisualStyleBackColor = True
        '
        'ButtonGoto1
        '
        Me.ButtonGoto1.Enabled = False
        Me.ButtonGoto1.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonGoto1.Location = New System.Drawing.Point(5, 162)
        Me.ButtonGoto1.Name = "ButtonGoto1"
        Me.ButtonGoto1.Size = New System.Drawing.Size(117, 21)
        Me.ButtonGoto1.TabIndex = 22
        Me.ButtonGoto1.Text = "Goto #1"
        Me.ButtonGoto1.UseVisualStyleBackColor = True
        '
        'ButtonGoto2
        '
        Me.ButtonGoto2.Enabled = False
        Me.ButtonGoto2.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonGoto2.Location = New System.Drawing.Point(127, 162)
        Me.ButtonGoto2.Name = "ButtonGoto2"
        Me.ButtonGoto2.Size = New System.Drawing.Size(117, 21)
        Me.ButtonGoto2.TabIndex = 23
        Me.ButtonGoto2.Text = "Goto #2"
        Me.ButtonGoto2.UseVisualStyleBackColor = True
        '
        'Form_RA_DEC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(250, 214)
        Me.Controls.Add(Me.ButtonGoto2)
        Me.Controls.Add(Me.ButtonGoto1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.ButtonGotoRD)
        Me.Controls.Add(Me.ButtonGetRD)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", My.MySettings.Default, "RaDecPos", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = My.MySettings.Default.RaDecPos
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_RA_DEC"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "AP  RA/DEC"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.RAh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RAm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RAs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RAss, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.DECd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DECm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DECs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ButtonGotoRD As System.Windows.Forms.Button
    Friend WithEvents ButtonGetRD As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents RAh As System.Windows.Forms.NumericUpDown
    Friend WithEvents RAm As System.Windows.Forms.NumericUpDown
    Friend WithEvents RAs As System.Windows.Forms.NumericUpDown
    Friend WithEvents RAss As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents DECminus As System.Windows.Forms.RadioButton
    Friend WithEvents DECplus As System.Windows.Forms.RadioButton
    Friend WithEvents DECd As System.Windows.Forms.NumericUpDown
    Friend WithEvents DECm As System.Windows.Forms.NumericUpDown
    Friend WithEvents DECs As System.Windows.Forms.NumericUpDown
    Friend WithEvents ButtonGoto1 As System.Windows.Forms.Button
    Friend WithEvents ButtonGoto2 As System.Windows.Forms.Button
End Class
