Imports ERezept2

''' <summary>
''' The self-update: the start's AppUpdate against a network folder.
''' </summary>
Public Class AppUpdateTests

    <Fact>
    Public Sub NewerUpdaterIsCopiedAndNothingElseNewerAsksNothing()
        Dim main As Form_Main = MainForm()
        ModuleMain.ProcPath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c) & "\"
        Dim net As String = Path.Combine(Path.GetTempPath(), "ERezept2Net") & "/"
        Dim local As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Update.exe")
        Dim kept() As Byte = File.ReadAllBytes(local)
        Directory.CreateDirectory(net)
        Try
            File.WriteAllText(net & "Update.exe", "newer updater")
            File.SetLastWriteTime(net & "Update.exe", Now.AddHours(1))
            ModuleMain.NetworkFolder = net
            ModuleMain.UpdateMode = False
            ' No newer ERezept2.exe or DPC master there: the updater is copied, nothing is asked.
            CallPrivate(main, "AppUpdate")
            Assert.Equal("newer updater", File.ReadAllText(local))
            Assert.False(ModuleMain.UpdateMode)
        Finally
            File.WriteAllBytes(local, kept)
            Directory.Delete(net, True)
            ModuleMain.NetworkFolder = ""
        End Try
    End Sub

End Class
