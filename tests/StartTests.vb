Imports ERezept2

''' <summary>
''' J1 start and J2 exit, on the default instance that My.Application shows as its main form.
''' </summary>
<Collection("Form_Main")>
Public Class StartTests

    <Fact>
    Public Sub FirstStartLoadsWithDefaultsAndExitWritesSetupUser()
        ' Under the test host the exe's folder is the test output, where the stubs' DPC files lie.
        ModuleMain.ProcPath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
        Dim ini As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SetupUser.ini")
        If File.Exists(ini) Then File.Delete(ini)
        ModuleMain.MasterUseType = 0

        Dim main As Form_Main = ERezept2.My.MyProject.Forms.Form_Main
        main.Show()
        Application.DoEvents()

        ' No SetupUser.ini: the first-run defaults of SetupInit and the DPC master beside the exe.
        Assert.Equal(1, ModuleMain.MasterUseType)
        Assert.True(main.rdiTChangeTensu.Checked)
        Assert.StartsWith(ModuleMain.ProcName & " Ver." & ModuleMain.ProcVer, main.Text)
        Assert.Equal("040080x099x0xx", ModuleMain.MstDPCDataA(0, 3))

        ' The exit, once confirmed, writes SetupUser.ini.
        GetType(Form_Main).GetMethod("WriteIniFile", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(main, Nothing)
        Assert.True(File.Exists(ini))
        Assert.Contains("Version = " & ModuleMain.ProcVer, File.ReadAllText(ini))
    End Sub

End Class
