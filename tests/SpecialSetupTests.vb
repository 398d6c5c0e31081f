Imports ERezept2

''' <summary>
''' Special setup (Form_SpecialSetup) and the admin gate of Form1_Load (Admin.key, user id).
''' </summary>
Public Class SpecialSetupTests

    Private Shared ReadOnly Dir As String = AppDomain.CurrentDomain.BaseDirectory

    <Fact>
    Public Sub IdPlaceDigitsFollowTheirControlsAndAreSavedToSetupIni()
        Dim main As Form_Main = MainForm()
        ModuleMain.ProcPath = Dir.TrimEnd("/"c, "\"c) & "\"
        ModuleMain.NetworkFolder = ""
        ModuleMain.SpecialKaCnt = 0
        ModuleMain.SpecialIDPlace = 0 : ModuleMain.SpecialIDPlaceSt = 1 : ModuleMain.SpecialIDPlaceEd = 1
        ModuleMain.SpecialTenkenUseEditID = 0 : ModuleMain.SpecialTenkenSystem = 0
        ModuleMain.SpecialTenkenNenGetu = "" : ModuleMain.SpecialTenkenFilePath = ""
        ModuleMain.SetupFlag = False
        Using special As New Form_SpecialSetup()
            special.Show()
            special.chkIDPlace.Checked = True
            Assert.True(special.nudIDPlaceSt.Enabled)
            ' The end digit follows a start moved past it, and the start an end moved below it.
            special.nudIDPlaceSt.Value = 5
            Assert.Equal(5D, special.nudIDPlaceEd.Value)
            special.nudIDPlaceEd.Value = 3
            Assert.Equal(3D, special.nudIDPlaceSt.Value)
            special.chkIDPlace.Checked = False
            Assert.False(special.nudIDPlaceSt.Enabled)
            special.chkIDPlace.Checked = True
            CallPrivate(special, "btnClose_Click", special, EventArgs.Empty)
        End Using
        Assert.True(ModuleMain.SetupFlag)
        Assert.Equal(1, ModuleMain.SpecialIDPlace)
        ' What the menu does after the dialog when SetupFlag is set.
        Dim ini As String = Path.Combine(Dir, "Setup.ini")
        Dim kept As String = If(File.Exists(ini), File.ReadAllText(ini), Nothing)
        Try
            CallPrivate(main, "WriteSetup")
            Assert.Contains("SpecialIDPlaceSt = 3", File.ReadAllText(ini))
        Finally
            Restore(ini, kept)
            ' Chart numbers of the other tests are read whole.
            ModuleMain.SpecialIDPlace = 0
        End Try
    End Sub

    ''' <summary>Puts back a settings file as it was before the test (Nothing: there was none).</summary>
    Private Shared Sub Restore(ByVal file As String, ByVal kept As String)
        If kept Is Nothing Then
            IO.File.Delete(file)
        Else
            IO.File.WriteAllText(file, kept)
        End If
    End Sub

    <Fact>
    Public Sub AdminGateKeepsGeneralModeWithoutTheKeyFileOrTheUser()
        Dim main As Form_Main = MainForm()
        ModuleMain.ProcPath = Dir.TrimEnd("/"c, "\"c) & "\"
        Dim userIni As String = Path.Combine(Dir, "SetupUser.ini")
        Dim ini As String = Path.Combine(Dir, "Setup.ini")
        Dim key As String = Path.Combine(Dir, "Admin.key")
        Dim wasAdmin As Boolean = main.mnuToolUserAdmin.Checked
        Dim keptUser As String = If(File.Exists(userIni), File.ReadAllText(userIni), Nothing)
        Dim kept As String = If(File.Exists(ini), File.ReadAllText(ini), Nothing)
        ModuleMain.NetworkFolder = ""
        File.WriteAllText(userIni, "AuthorityAdmin = 1" & vbCrLf)
        Try
            ' Admin mode by key: without Admin.key the start falls back to general use.
            File.WriteAllText(ini, "SpecialAdminMode = 1" & vbCrLf & "SpecialUserID = 0" & vbCrLf)
            If File.Exists(key) Then File.Delete(key)
            CallPrivate(main, "Form1_Load", main, EventArgs.Empty)
            Assert.True(main.mnuToolUserGeneral.Checked)
            Assert.False(main.mnuToolSpecialSetup.Available)
            ' The key this test sets up for itself lets the admin setting stand.
            File.WriteAllText(key, "")
            CallPrivate(main, "Form1_Load", main, EventArgs.Empty)
            Assert.True(main.mnuToolUserAdmin.Checked)
            Assert.True(main.mnuToolSpecialSetup.Available)
            File.Delete(key)
            ' Admin mode by user id: another login name falls back to general use.
            File.WriteAllText(ini, "SpecialAdminMode = 0" & vbCrLf & "SpecialUserID = 1" & vbCrLf & "SpecialUserIDName = not-" & Environment.UserName & vbCrLf)
            CallPrivate(main, "Form1_Load", main, EventArgs.Empty)
            Assert.True(main.mnuToolUserGeneral.Checked)
            Assert.False(main.mnuToolSpecialSetup.Available)
        Finally
            If File.Exists(key) Then File.Delete(key)
            Restore(userIni, keptUser)
            Restore(ini, kept)
            ModuleMain.SpecialAdminMode = 0
            ModuleMain.SpecialUserID = 0
            main.mnuToolUserAdmin.Checked = wasAdmin
            main.mnuToolUserGeneral.Checked = Not wasAdmin
        End Try
    End Sub

End Class
