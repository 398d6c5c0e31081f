Option Strict Off
Option Explicit On

''' <summary>
''' The start-up splash that the application framework shows while Form_Main loads.
''' </summary>
Public NotInheritable Class Splash_Screen

    Private Sub Splash_Screen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblProcName.Text = ProcName
        lblProcVer.Text = "Version " & ProcVer
    End Sub

End Class
