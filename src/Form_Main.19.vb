' Builds the rows of the lsvTekiyo list for one SI record of the receipt data and hands its values
' on for calculation. DispSI splits the quote-stripped CSV line and may drop the record when its
' entry ends with a zero quantity. It can build a day-by-day list, looks up the item name in the S
' master and then the K master, and writes heading, data and comment rows. It colours those rows
' for filters and missing codes, then calls NyuinKijyun and BeforeCalc. SyukeiCode and
' SyukeiCodeNo are shared state, and they must be copied before SikibetuCheck runs so that a
' change of heading can be detected afterwards.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ProStr is the CSV line for record RecNo of RezeptData. RecNo is also used to read the
    ''' neighbouring records RecNo-1 and RecNo+1 onward, and to index FilterData and
    ''' FilterDataComment.
    ''' </summary>
    Private Sub DispSI(ByVal ProStr As String, ByVal RecNo As Integer)
        Dim ListArr As String() '   CSVを１行分（項目単位）に分解
        Dim ListArrNext As String()     '   次行データ
        Dim ListArrCur As String()      '   該当行データ
        Dim strReceiptList() As String '   診療行為リスト(１０項目分)
        Dim nReceiptGyosu As Integer    '   診療行為の行数
        Dim nSeq As Integer

        Dim nCount As Integer
        Dim bDispFlg As Boolean '   行表示フラグ

        Dim strSyuBuff As String
        Dim strZenData As String    '   前行データ
        Dim bNyuinHuzoku As Boolean

        ' Quotes are stripped before splitting on commas, so field positions depend only on comma
        ' count. Every other RezeptData read below is split the same way.
        ListArr = VB.Split(VB.Replace(ProStr, """", ""), ",")

        ' When zero rows are hidden, the loop scans forward from RecNo until it finds a record
        ' whose next record has a non-empty field 1, and it tests that record's quantity. For
        ' example, if record RecNo+1 already has field 1 filled, record RecNo itself is tested.
        If Not (mnuViewTRanZeroDisp.Checked) Then
            bDispFlg = False
            nCount = RecNo
            Do While bDispFlg = False
                '   次行データ
                ListArrNext = VB.Split(VB.Replace(RezeptData(nCount + 1), """", ""), ",")

                If ListArrNext(1) <> "" Then

                    '   該当行
                    ListArrCur = VB.Split(VB.Replace(RezeptData(nCount), """", ""), ",")
                    If (ListArrCur(0) = "SI" Or ListArrCur(0) = "IY") Or ListArrCur(0) = "TO" Then   'SI,TO,IYは数量欄が０の場合は出さない
                        ' AndAlso keeps CInt from running on an empty quantity. An SI, IY or TO
                        ' record with quantity empty or 0 ends the whole display of this record.
                        If ListArrCur(5) <> "" AndAlso CInt(ListArrCur(5)) <> 0 Then
                            bDispFlg = True
                        Else
                            '           数量欄が０の場合は出さない
                            Exit Sub
                        End If
                    Else
                        bDispFlg = True
                    End If
                End If

                nCount += 1
            Loop
        End If

        '-----------------------------------------------
        '   診療行為名称編集
        '-----------------------------------------------
        strReceiptList = New String() {"", "", "", "", "", "", "", "", "", ""}

        ' strReceiptList holds up to ten display lines, and nReceiptGyosu is the index of the line
        ' being filled.
        nReceiptGyosu = 0
        bNyuinHuzoku = False

        ' The day list is built only when this menu item is checked and column 13 of the current
        ' receipt is at least 42404. This record must also either have field 1 filled, or follow
        ' an SI, IY or TO record whose fields 5 and 6 are both filled.
        If mnuViewTRanSanteiDisp.Checked Then
            If CInt(RezeptInfo(DispRezeptNo - 1, 13)) >= 42404 Then
                If ListArr(1) <> "" Then
                    bNyuinHuzoku = True
                Else
                    strZenData = RezeptData(RecNo - 1)
                    ListArrCur = VB.Split(VB.Replace(strZenData, """", ""), ",")
                    Select Case ListArrCur(0)
                        Case "SI", "IY", "TO"
                            '-------------------------------------------------------------------------------
                            '   入院環者診療行為
                            '-------------------------------------------------------------------------------
                            If ListArrCur(5) <> "" And ListArrCur(6) <> "" Then
                                bNyuinHuzoku = True
                            End If
                    End Select
                End If
            End If
        End If

        If bNyuinHuzoku Then
            ' Fields 13 to 43 hold one value per day, days 1 to 31. Each filled day adds
            ' "day(value)" with ・ between entries, and CInt drops leading zeros, so day 3 with
            ' "02" yields 3(2).
            For nSeq = 0 To 30
                '   １行分
                If ListArr(13 + nSeq) <> "" Then
                    If strReceiptList(nReceiptGyosu) = "" Then
                        strReceiptList(nReceiptGyosu) = SpaceStr(CStr(nSeq + 1), 2, 0)
                    Else
                        strReceiptList(nReceiptGyosu) = strReceiptList(nReceiptGyosu) + "・" + SpaceStr(CStr(nSeq + 1), 2, 0)
                    End If
                    strReceiptList(nReceiptGyosu) = strReceiptList(nReceiptGyosu) + "(" + SpaceStr(CStr(CInt(ListArr(13 + nSeq))), 2, 0) + ")"
                End If

                '   改行するかチェック
                '   幅が５５を越えたら改行する
                If Len(strReceiptList(nReceiptGyosu)) >= 55 Then
                    nReceiptGyosu += 1
                End If
            Next

            ' 日 is appended only to lines that received entries.
            For nSeq = 0 To 9
                If strReceiptList(nSeq) <> "" Then
                    strReceiptList(nSeq) = strReceiptList(nSeq) + "日"
                End If
            Next
        End If

        Dim nSyuBuff2 As Integer
        Dim bFillFlg As Boolean
        '-----------------------------------------------------------------------------------
        '   識別コードがマスタに存在する場合名称を見る場合、
        '    次で駄目ならKマスタからも調べる必要があり
        '-----------------------------------------------------------------------------------
        strSyuBuff = SyukeiCode
        ' These copies are compared after SikibetuCheck to decide which heading columns this
        ' record shows.
        nSyuBuff2 = SyukeiCodeNo

        '   ListViewは表示ごとに勘定科目単位の行を作成する
        bFillFlg = False

        ' SikibetuCheck receives field 1. Everything below that reads SyukeiCode or SyukeiCodeNo
        ' sees the values as they stand after this call.
        Call SikibetuCheck(ListArr(1))

        Dim nMstRec As Integer
        Dim nMstRecK As Integer
        Dim strName As String

        ' 99999999 is the not-found value tested after each master lookup.
        nMstRec = GetMstSRecNo(ListArr(3))
        If nMstRec <> 99999999 Then
            '     診療行為マスタに存在する場合

            If MstSData(nMstRec, 10) = "1" Then
                '   乳幼児患者
                If ListArr(4) <> "" Then
                    strName = MstSData(nMstRec, 1) + "　" + StrConv(CStr(CInt(ListArr(4))), VbStrConv.Wide) + MstSData(nMstRec, 3)
                Else
                    strName = MstSData(nMstRec, 1)
                End If
            Else
                '   乳幼児患者でない場合
                strName = MstSData(nMstRec, 1)
            End If
        Else
            '   診療行為マスタに存在しない場合は、続いてＫマスタ検索
            nMstRecK = GetMstKRecNo(ListArr(3))
            ' A K master hit uses only its field 1; ListArr(4) is not added to the name.
            If nMstRecK <> 99999999 Then
                '   Ｋマスタ　ヒットした場合
                strName = MstKData(nMstRecK, 1)
            Else
                '   Ｋマスタもなかった場合

                '   検索対象コード
                If ListArr(4) <> "" Then
                    ' The ？ marker is what the InStr checks further down look for, turning the row
                    ' pink and reporting it through ErrMsgOut.
                    strName = "？（" + ListArr(3) + "）" + StrConv(CStr(CInt(ListArr(4))), VbStrConv.Wide) + "？"
                Else
                    strName = "？（" + ListArr(3) + "）"
                End If
            End If
        End If

        '   ０やブランク　２００９．１２．１５
        '   2020.04.14 修正
        If SyukeiCode = "97" AndAlso (ListArr(6) = "" Or ListArr(6) = "0") Then
            Dim Ciy As Integer
            Dim ListArr2() As String
            Dim bCheck As Boolean
            bCheck = False
            Ciy = 1
            Do Until bCheck
                ListArr2 = VB.Split(VB.Replace(RezeptData(RecNo + Ciy), """", ""), ",")
                If ListArr2(6) <> "" And ListArr2(6) <> "0" Then
                    ListArr(6) = ListArr2(6)
                End If
                Ciy = Ciy + 1
                If ListArr(6) <> "" And ListArr(6) <> "0" Then
                    bCheck = True
                End If
            Loop
        End If

        '   集計行に関する変数の初期化
        Dim sSyukei As String
        Dim sSyukeiNo As String

        sSyukei = ""
        sSyukeiNo = ""


        ' A new aggregate code fills both heading columns. A new number under the same code fills
        ' only the number column, and otherwise both stay blank, so a heading shows once per
        ' group.
        If strSyuBuff <> SyukeiCode Then
            '   集計行エントリー
            sSyukei = SyukeiCode
            sSyukeiNo = ZeroStr(SyukeiCodeNo, 2, 0)
        Else
            If nSyuBuff2 <> SyukeiCodeNo Then
                sSyukeiNo = ZeroStr(SyukeiCodeNo, 2, 0)
            End If
        End If

        If Not mnuViewHoubetu.Checked Then
            '       バッファの内容をはき出し処理（コメント行）
            If bNyuinHuzoku Then
                For nSeq = 0 To 9
                    If strReceiptList(nSeq) <> "" Then
                        ' The first gray comment row carries the heading values, which are then
                        ' cleared. This keeps the data row that follows from repeating them.
                        Dim lvItemComent = New ListViewItem
                        lsvTekiyo.Items.Add(lvItemComent)
                        lvItemComent.SubItems.Add(sSyukei)      '   集計項目
                        lvItemComent.SubItems.Add(sSyukeiNo)    '   集計項目No
                        lvItemComent.SubItems.Add("")           '   識別コード
                        lvItemComent.SubItems.Add("")           '   項目コード
                        lvItemComent.SubItems.Add(strReceiptList(nSeq)) '   摘要内容
                        lvItemComent.SubItems.Add("")           '   数量
                        '   改行可能行はグレーで印刷
                        sSyukei = "" : sSyukeiNo = ""
                        lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = Color.LightGray
                    End If
                Next
            End If

            ' The item text is field 2, so the name column is SubItems(5), the index the ？ checks
            ' read.
            Dim lvItemData = New ListViewItem(ListArr(2))
            lsvTekiyo.Items.Add(lvItemData)
            lvItemData.SubItems.Add(sSyukei)        '   集計項目
            lvItemData.SubItems.Add(sSyukeiNo)      '   集計項目No
            lvItemData.SubItems.Add("SI")           '   識別コード
            lvItemData.SubItems.Add(ListArr(3))     '   項目コード
            lvItemData.SubItems.Add(strName)        '   摘要内容
            '   数量×回数

            If ListArr(5) <> "" And ListArr(6) <> "" Then
                lvItemData.SubItems.Add(SpaceStr(CStr(CInt(ListArr(5))), 7, 0, False) + "×" + SpaceStr(CStr(CInt(ListArr(6))), 4, 0, False))
            Else
                If Strings.Split(Strings.Replace(RezeptData(RecNo + 1), """", ""), ",")(1) <> "" And ListArr(6) <> "" Then
                    lvItemData.SubItems.Add("×" + SpaceStr(CStr(CInt(ListArr(6))), 4, 0, False))
                Else
                    lvItemData.SubItems.Add("")
                End If
            End If
            bFillFlg = True

        Else
            '   法別表示
            If HoubetuDispCheck(CInt(SyukeiCode)) Then
                If bNyuinHuzoku Then

                    For nSeq = 0 To 9
                        If strReceiptList(nSeq) <> "" Then
                            Dim lvItemComent = New ListViewItem
                            lsvTekiyo.Items.Add(lvItemComent)
                            lvItemComent.SubItems.Add(sSyukei)      '   集計項目
                            lvItemComent.SubItems.Add(sSyukeiNo)      '   集計項目No
                            lvItemComent.SubItems.Add("")               '   識別コード
                            lvItemComent.SubItems.Add("")               '   項目コード
                            lvItemComent.SubItems.Add(strReceiptList(nSeq))     '   摘要内容
                            lvItemComent.SubItems.Add("")
                            sSyukei = "" : sSyukeiNo = ""
                            lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = Color.LightGray
                        End If
                    Next
                End If
                Dim lvItemData = New ListViewItem(ListArr(2))
                lsvTekiyo.Items.Add(lvItemData)
                lvItemData.SubItems.Add(sSyukei)        '   集計項目
                lvItemData.SubItems.Add(sSyukeiNo)      '   集計項目No
                lvItemData.SubItems.Add("SI")           '   識別コード
                lvItemData.SubItems.Add(ListArr(3))      '   項目コード
                lvItemData.SubItems.Add(strName)        '   摘要内容
                '   数量×回数
                If ListArr(5) <> "" And ListArr(6) <> "" Then
                    lvItemData.SubItems.Add(SpaceStr(CStr(CInt(ListArr(5))), 7, 0, False) + "×" + SpaceStr(CStr(CInt(ListArr(6))), 4, 0, False))
                Else
                    If Strings.Split(Strings.Replace(RezeptData(RecNo + 1), """", ""), ",")(1) <> "" And ListArr(6) <> "" Then
                        lvItemData.SubItems.Add("×" + SpaceStr(CStr(CInt(ListArr(6))), 4, 0, False))
                    Else
                        lvItemData.SubItems.Add("")
                    End If
                End If
                bFillFlg = True
            End If
        End If

        ' bFillFlg limits the colouring below to the case where this call added a data row.
        ' Without it, the last row of an earlier record would be recoloured.
        If bFillFlg Then
            '---------------------------------------------------
            '   FILTER SET 2014.04.04
            '---------------------------------------------------
            If btnReleaseFilterSet.Enabled AndAlso FilterData(RecNo, 0) = "1" Then
                '   シェイドアウトセット
                lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = Color.LightGreen
            End If

            ' The pink test runs after the filter test, so a missing code overrides the light
            ' green colour.
            If (InStr(lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).SubItems(5).Text, "？") >= 1) And CheckCode = 1 Then
                lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = Color.Pink
                ErrMsgOut("コード誤り", "診療行為", SyukeiCode, ZeroStr(SyukeiCodeNo, 2, 0), "マスタにない(" + ListArr(3) + ")")
            End If


            '   ４月はじまり以降のみ,,　2010.03.13 追加
            If CInt(RezeptInfo(DispRezeptNo - 1, 13)) >= 42004 Then

                ' Fields 7/8, 9/10 and 11/12 are code/text pairs, each passed to DispSinryoCO.
                ' Their filter flags sit in FilterDataComment columns 1, 4 and 7. Each check
                ' colours the last row in the list.
                If ListArr(7) <> "" Then
                    '   産婦人科用診療コメント追加 Ver.2.05.01　20080421
                    DispSinryoCO(ListArr(7), ListArr(8))

                    If btnReleaseFilterSet.Enabled Then
                        If FilterDataComment(RecNo, 0) = "1" And FilterDataComment(RecNo, 1) = "1" Then
                            lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = Color.LightGreen
                        End If
                    End If

                    If (InStr(lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).SubItems(5).Text, "？") >= 1) And CheckCode = 1 Then
                        lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = Color.Pink
                        ErrMsgOut("コード誤り", "診療ｺﾒﾝﾄ", SyukeiCode, ZeroStr(SyukeiCodeNo, 2, 0), "マスタにない(" + ListArr(7) + ")")
                    End If
                End If

                If ListArr(9) <> "" Then
                    '   産婦人科用診療コメント追加 Ver.2.05.01　20080421
                    Call DispSinryoCO(ListArr(9), ListArr(10))

                    If btnReleaseFilterSet.Enabled Then
                        If FilterDataComment(RecNo, 0) = "1" And FilterDataComment(RecNo, 4) = "1" Then
                            lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = Color.LightGreen
                        End If
                    End If

                    If (InStr(lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).SubItems(5).Text, "？") >= 1) And CheckCode = 1 Then
                        lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = Color.Pink
                        ErrMsgOut("コード誤り", "診療ｺﾒﾝﾄ", SyukeiCode, ZeroStr(SyukeiCodeNo, 2, 0), "マスタにない(" + ListArr(9) + ")")
                    End If
                End If

                If ListArr(11) <> "" Then
                    '   産婦人科用診療コメント追加 Ver.2.05.01　20080421
                    Call DispSinryoCO(ListArr(11), ListArr(12))

                    If btnReleaseFilterSet.Enabled Then
                        If FilterDataComment(RecNo, 0) = "1" And FilterDataComment(RecNo, 7) = "1" Then
                            lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = Color.LightGreen
                        End If
                    End If

                    If (InStr(lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).SubItems(5).Text, "？") >= 1) And CheckCode = 1 Then
                        lsvTekiyo.Items(lsvTekiyo.Items.Count - 1).BackColor = Color.Pink
                        ErrMsgOut("コード誤り", "診療ｺﾒﾝﾄ", SyukeiCode, ZeroStr(SyukeiCodeNo, 2, 0), "マスタにない(" + ListArr(11) + ")")
                    End If
                End If
            End If

        End If

        '20200204
        If (SyukeiCode = "90" Or SyukeiCode = "92" Or SyukeiCode = "97") And Not nMstRec = 99999999 Then
            Call NyuinKijyun(ListArr(3), nMstRec)
            Call BeforeCalc("SI", nMstRec, SyukeiCode, ListArr(2), ListArr(4), ListArr(5), ListArr(6))
        Else


            ' Other codes reach BeforeCalc only with a quantity and an S master hit. Records found
            ' only in the K master are not passed on.
            If ListArr(5) <> "" Then
                If nMstRec <> 99999999 Then
                    ' When S master field 7 is "7", the quantity gets a leading minus, so "12"
                    ' becomes "-12" before BeforeCalc.
                    If MstSData(nMstRec, 7) = "7" Then
                        '   被ばく線量の場合、数量がマイナスの場合があるため、マイナスを付加する
                        ListArr(5) = "-" + ListArr(5)
                    End If

                    Call BeforeCalc("SI", nMstRec, SyukeiCode, ListArr(2), ListArr(4), ListArr(5), ListArr(6))
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' RezeCode is an Integer but receives field 3 as a string, which Option Strict Off converts
    ''' implicitly. The routine picks the first threshold that column 13 of the current receipt
    ''' reaches, checking from highest to lowest. For example, 50300 is at least 50204 but below
    ''' 50404, so NyuinKijyunR2 runs. Values of 50606 or more call nothing.
    ''' </summary>
    Private Sub NyuinKijyun(ByVal RezeCode As Integer, ByVal MstRec As Integer)

        If CInt(RezeptInfo(DispRezeptNo - 1, 13)) < 50606 Then
            '   20191031
            If CInt(RezeptInfo(DispRezeptNo - 1, 13)) >= 50404 Then
                Call NyuinKijyunR4(RezeCode, MstRec)
            Else
                '   20180409
                If CInt(RezeptInfo(DispRezeptNo - 1, 13)) >= 50204 Then
                    Call NyuinKijyunR2(RezeCode, MstRec)
                Else
                    If CInt(RezeptInfo(DispRezeptNo - 1, 13)) >= 43004 Then
                        Call NyuinKijyun30(RezeCode, MstRec)
                    Else
                        If CInt(RezeptInfo(DispRezeptNo - 1, 13)) >= 42804 Then
                            Call NyuinKijyun28(RezeCode, MstRec)
                        Else
                            If CInt(RezeptInfo(DispRezeptNo - 1, 13)) >= 42604 Then
                                Call NyuinKijyun26(RezeCode, MstRec)
                            Else
                                If CInt(RezeptInfo(DispRezeptNo - 1, 13)) >= 42404 Then
                                    Call NyuinKijyun24(RezeCode, MstRec)
                                Else
                                    If CInt(RezeptInfo(DispRezeptNo - 1, 13)) >= 42204 Then
                                        Call NyuinKijyun22(RezeCode, MstRec)
                                    Else
                                        Call NyuinKijyun20(RezeCode, MstRec)
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

    End Sub

End Class
