' Runs the main form's search, settings, file-opening, memo and filter commands over the shared
' RezeptInfo table, which has one row per loaded receipt and fixed-meaning columns. Each search
' handler puts its query in SrcKarteNo, SrcName or SrcBirth and sets SrcMode, then shows
' Form_RezeptFind modally. After that dialog closes, the handler reads SrcRezeptNo and calls
' MemoGet before moving the display. The settings and file dialogs report back through SetupFlag
' and ReadRezeptFlag, which are cleared before the dialog opens and tested after it closes. Column
' 33 marks reference mode and column 4 marks filter visibility, and DispRezeptNoCheck reads both
' to choose which receipt to show.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO.Stream
Imports System.IO.StreamReader
Imports System.IO.Directory
Imports Microsoft.VisualBasic

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region "このソースの機能"
    ' ネットワークフォルダ設定
    ' カルテ番号検索
    ' 氏名検索
    ' 生年月日検索
    ' レセプトファイル設定
    ' レセプトファイル選択＆読み込み
#End Region
#Region "表示部分の切り替え（イベント）"

    '-------------------------------------------------------------------
    ' すべて選択（解除）ボタン
    ' 機能      :ボタンがクリックされた時に、すべてをチェックON、OFFする
    '            また、すべて解除（選択）のキャプションの切り替えも行う
    ' 返り値    :なし
    '-------------------------------------------------------------------
    Private Sub tsbDispReleaseAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDispReleaseAll.Click
        ' The button's own caption serves as the toggle state: when it reads "すべて解除", all twelve
        ' display buttons are unchecked and the caption flips, so the next click checks them all
        ' again.
        If tsbDispReleaseAll.Text = "すべて解除" Then
            tsbDisp11.Checked = False
            tsbDisp13.Checked = False
            tsbDisp14.Checked = False
            tsbDisp20.Checked = False
            tsbDisp30.Checked = False
            tsbDisp40.Checked = False
            tsbDisp50.Checked = False
            tsbDisp60.Checked = False
            tsbDisp70.Checked = False
            tsbDisp80.Checked = False
            tsbDisp90.Checked = False
            tsbDisp97.Checked = False
            tsbDispReleaseAll.Text = "すべて選択"
        Else
            tsbDisp11.Checked = True
            tsbDisp13.Checked = True
            tsbDisp14.Checked = True
            tsbDisp20.Checked = True
            tsbDisp30.Checked = True
            tsbDisp40.Checked = True
            tsbDisp50.Checked = True
            tsbDisp60.Checked = True
            tsbDisp70.Checked = True
            tsbDisp80.Checked = True
            tsbDisp90.Checked = True
            tsbDisp97.Checked = True
            tsbDispReleaseAll.Text = "すべて解除"
        End If
        ' The display is redrawn after the toggle so that the new checked states, as read through
        ' HoubetuDispCheck, take effect at once.
        Call RezeptDisp() 'レセプト内容表示
    End Sub

    ''' <summary>
    ''' Maps a Sinku code to one of the display toggle buttons and returns that button's checked
    ''' state. Ranges share a button: 12 follows tsbDisp11 and 25 follows tsbDisp20. Any code
    ''' outside the listed cases, such as 15 or 0, falls through and returns False, so it is never
    ''' shown.
    ''' </summary>
    Private Function HoubetuDispCheck(ByVal Sinku As Integer) As Boolean
        Select Case Sinku
            Case 11, 12
                If tsbDisp11.Checked = False Then Return False
                Return True
            Case 13
                If tsbDisp13.Checked = False Then Return False
                Return True
            Case 14
                If tsbDisp14.Checked = False Then Return False
                Return True
            Case 20 To 28
                If tsbDisp20.Checked = False Then Return False
                Return True
            Case 31 To 33
                If tsbDisp30.Checked = False Then Return False
                Return True
            Case 40
                If tsbDisp40.Checked = False Then Return False
                Return True
            Case 50, 54
                If tsbDisp50.Checked = False Then Return False
                Return True
            Case 60
                If tsbDisp60.Checked = False Then Return False
                Return True
            Case 70
                If tsbDisp70.Checked = False Then Return False
                Return True
            Case 80
                If tsbDisp80.Checked = False Then Return False
                Return True
            Case 90, 92
                If tsbDisp90.Checked = False Then Return False
                Return True
            Case 97
                If tsbDisp97.Checked = False Then Return False
                Return True
        End Select

        Return False
    End Function
#End Region

#Region "ネットワークフォルダ設定"
    '-----------------------------------------------------------------------------
    'メニューのオプション→「ネットワークフォルダ設定(&N)」をクリック
    Private Sub mnuToolNetPathSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolNetPathSetup.Click
        NetPathChange()
    End Sub

    '-----------------------------------------------------------------------------
    Private Sub NetPathChange()
        ' DefaultButton2 makes No the default answer, so pressing Enter cancels without opening
        ' the setup dialog.
        If MsgBox("この端末のみで使用する場合は、設定の必要がありません。" & vbCrLf & _
                   "イントラネット等を介して、複数のユーザーが使用する場合は、" & vbCrLf & _
                   "すべてのユーザーがアクセスできるフォルダの指定を行ってください。" & vbCrLf & _
                   "処理を続行しますか？", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "ネットワークフォルダ設定") = MsgBoxResult.No Then Return
        ' SetupFlag is cleared before the dialog opens, so it is True afterwards only if
        ' Form_NetworkSetup set it; closing the dialog any other way leaves the settings
        ' untouched.
        SetupFlag = False
        Dim SetupF As New Form_NetworkSetup()
        SetupF.ShowDialog()
        If Not SetupFlag Then Return

        ' The settings are read back before WriteSetupUser runs, so the user-level write works
        ' from what the dialog just saved.
        Call ReadSetup()

        Me.Cursor = Cursors.WaitCursor
        Call WriteSetupUser()
        Me.Cursor = Cursors.Default

        MsgBox("設定情報を更新しました！", MsgBoxStyle.Information, "ネットワークフォルダ設定")

    End Sub

#End Region
#Region "カルテ番号検索"
    '-----------------------------------------------------------------------------
    Private Sub KarteNoSearch(ByVal RetStr As String)
        'カルテ番号検索処理１
        'レセプトファイルが１件でも読み込まれているか？
        If RezeptMax = 0 Then
            MsgBox("レセプトファイルが開かれていません", MsgBoxStyle.Critical, "カルテ番号検索")
            Return
        End If
        ' The value "0" means that no number was supplied, so the user is prompted and the textbox
        ' value is offered as the default; a cancelled prompt returns "" and stops here just as
        ' "0" does.
        If RetStr = "0" Then
            RetStr = InputBox("検索するカルテ番号を入力してください。", "カルテ番号検索", txtKarteNo.Text)
            RetStr = StrConv(RetStr, VbStrConv.Narrow) '半角へ
            If RetStr = "" Or RetStr = "0" Then Return
        End If
        '検索するカルテ番号を変数に退避
        SrcKarteNo = RetStr
        '対象データの読込
        SrcMode = 1
        ' Form_RezeptFind is shown modally and reads SrcMode and SrcKarteNo; once it closes,
        ' SrcRezeptNo is checked for a 1-based receipt number.
        Dim R_Find As New Form_RezeptFind()
        R_Find.ShowDialog()
        '表示するデータがあればメモリーの読込
        If SrcRezeptNo <> 0 And SrcRezeptNo <> CInt(txtDispRezeptNow.Text) Then
            Call MemoGet()
            DispRezeptNo = SrcRezeptNo
            txtDispRezeptNow.Text = SrcRezeptNo
            Call GetMeisai(RezeptInfo(SrcRezeptNo - 1, 0), 0)
        End If
    End Sub

    ''' <summary>
    ''' Starts reference mode from the displayed receipt by searching for the same patient's karte
    ''' number.
    ''' </summary>
    Private Sub btnRezeptGuide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRezeptGuide.Click
        ' The current receipt and detail-combo index are saved only when the return button is
        ' disabled, that is, on the first jump. Later jumps keep the original place, so the return
        ' button comes back to where reference began.
        If btnReturnRezeptGuide.Enabled = False Then
            CheckRezeptNo = DispRezeptNo
            DispRezeptContentsBakNo = cmbDispMeisai.SelectedIndex
        End If
        ' SearchFlag is reset before the search and SansyoFlag is held True only while
        ' KarteNoSearch runs; the return button is enabled only if SearchFlag came back True and a
        ' receipt was found.
        SearchFlag = False
        SansyoFlag = True
        SrcRezeptNoFil = DispRezeptNo
        ' Column 28 is used as the search key when it is filled, otherwise column 5. Either value
        ' is passed as-is, so an empty or "0" key would trigger the input prompt inside
        ' KarteNoSearch.
        If RezeptInfo(CheckRezeptNo - 1, 28) = "" Then
            KarteNoSearch(RezeptInfo(CheckRezeptNo - 1, 5))
        Else
            KarteNoSearch(RezeptInfo(CheckRezeptNo - 1, 28))
        End If
        If SearchFlag = True And btnReturnRezeptGuide.Enabled = False And SrcRezeptNo <> 0 Then
            btnReturnRezeptGuide.BackColor = Color.Pink
            btnReturnRezeptGuide.Enabled = True
        End If
        SansyoFlag = False
    End Sub

    ''' <summary>
    ''' Leaves reference mode: clears every row's column 33 and redisplays the receipt number and
    ''' detail index saved when reference started.
    ''' </summary>
    Private Sub btnReturnRezeptGuide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReturnRezeptGuide.Click
        'メモの取得
        Call MemoGet()
        SansyoInfoClear()
        DispRezeptNo = CheckRezeptNo
        txtDispRezeptNow.Text = CheckRezeptNo
        Call GetMeisai(CheckRezeptNo, DispRezeptContentsBakNo)
    End Sub

    ''' <summary>
    ''' Blanking column 33 on every row ends reference mode. DispRezeptNoCheck then falls back to
    ''' the column 4 filter values, and the filter setup test on row 0 no longer sees reference
    ''' mode.
    ''' </summary>
    Private Sub SansyoInfoClear()
        Me.Cursor = Cursors.WaitCursor
        Dim Cnt As Integer
        For Cnt = 0 To RezeptMax - 1
            RezeptInfo(Cnt, 33) = ""
        Next
        SansyoCnt = 0
        btnReturnRezeptGuide.BackColor = System.Drawing.SystemColors.Control
        btnReturnRezeptGuide.Enabled = False
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub mnuFindKarteNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFindKarteNo.Click
        'カルテ番号検索処理２（メニューのカルテ番号検索のクリック）
        KarteNoSearch("0")
    End Sub

    ''' <summary>
    ''' Only the Enter key (Chr(13)) starts a search; every other keystroke is ignored here.
    ''' </summary>
    Private Sub txtKarteNo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKarteNo.KeyPress
        'カルテ番号検索処理３（ツールバーのテキストボックスでリターンキーが押された時）
        If e.KeyChar <> Chr(13) Then Return
        Dim StrWork As String
        StrWork = txtKarteNo.Text
        SrcRezeptNoFil = 0
        ' Numeric input goes through CDec and back to a string, which drops leading zeros, so
        ' "00123" becomes "123"; any other input is only trimmed.
        If IsNumeric(StrWork) Then
            StrWork = CDec(StrWork)
        Else
            StrWork = Trim(StrWork)
        End If
        ' For empty input or zero, the box beeps and is restored to the displayed receipt's column
        ' 5 value instead of searching.
        If StrWork = "" Or StrWork = "0" Then
            Beep()
            txtKarteNo.Text = RezeptInfo(DispRezeptNo - 1, 5)
            Return
        Else
            Call KarteNoSearch(MakeKarteNo(StrWork, 1))
        End If


    End Sub

#End Region
#Region "氏名検索"
    '-----------------------------------------------------------------------------
    Private Sub mnuFindName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFindName.Click
        '氏名検索処理
        'レセプトファイルが１件でも読み込まれているか？
        If RezeptMax = 0 Then
            MsgBox("レセプトファイルが開かれていません", MsgBoxStyle.Critical, "氏名検索")
            Return
        End If
        Dim RetStr As String
        ' An empty reply, whether cancelled or blank, ends the name search before any shared state
        ' is changed.
        RetStr = InputBox("検索する氏名（または氏名の一部）を入力してください", "氏名検索")
        If RetStr = "" Then Return
        '検索する氏名を変数に退避
        SrcName = RetStr
        ''検索モードの退避（漢字氏名部分一致検索）
        SrcMode = 2
        If Len(SrcName) = 0 Then Return
        ''該当データの読込
        Dim R_Find As New Form_RezeptFind()
        R_Find.ShowDialog()
        '表示するデータがあればメモリーの読込
        If SrcRezeptNo <> 0 And SrcRezeptNo <> CInt(txtDispRezeptNow.Text) Then
            Call MemoGet()
            DispRezeptNo = SrcRezeptNo
            txtDispRezeptNow.Text = SrcRezeptNo
            Call GetMeisai(RezeptInfo(SrcRezeptNo - 1, 0), 0)
        End If
    End Sub
#End Region
#Region "生年月日の検索"
    '-----------------------------------------------------------------------------
    Private Sub mnuFindBirthday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFindBirthday.Click
        'レセプトファイルが１件でも読み込まれているか？
        If RezeptMax = 0 Then
            MsgBox("レセプトファイルが開かれていません", MsgBoxStyle.Critical, "生年月日検索")
            Return
        End If
        Dim RetStr As String
        RetStr = InputBox("検索する生年月日（GYYMMDD）を入力してください。" & vbCrLf & vbCrLf & _
                                                        "G=元号（ 1またはM=明治 2またはT=大正 3またはS=昭和 4またはH=平成 5またはR=令和)" & vbCrLf & _
                                                        "YY = 年(2桁) MM = 月(2桁) DD = 日(2桁) " & vbCrLf & vbCrLf & _
                                                        "例）平成 12年 3月 21日生まれの場合は 4120321 と入力する。", "生年月日検索")
        If RetStr = "" Then Return
        ' The reply is uppercased and narrowed first so that full-width or lowercase era letters
        ' still match. Each era letter is then replaced by its digit, so "H120321" becomes
        ' "4120321".
        RetStr = StrConv(RetStr, VbStrConv.Uppercase + VbStrConv.Narrow) '大文字、半角へ
        RetStr = Replace(RetStr, "M", "1")
        RetStr = Replace(RetStr, "T", "2")
        RetStr = Replace(RetStr, "S", "3")
        RetStr = Replace(RetStr, "H", "4")
        RetStr = Replace(RetStr, "R", "5")
        ' The length is checked after the letters are replaced, so only a seven-character GYYMMDD
        ' string reaches Form_RezeptFind.
        If Len(RetStr) <> 7 Then
            MsgBox("検索する生年月日が７桁ではありません", MsgBoxStyle.Critical, "生年月日検索")
            Return
        End If
        ''検索する生年月日を変数に退避
        SrcBirth = RetStr
        ''検索モードの退避（生年月日検索）
        SrcMode = 3
        If Len(SrcBirth) = 0 Then Return
        '   ''該当データの読込
        Dim R_Find As New Form_RezeptFind()
        R_Find.ShowDialog()
        '表示するデータがあればメモリーの読込
        If SrcRezeptNo <> 0 And SrcRezeptNo <> CInt(txtDispRezeptNow.Text) Then
            Call MemoGet()
            DispRezeptNo = SrcRezeptNo
            txtDispRezeptNow.Text = SrcRezeptNo
            Call GetMeisai(RezeptInfo(SrcRezeptNo - 1, 0), 0)
        End If
    End Sub
#End Region

#Region "初期画面の切り替え"

    Private Sub mnuToolRezeptFileSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolRezeptFileSetup.Click
        ' オプション → レセプトファイル設定(&S) をクリック
        Dim SetupF As New Form_RezeptSetup()
        '設定情報更新フラグ=Off
        SetupFlag = False
        ' The main form is hidden while the setup dialog is open and shown again afterwards.
        ' SetupFlag, cleared just before, decides whether the settings are written.
        Me.Visible = False
        SetupF.ShowDialog()
        Me.Visible = True

        '設定情報更新フラグ=Onと設定情報フォームの「閉じる」ボタンを押されたときは、表示内容を更新する
        If SetupFlag Then
            Me.Cursor = Cursors.WaitCursor
            Call WriteSetup()
            Me.Cursor = Cursors.Default
            MsgBox("設定情報を更新しました！", MsgBoxStyle.Information, "レセプトファイル設定")
        End If
    End Sub
#End Region
#Region "レセプトファイルの読込"
    '-----------------------------------------------------------------------------
    'ファイル→ レセプトファイルを指定して開く をクリック（初期画面）
    Private Sub mnuFileRezeptOpenList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileRezeptOpenList.Click
        ' When receipts are already loaded, the current memo is captured and checked first.
        ' Answering Yes to "save the memo list first?" leaves the sub without opening anything, so
        ' the user can save before trying again.
        If RezeptMax <> 0 Then            'レセプトファイルが読み込まれている状態で呼ばれたとき
            'メモリー取得
            Call MemoGet()
            'メモチェック
            If MemoCheck() Then
                If MsgBox("メモが入力されています。" & vbCrLf & _
                           "レセプトファイルを開く前にメモリストを保存しますか？", MsgBoxStyle.Information Or MsgBoxStyle.YesNo, _
                           "レセプトファイルを指定して開く") = MsgBoxResult.Yes Then  '「はい」の場合
                    Exit Sub
                End If
            End If
        End If
        ' ReadRezeptFlag is cleared before the selection dialog, so the loading below runs only if
        ' Form_RezeptSelect set it.
        ReadRezeptFlag = False
        Dim frmRezeptFileList As New Form_RezeptSelect
        Me.Visible = False
        'ファイル選択フォームの表示
        frmRezeptFileList.ShowDialog()
        Me.Visible = True
        Me.Refresh()
        '新規に表示された時
        If ReadRezeptFlag Then
            '重複
            If JyuranFlag Then
                mnuViewJyuran.Checked = True
                btnJyuran.Checked = True
            Else
                mnuViewJyuran.Checked = False
                btnJyuran.Checked = False
            End If
            ' 読込ファイル数のカウント
            FCCnt = 0 'CODファイルのカウント初期値
            FRCnt = 0 'レセプトファイルのカウント初期値
            For Each FileStr As String In ReadRezeptPath
                Select Case Microsoft.VisualBasic.Right(Trim(LCase(FileStr)), 3)
                    Case "dpc" : FCCnt = FCCnt + 1
                    Case "uke" : FRCnt = FRCnt + 1
                End Select
            Next
            '読込ファイル指定配列の設定
            ReDim FCPath(FCCnt), FRPath(FRCnt)
            FCCnt = 0 'CODファイルのカウント初期値
            FRCnt = 0 'レセプトファイルのカウント初期値
            CodingCnt = 0 '始めてレセプトファイルの読込み時はココを0にしておく）
            For Each FileStr As String In ReadRezeptPath
                Select Case Microsoft.VisualBasic.Right(Trim(LCase(FileStr)), 3)
                    Case "dpc"
                        FCPath(FCCnt) = Trim(FileStr)
                        FCCnt = FCCnt + 1
                    Case "uke"
                        FRPath(FRCnt) = Trim(FileStr)
                        FRCnt = FRCnt + 1
                End Select
            Next
            ' At least one "uke" path is required. Coding files are read first, and receipt files
            ' are read only if there were no coding files or ReadCodingFile returned True.
            If FRCnt <> 0 Then 'レセプトファイルの存在チェック
                '--- コーディングファイルの読込
                Dim CheckOk As Boolean = True
                If FCCnt <> 0 Then CheckOk = ReadCodingFile(FCPath, 1) 'コーディングファイル有り
                '--- レセプトファイルの読込
                If CheckOk Then ReadRezeptFile(FRPath, 1) 'コーディングファイルが完全に無いか、正常に読みこまれている
            Else
                MsgBox("DPCコーディングファイルのみの読み込みはできません。" & vbCrLf & "レセプトファイルを含めて指定して下さい。", MsgBoxStyle.Information, "レセプトファイルを直接開く")
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' One handler serves the menu item, the button and the label. A disabled button means the
    ''' initial screen is showing, so nothing opens.
    ''' </summary>
    Private Sub btnSyokiNikkei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewSyokiNikkei.Click, btnSyokiNikkei.Click, lblSyokiNikkei.Click
        '初期画面の時は処理を行わない
        If btnSyokiNikkei.Enabled = False Then Exit Sub
        Dim HosyouSyokiForm As New Form_SyokiNikkei()
        ' DispMeisaiNo is set from the detail combo before ShowDialog, so it holds the current
        ' selection while the dialog is open.
        DispMeisaiNo = cmbDispMeisai.SelectedIndex
        HosyouSyokiForm.ShowDialog()
        Return
    End Sub


    Private Sub mnuViewRezeptCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewRezeptCode.Click
        '表示中患者のレセ電コード表示
        If RezeptMax = 0 Then
            MsgBox("レセプトファイルが開かれていません", MsgBoxStyle.Critical, "表示中患者のレセ電コード表示")
            Return
        End If
        Dim frmRezeptCodeForm As New Form_RezeptCode
        DispMeisaiNo = cmbDispMeisai.SelectedIndex
        frmRezeptCodeForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' MemoGet is called on keypress and on mouse entry to the detail combo, so the memo text is
    ''' captured before the user can change the detail selection.
    ''' </summary>
    Private Sub cmbDispMeisai_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbDispMeisai.KeyPress
        ' 明細区分
        If cmbDispMeisai.Text <> "" Then Call MemoGet()   'メモの取得
    End Sub
    Private Sub cmbDispMeisai_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDispMeisai.MouseEnter
        ' 明細区分
        If cmbDispMeisai.Text <> "" Then Call MemoGet()   'メモの取得
    End Sub

    ''' <summary>
    ''' MemoGet runs first so that MemoCheck also counts a memo just typed into txtMemo.
    ''' </summary>
    Private Sub mnuEditAllMemoDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditAllMemoDelete.Click
        '手書きメモのテキストを変数に転送
        Call MemoGet()

        'メモチェック
        If MemoCheck() = False Then
            MsgBox("メモが１件も登録されていません。", MsgBoxStyle.Information, "すべてのメモを削除")
            Return
        End If
        '確認
        If MsgBox("登録されているメモをすべて削除してもよろしいですか？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "すべてのメモを削除") = MsgBoxResult.No Then Return
        'メモ
        Dim Cnt As Integer
        ' Deleting clears both the memo textbox and column 25 on every row, which is the
        ' per-receipt slot this command empties.
        txtMemo.Text = ""
        For Cnt = 0 To RezeptMax - 1
            RezeptInfo(Cnt, 25) = ""
        Next
        MsgBox("削除しました。", MsgBoxStyle.Information, "すべてのメモを削除")

    End Sub


    '-------------------------------------------------------------------
    ' レセプト番号チェック
    ' 機能      :レセプト番号より、表示対象かのチェックを行う
    ' 返り値    :表示対象のレセプト番号(0の場合は、対象なし）
    ' 備考      :両関数
    '-------------------------------------------------------------------
    ' Course
    ' 1:前方向での検索
    ' 2:後方向での検索
    '-------------------------------------------------------------------
    Private Function DispRezeptNoCheck(ByVal BaseNo As Integer, ByVal Course As Integer) As Integer
        Dim Cnt As Integer
        Dim RezeptTestfrom1to As Integer
        Dim DispRezeptNoWork As Integer

        DispRezeptNoCheck = 0

        If Course = 1 Then
            RezeptTestfrom1to = 1
        Else
            RezeptTestfrom1to = RezeptMax
        End If

        If Course = 1 Then
            For Cnt = BaseNo To RezeptTestfrom1to Step -1
                ' In reference mode, column 33 alone decides: "0" skips the row and any other
                ' non-empty value selects it, whatever column 4 holds.
                If RezeptInfo(Cnt - 1, 33) <> "" Then
                    If RezeptInfo(Cnt - 1, 33) = "0" Then GoTo Tubu
                    DispRezeptNoWork = Cnt
                    GoTo Kami
                End If
                '全て表示する場合（前月繰越）
                If RezeptInfo(Cnt - 1, 4) <> "0" Then
                    '重複
                    If btnJyuran.Checked Then
                        If RezeptInfo(Cnt - 1, 32) = "0" Then
                            GoTo Tubu
                        Else
                            DispRezeptNoWork = Cnt
                            GoTo Kami
                        End If
                    Else
                        DispRezeptNoWork = Cnt
                        GoTo Kami
                    End If
                End If
Tubu:
            Next
        Else
            For Cnt = BaseNo To RezeptTestfrom1to
                If RezeptInfo(Cnt - 1, 33) <> "" Then
                    If RezeptInfo(Cnt - 1, 33) = "0" Then GoTo Tuduki
                    DispRezeptNoWork = Cnt
                    GoTo Kami
                End If
                '全て表示する場合（前月繰越）
                If RezeptInfo(Cnt - 1, 4) <> "0" Then
                    '重複
                    If btnJyuran.Checked Then
                        If RezeptInfo(Cnt - 1, 32) = "0" Then
                            GoTo Tuduki
                        Else
                            DispRezeptNoWork = Cnt
                            GoTo Kami
                        End If
                    Else
                        DispRezeptNoWork = Cnt
                        GoTo Kami
                    End If
                End If
Tuduki:
            Next
        End If
        ' A scan that finds nothing leaves DispRezeptNoWork at its default of 0, which is what the
        ' caller receives.
        If DispRezeptNoWork = 0 Then DispRezeptNoWork = 0 Else DispRezeptNoWork = DispRezeptNoWork
Kami:
        Return DispRezeptNoWork

    End Function

#Region "フィルタ設定"

    Private Sub mnuFindFilterSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFindFilterSet.Click, btnFilterSet.Click
        If RezeptMax = 0 Then
            MsgBox("レセプトファイルが開かれていません", MsgBoxStyle.Critical, "フィルタ設定")
            Return
        End If
        '参照モードの時は、フィルタ設定解除を行う
        If RezeptInfo(0, 33) <> "" Then
            If MsgBox("現在参照モードですが、フィルタ設定をする場合、参照モードを終了する必要があります。" & vbCrLf & _
                      "参照モードを終了しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "フィルタ設定") = MsgBoxResult.No Then Exit Sub
            Call SansyoInfoClear()
            DispRezeptNo = CheckRezeptNo
            txtDispRezeptNow.Text = CheckRezeptNo
            Call GetMeisai(CheckRezeptNo, DispRezeptContentsBakNo)
        End If

        stsStatusStr.Text = ""

        'メモの取得
        Call MemoGet()
        Dim FilterForm As New Form_RezeptFilter()
        Me.Visible = False
        ' UserMode is set from the admin menu check before the filter dialog is shown, so the
        ' dialog sees the current mode.
        If mnuToolUserAdmin.Checked Then
            UserMode = "Admin"
        Else
            UserMode = "General"
        End If
        FilterForm.ShowDialog()
        Me.Visible = True
        If FilterSet = True Then
            Call FilterSetRun()
        End If
    End Sub

    ''' <summary>
    ''' Applies the filter chosen in Form_RezeptFilter: either receipt-level or patient-level
    ''' marking is run, then the marked receipts are numbered and the first one is displayed.
    ''' </summary>
    Private Sub FilterSetRun()

        Dim Cnt, DispRezeptNoWork As Integer
        Me.Refresh()
        If FilterTanni = 0 Then
            Call DetFilSet() 'レセプト単位
        Else
            Call DetFilSetKanjya() '患者単位
        End If
        FilterCnt = 0 '表示するレセプトの数のカウント
        ' Each row whose column 4 is exactly "1" is replaced by its running display number and
        ' rows marked "0" are left as they are. For example, "1","0","1" becomes 1,"0",2.
        For Cnt = 0 To RezeptMax - 1
            If RezeptInfo(Cnt, 4) = "1" Then FilterCnt = FilterCnt + 1 : RezeptInfo(Cnt, 4) = FilterCnt
        Next
        Call JyuranInfoGet()

        If FilterBatFlag = False Then
            '表示する最初のレセプト番号の取得
            DispRezeptNoWork = DispRezeptNoCheck(1, 2) 'レセプト番号を基にシフトする
            ' When no receipt passes, every row's column 4 is set back to "1", which removes the
            ' filter. The release controls are disabled and FilterSet is cleared, so the form
            ' returns to the unfiltered view.
            If DispRezeptNoWork = 0 Then
                For Cnt = 0 To RezeptMax - 1
                    RezeptInfo(Cnt, 4) = "1"
                Next
                If FilterBatFlag = False Then MsgBox("表示できるレセプトがありません。", MsgBoxStyle.Information, "レセプト表示")
                btnFilterSet.Enabled = True 'フィルタ設定ボタン
                mnuFindFilterSet.Enabled = True 'フィルタ設定
                btnReleaseFilterSet.Enabled = False
                mnuFindFilterRelease.Enabled = False
                btnReleaseFilterSet.BackColor = System.Drawing.SystemColors.Control
                FilterSet = False
                btnReturnRezeptGuide.BackColor = System.Drawing.SystemColors.Control

                btnReturnRezeptGuide.Enabled = False
                Call RezeptDisp()
            Else
                btnFilterSet.Enabled = True 'フィルタ設定ボタン
                mnuFindFilterSet.Enabled = True 'フィルタ設定
                btnReleaseFilterSet.Enabled = True
                mnuFindFilterRelease.Enabled = True
                btnReleaseFilterSet.BackColor = Color.Pink
                btnReturnRezeptGuide.BackColor = System.Drawing.SystemColors.Control
                btnReturnRezeptGuide.Enabled = False

                ' The textbox is set first and DispRezeptNo is then read back from it, so both
                ' hold the first filtered receipt before GetMeisai shows it from detail index 0.
                txtDispRezeptNow.Text = DispRezeptNoWork
                DispRezeptNo = txtDispRezeptNow.Text
                Call GetMeisai(DispRezeptNoWork, 0)
            End If
        End If
    End Sub
#End Region
End Class
