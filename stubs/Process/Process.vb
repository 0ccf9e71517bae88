' Stand-in for System.Diagnostics.Process.Start(file or URL): Mono here does not hand a document
' or an address to the desktop's opener (it only starts executables), so this hands the name to
' xdg-open, the opener of Linux desktops. It compiles into the exe, where it wins over Mono's
' Process class for the program's own calls.

Namespace Global.System.Diagnostics

    Friend Class Process
        Public Shared Sub Start(ByVal fileName As String)
            Dim Opener As New ProcessStartInfo("xdg-open", """" & fileName & """") With {.UseShellExecute = False}
            GetType(ProcessStartInfo).Assembly.GetType("System.Diagnostics.Process").GetMethod("Start", {GetType(ProcessStartInfo)}).Invoke(Nothing, {Opener})
        End Sub
    End Class
End Namespace
