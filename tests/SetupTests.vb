Imports ERezept2

''' <summary>
''' Tools > master file setup and Tools > network folder, through the forms' own routines and
''' the main form's settings readers and writers that Form_Main runs after them.
''' </summary>
Public Class SetupTests

    Private Shared ReadOnly Dir As String = AppDomain.CurrentDomain.BaseDirectory

    ''' <summary>
    ''' A GUID in the folder name keeps each call's folder apart from other runs.
    ''' </summary>
    Private Shared Function NewFolder(name As String) As String
        Dim p As String = Path.Combine(Path.GetTempPath(), name & "_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(p)
        Return p
    End Function

    <Fact>
    Public Sub DroppedMastersAreSortedRegisteredAndWrittenToSetupIni()
        ' Form_Main's WriteSetup and ReadSetup run later on this same instance.
        Dim main As Form_Main = MainForm()
        Dim store As String = NewFolder("store")
        Dim src As String = Path.Combine(Dir, "master")
        ' An S file with its rows reversed: registering sorts it by code.
        Dim reversed As String = Path.Combine(NewFolder("pick"), "s_unsorted.csv")
        Dim sRows() As String = File.ReadAllLines(Path.Combine(src, "202606_S.csv"))
        Array.Reverse(sRows)
        File.WriteAllLines(reversed, sRows)

        ' The trailing backslash is part of the folder value; the test later expects it unchanged.
        ModuleMain.MasterFolder = store & "\"
        ' Gives a fresh table of two rows and nine columns; the Master line written later fills
        ' columns 0 to 7 with the key and seven file names.
        ModuleMain.MasterFile = New String(1, 8) {}
        ModuleMain.MasterFile(0, 0) = ""
        ModuleMain.NetworkFolder = ""
        Using f As New Form_MasterSetup()
            f.Show()
            ' The drop holds two S files (the shipped one and its reversed copy), one file of each
            ' other kind, and a claim file that is no master.
            Dim drop() As String = {Path.Combine(src, "202606_S.csv"), reversed, Path.Combine(src, "202606_Y.csv"),
                Path.Combine(src, "202606_T.csv"), Path.Combine(src, "202606_C.csv"), Path.Combine(src, "202606_B.txt"),
                Path.Combine(src, "202606_Z.txt"), Path.Combine(src, "202606_K.csv"), Path.Combine(Dir, "rezept", "shaho.uke")}
            CallPrivate(f, "Form_MasterSetup_DragDrop", f, New DragEventArgs(New DataObject(DataFormats.FileDrop, drop), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
            f.nudYear.Value = 2026
            f.nudMonth.Value = 6
            ' Registers what was dropped under 2026/06.
            CallPrivate(f, "btnMasterFileRegist_Click", f, EventArgs.Empty)
            CallPrivate(f, "btnClose_Click", f, EventArgs.Empty)
        End Using
        ' A month two months later with only its S file: the form opens again after it with both.
        Using f As New Form_MasterSetup()
            f.Show()
            CallPrivate(f, "Form_MasterSetup_DragDrop", f, New DragEventArgs(New DataObject(DataFormats.FileDrop, {Path.Combine(src, "202606_S.csv")}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
            f.nudYear.Value = 2026
            f.nudMonth.Value = 8
            CallPrivate(f, "btnMasterFileRegist_Click", f, EventArgs.Empty)
            CallPrivate(f, "btnClose_Click", f, EventArgs.Empty)
        End Using
        Using f As New Form_MasterSetup()
            f.Show()
            ' Each list row's Text is the month as yyyy/MM.
            Dim months = f.lsvMasterFileList.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text)
            Assert.Contains("2026/06", months)
            Assert.Contains("2026/08", months)
        End Using

        ' A stored master is named by month and kind.
        Dim stored() As String = File.ReadAllLines(Path.Combine(store, "202606_S.csv"))
        Assert.Equal(sRows.Length, stored.Length)
        ' The first and last codes, 111000110 and 197000470, show the rows stored in ascending
        ' code order with none lost.
        Assert.StartsWith("1,S,111000110,", stored(0))
        Assert.StartsWith("1,S,197000470,", stored(stored.Length - 1))
        Assert.True(File.Exists(Path.Combine(store, "202606_K.csv")))
        ' SetupFlag tells Form_Main to write the settings after the dialog.
        Assert.True(ModuleMain.SetupFlag)
        Assert.Equal(store & "\", ModuleMain.MasterFolder)

        ' Form_Main writes Setup.ini after the dialog; reading it back gives the same month row.
        Dim ini As String = Path.Combine(Dir, "Setup.ini")
        Try
            CallPrivate(main, "WriteSetup")
            Dim text As String = File.ReadAllText(ini)
            Assert.Contains("MasterFolder = " & store & "\", text)
            Assert.Contains("MasterUseType = 1", text)
            ' After the key come the S, Y, T, C, B, Z and K files, in that order.
            Assert.Contains("Master = 50806,202606_S.csv,202606_Y.csv,202606_T.csv,202606_C.csv,202606_B.txt,202606_Z.txt,202606_K.csv", text)
            ' Emptied, so the found check can only pass if ReadSetup refills it.
            ModuleMain.MasterFile = New String(1, 8) {}
            CallPrivate(main, "ReadSetup")
            Dim found As Boolean = False
            ' Every row is searched, so the check holds wherever ReadSetup places the month;
            ' column 7 is the K file.
            For i As Integer = 0 To UBound(ModuleMain.MasterFile)
                If ModuleMain.MasterFile(i, 0) = "50806" AndAlso ModuleMain.MasterFile(i, 7) = "202606_K.csv" Then found = True
            Next
            Assert.True(found)
        Finally
            File.Delete(ini)
        End Try
    End Sub

    <Fact>
    Public Sub NetworkFolderIsSavedForTheUserAndSetupIniIsReadFromIt()
        Dim main As Form_Main = MainForm()
        Dim net As String = NewFolder("net")
        ' A Setup.ini inside the network folder, which ReadSetup is expected to take over the
        ' local one.
        File.WriteAllLines(Path.Combine(net, "Setup.ini"), {"MasterFolder = " & net & "\", "MasterUseType = 1",
            "Master = 50806,202606_S.csv,202606_Y.csv,202606_T.csv,202606_C.csv,202606_B.txt,202606_Z.txt,202606_K.csv"})
        Dim userIni As String = Path.Combine(Dir, "SetupUser.ini")
        ModuleMain.NetworkFolder = ""
        ModuleMain.SetupFlag = False
        Try
            Using f As New Form_NetworkSetup()
                f.Show()
                ' The label is set directly, standing in for the folder picker.
                f.lblNetworkFolder.Text = net & "\"
                CallPrivate(f, "btnSet_Click", f, EventArgs.Empty)
            End Using
            Assert.True(ModuleMain.SetupFlag)
            Assert.Equal(net & "\", ModuleMain.NetworkFolder)
            ' NetPathChange then reads Setup.ini there and writes SetupUser.ini beside the exe.
            CallPrivate(main, "ReadSetup")
            Assert.Equal("50806", ModuleMain.MasterFile(0, 0))
            Assert.Equal(net & "\", ModuleMain.MasterFolder)
            CallPrivate(main, "WriteSetupUser")
            Assert.Contains("NetworkFolder = " & net & "\", File.ReadAllText(userIni))
            ' Edited by hand without spaces around "=", the values are read whole.
            File.WriteAllLines(Path.Combine(net, "Setup.ini"), {"MasterFolder=" & net & "\", "MasterUseType=1",
                "Master=50806,202606_S.csv,202606_Y.csv,202606_T.csv,202606_C.csv,202606_B.txt,202606_Z.txt,202606_K.csv"})
            ' Set to 2 first, so reading back 1 proves ReadSetup took the value from the file.
            ModuleMain.MasterUseType = 2
            CallPrivate(main, "ReadSetup")
            Assert.Equal("50806", ModuleMain.MasterFile(0, 0))
            Assert.Equal(net & "\", ModuleMain.MasterFolder)
            Assert.Equal(1, ModuleMain.MasterUseType)

            Using f As New Form_NetworkSetup()
                f.Show()
                ' A reopened form shows the saved folder.
                Assert.Equal(net & "\", f.lblNetworkFolder.Text)
                CallPrivate(f, "btnNetworkFolderClear_Click", f, EventArgs.Empty)
                CallPrivate(f, "btnSet_Click", f, EventArgs.Empty)
            End Using
            Assert.Equal("", ModuleMain.NetworkFolder)
        Finally
            ' Cleared here, so later tests read the Setup.ini beside the exe.
            ModuleMain.NetworkFolder = ""
            File.Delete(userIni)
        End Try
    End Sub

End Class
