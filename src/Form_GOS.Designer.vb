<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_GOS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_GOS))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxA = New System.Windows.Forms.TextBox()
        Me.TextBoxA2 = New System.Windows.Forms.TextBox()
        Me.TextBoxB2 = New System.Windows.Forms.TextBox()
        Me.TextBoxB = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxC2 = New System.Windows.Forms.TextBox()
        Me.TextBoxC = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxD2 = New System.Windows.Forms.TextBox()
        Me.TextBoxD = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBoxE2 = New System.Windows.Forms.TextBox()
        Me.TextBoxE = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBoxF2 = New System.Windows.Forms.TextBox()
        Me.TextBoxF = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBoxG2 = New System.Windows.Forms.TextBox()
        Me.TextBoxG = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBoxH2 = New System.Windows.Forms.TextBox()
        Me.TextBoxH = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBoxI2 = New System.Windows.Forms.TextBox()
        Me.TextBoxI = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextBoxJ2 = New System.Windows.Forms.TextBox()
        Me.TextBoxJ = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBoxK2 = New System.Windows.Forms.TextBox()
        Me.TextBoxK = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBoxL2 = New System.Windows.Forms.TextBox()
        Me.TextBoxL = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextBoxM2 = New System.Windows.Forms.TextBox()
        Me.TextBoxM = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBoxN2 = New System.Windows.Forms.TextBox()
        Me.TextBoxN = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ButtonRefresh = New System.Windows.Forms.Button()
        Me.LabelGOS = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 14)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Park Status"
        '
        'TextBoxA
        '
        Me.TextBoxA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxA.Location = New System.Drawing.Point(148, 36)
        Me.TextBoxA.Name = "TextBoxA"
        Me.TextBoxA.ReadOnly = True
        Me.TextBoxA.Size = New System.Drawing.Size(20, 22)
        Me.TextBoxA.TabIndex = 2
        Me.TextBoxA.TabStop = False
        Me.TextBoxA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxA2
        '
        Me.TextBoxA2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxA2.Location = New System.Drawing.Point(174, 36)
        Me.TextBoxA2.Name = "TextBoxA2"
        Me.TextBoxA2.ReadOnly = True
        Me.TextBoxA2.Size = New System.Drawing.Size(291, 22)
        Me.TextBoxA2.TabIndex = 3
        Me.TextBoxA2.TabStop = False
        '
        'TextBoxB2
        '
        Me.TextBoxB2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxB2.Location = New System.Drawing.Point(174, 63)
        Me.TextBoxB2.Name = "TextBoxB2"
        Me.TextBoxB2.ReadOnly = True
        Me.TextBoxB2.Size = New System.Drawing.Size(291, 22)
        Me.TextBoxB2.TabIndex = 6
        Me.TextBoxB2.TabStop = False
        '
        'TextBoxB
        '
        Me.TextBoxB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxB.Location = New System.Drawing.Point(148, 63)
        Me.TextBoxB.Name = "TextBoxB"
        Me.TextBoxB.ReadOnly = True
        Me.TextBoxB.Size = New System.Drawing.Size(20, 22)
        Me.TextBoxB.TabIndex = 5
        Me.TextBoxB.TabStop = False
        Me.TextBoxB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(124, 14)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "RA Tracking Status"
        '
        'TextBoxC2
        '
        Me.TextBoxC2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxC2.Location = New System.Drawing.Point(174, 91)
        Me.TextBoxC2.Name = "TextBoxC2"
        Me.TextBoxC2.ReadOnly = True
        Me.TextBoxC2.Size = New System.Drawing.Size(291, 22)
        Me.TextBoxC2.TabIndex = 9
        Me.TextBoxC2.TabStop = False
        '
        'TextBoxC
        '
        Me.TextBoxC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxC.Location = New System.Drawing.Point(148, 91)
        Me.TextBoxC.Name = "TextBoxC"
        Me.TextBoxC.ReadOnly = True
        Me.TextBoxC.Size = New System.Drawing.Size(20, 22)
        Me.TextBoxC.TabIndex = 8
        Me.TextBoxC.TabStop = False
        Me.TextBoxC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 94)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(131, 14)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Dec Tracking Status"
        '
        'TextBoxD2
        '
        Me.TextBoxD2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxD2.Location = New System.Drawing.Point(174, 119)
        Me.TextBoxD2.Name = "TextBoxD2"
        Me.TextBoxD2.ReadOnly = True
        Me.TextBoxD2.Size = New System.Drawing.Size(291, 22)
        Me.TextBoxD2.TabIndex = 12
        Me.TextBoxD2.TabStop = False
        '
        'TextBoxD
        '
        Me.TextBoxD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxD.Location = New System.Drawing.Point(148, 119)
        Me.TextBoxD.Name = "TextBoxD"
        Me.TextBoxD.ReadOnly = True
        Me.TextBoxD.Size = New System.Drawing.Size(20, 22)
        Me.TextBoxD.TabIndex = 11
        Me.TextBoxD.TabStop = False
        Me.TextBoxD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 122)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(101, 14)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Slewing Status"
        '
        'TextBoxE2
        '
        Me.TextBoxE2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxE2.Location = New System.Drawing.Point(174, 147)
        Me.TextBoxE2.Name = "TextBoxE2"
        Me.TextBoxE2.ReadOnly = True
        Me.TextBoxE2.Size = New System.Drawing.Size(291, 22)
        Me.TextBoxE2.TabIndex = 15
        Me.TextBoxE2.TabStop = False
        '
        'TextBoxE
        '
        Me.TextBoxE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxE.Location = New System.Drawing.Point(148, 147)
        Me.TextBoxE.Name = "TextBoxE"
        Me.TextBoxE.ReadOnly = True
        Me.TextBoxE.Size = New System.Drawing.Size(20, 22)
        Me.TextBoxE.TabIndex = 14
        Me.TextBoxE.TabStop = False
        Me.TextBoxE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 150)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 14)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Moving RA Axis"
        '
        'TextBoxF2
        '
        Me.TextBoxF2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxF2.Location = New System.Drawing.Point(174, 175)
        Me.TextBoxF2.Name = "TextBoxF2"
        Me.TextBoxF2.ReadOnly = True
        Me.TextBoxF2.Size = New System.Drawing.Size(291, 22)
        Me.TextBoxF2.TabIndex = 18
        Me.TextBoxF2.TabStop = False
        '
        'TextBoxF
        '
        Me.TextBoxF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxF.Location = New System.Drawing.Point(148, 175)
        Me.TextBoxF.Name = "TextBoxF"
        Me.TextBoxF.ReadOnly = True
        Me.TextBoxF.Size = New System.Drawing.Size(20, 22)
        Me.TextBoxF.TabIndex = 17
        Me.TextBoxF.TabStop = False
        Me.TextBoxF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(7, 178)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(107, 14)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Moving Dec Axis"
        '
        'TextBoxG2
        '
        Me.TextBoxG2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxG2.Location = New System.Drawing.Point(174, 203)
        Me.TextBoxG2.Name = "TextBoxG2"
        Me.TextBoxG2.ReadOnly = True
        Me.TextBoxG2.Size = New System.Drawing.Size(291, 22)
        Me.TextBoxG2.TabIndex = 21
        Me.TextBoxG2.TabStop = False
        '
        'TextBoxG
        '
        Me.TextBoxG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxG.Location = New System.Drawing.Point(148, 203)
        Me.TextBoxG.Name = "TextBoxG"
        Me.TextBoxG.ReadOnly = True
        Me.TextBoxG.Size = New System.Drawing.Size(20, 22)
        Me.TextBoxG.TabIndex = 20
        Me.TextBoxG.TabStop = False
        Me.TextBoxG.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(7, 206)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(76, 14)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Guide Rate"
        '
        'TextBoxH2
        '
        Me.TextBoxH2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxH2.Location = New System.Drawing.Point(174, 231)
        Me.TextBoxH2.Name = "TextBoxH2"
        Me.TextBoxH2.ReadOnly = True
        Me.TextBoxH2.Size = New System.Drawing.Size(291, 22)
        Me.TextBoxH2.TabIndex = 24
        Me.TextBoxH2.TabStop = False
        '
        'TextBoxH
        '
        Me.TextBoxH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxH.Location = New System.Drawing.Point(148, 231)
        Me.TextBoxH.Name = "TextBoxH"
        Me.TextBoxH.ReadOnly = True
        Me.TextBoxH.Size = New System.Drawing.Size(20, 22)
        Me.TextBoxH.TabIndex = 23
        Me.TextBoxH.TabStop = False
        Me.TextBoxH.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(7, 234)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(121, 14)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "Center/Move Rate"
        '
        'TextBoxI2
        '
        Me.TextBoxI2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxI2.Location = New System.Drawing.Point(174, 259)
        Me.TextBoxI2.Name = "TextBoxI2"
        Me.TextBoxI2.ReadOnly = True
        Me.TextBoxI2.Size = New System.Drawing.Size(291, 22)
        Me.TextBoxI2.TabIndex = 27
        Me.TextBoxI2.TabStop = False
        '
        'TextBoxI
        '
        Me.TextBoxI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxI.Location = New System.Drawing.Point(148, 259)
        Me.TextBoxI.Name = "TextBoxI"
        Me.TextBoxI.ReadOnly = True
        Me.TextBoxI.Size = New System.Drawing.Size(20, 22)
        Me.TextBoxI.TabIndex = 26
        Me.TextBoxI.TabStop = False
        Me.TextBoxI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(7, 262)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(70, 14)
        Me.Label9.TabIndex = 25
        Me.Label9.Text = "Slew Rate"
        '
        'TextBoxJ2
        '
        Me.TextBoxJ2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxJ2.Location = New System.Drawing.Point(174, 287)
        Me.TextBoxJ2.Name = "TextBoxJ2"
        Me.TextBoxJ2.ReadOnly = True
        Me.TextBoxJ2.Size = New System.Drawing.Size(291, 22)
        Me.TextBoxJ2.TabIndex = 30
        Me.TextBoxJ2.TabStop = False
        '
        'TextBoxJ
        '
        Me.TextBoxJ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxJ.Location = New System.Drawing.Point(148, 287)
        Me.TextBoxJ.Name = "TextBoxJ"
        Me.TextBoxJ.ReadOnly = True
        Me.TextBoxJ.Size = New System.Drawing.Size(20, 22)
        Me.TextBoxJ.TabIndex = 29
        Me.TextBoxJ.TabStop = False
        Me.TextBoxJ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(7, 290)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(33, 14)
        Me.Label10.TabIndex = 28
        Me.Label10.Text = "PEM"
        '
        'TextBoxK2
        '
        Me.TextBoxK2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxK2.Location = New System.Drawing.Point(174, 315)
        Me.TextBoxK2.Name = "TextBoxK2"
        Me.TextBoxK2.ReadOnly = True
        Me.TextBoxK2.Size = New System.Drawing.Size(291, 22)
        Me.TextBoxK2.TabIndex = 33
        Me.TextBoxK2.TabStop = False
        '
        'TextBoxK
        '
        Me.TextBoxK.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxK.Location = New System.Drawing.Point(148, 315)
        Me.TextBoxK.Name = "TextBoxK"
        Me.TextBoxK.ReadOnly = True
        Me.TextBoxK.Size = New System.Drawing.Size(20, 22)
        Me.TextBoxK.TabIndex = 32
        Me.TextBoxK.TabStop = False
        Me.TextBoxK.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(7, 318)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(91, 14)
        Me.Label11.TabIndex = 31
        Me.Label11.Text = "Mount Status"
        '
        'TextBoxL2
        '
        Me.TextBoxL2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxL2.Location = New System.Drawing.Point(174, 343)
        Me.TextBoxL2.Name = "TextBoxL2"
        Me.TextBoxL2.ReadOnly = True
        Me.TextBoxL2.Size = New System.Drawing.Size(291, 22)
        Me.TextBoxL2.TabIndex = 36
        Me.TextBoxL2.TabStop = False
        '
        'TextBoxL
        '
        Me.TextBoxL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxL.Location = New System.Drawing.Point(148, 343)
        Me.TextBoxL.Name = "TextBoxL"
        Me.TextBoxL.ReadOnly = True
        Me.TextBoxL.Size = New System.Drawing.Size(20, 22)
        Me.TextBoxL.TabIndex = 35
        Me.TextBoxL.TabStop = False
        Me.TextBoxL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(7, 346)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(134, 14)
        Me.Label12.TabIndex = 34
        Me.Label12.Text = "E-W button reversal"
        '
        'TextBoxM2
        '
        Me.TextBoxM2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxM2.Location = New System.Drawing.Point(174, 371)
        Me.TextBoxM2.Name = "TextBoxM2"
        Me.TextBoxM2.ReadOnly = True
        Me.TextBoxM2.Size = New System.Drawing.Size(291, 22)
        Me.TextBoxM2.TabIndex = 39
        Me.TextBoxM2.TabStop = False
        '
        'TextBoxM
        '
        Me.TextBoxM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxM.Location = New System.Drawing.Point(148, 371)
        Me.TextBoxM.Name = "TextBoxM"
        Me.TextBoxM.ReadOnly = True
        Me.TextBoxM.Size = New System.Drawing.Size(20, 22)
        Me.TextBoxM.TabIndex = 38
        Me.TextBoxM.TabStop = False
        Me.TextBoxM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(7, 374)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(130, 14)
        Me.Label13.TabIndex = 37
        Me.Label13.Text = "N-S Button reversal"
        '
        'TextBoxN2
        '
        Me.TextBoxN2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxN2.Location = New System.Drawing.Point(174, 399)
        Me.TextBoxN2.Name = "TextBoxN2"
        Me.TextBoxN2.ReadOnly = True
        Me.TextBoxN2.Size = New System.Drawing.Size(291, 22)
        Me.TextBoxN2.TabIndex = 42
        Me.TextBoxN2.TabStop = False
        '
        'TextBoxN
        '
        Me.TextBoxN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxN.Location = New System.Drawing.Point(148, 399)
        Me.TextBoxN.Name = "TextBoxN"
        Me.TextBoxN.ReadOnly = True
        Me.TextBoxN.Size = New System.Drawing.Size(20, 22)
        Me.TextBoxN.TabIndex = 41
        Me.TextBoxN.TabStop = False
        Me.TextBoxN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(7, 402)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(114, 14)
        Me.Label14.TabIndex = 40
        Me.Label14.Text = "Rate Table Index"
        '
        'ButtonRefresh
        '
        Me.ButtonRefresh.Location = New System.Drawing.Point(23, 7)
        Me.ButtonRefresh.Name = "ButtonRefresh"
        Me.ButtonRefresh.Size = New System.Drawing.Size(75, 23)
        Me.ButtonRefresh.TabIndex = 0
        Me.ButtonRefresh.Text = "Refresh"
        Me.ButtonRefresh.UseVisualStyleBackColor = True
        '
        'LabelGOS
        '
        Me.LabelGOS.AutoSize = True
        Me.LabelGOS.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelGOS.Location = New System.Drawing.Point(171, 11)
        Me.LabelGOS.Name = "LabelGOS"
        Me.LabelGOS.Size = New System.Drawing.Size(187, 14)
        Me.LabelGOS.TabIndex = 44
        Me.LabelGOS.Text = ":GOS# command expanded"
        '
        'Form_GOS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(477, 435)
        Me.Controls.Add(Me.LabelGOS)
        Me.Controls.Add(Me.ButtonRefresh)
        Me.Controls.Add(Me.TextBoxN2)
        Me.Controls.Add(Me.TextBoxN)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.TextBoxM2)
        Me.Controls.Add(Me.TextBoxM)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TextBoxL2)
        Me.Controls.Add(Me.TextBoxL)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TextBoxK2)
        Me.Controls.Add(Me.TextBoxK)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TextBoxJ2)
        Me.Controls.Add(Me.TextBoxJ)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TextBoxI2)
        Me.Controls.Add(Me.TextBoxI)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TextBoxH2)
        Me.Controls.Add(Me.TextBoxH)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TextBoxG2)
        Me.Controls.Add(Me.TextBoxG)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TextBoxF2)
        Me.Controls.Add(Me.TextBoxF)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextBoxE2)
        Me.Controls.Add(Me.TextBoxE)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBoxD2)
        Me.Controls.Add(Me.TextBoxD)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBoxC2)
        Me.Controls.Add(Me.TextBoxC)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBoxB2)
        Me.Controls.Add(Me.TextBoxB)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBoxA2)
        Me.Controls.Add(Me.TextBoxA)
        Me.Controls.Add(Me.Label2)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", My.MySettings.Default, "GOSpos", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = My.MySettings.Default.GOSpos
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.Name = "Form_GOS"
        Me.Text = "VelreFen - Mount Operating Status"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxA As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxA2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxB2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxB As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxC2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxC As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBoxD2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxD As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBoxE2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxE As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBoxF2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxF As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBoxG2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxG As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBoxH2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxH As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBoxI2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxI As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextBoxJ2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxJ As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBoxK2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxK As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBoxL2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxL As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextBoxM2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxM As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBoxN2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxN As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ButtonRefresh As System.Windows.Forms.Button
    Friend WithEvents LabelGOS As System.Windows.Forms.Label
End Class
