' Sends dome controller commands from two buttons through SendCommand, then shows any non-empty
' DomeResponse on the status line in black. The bias button builds a three-digit ":Bnnn#" command
' from the text box, and any exception in that handler is reported in dark red.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ASCOM.DeviceInterface
Imports System.Math
Imports ASCOM.Utilities

Partial Public Class Form_Dome
    Inherits System.Windows.Forms.Form

    Private Sub SetDomeWheelBias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetDomeWheelBias.Click  ' Set Dome Wheel Bias
        Dim i As Integer
        Dim StringToWrite As String
        Dim ErrNote As String

        Try
            ' With Option Strict Off the text converts implicitly, so non-numeric text throws and
            ' is reported by the Catch.
            i = TextBoxDomeWheelBias.Text                         ' read bias value
            ' For example, a value of 7 becomes ":B007#".
            StringToWrite = ":B" & Format(i, "000") & "#"           ' format the string to send to controller
            Call SendCommand(StringToWrite)                                     ' send string to GTO

            If DomeResponse <> "" Then UpdateStatusLine(DomeResponse, Color.Black)
        Catch ex As Exception
            ErrNote = "Bias value error '" & ex.Message & "'"
            Call UpdateStatusLine(ErrNote, Color.DarkRed)
        End Try
    End Sub

    Private Sub GetAGFExtendedStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetAGFExtendedStatus.Click
        Call SendCommand(":X#")   ' send the extended status
        If DomeResponse <> "" Then UpdateStatusLine(DomeResponse, Color.Black)

    End Sub

End Class
