' Stand-in for the DDIALLib modem dialer (the COM control DDIALLib.DDialCtl), which cannot be had.
' It dials nothing: it writes one line naming the number and the person to standard output, and
' remembers the last number it was asked to dial. Only the members the Filo program uses.

Namespace Global.DDIALLib

    Public Class DDialCtl

        ' The last number asked for by Dial, in any instance.
        Public Shared Property LastNumber As String = ""

        ' The dialler's dialing-properties dialog for a number; there is none here.
        Public Sub DialPropertiesNumber(ByVal number As String)
        End Sub

        Public Sub Dial(ByVal hwnd As Integer, ByVal number As String, ByVal who As String)
            LastNumber = number
            Console.WriteLine("Dialling " & number & " for " & who)
        End Sub

    End Class

End Namespace
