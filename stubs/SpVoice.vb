' Stand-in for the SAPI speech device, which is not on this machine: CreateObject("sapi.spvoice")
' makes this class, and each phrase it is given is written to standard output as one line.
<System.Runtime.InteropServices.ProgId("SAPI.SpVoice")>
Public Class SpVoice

    Public Sub Speak(ByVal text As String)
        Console.WriteLine("Speak: " & text)
    End Sub

End Class
