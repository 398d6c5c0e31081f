Imports ERezept2

''' <summary>
''' Claim-file setup (Form_RezeptSetup) and open from the list (Form_RezeptSelect), on the
''' stubs' claim files in rezept/ beside the test output.
''' </summary>
Public Class RezeptFileTests

    ''' <summary>
    ''' The trailing separator is trimmed and "/" added back, so "Dir &amp; "rezept/..."" forms one
    ''' path whether or not BaseDirectory ends in a separator.
    ''' </summary>
    Private Shared ReadOnly Dir As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c) & "/"

    ''' <summary>One checked month, 2026/06 (key 50806): 社保 shaho.uke, 国保 kokuho.uke and its DPC file; nothing billed.</summary>
    Private Shared Sub OneCheckMonth()
        ' ReDim without Preserve empties the tables. The globals live once per process, so rows
        ' left by an earlier test are gone. Each table gets two rows: claim rows have 22 columns
        ' and DPC rows 12, and row 1 stays unset.
        ReDim ModuleMain.TenkenRezeptS(1, 21) : ReDim ModuleMain.TenkenRezeptK(1, 21)
        ReDim ModuleMain.TenkenRezeptDS(1, 11) : ReDim ModuleMain.TenkenRezeptDK(1, 11)
        ReDim ModuleMain.SeikyuRezeptS(1, 21) : ReDim ModuleMain.SeikyuRezeptK(1, 21)
        ReDim ModuleMain.SeikyuRezeptDS(1, 11) : ReDim ModuleMain.SeikyuRezeptDK(1, 11)
        ' Column 0 holds the month key and column 1 the stored file name.
        ModuleMain.TenkenRezeptS(0, 0) = "50806" : ModuleMain.TenkenRezeptS(0, 1) = "shaho.uke"
        ModuleMain.TenkenRezeptK(0, 0) = "50806" : ModuleMain.TenkenRezeptK(0, 1) = "kokuho.uke"
        ' The 社保 DPC row has a key but no file name, so that month has no 社保 coding file; the drop
        ' test expects its list row to show an empty path.
        ModuleMain.TenkenRezeptDS(0, 0) = "50806"
        ModuleMain.TenkenRezeptDK(0, 0) = "50806" : ModuleMain.TenkenRezeptDK(0, 1) = "kokuho.dpc"
        ' Points the check store at the stub files, so the names in column 1 resolve to real
        ' files.
        ModuleMain.TenkenRezeptFolder = Dir & "rezept/"
        ' No cross-month period. The read test expects JyuranFlag False under this setting.
        ModuleMain.JyuranKikan = 0
    End Sub

    <Fact>
    Public Sub FileCheckTellsInsurerAndKindFromTheHeader()
        ' FileCheck gives "1" for a 社保 claim file, "2" for a 国保 one and "4" for a DPC coding file.
        Assert.Equal("1", ModuleTools.FileCheck(Dir & "rezept/shaho.uke"))
        Assert.Equal("2", ModuleTools.FileCheck(Dir & "rezept/kokuho.uke"))
        Assert.Equal("4", ModuleTools.FileCheck(Dir & "rezept/kokuho.dpc"))
        ' Not a claim file: another ending, or a claim ending without the IR header.
        Assert.Equal("", ModuleTools.FileCheck(Dir & "DPC2026A.csv"))
        ' This file has a claim ending, but its first record is RE, not IR.
        Dim noHeader As String = Path.Combine(Path.GetTempPath(), "ERezept2NoHeader.uke")
        File.WriteAllText(noHeader, "RE,1,1112,202606" & vbCrLf)
        Try
            Assert.Equal("", ModuleTools.FileCheck(noHeader))
        Finally
            File.Delete(noHeader)
        End Try
    End Sub

    <Fact>
    Public Sub DroppedFilesAreSortedByInsurerAndKind()
        MainForm()
        OneCheckMonth()
        Using setup As New Form_RezeptSetup()
            setup.Show()
            ' The files are dropped in reverse order, so the assertions show the drop sorts them
            ' into lists by insurer and kind, not by drop order.
            Dim files() As String = {Dir & "rezept/kokuho.dpc", Dir & "rezept/kokuho.uke", Dir & "rezept/shaho.uke"}
            Dim drop As New DragEventArgs(New DataObject(DataFormats.FileDrop, files), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
            ' The DragDrop handler is Private, so reflection calls it with the args Explorer would
            ' give.
            CallPrivate(setup, "Form_RezeptSetup_DragDrop", setup, drop)
            ' SubItems(1) of each list's first row carries the file path.
            Assert.EndsWith("shaho.uke", setup.lsvSyahoList.Items(0).SubItems(1).Text)
            Assert.EndsWith("kokuho.uke", setup.lsvKokuhoList.Items(0).SubItems(1).Text)
            Assert.EndsWith("kokuho.dpc", setup.lsvKokuhoDPCList.Items(0).SubItems(1).Text)
            Assert.Equal("", setup.lsvSyahoDPCList.Items(0).SubItems(1).Text)
        End Using
    End Sub

    ''' <summary>Registers the dropped claim file for 2026/05, check (点検用) or billed (請求済), in a newly opened setup form.</summary>
    Private Shared Sub RegisterMay(ByVal file As String, ByVal billed As Boolean)
        Using setup As New Form_RezeptSetup()
            setup.Show()
            setup.rdiRegistSyubetuSeikyu.Checked = billed
            setup.rdiRegistSyubetuTenken.Checked = Not billed
            Dim drop As New DragEventArgs(New DataObject(DataFormats.FileDrop, {Dir & "rezept/" & file}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
            CallPrivate(setup, "Form_RezeptSetup_DragDrop", setup, drop)
            ' The year and month are set after the drop.
            setup.nudYear.Value = 2026
            setup.nudMonth.Value = 5
            ' Answering gives Yes to the single confirmation box. A second box, or none at all,
            ' fails the test.
            Answering(AddressOf setup.btnRezeptFileRegist.PerformClick, MsgBoxResult.Yes)
            setup.btnClose.PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub BilledFileRegistersInAFormOpenedAfterACheckFile()
        MainForm()
        OneCheckMonth()
        Dim store As String = Path.Combine(Path.GetTempPath(), "ERezept2Store")
        ' Removes files left by an earlier run, so the billed name is checked against an empty
        ' store.
        If Directory.Exists(store) Then Directory.Delete(store, True)
        Directory.CreateDirectory(store & "/check")
        Directory.CreateDirectory(store & "/billed")
        ModuleMain.TenkenRezeptFolder = store & "/check\"
        ModuleMain.SeikyuRezeptFolder = store & "/billed\"

        ' The check file is registered first, each in its own form, so the billed one goes through
        ' a form opened after a check registration.
        RegisterMay("shaho.uke", False)
        RegisterMay("errorcheck.uke", True)

        ' The billed table's row 0 gets key 50805 for 2026/05 and a generated file name. The
        ' stored copy has the same text as the dropped file.
        Assert.Equal("50805", ModuleMain.SeikyuRezeptS(0, 0))
        Assert.Equal("202605_S_S01.uke", ModuleMain.SeikyuRezeptS(0, 1))
        Assert.Equal(File.ReadAllText(Dir & "rezept/errorcheck.uke"), File.ReadAllText(store & "/billed/202605_S_S01.uke"))
    End Sub

    <Fact>
    Public Sub ListSwitchesShowTheChosenStoreInsurerAndKind()
        MainForm()
        OneCheckMonth()
        Using setup As New Form_RezeptSetup()
            setup.Show()
            ' The list opens on the check store's 社保 files, then follows each radio button. The
            ' billed store shows no rows because every Seikyu table is empty here.
            Assert.Equal("shaho.uke", setup.lsvRezeptList.Items(0).SubItems(1).Text)
            setup.rdiRezeptListKokuho.PerformClick()
            Assert.Equal("kokuho.uke", setup.lsvRezeptList.Items(0).SubItems(1).Text)
            setup.rdiCoding.PerformClick()
            Assert.Equal("kokuho.dpc", setup.lsvRezeptList.Items(0).SubItems(1).Text)
            setup.rdiRezeptListSeikyu.PerformClick()
            Assert.Equal(0, setup.lsvRezeptList.Items.Count)
        End Using
    End Sub

    ''' <summary>Opens the list's first checked month with 読み込み, as a user does; gives the paths to be read.</summary>
    Private Shared Function ReadFirstCheckMonth() As String()
        Using list As New Form_RezeptSelect()
            list.Show()
            ' Selecting the row before clicking 読み込み mirrors the user; the button reads the
            ' selected month.
            list.lsvTenkenList.Items(0).Selected = True
            list.btnTenkenRead.PerformClick()
        End Using
        ' ReadRezeptPath can hold empty slots, so only the filled paths are kept, in their order.
        Return Array.FindAll(ModuleMain.ReadRezeptPath, Function(p) p <> "")
    End Function

    <Fact>
    Public Sub CheckMonthFromTheListReadsItsClaimAndCodingFiles()
        MainForm()
        OneCheckMonth()
        ' The flag is cleared first, so the assertion proves the read set it.
        ModuleMain.ReadRezeptFlag = False
        Dim read() As String = ReadFirstCheckMonth()
        Assert.True(ModuleMain.ReadRezeptFlag)
        Dim folder As String = ModuleMain.TenkenRezeptFolder
        ' The order is 社保, 国保, then DPC. The 社保 DPC slot has no file and adds nothing.
        Assert.Equal({folder & "shaho.uke", folder & "kokuho.uke", folder & "kokuho.dpc"}, read)
        Assert.False(ModuleMain.JyuranFlag)
    End Sub

    <Fact>
    Public Sub CrossMonthPeriodAddsOnlyTheBilledMonthsWithinIt()
        MainForm()
        OneCheckMonth()
        ReDim ModuleMain.SeikyuRezeptS(2, 21) : ReDim ModuleMain.SeikyuRezeptK(2, 21)
        ReDim ModuleMain.SeikyuRezeptDS(2, 11) : ReDim ModuleMain.SeikyuRezeptDK(2, 11)
        ModuleMain.SeikyuRezeptS(0, 0) = "50805" : ModuleMain.SeikyuRezeptS(0, 1) = "may.uke"
        ModuleMain.SeikyuRezeptS(1, 0) = "50804" : ModuleMain.SeikyuRezeptS(1, 1) = "april.uke"
        ModuleMain.SeikyuRezeptFolder = Dir & "billed/"
        ' A period of one month back: checking 50806, the month before is 50805, so may.uke is
        ' added last and april.uke (50804) is left out.
        ModuleMain.JyuranKikan = 1
        Dim read() As String = ReadFirstCheckMonth()
        Assert.Equal(Dir & "billed/may.uke", read(read.Length - 1))
        Assert.DoesNotContain(Dir & "billed/april.uke", read)
        Assert.True(ModuleMain.JyuranFlag)
        ' Checking January, one month back is December of the year before, not November too.
        ModuleMain.TenkenRezeptS(0, 0) = "50901"
        ModuleMain.SeikyuRezeptS(0, 0) = "50812" : ModuleMain.SeikyuRezeptS(0, 1) = "december.uke"
        ModuleMain.SeikyuRezeptS(1, 0) = "50811" : ModuleMain.SeikyuRezeptS(1, 1) = "november.uke"
        read = ReadFirstCheckMonth()
        Assert.Equal(Dir & "billed/december.uke", read(read.Length - 1))
        Assert.DoesNotContain(Dir & "billed/november.uke", read)
    End Sub

End Class
