' Stand-in for System.Diagnostics.Process.Start(document), the one member Form1 calls: Debian's
' Mono 6.8 never runs the desktop's opener for a document that is not executable and throws
' Win32Exception "Access denied". Start hands the file to xdg-open itself. The program's paths use
' Windows separators, which MONO_IOMAP maps only for Mono's own file calls, so they become "/" here.
Public Class Process
    Public Shared Function Start(ByVal fileName As String) As System.Diagnostics.Process
        Return System.Diagnostics.Process.Start("xdg-open", """" & fileName.Replace("\", "/") & """")
    End Function
End Class
