Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO
Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region "フォームコントロール"
    'Windows フォーム デザイナーで必要です。

#End Region

    '文字検索
    Private Sub mnuFindSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFindSearch.Click
        ' A match counts once for each row or label, however often the text occurs in it, and the
        ' count only decides whether the "not found" message appears.
        Dim ret As String
        Dim i As Integer
        Dim cnt As Integer

        '表示レセプトの有無
        If DispRezeptNo = 0 Then
            ' A DispRezeptNo of 0 is taken to mean that no receipt is on screen, so there is
            ' nothing to search.
            VB.MsgBox("レセプトが表示されていません。", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "文字列検索")
            Exit Sub
        End If

        '検索文字入力
        ret = InputBox("表示中レセプト内の診療内容から、指定した文字列を検索します。" & vbCrLf _
                        & "検索する文字列を入力してください。" & vbCrLf _
                        & "（空白文字のみの指定はできません。）", "文字列検索")
        ' Cancel returns an empty string, so Cancel and whitespace-only input both end the search
        ' without a message.
        If Not Trim(ret) = "" Then
            '検索準備
            ret = VB.Replace(StrConv(ret, vbLowerCase + vbWide + vbKatakana), "ー", "－")
            ' Both the search text and every field go through the same StrConv (lower case, full
            ' width, katakana) and the same swap of the long-vowel mark for the full-width dash.
            ' Matches therefore ignore letter case, character width and hiragana versus katakana:
            ' a search for "abc" finds "ＡＢＣ".
            cnt = 0

            '表示項目検索
            '傷病名
            If lsvSyobyo.Items.Count Then
                ' Under Option Strict Off a nonzero Count works as True in the If above. Only
                ' SubItems(1), the disease-name column, is compared here.
                For i = 0 To lsvSyobyo.Items.Count - 1
                    ' InStr gives the 1-based position of the text, or 0 when it is not found. A
                    ' nonzero position counts as True, so any match anywhere in the text colours
                    ' the row.
                    If InStr(VB.Replace(StrConv(lsvSyobyo.Items(i).SubItems(1).Text, vbLowerCase + vbWide + vbKatakana), "ー", "－"), ret) Then
                        ' This routine only sets Plum and never resets colours, so rows matched by
                        ' an earlier search stay coloured until the display is rebuilt.
                        lsvSyobyo.Items(i).BackColor = Color.Plum
                        ' lsvTSyobyo is coloured at the same index as lsvSyobyo, so it must hold
                        ' at least as many rows in the same order, or this indexer throws.
                        lsvTSyobyo.Items(i).BackColor = Color.Plum
                        cnt += 1
                    End If
                Next
            End If
            'DPC基礎情報
            If lsvDPCKiso.Items.Count Then
                For i = 0 To lsvDPCKiso.Items.Count - 1
                    ' The DPC basic-information list is matched on its first column
                    ' (Items(i).Text), not on a subitem.
                    If InStr(VB.Replace(StrConv(lsvDPCKiso.Items(i).Text, vbLowerCase + vbWide + vbKatakana), "ー", "－"), ret) Then
                        lsvDPCKiso.Items(i).BackColor = Color.Plum
                        cnt += 1
                    End If
                Next
            End If
            '診断群分類
            If Not lblDPCSindangunBunrui.Text = "" Then
                ' The three DPC labels are each checked only when they hold text. A label match
                ' colours the label itself and adds one to cnt.
                If InStr(VB.Replace(StrConv(lblDPCSindangunBunrui.Text, vbLowerCase + vbWide + vbKatakana), "ー", "－"), ret) Then
                    lblDPCSindangunBunrui.BackColor = Color.Plum
                    cnt += 1
                End If
            End If
            'DPC傷病名
            If Not lblDPCSyobyoName.Text = "" Then
                If InStr(VB.Replace(StrConv(lblDPCSyobyoName.Text, vbLowerCase + vbWide + vbKatakana), "ー", "－"), ret) Then
                    lblDPCSyobyoName.BackColor = Color.Plum
                    cnt += 1
                End If
            End If
            'DPC副傷病名
            If Not lblDPCSubSyobyoName.Text = "" Then
                If InStr(VB.Replace(StrConv(lblDPCSubSyobyoName.Text, vbLowerCase + vbWide + vbKatakana), "ー", "－"), ret) Then
                    lblDPCSubSyobyoName.BackColor = Color.Plum
                    cnt += 1
                End If
            End If
            '摘要
            If lsvTekiyo.Items.Count Then
                ' Remarks rows are coloured the same way as disease rows, but no second list is
                ' coloured with them.
                For i = 0 To lsvTekiyo.Items.Count - 1
                    ' Only column 5 of the remarks list is searched, the same column the tooltip
                    ' shows.
                    If InStr(VB.Replace(StrConv(lsvTekiyo.Items(i).SubItems(5).Text, vbLowerCase + vbWide + vbKatakana), "ー", "－"), ret) Then
                        lsvTekiyo.Items(i).BackColor = Color.Plum
                        cnt += 1
                    End If
                Next
            End If

            '検索なしの場合
            If cnt = 0 Then
                ' The message appears only when none of the six areas matched. Colouring from
                ' earlier searches is left as it was.
                VB.MsgBox("該当文字列は見つかりませんでした。", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "文字列検索")
            End If
        End If

    End Sub

    '表示の更新
    Private Sub mnuViewRezeptReDisp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewRezeptReDisp.Click
        ' MemoGet runs first and RezeptDisp then rebuilds the display. Because of that rebuild,
        ' this is also what clears the Plum search highlighting.
        Call MemoGet()

        'レセプト表示
        Call RezeptDisp()

    End Sub

    ''' <summary>
    ''' The same handler serves the context-menu item and the main-menu item for a user filter.
    ''' </summary>
    Private Sub cmnuFilterUser_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuFilterUser.Click, mnuFilterUser.Click
        Dim HFileName As String

        'レセプト開いているか確認
        If RezeptMax = 0 Then
            ' A RezeptMax of 0 means no receipt file is loaded, so there is nothing to filter.
            VB.MsgBox("レセプトファイルが開かれていません", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "フィルタ設定")
            Exit Sub
        End If
        '参照モードか確認
        If RezeptInfo(0, 33) <> "" Then
            If VB.MsgBox("現在参照モードですが、フィルタ設定をする場合、参照モードを終了する必要があります。" & vbCrLf & _
                         "参照モードを終了しますか？", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "フィルタ設定") _
                         = MsgBoxResult.No Then Exit Sub
            '参照モード終了
            Call SansyoInfoClear()
            ' Reference mode is left in this order: the reference data is cleared, the receipt
            ' number goes back to CheckRezeptNo in both the variable and the text box, and
            ' GetMeisai reloads that receipt's details before the filter is chosen.
            DispRezeptNo = CheckRezeptNo
            Me.txtDispRezeptNow.Text = CheckRezeptNo
            Call GetMeisai(CheckRezeptNo, DispRezeptContentsBakNo)
        End If

        'メモ表示
        stsStatusStr.Text = ""
        ' The status text is blanked and MemoGet called before the dialog opens. The shared-filter
        ' handler and the drop handler do the same.
        Call MemoGet()

        'コモンダイアログ表示・ディレクトリ選択
        HFileName = ""
        With OpenFileDialog1
            .AddExtension = True
            .DefaultExt = "fst"
            .Filter = "フィルタ設定ファイル(*.fst)|*.fst"
            .FilterIndex = 1
            ' The user dialog opens in UserFilterFolder, which the code below updates after a
            ' successful choice.
            .InitialDirectory = UserFilterFolder
            .Title = "フィルタ設定ファイル（ユーザー）を指定してください。"
            .FileName = ""
            '表示
            If Not .ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
                HFileName = .FileName
            Else
                ' Cancel leaves the current filter untouched.
                Exit Sub
            End If
        End With
        ' Mid up to InStrRev of "\" keeps the folder with its trailing backslash, e.g.
        ' "C:\flt\a.fst" gives "C:\flt\". A file picked from SharedFilterFolder therefore does not
        ' overwrite the remembered user folder.
        If Not Trim(HFileName) = "" Then
            ' Errors from reading or applying the filter are shown here and not passed on.
            Try
                'フィルタフォルダ記憶
                If Not Mid(HFileName, 1, InStrRev(HFileName, "\")) = SharedFilterFolder Then
                    ' The folder is stored before the file is read, so it is remembered even if
                    ' reading or filtering then fails.
                    UserFilterFolder = Mid(HFileName, 1, InStrRev(HFileName, "\"))
                End If
                'フィルタファイル読み込み
                Call FilterFileRead(HFileName)
                'フィルタ実行
                Call FilterSetRun()
            Catch ex As Exception
                ' Exceptions from FilterFileRead, such as a non-numeric value, end up here, and
                ' the message includes the exception text.
                VB.MsgBox("フィルタ設定に失敗しました。" & vbCrLf & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "フィルタ設定")
            End Try
        End If

    End Sub

    '共有フィルタの実行
    Private Sub cmnuFilterKyoyu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuFilterKyoyu.Click, mnuFilterKyoyu.Click
        ' This mirrors the user-filter handler. The difference is that the dialog opens in
        ' SharedFilterFolder.
        Dim HFileName As String

        'レセプトが開かれているか確認
        If RezeptMax = 0 Then
            VB.MsgBox("レセプトファイルが開かれていません", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "フィルタ設定")
            Exit Sub
        End If
        '参照モードか確認
        If RezeptInfo(0, 33) <> "" Then
            ' The same reference-mode exit as in the user handler is needed before a filter may
            ' run.
            If VB.MsgBox("現在参照モードですが、フィルタ設定をする場合、参照モードを終了する必要があります。" & vbCrLf & _
                         "参照モードを終了しますか？", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "フィルタ設定") _
                         = MsgBoxResult.No Then Exit Sub
            '参照モード終了
            Call SansyoInfoClear()
            DispRezeptNo = CheckRezeptNo
            Me.txtDispRezeptNow.Text = CheckRezeptNo
            Call GetMeisai(CheckRezeptNo, DispRezeptContentsBakNo)
        End If

        'メモ表示
        stsStatusStr.Text = ""
        Call MemoGet()

        'コモンダイアログ表示・ディレクトリ選択
        HFileName = ""
        With OpenFileDialog1
            .AddExtension = True
            .DefaultExt = "fst"
            .Filter = "フィルタ設定ファイル(*.fst)|*.fst"
            .FilterIndex = 1
            ' Only the starting folder is set. The dialog still lets the user pick a file
            ' elsewhere.
            .InitialDirectory = SharedFilterFolder
            .Title = "フィルタ設定ファイル（共有）を指定してください。"
            .FileName = ""
            '表示
            If Not .ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
                HFileName = .FileName
            Else
                Exit Sub
            End If
        End With
        If Not Trim(HFileName) = "" Then
            ' This handler never changes UserFilterFolder.
            Try
                '共有フィルタは常に共有フォルダから読み込み
                '共通フィルタファイル読み込み
                Call FilterFileRead(HFileName)
                'フィルタ実行
                Call FilterSetRun()
            Catch ex As Exception
                ' Failures are reported in the same way as for user filters.
                VB.MsgBox("フィルタ設定に失敗しました。" & vbCrLf & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "フィルタ設定")
            End Try
        End If

    End Sub

    'ネットワーク関連のパス指定
    Private Sub mnuToolNetPathSetupSC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolNetPathSetupSC.Click

        '---設定変更
        Call NetPathChange()

    End Sub

    '処方集計
    Private Sub mnuViewSyukei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewSyukei.Click

        'レセプト読み込んでいるかチェック
        If RezeptMax = 0 Then
            ' The summary form needs loaded receipts, so it is refused while RezeptMax is 0.
            VB.MsgBox("レセプトファイルが読み込まれていません。", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "診療行為・医薬品・材料の集計")
            Exit Sub
        End If

        '集計フォーム表示
        Using InForm As New Form_Syukei
            ' Using disposes the modal summary form once ShowDialog returns.
            Call InForm.ShowDialog()
        End Using

    End Sub

    '傷病名欄と摘要欄のフォントサイズ
    Private Sub mnuToolST_FontSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolST_FontSize.Click
        Dim HInput As String = ""
        Dim ExFlag As Boolean = False

        '入力サポート
        Do Until ExFlag = True

            ' The prompt is pre-filled with the current SyobyoTekiyouFSize. An empty result, which
            ' Cancel also gives, leaves through the Exit Sub below.
            HInput = InputBox("傷病名欄と摘要欄のフォントサイズを入力してください。" & vbCrLf & "（指定可能範囲：9～12　初期値：9）", "傷病名欄・摘要欄フォントサイズ", SyobyoTekiyouFSize)

            ' Blank input or Cancel leaves the size unchanged and skips the column adjustment.
            If Trim(HInput) = "" Then Exit Sub

            ' The dialog repeats until a valid size is entered or the input is left blank.
            If Not IsNumeric(HInput) Then
                ' Text that IsNumeric rejects re-prompts without changing anything.
                VB.MsgBox("使用できない文字が入力されています。" & vbCrLf & "設定し直してください。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "傷病名欄・摘要欄フォントサイズ")
            ElseIf HInput > 12 Or HInput < 9 Then
                ' With Option Strict Off the string is compared as a number. "12.5" is rejected as
                ' over 12, while "12" and "9" pass.
                VB.MsgBox("使用できる範囲以外のサイズが入力されています。" & vbCrLf & "設定し直してください。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "傷病名欄・摘要欄フォントサイズ")
            Else
                ' Fractions are dropped, e.g. 10.5 becomes 10.
                SyobyoTekiyouFSize = Math.Floor(CDbl(HInput))
                '割合の再計算
                SyobyoTekiyouFPer = ToRoundUp(SyobyoTekiyouFSize / 9, 1)

                'フォントサイズ変更
                lsvSyobyo.Font = New Font("ＭＳ ゴシック", CType(SyobyoTekiyouFSize, Single))
                ' The disease list, its paired list and the remarks list all get the same font, so
                ' their rows keep the same height.
                lsvTSyobyo.Font = New Font("ＭＳ ゴシック", CType(SyobyoTekiyouFSize, Single))
                lsvTekiyo.Font = New Font("ＭＳ ゴシック", CType(SyobyoTekiyouFSize, Single))
                '自動調整
                ExFlag = True
            End If

        Loop

        ' This is reached only after a valid size has set ExFlag. Both lists then have their
        ' columns re-fitted to the new font.
        Call AutoAjustSyobyo()  '傷病名欄
        Call AutoAjustTekiyo()  '摘要欄

    End Sub

    'フィルタ設定ファイルのドラッグ＆ドロップ
    Private Sub Form_Main_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        ' Only file drops get the Copy effect. Anything else shows None.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' The Copy effect is what lets the DragDrop event fire for this form.
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub

    Private Sub Form_Main_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        ' The drop data is read as the FileDrop string array, which DragEnter has already checked
        ' is present.
        Dim DragFiles() As String = DirectCast(e.Data.GetData(DataFormats.FileDrop, False), String())
        Dim DragFile As String

        ' A second entry counts as a second file only if File.Exists is true for it. A folder in
        ' that place is ignored and the first entry is used.
        If Not UBound(DragFiles) < 1 Then
            ' A second entry that is a real file stops the drop with a message, so only one filter
            ' file is taken at a time.
            If File.Exists(DragFiles(1)) Then
                Call VB.MsgBox("ファイルのドラッグ＆ドロップは1つずつ行ってください。", MsgBoxStyle.OkOnly, "ファイルのドラッグ＆ドロップ")
                Exit Sub
            End If
        End If

        '不要な文字を削除
        DragFiles(0) = VB.Trim(DragFiles(0))
        ' The last four characters are compared in lower case, so ".FST" is accepted as well.
        If Not VB.StrConv(Mid(DragFiles(0), Len(DragFiles(0)) - 3, 4), vbLowerCase) = ".fst" Then
            Call VB.MsgBox("ドラッグ＆ドロップに対応していないファイルがドロップされました。" & vbCrLf & vbCrLf & "ファイルのドラッグ＆ドロップは" & "フィルタ設定ファイルのみ行うことができます。", MsgBoxStyle.OkOnly, "ファイルのドラッグ＆ドロップ")
            Exit Sub
        End If

        '参照モードか確認
        If RezeptInfo(0, 33) <> "" Then
            ' Unlike the menu handlers, this path checks neither RezeptMax nor a dialog. It goes
            ' straight to the reference-mode exit.
            If VB.MsgBox("現在参照モードですが、フィルタ設定をする場合、参照モードを終了する必要があります。" & vbCrLf & "参照モードを終了しますか？", _
                         MsgBoxStyle.Information + MsgBoxStyle.YesNo, "フィルタ設定") = MsgBoxResult.No Then Exit Sub
            '参照モード終了
            Call SansyoInfoClear()
            DispRezeptNo = CheckRezeptNo
            Me.txtDispRezeptNow.Text = CheckRezeptNo
            Call GetMeisai(CheckRezeptNo, DispRezeptContentsBakNo)
        End If

        '処理中、カーソルを待機表示に
        Me.Cursor = Cursors.WaitCursor

        'メモ表示
        stsStatusStr.Text = ""
        Call MemoGet()

        'ドロップされたファイル
        DragFile = DragFiles(0)

        '取得したフィルタファイルをセット
        Try
            'フィルタファイル読み込み
            Call FilterFileRead(DragFile)
            'フィルタ実行
            Call FilterSetRun()
        Catch ex As Exception
            ' On failure the cursor is restored before the message box, because Exit Sub skips the
            ' reset at the end.
            Me.Cursor = Cursors.Default
            Call VB.MsgBox("フィルタ設定に失敗しました。" & vbCrLf & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "フィルタ設定")
            Exit Sub
        End Try

        ' The cursor is restored after a successful read and filter run.
        Me.Cursor = Cursors.Default
    End Sub

    '摘要欄の選択項目が長い場合、ツールチップで全文表示
    Private Sub lsvTekiyo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsvTekiyo.SelectedIndexChanged
        ' SubFusen holds the text still to be split, and NewFusen gathers the finished lines.
        Dim SubFusen As String = ""
        Dim NewFusen As String = ""

        ' With no selection or several selected rows, the tooltip is cleared.
        If lsvTekiyo.SelectedItems.Count <> 1 Then
            ToolTip_Main.SetToolTip(Me.lsvTekiyo, "")
            Exit Sub
        End If

        '初期値を設定
        SubFusen = lsvTekiyo.Items(lsvTekiyo.SelectedItems(0).Index).SubItems(5).Text
        ' Column 5 text is broken into 30-character lines, e.g. 75 characters give lines of 30, 30
        ' and 15. Text of 30 characters or fewer is shown as it is.
        NewFusen = Mid(SubFusen, 1, 30)

        If Len(SubFusen) > 30 Then
            ' Mid from 31 keeps everything after the first 30 characters for the loop below.
            SubFusen = Mid(SubFusen, 31, Len(SubFusen) - 30)
        Else
            SubFusen = ""
        End If

        ' Each pass adds a line break and the next 30 characters, then shortens SubFusen, until
        ' nothing is left.
        Do Until SubFusen = ""
            NewFusen = NewFusen & vbCrLf & _
                       Mid(SubFusen, 1, 30)

            If Len(SubFusen) > 30 Then
                SubFusen = Mid(SubFusen, 31, Len(SubFusen) - 30)
            Else
                SubFusen = ""
            End If
        Loop

        ' The tooltip is set on the whole list, not on a row, so it changes each time the
        ' selection changes.
        ToolTip_Main.SetToolTip(Me.lsvTekiyo, NewFusen)

    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components is disposed only on an explicit Dispose. MyBase.Dispose runs in Finally,
            ' so it runs even if that throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' Reads a filter file (.fst, the keys FilterSetOpen reads) into the filter settings after
    ''' FilterClear. Content conditions fill FilterContents1 to 5 with one spare row at the end, the
    ''' layout the filter run expects; without any, FilterContents1(0, 0) stays "". FilterName is
    ''' the file name. A bad value throws to the caller.
    ''' </summary>
    Private Sub FilterFileRead(ByVal FilePath As String)
        ' FreeFile supplies the next unused VB file number for the FileOpen below.
        Dim FileNum As Integer = FreeFile()
        Dim LineDataStr, ParaStr, DataStr As String
        ' There is one list per content group (1 to 5), collecting raw lines until the file is
        ' fully read.
        Dim Contents() As List(Of String) = {New List(Of String), New List(Of String), New List(Of String), New List(Of String), New List(Of String)}
        Dim i, j, k As Integer

        ' FilterKa2Type and FilterTanni are set to 0 after FilterClear. These are the values left
        ' when the file has no such key.
        FilterClear()
        FilterKa2Type = 0
        FilterTanni = 0

        ' The file is closed in Finally, so a conversion error inside the loop still releases the
        ' file number before it reaches the caller.
        FileOpen(FileNum, FilePath, OpenMode.Input)
        Try
            Do Until EOF(FileNum)
                LineDataStr = LineInput(FileNum)
                ' Lines without "=" are skipped. Keys are trimmed and lower-cased, so key matching
                ' ignores case.
                If InStr(LineDataStr, "=") = 0 Then Continue Do
                ParaStr = LCase(Trim(VB.Left(LineDataStr, InStr(LineDataStr, "=") - 1)))
                DataStr = Trim(VB.Right(LineDataStr, Len(LineDataStr) - InStr(LineDataStr, "=") - 1))
                ' Datas is split on commas for the keys whose value holds several fields. Keys
                ' with one value use DataStr directly.
                Dim Datas() As String = Split(DataStr, ",")

                Select Case ParaStr
                    ' Numeric keys use CInt, so a non-numeric value throws and stops the whole
                    ' read.
                    Case "filterseikyu" : FilterSeikyu = CInt(DataStr)
                    Case "filternyugai" : FilterNyuGai = CInt(DataStr)
                    Case "filterka" : FilterKa = DataStr
                    Case "filterka2type" : FilterKa2Type = CInt(DataStr)
                    Case "filterka2"
                        ' One line per department code.
                        ReDim Preserve FilterKa2(CInt(FilterKa2Cnt) + 1)
                        FilterKa2(CInt(FilterKa2Cnt)) = DataStr
                        FilterKa2Cnt = CStr(CInt(FilterKa2Cnt) + 1)
                    ' These flags become 1 only for the exact value "1". Anything else, including
                    ' "true", gives 0.
                    Case "filterrojin" : FilterRojin = If(DataStr = "1", 1, 0)
                    Case "filterkourei" : FilterKourei = If(DataStr = "1", 1, 0)
                    Case "filtertaisyoku" : FilterTaisyoku = If(DataStr = "1", 1, 0)
                    Case "filtermisyu" : FilterMisyu = If(DataStr = "1", 1, 0)
                    Case "filterkarteidst" : FilterKarteIDSt = DataStr
                    Case "filterkarteided" : FilterKarteIDEd = DataStr
                    Case "filtereditkarteid" : FilterEditKarteID = If(DataStr = "1", 1, 0)
                    Case "filtersei" : FilterSei = CInt(DataStr)
                    Case "filternenreist" : FilterNenreiSt = CInt(DataStr)
                    Case "filternenreied" : FilterNenreiEd = CInt(DataStr)
                    Case "filterhoken" : FilterHoken = DataStr
                    Case "filterhokenjoken" : FilterHokenJoken = CInt(DataStr)
                    Case "filterkouhi"
                        ' filterkouhi needs at least two comma fields; fewer throw
                        ' IndexOutOfRangeException.
                        FilterKouhi(0) = Trim(Datas(0))
                        FilterKouhi(1) = Trim(Datas(1))
                    Case "filtertenst" : FilterTenSt = CInt(DataStr)
                    Case "filtertened" : FilterTenEd = CInt(DataStr)
                    Case "filtersyoki" : FilterSyoki = If(DataStr = "1", 1, 0)
                    Case "filternikkei" : FilterNikkei = If(DataStr = "1", 1, 0)
                    Case "filtermemo" : FilterMemo = If(DataStr = "1", 1, 0)
                    Case "filtertenken" : FilterTenken = CInt(DataStr)
                    Case "filtertenkenkekka" : FilterTenkenKekka = CInt(DataStr)
                    Case "filterjiyuu", "filtertokki"
                        ' Three places each, empty where unused.
                        For i = 0 To 2
                            If ParaStr = "filterjiyuu" Then FilterJiyuu(i) = Trim(Datas(i)) Else FilterTokki(i) = Trim(Datas(i))
                        Next
                    Case "filterhyojyunhutankubun" : FilterHyojyunHutanKubun = DataStr
                    Case "filterdpcnyuinkubun" : FilterDPCNyuinKubun = DataStr
                    Case "filtertanni" : FilterTanni = CInt(DataStr)
                    Case "filterjoken", "filterunmatch", "filterexceedday"
                        ' These three keys each need five comma-separated integers, one for each
                        ' of the five content groups.
                        For i = 0 To 4
                            Select Case ParaStr
                                Case "filterjoken" : FilterJoken(i) = CInt(Datas(i))
                                Case "filterunmatch" : FilterUnMatch(i) = CInt(Datas(i))
                                Case Else : FilterExceedDay(i) = CInt(Datas(i))
                            End Select
                        Next
                    Case "filtercontents1", "filtercontents2", "filtercontents3", "filtercontents4", "filtercontents5"
                        ' The last character of the key gives the group, e.g. "filtercontents3"
                        ' goes into Contents(2).
                        Contents(CInt(VB.Right(ParaStr, 1)) - 1).Add(DataStr)
                End Select
            Loop
        Finally
            FileClose(FileNum)
        End Try

        For i = 0 To 4
            ' FilterItemCount is written for every group, including those with no lines, where it
            ' becomes 0.
            FilterItemCount(i) = Contents(i).Count
            If Contents(i).Count = 0 Then Continue For
            ' The bounds are Count and 10, so the array has Count + 1 rows and 11 columns. The
            ' extra row and column 10 are never filled and keep their default value.
            Dim Rows(Contents(i).Count, 10) As String
            ' Ten columns a row; fewer throw.
            For k = 0 To Contents(i).Count - 1
                Dim Datas() As String = Split(Contents(i)(k), ",")
                For j = 0 To 9
                    ' Each part is trimmed, and parts past the tenth are ignored.
                    Rows(k, j) = Trim(Datas(j))
                Next
            Next
            Select Case i
                ' The whole new array replaces the previous group array. Groups with no lines are
                ' not assigned here.
                Case 0 : FilterContents1 = Rows
                Case 1 : FilterContents2 = Rows
                Case 2 : FilterContents3 = Rows
                Case 3 : FilterContents4 = Rows
                Case 4 : FilterContents5 = Rows
            End Select
        Next

        ' FilterName is the file name without folder or extension, e.g. "C:\flt\a.fst" gives "a".
        FilterName = Path.GetFileNameWithoutExtension(FilePath)
    End Sub

End Class
