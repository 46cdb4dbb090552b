''' <summary>
''' Lets the user send a date or time to a mount, read the mount's date or time back, or fill the
''' fields from the PC clock. Each mount command is sent through the shared GetScopePos object,
''' whose RespGood and Resp fields are reset before each call and read afterwards. The reply is
''' copied to Form1.Rsp and summarised in the status label. The Load handler keeps the window within
''' Form1's screen bounds.
''' </summary>
Public Class Form_DATE_TIME
    Private tickBegin As Long
    Private tickEnd As Long
    Private Status As String = ""
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            ' Takes the base parameters and replaces the window class style with the constant,
            ' instead of combining the constant with the existing bits.
            Dim cp As CreateParams = MyBase.CreateParams
            Const CP_NOCLOSE_BUTTON = &H208
            cp.ClassStyle = CP_NOCLOSE_BUTTON
            Return cp
        End Get
    End Property

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        ' Hiding rather than closing keeps this instance and its field values for the next time it
        ' is shown.
        Me.Hide()
    End Sub

    Private Sub ButtonSetDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetDate.Click
        Dim cmd As String

        ' Setting the date also accepts Form1.IsConnected, which the other commands do not check.
        If Not (Form1.SerialPort1.IsOpen Or Form1.SocketIsOpen Or Form1.IsConnected) Then
            ToolStripStatusLabel1.Text = "Not connected"
            Exit Sub
        End If

        ' Each field is padded to two digits, so month 3, day 7, year 24 gives ":SC03/07/24#".
        cmd = ":SC" + Format(DateMonth.Value, "00") + "/" + Format(DateDay.Value, "00") + "/" + Format(DateYear.Value, "00") + "#"

        Status = ""
        ' RespGood starts True and Resp starts empty, so whatever SendReceiveAP leaves in them
        ' describes only this command.
        GetScopePos.RespGood = True
        GetScopePos.Resp = ""
        GetScopePos.SendReceiveAP(cmd, "Set Date", True, 66)
        ' On a failed exchange, the handler leaves the status label unchanged.
        If GetScopePos.RespGood = False Then Exit Sub
        Form1.Rsp = GetScopePos.Resp

        ' A reply ending in "#" counts as success. An empty reply and any other text are reported
        ' separately.
        If Microsoft.VisualBasic.Right(GetScopePos.Resp, 1) = "#" Then Status = "Successful." Else If GetScopePos.Resp = "" Then Status = "No response" Else Status = "Invalid - " & GetScopePos.Resp
        ToolStripStatusLabel1.Text = Status

    End Sub

    Private Sub ButtonSetTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetTime.Click
        Dim cmd As String
        If Form1.SerialPort1.IsOpen Or Form1.SocketIsOpen Then
            cmd = ":SL" + Format(TimeHour.Value, "00") + ":" + Format(TimeMinute.Value, "00") + ":" + Format(TimeSecond.Value, "00") + "#"
            Status = ""
            GetScopePos.RespGood = True
            GetScopePos.Resp = ""
            GetScopePos.SendReceiveAP(cmd, "Set Time", True, 1)
            If GetScopePos.RespGood = False Then Exit Sub
            Form1.Rsp = GetScopePos.Resp

            ' Only the exact reply "1" counts as success here. Unlike the date reply, a trailing
            ' "#" does not count.
            If GetScopePos.Resp = "1" Then Status = "Successful." Else If GetScopePos.Resp = "" Then Status = "No response" Else Status = "Invalid " & GetScopePos.Resp
            ToolStripStatusLabel1.Text = Status
        Else
            ToolStripStatusLabel1.Text = "Not connected"
        End If
    End Sub

    Private Sub ButtonGetDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGetDate.Click
        If Form1.SerialPort1.IsOpen Or Form1.SocketIsOpen Then
            Try
                GetScopePos.RespGood = True
                GetScopePos.Resp = ""
                GetScopePos.SendReceiveAP(":GC#", "Date", True, 0)
                If GetScopePos.RespGood = False Then Exit Sub
                Dim Rsp As String = GetScopePos.Resp
                Form1.Rsp = Rsp
                ToolStripStatusLabel1.Text = "Date from mount " & Rsp
                If Rsp = "" Then
                    ' An empty reply gives this message instead of the date.
                    ToolStripStatusLabel1.Text = "GTOCP2 or no response"
                    Exit Sub
                End If
                ' A reply such as "03/07/24#" splits into "03", "07" and "24#", and Mid drops the
                ' trailing "#". Fewer than three parts, or a value a field rejects, ends in the
                ' Catch.
                Dim subs() As String = Split(Rsp, "/")
                DateMonth.Value = subs(0)
                DateDay.Value = subs(1)
                DateYear.Value = Mid(subs(2), 1, 2)
            Catch ex As Exception
                Form1.LogScope("Error < ", Color.Black, GetScopePos.Resp)
                ToolStripStatusLabel1.Text = "Date error from mount " + GetScopePos.Resp
            End Try
        Else
            ToolStripStatusLabel1.Text = "Not connected"
        End If
    End Sub

    Private Sub ButtonGetTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGetTime.Click
        If Form1.SerialPort1.IsOpen Or Form1.SocketIsOpen Then
            GetScopePos.RespGood = True
            GetScopePos.Resp = ""
            GetScopePos.SendReceiveAP(":GL#", "Time", True, 0)
            If GetScopePos.RespGood = False Then Exit Sub
            Dim Rsp As String = GetScopePos.Resp
            Form1.Rsp = Rsp
            ToolStripStatusLabel1.Text = "Time from mount " & Rsp
            If Rsp = "" Then
                ToolStripStatusLabel1.Text = "No response"
            Else
                ' Fixed positions of HH:MM:SS; "21:05:09#" gives 21, 5, 9. A short, non-numeric
                ' or out-of-range field is reported by the Catch.
                Try
                    TimeHour.Value = Mid(Rsp, 1, 2)
                    TimeMinute.Value = Mid(Rsp, 4, 2)
                    TimeSecond.Value = Mid(Rsp, 7, 2)
                Catch ex As Exception
                    Form1.LogScope("Error < ", Color.Black, Rsp)
                    ToolStripStatusLabel1.Text = "Time error from mount " + Rsp
                End Try
            End If
        Else
            ToolStripStatusLabel1.Text = "Not connected"
        End If
    End Sub

    Private Sub ButtonCurDateTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCurDateTime.Click
        ' The invariant culture makes the separators ":" and "/" whatever the PC's regional
        ' settings, so the splits below find three parts.
        Dim st As String = Now.ToString("HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
        Dim subS() As String = Split(st, ":")
        Dim now1 As String = Now.ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture)
        Dim subs1() As String = Split(now1, "/")

        TimeHour.Value = subS(0)
        TimeMinute.Value = subS(1)
        TimeSecond.Value = subS(2)

        DateMonth.Value = subs1(0)
        DateDay.Value = subs1(1)
        ' The "yyyy" format gives four digits, so "2024" is cut to "24" to match the two-digit
        ' year the mount commands use.
        If subs1(2).Length = 4 Then
            DateYear.Value = Mid(subs1(2), 3, 2)
        Else
            DateYear.Value = subs1(2)
        End If

        ToolStripStatusLabel1.Text = "Initialized to PC current date/time"
    End Sub

    Private Sub Form_DATE_TIME_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' A window placed at a negative coordinate is moved back to the top-left corner of the
        ' screen.
        If Location.X < 0 Or Location.Y < 0 Then Location = New Point(0, 0)
        ' A window that overruns the right edge is pulled back with a 100-pixel margin. With
        ' ScreenWidth 1920, Width 400 and Left 1700, Left becomes 1420. The bottom edge is handled
        ' the same way on the next line.
        If Me.Left + Me.Width > Form1.ScreenWidth Then Me.Left = Form1.ScreenWidth - Me.Width - 100
        If Me.Top + Me.Height > Form1.ScreenHeight Then Me.Top = Form1.ScreenHeight - Me.Height - 100
    End Sub
End Class
