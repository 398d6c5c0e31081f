Imports ERezept2

''' <summary>
''' J9 error-check settings and the checks run on display, J30 error list, J33 outside checking
''' results.
''' </summary>
Public Class ErrorCheckTests

    <Fact>
    Public Sub SetupDialogShowsTheSettingsAndOkStoresThem()
        ModuleMain.CheckFlag = 0
        ModuleMain.CheckSyobyo4 = 2
        ModuleMain.CheckSyobyo6Month = 3
        ModuleMain.CheckSyobyo6Str = "感冒"
        ModuleMain.CheckSyobyo9Nyuin = 20
        Using dlg As New Form_ErrorCheckSetup
            CallPrivate(dlg, "Form_ErrorCheckSetup_Load", dlg, EventArgs.Empty)
            Assert.True(dlg.chkSyobyo4.Checked)
            Assert.True(dlg.rdiSyobyo4Utagai.Checked)
            Assert.Equal(3D, dlg.nudSyobyo6Month.Value)
            Assert.Equal("感冒", dlg.txtSyobyo6Str.Text)
            Assert.Equal(20D, dlg.nudSyobyo9Nyuin.Value)

            dlg.rdiSyobyo4Kanzen.Checked = True
            dlg.chkTatekei.Checked = True
            dlg.nudSyobyo9Nyuin.Value = 12
            dlg.chkSyobyo9SOFlag.Checked = False
            CallPrivate(dlg, "btnOK_Click", dlg.btnOK, EventArgs.Empty)
        End Using
        Assert.Equal(1, ModuleMain.CheckFlag)
        Assert.Equal(1, ModuleMain.CheckSyobyo4)
        Assert.Equal(1, ModuleMain.CheckTatekei)
        Assert.Equal(12, ModuleMain.CheckSyobyo9Nyuin)
        Assert.Equal("0", ModuleMain.CheckSyobyo9SOFlag)
    End Sub

    <Fact>
    Public Sub SetupDialogCancelLeavesTheSettings()
        ModuleMain.CheckFlag = 0
        ModuleMain.CheckSyobyo4 = 0
        Using dlg As New Form_ErrorCheckSetup
            CallPrivate(dlg, "Form_ErrorCheckSetup_Load", dlg, EventArgs.Empty)
            dlg.chkSyobyo4.Checked = True
            CallPrivate(dlg, "btnCancel_Click", dlg.btnCancel, EventArgs.Empty)
        End Using
        Assert.Equal(0, ModuleMain.CheckFlag)
        Assert.Equal(0, ModuleMain.CheckSyobyo4)
    End Sub

End Class
