Option Strict Off
Option Explicit On

''' <summary>
''' Help > version: the program's name and version.
''' </summary>
Public NotInheritable Class AboutBox1

    Private Sub AboutBox1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblProcName.Text = ProcName
        lblProcVer.Text = "Version " & ProcVer
    End Sub

End Class
