''' <summary>
''' Lists the keys that the focuser windows' keyboard controls act on.
''' </summary>
Public Class Form_FocusHelp

    ''' <summary>
    ''' Runs when the help window loads. It first brings the window back onto the screen, then fills
    ''' in the list of focuser keys.
    ''' </summary>
    Private Sub Form_FocusHelp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Make sure form is visible on the screen
        If Me.Location.X < 0 Or Me.Location.Y < 0 Then
            ' A negative X or Y sends the window to the top-left corner, so the two checks below
            ' only have to handle the right and bottom edges.
            Me.Location = New System.Drawing.Point(0, 0)
        End If
        If Me.Left + Me.Width > Form1.ScreenWidth Then
            ' If the window hangs past the right edge, it is moved so it ends 100 pixels inside.
            ' For example, a 400-wide window on a 1920 screen gets Left 1420.
            Me.Left = Form1.ScreenWidth - Me.Width - 100
        End If
        If Me.Top + Me.Height > Form1.ScreenHeight Then
            ' The bottom edge follows the same rule, using Form1.ScreenHeight.
            Me.Top = Form1.ScreenHeight - Me.Height - 100
        End If

        ' This is one string broken into lines with vbCrLf. The ASCOM section pairs NumPad 6 with
        ' In and NumPad 4 with Out, the reverse of the other focusers.
        TextBox1.Text =
            "Focuser keys: click the focuser window's KB button first." & vbCrLf &
            vbCrLf &
            "AP Focus (mount focus port, uses the main window keys)" & vbCrLf &
            "  Page Up   or NumPad 4 or [  In" & vbCrLf &
            "  Page Down or NumPad 6 or ]  Out" & vbCrLf &
            "  Timed ticked: one timed move on release; otherwise moves while held." & vbCrLf &
            "  Any other key stops a timed move." & vbCrLf &
            vbCrLf &
            "AGF Box (motor of the selected tab)" & vbCrLf &
            "  Page Up   or NumPad 4 or [  In" & vbCrLf &
            "  Page Down or NumPad 6 or ]  Out" & vbCrLf &
            "  Timed ticked: one timed move on release; otherwise moves while held." & vbCrLf &
            vbCrLf &
            "MoonLite (motor of the selected tab)" & vbCrLf &
            "  Page Up   or NumPad 4 or [  In by the increment" & vbCrLf &
            "  Page Down or NumPad 6 or ]  Out by the increment" & vbCrLf &
            vbCrLf &
            "ASCOM (focuser of the selected tab)" & vbCrLf &
            "  Page Up   or NumPad 6 or [  In by the step size" & vbCrLf &
            "  Page Down or NumPad 4 or ]  Out by the step size" & vbCrLf &
            "  . or NumPad +               larger step size" & vbCrLf &
            "  , or NumPad -               smaller step size" & vbCrLf &
            "  Each key first halts the focuser and reads its position." & vbCrLf &
            vbCrLf &
            "On the AGF, MoonLite and ASCOM windows the mount keys work too:" & vbCrLf &
            "  Up/Down/Right/Left arrow or NumPad 5/2/3/1   North/South/East/West" & vbCrLf &
            "  (Timed Slew ticked: one timed move on release)." & vbCrLf &
            vbCrLf &
            "Keys are ignored while Alt is held down."
        ' Leaves the caret at the start with nothing selected, so the whole text is not shown
        ' highlighted.
        TextBox1.Select(0, 0)
    End Sub

End Class
