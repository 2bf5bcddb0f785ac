' Stand-in for the Windows shell (ProgId "Shell.Application"): Open writes the path it was given to
' standard output.
Imports System.Runtime.InteropServices

<ProgId("Shell.Application")>
Public Class ShellApplication
    Public Sub Open(ByVal vDir As Object)
        Console.WriteLine(vDir)
    End Sub
End Class
