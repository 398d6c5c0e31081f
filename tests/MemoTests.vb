Imports ERezept2

''' <summary>
''' J29 memos, J34 checked markers and J36 clipboard copies on the stubs' claims. The memo list, claim
''' list and State.csv menus open a file dialog or a MsgBox on every path, so they are run by hand
''' (see the README), not here.
''' </summary>
Public Class MemoTests

    <Fact>
    Public Sub MemoWithDroppedRowAndCheckMarkStaysWithItsClaim()
        Dim main As Form_Main = RezeptDispTests.OpenStubs("shaho.uke")
        ModuleMain.SpecialMemoReturn = 0

        ' Enter in the memo box types a bare LF under Mono; a dropped row ends in CRLF.
        main.txtMemo.Text = "line one" & vbLf & "line two "
        ModuleMain.DADStr = "1 11 01 SI 111000110 初診料" & vbNewLine
        CallPrivate(main, "txtMemo_DragDrop", main.txtMemo, Nothing)
        CallPrivate(main, "mnuEditTenken_Click", main, EventArgs.Empty)
        Assert.True(main.chkTenken.Checked)

        CallPrivate(main, "btnDispRezeptNext_Click", main, EventArgs.Empty)
        Assert.Equal("", main.txtMemo.Text)
        Assert.False(main.chkTenken.Checked)
        Assert.Equal("line one::line two 1 11 01 SI 111000110 初診料::", ModuleMain.RezeptInfo(0, 25))
        Assert.Equal("1", ModuleMain.RezeptInfo(0, 29))
        Assert.True(CBool(CallPrivate(main, "MemoCheck")))

        CallPrivate(main, "btnDispRezeptBack_Click", main, EventArgs.Empty)
        Assert.Equal("line one" & vbCrLf & "line two 1 11 01 SI 111000110 初診料" & vbCrLf, main.txtMemo.Text)
        Assert.True(main.chkTenken.Checked)
        Assert.True(main.mnuEditTenken.Checked)
    End Sub

    <Fact>
    Public Sub CheckMarkNeedsLoadedClaims()
        Dim main As Form_Main = MainForm()
        Dim max As Integer = ModuleMain.RezeptMax
        Try
            ModuleMain.RezeptMax = 0
            main.chkTenken.Checked = True
            CallPrivate(main, "chkTenken_Click", main, EventArgs.Empty)
            Assert.False(main.chkTenken.Checked)
            CallPrivate(main, "mnuEditTenken_Click", main, EventArgs.Empty)
            Assert.False(main.chkTenken.Checked)
        Finally
            ModuleMain.RezeptMax = max
        End Try
    End Sub

    <Fact>
    Public Sub CopiesTheSelectedRowsCodeAndTheDiseaseNameWithoutItsNumber()
        Dim main As Form_Main = RezeptDispTests.OpenStubs("shaho.uke")
        Dim row As ListViewItem = Nothing
        For Each item As ListViewItem In main.lsvTekiyo.Items
            item.Selected = False
            If row Is Nothing AndAlso item.SubItems.Count > 5 AndAlso item.SubItems(4).Text <> "" Then row = item
        Next
        row.Selected = True
        CallPrivate(main, "cmnuTekiyoCopyCode_Click", main, EventArgs.Empty)
        Assert.Equal(row.SubItems(4).Text, Clipboard.GetText())

        For Each item As ListViewItem In main.lsvSyobyo.Items
            item.Selected = False
        Next
        main.lsvSyobyo.Items(0).Selected = True
        Assert.StartsWith("(", Trim(main.lsvSyobyo.Items(0).SubItems(1).Text))
        CallPrivate(main, "cmnuSyobyoCopyContents_Click", main, EventArgs.Empty)
        Assert.Equal("急性上気道炎 (主)", Clipboard.GetText())
    End Sub

End Class
