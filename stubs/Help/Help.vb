' Stand-in for System.Windows.Forms.Help: Mono's ShowHelp with a navigator or keyword does nothing.
' Compiled into the program, it holds the overloads the program calls (the plain one too, as this
' type hides Mono's) and starts the help viewer named by MONO_HELP_VIEWER with the help file, as
' Mono does for the plain one. A viewer started with a file opens at its page, not at a keyword.

Namespace Global.System.Windows.Forms

    Public Class Help

        Public Shared Sub ShowHelp(ByVal parent As Control, ByVal url As String)
            ' The program builds its paths with "\" as the folder separator.
            Process.Start(If(Environment.GetEnvironmentVariable("MONO_HELP_VIEWER"), "xchm"), """" & url.Replace("\"c, "/"c) & """")
        End Sub

        Public Shared Sub ShowHelp(ByVal parent As Control, ByVal url As String, ByVal navigator As HelpNavigator, ByVal parameter As Object)
            ShowHelp(parent, url)
        End Sub

    End Class

End Namespace
