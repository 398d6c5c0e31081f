''' <summary>
''' Lists the receipts in the shared RezeptInfo table that match one search key and hands the user's
''' choice back through shared variables. On load the 13 list-view columns are rebuilt, and SrcMode
''' picks the chart-number, name or birth-date scan. Each scan appends one row per matching
''' RezeptInfo row, and closes the form with SrcRezeptNo = 0 when nothing matched. A single hit is
''' taken at once unless SansyoFlag is set; otherwise double-click, Enter or the select button all
''' lead to GetSelectRezeptNo. That method writes SrcRezeptNo and SearchFlag and, in SansyoFlag
''' mode, marks every listed receipt in RezeptInfo column 33, while Escape and cancel set
''' SrcRezeptNo to 0 and close.
''' </summary>
Public Class Form_RezeptFind
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    ''' <summary>
    ''' Only the designer setup runs here. All list building waits for the Load event, which reads
    ''' SrcMode, the search keys and the flags, so those shared values are read when the form loads,
    ''' not when it is constructed.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

#End Region

    ' ---------- フォームをロード --------------------------------------------
    '   機能 :  レセプトリストよりレセプトを検索し、リストビューに登録する
    '   引数 :  なし
    '   戻値 :  なし
    ' ------------------------------------------------------------------------
    Private Sub Form_RezeptFind_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        ' The wait cursor covers the whole RezeptInfo scan. It is reset at the end of Load, and
        ' also by each scan method just before it closes the form on no match.
        Cursor.Current = Cursors.WaitCursor
        '****************************************************************************************
        '   リストビュー設定
        '****************************************************************************************
        With lsvRezeptList
            ' Clear removes the columns as well as the items, so the column set is rebuilt from
            ' scratch on every load. The index noted on each line is what SubItems(3) and
            ' SubItems(5) depend on elsewhere in this class.
            .Clear()
            ' No sorting keeps rows in RezeptInfo order, and SansyoInfoGet numbers receipts by
            ' their position in the list.
            .Sorting = SortOrder.None
            .Columns.Add("請求種別", 60, HorizontalAlignment.Left)  '0
            .Columns.Add("社国", 30, HorizontalAlignment.Left)      '1
            .Columns.Add("診療年月", 80, HorizontalAlignment.Left)  '2
            ' The display number column is right-aligned. Its text is later parsed with CInt as
            ' the receipt number, so it has to stay numeric.
            .Columns.Add("表示番号", 60, HorizontalAlignment.Right) '3
            .Columns.Add("カルテ番号", 80, HorizontalAlignment.Left) '4
            .Columns.Add("氏名", 120, HorizontalAlignment.Left)     '5
            .Columns.Add("性別", 40, HorizontalAlignment.Center)    '6
            .Columns.Add("生年月日", 100, HorizontalAlignment.Left) '7
            .Columns.Add("診療科", 80, HorizontalAlignment.Left)    '8
            .Columns.Add("入院・外来", 80, HorizontalAlignment.Center) '9
            .Columns.Add("請求点数", 80, HorizontalAlignment.Right) '10
            .Columns.Add("請求年月", 80, HorizontalAlignment.Left)  '11
            ' This zero-width column pairs with the empty placeholder cell that every scan adds
            ' last, giving each row exactly 13 cells.
            .Columns.Add("", 0, HorizontalAlignment.Center)         '12
        End With

        '検索モードごとにレセプトリストを作成
        If SrcMode = 1 Then                             ' カルテ番号検索
            ' SrcMode 1 scans by chart number and 2 by name; any other value, including 0, falls
            ' through to the birth-date scan.
            MakeDataKarteNo()
        ElseIf SrcMode = 2 Then                         ' 氏名検索
            MakeDataName()
        Else                                            ' 生年月日検索
            MakeDataBirth()
        End If

        '****************************************************************************************
        '   選択されたレセプトの保存
        '****************************************************************************************
        If lsvRezeptList.Items.Count = 0 Then
            ' Reached after the scan method has already shown its not-found message, set
            ' SrcRezeptNo to 0 and called Close.
            Close()
        ElseIf lsvRezeptList.Items.Count = 1 And SansyoFlag = False Then
            ' With exactly one hit and SansyoFlag off, the row is selected first because
            ' GetSelectRezeptNo reads SelectedItems(0). The form then closes without waiting for
            ' the user. In SansyoFlag mode even a single hit stays on screen.
            lsvRezeptList.Items(0).Selected = True
            GetSelectRezeptNo()
        Else
            ' Each row's display number is compared with two shared values. A match with
            ' CheckRezeptNo is tinted pink, and a match with DispRezeptNo becomes the selected,
            ' focused row; both comparisons run CInt on the column-3 text.
            For i = 0 To lsvRezeptList.Items.Count - 1
                If CInt(lsvRezeptList.Items(i).SubItems(3).Text) = CheckRezeptNo Then
                    lsvRezeptList.Items(i).BackColor = Color.Pink
                End If
                If CInt(lsvRezeptList.Items(i).SubItems(3).Text) = DispRezeptNo Then
                    lsvRezeptList.Items(i).Selected = True
                    lsvRezeptList.Items(i).Focused = True
                End If
            Next
            ' If DispRezeptNo is not in the list, the first row is selected so that Enter or the
            ' select button always has a row to act on.
            If lsvRezeptList.SelectedItems.Count = 0 Then
                lsvRezeptList.Items(0).Selected = True
                lsvRezeptList.Items(0).Focused = True
            End If
        End If

        Cursor.Current = Cursors.Default

    End Sub

    ' ---------- レセプト生年月日でレセプトをリストに表示 --------------------
    '   機能 :  ・共通変数SrcBirth の生年月日より該当レセプトを検索し、
    '               レセプト検索用フォームのレセプトリストに表示する
    '   引数 :  なし
    '   戻値 :  なし
    ' ------------------------------------------------------------------------
    Private Sub MakeDataBirth()
        Dim RezeptCnt As Integer
        Dim strBuff As String
        Dim LvItem As ListViewItem
        Dim ColCnt As Integer

        'レセプトよりデータをリストに表示
        For RezeptCnt = 0 To RezeptMax - 1

            '****************************************************************************************
            '       検索した生年月日とレセプトの生年月日が一致した場合、リストビューに登録
            '****************************************************************************************
            If RezeptInfo(RezeptCnt, 8) = SrcBirth Then
                ' The first-column label comes from the first rule that holds. A billing month in
                ' column 31 earlier than SeikyuNenGetuNew gives 縦覧参照, and a non-empty column 26
                ' gives 返戻請求. Otherwise the treatment month in column 13 is compared with the
                ' month before SeikyuNenGetuNew: equal leaves the label blank, anything else gives
                ' 月遅請求. CInt on columns 31 and 13 raises an error on non-numeric text.
                If CInt(RezeptInfo(RezeptCnt, 31)) < CInt(SeikyuNenGetuNew) Then        '縦覧ならば
                    strBuff = "縦覧参照"
                ElseIf RezeptInfo(RezeptCnt, 26) <> "" Then                             '返戻ならば
                    strBuff = "返戻請求"
                ElseIf Mid(SeikyuNenGetuNew, 4, 5) = "01" Then                          '共通変数が1月ならば
                    ' Mid from the fourth character yields the two month digits that are tested
                    ' against "01". In January the previous month is reached by subtracting 89,
                    ' that is minus 100 plus 11: 32801 − 89 = 32712. In other months it is simply
                    ' minus 1, for example 32805 − 1 = 32804.
                    If CInt(SeikyuNenGetuNew) - 89 = CInt(RezeptInfo(RezeptCnt, 13)) Then   '前年12月
                        strBuff = ""
                    Else                                                              '前年12月以外
                        strBuff = "月遅請求"
                    End If
                Else                                                                    '共通変数が1月でない場合
                    If CInt(SeikyuNenGetuNew) - 1 = CInt(RezeptInfo(RezeptCnt, 13)) Then   '前月
                        strBuff = ""
                    Else                                                              '前月以外
                        strBuff = "月遅請求"
                    End If
                End If

                ' The label opens a new row. Subitems must then be added strictly in column order,
                ' because cells are placed by position only.
                LvItem = New ListViewItem(CStr(strBuff))
                lsvRezeptList.Items.Add(LvItem)
                '対象のレセプトの番号を検索し、リストビューに格納
                If RezeptInfo(RezeptCnt, 10) = "1" Then         ' 社保ならば
                    strBuff = "社保"
                ElseIf RezeptInfo(RezeptCnt, 10) = "2" Then     ' 国保ならば
                    strBuff = "国保"
                Else                                            ' その他ならば
                    strBuff = "その他"
                End If
                LvItem.SubItems.Add(CStr(strBuff))              ' 社国
                ' Treatment month, birth date and billing month are passed through Nengappi with
                ' mode 5 for display only. The raw values stay in RezeptInfo for the comparisons.
                LvItem.SubItems.Add(Nengappi(RezeptInfo(RezeptCnt, 13), 5)) ' 診療年月
                ' Column 0 of RezeptInfo becomes the display number that Load, GetSelectRezeptNo
                ' and SansyoInfoGet later parse back from SubItems(3).
                LvItem.SubItems.Add(RezeptInfo(RezeptCnt, 0))   '表示番号
                LvItem.SubItems.Add(RezeptInfo(RezeptCnt, 5))   'カルテ番号
                LvItem.SubItems.Add(RezeptInfo(RezeptCnt, 6))   '氏名
                ' Only code "1" shows 男; every other value, including an empty one, shows 女.
                If RezeptInfo(RezeptCnt, 7) = "1" Then          '性別コードにより性別を表示
                    LvItem.SubItems.Add("男")
                Else
                    LvItem.SubItems.Add("女")
                End If
                LvItem.SubItems.Add(Nengappi(RezeptInfo(RezeptCnt, 8), 5)) '生年月日
                ' At or above 42204 the treatment month selects the department text built by
                ' MakeOutKamei from columns 36 to 38. Below it, the Kamei table is indexed by the
                ' numeric code in column 14, and a blank code leaves the cell empty.
                If CInt(RezeptInfo(RezeptCnt, 13)) >= 42204 Then            '診療科
                    strBuff = CStr(MakeOutKamei(RezeptInfo(RezeptCnt, 36), RezeptInfo(RezeptCnt, 37), RezeptInfo(RezeptCnt, 38)))
                ElseIf Trim(RezeptInfo(RezeptCnt, 14)) = "" Then
                    strBuff = ""
                Else
                    strBuff = CStr(Kamei(CInt(RezeptInfo(RezeptCnt, 14))))
                End If
                LvItem.SubItems.Add(strBuff)
                ' Column 1 value "9" shows 外来 and "8" shows 入院; any other value is shown as ＤＰＣ.
                If RezeptInfo(RezeptCnt, 1) = "9" Then          '入院外来区分
                    LvItem.SubItems.Add("外来")
                ElseIf RezeptInfo(RezeptCnt, 1) = "8" Then
                    LvItem.SubItems.Add("入院")
                Else
                    LvItem.SubItems.Add("ＤＰＣ")               'A5対応
                End If
                If Trim(RezeptInfo(RezeptCnt, 16)) <> "" Then   '請求点数
                    ' The CInt then CStr round trip drops leading zeros and padding, so "00350" is
                    ' shown as 350. A blank value stays blank rather than failing in CInt.
                    LvItem.SubItems.Add(CStr(CInt(RezeptInfo(RezeptCnt, 16))))
                Else
                    LvItem.SubItems.Add("")
                End If
                LvItem.SubItems.Add(Nengappi(RezeptInfo(RezeptCnt, 31), 5)) '請求年月
                ' The empty cell fills column 12, so every row has exactly as many cells as the
                ' list has columns.
                LvItem.SubItems.Add("")                         'レセプトNo格納用
            End If

        Next RezeptCnt

        'レセプトが見つからない場合の処理
        If lsvRezeptList.Items.Count = 0 Then
            ' When nothing matched, the user is told, SrcRezeptNo is cleared and the cursor is
            ' restored before Close. Control then returns to Load, which sees the same empty list.
            MsgBox("指定された生年月日のレセプトは見つかりませんでした", MsgBoxStyle.Information, "生年月日検索")
            SrcRezeptNo = 0
            Cursor.Current = Cursors.Default
            Close()
        End If

        '****************************************************************************************
        '       リストビューに登録のレセプトにより幅を調整
        '****************************************************************************************
        ColCnt = 0
        For Each dp As ColumnHeader In lsvRezeptList.Columns
            ' A width of −2 makes the ListView size each column to fit both its header and its
            ' widest cell. This only works after all rows are in, which is why it runs last.
            dp.Width = -2                                     '幅の自動調整
            ColCnt = ColCnt + 1
        Next dp

    End Sub

    ' ---------- 氏名でレセプトをリストに表示検索　-----------------------------
    '   機能 :  ・共通変数SrcNameの名前より該当レセプトを検索し、
    '               レセプト検索用フォームのレセプトリストに表示する
    '   引数 :  なし
    '   戻値 :  なし
    ' ------------------------------------------------------------------------
    Private Sub MakeDataName()
        Dim RezeptCnt As Integer
        Dim strBuff As String
        Dim LvItem As ListViewItem
        Dim ColCnt As Integer

        'レセプトよりデータをリストに表示
        For RezeptCnt = 0 To RezeptMax - 1

            '****************************************************************************************
            '       検索した氏名とレセプトの氏名が一致した場合、リストビューに登録
            '****************************************************************************************
            If InStr(RezeptInfo(RezeptCnt, 6), SrcName) >= 1 Then
                ' Name matching is a substring test. InStr returns the 1-based position of SrcName
                ' inside the name in column 6, so any receipt whose name contains the key matches,
                ' and the list may mix different patients.
                If CInt(RezeptInfo(RezeptCnt, 31)) < CInt(SeikyuNenGetuNew) Then        '縦覧ならば
                    strBuff = "縦覧参照"
                ElseIf RezeptInfo(RezeptCnt, 26) <> "" Then                             '返戻ならば
                    strBuff = "返戻請求"
                ElseIf Mid(SeikyuNenGetuNew, 4, 5) = "01" Then                          '共通変数が1月ならば
                    If CInt(SeikyuNenGetuNew) - 89 = CInt(RezeptInfo(RezeptCnt, 13)) Then   '前年12月
                        strBuff = ""
                    Else                                                              '前年12月以外
                        strBuff = "月遅請求"
                    End If
                Else                                                                    '共通変数が1月でない場合
                    If CInt(SeikyuNenGetuNew) - 1 = CInt(RezeptInfo(RezeptCnt, 13)) Then   '前月
                        strBuff = ""
                    Else                                                              '前月以外
                        strBuff = "月遅請求"
                    End If
                End If

                ' The row is built exactly as in the birth-date scan, including the label rule
                ' chosen above, so a change to one scan's column layout has to be made in all
                ' three.
                LvItem = New ListViewItem(CStr(strBuff))
                lsvRezeptList.Items.Add(LvItem)
                '対象のレセプトの番号を検索し、リストビューに格納
                If RezeptInfo(RezeptCnt, 10) = "1" Then         ' 社保ならば
                    strBuff = "社保"
                ElseIf RezeptInfo(RezeptCnt, 10) = "2" Then     ' 国保ならば
                    strBuff = "国保"
                Else                                            ' その他ならば
                    strBuff = "その他"
                End If
                LvItem.SubItems.Add(CStr(strBuff))              ' 社国
                LvItem.SubItems.Add(Nengappi(RezeptInfo(RezeptCnt, 13), 5)) ' 診療年月
                LvItem.SubItems.Add(RezeptInfo(RezeptCnt, 0))   '表示番号
                LvItem.SubItems.Add(RezeptInfo(RezeptCnt, 5))   'カルテ番号
                LvItem.SubItems.Add(RezeptInfo(RezeptCnt, 6))   '氏名
                If RezeptInfo(RezeptCnt, 7) = "1" Then          '性別コードにより性別を表示
                    LvItem.SubItems.Add("男")
                Else
                    LvItem.SubItems.Add("女")
                End If
                LvItem.SubItems.Add(Nengappi(RezeptInfo(RezeptCnt, 8), 5)) '生年月日
                ' The department threshold and sources are the same as in the birth-date scan.
                If CInt(RezeptInfo(RezeptCnt, 13)) >= 42204 Then            '診療科
                    strBuff = CStr(MakeOutKamei(RezeptInfo(RezeptCnt, 36), RezeptInfo(RezeptCnt, 37), RezeptInfo(RezeptCnt, 38)))
                ElseIf Trim(RezeptInfo(RezeptCnt, 14)) = "" Then
                    strBuff = ""
                Else
                    strBuff = CStr(Kamei(CInt(RezeptInfo(RezeptCnt, 14))))
                End If
                LvItem.SubItems.Add(strBuff)
                If RezeptInfo(RezeptCnt, 1) = "9" Then          '入院外来区分
                    LvItem.SubItems.Add("外来")
                ElseIf RezeptInfo(RezeptCnt, 1) = "8" Then
                    LvItem.SubItems.Add("入院")
                Else
                    LvItem.SubItems.Add("ＤＰＣ")               'A5対応
                End If
                If Trim(RezeptInfo(RezeptCnt, 16)) <> "" Then   '請求点数
                    LvItem.SubItems.Add(CStr(CInt(RezeptInfo(RezeptCnt, 16))))
                Else
                    LvItem.SubItems.Add("")
                End If
                LvItem.SubItems.Add(Nengappi(RezeptInfo(RezeptCnt, 31), 5)) '請求年月
                LvItem.SubItems.Add("")                         'レセプトNo格納用

            End If

        Next RezeptCnt

        'レセプトが見つからない場合の処理
        If lsvRezeptList.Items.Count = 0 Then
            ' On no match, SrcRezeptNo is cleared and the form closes, the same as the other two
            ' scans.
            MsgBox("指定された氏名のレセプトは見つかりませんでした", MsgBoxStyle.Information, "氏名検索")
            SrcRezeptNo = 0
            Cursor.Current = Cursors.Default
            Close()
        End If

        '****************************************************************************************
        '       リストビューに登録のレセプトにより幅を調整
        '****************************************************************************************
        ColCnt = 0
        For Each dp As ColumnHeader In lsvRezeptList.Columns
            ' Columns are auto-sized only after every matching row has been added.
            dp.Width = -2                                   '幅の自動調整
            ColCnt = ColCnt + 1
        Next dp

    End Sub

    ' ---------- カルテ番号でレセプトをリストに表示　--------------------------
    '   機能 :  ・共通変数 SrcKarteNo の番号より該当レセプトを検索し、
    '               レセプト検索用フォームのレセプトリストに表示する
    '   引数 :  なし
    '   戻値 :  なし
    ' ------------------------------------------------------------------------
    Private Sub MakeDataKarteNo()
        Dim RezeptCnt As Integer
        Dim strBuff As String
        Dim wKarteNo As String
        Dim LvItem As ListViewItem
        Dim ColCnt As Integer

        If IsNumeric(SrcKarteNo) Then
            ' A numeric key is normalized in place through MakeKarteNo with argument 2, so the
            ' shared SrcKarteNo keeps the normalized form after the search. Non-numeric keys are
            ' compared exactly as typed.
            SrcKarteNo = CStr(MakeKarteNo(SrcKarteNo, 2))
        End If

        'レセプトよりデータをリストに表示
        For RezeptCnt = 0 To RezeptMax - 1

            '****************************************************************************************
            '       カルテ番号を検索し、一致した場合、リストビューに登録
            '****************************************************************************************
            If SpecialSetting = 1 And SpecialIDUseSearchOnly = 1 Then
                ' With both SpecialSetting and SpecialIDUseSearchOnly equal to 1, the match uses
                ' column 28 instead of column 5. The chart-number cell shown below still comes
                ' from column 5.
                wKarteNo = RezeptInfo(RezeptCnt, 28)
            Else
                wKarteNo = RezeptInfo(RezeptCnt, 5)
            End If
            If IsNumeric(wKarteNo) Then
                ' Each candidate goes through the same normalization as the key, so two numeric
                ' forms that normalize to the same string count as one chart number.
                wKarteNo = CStr(MakeKarteNo(wKarteNo, 2))
            End If
            ' Matching is exact string equality after normalization, not a substring test as in
            ' the name scan.
            If wKarteNo = SrcKarteNo Then
                If CInt(RezeptInfo(RezeptCnt, 31)) < CInt(SeikyuNenGetuNew) Then        '縦覧ならば
                    strBuff = "縦覧参照"
                ElseIf RezeptInfo(RezeptCnt, 26) <> "" Then                             '返戻ならば
                    strBuff = "返戻請求"
                ElseIf Mid(SeikyuNenGetuNew, 4, 5) = "01" Then                          '共通変数が1月ならば
                    If CInt(SeikyuNenGetuNew) - 89 = CInt(RezeptInfo(RezeptCnt, 13)) Then   '前年12月
                        strBuff = ""
                    Else                                                              '前年12月以外
                        strBuff = "月遅請求"
                    End If
                Else                                                                    '共通変数が1月でない場合
                    If CInt(SeikyuNenGetuNew) - 1 = CInt(RezeptInfo(RezeptCnt, 13)) Then   '前月
                        strBuff = ""
                    Else                                                              '前月以外
                        strBuff = "月遅請求"
                    End If
                End If

                LvItem = New ListViewItem(CStr(strBuff))
                lsvRezeptList.Items.Add(LvItem)
                '対象のレセプトの番号を検索し、リストビューに格納
                If RezeptInfo(RezeptCnt, 10) = "1" Then         ' 社保ならば
                    strBuff = "社保"
                ElseIf RezeptInfo(RezeptCnt, 10) = "2" Then     ' 国保ならば
                    strBuff = "国保"
                Else                                            ' その他ならば
                    strBuff = "その他"
                End If
                LvItem.SubItems.Add(CStr(strBuff))              ' 社国
                LvItem.SubItems.Add(Nengappi(RezeptInfo(RezeptCnt, 13), 5)) ' 診療年月
                LvItem.SubItems.Add(RezeptInfo(RezeptCnt, 0))   '表示番号
                ' Column 5 is shown here even when the match was made on column 28.
                LvItem.SubItems.Add(RezeptInfo(RezeptCnt, 5))   'カルテ番号
                LvItem.SubItems.Add(RezeptInfo(RezeptCnt, 6))   '氏名
                If RezeptInfo(RezeptCnt, 7) = "1" Then          '性別コードにより性別を表示
                    LvItem.SubItems.Add("男")
                Else
                    LvItem.SubItems.Add("女")
                End If
                LvItem.SubItems.Add(Nengappi(RezeptInfo(RezeptCnt, 8), 5)) '生年月日
                If CInt(RezeptInfo(RezeptCnt, 13)) >= 42204 Then            '診療科
                    strBuff = CStr(MakeOutKamei(RezeptInfo(RezeptCnt, 36), RezeptInfo(RezeptCnt, 37), RezeptInfo(RezeptCnt, 38)))
                ElseIf Trim(RezeptInfo(RezeptCnt, 14)) = "" Then
                    strBuff = ""
                Else
                    strBuff = CStr(Kamei(CInt(RezeptInfo(RezeptCnt, 14))))
                End If
                LvItem.SubItems.Add(strBuff)
                If RezeptInfo(RezeptCnt, 1) = "9" Then          '入院外来区分
                    LvItem.SubItems.Add("外来")
                ElseIf RezeptInfo(RezeptCnt, 1) = "8" Then
                    LvItem.SubItems.Add("入院")
                Else
                    LvItem.SubItems.Add("ＤＰＣ")               'A5対応
                End If
                If Trim(RezeptInfo(RezeptCnt, 16)) <> "" Then   '請求点数
                    LvItem.SubItems.Add(CStr(CInt(RezeptInfo(RezeptCnt, 16))))
                Else
                    LvItem.SubItems.Add("")
                End If
                LvItem.SubItems.Add(Nengappi(RezeptInfo(RezeptCnt, 31), 5)) '請求年月
                LvItem.SubItems.Add("")                         'レセプトNo格納用
            End If
        Next RezeptCnt

        'レセプトが見つからない場合の処理
        If lsvRezeptList.Items.Count = 0 Then
            ' On no match, SrcRezeptNo is cleared and the form closes, like the other scans.
            MsgBox("指定されたカルテ番号は見つかりませんでした", MsgBoxStyle.Information, "カルテ番号検索")
            SrcRezeptNo = 0
            Cursor.Current = Cursors.Default
            Close()
        End If

        '****************************************************************************************
        '       リストビューに登録のレセプトにより幅を調整
        '****************************************************************************************
        ColCnt = 0
        For Each dp As ColumnHeader In lsvRezeptList.Columns
            ' Columns are auto-sized after all rows are in.
            dp.Width = -2                                     '幅の自動調整
            ColCnt = ColCnt + 1
        Next dp
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancelling leaves SrcRezeptNo at 0, the same value a failed search leaves. SearchFlag is
        ' not touched here.
        SrcRezeptNo = 0
        Close()
    End Sub

    Private Sub lsvRezeptList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lsvRezeptList.DoubleClick

        ' A double-click on empty space selects nothing, so it is ignored.
        If lsvRezeptList.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        GetSelectRezeptNo()

    End Sub

    Private Sub lsvRezeptList_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles lsvRezeptList.KeyPress
        ' Enter (Chr 13) accepts the selected row only when one exists. Escape (Chr 27) cancels
        ' exactly like the cancel button.
        If e.KeyChar = Chr(13) And lsvRezeptList.SelectedItems.Count <> 0 Then
            GetSelectRezeptNo()
        ElseIf e.KeyChar = Chr(27) Then
            SrcRezeptNo = 0
            Close()
        End If
    End Sub

    Private Sub btnSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        ' Focus returns to the list first, so the selection stays visible if nothing is chosen.
        lsvRezeptList.Focus()
        If lsvRezeptList.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        GetSelectRezeptNo()
    End Sub

    Private Sub GetSelectRezeptNo()
        ' Only the first selected row counts. Every caller makes sure a row is selected, because
        ' SelectedItems(0) would fail on an empty selection.
        SrcRezeptNo = CInt(lsvRezeptList.SelectedItems(0).SubItems(3).Text)
        ' SearchFlag is set to True only on this path, never by cancel or by a failed search.
        SearchFlag = True
        If SansyoFlag Then
            ' In SansyoFlag mode every listed receipt is recorded, not only the chosen one, before
            ' the form closes.
            SansyoInfoGet()
        End If
        Close()
    End Sub

    Private Sub SansyoInfoGet()
        Dim i As Integer, r As Integer, f As Integer
        f = 0
        Me.Cursor = Cursors.WaitCursor
        For r = 0 To RezeptMax - 1
            ' Column 33 of every RezeptInfo row is reset to "0" first, so marks from an earlier
            ' search do not survive.
            RezeptInfo(r, 33) = "0"
        Next
        For r = 0 To lsvRezeptList.Items.Count - 1
            ' A display number n is taken to be row n − 1 of RezeptInfo. Each listed receipt gets
            ' its 1-based list position in column 33; for example, the third row with display
            ' number 12 writes "3" into RezeptInfo(11, 33).
            i = CInt(lsvRezeptList.Items(r).SubItems(3).Text) - 1
            RezeptInfo(i, 33) = CStr(r + 1)
            f = f + 1
        Next
        ' f ends equal to the number of listed rows.
        SansyoCnt = f
        ' The name is taken from the first listed row, whichever row was selected. After a name
        ' search this may differ from the chosen receipt's name.
        SansyoName = Trim(lsvRezeptList.Items(0).SubItems(5).Text)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Form_RezeptFind_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Form-level Escape gives the same result as Escape in the list and the cancel button:
        ' SrcRezeptNo is set to 0 and the form closes.
        If e.KeyChar = Chr(27) Then
            SrcRezeptNo = 0
            Close()
        End If
    End Sub
End Class
