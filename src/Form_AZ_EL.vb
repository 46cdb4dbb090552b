''' <summary>
''' Dialog for reading the mount's current altitude and azimuth, sending a new altitude/azimuth
''' goto, and saving the dialog's values as the Park4 position. A read parses the strings that Form1
''' holds in AP_AL and AP_AZ after GetScopeAzEl runs, and puts them into labels and the numeric
''' up-down controls, so a read fills the inputs that a goto or Park4 set then uses. A goto builds
''' ":Sa" and ":Sz" commands from those controls and sends them over ASCOM, the serial port or the
''' network stream. It sends ":MS#" only after the pair is accepted. Park4 stores the same command
''' strings in Form1 and shows them in menu and checkbox text.
''' </summary>
Public Class Form_AZ_EL
    Private AP_AL As String                         ' Global Altitude string
    Private ALdeg As String                         ' Altitude degrees string
    Private ALmin As String                         ' Altitude minutes string
    Private ALsec As String                         ' Altitude seconds string
    Private ALsign As String                        ' Altitude sign
    Private AP_AZ As String                         ' Global Azimuth string    
    Private Resp As String                          ' Response from the mount
    Private AZdeg As String                         ' Azimuth degress string
    Private AZmin As String                         ' Azimuth minutes string
    Private AZsec As String                         ' Azimuth seconds string
    Private GoodValue As Boolean = True
    ''' <summary>
    ''' Start and end of the serial reply wait, in whole seconds (DateTime ticks are 100 ns, so
    ''' dividing by 10,000,000 gives seconds).
    ''' </summary>
    Private tickBegin As Long
    Private tickEnd As Long
    ''' <summary>
    ''' Cleared at the start of every goto and set to "Successful." only on an accepted slew, or on
    ''' any ASCOM goto. Otherwise it stays empty or holds a timeout message.
    ''' </summary>
    Public Status As String                         ' GOTO return status

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim CP As CreateParams = MyBase.CreateParams
            ' Assigning replaces the class style the base returned instead of combining with it.
            CP.ClassStyle = &H208 ' This turns off the close [X] button
            Return CP
        End Get
    End Property

    ''' <summary>
    ''' Hiding rather than closing keeps this instance and its control values for the next time the
    ''' dialog is shown.
    ''' </summary>
    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click

        ' Close dialog button
        Me.Hide()
    End Sub

    Private Sub ButtonGetRD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGetRD.Click

        ' Read the current Altitude and Azimuth from the mount and display on the dialog.

        If Not (Form1.SerialPort1.IsOpen Or Form1.SocketIsOpen Or Form1.IsConnected) Then
            ' Reached only when none of the serial port, socket or connection flags is set.
            ToolStripStatusLabel.Text = "Not connteced"
            Exit Sub
        End If

        GetScopeAzEl()
        AP_AL = Form1.AP_AL
        AP_AZ = Form1.AP_AZ

        ' An empty altitude ends the read before any parsing, so the labels and controls keep
        ' their old values.
        If AP_AL = "" Then
            ToolStripStatusLabel.Text = "No response"
            Exit Sub
        End If

        Dim firstposition As Integer
        Dim secondposition As Integer
        Dim thirdposition As Integer

        Try
            ' Fixed positions: sign at 1, degrees 2-3, minutes 5-6, seconds 8-9. For "+45*30:15#"
            ' this gives "+", "45", "30" and "15".
            If AP_AL.Length >= 10 Then
                ALsign = Mid(AP_AL, 1, 1)
                ALdeg = Mid(AP_AL, 2, 2)
                ALmin = Mid(AP_AL, 5, 2)
                ALsec = Mid(AP_AL, 8, 2)
                LabelAlt.Text = ALsign & ALdeg & "° " & ALmin & "' " & ALsec & """" & "  Altitude"

                ' Any sign character other than "+" selects the minus button.
                If ALsign = "+" Then
                    ALplus.Checked = True
                Else
                    ALminus.Checked = True
                End If
                ' Up-down Value throws if the number is outside the control's Minimum..Maximum,
                ' and a non-numeric field makes CDec throw; both land in the Catch.
                ALd.Value = CDec(ALdeg)
                ALm.Value = CDec(ALmin)
                ALs.Value = CDec(ALsec)
            Else
                LabelAlt.Text = "Invalid Altitude "
            End If

            If AP_AZ = "" Then
                ToolStripStatusLabel.Text = "No response"
                Exit Sub
            End If

            ' Display Azimuth
            firstposition = InStr(AP_AZ, "+")
            secondposition = InStr(AP_AZ, "*")
            thirdposition = secondposition + 3
            ' If there is no "*", the length argument is negative, Mid throws, and the reply is
            ' reported as invalid.
            AZdeg = Mid(AP_AZ, firstposition + 1, secondposition - firstposition - 1)
            AZmin = Mid(AP_AZ, secondposition + 1, 2)
            AZsec = Mid(AP_AZ, thirdposition + 1, 2)

            GoodValue = True

            ' Display the current position in the labels
            If (GoodValue = True) Then
                LabelAz.Text = AZdeg & "° " & AZmin & "' " & AZsec & """" & "  Azimuth"
                AZd.Value = CDec(AZdeg)
                AZm.Value = CDec(AZmin)
                AZs.Value = CDec(AZsec)
                ' The meridian distance label is filled from Form1 after GetMeridianDist is
                ' called.
                Call GetMeridianDist()
                LabelMer.Text = Form1.AP_MeridianDist
                Form1.UpdateStatusLine("Get Alt/Az successful", Color.Black)
                If Form_Monitor.Visible Then Form1.Update_Scope_Pos()
            Else
                LabelAz.Text = "Invalid Azimuth"
            End If

            ' Update dome scope position
            Form_Dome.TrackBarScope.Value = AZdeg

            ToolStripStatusLabel.Text = AP_AL & "  " & AP_AZ
        Catch ex As Exception
            If Form1.ErrorMsgBox Then MsgBox(ex.Message & vbCrLf & "AL = " & AP_AL & vbCrLf & "AZ = " & AP_AZ, MsgBoxStyle.OkOnly, "Get Alt/Az Error")
            ToolStripStatusLabel.Text = "Invalid response: " & AP_AL & " " & AP_AZ
            Form1.UpdateStatusLine("Get Alt/Az failed", Color.DarkRed)
        End Try
    End Sub

    Private Sub ButtonGotoRD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGotoRD.Click

        ' Read the target Altitude and Azimuth from the dialog and send to the mount.

        If Not (Form1.SerialPort1.IsOpen Or Form1.SocketIsOpen Or Form1.IsConnected) Then
            ToolStripStatusLabel.Text = "Not connected"
            Exit Sub
        End If

        Dim sign As String
        ' Appended to the success message only when tracking was stopped before the slew.
        Dim stopped As String = " ,tracking stopped"
        Dim trackingstopped As String = ""
        If Form1.StopOnAltAzSlew Then
            trackingstopped = stopped
            ' Tracking is stopped before any command is sent, whichever transport is used.
            Form1.AP_Command("TrackingStop")
        End If

        If ALplus.Checked Then
            sign = "+"
        Else
            sign = "-"
        End If

        ' Two-digit fields with a sign for altitude and three-digit degrees for azimuth. For
        ' example, + 5° 7' 0" becomes ":Sa +05*07:00#", and 45° 30' 0" becomes ":Sz 045*30:00#".
        AP_AL = ":Sa " & sign & Format(ALd.Value, "00") & "*" & Format(ALm.Value, "00") & ":" & Format(ALs.Value, "00") & "#"
        AP_AZ = ":Sz " & Format(AZd.Value, "000") & "*" & Format(AZm.Value, "00") & ":" & Format(AZs.Value, "00") & "#"
        Status = ""
        Resp = ""

        If Form1.AscomConnect Then
            ' The three commands go out in order (altitude, azimuth, slew), and success is
            ' reported without this method checking any reply.
            SendReceiveAP(AP_AL, "Goto AL", True, 1)
            SendReceiveAP(AP_AZ, "Goto AZ", True, 1)
            SendReceiveAP(":MS#", "Slew", True, 1)
            Form1.UpdateStatusLine("Goto Alt/Az successful", Color.Black)
            Status = "Successful."

        ElseIf Not Form1.APnetwork Then
            Try
                ' Both set commands go out in one write, so one reply is expected for each.
                Form1.SerialPort1.Write(AP_AL & AP_AZ)                                              ' Write the AL and AZ commands        
                Form1.LogScope("Sent > ", Color.DarkBlue, AP_AL & AP_AZ)
                tickBegin = Int(Now.Ticks / 10000000)
                ' Polls ReadExisting without pausing, so the UI waits here until two characters
                ' arrive or ReadTimeout whole seconds pass. On timeout Resp is usually short and
                ' the slew is skipped.
                Do
                    Resp &= Form1.SerialPort1.ReadExisting
                    tickEnd = Int(Now.Ticks / 10000000)
                    If (tickEnd - tickBegin) > Form1.ReadTimeout Then
                        Status = "Timeout sending Alt/Az"
                        Exit Do
                    End If
                Loop Until Resp.Length >= 2
                Form1.LogScope("Resp < ", Color.DarkGreen, Resp)
                Form1.Rsp = Resp

                ' Only the exact reply "11" leads to the slew. Any other reply leaves Status empty
                ' unless a timeout set it.
                If Resp = "11" Then
                    Resp = ""
                    Form1.SerialPort1.Write(":MS#")                                                 ' Write the slew command
                    Form1.LogScope("Sent > ", Color.DarkBlue, ":MS#")
                    tickBegin = Int(Now.Ticks / 10000000)
                    Do
                        Resp &= Form1.SerialPort1.ReadExisting
                        tickEnd = Int(Now.Ticks / 10000000)
                        If (tickEnd - tickBegin) > Form1.ReadTimeout Then
                            Status = "Timeout sending slew"
                            Exit Do
                        End If
                    Loop Until Resp.Length >= 1
                    Form1.LogScope("Resp < ", Color.DarkGreen, Resp)
                    Form1.Rsp = Resp

                    ' A slew reply other than "0" leaves Status as it was, either empty or holding
                    ' the timeout text.
                    If Resp = "0" Then
                        Status = "Successful."
                        Form1.UpdateStatusLine("Goto Alt/Az successful" & trackingstopped, Color.Black)
                    End If

                End If

                ToolStripStatusLabel.Text = Status

            Catch ex As Exception
                If Form1.ErrorMsgBox Then MsgBox(ex.Message & vbCrLf & "AL = " & AP_AL & vbCrLf & "AZ = " & AP_AZ, MsgBoxStyle.OkOnly, "Goto Alt/Az Error")
                Form1.UpdateStatusLine("Goto Alt/Az failed", Color.DarkRed)
            End Try

        Else
            Try
                Dim send_byte(50) As Byte
                Dim str_out As String
                str_out = (AP_AL & AP_AZ)
                send_byte = System.Text.Encoding.ASCII.GetBytes(str_out)
                ' ASCII gives one byte per character, so the string length equals the byte count.
                Form1.networkStream.Write(send_byte, 0, str_out.Length)
                Form1.LogScope("Sent > ", Color.DarkBlue, AP_AL & AP_AZ)
                Dim termination As String = "11"
                Dim trim As Integer = 2
                Dim len As Integer = 1
                ' In CP4ip mode each reply character is followed by a line feed, so the set
                ' replies arrive as "1\n1\n", four characters, and the slew reply as two.
                If Form1.CP4ip Then
                    termination = "1" + vbLf + "1" + vbLf
                    trim = 4
                    len = 2
                End If
                ' Read blocks until data arrives; this loop ends only when the tail matches
                ' termination, Read throws or the link closes.
                Do
                    Form1.NumBytesRead = Form1.networkStream.Read(Form1.MountRec, 0, Form1.MountRec.Length)
                    If Form1.NumBytesRead = 0 Then Throw New IO.IOException("Connection closed") ' a closed link ends the wait as a timeout does
                    Resp &= System.Text.Encoding.ASCII.GetString(Form1.MountRec, 0, Form1.NumBytesRead)
                Loop Until Strings.Right(Resp, trim) = termination
                ' Stripping line feeds makes both modes compare against the same "11" and "0".
                Resp = Resp.Replace(vbLf, "")
                Form1.LogScope("Resp > ", Color.DarkGreen, Resp)
                Form1.Rsp = Resp

                If Resp = "11" Then
                    Resp = ""
                    str_out = ":MS#"
                    send_byte = System.Text.Encoding.ASCII.GetBytes(str_out)
                    Form1.networkStream.Write(send_byte, 0, str_out.Length)
                    Form1.LogScope("Sent > ", Color.DarkBlue, str_out)
                    Do
                        Form1.NumBytesRead = Form1.networkStream.Read(Form1.MountRec, 0, Form1.MountRec.Length)
                        If Form1.NumBytesRead = 0 Then Throw New IO.IOException("Connection closed") ' a closed link ends the wait as a timeout does
                        Resp &= System.Text.Encoding.ASCII.GetString(Form1.MountRec, 0, Form1.NumBytesRead)
                    Loop Until Resp.Length = len
                    Resp = Resp.Replace(vbLf, "")
                    Form1.LogScope("Resp > ", Color.DarkGreen, Resp)
                    Form1.Rsp = Resp

                    If Resp = "0" Then
                        ' On this path the tracking stop is sent again after a successful slew, in
                        ' addition to the stop sent before the commands.
                        If Form1.StopOnAltAzSlew Then
                            trackingstopped = stopped
                            Form1.AP_Command("TrackingStop")
                        End If

                        Status = "Successful."
                        Form1.UpdateStatusLine("Goto Alt/Az successful" & trackingstopped, Color.Black)
                    End If
                End If

            Catch ex As Exception
                If Form1.ErrorMsgBox Then MsgBox(ex.Message & vbCrLf & "AL = " & AP_AL & vbCrLf & "AZ = " & AP_AZ, MsgBoxStyle.OkOnly, "Goto Alt/Az Error")
                Form1.UpdateStatusLine("Goto Alt/Az failed", Color.DarkRed)
            End Try

        End If
        ' Runs for all three transports, so the label shows the final Status, which may be empty.
        ToolStripStatusLabel.Text = Status
    End Sub

    Private Sub ButtonStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStop.Click
        ' Clicking Form1's stop button runs that button's own handler, so both dialogs stop the
        ' slew the same way.
        Form1.ButtonSlewStop.PerformClick()
    End Sub

    Private Sub Form_AZ_EL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Make sure form is visible on the screen

        If Me.Location.X < 0 Or Me.Location.Y < 0 Then
            Me.Location = New System.Drawing.Point(0, 0)
        End If
        If Me.Left + Me.Width > PrinoLia.Form1.ScreenWidth Then
            Me.Left = PrinoLia.Form1.ScreenWidth - Me.Width - 100
        End If
        If Me.Top + Me.Height > PrinoLia.Form1.ScreenHeight Then
            Me.Top = PrinoLia.Form1.ScreenHeight - Me.Height - 100
        End If
    End Sub

    Private Sub ButtonSetPark4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetPark4.Click
        Dim sign As String
        Dim AP_AlPark As String
        Dim AP_AzPark As String

        If ALplus.Checked Then
            sign = "+"
        Else
            sign = "-"
        End If

        ' Built exactly like the goto commands, so the stored strings can be sent to the mount as
        ' they are.
        Form1.AP_AL_Park4 = ":Sa " & sign & Format(ALd.Value, "00") & "*" & Format(ALm.Value, "00") & ":" & Format(ALs.Value, "00") & "#"
        Form1.AP_AZ_Park4 = ":Sz " & Format(AZd.Value, "000") & "*" & Format(AZm.Value, "00") & ":" & Format(AZs.Value, "00") & "#"

        ' Characters 5 to 13 drop the ":Sa " or ":Sz " prefix and the "#". ":Sa +05*07:00#" gives
        ' "+05*07:00", and ":Sz 045*30:00#" gives "045*30:00".
        AP_AlPark = Mid(Form1.AP_AL_Park4, 5, 9)
        AP_AzPark = Mid(Form1.AP_AZ_Park4, 5, 9)

        ToolStripStatusLabel.Text = "Position Park4 set "
        Form1.UpdateStatusLine(ToolStripStatusLabel.Text & "Alt=" & AP_AlPark & ", Az=" & AP_AzPark, Color.Black)

        Dim PopupText As String
        PopupText = "Altitude " + AP_AlPark + vbCrLf + "Azimuth " + AP_AzPark
        Form1.Position4ToolStripMenuItem.Text = "Position 4" + vbCrLf + PopupText

        Form_ControlP.CheckBoxPark4.Text = "Park4  (Alt:" & AP_AlPark & "  Az:" & AP_AzPark & ")"

    End Sub

    Private Sub ButtonClearPark4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClearPark4.Click
        ToolStripStatusLabel.Text = "Position Park4 cleared"
        Form1.UpdateStatusLine(ToolStripStatusLabel.Text, Color.Black)
        ' Empty strings mark Park4 as unset.
        Form1.AP_AL_Park4 = ""
        Form1.AP_AZ_Park4 = ""
        Form1.Position4ToolStripMenuItem.Text = "Position 4" + vbCrLf + "Not set"
    End Sub

End Class
