' Stand-in for System.Speech.Synthesis (Mono has no System.Speech): a SpeechSynthesizer that
' writes what it would say to the console instead of speaking it.
Namespace System.Speech.Synthesis

    Public Class SpeechSynthesizer
        Implements IDisposable

        ''' <summary>Speaking rate, -10 to 10.</summary>
        Public Property Rate As Integer

        Public Sub Speak(textToSpeak As String)
            Console.WriteLine("[speech rate " & Rate & "] " & textToSpeak)
        End Sub

        Public Sub SpeakAsync(textToSpeak As String)
            Speak(textToSpeak)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
