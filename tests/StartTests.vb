Imports ERezept2

''' <summary>
''' Start and exit, on the default instance that My.Application shows as its main form.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub FirstStartLoadsWithDefaultsAndExitWritesSetupUser()
        Dim main As Form_Main = MainForm()
        Dim ini As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SetupUser.ini")

        ' A first start: no SetupUser.ini, so the load takes SetupInit's defaults.
        If File.Exists(ini) Then File.Delete(ini)
        ModuleMain.MasterUseType = 0
        main.rdiTChangeSyobyo.Checked = True
        CallPrivate(main, "Form1_Load", main, EventArgs.Empty)

        Assert.Equal(1, ModuleMain.MasterUseType)
        Assert.True(main.rdiTChangeTensu.Checked)
        Assert.StartsWith(ModuleMain.ProcName & " Ver." & ModuleMain.ProcVer, main.Text)
        Assert.Equal("040080x099x0xx", ModuleMain.MstDPCDataA(0, 3))

        ' The exit, once confirmed, writes SetupUser.ini.
        CallPrivate(main, "WriteIniFile")
        Assert.True(File.Exists(ini))
        Assert.Contains("Version = " & ModuleMain.ProcVer, File.ReadAllText(ini))
    End Sub

End Class
