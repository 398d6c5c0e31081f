' Handles the main form's View and Tool menu items, the Jyuran and mask toggles, the clock timer
' and the opening of receipt files. Each View handler treats its menu item's Checked value as the
' one record of state: it flips it, shows or hides the matching panels, and keeps any twin button
' or radio button in step. Changes that affect receipt content (Jyuran, Houbetu, master setup) end
' in RezeptDisp, and the Jyuran toggle first refreshes data with JyuranInfoGet. Opening files
' sorts the chosen paths into DPC coding files and receipt files; ReadCodingFile must succeed
' before ReadRezeptFile is called. ReadCodingFile fills the shared CodingData, CodingInfo and
' CodingInfo* arrays and sets CodingMax to the number of RE records.
Partial Public Class Form_Main
    Inherits Form

#Region "表示メニュー関連処理"

    ''' <summary>
    ''' The menu item and the toolbar button both call this handler, and both read state only from
    ''' mnuViewJyuran.Checked. MemoGet is called before the toggle so memo input is collected before
    ''' the view is rebuilt.
    ''' </summary>
    Private Sub mnuViewJyuran_Click( _
                        ByVal sender As System.Object, _
                        ByVal e As System.EventArgs) _
            Handles mnuViewJyuran.Click, btnJyuran.Click

        'メモの更新
        MemoGet()

        If mnuViewJyuran.Checked = False Then
            '表示メニューの中の「縦覧点検」がクリックされた
            'メニュー、ボタンを押下状態にする
            mnuViewJyuran.Checked = True
            btnJyuran.Checked = True
            ' With no receipts loaded (RezeptMax = 0), only the check marks change; JyuranInfoGet
            ' and RezeptDisp are skipped.
            If RezeptMax <> 0 Then
                JyuranInfoGet()
                RezeptDisp()
                ' DispRezeptNo is 1-based here, so receipt 1 is row 0. Column 32 holding "0" marks
                ' a receipt that is not part of this billing, and the user is told to move to
                ' another receipt.
                If (RezeptInfo(DispRezeptNo - 1, 32) = "0") Then
                    MsgBox("現在表示中のレセプトは今回請求分ではありません。" & vbCrLf & _
                           "前のレセプトまたは次のレセプトを表示し点検を行って下さい。" _
                           , MsgBoxStyle.Information, "縦覧点検")
                End If
            End If
        Else
            '表示メニューの中の「縦覧点検」がクリックされた
            'メニュー、ボタンの押下状態を解除する
            mnuViewJyuran.Checked = False
            btnJyuran.Checked = False
            ' Turning the view off also reloads and redraws, so the display goes back to the plain
            ' receipt view.
            If RezeptMax <> 0 Then
                JyuranInfoGet()
                RezeptDisp()
            End If
        End If
    End Sub

    Private Sub mnuViewHoubetu_Click( _
                        ByVal sender As System.Object, _
                        ByVal e As System.EventArgs) _
            Handles mnuViewHoubetu.Click

        ' RezeptDisp runs after either branch, even when no receipt is loaded, because
        ' tspHoubetu's visibility affects the display.
        If mnuViewHoubetu.Checked = False Then
            '表示メニューの中の「法別」がクリックされた
            'メニュー、ボタンを押下状態にする
            mnuViewHoubetu.Checked = True
            'レセプトツールバーの法別選択ボタンを表示する
            tspHoubetu.Visible = True
        Else
            '表示メニューの中の「法別」がクリックされた
            'メニュー、ボタンの押下状態を解除する
            mnuViewHoubetu.Checked = False
            'レセプトツールバーの法別選択ボタンを表示しない
            tspHoubetu.Visible = False
        End If

        '表示の更新
        Call RezeptDisp()

    End Sub

    Private Sub mnuViewFunctionGuide_Click( _
                        ByVal sender As System.Object, _
                        ByVal e As System.EventArgs) _
            Handles mnuViewFunctionGuide.Click

        ' Shows or hides the function guide panel to match the new check state.
        If mnuViewFunctionGuide.Checked = False Then
            '表示メニューの中の「ファンクションガイド」がクリックされた
            mnuViewFunctionGuide.Checked = True
            pnlFunctionGuide.Visible = True
        Else
            '表示メニューの中の「ファンクションガイド」がクリックされた
            mnuViewFunctionGuide.Checked = False
            pnlFunctionGuide.Visible = False
        End If
    End Sub

    Private Sub mnuViewSyobyoranMask_Click( _
                        ByVal sender As System.Object, _
                        ByVal e As System.EventArgs) _
            Handles mnuViewSyobyoranMask.Click, lblSyobyoranMask.Click

        ' Checked = True means the column is masked. Masking hides pnlRightC and shows
        ' pnlSinryoDay in its place, and unmasking swaps them back. The label's click goes through
        ' the same menu state.
        If mnuViewSyobyoranMask.Checked = True Then
            '表示メニューの中の「傷病名マスク」がクリックされた(マスク解除)
            pnlRightC.Visible = True
            mnuViewSyobyoranMask.Checked = False
            pnlSinryoDay.Visible = False
        Else
            '表示メニューの中の「傷病名マスク」がクリックされた(マスク)
            pnlRightC.Visible = False
            mnuViewSyobyoranMask.Checked = True
            pnlSinryoDay.Visible = True
        End If
    End Sub

    Private Sub mnuViewRyoyoKyuhuranMask_Click( _
                        ByVal sender As System.Object, _
                        ByVal e As System.EventArgs) _
            Handles mnuViewRyoyoKyuhuranMask.Click, lblRyoyoKyuhuranMask.Click

        ' Masking simply hides pnlRyoyoKyuhu, and there is no replacement panel. Checked = True
        ' means masked.
        If mnuViewRyoyoKyuhuranMask.Checked = True Then
            '表示メニューの中の「療養給付欄マスク」がクリックされた(マスク解除)
            pnlRyoyoKyuhu.Visible = True
            mnuViewRyoyoKyuhuranMask.Checked = False
        Else
            '表示メニューの中の「療養給付欄マスク」がクリックされた(マスク)
            pnlRyoyoKyuhu.Visible = False
            mnuViewRyoyoKyuhuranMask.Checked = True
        End If
    End Sub

    Private Sub mnuViewMemoranMask_Click( _
                        ByVal sender As System.Object, _
                        ByVal e As System.EventArgs) _
            Handles mnuViewMemoranMask.Click, btnDispMemoError.Click, lblMemoranMask.Click

        ' The button's Checked is always the opposite of the menu's Checked (button pressed = memo
        ' shown). The vertical splitter is hidden together with the panel so no empty divider is
        ' left.
        If mnuViewMemoranMask.Checked = True Then
            '表示メニューの中の「メモ欄マスク」がクリックされた(マスク解除)
            pnlMemoError.Visible = True
            btnDispMemoError.Checked = True
            mnuViewMemoranMask.Checked = False
            splMemoErrorTate.Visible = True
        Else
            '表示メニューの中の「メモ欄マスク」がクリックされた(マスク)
            pnlMemoError.Visible = False
            btnDispMemoError.Checked = False
            mnuViewMemoranMask.Checked = True
            'メモエラー欄の縦分割を非表示とする。
            splMemoErrorTate.Visible = False
        End If
    End Sub

    Private Sub mnuViewTRanChange_Click( _
                        ByVal sender As System.Object, _
                        ByVal e As System.EventArgs) _
            Handles mnuViewTRanChange.Click, lblTRanChange.Click

        ' Checked = False means the score panel is showing, so a click switches to the
        ' disease-name side. RezeptType 3 shows the DPC basic-info panel instead of the disease
        ' panel. The radio buttons are set too, so LeftDispChange reads the same state.
        If mnuViewTRanChange.Checked = False Then
            '表示メニューの中の「点数情報欄変更」がクリックされた -> "傷病名"に変更する
            If RezeptType = 3 Then
                rdiTChangeDPCKiso.Checked = True
                pnlTDPCKiso.Visible = True
                pnlTSyobyo.Visible = False
                pnlTGairai.Visible = False
                pnlTNyuin.Visible = False
                mnuViewTRanChange.Checked = True
            Else
                rdiTChangeSyobyo.Checked = True
                pnlTSyobyo.Visible = True
                pnlTGairai.Visible = False
                pnlTNyuin.Visible = False
                pnlTDPCKiso.Visible = False
                mnuViewTRanChange.Checked = True
            End If
        Else
            '表示メニューの中の「点数情報欄変更」がクリックされた -> "点数情報"に変更する
            Select Case RezeptType
                Case 1
                    rdiTChangeTensu.Checked = True
                    pnlTGairai.Visible = True
                    pnlTNyuin.Visible = False
                    pnlTSyobyo.Visible = False
                    pnlTDPCKiso.Visible = False
                Case 2
                    rdiTChangeTensu.Checked = True
                    pnlTNyuin.Visible = True
                    pnlTGairai.Visible = False
                    pnlTSyobyo.Visible = False
                    pnlTDPCKiso.Visible = False
                Case 3
                    rdiTChangeTensu.Checked = True
                    pnlTNyuin.Visible = True
                    pnlTDPCKiso.Visible = False
                    pnlTGairai.Visible = False
                    pnlTSyobyo.Visible = False
            End Select

            mnuViewTRanChange.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Handles clicks on the three radio buttons. Whichever is checked decides the single visible
    ''' panel, and mnuViewTRanChange.Checked is updated so the next menu click toggles the other
    ''' way. The DPC branch leaves the menu check as it was.
    ''' </summary>
    Private Sub LeftDispChange( _
                        ByVal sender As System.Object, _
                        ByVal e As System.EventArgs) _
            Handles rdiTChangeSyobyo.Click, rdiTChangeTensu.Click, rdiTChangeDPCKiso.Click
        If rdiTChangeTensu.Checked = True Then
            '「点数情報」をクリックされた -> 点数情報欄を表示する
            Select Case RezeptType
                Case 1
                    '外来(Rp)、在宅(Rp2)
                    pnlTGairai.Visible = True
                    pnlTNyuin.Visible = False
                    pnlTSyobyo.Visible = False
                    pnlTDPCKiso.Visible = False
                Case 2, 3
                    pnlTNyuin.Visible = True
                    pnlTGairai.Visible = False
                    pnlTSyobyo.Visible = False
                    pnlTDPCKiso.Visible = False
            End Select

            mnuViewTRanChange.Checked = False
        ElseIf rdiTChangeSyobyo.Checked = True Then
            '「傷病名」をクリックされた -> 傷病名欄を表示する
            pnlTSyobyo.Visible = True
            pnlTGairai.Visible = False
            pnlTNyuin.Visible = False
            pnlTDPCKiso.Visible = False
            mnuViewTRanChange.Checked = True
        Else
            '「DPC基礎情報」をクリックされた -> DPC基礎情報欄を表示する
            pnlTDPCKiso.Visible = True
            pnlTGairai.Visible = False
            pnlTNyuin.Visible = False
            pnlTSyobyo.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The timer is stopped while the status text is updated and then restarted. "H:mm" gives an
    ''' unpadded hour, for example 9:05 or 14:30.
    ''' </summary>
    Private Sub timTime_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timTime.Tick
        timTime.Enabled = False
        stsTime.Text = Format(Now, "H:mm")
        timTime.Enabled = True
    End Sub

#End Region

#Region "ツールメニュー関連処理"

    Private Sub mnuToolUserAdmin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolUserAdmin.Click
        ' Permission is checked only when one of the two special modes is on. Otherwise anyone may
        ' go on to the confirmation prompt.
        If SpecialAdminMode = 1 Or SpecialUserID = 1 Then
            Dim allowAdminChange As Boolean = True

            '管理者用で運用している場合
            If SpecialAdminMode = 1 And My.Computer.FileSystem.FileExists(ProcPath & "Admin.key") = False Then
                allowAdminChange = False
            End If

            'ユーザー固定で運用している場合
            If SpecialUserID = 1 And SpecialUserIDName <> Trim(Environment.UserName) Then
                allowAdminChange = False
            End If

            If allowAdminChange = False Then
                MsgBox("利用者設定を変更することはできません。" & vbCrLf & _
                       "管理者へお問い合わせください。", MsgBoxStyle.Critical, "利用者設定")
                Exit Sub
            End If
        End If

        ' Clicking when already in admin mode does nothing. DefaultButton2 makes No the default
        ' answer, and only Yes shows the four setup menus and the tsmLine1 separator.
        If mnuToolUserAdmin.Checked = False Then
            '「利用者設定」を"管理者"に変更する
            If MsgBox("利用者設定を管理者に変更すると、誤操作等によりすべてのユーザーが利用できなくなる場合があります。" & vbCrLf & _
                      "管理者に変更してもよろしいですか？", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + _
                      MsgBoxStyle.DefaultButton2, "利用者設定") = MsgBoxResult.Yes Then
                mnuToolUserGeneral.Checked = False
                mnuToolUserAdmin.Checked = True
                mnuToolNetPathSetup.Visible = True
                mnuToolMasterFileSetup.Visible = True
                mnuToolRezeptFileSetup.Visible = True
                mnuToolSpecialSetup.Visible = True
                tsmLine1.Visible = True
            End If
        End If
    End Sub

    Private Sub mnuToolUserGeneral_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolUserGeneral.Click
        ' Undoes the admin switch by hiding the same five menu items. Clicking when already
        ' general does nothing and shows no message.
        If mnuToolUserGeneral.Checked = False Then
            '「利用者設定」を"一般"に変更する
            mnuToolUserGeneral.Checked = True
            mnuToolUserAdmin.Checked = False
            mnuToolNetPathSetup.Visible = False
            mnuToolMasterFileSetup.Visible = False
            mnuToolRezeptFileSetup.Visible = False
            mnuToolSpecialSetup.Visible = False
            tsmLine1.Visible = False
            MsgBox("利用者設定を一般に変更しました。", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "利用者設定")
        End If
    End Sub

    Private Sub mnuToolMasterFileSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolMasterFileSetup.Click
        Dim SetupForm As New Form_MasterSetup

        ' SetupFlag is cleared before the modal dialog. A True value after it closes is read as a
        ' request to save. The main form is hidden while the dialog is open.
        SetupFlag = False
        Visible = False
        SetupForm.ShowDialog()
        Visible = True

        If SetupFlag = True Then
            Cursor = Cursors.WaitCursor
            ' WriteSetup runs under a wait cursor. MstNenGetu is then overwritten and the display
            ' is rebuilt so it reflects the new master settings.
            WriteSetup()
            Cursor = Cursors.Default
            MsgBox("設定情報を更新しました！", MsgBoxStyle.Information, "基本マスタファイル設定")

            MstNenGetu = "99999"

            RezeptDisp()
        End If
    End Sub

#End Region

#Region "ファイル（F）メニュー関連処理"

    Private Sub mnuFileRezeptOpen_Click( _
                        ByVal sender As System.Object, _
                        ByVal e As System.EventArgs) _
            Handles mnuFileRezeptOpen.Click

        Dim FDPath() As String
        Dim FPath As String

        ' The memo check runs only when receipts are loaded. Answering Yes cancels the open so the
        ' memo list can be saved first, and No goes on and opens the files.
        If RezeptMax <> 0 Then
            'メモリストの書き込み
            MemoGet()
            If MemoCheck() Then
                If MsgBox("メモが入力されています。" & vbCrLf & _
                          "レセプトファイルを開く前にメモリストを保存しますか？", MsgBoxStyle.YesNo + MsgBoxStyle.Information, _
                          "レセプトファイルを直接開く") = MsgBoxResult.Yes Then
                    Exit Sub
                End If
            End If
        End If

        'レセプトファイル参照用ダイアログ表示処理
        With OpenFileDialog1
            .InitialDirectory = OFD_RezeptFolder
            .CheckFileExists = True
            .Title = "レセプトファイルを選択してください。"
            .Filter = "レセプトファイル (*.uke;*.dpc)|*.uke;*.dpc|すべてのファイル (*.*)|*.*"
            .FilterIndex = 1
            .Multiselect = True
            ' FileName is cleared so the previous selection does not carry over. Several .uke and
            ' .dpc files can be chosen at once.
            .FileName = ""

            If .ShowDialog() = DialogResult.Cancel Then
                'キャンセルボタンクリック時
                Exit Sub
            End If
            FDPath = .FileNames()
        End With
        ' Remembers the folder up to and including the last backslash, for example C:\data\a.uke
        ' becomes C:\data\, as the next starting folder.
        If Trim(FDPath(0)) <> "" Then
            '前回使用したフォルダを記憶する
            OFD_RezeptFolder = Mid(FDPath(0), 1, InStrRev(FDPath(0), "\"))
        End If
        '画面更新要求
        Refresh()

        FCCnt = 0
        FRCnt = 0
        ' The first pass only counts files by the last three characters of the trimmed, lowercased
        ' path, so A.UKE counts as uke. Other extensions are ignored in both passes.
        For Each FPath In FDPath
            Select Case Microsoft.VisualBasic.Right(Trim(LCase(FPath)), 3)
                Case "dpc"
                    FCCnt += 1
                Case "uke"
                    FRCnt += 1
            End Select
        Next

        'ファイルパステーブルは使う時だけ
        ReDim FCPath(FCCnt)
        ' ReDim with the count as upper bound leaves one unset element after the last path.
        ' ReadCodingFile stops at the first element equal to an empty string, which an unset
        ' String element is in VB.
        ReDim FRPath(FRCnt)

        FCCnt = 0
        FRCnt = 0
        CodingCnt = 0
        ' The second pass fills the arrays in selection order, using the counters again as
        ' indexes.
        For Each FPath In FDPath
            Select Case Microsoft.VisualBasic.Right(Trim(LCase(FPath)), 3)
                Case "dpc"
                    FCPath(FCCnt) = Trim(FPath)
                    FCCnt += 1
                Case "uke"
                    FRPath(FRCnt) = Trim(FPath)
                    FRCnt += 1
            End Select
        Next

        ' Receipt files are required. Coding files are read first, and a failed coding read stops
        ' the receipt read.
        If FRCnt <> 0 Then
            Dim DPCReadFlag As Boolean = True
            If FCCnt <> 0 Then
                DPCReadFlag = ReadCodingFile(FCPath, 1)
            End If
            If DPCReadFlag = True Then
                ReadRezeptFile(FRPath, 1)
            End If
        Else
            MsgBox("DPCコーディングファイルのみの読み込みはできません。" & vbCrLf & _
                   "レセプトファイルを含めて指定して下さい。", MsgBoxStyle.Information, "レセプトファイルを直接開く")
        End If

    End Sub

    ''' <summary>
    ''' Works in two phases. First it loads every line of every coding file into CodingData,
    ''' recording each file's path, size and timestamp. Then it parses those lines into one
    ''' CodingInfo row per RE record. Returns False after showing a message on any failure.
    ''' </summary>
    Private Function ReadCodingFile( _
                ByVal FPath() As String, _
                ByVal DispFlag As Integer)
        '機能：DPCコーディングファイル読み込み処理
        '引数：FPath() - コーディングファイル名（複数対応）
        '戻値：True  - 正常
        '      False - 異常終了

        Dim FPathData As String
        Dim CodingBuf() As String

        Dim CodingLineCnt As Integer
        Dim CodingBufCnt As Integer
        Dim ItakuCnt As Integer

        Dim Idx As Integer

        Dim CodingLineBuf() As String
        Dim CodingItakuCode As String

        Dim CodingSeikyuGetu As String

        ' Code page 0 selects the system default ANSI encoding, used to read the files.
        Dim SJISEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding(0)

        ' Nothing is read until the basic master is configured.
        If MasterFile(0, 0) = "" Then
            'マスタ未設定
            MsgBox("基本マスタが設定されていません。先に設定を行ってください。", _
                    MsgBoxStyle.Information, "レセプトファイル読み込み")
            ReadCodingFile = False
            Exit Function
        End If

        'マウスポインタを待機中表示にする
        Cursor = Cursors.WaitCursor

        'レセプトのタイプによる表示切替
        pnlTenkenKekkaArea.Visible = False
        mnuViewTenkenKekka.Visible = False
        mnuViewTenkenKekkaLine.Visible = False

        FilterSyubetu = 0
        btnFilterSet.Enabled = True
        mnuFindFilterSet.Enabled = True
        btnFilterSet.BackColor = Color.LightGreen
        btnReleaseFilterSet.Enabled = False
        mnuFindFilterRelease.Enabled = False
        btnReleaseFilterSet.BackColor = SystemColors.Control
        FilterSet = False

        CodingLineCnt = 0
        CodingBufCnt = 0
        ItakuCnt = 0
        CodingInfoCnt = 0
        CodingCnt = 0

        ' Each array starts with upper bound 1 and grows with ReDim Preserve to CodingCnt + 1 per
        ' file, so there is always one spare slot after the last recorded file.
        ReDim CodingInfoPath(1)
        ReDim CodingInfoSize(1)
        ReDim CodingInfoDate(1)

        '取り込み対象のコーディングファイル名・サイズ・更新日時を記録する
        Try
            For Each FPathData In FPath
                If FPathData = "" Then
                    Exit For
                End If

                stsStatusStr.Text = FPathData & " DPCコーディングファイル読み込み中..."

                ' An empty file makes CodingBuf(0) fail. The Catch below reports that as a read
                ' error.
                CodingBuf = System.IO.File.ReadAllLines(FPathData, SJISEnc)
                ' The first line must start with "IR," or "RE,". Any other file aborts the whole
                ' read, but entries recorded for earlier files stay in CodingInfoPath and the
                ' related arrays.
                If Mid(CodingBuf(0), 1, 3) <> "IR," And Mid(CodingBuf(0), 1, 3) <> "RE," Then
                    MsgBox("DPCコーディングファイルの読み込みに失敗しました。" & vbCrLf & _
                    "指定された " & FPathData & " は正しいDPCコーディングファイルではありません。", _
                    MsgBoxStyle.Exclamation, "レセプトファイル読み込み")
                    '画面表示を元に戻す。
                    stsStatusStr.Text = ""
                    Cursor = Cursors.Default

                    Return False
                Else
                    ReDim Preserve CodingInfoPath(CodingCnt + 1)
                    ReDim Preserve CodingInfoSize(CodingCnt + 1)
                    ReDim Preserve CodingInfoDate(CodingCnt + 1)

                    CodingInfoPath(CodingCnt) = FPathData

                    'コーディングファイルのサイズ
                    CodingInfoSize(CodingCnt) = My.Computer.FileSystem.GetFileInfo(FPathData).Length

                    '更新日時は、汎用性を考慮して変数に直接代入せず更に値を取り出せるように
                    '"タイムスタンプ"として保持する。
                    CodingInfoDate(CodingCnt) = FileDateTime(FPathData)

                    CodingCnt += 1
                End If

                ' Grows CodingData to hold this file after the lines already stored. For example,
                ' a first file of 10 lines gives bounds 0–9, and a second file of 5 lines then
                ' gives an upper bound of 10 + 4 = 14.
                ReDim Preserve CodingData(CodingBufCnt + UBound(CodingBuf))
                For Idx = 0 To UBound(CodingBuf)
                    ' RE lines are counted here only to size CodingInfo before parsing.
                    If Mid(CodingBuf(Idx), 1, 2) = "RE" Then
                        ItakuCnt += 1
                    End If
                    CodingData(CodingBufCnt) = CodingBuf(Idx)
                    CodingBufCnt += 1
                Next

            Next
        Catch ex As Exception
            MsgBox("DPCコーディングファイルの読み込み中にエラーが発生しました。" & vbCrLf & _
                    ex.Message, MsgBoxStyle.Critical, "レセプトファイル読み込み")
            '画面表示を元に戻す。
            stsStatusStr.Text = ""
            Cursor = Cursors.Default

            Return False
        End Try

        stsStatusStr.Text = "DPCコーディングデータ解析中..."

        stsStatusBar.Refresh()

        ' Rows run from 0 to ItakuCnt, one more than there are RE records, and columns run from 0
        ' to 14.
        ReDim CodingInfo(ItakuCnt, 14)

        CodingSeikyuGetu = ""
        ItakuCnt = 0
        SeikyuNenGetu = ""
        CodingItakuCode = ""
        Try
            For CodingLineCnt = 0 To CodingBufCnt - 1
                ' Double quotes are removed before splitting on commas, so fields are taken purely
                ' by their comma position.
                CodingLineBuf = Split(Replace(CodingData(CodingLineCnt), """", ""), ",")

                Select Case CodingLineBuf(0)
                    ' The IR header's values are kept and applied to every RE record that follows
                    ' it, until the next IR line.
                    Case "IR"
                        CodingSeikyuGetu = CodingLineBuf(5)
                        ModuleMain.SyaKokuNow = CodingLineBuf(1)
                        CodingItakuCode = SEItoWA(CodingLineBuf(7))

                    Case "RE"
                        'レセプトレコード
                        ItakuCnt += 1

                        ' Column 0 stores the record's index in CodingData, so later code can find
                        ' the raw line again.
                        CodingInfo(ItakuCnt - 1, 0) = CodingLineCnt
                        CodingInfo(ItakuCnt - 1, 1) = CodingLineBuf(1)
                        ' Numeric values are normalized through Decimal, so "00123" is stored as
                        ' "123". Non-numeric text is kept as it is.
                        If IsNumeric(CodingLineBuf(13)) Then
                            CodingInfo(ItakuCnt - 1, 2) = CStr(CDec(CodingLineBuf(13)))
                        Else
                            CodingInfo(ItakuCnt - 1, 2) = CodingLineBuf(13)
                        End If
                        CodingInfo(ItakuCnt - 1, 3) = SyaKokuNow
                        CodingInfo(ItakuCnt - 1, 4) = ""
                        CodingInfo(ItakuCnt - 1, 5) = ""
                        CodingInfo(ItakuCnt - 1, 6) = SEItoWA(CodingLineBuf(3))
                        ' If field 17 is empty, the billing month from the latest IR line is used.
                        If CodingLineBuf(17) <> "" Then
                            CodingInfo(ItakuCnt - 1, 7) = CodingLineBuf(17)
                        Else
                            CodingInfo(ItakuCnt - 1, 7) = CodingSeikyuGetu
                        End If

                        ' A RE line with fewer than 18 fields fails on the indexes above. The
                        ' Catch then shows the offending record.
                        CodingInfo(ItakuCnt - 1, 8) = CodingLineBuf(2)
                        CodingInfo(ItakuCnt - 1, 9) = SEItoWA(CodingLineBuf(8))
                        CodingInfo(ItakuCnt - 1, 10) = ""
                        CodingInfo(ItakuCnt - 1, 11) = ""
                        CodingInfo(ItakuCnt - 1, 12) = ""
                        CodingInfo(ItakuCnt - 1, 13) = ""
                        CodingInfo(ItakuCnt - 1, 14) = CodingItakuCode


                    Case "HO"
                        ' HO and KO lines fill the row of the latest RE record. If one comes
                        ' before any RE line, the index becomes -1 and parsing fails.
                        CodingInfo(ItakuCnt - 1, 4) = CodingLineBuf(1)

                    Case "KO"
                        'ＤＰＣレセプトの場合、１つのレセプトに対し複数の公費の記録があるのでそれを連結する。
                        'コードだけなので単純連結とする。
                        CodingInfo(ItakuCnt - 1, 5) = CodingInfo(ItakuCnt - 1, 5) & Mid(CodingLineBuf(1), 1, 2)
                        ' The full KO codes go into the first empty column among 10 to 13. A fifth
                        ' or later code appears only in column 5.
                        If CodingInfo(ItakuCnt - 1, 10) = "" Then
                            CodingInfo(ItakuCnt - 1, 10) = CodingLineBuf(1)
                        ElseIf CodingInfo(ItakuCnt - 1, 11) = "" Then
                            CodingInfo(ItakuCnt - 1, 11) = CodingLineBuf(1)
                        ElseIf CodingInfo(ItakuCnt - 1, 12) = "" Then
                            CodingInfo(ItakuCnt - 1, 12) = CodingLineBuf(1)
                        ElseIf CodingInfo(ItakuCnt - 1, 13) = "" Then
                            CodingInfo(ItakuCnt - 1, 13) = CodingLineBuf(1)
                        End If
                End Select

            Next

        Catch ex As Exception
            MsgBox("DPCコーディングファイルの解析中、以下のレコードでエラーが発生しました。" & vbCrLf & _
                    CodingData(CodingLineCnt) & vbCrLf & _
                    ex.Message, MsgBoxStyle.Critical, "レセプトファイル読み込み")
            '画面表示を元に戻す。
            stsStatusStr.Text = ""
            Cursor = Cursors.Default

            Return False
        End Try

        ' CodingMax is the number of filled rows, which is one less than the row count of
        ' CodingInfo.
        CodingMax = ItakuCnt

        '画面表示を元に戻す。
        stsStatusStr.Text = ""
        Cursor = Cursors.Default

        'コーディングファイル読み込み処理に成功した。
        Return True

    End Function


#End Region

End Class
