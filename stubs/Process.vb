' Stand-in for System.Diagnostics.Process.Start where Windows opens a document, folder or URL with
' its associated program: Mono's Process.Start throws for any target that is not an executable. The
' target is handed to xdg-open (Debian's xdg-utils), which is not waited for.
Imports System.IO

Public Class Process
    Public Shared Function Start(ByVal archivo As String) As Diagnostics.Process
        If File.Exists(archivo) OrElse Directory.Exists(archivo) Then archivo = Path.GetFullPath(archivo)
        ' Mono splits the arguments as a POSIX shell does, so single quotes keep the backslashes.
        Dim argumento As String = "'" & archivo.Replace("'", "'\''") & "'"
        Return Diagnostics.Process.Start(New ProcessStartInfo("xdg-open", argumento) With {.UseShellExecute = False})
    End Function

    ''' <summary>
    ''' xdg-open takes the target alone, so the arguments are not passed on.
    ''' </summary>
    Public Shared Function Start(ByVal archivo As String, ByVal argumentos As String) As Diagnostics.Process
        Return Start(archivo)
    End Function

    Public Shared Function GetProcesses() As Diagnostics.Process()
        Return Diagnostics.Process.GetProcesses()
    End Function
End Class
