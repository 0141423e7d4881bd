' Stand-in for SAPI's SpVoice (Windows' English speech engine), compiled into talking only
' when not building on Windows. CreateObject("SAPI.SpVoice") finds it by its ProgId under Mono.
' It says on stderr what it was asked to speak; no sound is made.
<System.Runtime.InteropServices.ProgId("SAPI.SpVoice")>
Public Class SpVoice
    Public Property Rate As Integer

    Public Sub Speak(ByVal text As String)
        Console.Error.WriteLine("SAPI: rate=" & Rate & " text=" & text)
    End Sub
End Class
