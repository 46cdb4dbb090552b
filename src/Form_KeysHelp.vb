''' <summary>
''' Lists the keys that Form1's keyboard control (KeyControl_KeyDown/KeyUp) acts on.
''' </summary>
Public Class Form_KeysHelp

    ''' <summary>
    ''' Follows the same load steps as the focuser help: keep the window on screen, then fill in the
    ''' key list for the main window.
    ''' </summary>
    Private Sub Form_KeysHelp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Make sure form is visible on the screen
        If Me.Location.X < 0 Or Me.Location.Y < 0 Then
            ' If either coordinate is below zero, both are reset to 0, so the top and left edges
            ' show.
            Me.Location = New System.Drawing.Point(0, 0)
        End If
        If Me.Left + Me.Width > Form1.ScreenWidth Then
            ' If the right edge is past Form1.ScreenWidth, the window shifts left and keeps a
            ' 100-pixel margin. For example, Width 500 on a 1280 screen gives Left 680.
            Me.Left = Form1.ScreenWidth - Me.Width - 100
        End If
        If Me.Top + Me.Height > Form1.ScreenHeight Then
            ' The bottom edge is handled the same way: Height 600 on a 1024 screen gives Top 324.
            Me.Top = Form1.ScreenHeight - Me.Height - 100
        End If

        ' The text is wrapped by hand with vbCrLf into narrow lines. New entries should keep that
        ' width and the same column layout.
        TextBox1.Text =
            "Main window keys: click KB (or KB on the" & vbCrLf &
            "focus window) first; KB is coloured while" & vbCrLf &
            "the keys are in control." & vbCrLf &
            vbCrLf &
            "Mount" & vbCrLf &
            "  Up arrow    or NumPad 5   North" & vbCrLf &
            "  Down arrow  or NumPad 2   South" & vbCrLf &
            "  Right arrow or NumPad 3   East" & vbCrLf &
            "  Left arrow  or NumPad 1   West" & vbCrLf &
            "  Timed Slew ticked: one timed move when" & vbCrLf &
            "  the key is released; otherwise the mount" & vbCrLf &
            "  moves while the key is held." & vbCrLf &
            vbCrLf &
            "Focus (mount focus port)" & vbCrLf &
            "  Page Up   or NumPad 4 or [   In" & vbCrLf &
            "  Page Down or NumPad 6 or ]   Out" & vbCrLf &
            "  Timed ticked on the focus window: one" & vbCrLf &
            "  timed move on release; otherwise the" & vbCrLf &
            "  focuser moves while the key is held." & vbCrLf &
            vbCrLf &
            "Rates" & vbCrLf &
            "  7 or NumPad 7    1x" & vbCrLf &
            "  8 or NumPad 8    12x" & vbCrLf &
            "  9 or NumPad 9    64x" & vbCrLf &
            "  0 or NumPad +    variable rate (CP3)" & vbCrLf &
            vbCrLf &
            "Counters" & vbCrLf &
            "  NumPad 0         zero N/S, E/W and focus" & vbCrLf &
            vbCrLf &
            "RA/Dec positions" & vbCrLf &
            "  1 or Delete      save current RA/Dec #1" & vbCrLf &
            "  2 or NumPad /    save current RA/Dec #2" & vbCrLf &
            "  3 or NumPad *    goto #1" & vbCrLf &
            "  4 or NumPad -    goto #2" & vbCrLf &
            vbCrLf &
            "Any other key stops a timed move or timed" & vbCrLf &
            "focus. Keys are ignored while Alt is held."
        ' Clears the default selection so the text does not appear highlighted and the caret sits
        ' at the first character.
        TextBox1.Select(0, 0)
    End Sub

End Class
