''' <summary>
''' Shows a mount's operating status by asking Form1 to send the "MountOperatingStatus" command and
''' then splitting the reply held in Form1.GOSresp into single characters. Each character position
''' from 1 to 14 gets a pair of text boxes: one shows the raw character and one shows a readable
''' meaning picked by a Select Case table. The same refresh routine runs on load and on each button
''' click, so the form opens with fresh data. The length of the reply decides the layout: replies
''' longer than 14 characters use a wider rate table for position 8 and fill positions 12 to 14,
''' while shorter ones leave those boxes blank.
''' </summary>
Public Class Form_GOS

    ''' <summary>
    ''' These hold the last raw reply and its length, and are overwritten on every refresh.
    ''' </summary>
    Dim GOS As String, GOSlen As Integer

    Private Sub Form_GOS_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Calls the click handler directly, so opening the form runs the same query and display as
        ' pressing the button.
        ButtonRefresh_Click(ButtonRefresh, EventArgs.Empty)
    End Sub

    Private Sub ButtonRefresh_Click(sender As System.Object, e As System.EventArgs) Handles ButtonRefresh.Click

        ' AP_Command must run before GOSresp is read, because the reply is taken from that Form1
        ' field right afterwards. Swapping the two lines would display the previous reply.
        Form1.AP_Command("MountOperatingStatus")
        GOS = Form1.GOSresp
        GOSlen = GOS.Length

        ' The whole raw reply is shown, so an unexpected character can be checked against the
        ' decoded boxes below.
        LabelGOS.Text = GOS
        Dim GOS1, GOS2, GOS3, GOS4, GOS5, GOS6, GOS7, GOS8, GOS9, GOS10 As String, GOS11, GOS12, GOS13, GOS14 As String

        ' Mid counts from 1. When the reply is shorter than the position, Mid returns an empty
        ' string, which falls through to Case Else and shows "invalid" instead of raising an
        ' error.
        GOS1 = Mid(GOS, 1, 1)
        TextBoxA.Text = GOS1
        Select Case GOS1
            Case "P"
                TextBoxA2.Text = "parked"
            Case "0"
                TextBoxA2.Text = "not parked"
            Case "1"
                TextBoxA2.Text = "auto park - ON"
            Case Else
                TextBoxA2.Text = "invalid"
        End Select


        GOS2 = Mid(GOS, 2, 1)
        TextBoxB.Text = GOS2
        Select Case GOS2
            Case "0"
                TextBoxB2.Text = "Lunar Rate"
            Case "1"
                TextBoxB2.Text = "Solar Rate"
            Case "2"
                TextBoxB2.Text = "Sidereal Rate"
            Case "9"
                TextBoxB2.Text = "Tracking Stopped"
            Case "C"
                TextBoxB2.Text = "Custom Rate"
            Case Else
                TextBoxB2.Text = "invalid"
        End Select


        GOS3 = Mid(GOS, 3, 1)
        TextBoxC.Text = GOS3
        Select Case GOS3
            Case "9"
                TextBoxC2.Text = "No Motion"
            Case "C"
                TextBoxC2.Text = "Custom Rate"
            Case Else
                TextBoxC2.Text = "invalid"
        End Select

        GOS4 = Mid(GOS, 4, 1)
        TextBoxD.Text = GOS4
        Select Case GOS4
            Case "S"
                TextBoxD2.Text = "Slewing"
            Case "0"
                TextBoxD2.Text = "Not slewing"
            Case Else
                TextBoxD2.Text = "invalid"
        End Select

        GOS5 = Mid(GOS, 5, 1)
        TextBoxE.Text = GOS5
        Select Case GOS5
            Case "E"
                TextBoxE2.Text = "Moving East"
            Case "W"
                TextBoxE2.Text = "Moving West"
            Case "0"
                TextBoxE2.Text = "Not Moving"
            Case Else
                TextBoxE2.Text = "invalid"
        End Select

        GOS6 = Mid(GOS, 6, 1)
        TextBoxF.Text = GOS6
        Select Case GOS6
            Case "N"
                TextBoxF2.Text = "Moving North"
            Case "S"
                TextBoxF2.Text = "Moving South"
            Case "0"
                TextBoxF2.Text = "Not Moving"
            Case Else
                TextBoxF2.Text = "invalid"
        End Select


        GOS7 = Mid(GOS, 7, 1)
        TextBoxG.Text = GOS7
        Select Case GOS7
            Case "0"
                TextBoxG2.Text = "0.25x"
            Case "1"
                TextBoxG2.Text = "0.50x"
            Case "2"
                TextBoxG2.Text = "1.00x"
            Case Else
                TextBoxG2.Text = "invalid"
        End Select


        GOS8 = Mid(GOS, 8, 1)
        TextBoxH.Text = GOS8
        ' The meaning of character 8 depends on the reply length. In a 15-character reply, a "2"
        ' at position 8 shows "200x". In a 14-character reply the same "2" shows "600x", and codes
        ' 4 to 7 show "invalid".
        If GOS.Length > 14 Then
            Select Case GOS8
                Case "0"
                    TextBoxH2.Text = "12x"
                Case "1"
                    TextBoxH2.Text = "64x"
                Case "2"
                    TextBoxH2.Text = "200x"
                Case "3"
                    TextBoxH2.Text = "600x"
                Case "4"
                    TextBoxH2.Text = "1200x"
                Case "5"
                    TextBoxH2.Text = "0.25x"
                Case "6"
                    TextBoxH2.Text = "0.5x"
                Case "7"
                    TextBoxH2.Text = "1.0x"
                Case "C"
                    TextBoxH2.Text = "Custom Rate"
                Case Else
                    TextBoxH2.Text = "invalid"
            End Select
        Else
            Select Case GOS8
                Case "0"
                    TextBoxH2.Text = "12x"
                Case "1"
                    TextBoxH2.Text = "64x"
                Case "2"
                    TextBoxH2.Text = "600x"
                Case "3"
                    TextBoxH2.Text = "1200x"
                Case "C"
                    TextBoxH2.Text = "Custom Rate"
                Case Else
                    TextBoxH2.Text = "invalid"
            End Select
        End If


        GOS9 = Mid(GOS, 9, 1)
        TextBoxI.Text = GOS9
        Select Case GOS9
            Case "0"
                TextBoxI2.Text = "600x"
            Case "1"
                TextBoxI2.Text = "900x"
            Case "2"
                TextBoxI2.Text = "1200x"
            Case "C"
                TextBoxI2.Text = "Custom Rate"
            Case Else
                TextBoxI2.Text = "invalid"
        End Select

        GOS10 = Mid(GOS, 10, 1)
        TextBoxJ.Text = GOS10
        Select Case GOS10
            Case "O"
                TextBoxJ2.Text = "Off"
            Case "P"
                TextBoxJ2.Text = "Playback"
            Case "R"
                TextBoxJ2.Text = "Recording"
            Case "E"
                TextBoxJ2.Text = "Encoder"
            Case Else
                TextBoxJ2.Text = "invalid"
        End Select

        ' Upper-case "Z" and lower-case "z" are separate cases here. This relies on the
        ' case-sensitive binary string comparison that Visual Basic uses by default.
        GOS11 = Mid(GOS, 11, 1)
        TextBoxK.Text = GOS11
        Select Case GOS11
            Case "0"
                TextBoxK2.Text = "Normal"
            Case "1"
                TextBoxK2.Text = "Stalled"
            Case "2"
                TextBoxK2.Text = "Low Power Supply"
            Case "4"
                TextBoxK2.Text = "Servo fault / number probem"
            Case "8"
                TextBoxK2.Text = "Normal"
            Case "Z"
                TextBoxK2.Text = "Stalled"
            Case "Y"
                TextBoxK2.Text = "Low Power Supply"
            Case "X"
                TextBoxK2.Text = "Servo fault / number problem"
            Case "N"
                TextBoxK2.Text = "CCW Internal Dec Limit or AE Limit"
            Case "S"
                TextBoxK2.Text = "CW Internal Dec Limit or AE Limit"
            Case "E"
                TextBoxK2.Text = "Eest Internal RA Limit or AE Limit"
            Case "W"
                TextBoxK2.Text = "West Internal RA Limit or AE Limit"
            Case "z"
                TextBoxK2.Text = "Kill Function has been issued"
            Case Else
                TextBoxK2.Text = "invalid"
        End Select

        ' A reply of exactly 14 characters counts as short, so position 14 is not displayed even
        ' though the reply contains it.
        If GOS.Length > 14 Then
            GOS12 = Mid(GOS, 12, 1)
            TextBoxL.Text = GOS12
            Select Case GOS12
                Case "0"
                    TextBoxL2.Text = "Normal"
                Case "1"
                    TextBoxL2.Text = "Reversed"
                Case Else
                    TextBoxL2.Text = "invalid"
            End Select

            GOS13 = Mid(GOS, 13, 1)
            TextBoxM.Text = GOS13
            Select Case GOS13
                Case "0"
                    TextBoxM2.Text = "Normal"
                Case "1"
                    TextBoxM2.Text = "Reversed"
                Case Else
                    TextBoxM2.Text = "invalid"
            End Select

            GOS14 = Mid(GOS, 14, 1)
            TextBoxN.Text = GOS14
            ' Position 14 is shown only as its raw character, and its label stays the same
            ' whatever the character is.
            TextBoxN2.Text = "index"
        Else
            ' Clearing these boxes stops values from an earlier, longer reply from staying on
            ' screen after a shorter one arrives.
            TextBoxL.Text = ""
            TextBoxM.Text = ""
            TextBoxN.Text = ""
            TextBoxL2.Text = ""
            TextBoxM2.Text = ""
            TextBoxN2.Text = ""
        End If

    End Sub
End Class
