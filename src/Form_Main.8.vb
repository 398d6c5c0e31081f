' Copies counts and point totals already held in Form_Main fields into the labels of the inpatient
' and meal-cost section of the main form, and does no arithmetic of its own. Each item's total
' array is used the same way: element 0 goes to its HO label and elements 1 and 2 go to its K1 and
' K2 labels. Counts, units or days are padded by SpaceStr into fixed-width text placed before the
' total. After the fixed rows it formats the admission date, the clinic/hospital mark, a tooltip
' built from the meal-standard list, the chained meal-addition rows, the meal-standard captions,
' the standard-burden amounts and the reduction caption. Several labels change only under
' conditions, so text from an earlier call can stay on screen, and the fields and 請求金 labels it
' reads must be set before TNyuinDisp runs.
Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form


#Region "入院時食事療養費(2)"

    ''' <summary>入院時食事療養費(2)の点数を展開する処理</summary>
    Private Sub TNyuinDisp()

        '----------------------------------------------------------------------------------------------------
        '診療区分(1回)
        '----------------------------------------------------------------------------------------------------

        'N110	   3   診療区分（入院：初診）
        '回数部分
        lblN110HO.Text = "         " & SpaceStr(N110Kai, 4, 0) & " 回 " & SpaceStr(N110TenKei(0), 7, 0)

        'N110	   5   診療区分（初診・１３）
        lblN110K1.Text = SpaceStr(N110TenKei(1), 7, 0)

        'N110	   7   診療区分（初診・２０）
        lblN110K2.Text = SpaceStr(N110TenKei(2), 7, 0)


        'N130	   3   診療区分（入院：再診）
        lblN130HO.Text = "                 " & SpaceStr(N130TenKei(0), 7, 0)

        'N130	   5   診療区分（再診・１３）
        lblN130K1.Text = SpaceStr(N130TenKei(1), 7, 0)

        'N130	   7   診療区分（再診・２０）
        lblN130K2.Text = SpaceStr(N130TenKei(2), 7, 0)

        'N140	   3   診療区分（入院：時間外）
        lblN140HO.Text = "          回 " & SpaceStr(N140TenKei(0), 7, 0)

        'N140	   5   診療区分（時間外・１３）
        lblN140K1.Text = SpaceStr(N140TenKei(1), 7, 0)

        'N140	   7   診療区分（時間外・２０）
        lblN140K2.Text = SpaceStr(N140TenKei(2), 7, 0)

        'N210	   3   入院（Ⅰ）
        '単位部分
        lblN210HO.Text = "         " & SpaceStr(N210Tan, 4, 0) & " 単 " & SpaceStr(N210TenKei(0), 7, 0)

        'N210	   5   入院（Ⅰ・１３）
        lblN210K1.Text = SpaceStr(N210TenKei(1), 7, 0)

        'N210	   7   入院（Ⅰ・２０）
        lblN210K2.Text = SpaceStr(N210TenKei(2), 7, 0)

        'N220	   3   入院（Ⅱ）
        lblN220HO.Text = "         " & SpaceStr(N220Tan, 4, 0) & " 単 " & SpaceStr(N220TenKei(0), 7, 0)

        'N220	   5   入院（Ⅱ・１３）
        lblN220K1.Text = SpaceStr(N220TenKei(1), 7, 0)

        'N220	   7   入院（Ⅱ・２０）
        lblN220K2.Text = SpaceStr(N220TenKei(2), 7, 0)

        'N230	   3   入院（Ⅲ）
        lblN230HO.Text = "         " & SpaceStr(N230Tan, 4, 0) & " 単 " & SpaceStr(N230TenKei(0), 7, 0)

        'N230	   5   入院（Ⅲ・１３）
        lblN230K1.Text = SpaceStr(N230TenKei(1), 7, 0)

        'N230	   7   入院（Ⅲ・２０）
        lblN230K2.Text = SpaceStr(N230TenKei(2), 7, 0)

        'N240	   3   入院（Ⅳ）
        lblN240HO.Text = "         " & SpaceStr(N240Day, 4, 0) & " 日 " & SpaceStr(N240TenKei(0), 7, 0)

        'N240	   5   入院（Ⅳ・１３）
        lblN240K1.Text = SpaceStr(N240TenKei(1), 7, 0)

        'N240	   7   入院（Ⅳ・２０）
        lblN240K2.Text = SpaceStr(N240TenKei(2), 7, 0)

        'N260	   3   入院（Ⅴ）
        lblN260HO.Text = "         " & SpaceStr(N260Day, 4, 0) & " 日 " & SpaceStr(N260TenKei(0), 7, 0)

        'N260	   5   入院（Ⅴ・１３）
        lblN260K1.Text = SpaceStr(N260TenKei(1), 7, 0)

        'N260	   7   入院（Ⅴ・２０）
        lblN260K2.Text = SpaceStr(N260TenKei(2), 7, 0)

        'N270	   3   入院（Ⅵ）
        lblN270HO.Text = "                 " & SpaceStr(N270TenKei(0), 7, 0)

        'N270	   5   入院（Ⅵ・１３）
        lblN270K1.Text = SpaceStr(N270TenKei(1), 7, 0)

        'N270	   7   入院（Ⅵ・２０）
        lblN270K2.Text = SpaceStr(N270TenKei(2), 7, 0)

        'N280	   3   入院（Ⅶ）
        lblN280HO.Text = "                 " & SpaceStr(N280TenKei(0), 7, 0)

        'N280	   5   入院（Ⅶ・１３）
        lblN280K1.Text = SpaceStr(N280TenKei(1), 7, 0)

        'N280	   7   入院（Ⅶ・２０）
        lblN280K2.Text = SpaceStr(N280TenKei(2), 7, 0)

        '21-4章 特殊診療料
        'N311	   3   検体検査判断料
        '回数部分
        lblN311HO.Text = "         " & SpaceStr(N311Kai, 4, 0) & " 回 " & SpaceStr(N311TenKei(0), 7, 0)
        'N311	   5   検体検査判断料（１３）
        lblN311K1.Text = SpaceStr(N311TenKei(1), 7, 0)
        'N311	   7   検体検査判断料（２０）
        lblN311K2.Text = SpaceStr(N311TenKei(2), 7, 0)

        'N321	   3   外来迅速検体検査加算
        '回数部分
        lblN321HO.Text = "         " & SpaceStr(N321Kai, 4, 0) & " 回 " & SpaceStr(N321TenKei(0), 7, 0)

        'N321	   5   外来迅速検体検査加算（１３）
        lblN321K1.Text = SpaceStr(N321TenKei(1), 7, 0)

        'N321	   7   外来迅速検体検査加算（２０）
        lblN321K2.Text = SpaceStr(N321TenKei(2), 7, 0)

        'N331	   3   医療機器安全管理料（Ⅱ）
        '回数部分
        lblN331HO.Text = "         " & SpaceStr(N331Kai, 4, 0) & " 回 " & SpaceStr(N331TenKei(0), 7, 0)

        'N331	   5   医療機器安全管理料（Ⅱ）（１３）
        lblN331K1.Text = SpaceStr(N331TenKei(1), 7, 0)

        'N331	   7   医療機器安全管理料（Ⅱ）（２０）
        lblN331K2.Text = SpaceStr(N331TenKei(2), 7, 0)

        '22章 在宅医療
        'N400	   3   訪問看護療養費
        '回数部分
        lblN400HO.Text = "         " & SpaceStr(N400Kai, 4, 0) & " 回 " & SpaceStr(N400TenKei(0), 7, 0)

        'N400	   5   訪問看護療養費（１３）
        lblN400K1.Text = SpaceStr(N400TenKei(1), 7, 0)

        'N400	   7   訪問看護療養費（２０）
        lblN400K2.Text = SpaceStr(N400TenKei(2), 7, 0)

        'N400Y   3   訪問看護療養費（複数）
        lblN400YHO.Text = "                 " & SpaceStr(N400YTenKei(0), 7, 0)

        'N400Y   5   訪問看護療養費（複数）．（１３）
        lblN400YK1.Text = SpaceStr(N400YTenKei(1), 7, 0)

        'N400Y   7   訪問看護療養費（複数）．（２０）
        lblN400YK2.Text = SpaceStr(N400YTenKei(2), 7, 0)

        'N500	   3   往診料（緊急）
        '回数部分
        lblN500HO.Text = "         " & SpaceStr(N500Kai, 4, 0) & " 回 " & SpaceStr(N500TenKei(0), 7, 0)

        'N500	   5   往診料（緊急）（１３）
        lblN500K1.Text = SpaceStr(N500TenKei(1), 7, 0)

        'N500	   7   往診料（緊急）（２０）
        lblN500K2.Text = SpaceStr(N500TenKei(2), 7, 0)

        'N500Y   3   往診料（緊急）（複数）
        lblN500YHO.Text = "                 " & SpaceStr(N500YTenKei(0), 7, 0)

        'N500Y   5   往診料（緊急）（複数）．（１３）
        lblN500YK1.Text = SpaceStr(N500YTenKei(1), 7, 0)

        'N500Y   7   往診料（緊急）（複数）．（２０）
        lblN500YK2.Text = SpaceStr(N500YTenKei(2), 7, 0)

        'N600	   3   往診料（介護施設等）
        '回数部分
        lblN600HO.Text = "         " & SpaceStr(N600Kai, 4, 0) & " 回 " & SpaceStr(N600TenKei(0), 7, 0)

        'N600	   5   往診料（介護施設等）（１３）
        lblN600K1.Text = SpaceStr(N600TenKei(1), 7, 0)

        'N600	   7   往診料（介護施設等）（２０）
        lblN600K2.Text = SpaceStr(N600TenKei(2), 7, 0)

        'N600Y   3   往診料（介護施設等）（複数）
        lblN600YHO.Text = "                 " & SpaceStr(N600YTenKei(0), 7, 0)

        'N600Y   5   往診料（介護施設等）（複数）．（１３）
        lblN600YK1.Text = SpaceStr(N600YTenKei(1), 7, 0)

        'N600Y   7   往診料（介護施設等）（複数）．（２０）
        lblN600YK2.Text = SpaceStr(N600YTenKei(2), 7, 0)

        'N700	   3   在宅患者訪問診療料（Ⅰ）（同一建物居住者）
        '回数部分
        lblN700HO.Text = "         " & SpaceStr(N700Kai, 4, 0) & " 回 " & SpaceStr(N700TenKei(0), 7, 0)

        'N700	   5   在宅患者訪問診療料（Ⅰ）（同一建物居住者）.．（１３）
        lblN700K1.Text = SpaceStr(N700TenKei(1), 7, 0)

        'N700	   7   在宅患者訪問診療料（Ⅰ）（同一建物居住者）．（２０）
        lblN700K2.Text = SpaceStr(N700TenKei(2), 7, 0)

        'N700Y   3   在宅患者訪問診療料（Ⅰ）（同一建物居住者）（複数）
        lblN700YHO.Text = "                 " & SpaceStr(N700YTenKei(0), 7, 0)

        'N700Y   5   在宅患者訪問診療料（Ⅰ）（同一建物居住者）．（複数）．（１３）
        lblN700YK1.Text = SpaceStr(N700YTenKei(1), 7, 0)

        'N700Y   7   在宅患者訪問診療料（Ⅰ）（同一建物居住者）．（複数）．（２０）
        lblN700YK2.Text = SpaceStr(N700YTenKei(2), 7, 0)

        'N800	   3   在宅患者訪問診療料（Ⅱ）（同一建物居住者１～９人以内）
        lblN800HO.Text = "                 " & SpaceStr(N800TenKei(0), 7, 0)

        'N800	   5   在宅患者訪問診療料（Ⅱ）（同一建物居住者１～９人以内）．（１３）
        lblN800K1.Text = SpaceStr(N800TenKei(1), 7, 0)

        'N800	   7   在宅患者訪問診療料（Ⅱ）（同一建物居住者１～９人以内）．（２０）
        lblN800K2.Text = SpaceStr(N800TenKei(2), 7, 0)

        'N800Y   3   在宅患者訪問診療料（Ⅱ）（同一建物居住者１～９人以内）（複数）
        lblN800YHO.Text = "                 " & SpaceStr(N800YTenKei(0), 7, 0)

        'N800Y   5   在宅患者訪問診療料（Ⅱ）（同一建物居住者１～９人以内）．（複数）．（１３）
        lblN800YK1.Text = SpaceStr(N800YTenKei(1), 7, 0)

        'N800Y   7   在宅患者訪問診療料（Ⅱ）（同一建物居住者１～９人以内）．（複数）．（２０）
        lblN800YK2.Text = SpaceStr(N800YTenKei(2), 7, 0)


        '----------------------------------------------------------------------------------------------------
        '入院年月日の表示
        '----------------------------------------------------------------------------------------------------
        If NNyuinDay <> "" Then
            ' The date string is read by position: characters 2–3 are the year, 4–5 the month and
            ' 6–7 the day, and the first character is not used here. Each part goes through CInt,
            ' which drops leading zeros and throws on non-numeric text, then SpaceStr to width 2,
            ' then StrConv to full-width digits. For example, if characters 2 to 7 are 050412, the
            ' label shows 5, 4 and 12 in full-width form before 年, 月 and 日.
            lblNNyuinDay.Text = StrConv(SpaceStr(CInt(Mid(NNyuinDay, 2, 2)), 2, 0, False), VbStrConv.Wide, 0) & "年　" & StrConv(SpaceStr(CInt(Mid(NNyuinDay, 4, 2)), 2, 0, False), VbStrConv.Wide, 0) & "月　" & StrConv(SpaceStr(CInt(Mid(NNyuinDay, 6, 2)), 2, 0, False), VbStrConv.Wide, 0) & "日   "
            ' The summary caption reuses the text just built, so this line must come after the one
            ' above it.
            lblSNyuinDate.Text = "入院年月日　" & lblNNyuinDay.Text
            ' The admission-info panel is shown only when a date string is present.
            pnlTSNyuinInfo.Visible = True
        Else
            ' With no date, the label keeps the 年月日 skeleton with blank numbers, and the summary
            ' caption is cleared and its panel hidden.
            lblNNyuinDay.Text = "年　　　月　　　日   "
            lblSNyuinDate.Text = ""
            pnlTSNyuinInfo.Visible = False
        End If


        '----------------------------------------------------------------------------------------------------
        '入院年月日より（）病（診）を判定
        '----------------------------------------------------------------------------------------------------

        Select Case KikanByosyo
            ' KikanByosyo selects at most one of the two marks, and a value of 0 shows neither.
            Case 0      '区分外
                lblNByoin.Text = ""
                lblNSinryojyo.Text = ""
            ' Values 1 through 19 mark the clinic column, so 19 gives 診 and an empty hospital
            ' mark.
            Case 1 To 19    '診療所更正
                lblNByoin.Text = ""
                lblNSinryojyo.Text = "診"
            ' Every other value, including 20 and above and any negative number, marks the
            ' hospital column, so 20 gives 病.
            Case Else    '病院更正
                lblNByoin.Text = "病"
                lblNSinryojyo.Text = ""
        End Select


        '----------------------------------------------------------------------------------------------------
        '食事基準一覧をツールチップに表示
        '----------------------------------------------------------------------------------------------------
        Dim tipText As String
        ' The tooltip lists the text of column 1 for each row of lsvNSKijyun, one row per line.
        ' Each row must have at least two subitems, or SubItems(1) throws.
        Dim idx As Integer
        If lsvNSKijyun.Items.Count <> 0 Then
            tipText = ""
            For idx = 0 To lsvNSKijyun.Items.Count - 1
                ' The first row starts the text so that no leading line break appears; rows A and
                ' B produce A, a CRLF, then B.
                If idx = 0 Then
                    tipText = lsvNSKijyun.Items(idx).SubItems(1).Text
                Else
                    tipText = tipText & vbCrLf & lsvNSKijyun.Items(idx).SubItems(1).Text
                End If
            Next
            ' The finished text is attached to the list view itself, so hovering over the list
            ' shows every standard at once.
            ToolTip_Main.SetToolTip(lsvNSKijyun, tipText)
        Else
            ' An empty list sets an empty tooltip, so text from an earlier call does not linger.
            ToolTip_Main.SetToolTip(lsvNSKijyun, "")
        End If

        '92章 入院時食事療養費(2)

        'N9031	   3   入院時食事療養費(2)（単独・朝食加算）
        lblN9031HO.Text = " ×      日        "
        ' All six meal-addition rows are first reset to a placeholder with blank amounts, so any
        ' row the chain below does not reach stays empty.
        lblN9031K1.Text = ""
        lblN9031K2.Text = ""

        'N9032	   3   入院時食事療養費(2)（単独・昼食加算）
        lblN9032HO.Text = " ×      日        "
        lblN9032K1.Text = ""
        lblN9032K2.Text = ""

        'N9033	   3   入院時食事療養費(2)（単独・夕食加算）
        lblN9033HO.Text = " ×      日        "
        lblN9033K1.Text = ""
        lblN9033K2.Text = ""

        'N9034	   3   入院時食事療養費(2)（内服・朝食加算）
        lblN9034HO.Text = " ×      日        "
        lblN9034K1.Text = ""
        lblN9034K2.Text = ""

        'N9035	   3   入院時食事療養費(2)（内服・夕食加算）
        lblN9035HO.Text = " ×      日        "
        lblN9035K1.Text = ""
        lblN9035K2.Text = ""

        'N9039	   3   入院時食事療養費(2)（計）
        lblN9039HO.Text = "                   "
        ' The total row starts blank and receives KasanTotal only when all five addition rows have
        ' non-zero points.
        lblN9039K1.Text = ""
        lblN9039K2.Text = ""

        ' The five addition rows are filled in order N9031 to N9035, and each is tested only if
        ' every earlier one is non-zero. The first row whose points are zero shows the KasanTotal
        ' values instead of its own, and the chain stops there. For example, if N9031 and N9032
        ' are non-zero and N9033 is zero, rows 1 and 2 show their points × days and totals, row 3
        ' shows the grand totals, and rows 4, 5 and the 9039 row keep their placeholders even if
        ' N9034 is non-zero.
        If N9031Ten <> 0 Then
            lblN9031HO.Text = SpaceStr(N9031Ten, 6, 0) & " × " & SpaceStr(N9031Day, 4, 0) & " 日 " & SpaceStr(N9031TenKei(0), 7, 0)
            lblN9031K1.Text = SpaceStr(N9031TenKei(1), 7, 0)
            lblN9031K2.Text = SpaceStr(N9031TenKei(2), 7, 0)
            If N9032Ten <> 0 Then
                lblN9032HO.Text = SpaceStr(N9032Ten, 6, 0) & " × " & SpaceStr(N9032Day, 4, 0) & " 日 " & SpaceStr(N9032TenKei(0), 7, 0)
                lblN9032K1.Text = SpaceStr(N9032TenKei(1), 7, 0)
                lblN9032K2.Text = SpaceStr(N9032TenKei(2), 7, 0)
                If N9033Ten <> 0 Then
                    lblN9033HO.Text = SpaceStr(N9033Ten, 6, 0) & " × " & SpaceStr(N9033Day, 4, 0) & " 日 " & SpaceStr(N9033TenKei(0), 7, 0)
                    lblN9033K1.Text = SpaceStr(N9033TenKei(1), 7, 0)
                    lblN9033K2.Text = SpaceStr(N9033TenKei(2), 7, 0)
                    If N9034Ten <> 0 Then
                        lblN9034HO.Text = SpaceStr(N9034Ten, 6, 0) & " × " & SpaceStr(N9034Day, 4, 0) & " 日 " & SpaceStr(N9034TenKei(0), 7, 0)
                        lblN9034K1.Text = SpaceStr(N9034TenKei(1), 7, 0)
                        lblN9034K2.Text = SpaceStr(N9034TenKei(2), 7, 0)
                        If N9035Ten <> 0 Then
                            lblN9035HO.Text = SpaceStr(N9035Ten, 6, 0) & " × " & SpaceStr(N9035Day, 4, 0) & " 日 " & SpaceStr(N9035TenKei(0), 7, 0)
                            lblN9035K1.Text = SpaceStr(N9035TenKei(1), 7, 0)
                            lblN9035K2.Text = SpaceStr(N9035TenKei(2), 7, 0)

                            ' This branch is reached only when all five rows are filled, so the
                            ' totals get their own row here instead of taking over an addition
                            ' row.
                            lblN9039HO.Text = "                 " & SpaceStr(KasanTotal(0), 7, 0)
                            lblN9039K1.Text = SpaceStr(KasanTotal(1), 7, 0)
                            lblN9039K2.Text = SpaceStr(KasanTotal(2), 7, 0)
                        Else        '内服夕食加算がブランク
                            ' N9035 is zero, so its row shows the grand totals and the 9039 row
                            ' stays blank.
                            lblN9035HO.Text = "×      日 " & SpaceStr(KasanTotal(0), 7, 0)
                            lblN9035K1.Text = SpaceStr(KasanTotal(1), 7, 0)
                            lblN9035K2.Text = SpaceStr(KasanTotal(2), 7, 0)
                        End If
                    Else    '内服朝食加算がブランク
                        ' N9034 is zero, so its row shows the grand totals and N9035 is never
                        ' read.
                        lblN9034HO.Text = "×      日 " & SpaceStr(KasanTotal(0), 7, 0)
                        lblN9034K1.Text = SpaceStr(KasanTotal(1), 7, 0)
                        lblN9034K2.Text = SpaceStr(KasanTotal(2), 7, 0)
                    End If
                Else    '単独夕食加算がブランク
                    ' N9033 is zero, so its row shows the totals and rows 4 and 5 keep their
                    ' placeholder text.
                    lblN9033HO.Text = "×      日 " & SpaceStr(KasanTotal(0), 7, 0)
                    lblN9033K1.Text = SpaceStr(KasanTotal(1), 7, 0)
                    lblN9033K2.Text = SpaceStr(KasanTotal(2), 7, 0)
                End If
            Else    '単独昼食加算がブランク
                ' N9032 is zero, so the totals appear in the second row and every later row stays
                ' at its placeholder.
                lblN9032HO.Text = "×      日 " & SpaceStr(KasanTotal(0), 7, 0)
                lblN9032K1.Text = SpaceStr(KasanTotal(1), 7, 0)
                lblN9032K2.Text = SpaceStr(KasanTotal(2), 7, 0)
            End If
        Else    '単独朝食加算がブランク
            ' With N9031 zero, nothing else in the chain is read; the totals appear in the first
            ' row and later non-zero rows are not shown.
            lblN9031HO.Text = "×      日 " & SpaceStr(KasanTotal(0), 7, 0)
            lblN9031K1.Text = SpaceStr(KasanTotal(1), 7, 0)
            lblN9031K2.Text = SpaceStr(KasanTotal(2), 7, 0)
        End If

        'N920	   3   入院時食事療養費(2)（食事療養（Ⅰ）加算）
        lblN920HO.Text = "                 " & SpaceStr(N920TenKei(0), 7, 0)

        'N920	   5   入院時食事療養費(2)（食事療養（Ⅰ）加算）．（１３）
        lblN920K1.Text = SpaceStr(N920TenKei(1), 7, 0)

        'N920	   7   入院時食事療養費(2)（食事療養（Ⅰ）加算）．（２０）
        lblN920K2.Text = SpaceStr(N920TenKei(2), 7, 0)

        'N970	   3   入院時食事療養費（注１）
        '食事療養（Ⅰ）

        'N970	   6   基準（Ⅰ）
        '第二食料の単位
        Select Case N970SKijyun
            Case RekiKijyun.FOOD_K
                lblSyokuKijyun.Text = "基準"
            Case RekiKijyun.FOOD_A
                lblSyokuKijyun.Text = "基準Ⅰ"
            Case RekiKijyun.FOOD_B
                lblSyokuKijyun.Text = "基準Ⅱ"
            Case RekiKijyun.FOOD_C
                lblSyokuKijyun.Text = "基準Ⅲ"
            Case RekiKijyun.FOOD_D
                lblSyokuKijyun.Text = "基準Ⅳ"
            ' Any N970SKijyun value outside the five RekiKijyun members listed shows 基準不明.
            Case Else
                lblSyokuKijyun.Text = "基準不明"
        End Select

        'N970A1   1   入院時食事療養費（注１）．基準（Ⅰ）．・１
        lblN970A1.Text = SpaceStr(N970A1Yen, 5, 0) & " 円× " & SpaceStr(N970A1Kai, 3, 0) & " 回"

        'N970A2   1   入院時食事療養費（注１）．基準（Ⅰ）．・２
        lblN970A2.Text = SpaceStr(N970A2Yen, 5, 0) & " 円× " & SpaceStr(N970A2Kai, 3, 0) & " 回"

        'N970A3   1   入院時食事療養費（注１）．特別治療食（Ⅰ）．基準（Ⅰ）
        'N970A3   6   基準（Ⅰ）
        lblN970A3.Text = SpaceStr(N970A3Yen, 5, 0) & " 円× " & SpaceStr(N970A3Day, 3, 0) & " 日"

        'N970A4   1   入院時食事療養費（注１）．特別治療食（Ⅰ）．基準（Ⅰ）
        'N970A4   6   基準（Ⅰ）
        lblN970A4.Text = SpaceStr(N970A4Yen, 5, 0) & " 円× " & SpaceStr(N970A4Day, 3, 0) & " 日"

        ' The caption shown is decided here and replaces the choice made above. When the N970A1
        ' count differs from Nothing (the type's default, zero for a numeric count), the caption
        ' names the standard. Otherwise it reads plain 基準, whatever N970SKijyun holds.
        If N970A1Kai <> Nothing Then
            Select Case N970SKijyun
                Case RekiKijyun.FOOD_K
                    lblSyokuKijyun.Text = "基準"
                Case RekiKijyun.FOOD_A
                    lblSyokuKijyun.Text = "基準Ⅰ"
                Case RekiKijyun.FOOD_B
                    lblSyokuKijyun.Text = "基準Ⅱ"
                Case RekiKijyun.FOOD_C
                    lblSyokuKijyun.Text = "基準Ⅲ"
                Case RekiKijyun.FOOD_D
                    lblSyokuKijyun.Text = "基準Ⅳ"
                Case Else
                    lblSyokuKijyun.Text = "基準不明"
            End Select
        Else
            ' With no A1 count, the standard is never named, even if N970SKijyun holds FOOD_A
            ' through FOOD_D.
            lblSyokuKijyun.Text = "基準"
        End If

        '第一食料の単位
        'N970B1     1   入院時食事療養費（注２）．基準（生）の場合．・１
        lblN970B1.Text = SpaceStr(N970B1Yen, 5, 0) & " 円× " & SpaceStr(N970B1Kai, 3, 0) & " 回"

        'N970B2     1   入院時食事療養費（注２）．基準（生）の場合．・２
        lblN970B2.Text = SpaceStr(N970B2Yen, 5, 0) & " 円× " & SpaceStr(N970B2Kai, 3, 0) & " 回"

        ' The living-standard label follows the same rule and is keyed on the B1 count. FOOD_D
        ' shows 基準(生)Ⅳ.
        If N970B1Kai <> Nothing Then
            Select Case N970SKijyun
                Case RekiKijyun.FOOD_K
                    lblNSeikatuKijyun.Text = "基準(生)"
                Case RekiKijyun.FOOD_A
                    lblNSeikatuKijyun.Text = "基準(生)Ⅰ"
                Case RekiKijyun.FOOD_B
                    lblNSeikatuKijyun.Text = "基準(生)Ⅱ"
                Case RekiKijyun.FOOD_C
                    lblNSeikatuKijyun.Text = "基準(生)Ⅲ"
                Case RekiKijyun.FOOD_D
                    lblNSeikatuKijyun.Text = "基準(生)Ⅳ"
                Case Else
                    ' An unrecognised standard reads 基準(生)不明, in the same way as the meal caption
                    ' above.
                    lblNSeikatuKijyun.Text = "基準(生)不明"
            End Select
        Else
            ' With no B1 count, the label reads 基準(生) whatever standard is set.
            lblNSeikatuKijyun.Text = "基準(生)"
        End If

        'N970Z		1		入院時食事療養費（注２）．食事の提供を行う保険医療機関を入院した被保険者であって，６５歳未満のもの（療養病床への入院により受ける場合）．１～４までの食費標準負担額
        'N970Z       6       食事の提供を行う保険医療機関を入院した被保険者であって，６５歳未満のもの（療養病床への入院により受ける場合）．１～４までの食費標準負担額
        'N970Z       8       療養病床に入院する程度の心身の状況等に該当しない場合にかかる食費標準負担額
        If HyojyunHutan(0) <> 0 Then
            ' A non-zero amount is shown in full-width digits, so 100 becomes １００. Index 0 feeds
            ' the HO row, and indexes 1 to 4 feed the K1 to K4 rows below, each by the same rule.
            lblHOSyokujiHyojyun.Text = StrConv(HyojyunHutan(0), VbStrConv.Wide, 0)
        ElseIf lblHOSyokujiSeikyuKin.Text <> "" And lblHOSyokujiHyojyun.Text = "" Then
            ' A zero amount shows a full-width ０ only if this row's 請求金 label already has text and
            ' the standard label is empty. Otherwise the label keeps whatever it held, which may
            ' be a value from an earlier call. This check depends on the 請求金 label having been
            ' filled before this method runs.
            lblHOSyokujiHyojyun.Text = "０"
        End If

        '食事標準負担額（療養病床に入院する程度の心身の状況等に該当する場合）
        '低Ⅱ・９０日以下
        If HyojyunHutan(1) <> 0 Then
            ' The same zero rule applies to the K1 row, checked against lblK1SyokujiSeikyuKin.
            lblK1SyokujiHyojyun.Text = StrConv(HyojyunHutan(1), VbStrConv.Wide, 0)
        ElseIf lblK1SyokujiSeikyuKin.Text <> "" And lblK1SyokujiHyojyun.Text = "" Then
            lblK1SyokujiHyojyun.Text = "０"
        End If

        '低Ⅱ・９０日超
        If HyojyunHutan(2) <> 0 Then
            ' The K2 row follows the same rule, with HyojyunHutan(2) and its own 請求金 label.
            lblK2SyokujiHyojyun.Text = StrConv(HyojyunHutan(2), VbStrConv.Wide, 0)
        ElseIf lblK2SyokujiSeikyuKin.Text <> "" And lblK2SyokujiHyojyun.Text = "" Then
            lblK2SyokujiHyojyun.Text = "０"
        End If

        '低Ⅰ
        If HyojyunHutan(3) <> 0 Then
            ' The K3 row uses HyojyunHutan(3) in the same way.
            lblK3SyokujiHyojyun.Text = StrConv(HyojyunHutan(3), VbStrConv.Wide, 0)
        ElseIf lblK3SyokujiSeikyuKin.Text <> "" And lblK3SyokujiHyojyun.Text = "" Then
            lblK3SyokujiHyojyun.Text = "０"
        End If

        '低Ⅰ・老齢福祉年金受給
        If HyojyunHutan(4) <> 0 Then
            ' The K4 row uses HyojyunHutan(4), the last element this method reads.
            lblK4SyokujiHyojyun.Text = StrConv(HyojyunHutan(4), VbStrConv.Wide, 0)
        ElseIf lblK4SyokujiSeikyuKin.Text <> "" And lblK4SyokujiHyojyun.Text = "" Then
            lblK4SyokujiHyojyun.Text = "０"
        End If


        ' Flag values 1 to 4 put the same reduction caption on both the N and G labels. A non-zero
        ' value other than these matches no Case and leaves both labels as they were.
        If NHyojyunHutanFlag <> 0 Then
            Select Case NHyojyunHutanFlag
                Case "1"
                    lblNGenmen.Text = "低Ⅱ・９０日以下"
                    lblGGenmen.Text = "低Ⅱ・９０日以下"
                Case "2"
                    lblNGenmen.Text = "低Ⅱ・９０日超"
                    lblGGenmen.Text = "低Ⅱ・９０日超"
                Case "3"
                    lblNGenmen.Text = "低Ⅰ"
                    lblGGenmen.Text = "低Ⅰ"
                Case "4"
                    lblNGenmen.Text = "低Ⅰ・老齢福祉年金"
                    lblGGenmen.Text = "低Ⅰ・老齢福祉年金"
            End Select
        Else '利用したことのない(-＿-;
            ' A zero flag clears both reduction captions.
            lblNGenmen.Text = ""
            lblGGenmen.Text = ""
        End If
    End Sub


#End Region

End Class
