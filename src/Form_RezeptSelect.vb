''' <summary>
''' Lets the user choose which stored receipt files to read. The user can open files directly or
''' pick treatment months from lists built from the shared arrays of inspection and billed receipts.
''' Each list row index equals its array row index, so the read handlers map a selected row straight
''' back to its file names. Every read path fills the shared ReadRezeptPath array, sets
''' ReadRezeptFlag to True and closes the form; the Close button sets the flag to False instead. The
''' inspection read can also append billed files from earlier months when a review period is chosen,
''' and records this in JyuranFlag and JyuranKikan.
''' </summary>
Public Class Form_RezeptSelect
    ''' <summary>
    ''' Column 0 of each array row holds a five-character code and columns 1 to 20 hold file names,
    ''' where an empty column means no file. Counts are shown as full-width digits, and the read
    ''' handlers turn them back into numbers with vbNarrow before CInt.
    ''' </summary>
    Private Sub Form_RezeptSelect_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Cleared on every load, so it only becomes True again when the inspection read actually
        ' adds billed files from earlier months.
        JyuranFlag = False

        With lsvTenkenList
            .Clear()
            .Sorting = SortOrder.None
            .Columns.Add("診療年月", 186, HorizontalAlignment.Center)                              ' レセプト取込(点検用と分離取込)
            .Columns.Add("社保登録数", 76, HorizontalAlignment.Center)
            .Columns.Add("国保登録数", 76, HorizontalAlignment.Center)
        End With

        ' Restores the review period last saved by btnTenkenRead_Click; index 0 means no earlier
        ' months are added.
        cmbJyuranKikan.SelectedIndex = JyuranKikan

        ' 点検用レセプト
        Dim top As Integer = 0
        Dim idx As Integer = 0
        Dim CntS As Integer = 0
        Dim CntK As Integer = 0
        Dim Str As String
        Dim lstItem As ListViewItem

        ' An empty code in row 0 leaves the list empty. Rows 0 through UBound minus 1 are listed
        ' in array order, so the list index and the array row stay aligned for the read handlers.
        If TenkenRezeptS(0, 0) <> "" Then
            For top = 0 To UBound(TenkenRezeptS) - 1
                CntS = 0
                CntK = 0
                ' Only file slots 1 to 20 are counted, so files held in the D arrays are not part
                ' of the shown counts.
                For idx = 1 To 20
                    If TenkenRezeptS(top, idx) <> "" Then
                        CntS = CntS + 1
                    End If
                    If TenkenRezeptK(top, idx) <> "" Then
                        CntK = CntK + 1
                    End If
                Next

                ' Character 1 of the code is passed to Nengo, characters 2 and 3 form the year and
                ' characters 4 and 5 the month; the month is converted to an integer before
                ' SpaceStr is applied.
                Str = Nengo(Mid(TenkenRezeptS(top, 0), 1, 1))
                Str = Str & StrConv(Mid(TenkenRezeptS(top, 0), 2, 2), vbWide) & "年"
                Str = Str & StrConv(SpaceStr(CInt(Mid(TenkenRezeptS(top, 0), 4, 2)), 2), vbWide) & "月診療分"
                lstItem = New ListViewItem(Str)
                lsvTenkenList.Items.Add(lstItem)
                lstItem.SubItems.Add(StrConv(CntS, vbWide))
                lstItem.SubItems.Add(StrConv(CntK, vbWide))
            Next
        End If

        ' 請求済レセプト
        With lsvSeikyuList
            .Clear()
            .Sorting = SortOrder.None
            .Columns.Add("診療年月", 186, HorizontalAlignment.Center)
            .Columns.Add("社保登録数", 76, HorizontalAlignment.Center)
            .Columns.Add("国保登録数", 76, HorizontalAlignment.Center)
        End With

        With lsvSeikyuSList
            .Clear()
            .Sorting = SortOrder.None
            .Columns.Add("診療年月", 200, HorizontalAlignment.Center)
            .Columns.Add("登録数", 98, HorizontalAlignment.Center)
        End With

        With lsvSeikyuKList
            .Clear()
            .Sorting = SortOrder.None
            .Columns.Add("診療年月", 200, HorizontalAlignment.Center)
            .Columns.Add("登録数", 98, HorizontalAlignment.Center)
        End With

        top = 0
        idx = 0
        CntS = 0
        CntK = 0

        ' All three billed lists get the same rows in the same order, and btnSeikyuSKRead_Click
        ' relies on this when it walks the social and national lists with one counter.
        If SeikyuRezeptS(0, 0) <> "" Then
            For top = 0 To UBound(SeikyuRezeptS) - 1
                CntS = 0
                CntK = 0
                For idx = 1 To 20
                    If SeikyuRezeptS(top, idx) <> "" Then
                        CntS = CntS + 1
                    End If
                    If SeikyuRezeptK(top, idx) <> "" Then
                        CntK = CntK + 1
                    End If
                Next

                Str = Nengo(Mid(SeikyuRezeptS(top, 0), 1, 1))
                Str = Str & StrConv(Mid(SeikyuRezeptS(top, 0), 2, 2), vbWide) & "年"
                Str = Str & StrConv(SpaceStr(CInt(Mid(SeikyuRezeptS(top, 0), 4, 2)), 2), vbWide) & "月診療分"
                lstItem = New ListViewItem(Str)
                lsvSeikyuList.Items.Add(lstItem)
                lstItem.SubItems.Add(StrConv(CntS, vbWide))
                lstItem.SubItems.Add(StrConv(CntK, vbWide))

                ' A new ListViewItem is needed for each list, because one item cannot belong to
                ' two ListViews.
                lstItem = New ListViewItem(Str)
                lsvSeikyuSList.Items.Add(lstItem)
                lstItem.SubItems.Add(StrConv(CntS, vbWide))

                lstItem = New ListViewItem(Str)
                lsvSeikyuKList.Items.Add(lstItem)
                lstItem.SubItems.Add(StrConv(CntK, vbWide))
            Next
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Marks that no files were chosen; each read handler sets this flag to True instead.
        ReadRezeptFlag = False                                                                      ' 03/03/05

        Me.Close()
    End Sub

    ''' <summary>
    ''' Reading order only matters when both social (社保) and national (国保) files are read, so the
    ''' order group is enabled only for the combined choice.
    ''' </summary>
    Private Sub TenkenSyubetu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdiTenkenSyubetuSK.CheckedChanged, rdiTenkenSyubetuK.CheckedChanged, rdiTenkenSyubetuS.CheckedChanged
        If rdiTenkenSyubetuSK.Checked = True Then
            grpTenkenJyun.Enabled = True
        Else
            grpTenkenJyun.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same rule for the billed tab: the order group is enabled only when both kinds are chosen.
    ''' </summary>
    Private Sub rdiSeikyuSyubetuSK_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdiSeikyuSyubetuSK.CheckedChanged, rdiSeikyuSyubetuK.CheckedChanged, rdiSeikyuSyubetuS.CheckedChanged
        If rdiSeikyuSyubetuSK.Checked = True Then
            grpSeikyuJyun.Enabled = True
        Else
            grpSeikyuJyun.Enabled = False
        End If
    End Sub

    Private Sub btnSeikyuSKRelease_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeikyuSKRelease.Click
        ' Each pass deselects the first selected item, which drops it from SelectedItems, so each
        ' loop ends once nothing is selected in that list.
        Do While lsvSeikyuSList.SelectedItems.Count >= 1
            lsvSeikyuSList.SelectedItems(0).Selected = False
        Loop

        Do While lsvSeikyuKList.SelectedItems.Count >= 1
            lsvSeikyuKList.SelectedItems(0).Selected = False
        Loop

    End Sub

    ''' <summary>
    ''' Lets the user pick one or more files directly. The full paths from the dialog become
    ''' ReadRezeptPath as they are, without the folder prefixes the other handlers add.
    ''' </summary>
    Private Sub btnRezeptOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRezeptOpen.Click
        With OpenFileDialog1
            Dim ofdRezeptPath() As String

            .InitialDirectory = OFD_RezeptFolder                                                    ' 2004/12/10
            .CheckFileExists = True
            .Title = "レセプトファイルを選択してください。"
            .Filter = "レセプトファイル (*.uke)|*.uke|すべてのファイル (*.*)|*.*"                         ' 2017/01/10
            .FilterIndex = 1
            .Multiselect = True                     ' Trueにすると、複数選択出来る。                          ' 06/02/02
            .FileName = ""

            If .ShowDialog() <> Windows.Forms.DialogResult.Cancel Then  ' キャンセルされたとき以外
                ofdRezeptPath = .FileNames
                With ofdRezeptPath
                    ' 取得したファイルパスからファイル名のみなら無視
                    If Trim(ofdRezeptPath(0)) <> "" Then
                        OFD_RezeptFolder = Mid(ofdRezeptPath(0), 1, InStrRev(ofdRezeptPath(0), "\"))    ' 2004/12/10
                    End If

                    ReDim ReadRezeptPath(UBound(ofdRezeptPath))

                    ' The FileNames array becomes ReadRezeptPath, with one entry per chosen file
                    ' and no empty entry after them.
                    ReadRezeptPath = ofdRezeptPath

                    ReadRezeptFlag = True

                    Me.Close()
                End With

            End If

        End With
    End Sub

    ''' <summary>
    ''' Gathers file names for the selected inspection months in the chosen order and for the chosen
    ''' kinds. When a review period is set, it then appends billed files from earlier months.
    ''' </summary>
    Private Sub btnTenkenRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTenkenRead.Click
        If lsvTenkenList.Items.Count = 0 Then                    ' レセプト取込(点検用と分離取込)
            MsgBox("点検用レセプトは登録されていません。", MsgBoxStyle.Exclamation, "点検用レセプト読み込み")
            Exit Sub
        Else
            If lsvTenkenList.SelectedItems.Count = 0 Then
                MsgBox("読み込む点検用レセプトが指定されていません。", MsgBoxStyle.Exclamation, "点検用レセプト読み込み")
                Exit Sub
            End If
        End If

        Dim TenkenSKCNT As Integer = 0
        Dim TenkenKCNT As Integer = 0
        Dim WritePathCNT As Integer = 0
        Dim idx As Integer
        Dim jdx As Integer
        Dim PathList() As String

        ' Counts come from the displayed columns, column 1 for social and column 2 for national,
        ' and are summed only for the kinds chosen by the radio buttons. For example, choosing
        ' only national for months with no national files ends at the message below.
        For idx = 0 To lsvTenkenList.SelectedItems.Count - 1
            If rdiTenkenSyubetuSK.Checked = True Or rdiTenkenSyubetuS.Checked = True Then
                TenkenSKCNT = TenkenSKCNT + CInt(StrConv(lsvTenkenList.SelectedItems.Item(idx).SubItems.Item(1).Text, vbNarrow))
            End If

            If rdiTenkenSyubetuSK.Checked = True Or rdiTenkenSyubetuK.Checked = True Then
                TenkenKCNT = TenkenKCNT + CInt(StrConv(lsvTenkenList.SelectedItems.Item(idx).SubItems.Item(2).Text, vbNarrow))
            End If
        Next

        If TenkenSKCNT + TenkenKCNT = 0 Then
            MsgBox("指定された診療年月又は条件では、読み込めるレセプトファイルがありませんでした。", _
                    MsgBoxStyle.Information, "点検用レセプト読み込み")
            Exit Sub
        End If

        ' Every slot is emptied so the scan further down can find the end of the inspection paths
        ' by looking for the first empty entry.
        ReDim ReadRezeptPath(TenkenSKCNT * 2 + TenkenKCNT * 2)

        For idx = 0 To TenkenSKCNT * 2 + TenkenKCNT * 2
            ReadRezeptPath(idx) = ""
        Next

        For idx = 0 To lsvTenkenList.SelectedItems.Count - 1                                            ' 2017/01/26
            ' 点検用
            If rdiTenkenReadOrderNo.Checked = True Then                                                 ' 03/02/13 No版追加
                ' 社保１、国保１・・・４と読み込む場合
                For jdx = 1 To 20
                    If TenkenRezeptS(lsvTenkenList.SelectedIndices(idx), jdx) <> "" And _
                        (rdiTenkenSyubetuSK.Checked = True Or rdiTenkenSyubetuS.Checked = True) Then      ' 2017/01/26
                        ReadRezeptPath(WritePathCNT) = TenkenRezeptFolder & TenkenRezeptS(lsvTenkenList.SelectedIndices(idx), jdx)
                        WritePathCNT = WritePathCNT + 1
                    End If

                    If TenkenRezeptK(lsvTenkenList.SelectedIndices(idx), jdx) <> "" And _
                        (rdiTenkenSyubetuSK.Checked = True Or rdiTenkenSyubetuK.Checked = True) Then      ' 2017/01/26
                        ReadRezeptPath(WritePathCNT) = TenkenRezeptFolder & TenkenRezeptK(lsvTenkenList.SelectedIndices(idx), jdx)
                        WritePathCNT = WritePathCNT + 1
                    End If
                Next

                ' 点検用（ 請求分）
                If TenkenRezeptDS(0, 0) <> "" Then
                    For jdx = 1 To 10
                        If TenkenRezeptDS(lsvTenkenList.SelectedIndices(idx), jdx) <> "" And _
                            (rdiTenkenSyubetuSK.Checked = True Or rdiTenkenSyubetuS.Checked = True) Then      ' 2017/01/26
                            ReadRezeptPath(WritePathCNT) = TenkenRezeptFolder & TenkenRezeptDS(lsvTenkenList.SelectedIndices(idx), jdx)
                            WritePathCNT = WritePathCNT + 1
                        End If

                        If TenkenRezeptDK(lsvTenkenList.SelectedIndices(idx), jdx) <> "" And _
                            (rdiTenkenSyubetuSK.Checked = True Or rdiTenkenSyubetuK.Checked = True) Then      ' 2017/01/26
                            ReadRezeptPath(WritePathCNT) = TenkenRezeptFolder & TenkenRezeptDK(lsvTenkenList.SelectedIndices(idx), jdx)
                            WritePathCNT = WritePathCNT + 1
                        End If
                    Next
                End If

            Else
                ' 社保１、社保２・・・、国保１、国保２と読み込む場合
                For jdx = 1 To 20
                    ' In this order, all social files of the month come first, then its social D
                    ' files, then all national files and then national D files, each group in slot
                    ' order.
                    If TenkenRezeptS(lsvTenkenList.SelectedIndices(idx), jdx) <> "" And _
                        (rdiTenkenSyubetuSK.Checked = True Or rdiTenkenSyubetuS.Checked = True) Then      ' 2017/01/26
                        ReadRezeptPath(WritePathCNT) = TenkenRezeptFolder & TenkenRezeptS(lsvTenkenList.SelectedIndices(idx), jdx)
                        WritePathCNT = WritePathCNT + 1
                    End If
                Next

                ' 点検用（ 請求分）
                If TenkenRezeptDS(0, 0) <> "" Then
                    For jdx = 1 To 10
                        If TenkenRezeptDS(lsvTenkenList.SelectedIndices(idx), jdx) <> "" And _
                            (rdiTenkenSyubetuSK.Checked = True Or rdiTenkenSyubetuS.Checked = True) Then      ' 2017/01/26
                            ReadRezeptPath(WritePathCNT) = TenkenRezeptFolder & TenkenRezeptDS(lsvTenkenList.SelectedIndices(idx), jdx)
                            WritePathCNT = WritePathCNT + 1
                        End If
                    Next
                End If

                For jdx = 1 To 20
                    If TenkenRezeptK(lsvTenkenList.SelectedIndices(idx), jdx) <> "" And _
                        (rdiTenkenSyubetuSK.Checked = True Or rdiTenkenSyubetuK.Checked = True) Then      ' 2017/01/26
                        ReadRezeptPath(WritePathCNT) = TenkenRezeptFolder & TenkenRezeptK(lsvTenkenList.SelectedIndices(idx), jdx)
                        WritePathCNT = WritePathCNT + 1
                    End If
                Next

                ' 点検用（ 請求分）
                If TenkenRezeptDK(0, 0) <> "" Then
                    For jdx = 1 To 10
                        If TenkenRezeptDK(lsvTenkenList.SelectedIndices(idx), jdx) <> "" And _
                            (rdiTenkenSyubetuSK.Checked = True Or rdiTenkenSyubetuK.Checked = True) Then      ' 2017/01/26
                            ReadRezeptPath(WritePathCNT) = TenkenRezeptFolder & TenkenRezeptDK(lsvTenkenList.SelectedIndices(idx), jdx)
                            WritePathCNT = WritePathCNT + 1
                        End If
                    Next
                End If
            End If
        Next

        ' 請求分
        ReDim PathList(1)                                                                           ' 2017/01/26
        ' 縦覧点検（レセコン８色が８月２色の場合に、９月では８月を自動取込させる方法）                ' 2017/01/26
        ' 自動取込を行う為2017年9月レセプトの場合、
        ' 診療年月のコードは２９０９だが、２つ目に４３１００を加える。
        ' これは４３１０（２０１７年９月請求分）とすると、８月１日以降診療分で中止と
        ' なるものが作成された場合に取り込まれ無いことがある為。
        If cmbJyuranKikan.SelectedIndex <> 0 Then
            ' The period is based only on the first selected inspection row, even when several
            ' months are selected. Year takes character 1 of that row's code, Month takes
            ' characters 2 and 3, and Month2 takes characters 4 and 5.
            Dim Year As Integer
            Dim Month As Integer
            Dim Month2 As Integer
            Dim YearPath As String
            Dim MonthPath As String
            Dim SeikyuMonth As Integer

            Year = CInt(Mid(TenkenRezeptS(lsvTenkenList.SelectedIndices(0), 0), 1, 1))   ' 診療年 5
            Month = CInt(Mid(TenkenRezeptS(lsvTenkenList.SelectedIndices(0), 0), 2, 2))
            Month2 = CInt(Mid(TenkenRezeptS(lsvTenkenList.SelectedIndices(0), 0), 4, 2)) ' 診療月 1~12

            ' The combo index is used directly as the number of months to look back, so index 3
            ' means three months.
            SeikyuMonth = cmbJyuranKikan.SelectedIndex                                  ' 縦覧点検月数 1~6

            ' 元号年,年月の設定： YearPath MonthPath
            If Month2 = 1 Then
                ' YearPath is the upper end of the range, the month before the selected one. A
                ' month of 1 rolls back to month 12 of the year before, so characters 5, 03, 01
                ' give 50212.
                YearPath = CStr(Year) & ZeroStr(Month - 1, 2) & "12"
            Else
                ' For this one code the upper end is the fixed value 43104 rather than the
                ' computed 50104.
                If Year = 5 And Month = 1 And Month2 = 5 Then
                    YearPath = "43104"
                Else
                    ' For example, characters 5, 02, 03 give 50202.
                    YearPath = CStr(Year) & ZeroStr(Month, 2) & ZeroStr(Month2 - 1, 2)
                End If
            End If

            ' MonthPath is the lower end of the range, SeikyuMonth months before the selected
            ' month. With characters 5, 02, 03 and three months, 3 minus 3 is 0, so the else
            ' branch gives month 12 of year 01 and MonthPath 50112; the range is then 50112 to
            ' 50202.
            If Month2 - SeikyuMonth >= 1 Then
                Month2 = Month2 - SeikyuMonth
                MonthPath = CStr(Year) & ZeroStr(Month, 2) & ZeroStr(Month2, 2)
            Else
                Month2 = Month2 + 12 - SeikyuMonth
                Month = Month - 1
                MonthPath = CStr(Year) & ZeroStr(Month, 2) & ZeroStr(Month2, 2)
            End If

            ' Codes are compared as integers below, so a Year 5 start month before 1/05 (the first
            ' Year 5 month) is moved under prefix 4, with the year part raised by 30. Example: Year
            ' 5, Month 1, Month2 2 and three months give 50011 above, which becomes 43011 here and
            ' so sorts below any 5xxxx end.
            If Year = 5 And (Month * 100 + Month2) < 105 Then
                MonthPath = "4" & ZeroStr(Month + 30, 2) & ZeroStr(Month2, 2)
            End If

            ' Every entry starts empty, so the copy loop further down stops at the first unfilled
            ' slot.
            ReDim PathList(SeikyuMonth * 40)

            For idx = 0 To SeikyuMonth * 40
                PathList(idx) = ""
            Next

            ' The counter is reused for PathList; the end of the inspection paths is found later
            ' by scanning instead.
            WritePathCNT = 0

            ' Every billed row is checked, including the last one. Its code is compared as an
            ' integer against both ends, and both ends are inclusive. The kind radio buttons do
            ' not apply here, so social and national files are both taken.
            For idx = 0 To UBound(SeikyuRezeptS)
                If CInt(SeikyuRezeptS(idx, 0)) <= CInt(YearPath) _
                    And CInt(SeikyuRezeptS(idx, 0)) >= CInt(MonthPath) Then
                    For jdx = 1 To 20
                        ' Within a matching row the order is social, social D, national, then
                        ' national D.
                        If SeikyuRezeptS(idx, jdx) <> "" Then
                            PathList(WritePathCNT) = SeikyuRezeptFolder & SeikyuRezeptS(idx, jdx)
                            WritePathCNT = WritePathCNT + 1
                        End If
                    Next

                    ' 請求分（ 点検用）
                    If SeikyuRezeptDS(0, 0) <> "" Then
                        For jdx = 1 To 10
                            If SeikyuRezeptDS(idx, jdx) <> "" Then
                                PathList(WritePathCNT) = SeikyuRezeptFolder & SeikyuRezeptDS(idx, jdx)
                                WritePathCNT = WritePathCNT + 1
                            End If
                        Next
                    End If

                    For jdx = 1 To 20
                        If SeikyuRezeptK(idx, jdx) <> "" Then
                            PathList(WritePathCNT) = SeikyuRezeptFolder & SeikyuRezeptK(idx, jdx)
                            WritePathCNT = WritePathCNT + 1
                        End If
                    Next

                    ' 請求分（ 点検用）
                    If SeikyuRezeptDK(0, 0) <> "" Then
                        For jdx = 1 To 10
                            If SeikyuRezeptDK(idx, jdx) <> "" Then
                                PathList(WritePathCNT) = SeikyuRezeptFolder & SeikyuRezeptDK(idx, jdx)
                                WritePathCNT = WritePathCNT + 1
                            End If
                        Next
                    End If

                End If
            Next

            ' ReDim Preserve keeps the inspection paths and adds room for the PathList entries
            ' after them.
            ReDim Preserve ReadRezeptPath(UBound(ReadRezeptPath) + UBound(PathList))

            jdx = 0

            ' Finds the first empty slot, which follows the last inspection path because every
            ' slot was emptied before filling.
            Do While ReadRezeptPath(jdx) <> ""
                jdx = jdx + 1
            Loop

            idx = 0
            ' Copies billed paths until the first empty PathList entry, appending them right after
            ' the inspection paths.
            Do While PathList(idx) <> ""
                ReadRezeptPath(jdx) = PathList(idx)
                idx = idx + 1
                jdx = jdx + 1
            Loop

            ' Also copies the empty entry that stopped the loop, so an empty entry follows the
            ' appended paths.
            ReadRezeptPath(jdx) = PathList(idx)

            ' The flag is raised only when at least one billed file fell inside the period.
            If PathList(0) <> "" Then
                JyuranFlag = True                                                                   ' 03/02/13左式追加
            End If

            ' Saved so the next load of the form shows the same period. With index 0 this line is
            ' not reached, and the previous value is kept.
            JyuranKikan = cmbJyuranKikan.SelectedIndex
        End If

        ' Reached whether or not any billed files were appended.
        ReadRezeptFlag = True

        Me.Close()
    End Sub

    ''' <summary>
    ''' Gathers file names for the selected billed months from the combined list. It uses the same
    ''' kind filter and the same two orders as the inspection read, but has no review period.
    ''' </summary>
    Private Sub btnSeikyuRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeikyuRead.Click
        If lsvSeikyuList.Items.Count = 0 Then                                                       ' レセプト取込(点検用と分離取込)
            MsgBox("請求済レセプトは登録されていません。", MsgBoxStyle.Exclamation, "請求済レセプト読み込み")
            Exit Sub
        Else
            If lsvSeikyuList.SelectedItems.Count = 0 Then
                MsgBox("読み込む請求済レセプトが指定されていません。", MsgBoxStyle.Exclamation, "請求済レセプト読み込み")
                Exit Sub
            End If
        End If

        Dim SeikyuSKCNT As Integer = 0
        Dim SeikyuKCNT As Integer = 0
        Dim WritePathCNT As Integer = 0
        Dim idx As Integer
        Dim jdx As Integer

        ' Counts are read back from columns 1 and 2 of each selected row, so the check below stops
        ' early when the chosen kinds hold no files.
        For idx = 0 To lsvSeikyuList.SelectedItems.Count - 1
            If rdiSeikyuSyubetuSK.Checked = True Or rdiSeikyuSyubetuS.Checked = True Then
                SeikyuSKCNT = SeikyuSKCNT + CInt(StrConv(lsvSeikyuList.SelectedItems.Item(idx).SubItems.Item(1).Text, vbNarrow))
            End If

            If rdiSeikyuSyubetuSK.Checked = True Or rdiSeikyuSyubetuK.Checked = True Then
                SeikyuKCNT = SeikyuKCNT + CInt(StrConv(lsvSeikyuList.SelectedItems.Item(idx).SubItems.Item(2).Text, vbNarrow))    ' 03/02/13修正
            End If
        Next

        If SeikyuSKCNT + SeikyuKCNT = 0 Then
            MsgBox("指定された診療年月又は条件では、読み込めるレセプトファイルがありませんでした。", _
                    MsgBoxStyle.Information, "請求済レセプト読み込み")
            Exit Sub
        End If

        ' Slots that are not written stay Nothing, which VB string comparison treats as equal to
        ' an empty string.
        ReDim ReadRezeptPath(SeikyuSKCNT * 2 + SeikyuKCNT * 2)

        For idx = 0 To lsvSeikyuList.SelectedItems.Count - 1
            ' Number order: social and national files alternate by slot, and then the D files
            ' alternate the same way.
            If rdiSeikyuReadOrderNo.Checked = True Then                                             ' 03/02/13 No版追加
                ' 社保１、国保１・・・４と読み込む場合
                For jdx = 1 To 20
                    If SeikyuRezeptS(lsvSeikyuList.SelectedIndices(idx), jdx) <> "" And _
                        (rdiSeikyuSyubetuSK.Checked = True Or rdiSeikyuSyubetuS.Checked = True) Then
                        ReadRezeptPath(WritePathCNT) = SeikyuRezeptFolder & SeikyuRezeptS(lsvSeikyuList.SelectedIndices(idx), jdx)
                        WritePathCNT = WritePathCNT + 1
                    End If

                    If SeikyuRezeptK(lsvSeikyuList.SelectedIndices(idx), jdx) <> "" And _
                        (rdiSeikyuSyubetuSK.Checked = True Or rdiSeikyuSyubetuK.Checked = True) Then
                        ReadRezeptPath(WritePathCNT) = SeikyuRezeptFolder & SeikyuRezeptK(lsvSeikyuList.SelectedIndices(idx), jdx)   ' 03/02/14修正
                        WritePathCNT = WritePathCNT + 1
                    End If
                Next

                ' 点検用（ 請求分）
                If SeikyuRezeptDS(0, 0) <> "" Then
                    For jdx = 1 To 10
                        If SeikyuRezeptDS(lsvSeikyuList.SelectedIndices(idx), jdx) <> "" And _
                            (rdiSeikyuSyubetuSK.Checked = True Or rdiSeikyuSyubetuS.Checked = True) Then
                            ReadRezeptPath(WritePathCNT) = SeikyuRezeptFolder & SeikyuRezeptDS(lsvSeikyuList.SelectedIndices(idx), jdx)
                            WritePathCNT = WritePathCNT + 1
                        End If

                        If SeikyuRezeptDK(lsvSeikyuList.SelectedIndices(idx), jdx) <> "" And _
                            (rdiSeikyuSyubetuSK.Checked = True Or rdiSeikyuSyubetuK.Checked = True) Then
                            ReadRezeptPath(WritePathCNT) = SeikyuRezeptFolder & SeikyuRezeptDK(lsvSeikyuList.SelectedIndices(idx), jdx)
                            WritePathCNT = WritePathCNT + 1
                        End If
                    Next
                End If
            Else
                ' 社保１、社保２・・・、国保１、国保２と読み込む場合
                For jdx = 1 To 20
                    ' Otherwise all social files, social D files, national files and national D
                    ' files of the month follow one another.
                    If SeikyuRezeptS(lsvSeikyuList.SelectedIndices(idx), jdx) <> "" And _
                        (rdiSeikyuSyubetuSK.Checked = True Or rdiSeikyuSyubetuS.Checked = True) Then
                        ReadRezeptPath(WritePathCNT) = SeikyuRezeptFolder & SeikyuRezeptS(lsvSeikyuList.SelectedIndices(idx), jdx)
                        WritePathCNT = WritePathCNT + 1
                    End If
                Next

                ' 点検用（ 請求分）
                If SeikyuRezeptDS(0, 0) <> "" Then
                    For jdx = 1 To 10
                        If SeikyuRezeptDS(lsvSeikyuList.SelectedIndices(idx), jdx) <> "" And _
                            (rdiSeikyuSyubetuSK.Checked = True Or rdiSeikyuSyubetuS.Checked = True) Then
                            ReadRezeptPath(WritePathCNT) = SeikyuRezeptFolder & SeikyuRezeptDS(lsvSeikyuList.SelectedIndices(idx), jdx)
                            WritePathCNT = WritePathCNT + 1
                        End If
                    Next
                End If

                For jdx = 1 To 20
                    If SeikyuRezeptK(lsvSeikyuList.SelectedIndices(idx), jdx) <> "" And _
                        (rdiSeikyuSyubetuSK.Checked = True Or rdiSeikyuSyubetuK.Checked = True) Then
                        ReadRezeptPath(WritePathCNT) = SeikyuRezeptFolder & SeikyuRezeptK(lsvSeikyuList.SelectedIndices(idx), jdx)
                        WritePathCNT = WritePathCNT + 1
                    End If
                Next

                ' 点検用（ 請求分）
                If SeikyuRezeptDK(0, 0) <> "" Then
                    For jdx = 1 To 10
                        If SeikyuRezeptDK(lsvSeikyuList.SelectedIndices(idx), jdx) <> "" And _
                            (rdiSeikyuSyubetuSK.Checked = True Or rdiSeikyuSyubetuK.Checked = True) Then
                            ReadRezeptPath(WritePathCNT) = SeikyuRezeptFolder & SeikyuRezeptDK(lsvSeikyuList.SelectedIndices(idx), jdx)
                            WritePathCNT = WritePathCNT + 1
                        End If
                    Next
                End If
            End If
        Next

        ' Marks that ReadRezeptPath holds a new selection.
        ReadRezeptFlag = True

        Me.Close()
    End Sub

    ''' <summary>
    ''' Reads from the separate social and national lists, where rows are selected in each list on
    ''' their own. One month can therefore give only its social files while another gives only its
    ''' national files.
    ''' </summary>
    Private Sub btnSeikyuSKRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeikyuSKRead.Click
        ' With And, the message appears only when both lists are empty; likewise, the next check
        ' stops only when neither list has a selection.
        If lsvSeikyuSList.Items.Count = 0 And lsvSeikyuKList.Items.Count = 0 Then    ' レセプト取込(点検用と分離取込)
            MsgBox("請求済レセプトは登録されていません。", MsgBoxStyle.Exclamation, "請求済レセプト読み込み")
            Exit Sub
        Else
            If lsvSeikyuSList.SelectedItems.Count = 0 And lsvSeikyuKList.SelectedItems.Count = 0 Then
                MsgBox("読み込む請求済レセプトが指定されていません。", MsgBoxStyle.Exclamation, "請求済レセプト読み込み")
                Exit Sub
            End If
        End If

        Dim SeikyuSCNT As Integer = 0
        Dim SeikyuKCNT As Integer = 0
        Dim WritePathCNT As Integer = 0
        Dim idx As Integer
        Dim jdx As Integer

        ' One counter walks both lists because Load filled them row for row from SeikyuRezeptS.
        ' Column 1 of each list gives the file count for that list's own kind.
        For idx = 0 To lsvSeikyuSList.Items.Count - 1
            If lsvSeikyuSList.Items(idx).Selected = True Then
                SeikyuSCNT = SeikyuSCNT + CInt(StrConv(lsvSeikyuSList.Items(idx).SubItems(1).Text, vbNarrow))
            End If

            If lsvSeikyuKList.Items(idx).Selected = True Then
                SeikyuKCNT = SeikyuKCNT + CInt(StrConv(lsvSeikyuKList.Items(idx).SubItems(1).Text, vbNarrow))   ' 03/02/13 修正
            End If
        Next

        If SeikyuSCNT + SeikyuKCNT = 0 Then
            MsgBox("指定された診療年月又は種別では、読み込めるレセプトファイルがありませんでした。", _
                    MsgBoxStyle.Information, "請求済レセプト読み込み")
            Exit Sub
        End If

        ' Filled slots end where WritePathCNT stops, and the remaining slots stay Nothing.
        ReDim ReadRezeptPath(SeikyuSCNT * 2 + SeikyuKCNT * 2)

        ' For each month row, a selection in the social list adds its social and social D files
        ' first. A selection in the national list then adds its national and national D files, so
        ' a row selected in both lists keeps its files together.
        For idx = 0 To lsvSeikyuSList.Items.Count - 1
            If lsvSeikyuSList.Items(idx).Selected = True Then
                For jdx = 1 To 20
                    If SeikyuRezeptS(idx, jdx) <> "" Then
                        ReadRezeptPath(WritePathCNT) = SeikyuRezeptFolder & SeikyuRezeptS(idx, jdx)
                        WritePathCNT = WritePathCNT + 1
                    End If
                Next

                ' 請求分（ 点検用）
                If SeikyuRezeptDS(0, 0) <> "" Then
                    For jdx = 1 To 10
                        If SeikyuRezeptDS(idx, jdx) <> "" Then
                            ReadRezeptPath(WritePathCNT) = SeikyuRezeptFolder & SeikyuRezeptDS(idx, jdx)
                            WritePathCNT = WritePathCNT + 1
                        End If
                    Next
                End If
            End If

            If lsvSeikyuKList.Items(idx).Selected = True Then
                For jdx = 1 To 20
                    If SeikyuRezeptK(idx, jdx) <> "" Then
                        ReadRezeptPath(WritePathCNT) = SeikyuRezeptFolder & SeikyuRezeptK(idx, jdx)
                        WritePathCNT = WritePathCNT + 1
                    End If
                Next

                ' 請求分（ 点検用）
                If SeikyuRezeptDK(0, 0) <> "" Then
                    For jdx = 1 To 10
                        If SeikyuRezeptDK(idx, jdx) <> "" Then
                            ReadRezeptPath(WritePathCNT) = SeikyuRezeptFolder & SeikyuRezeptDK(idx, jdx)
                            WritePathCNT = WritePathCNT + 1
                        End If
                    Next
                End If
            End If
        Next

        ' Marks that new paths were chosen, and then the form closes.
        ReadRezeptFlag = True

        Me.Close()
    End Sub
End Class
