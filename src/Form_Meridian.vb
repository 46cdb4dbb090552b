' A dialog that reads, shows, sets and clears the mount's meridian offset. Reading calls
' Form1.AP_Command, copies the reply from Form1.MeridianOffset into Mer, and FillMeridianOffset
' splits Mer into an east/west choice and four numeric fields. Setting builds an ":SM" command
' from those fields in SaveMeridianOffset, or a zero offset when clearing. It writes the command
' over the serial port or the network stream and treats a reply of "1" as success. Each set or
' clear also stores the sent offset back into Form1.MeridianOffset, so other forms see the latest
' value.
Imports System.Text
Public Class Form_Meridian
    Dim tickBegin, tickEnd As Long
    Dim Status As String
    Dim SetMer As String = ""
    Public Mer As String
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            CreateParams = MyBase.CreateParams
            ' The class style is assigned outright, replacing the base parameters' class style
            ' bits rather than adding to them.
            CreateParams.ClassStyle = &H208
        End Get
    End Property

    Private Sub Form_Meridian_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Keeps the dialog on screen. For example, with Width 400, ScreenWidth 1920 and Left 1700,
        ' the right edge would be 2100, so Left becomes 1920 - 400 - 100 = 1420.
        If (Me.Location.X < 0 Or Me.Location.Y < 0) Then
            Me.Location = New System.Drawing.Point(0, 0)
        End If
        If Me.Left + Me.Width > Form1.ScreenWidth Then
            Me.Left = Form1.ScreenWidth - Me.Width - 100
        End If
        If Me.Top + Me.Height > Form1.ScreenHeight Then
            Me.Top = Form1.ScreenHeight - Me.Height - 100
        End If
        ' On the first load Mer is still empty, so the conversion inside FillMeridianOffset fails,
        ' is swallowed, and the fields keep their designer values.
        FillMeridianOffset()
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        ' Hiding rather than closing keeps this instance, so Mer and the field values survive
        ' until the dialog is shown again.
        Me.Hide()
    End Sub

    Private Sub ButtonGetMD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGetMD.Click
        If (Form1.SerialPort1.IsOpen Or Form1.SocketIsOpen) Then
            Form1.AP_Command("GetMeridianOffset")
            Mer = Form1.MeridianOffset
            ' An empty Form1.MeridianOffset after AP_Command means nothing usable came back.
            If Mer = "" Then
                ToolStripStatusLabel.Text = "No response or Rev. lower than S"
            Else
                ToolStripStatusLabel.Text = Mer
                Try
                    FillMeridianOffset()
                    Form1.UpdateStatusLine("Get Meridian Offset successful", Color.Black)
                    If Form_Monitor.Visible Then
                        Form1.Update_Scope_Pos()
                    End If

                Catch exception_err As Exception
                    Dim err As String
                    If Form1.ErrorMsgBox Then
                        err = exception_err.Message + vbNewLine + "Meridian Offset = " + Form1.MeridianOffset
                        MsgBox(err, MsgBoxStyle.OkOnly, "Get Meridian Offset Error")
                    End If
                    ToolStripStatusLabel.Text = "Invalid response: " + Form1.MeridianOffset
                    Form1.UpdateStatusLine("Get Meridian Offset failed", Color.DarkRed)
                End Try
            End If
        Else
            ToolStripStatusLabel.Text = "Not connected"
        End If
    End Sub

    ''' <summary>
    ''' Parses by fixed character positions. For "-01:30:15.5", the sign selects west, hours come
    ''' from position 2, minutes from 5, seconds from 8 and tenths from 11. Without a sign every
    ''' position moves one place left. A failing field stops the parse, and fields set before it
    ''' keep their new values.
    ''' </summary>
    Sub FillMeridianOffset()
        Try
            If Mid(Mer, 1, 1) = "-" Then
                MerWest.Checked = True
                MDh.Value = Mid(Mer, 2, 2)
                MDm.Value = Mid(Mer, 5, 2)
                MDs.Value = Mid(Mer, 8, 2)
                MDss.Value = Mid(Mer, 11, 1)
            Else
                MerEast.Checked = True
                MDh.Value = Mid(Mer, 1, 2)
                MDm.Value = Mid(Mer, 4, 2)
                MDs.Value = Mid(Mer, 7, 2)
                MDss.Value = Mid(Mer, 10, 1)
            End If
        Catch exception_err As Exception
        End Try
    End Sub

    Private Sub ButtonSetMD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetMD.Click
        SetMeridianOffset(False)
    End Sub

    Private Sub ButtonClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClear.Click
        SetMeridianOffset(True)
    End Sub
    Sub SaveMeridianOffset()
        SetMer = ""
        ' Each field is zero-padded: hours 1, minutes 5, seconds 0 and tenths 3 give
        ' "01:05:00.3#".
        SetMer = SetMer + Format(MDh.Value, "00") + ":" + Format(MDm.Value, "00") + ":" + Format(MDs.Value, "00") + "." + Format(MDss.Value, "0") + "#"
        'MeridianOffset returns -HH:MM:SS.S with a leading "-" if west or blank if east
        If MerWest.Checked Then
            ' The stored offset keeps the trailing "#" terminator.
            Form1.MeridianOffset = "-" + SetMer
            SetMer = ":SM -" + SetMer
        Else
            Form1.MeridianOffset = SetMer
            SetMer = ":SM " + SetMer
        End If
    End Sub
    ''' <summary>
    ''' With Clear set, the fields are not read and a zero offset is sent instead.
    ''' </summary>
    Sub SetMeridianOffset(ByVal Clear As Boolean)
        If (Form1.SerialPort1.IsOpen Or Form1.SocketIsOpen) Then
            ' Resetting the shared reply buffer lets both wait loops below start from an empty
            ' reply.
            GetScopePos.Resp = ""
            If Not Clear Then
                SaveMeridianOffset()
            Else
                SetMer = ":SM 00:00:00.0#"
            End If
            ToolStripStatusLabel.Text = SetMer
            If Not Form1.APnetwork Then
                Try
                    'Set "00:00:00.0" to clear Meridian Offset
                    Form1.SerialPort1.Write(SetMer)
                    Form1.LogScope("Sent > ", Color.DarkBlue, SetMer)
                    ' Ticks divided by 10,000,000 gives whole seconds, so Form1.ReadTimeout is
                    ' compared in seconds.
                    tickBegin = Int(Date.Now.Ticks / 10000000)

                    ' Polls ReadExisting until at least one character arrives or the timeout
                    ' passes. A reply other than "1" leaves Status at whatever it held before.
                    While GetScopePos.Resp.Length < 1
                        GetScopePos.Resp = GetScopePos.Resp + Form1.SerialPort1.ReadExisting
                        tickEnd = Int(Date.Now.Ticks / 10000000)
                        If (tickEnd - tickBegin) > Form1.ReadTimeout Then
                            Status = "Timeout setting Meridian Offset"
                            Exit While
                        End If
                    End While

                    Form1.LogScope("Resp > ", Color.DarkGreen, GetScopePos.Resp)
                    Form1.Rsp = GetScopePos.Resp
                    If GetScopePos.Resp = "1" Then
                        If Not Clear Then
                            Form1.UpdateStatusLine("Set Meridian Offset successful", Color.Black)
                            Status = "Successful."
                        Else
                            Form1.UpdateStatusLine("Clear Meridian Offset successful", Color.Black)
                            Status = "Clear successful."
                        End If
                    End If

                Catch exception_err As Exception
                    Dim err As String
                    If Form1.ErrorMsgBox Then
                        err = exception_err.Message + vbNewLine + "Meridian Offset = " + SetMer
                        MsgBox(err, MsgBoxStyle.OkOnly, "Set Meridian Offset Error")
                    End If
                    Form1.UpdateStatusLine("Set Meridian Offset failed", Color.DarkRed)
                End Try
            Else
                Try
                    ' GetBytes replaces the array, and with ASCII the byte count equals
                    ' StringOut.Length.
                    Dim SendBuff(50) As Byte, StringOut As String
                    StringOut = SetMer
                    SendBuff = System.Text.Encoding.ASCII.GetBytes(StringOut)
                    Form1.networkStream.Write(SendBuff, 0, StringOut.Length)
                    Form1.LogScope("Sent > ", Color.DarkBlue, SetMer)

                    ' Network reads accumulate until the reply ends in a line feed when
                    ' Form1.CP4ip is set, or in "1" otherwise.
                    Do
                        Form1.NumBytesRead = Form1.networkStream.Read(Form1.MountRec, 0, Form1.MountRec.Length)
                        If Form1.NumBytesRead = 0 Then Throw New IO.IOException("Connection closed") ' a closed link ends the wait as a timeout does
                        GetScopePos.Resp += Encoding.ASCII.GetString(Form1.MountRec, 0, Form1.NumBytesRead)
                    Loop Until Strings.Right(GetScopePos.Resp, 1) = If(Form1.CP4ip, vbLf, "1")
                    GetScopePos.Resp = GetScopePos.Resp.Replace(vbLf, "") 'CP4ip: "1" LF

                    Form1.LogScope("Resp > ", Color.DarkGreen, GetScopePos.Resp)
                    Form1.Rsp = GetScopePos.Resp
                    If GetScopePos.Resp = "1" Then
                        If Not Clear Then
                            Form1.UpdateStatusLine("Set Meridian Offset successful", Color.Black)
                            Status = "Successful."
                        Else
                            Form1.UpdateStatusLine("Clear Meridian Offset successful", Color.Black)
                            Status = "Clear successful."
                        End If
                    End If

                Catch exception_err As Exception
                    Dim err As String
                    If Form1.ErrorMsgBox Then
                        err = exception_err.Message + vbNewLine + "Meridian Offset = " + SetMer
                        MsgBox(err, MsgBoxStyle.OkOnly, "Set Meridian Offset Error")
                    End If
                    Form1.UpdateStatusLine("Set Meridian Offset failed", Color.DarkRed)
                End Try
            End If
            ' Dropping the first four characters removes the ":SM " prefix, so ":SM -01:05:00.3#"
            ' becomes "-01:05:00.3#". This runs whether or not the mount confirmed the command.
            Form1.MeridianOffset = Mid(SetMer, 5, 20)
            ToolStripStatusLabel.Text = Status
        Else
            Form1.UpdateStatusLine("Not connected", Color.DarkRed)
        End If
    End Sub

    Private Sub ToolStripStatusLabel_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolStripStatusLabel.MouseUp
        ' A right click empties the status label; other buttons leave it unchanged.
        If e.Button = MouseButtons.Right Then
            ToolStripStatusLabel.Text = ""
        End If
    End Sub
End Class
