' A settings dialog that loads shared Special* values and code arrays into its controls on Load,
' and writes them back in btnClose_Click, which then sets SetupFlag and closes the form. Alongside
' these settings it tracks one CSV result file: TenkenKekkaInfo counts that file's data rows into
' six category labels and a total, and runs at load, after a file is picked, and on demand. The
' delete button removes the file. The spinner handlers keep the year/month pair and the ID
' start/end pair inside fixed ranges. Changing the memo line-break option rewrites column 25 of
' every RezeptInfo row.
Partial Public Class Form_SpecialSetup
    Inherits System.Windows.Forms.Form

    Private Sub Form_SpecialSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Cnt As Integer
        Dim Str As String

        ' Each combo is filled from its shared array; the SelectedIndex = 0 assignments below
        ' throw if any of these arrays is empty.
        For Cnt = 0 To UBound(Kamei2)
            cmbKamei.Items.Add(Kamei2(Cnt))
        Next

        For Cnt = 0 To UBound(BuiCode)
            cmbBui.Items.Add(BuiCode(Cnt))
        Next

        For Cnt = 0 To UBound(SeiCode)
            cmbSeibetu.Items.Add(SeiCode(Cnt))
        Next

        For Cnt = 0 To UBound(SyochiCode)
            cmbSyochi.Items.Add(SyochiCode(Cnt))
        Next

        For Cnt = 0 To UBound(SippeiCode)
            cmbSippei.Items.Add(SippeiCode(Cnt))
        Next

        cmbKamei.SelectedIndex = 0
        cmbBui.SelectedIndex = 0
        cmbSeibetu.SelectedIndex = 0
        cmbSyochi.SelectedIndex = 0
        cmbSippei.SelectedIndex = 0
        lblKamei.Text = ""

        ' The two list views share one layout: name in column 0 and code in SubItems(1), which
        ' btnClose_Click reads back as the code.
        With lsvReKaList
            .Clear()                            ' 一覧を初期化する
            .Sorting = System.Windows.Forms.SortOrder.None  ' 一覧をソートしない
            .Columns.Add("診療科名", 276, HorizontalAlignment.Left)
            .Columns.Add("診療科コード", 128, HorizontalAlignment.Left)
        End With

        With lsvKaList
            .Clear()                            ' 一覧を初期化する
            .Sorting = System.Windows.Forms.SortOrder.None  ' 一覧をソートしない
            .Columns.Add("診療科名", 276, HorizontalAlignment.Left)
            .Columns.Add("診療科コード", 128, HorizontalAlignment.Left)
            If SpecialKaCnt <> 0 Then
                For Cnt = 0 To SpecialKaCnt - 1
                    ' The visible name comes from MakeKamei, and the raw code is kept as the
                    ' second column.
                    Str = MakeKamei(SpecialKaCode(Cnt))
                    Dim LsvItem As New System.Windows.Forms.ListViewItem(Str)
                    lsvKaList.Items.Add(LsvItem)
                    LsvItem.SubItems.Add(SpecialKaCode(Cnt))
                Next
            End If
        End With

        ' Checkboxes are only switched on when the stored flag is 1; for any other value they keep
        ' their designer state.
        If SpecialIDHyphen = 1 Then chkIDHyphen.Checked = True
        If SpecialIDPlace = 1 Then chkIDPlace.Checked = True
        nudIDPlaceSt.Value = SpecialIDPlaceSt
        nudIDPlaceEd.Value = SpecialIDPlaceEd
        If SpecialIDNotZeroClear = 1 Then chkIDNotZeroClear.Checked = True
        If SpecialIDUseSearchOnly = 1 Then chkIDUseSearchOnly.Checked = True
        If SpecialMemoSyobyoCode = 1 Then chkMemoSyobyoCode.Checked = True
        If SpecialMemoSyobyoKaisi = 1 Then chkMemoSyobyoKaisi.Checked = True
        If SpecialMemoSyobyoTenki = 1 Then chkMemoSyobyoTenki.Checked = True
        If SpecialMemoSyobyoNoDelete = 1 Then chkMemoSyobyoNoDelete.Checked = True
        If SpecialMemoTekiyoHutan = 1 Then chkMemoTekiyoHutan.Checked = True
        If SpecialMemoTekiyoSinku = 1 Then chkMemoTekiyoSinku.Checked = True
        If SpecialMemoTekiyoJyun = 1 Then chkMemoTekiyoJyun.Checked = True
        If SpecialMemoTekiyoSyubetu = 1 Then chkMemoTekiyoSyubetu.Checked = True
        If SpecialMemoTekiyoCode = 1 Then chkMemoTekiyoCode.Checked = True
        If SpecialMemoTekiyoTenKai = 1 Then chkMemoTekiyoTenKai.Checked = True


        For Each Str In TenkenSystemName
            cmbTenkenSystem.Items.Add(Str)
        Next
        ' The stored value is read by position: character 1 chooses the year offset, characters
        ' 2-3 are the year and 4-5 the month. For example, "50104" gives 1 + 2018 = 2019 and month
        ' 4, while "41203" gives 12 + 1988 = 2000 and month 3.
        If SpecialTenkenNenGetu <> "" Then
            If Mid(SpecialTenkenNenGetu, 1, 1) = "5" Then
                nudTenkenYear.Value = CInt(Mid(SpecialTenkenNenGetu, 2, 2)) + 2018
                nudTenkenMonth.Value = CInt(Mid(SpecialTenkenNenGetu, 4, 2))
            Else
                nudTenkenYear.Value = CInt(Mid(SpecialTenkenNenGetu, 2, 2)) + 1988
                nudTenkenMonth.Value = CInt(Mid(SpecialTenkenNenGetu, 4, 2))
            End If
        Else
            ' With nothing stored, the spinners start at the current year and month.
            nudTenkenYear.Value = Year(Now)
            nudTenkenMonth.Value = Month(Now)
        End If
        ' SpecialTenkenSystem is used directly as an index, so it must lie within the range of
        ' TenkenSystemName.
        cmbTenkenSystem.SelectedIndex = SpecialTenkenSystem

        ' "New" mode is forced first; TenkenKekkaInfo then enables "Add" mode only if the stored
        ' file can be read.
        rdiKekkaModeNew.Checked = True
        lblTenkenKekkaERPath.Text = SpecialTenkenFilePath
        TenkenKekkaInfo()
        If SpecialTenkenUseEditID = 1 Then
            chkTenkenKekkaUseEditID.Checked = True
        Else
            chkTenkenKekkaUseEditID.Checked = False
        End If

        If SpecialMemoReturn = 0 Then
            rdiMemoReturnColon.Checked = True
        Else
            rdiMemoReturnECell.Checked = True
        End If

        If SpecialFilterNyuTaiin = 0 Then
            chkFilterNyuTaiin.Checked = False
        Else
            chkFilterNyuTaiin.Checked = True
        End If

        If SpecialFilterNyuTaiinType = 0 Then
            rdiFilterNyuTaiinType1.Checked = True
        Else
            rdiFilterNyuTaiinType2.Checked = True
        End If

        If SpecialStillSyobyoCode = 1 Then
            chkStillSyobyoCode.Checked = True
        Else
            chkStillSyobyoCode.Checked = False
        End If

        If SpecialCheckLabel = 0 Then
            chkCheckLabel.Checked = False
        Else
            chkCheckLabel.Checked = True
        End If

        If SpecialHardCopy = 0 Then
            rdiHardCopyTate.Checked = True
        Else
            rdiHardCopyYoko.Checked = True
        End If

        If SpecialAdminMode = 0 Then
            chkAdminKey.Checked = False
        Else
            chkAdminKey.Checked = True
        End If

        If SpecialUserID = 0 Then
            chkUserID.Checked = False
        Else
            chkUserID.Checked = True
        End If

        txtUserID.Text = SpecialUserIDName

    End Sub

    Private Sub lnkHomeUrl_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHomeUrl.LinkClicked
        ShellOpen("http://maker-home.example/")

    End Sub

    ''' <summary>
    ''' This resets all seven counter labels to "0". TenkenKekkaInfo needs that before it counts,
    ''' because it adds to whatever number each label already shows.
    ''' </summary>
    Private Sub KekkaCountClear()
        lblSyahoGairaiCnt.Text = "0"
        lblSyahoNyuinCnt.Text = "0"
        lblSyahoDPCCnt.Text = "0"
        lblKokuhoGairaiCnt.Text = "0"
        lblKokuhoNyuinCnt.Text = "0"
        lblKokuhoDPCCnt.Text = "0"
        lblTotalCnt.Text = "0"
    End Sub

    ''' <summary>
    ''' The month spinner acts as a rolling calendar. Going below month 1 moves to December of the
    ''' previous year, and going above 12 moves to January of the next year. At the year spinner's
    ''' Minimum or Maximum, the month is held at 1 or 12 and the handler beeps instead.
    ''' </summary>
    Private Sub nudMonth_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudTenkenMonth.ValueChanged
        ' The whole range runs from April 2006 to March 2050. These clamps run before the wrap
        ' checks: at year 2006, month 0 is first raised to 4, so the wrap is skipped and the year
        ' does not go back to 2005.
        If nudTenkenYear.Value = 2006 And nudTenkenMonth.Value < 4 Then
            nudTenkenMonth.Value = 4
            Beep()
        End If
        If nudTenkenYear.Value = 2050 And nudTenkenMonth.Value > 3 Then
            nudTenkenMonth.Value = 3
            Beep()
        End If
        If nudTenkenMonth.Value = 0 Then
            If nudTenkenYear.Value = nudTenkenYear.Minimum Then
                nudTenkenMonth.Value = 1
                Beep()
            Else
                ' Setting the year fires nudYear_ValueChanged, and setting the month re-enters
                ' this handler. Both calls find their values already in range.
                nudTenkenYear.Value -= 1
                nudTenkenMonth.Value = 12
            End If
        ElseIf nudTenkenMonth.Value = 13 Then
            If nudTenkenYear.Value = nudTenkenYear.Maximum Then
                nudTenkenMonth.Value = 12
                Beep()
            Else
                nudTenkenYear.Value += 1
                nudTenkenMonth.Value = 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Changing only the year applies the same April 2006 and March 2050 limits to the month. For
    ''' example, moving from 2007/02 down to 2006 turns the month into 4.
    ''' </summary>
    Private Sub nudYear_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudTenkenYear.ValueChanged
        If nudTenkenYear.Value = 2006 And nudTenkenMonth.Value < 4 Then
            nudTenkenMonth.Value = 4
            Beep()
        End If
        If nudTenkenYear.Value = 2050 And nudTenkenMonth.Value > 3 Then
            nudTenkenMonth.Value = 3
            Beep()
        End If
    End Sub

    ''' <summary>
    ''' The start and end position spinners can only be edited while position extraction is checked.
    ''' </summary>
    Private Sub chkIDPlace_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIDPlace.CheckedChanged
        If chkIDPlace.Checked = True Then
            nudIDPlaceSt.Enabled = True
            nudIDPlaceEd.Enabled = True
        Else
            nudIDPlaceSt.Enabled = False
            nudIDPlaceEd.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' This keeps start ≤ end and holds start between 1 and 20. Raising start above end drags end
    ''' up with it, and that change fires the end handler.
    ''' </summary>
    Private Sub nudIDPlaceSt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudIDPlaceSt.ValueChanged
        If nudIDPlaceSt.Value > nudIDPlaceEd.Value Then nudIDPlaceEd.Value = nudIDPlaceSt.Value
        If nudIDPlaceSt.Value < 1 Then nudIDPlaceSt.Value = 1
        If nudIDPlaceSt.Value > 20 Then nudIDPlaceSt.Value = 20
    End Sub

    ''' <summary>
    ''' This mirrors the start handler: lowering end below start pulls start down with it, and end
    ''' stays within 1 to 20.
    ''' </summary>
    Private Sub nudIDPlaceEd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudIDPlaceEd.ValueChanged
        If nudIDPlaceSt.Value > nudIDPlaceEd.Value Then nudIDPlaceSt.Value = nudIDPlaceEd.Value
        If nudIDPlaceEd.Value < 1 Then nudIDPlaceEd.Value = 1
        If nudIDPlaceEd.Value > 20 Then nudIDPlaceEd.Value = 20
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Dim Cnt As Integer
        ' SpecialSetting becomes 1 only when at least one ID-editing option (hyphen, position, no
        ' zero clear) is checked. The confirmation further down depends on it.
        SpecialSetting = 0
        SpecialKaCnt = lsvKaList.Items.Count
        ' The upper bound is the count, so the array gets one spare slot. With zero items it still
        ' holds a single element.
        ReDim SpecialKaCode(SpecialKaCnt)
        For Cnt = 0 To SpecialKaCnt - 1
            SpecialKaCode(Cnt) = lsvKaList.Items(Cnt).SubItems(1).Text
        Next

        If chkIDHyphen.Checked = True Then
            SpecialSetting = 1
            SpecialIDHyphen = 1
        Else
            SpecialIDHyphen = 0
        End If
        If chkIDPlace.Checked = True Then
            SpecialSetting = 1
            SpecialIDPlace = 1
        Else
            SpecialIDPlace = 0
        End If
        SpecialIDPlaceSt = CInt(nudIDPlaceSt.Value)
        SpecialIDPlaceEd = CInt(nudIDPlaceEd.Value)
        If chkIDNotZeroClear.Checked = True Then
            SpecialSetting = 1
            SpecialIDNotZeroClear = 1
        Else
            SpecialIDNotZeroClear = 0
        End If
        ' Search-only does not count as editing the ID, so it leaves SpecialSetting alone.
        If chkIDUseSearchOnly.Checked = True Then
            SpecialIDUseSearchOnly = 1
        Else
            SpecialIDUseSearchOnly = 0
        End If

        If chkMemoSyobyoCode.Checked = True Then
            SpecialMemoSyobyoCode = 1
        Else
            SpecialMemoSyobyoCode = 0
        End If
        If chkMemoSyobyoKaisi.Checked = True Then
            SpecialMemoSyobyoKaisi = 1
        Else
            SpecialMemoSyobyoKaisi = 0
        End If
        If chkMemoSyobyoTenki.Checked = True Then
            SpecialMemoSyobyoTenki = 1
        Else
            SpecialMemoSyobyoTenki = 0
        End If
        If chkMemoSyobyoNoDelete.Checked = True Then
            SpecialMemoSyobyoNoDelete = 1
        Else
            SpecialMemoSyobyoNoDelete = 0
        End If
        If chkMemoTekiyoHutan.Checked = True Then
            SpecialMemoTekiyoHutan = 1
        Else
            SpecialMemoTekiyoHutan = 0
        End If
        If chkMemoTekiyoSinku.Checked = True Then
            SpecialMemoTekiyoSinku = 1
        Else
            SpecialMemoTekiyoSinku = 0
        End If
        If chkMemoTekiyoJyun.Checked = True Then
            SpecialMemoTekiyoJyun = 1
        Else
            SpecialMemoTekiyoJyun = 0
        End If
        If chkMemoTekiyoSyubetu.Checked = True Then
            SpecialMemoTekiyoSyubetu = 1
        Else
            SpecialMemoTekiyoSyubetu = 0
        End If
        If chkMemoTekiyoCode.Checked = True Then
            SpecialMemoTekiyoCode = 1
        Else
            SpecialMemoTekiyoCode = 0
        End If
        If chkMemoTekiyoTenKai.Checked = True Then
            SpecialMemoTekiyoTenKai = 1
        Else
            SpecialMemoTekiyoTenKai = 0
        End If

        ' MemoChange runs only when the selected style differs from the stored one. This way memo
        ' texts already in the target form are not converted a second time.
        If rdiMemoReturnColon.Checked = True Then
            If SpecialMemoReturn = 1 Then
                MemoChange(0)
                SpecialMemoReturn = 0
            End If
        Else
            If SpecialMemoReturn = 0 Then
                MemoChange(1)
                SpecialMemoReturn = 1
            End If
        End If

        If chkFilterNyuTaiin.Checked = False Then
            SpecialFilterNyuTaiin = 0
        Else
            SpecialFilterNyuTaiin = 1
        End If

        If rdiFilterNyuTaiinType1.Checked = True Then
            SpecialFilterNyuTaiinType = 0
        Else
            SpecialFilterNyuTaiinType = 1
        End If

        If chkStillSyobyoCode.Checked = True Then
            SpecialStillSyobyoCode = 1
        Else
            SpecialStillSyobyoCode = 0
        End If

        If chkCheckLabel.Checked = True Then
            SpecialCheckLabel = 1
        Else
            SpecialCheckLabel = 0
        End If

        If rdiHardCopyTate.Checked = True Then
            SpecialHardCopy = 0
        Else
            SpecialHardCopy = 1
        End If

        ' The year and zero-padded month pass through SEItoWA. Form_SpecialSetup_Load expects the
        ' stored result in the positional layout it parses.
        SpecialTenkenNenGetu = SEItoWA(CStr(nudTenkenYear.Value) & ZeroStr(nudTenkenMonth.Value, 2, 0))
        SpecialTenkenSystem = cmbTenkenSystem.SelectedIndex
        SpecialTenkenFilePath = lblTenkenKekkaERPath.Text
        If chkTenkenKekkaUseEditID.Checked = True Then
            SpecialTenkenUseEditID = 1
        Else
            SpecialTenkenUseEditID = 0
        End If
        ' Answering No leaves the dialog open without setting SetupFlag. Every value assigned
        ' above this point has already been written to the shared variables, though.
        If chkTenkenKekkaUseEditID.Checked = True And SpecialSetting = 0 Then
            If MsgBox("「点検結果のカルテ番号は加工後のカルテ番号と同一」と指定されましたが、カルテ番号は加工されていません。" & vbCrLf & _
                      "処理を継続しますか？", vbYesNo, "特殊設定") = MsgBoxResult.No Then Exit Sub
        End If
        If chkAdminKey.Checked = True Then
            SpecialAdminMode = 1
        Else
            SpecialAdminMode = 0
        End If
        If chkUserID.Checked = True Then
            SpecialUserID = 1
        Else
            SpecialUserID = 0
        End If
        SpecialUserIDName = txtUserID.Text
        ' Callers can test SetupFlag to tell an accepted close apart from other ways the form
        ' might close.
        SetupFlag = True
        Me.Close()

    End Sub

    ''' <summary>
    ''' This converts the memo text in column 25 of rows 0 to RezeptMax - 1 between two line-break
    ''' forms. PatType 0 (vbFalse) turns each line feed into "::", for example "a" &amp; vbLf &amp;
    ''' "b" becomes "a::b". Any other value turns "::" back into line feeds. Empty memos are
    ''' skipped.
    ''' </summary>
    Private Sub MemoChange(ByVal PatType As Integer)
        Dim Cnt As Integer
        If PatType = vbFalse Then
            For Cnt = 0 To RezeptMax - 1
                If RezeptInfo(Cnt, 25) <> "" Then RezeptInfo(Cnt, 25) = Replace(RezeptInfo(Cnt, 25), vbLf, "::")
            Next
        Else
            For Cnt = 0 To RezeptMax - 1
                If RezeptInfo(Cnt, 25) <> "" Then RezeptInfo(Cnt, 25) = Replace(RezeptInfo(Cnt, 25), "::", vbLf)
            Next
        End If
    End Sub

    ''' <summary>
    ''' A save dialog is used so the user can name a file that does not exist yet. OverwritePrompt
    ''' is off, so picking an existing file raises no warning.
    ''' </summary>
    Private Sub btnKekkaERSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKekkaERSelect.Click
        If lblTenkenKekkaERPath.Text <> "" Then
            ' The dialog opens in the folder of the current path, taken as everything up to and
            ' including the last backslash.
            SaveFileDialog1.InitialDirectory = Mid(lblTenkenKekkaERPath.Text, 1, InStrRev(lblTenkenKekkaERPath.Text, "\"))
        End If
        SaveFileDialog1.Title = "点検結果を取り込むファイルを指定してください。"
        SaveFileDialog1.Filter = "点検結果取り込みファイル (*.csv)|*.csv"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.AddExtension = True
        SaveFileDialog1.OverwritePrompt = False

        ' Cancel keeps the old path and its counts.
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
        Dim Outfilepath As String
        Outfilepath = SaveFileDialog1.FileName
        lblTenkenKekkaERPath.Text = Outfilepath
        TenkenKekkaInfo()
    End Sub

    Private Sub btnTenkenKekkaERInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTenkenKekkaERInfo.Click
        TenkenKekkaInfo()
    End Sub

    Private Sub TenkenKekkaInfo()
        Dim Cnt As Integer = 0
        Dim Cell, TotalLineBuffer As String
        Dim LineData() As String
        Dim IryoFlag, GairaiFlag, ShahoFlag As Boolean

        ' When the file is missing, the counts are zeroed and "Add" mode is disabled, since there
        ' is nothing to add to.
        If System.IO.File.Exists(lblTenkenKekkaERPath.Text) = False Then

            KekkaCountClear()

            rdiKekkaModeNew.Checked = True
            rdiKekkaModeAdd.Enabled = False
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        KekkaCountClear()

        Cell = ""
        TotalLineBuffer = ""
        FreeFile()

        Dim lines As String()
        ' Code page 0 selects the platform's default encoding.
        Dim Utf8 As System.Text.Encoding = System.Text.Encoding.GetEncoding(0)
        Try
            lines = System.IO.File.ReadAllLines(lblTenkenKekkaERPath.Text, Utf8)
            ' An empty file throws here, and a row with fewer than four comma-separated fields
            ' throws when field 3 is read. Both cases end in the Catch block.
            TotalLineBuffer = lines(0)

            For Cnt = 1 To UBound(lines)
                Cell = lines(Cnt)
                LineData = Split(lines(Cnt), ",")


                If LineData(2) = "医科" Then
                    IryoFlag = True
                Else
                    IryoFlag = False
                End If
                If LineData(0) = "社保" Then
                    ShahoFlag = True
                Else
                    ShahoFlag = False
                End If
                If LineData(3) = "外来" Then
                    GairaiFlag = True
                Else
                    GairaiFlag = False
                End If
                If ShahoFlag = True Then
                    If IryoFlag = True Then
                        If GairaiFlag = True Then
                            ' Each label holds its running count as text, and CInt reads it back
                            ' before adding one. Refresh redraws the label on every row while the
                            ' loop is still running.
                            lblSyahoGairaiCnt.Text = CInt(lblSyahoGairaiCnt.Text) + 1
                            lblSyahoGairaiCnt.Refresh()
                        Else
                            lblSyahoNyuinCnt.Text = CInt(lblSyahoNyuinCnt.Text) + 1
                            lblSyahoNyuinCnt.Refresh()
                        End If
                    Else
                        lblSyahoDPCCnt.Text = CInt(lblSyahoDPCCnt.Text) + 1
                        lblSyahoDPCCnt.Refresh()
                    End If
                Else
                    If IryoFlag = True Then
                        If GairaiFlag = True Then
                            lblKokuhoGairaiCnt.Text = CInt(lblKokuhoGairaiCnt.Text) + 1
                            lblKokuhoGairaiCnt.Refresh()
                        Else
                            lblKokuhoNyuinCnt.Text = CInt(lblKokuhoNyuinCnt.Text) + 1
                            lblKokuhoNyuinCnt.Refresh()
                        End If
                    Else
                        lblKokuhoDPCCnt.Text = CInt(lblKokuhoDPCCnt.Text) + 1
                        lblKokuhoDPCCnt.Refresh()
                    End If
                End If
                lblTotalCnt.Text = CInt(lblTotalCnt.Text) + 1
                lblTotalCnt.Refresh()
            Next
            ' "Add" mode is offered only once the whole file has been read without error.
            rdiKekkaModeAdd.Enabled = True
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            rdiKekkaModeNew.Checked = True
            rdiKekkaModeAdd.Enabled = False
            ' The message shows the header line and the last row that was read, so the user can
            ' locate the failing row. Counts added before the failure stay on screen.
            MsgBox("取り込み結果を取得中にエラーが発生しました。" & vbCrLf & _
                    TotalLineBuffer & vbCrLf & Cell & vbCrLf & ex.Message & vbCrLf & _
                    "処理を中止します。", MsgBoxStyle.Critical, "取り込み結果取得")
        End Try
    End Sub

    ''' <summary>
    ''' When the file is not found, this clears the path and the counts. When it exists, the user
    ''' must confirm, and the default button is No.
    ''' </summary>
    Private Sub btnKekkaERDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKekkaERDelete.Click
        If System.IO.File.Exists(lblTenkenKekkaERPath.Text) = True Then
            If MsgBox("指定されたファイル " & lblTenkenKekkaERPath.Text & " を削除してもよろしいですか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Information Or MsgBoxStyle.DefaultButton2, "取り込み結果ファイル削除") = MsgBoxResult.No Then Exit Sub
        Else
            MsgBox("指定されたファイルは見つかりません。", MsgBoxStyle.Critical, "取り込み結果ファイル削除")
            lblTenkenKekkaERPath.Text = ""
            KekkaCountClear()
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Try
            ' The path and counts are cleared only after a successful delete. On failure, both are
            ' left as they were.
            System.IO.File.Delete(lblTenkenKekkaERPath.Text)
            KekkaCountClear()
            lblTenkenKekkaERPath.Text = ""
            Me.Cursor = Cursors.Default
            MsgBox("削除しました。", MsgBoxStyle.Information, "取り込み結果ファイル削除")
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("削除処理中にエラーが発生しました。" & vbCrLf & _
                    ex.Message, MsgBoxStyle.Critical, "取り込み結果ファイル削除")
        End Try
    End Sub


End Class
