' Shows a fixed version label and a build date taken from the executable file's last write time.
Imports System.IO

Public Class AboutBox

    Private Sub AboutBox_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim strVer As String
        Dim thisVersion As String = "v1.0"
        strVer = File.GetLastWriteTime(Application.ExecutablePath).ToString("MMMM dd, yyyy HH:mm:ss")

        lblVersion.Text = thisVersion
        lblBuildDate.Text = "Build: " & strVer
    End Sub
End Class
