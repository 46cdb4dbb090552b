Public Class Form_RA_DEC
    Public AP_RA As String = ""                     ' Set RA command, e.g. ":Sr 05:35:17.3#"
    Public AP_DEC As String = ""                    ' Set Dec command, e.g. ":Sd -05*23:28#"

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim CP As CreateParams = MyBase.CreateParams
            ' With the system close disabled the Close button, which only hides the form, is the
            ' way out, so the Goto #1/#2 buttons keep the state the saves gave them.
            CP.ClassStyle = &H208 ' This turns off the close [X] button
            Return CP
        End Get
    End Property

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Hide()
    End Sub

    Private Sub ButtonGetRD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGetRD.Click

        ' Read the current RA and Dec from the mount into the boxes. Form1.RAtext stays empty
        ' unless both replies parse, which is how Save on the main window sees a failure.

        Form1.RAtext = ""
        Form1.DECtext = ""
        If Not (Form1.SerialPort1.IsOpen Or Form1.SocketIsOpen Or Form1.IsConnected) Then
            ToolStripStatusLabel.Text = "Not connected"
            Exit Sub
        End If

        Dim R, D As String
        SendReceiveAP(":GR#", "RA", True, 0)
        R = Resp
        SendReceiveAP(":GD#", "DEC", True, 0)
        D = Resp

        Try
            ' RA is "HH:MM:SS.S#" and Dec "sDD*MM:SS#", e.g. "05:35:17.3#" and "-05*23:28#".
            ' A short or non-numeric reply makes CDec throw, which lands in the Catch.
            RAh.Value = CDec(Mid(R, 1, 2))
            RAm.Value = CDec(Mid(R, 4, 2))
            RAs.Value = CDec(Mid(R, 7, 2))
            RAss.Value = CDec(Mid(R, 10, 1))
            If Mid(D, 1, 1) = "-" Then
                DECminus.Checked = True
            Else
                DECplus.Checked = True
            End If
            DECd.Value = CDec(Mid(D, 2, 2))
            DECm.Value = CDec(Mid(D, 5, 2))
            DECs.Value = CDec(Mid(D, 8, 2))

            Form1.AP_RA = R
            Form1.AP_DEC = D
            Form1.RAtext = Mid(R, 1, 2) & "h " & Mid(R, 4, 2) & "m " & Mid(R, 7, 4) & "s"
            Form1.DECtext = Mid(D, 1, 1) & Mid(D, 2, 2) & "° " & Mid(D, 5, 2) & "' " & Mid(D, 8, 2) & """"
            ToolStripStatusLabel.Text = Form1.RAtext & "  " & Form1.DECtext
            Form1.UpdateStatusLine("Get RA/DEC successful", Color.Black)
        Catch ex As Exception
            If Form1.ErrorMsgBox Then MsgBox(ex.Message & vbCrLf & "RA = " & R & vbCrLf & "DEC = " & D, MsgBoxStyle.OkOnly, "Get RA/DEC Error")
            ToolStripStatusLabel.Text = "Invalid response: " & R & " " & D
            Form1.UpdateStatusLine("Get RA/DEC failed", Color.DarkRed)
        End Try
    End Sub

    Private Sub ButtonGotoRD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGotoRD.Click
        Dim sign As String
        If DECplus.Checked Then
            sign = "+"
        Else
            sign = "-"
        End If

        ' Example: 5h 35m 17.3s gives ":Sr 05:35:17.3#", and -5° 23' 28" gives ":Sd -05*23:28#".
        AP_RA = ":Sr " & Format(RAh.Value, "00") & ":" & Format(RAm.Value, "00") & ":" & Format(RAs.Value, "00") & "." & RAss.Value & "#"
        AP_DEC = ":Sd " & sign & Format(DECd.Value, "00") & "*" & Format(DECm.Value, "00") & ":" & Format(DECs.Value, "00") & "#"
        GotoRaDec()
    End Sub

    Private Sub ButtonGoto1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGoto1.Click
        Form1.GotoRD1()
    End Sub

    Private Sub ButtonGoto2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGoto2.Click
        Form1.GotoRD2()
    End Sub

    ''' <summary>
    ''' Sends AP_RA and AP_DEC (each answered "1"), then the slew ":MS#" (answered "0" when the
    ''' slew starts), and returns the slew reply, or "" when the slew was not sent. Form1.RAtext
    ''' and DECtext are filled only on success, from the commands sent.
    ''' </summary>
    Public Function GotoRaDec() As String
        Dim Status As String = ""
        Dim SlewResp As String = ""

        Form1.RAtext = ""
        Form1.DECtext = ""
        If Not (Form1.SerialPort1.IsOpen Or Form1.SocketIsOpen Or Form1.IsConnected) Then
            ToolStripStatusLabel.Text = "Not connected"
            Return SlewResp
        End If

        SendReceiveAP(AP_RA, "Goto RA", True, 1)
        If Resp = "1" Then
            SendReceiveAP(AP_DEC, "Goto DEC", True, 1)
            If Resp = "1" Then
                SendReceiveAP(":MS#", "Slew", True, 1)
                SlewResp = Resp
            End If
        End If

        If SlewResp = "0" Then
            Form1.RAtext = Mid(AP_RA, 5, 2) & "h " & Mid(AP_RA, 8, 2) & "m " & Mid(AP_RA, 11, 4) & "s"
            Form1.DECtext = Mid(AP_DEC, 5, 1) & Mid(AP_DEC, 6, 2) & "° " & Mid(AP_DEC, 9, 2) & "' " & Mid(AP_DEC, 12, 2) & """"
            Status = "Successful."
            Form1.UpdateStatusLine("Goto RA/DEC successful  " & Form1.RAtext & "  " & Form1.DECtext, Color.Black)
        Else
            Status = "Failed: " & Resp
            Form1.UpdateStatusLine("Goto RA/DEC failed " & Mid(AP_RA, 5) & " " & Mid(AP_DEC, 5) & " (" & Resp & ")", Color.DarkRed)
        End If
        ToolStripStatusLabel.Text = Status
        Return SlewResp
    End Function

    Private Sub Form_RA_DEC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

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
    End Sub

End Class
