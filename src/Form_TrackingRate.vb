''' <summary>
''' Custom tracking rates for CP3 mounts. The rates live in Form1.RArate and Form1.DECrate as
''' signed text such as "+000.00000", and the arrow steps in Form1.RArateInc and DECrateInc as
''' eight digits with five decimals implied, so "00001000" is a step of 0.01. Form1 saves all
''' four in the settings.
''' </summary>
Public Class Form_TrackingRate

    Private Sub Form_TrackingRate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Make sure form is visible on the screen
        If Me.Location.X < 0 Or Me.Location.Y < 0 Then
            Me.Location = New System.Drawing.Point(0, 0)
        End If
        If Me.Left + Me.Width > Form1.ScreenWidth Then
            Me.Left = Form1.ScreenWidth - Me.Width - 100
        End If
        If Me.Top + Me.Height > Form1.ScreenHeight Then
            Me.Top = Form1.ScreenHeight - Me.Height - 100
        End If

        ' Val reads the text the same way whatever the PC's decimal separator is.
        NumericUpDownRAinc.Value = CDec(Val(Form1.RArateInc)) / 100000
        NumericUpDownDECinc.Value = CDec(Val(Form1.DECrateInc)) / 100000
        NumericUpDownRA.Value = CDec(Val(Form1.RArate))
        NumericUpDownDEC.Value = CDec(Val(Form1.DECrate))
        ToolStripStatusLabel.Text = ""
    End Sub

    Private Sub NumericUpDownRA_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownRA.ValueChanged
        Form1.RArate = Format(NumericUpDownRA.Value, "+000.00000;-000.00000")
    End Sub

    Private Sub NumericUpDownDEC_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownDEC.ValueChanged
        Form1.DECrate = Format(NumericUpDownDEC.Value, "+000.00000;-000.00000")
    End Sub

    Private Sub NumericUpDownRAinc_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownRAinc.ValueChanged
        NumericUpDownRA.Increment = NumericUpDownRAinc.Value
        Form1.RArateInc = Format(NumericUpDownRAinc.Value * 100000, "00000000")
    End Sub

    Private Sub NumericUpDownDECinc_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownDECinc.ValueChanged
        NumericUpDownDEC.Increment = NumericUpDownDECinc.Value
        Form1.DECrateInc = Format(NumericUpDownDECinc.Value * 100000, "00000000")
    End Sub

    Private Sub ButtonSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSet.Click
        If Not (Form1.SerialPort1.IsOpen Or Form1.SocketIsOpen Or Form1.IsConnected) Then
            ToolStripStatusLabel.Text = "Not connected"
            Exit Sub
        End If

        ' The mount answers :RR with text ending in "#" (as the COM port 2 bridge reads it) and
        ' :RD not at all. Example: ":RR+000.50000#".
        SendReceiveAP(":RR" & Form1.RArate & "#", "RA rate", True, 0)
        SendReceiveAP(":RD" & Form1.DECrate & "#", "DEC rate", False, 0)
        ToolStripStatusLabel.Text = "Rates sent"
        Form1.UpdateStatusLine("Tracking rate set  RA " & Form1.RArate & "  DEC " & Form1.DECrate, Color.Black)
    End Sub

End Class
