' Handles the main form's filter release, the error-check run, and the Help, Exit and guide menus.
' Releasing the filter marks every receipt row in RezeptInfo as shown, rebuilds the patient list
' and redraws through RezeptDisp. The check settings dialog sets flags, and when CheckFlag is 1
' the display is redrawn. RezeptDispAfterCheck runs each enabled check against the receipt now
' shown. The checks read RezeptInfo (one row per receipt, with column 3 giving the index of its
' first line in RezeptData) along with the displayed lists and labels, turn suspect fields pink,
' add rows to lsvError through ErrMsgOut and finally resize its columns.
Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region "宣言"

#End Region

#Region "フィルタ解除"

    Private Sub mnuFindFilterRelease_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFindFilterRelease.Click, btnReleaseFilterSet.Click
        ' The default button is No, and any answer other than No (only Yes is offered) clears the
        ' filter.
        If MsgBox("フィルタを解除しますか？", MsgBoxStyle.Information + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, "フィルタ解除") <> vbNo Then
            'フィルタ設定クリア
            FilterClear()

            'フィルタを外す
            For ctr = 0 To UBound(RezeptInfo) - 1   'ctr:0〜(UBound - 1) 最後の1つは備考用
                ' Column 4 holds the show flag, and "1" puts the receipt back in view; UBound on a
                ' two-dimensional array without a dimension argument gives the first dimension's
                ' upper bound, so the loop stops one row short of it.
                RezeptInfo(ctr, 4) = "1"
            Next

            '受診者リスト作成
            JyuranInfoGet()

            ' Put the button, menu, status text and filter kind and name back to the unfiltered
            ' state before redrawing.
            btnReleaseFilterSet.BackColor = SystemColors.Control
            btnReleaseFilterSet.Enabled = False
            mnuFindFilterRelease.Enabled = False
            stsStatusStr.Text = ""
            FilterSyubetu = 0
            FilterName = ""

            '表示
            RezeptDisp()

        End If
    End Sub

#End Region

#Region "チェック処理"

    ''' <summary>
    ''' The dialog is modal, so the flags it sets (CheckFlag and the Check* options) are already in
    ''' place when ShowDialog returns; it is disposed at once because a form shown with ShowDialog
    ''' is not disposed when it closes.
    ''' </summary>
    Private Sub mnuToolErrorCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolErrorCheck.Click
        Dim frmSetup As New Form_ErrorCheckSetup

        'チェック機能設定画面を表示する
        frmSetup.ShowDialog()
        frmSetup.Dispose()

        'チェック実行フラグがたっているなら実行する
        If CheckFlag = 1 Then
            ' Redrawing is how the chosen checks take effect; with CheckFlag other than 1 nothing
            ' is redrawn.
            RezeptDisp()
        End If


    End Sub

    ''' <summary>
    ''' Runs each check whose option is on, in a fixed order, adding its findings to lsvError.
    ''' CheckSyobyo4 is tested with &gt;= 1 because its value also picks the matching mode: 2 makes
    ''' CheckSyobyo4MakeStr ignore 疑い wording as well.
    ''' </summary>
    Private Sub RezeptDispAfterCheck()

        'チェック機能設定画面でチェックしたい項目に対し処理を行う

        '新規 傷病漏れ
        If CheckSyobyo = 1 Then
            Check_Syosin()
        End If

        '新規 複数初診算定指導
        If CheckSyobyo2 = 1 Then
            Check_SyosinMore()
        End If

        '傷病名重複　テキスト完全一致
        If CheckSyobyo4 >= 1 Then
            Check_SyobyoJyuhuku4()
        End If

        '傷病名重複　省略形表記
        If CheckSyobyo3 = 1 Then
            Check_SyobyoJyuhuku3()
        End If

        '療養費等縦計誤り
        If CheckTatekei = 1 Then
            Check_Tatekei()
        End If

        'リストビューのカラムを自動調整
        AutoAjustError()

    End Sub

    ''' <summary>
    ''' Adds one row to the error pane: ErrStr fills the first column and the other four arguments
    ''' fill subitems in order, so the argument order must match the column order of lsvError.
    ''' </summary>
    Private Sub ErrMsgOut(ByVal ErrStr As String, ByVal ErrSyu As String, ByVal ErrSinku As String, ByVal ErrBango As String, ByVal ErrContents As String)
        '該当するエラーをエラーペインに表示する

        Dim lvtmp As ListViewItem  'エラーリスト追加用の変数

        lvtmp = lsvError.Items.Add(ErrStr)   'はじめのカラムの文字列をは先に追加し、変数に格納しておく

        lvtmp.SubItems.Add(ErrSyu) '保険種別の列には保険種別を表示する
        lvtmp.SubItems.Add(ErrSinku) '診療区分の列には診療区分を表示する
        lvtmp.SubItems.Add(ErrBango) '該当項目の列には内容を表示する
        lvtmp.SubItems.Add(ErrContents) '内容の列にはエラー内容を表示する
    End Sub

    ''' <summary>
    ''' With rows present, every column gets width -2, the ListView auto-size value; with no rows,
    ''' fixed widths are set for columns 0 to 4, so lsvError needs at least five columns.
    ''' </summary>
    Private Sub AutoAjustError()
        Dim a As Integer
        a = 0
        Dim cc As System.Windows.Forms.ColumnHeader
        'エラーの内容にあわせてリストビューのコントロールをリサイズする
        If lsvError.Items.Count >= 1 Then
            For Each cc In lsvError.Columns
                cc.Width = -2 'エラーリストのカラムの幅を内容に合わせて自動調整
                a = a + 1
            Next
        Else
            lsvError.Columns(0).Width = 72
            lsvError.Columns(1).Width = 40
            lsvError.Columns(2).Width = 28
            lsvError.Columns(3).Width = 28
            lsvError.Columns(4).Width = 128 '幅調整を行う
        End If
    End Sub

    ''' <summary>
    ''' Compares the shown receipt with every receipt of the same insurance kind from its month
    ''' onward, to flag first-visit billing that does not fit the disease records.
    ''' </summary>
    Private Sub Check_Syosin()
        '傷病漏れ例)初診料のレセプトに傷病名の記載がない場合

        '初診算定で他のレセプトに同一傷名がなくて、該当の傷病がない場合

        '同日複数初診の場合、かつ、三の1で算定の場合以外に初診料が算定されていて、他に傷病のない場合

        '初診を算定していて、当月開始新規傷病がない場合

        Dim SelectHosp As Integer
        Dim SelectMeisai As Integer
        Dim InsKind As String
        Dim DateMonth As Integer
        Dim SubSubStr() As String


        ' The missing-disease check depends on the kind chosen in cmbDispMeisai. 医科 needs at least
        ' one row in lsvSyobyo. DPC needs both disease labels filled and both CheckDPCSyuSyobyo
        ' and CheckDPCNyuinKeiki true, and each missing part gives its own row.
        If InStr(cmbDispMeisai.SelectedItem, "医科") >= 1 Then
            If lsvSyobyo.Items.Count = 0 Then
                ErrMsgOut("傷病漏れ", "傷病名", "", "", "傷病名の記載漏れ")
            End If
        ElseIf InStr(cmbDispMeisai.SelectedItem, "DPC") >= 1 Then
            If lblDPCSyobyoName.Text = "" Or lblDPCICD10Syobyo.Text = "" Then
                ErrMsgOut("傷病漏れ", "傷病名", "", "", "医療資源を最も投入した傷病名")
            End If
            If CheckDPCSyuSyobyo = False Then
                ErrMsgOut("傷病漏れ", "傷病名", "", "", "主傷病名")
            End If
            If CheckDPCNyuinKeiki = False Then
                ErrMsgOut("傷病漏れ", "傷病名", "", "", "入院の契機となった傷病名")
            End If
        End If

        ' Column 15 of the current receipt picks the point table ("0" uses G110TenKei, "1" uses
        ' N110TenKei). When its five entries sum to zero the rest is skipped, so such a receipt
        ' only gets the missing-disease check above.
        If (RezeptInfo(DispRezeptNo - 1, 15) = "0" And G110TenKei(0) + G110TenKei(1) + G110TenKei(2) + G110TenKei(3) + G110TenKei(4) = 0) _
            OrElse (RezeptInfo(DispRezeptNo - 1, 15) = "1" And N110TenKei(0) + N110TenKei(1) + N110TenKei(2) + N110TenKei(3) + N110TenKei(4) = 0) Then

            Return
        End If

        ' The text box text is converted to Integer implicitly and compared with column 0 of each
        ' receipt, which separates this hospital's receipts from other hospitals'.
        SelectHosp = Trim(Me.txtDispRezeptNow.Text)
        SelectMeisai = Me.cmbDispMeisai.SelectedIndex

        InsKind = RezeptInfo(DispRezeptNo - 1, 5)
        DateMonth = RezeptInfo(DispRezeptNo - 1, 13)


        Dim CtrI As Integer
        Dim CtrD As Integer
        Dim ChkShyoI As Integer
        Dim ChkShyoE As Integer
        Dim ChkContinue As Boolean
        Dim ChkSaka As Boolean
        Dim ChkNoOld As Boolean
        Dim ChkNoNew As Boolean
        Dim ChkNoMonth As Boolean

        ChkNoOld = True
        ChkNoNew = True

        ChkContinue = False
        ChkSaka = False
        ChkNoMonth = False

        ' Each receipt's lines in RezeptData run from its own column 3 index to one before the
        ' next receipt's index, and the last receipt's run to UBound(RezeptData) - 1. Only
        ' receipts with the same trimmed insurance kind (column 5), a month (column 13) not
        ' earlier than the shown one and column 1 at least 8 are scanned; the shown receipt itself
        ' is included when it meets these tests.
        For CtrI = 1 To RezeptMax
            '同一医療機関で同一保険種別でかつ、他の当診療月以降の継続病名があるか
            If Trim(RezeptInfo(CtrI - 1, 5)) = InsKind AndAlso (CInt(RezeptInfo(CtrI - 1, 13)) >= DateMonth And CInt(RezeptInfo(CtrI - 1, 1)) >= 8) Then
                ChkShyoI = RezeptInfo(CtrI - 1, 3)
                If CtrI = RezeptMax Then
                    ChkShyoE = UBound(RezeptData) - 1
                Else
                    ChkShyoE = CInt(RezeptInfo(CtrI, 3)) - 1
                End If
                For CtrD = ChkShyoI To ChkShyoE
                    SubSubStr = Split(RezeptData(CtrD), ",")
                    ' SI lines (code in field 3) count only for this hospital: three codes set
                    ' ChkContinue and 111011810 sets ChkSaka. SY lines compare the first five
                    ' characters of SEItoWA(field 2), as an integer, with DateMonth: an earlier
                    ' month clears ChkNoOld for this hospital or ChkNoNew for another, and an
                    ' equal month sets ChkNoMonth for this hospital only.
                    Select Case SubSubStr(0)
                        Case "SI"
                            If SelectHosp = CInt(RezeptInfo(CtrI - 1, 0)) Then
                                If SubSubStr(3) = "111000110" Then
                                    ChkContinue = True
                                End If
                                If SubSubStr(3) = "111011810" Then
                                    ChkSaka = True
                                End If
                                If SubSubStr(3) = "113003510" Then
                                    ChkContinue = True
                                End If
                                If SubSubStr(3) = "113003710" Then
                                    ChkContinue = True
                                End If

                            End If
                        Case "SY"
                            If CInt(Mid(SEItoWA(SubSubStr(2)), 1, 5)) < DateMonth Then
                                If SelectHosp = CInt(RezeptInfo(CtrI - 1, 0)) Then
                                    ChkNoOld = False
                                Else
                                    ChkNoNew = False
                                End If
                            Else

                                If (CInt(Mid(SEItoWA(SubSubStr(2)), 1, 5))) = DateMonth Then
                                    If SelectHosp = CInt(RezeptInfo(CtrI - 1, 0)) Then
                                        ChkNoMonth = True
                                    End If
                                End If
                            End If
                    End Select

                Next
            End If
        Next

        ' An earlier disease at this hospital takes precedence over one at another hospital, so at
        ' most one of these two messages is added; ChkNoNew is consulted only while ChkNoOld is
        ' still True.
        If ChkContinue = True Then
            If Not ChkNoOld = True Then
                lblSyosinN.BackColor = Color.Pink
                lblSyosinG.BackColor = Color.Pink
                ErrMsgOut("要確認", "診療行為", "11", "", "初診算定で継続病名あり")
            ElseIf Not ChkNoNew = True Then
                lblSyosinN.BackColor = Color.Pink
                lblSyosinG.BackColor = Color.Pink
                ErrMsgOut("要確認", "診療行為", "11", "", "他レセプトに継続病名あり")
            End If
        End If

        If ChkSaka = True Then
            If Not ChkNoOld = True Then
                lblSyosinN.BackColor = Color.Pink
                lblSyosinG.BackColor = Color.Pink
                ErrMsgOut("要確認", "診療行為", "11", "", "同日複初算定で継続病名あり")
            End If
        End If

        ' Independent of the checks above, any flagged code with no disease starting this month at
        ' this hospital adds a further row, so one receipt can get up to three messages here.
        If ChkContinue = True Or ChkSaka = True Then
            If ChkNoMonth = False Then
                ErrMsgOut("要確認", "診療行為", "11", "", "初診料算定で当月病名なし")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Scans receipts of the same insurance kind and exactly the same month, with no column 1
    ''' filter, to judge whether the shown hospital lacks one of the four codes that its disease
    ''' records suggest.
    ''' </summary>
    Private Sub Check_SyosinMore()

        '複数初診の場合、「三の一」で算定をしたか及び傷病の有無等になるのでコメントのチェック
        '傷病のない場合は要注意の行為確認、それ以外の場合はコメント漏れの警告を行う

        Dim SelectHosp As Integer
        Dim SelectMeisai As Integer
        Dim InsKind As String
        Dim SubSubStr() As String
        Dim DateMonth As Integer
        Dim ChkShyoI As Integer
        Dim ChkShyoE As Integer
        Dim ChkNull As Boolean
        Dim ChkNotEqual As Boolean
        Dim ChkPlural As Boolean

        ChkNull = False
        ChkPlural = True
        ChkNotEqual = True

        SelectHosp = Trim(Me.txtDispRezeptNow.Text)
        SelectMeisai = Me.cmbDispMeisai.SelectedIndex

        InsKind = RezeptInfo(DispRezeptNo - 1, 5)
        DateMonth = RezeptInfo(DispRezeptNo - 1, 13)

        Dim CtrI As Integer

        Dim CtrD As Integer


        For CtrI = 1 To RezeptMax
            '同一医療機関で同一保険種別でかつ、複数の当診療月の初診算定があるか
            If Trim(RezeptInfo(CtrI - 1, 5)) = InsKind AndAlso CInt(RezeptInfo(CtrI - 1, 13)) = DateMonth Then
                ChkShyoI = RezeptInfo(CtrI - 1, 3)
                If CtrI = RezeptMax Then
                    ChkShyoE = UBound(RezeptData) - 1
                Else
                    ChkShyoE = CInt(RezeptInfo(CtrI, 3)) - 1
                End If
                '該当診療月の算定行為を抽出
                For CtrD = ChkShyoI To ChkShyoE
                    SubSubStr = Split(RezeptData(CtrD), ",")
                    Select Case SubSubStr(0)
                        Case "SI"
                            ' Finding any of the four codes on a receipt of this hospital ends the
                            ' check at once with no message, whatever was seen before; the same
                            ' code at another hospital sets ChkNull.
                            If SubSubStr(3) = "111000110" Or SubSubStr(3) = "111011810" Or SubSubStr(3) = "113003510" Or SubSubStr(3) = "113003710" Then
                                If SelectHosp = CInt(RezeptInfo(CtrI - 1, 0)) Then

                                    Exit Sub
                                Else

                                    ChkNull = True

                                End If

                            End If
                        Case "SY"

                            ' Only diseases starting before this month matter: at this hospital
                            ' they clear ChkPlural, at another they clear ChkNotEqual; same-month
                            ' and later diseases change nothing.
                            If CInt(Mid(SEItoWA(SubSubStr(2)), 1, 5)) < DateMonth Then
                                If SelectHosp = CInt(RezeptInfo(CtrI - 1, 0)) Then

                                    ChkPlural = False
                                Else

                                    ChkNotEqual = False
                                End If
                            End If
                    End Select

                Next

            End If
        Next

        ' A message needs no earlier disease at this hospital and column 1 of the shown receipt at
        ' least 8. If another hospital billed a code (ChkNull), a comment warning is added. If
        ' there is no such code and no earlier disease anywhere, the labels turn pink and a
        ' possible missing fee is reported. An earlier disease at another hospital only gives the
        ' comment warning.
        If ChkPlural = True And CInt(RezeptInfo(DispRezeptNo - 1, 1)) >= 8 Then
            If ChkNull = True Then

                ErrMsgOut("要確認", "コメント", "", "", "傷病と初再診不一致のためコメント必要")

            Else

                If ChkNotEqual = True Then
                    lblSyosinN.BackColor = Color.Pink
                    lblSyosinG.BackColor = Color.Pink
                    ErrMsgOut("要確認", "診療行為", "", "", "初診料漏れの可能性")

                Else

                    ErrMsgOut("要確認", "コメント", "", "", "傷病と初再診不一致のためコメント必要")

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Flags rows of lsvSyobyo whose code (SubItems(0)) equals an earlier row's code. The array has
    ''' Count + 1 slots and holds at most Count codes, so an empty slot always ends the inner scan,
    ''' and new codes go into the first empty slot.
    ''' </summary>
    Private Sub Check_SyobyoJyuhuku3()
        Dim SyobyoArr3(lsvSyobyo.Items.Count) As String
        Dim Ctr1 As Integer
        Dim Ctr2 As Integer
        Dim flg As Boolean

        If lsvSyobyo.Items.Count = 0 Then
            Exit Sub
        End If
        For Ctr1 = 0 To lsvSyobyo.Items.Count - 1
            SyobyoArr3(Ctr1) = ""
        Next

        For Ctr1 = 0 To lsvSyobyo.Items.Count - 1
            Ctr2 = 0
            flg = False
            Do Until flg = True Or SyobyoArr3(Ctr2) = ""
                ' Example: codes A, B, A leave A and B in the array, and the third row matches
                ' slot 0, so row 3 turns pink in both lsvSyobyo and lsvTSyobyo, at the same index,
                ' and is reported.
                If SyobyoArr3(Ctr2) = lsvSyobyo.Items(Ctr1).SubItems(0).Text Then
                    '0000999の場合は重複していてもエラーは表示しない
                    If Not lsvSyobyo.Items(Ctr1).SubItems(0).Text = "0000999" Then
                        lsvSyobyo.Items(Ctr1).BackColor = Color.Pink
                        lsvTSyobyo.Items(Ctr1).BackColor = Color.Pink

                        ' The reported name is SubItems(1) from its fifth character on, dropping a
                        ' four-character prefix.
                        ErrMsgOut("要確認", "傷病ｺｰﾄﾞ", "", "", "重複の可能性 " & Mid(lsvSyobyo.Items(Ctr1).SubItems(1).Text, 5, Len(lsvSyobyo.Items(Ctr1).SubItems(1).Text) - 4))

                        flg = True
                    End If
                End If
                Ctr2 = Ctr2 + 1
            Loop
            ' A code with no match is appended; a repeated 0000999 never sets flg, so it is
            ' appended again instead of being reported.
            If flg = False Then
                SyobyoArr3(Ctr2) = lsvSyobyo.Items(Ctr1).SubItems(0).Text
            End If
        Next

    End Sub

    ''' <summary>
    ''' Same scan as Check_SyobyoJyuhuku3, but on names normalised by CheckSyobyo4MakeStr. With
    ''' CheckSyobyo4Tenki = 1, only rows whose SubItems(3) is empty are compared or stored and the
    ''' others are ignored entirely; with 0, every row takes part.
    ''' </summary>
    Private Sub Check_SyobyoJyuhuku4()
        Dim SyobyoArr4(lsvSyobyo.Items.Count) As String
        Dim StrHenkan As String
        Dim Ctr1 As Integer
        Dim Ctr2 As Integer
        Dim flg As Boolean


        If lsvSyobyo.Items.Count = 0 Then
            Exit Sub
        End If
        For Ctr1 = 0 To lsvSyobyo.Items.Count - 1
            SyobyoArr4(Ctr1) = ""
        Next

        For Ctr1 = 0 To lsvSyobyo.Items.Count - 1

            If CheckSyobyo4Tenki = 0 Or (CheckSyobyo4Tenki = 1 And lsvSyobyo.Items(Ctr1).SubItems(3).Text = "") Then

                Ctr2 = 0
                flg = False
                Do Until flg = True Or SyobyoArr4(Ctr2) = ""
                    '比較対象テーブルの場合
                    If CheckSyobyo4Tenki = 0 Or (CheckSyobyo4Tenki = 1 And lsvSyobyo.Items(Ctr1).SubItems(3).Text = "") Then

                        'LSV1の傷病名を変換する
                        StrHenkan = CheckSyobyo4MakeStr(lsvSyobyo.Items(Ctr1).SubItems(1).Text)
                        'ArrayNowに入れている傷病名と一致
                        If SyobyoArr4(Ctr2) = StrHenkan Then
                            lsvSyobyo.Items(Ctr1).BackColor = Color.Pink
                            lsvTSyobyo.Items(Ctr1).BackColor = Color.Pink

                            ErrMsgOut("要確認", "傷病名", "", "", "重複の可能性 " & Mid(lsvSyobyo.Items(Ctr1).SubItems(1).Text, 5, Len(lsvSyobyo.Items(Ctr1).SubItems(1).Text) - 4))
                            flg = True
                        End If
                    End If
                    Ctr2 = Ctr2 + 1
                Loop
                If flg = False Then
                    '一致していないので ArrayNowに追加
                    SyobyoArr4(Ctr2) = CheckSyobyo4MakeStr(lsvSyobyo.Items(Ctr1).SubItems(1).Text)
                End If
            End If
        Next Ctr1

    End Sub

    ''' <summary>
    ''' Normalises a disease name: it drops everything up to and including the first ")", removes
    ''' every "(主)" and, when CheckSyobyo4 = 2, also removes "の疑い" and then "疑い", trimming after
    ''' each step. With no ")", InStr gives 0 and the whole text is kept. Example: "(1) 胃炎の疑い(主)"
    ''' becomes "胃炎の疑い" in mode 1 and "胃炎" in mode 2; removing "の疑い" first leaves no stray "の".
    ''' </summary>
    Private Function CheckSyobyo4MakeStr(ByVal BeforeStr As String)

        Dim StrSyobyo As String
        Dim StrMark As Integer

        StrSyobyo = BeforeStr
        StrMark = InStr(StrSyobyo, ")")

        StrSyobyo = (Mid(StrSyobyo, StrMark + 1, Len(StrSyobyo) - StrMark))

        StrSyobyo = Trim(Replace(StrSyobyo, "(主)", "", 1))

        If CheckSyobyo4 = 2 Then
            StrSyobyo = Trim(Replace(StrSyobyo, "の疑い", "", 1))
        End If

        If CheckSyobyo4 = 2 Then
            StrSyobyo = Trim(Replace(StrSyobyo, "疑い", "", 1))
        End If

        Return StrSyobyo

    End Function

    ''' <summary>
    ''' For the insurance column and public expenses 1 to 4, compares the computed total in
    ''' CheckTensu with the claimed-points label. The local CheckFlag hides the CheckFlag read by
    ''' mnuToolErrorCheck_Click, so that flag is not changed here.
    ''' </summary>
    Private Sub Check_Tatekei()
        '縦計1-5のArrayNowに格納された情報と計算した点数が一致しない場合、エラーとする

        Dim CheckFlag As Boolean

        '初回のデータ表示時のエラー出力を防ぐ
        If cmbDispMeisai.SelectedItem <> "総括" Then

            '保険の縦計チェック
            CheckFlag = True
            ' A nonzero computed total needs a label that is neither empty nor full-width "０" and
            ' whose value, after StrConv narrows full-width digits, equals it; a zero total needs
            ' the label empty or "０". Example: CheckTensu(0) = 1234 passes with "１２３４", but with
            ' "" the label turns pink and "保険 ( 1234 )" is reported.
            If CheckTensu(0) <> 0 Then
                If lblHOSeikyuTen.Text = "" Or lblHOSeikyuTen.Text = "０" Then
                    CheckFlag = False
                Else
                    If CheckTensu(0) <> CInt(StrConv(lblHOSeikyuTen.Text, VbStrConv.Narrow)) Then
                        CheckFlag = False
                    End If
                End If
            Else
                If Not lblHOSeikyuTen.Text = "" And Not lblHOSeikyuTen.Text = "０" Then
                    CheckFlag = False
                End If
            End If

            If CheckFlag = False Then
                lblHOSeikyuTen.BackColor = Color.Pink
                ErrMsgOut("縦計誤り", "療養給付", "", "", "保険 ( " & CheckTensu(0) & " )")
            End If

            '公費１の縦計チェック
            CheckFlag = True
            ' Same rule, for CheckTensu(1) and lblK1SeikyuTen.
            If CheckTensu(1) <> 0 Then
                If lblK1SeikyuTen.Text = "" Or lblK1SeikyuTen.Text = "０" Then
                    CheckFlag = False
                Else
                    If CheckTensu(1) <> CInt(StrConv(lblK1SeikyuTen.Text, VbStrConv.Narrow)) Then
                        CheckFlag = False
                    End If
                End If
            Else
                If Not lblK1SeikyuTen.Text = "" And Not lblK1SeikyuTen.Text = "０" Then
                    CheckFlag = False
                End If
            End If

            If CheckFlag = False Then
                lblK1SeikyuTen.BackColor = Color.Pink
                ErrMsgOut("縦計誤り", "療養給付", "", "", "公費① ( " & CheckTensu(1) & " )")
            End If

            '公費2の縦計チェック
            CheckFlag = True
            ' Same rule, for CheckTensu(2) and lblK2SeikyuTen.
            If CheckTensu(2) <> 0 Then
                If lblK2SeikyuTen.Text = "" Or lblK2SeikyuTen.Text = "０" Then
                    CheckFlag = False
                Else
                    If CheckTensu(2) <> CInt(StrConv(lblK2SeikyuTen.Text, VbStrConv.Narrow)) Then
                        CheckFlag = False
                    End If
                End If
            Else
                If Not lblK2SeikyuTen.Text = "" And Not lblK2SeikyuTen.Text = "０" Then
                    CheckFlag = False
                End If
            End If

            If CheckFlag = False Then
                lblK2SeikyuTen.BackColor = Color.Pink
                ErrMsgOut("縦計誤り", "療養給付", "", "", "公費② ( " & CheckTensu(2) & " )")
            End If

            '公費3の縦計チェック
            CheckFlag = True
            ' Same rule, for CheckTensu(3) and lblK3SeikyuTen.
            If CheckTensu(3) <> 0 Then
                If lblK3SeikyuTen.Text = "" Or lblK3SeikyuTen.Text = "０" Then
                    CheckFlag = False
                Else
                    If CheckTensu(3) <> CInt(StrConv(lblK3SeikyuTen.Text, VbStrConv.Narrow)) Then
                        CheckFlag = False
                    End If
                End If
            Else
                If Not lblK3SeikyuTen.Text = "" And Not lblK3SeikyuTen.Text = "０" Then
                    CheckFlag = False
                End If
            End If

            If CheckFlag = False Then
                lblK3SeikyuTen.BackColor = Color.Pink
                ErrMsgOut("縦計誤り", "療養給付", "", "", "公費③ ( " & CheckTensu(3) & " )")
            End If

            '公費4の縦計チェック
            CheckFlag = True
            ' Same rule, for CheckTensu(4) and lblK4SeikyuTen.
            If CheckTensu(4) <> 0 Then
                If lblK4SeikyuTen.Text = "" Or lblK4SeikyuTen.Text = "０" Then
                    CheckFlag = False
                Else
                    If CheckTensu(4) <> CInt(StrConv(lblK4SeikyuTen.Text, VbStrConv.Narrow)) Then
                        CheckFlag = False
                    End If
                End If
            Else
                If Not lblK4SeikyuTen.Text = "" And Not lblK4SeikyuTen.Text = "０" Then
                    CheckFlag = False
                End If
            End If

            If CheckFlag = False Then
                lblK4SeikyuTen.BackColor = Color.Pink
                ErrMsgOut("縦計誤り", "療養給付", "", "", "公費④ ( " & CheckTensu(4) & " )")
            End If
        End If
    End Sub

#End Region

#Region "バージョン情報"
    ''' <summary>
    ''' Shows the about box modally, so the main form waits until it is closed.
    ''' </summary>
    Private Sub mnuHelpVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpVersion.Click
        Dim frmVersion As New AboutBox1
        frmVersion.ShowDialog()
    End Sub
#End Region

#Region "終了"
    ''' <summary>
    ''' Closes through the normal form-closing path, so any FormClosing handling on this form still
    ''' runs and can cancel.
    ''' </summary>
    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click
        ' アプリケーション終了
        Me.Close()
    End Sub
#End Region

#Region "負担区分ガイド"
    ''' <summary>
    ''' Show is modeless, unlike the dialogs above, so the guide stays open beside the main form and
    ''' repeated clicks reuse the same window.
    ''' </summary>
    Private Sub mnuViewHutanGuide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewHutanGuide.Click
        ' One guide form is kept and shown again; a new one is made only when the kept one was
        ' closed (disposed) rather than hidden.
        If frmHutanKubunGuide Is Nothing OrElse frmHutanKubunGuide.IsDisposed Then
            frmHutanKubunGuide = New Form_HutanKubunGuide()
        End If

        ' ガイド表示
        frmHutanKubunGuide.Show()
    End Sub
#End Region

End Class
