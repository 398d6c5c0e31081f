' Holds code-to-label lookup tables and loads master CSV files into module-level two-dimensional
' arrays. Each table is indexed directly by a numeric code, with index 0 reserved for the empty or
' "(なし)" entry, so turning a code into text is a plain array access. GetMasterData reads one file
' per call and picks a parser by the one-letter FType. It then overwrites the matching MstXData
' array with one row per file line. A call replaces only the array for its own type, so loading
' every master takes one call per type, and an array holds nothing useful until its type has been
' loaded.
Partial Module ModuleCode

    '医療機関別コード
    Public Kamei() As String = {"",
        "内科", "精神科", "神経科", "神経内科", "呼吸器科", "消化器科", "胃腸科", "循環器科", "小児科", "外科",
        "整形外科", "形成外科", "美容外科", "脳神経外科", "呼吸器外科", "心臓血管外科", "小児外科", "皮膚ひ尿器科", "皮膚科", "ひ尿器科",
        "性病科", "こう門科", "産婦人科", "産科", "婦人科", "眼科", "耳鼻いんこう科", "気管食道科", "２９", "放射線科",
        "麻酔科", "３２", "心療内科", "アレルギー科", "リウマチ科", "リハビリテーション科", "病理診断科", "臨床検査科", "救急科", "４０",
        "４１", "４２", "４３", "４４", "４５", "４６", "４７", "４８", "４９", "５０",
        "５１", "５２", "５３", "５４", "５５", "５６", "５７", "５８", "５９", "６０",
        "６１", "６２", "６３", "６４", "６５", "６６", "６７", "６８", "６９", "７０",
        "７１", "７２", "７３", "７４", "７５", "７６", "７７", "７８", "７９", "８０",
        "８１", "８２", "８３", "８４", "８５", "８６", "８７", "８８", "８９", "９０",
        "９１", "９２", "９３", "９４", "９５", "９６", "９７", "９８", "９９"}

    ''' <summary>
    ''' Uses the same 100 positions as Kamei, so one code indexes both; it differs only in showing
    ''' "(なし)" at 0 and a ★ prefix on some names, which callers receive as part of the text.
    ''' </summary>
    Public Kamei2() As String = {"(なし)",
        "内科", "精神科", "★神経科", "★神経内科", "★呼吸器科", "★消化器科", "★胃腸科", "★循環器科", "小児科", "外科",
        "★整形外科", "★形成外科", "★美容外科", "★脳神経外科", "★呼吸器外科", "★心臓血管外科", "★小児外科", "★皮膚ひ尿器科", "皮膚科", "ひ尿器科",
        "★性病科", "★こう門科", "産婦人科", "★産科", "★婦人科", "眼科", "耳鼻いんこう科", "★気管食道科", "２９", "放射線科",
        "麻酔科", "３２", "★心療内科", "アレルギー科", "リウマチ科", "リハビリテーション科", "病理診断科", "臨床検査科", "救急科", "４０",
        "４１", "４２", "４３", "４４", "４５", "４６", "４７", "４８", "４９", "５０",
        "５１", "５２", "５３", "５４", "５５", "５６", "５７", "５８", "５９", "６０",
        "６１", "６２", "６３", "６４", "６５", "６６", "６７", "６８", "６９", "７０",
        "７１", "７２", "７３", "７４", "７５", "７６", "７７", "７８", "７９", "８０",
        "８１", "８２", "８３", "８４", "８５", "８６", "８７", "８８", "８９", "９０",
        "９１", "９２", "９３", "９４", "９５", "９６", "９７", "９８", "９９"}

    ''' <summary>
    ''' Short forms exist only for codes 0 to 39, since the array has 40 entries; a code of 40 or
    ''' more, which Kamei accepts, raises IndexOutOfRangeException here.
    ''' </summary>
    Public KameiRyaku() As String = {"",
        "内科", "精神科", "神経科", "神経内科", "呼吸器科", "消化器科", "胃腸科", "循環器科", "小児科", "外科",
        "整形外科", "形成外科", "美容外科", "脳外科", "呼吸外科", "心臓外科", "小児外科", "皮膚ひ尿", "皮膚科", "ひ尿器科",
        "性病科", "こう門科", "産婦人科", "産科", "婦人科", "眼科", "耳鼻科", "気管食道", "（欠）", "放射線科",
        "麻酔科", "（欠）", "心療内科", "アレルギ", "リウマチ", "リハビリ", "病理診断", "臨床検査", "救急科"}

    ''' <summary>
    ''' As in the other code tables here, the position is the code: BuiCode(3) is "腹部", and 0 means
    ''' no value.
    ''' </summary>
    Public BuiCode() As String = {"(なし)",
        "頭頸部", "胸部", "腹部", "呼吸器", "消化器", "循環器", "気管食道", "肛門", "血管",
        "心臓血管", "腎臓", "脳神経", "神経", "血液", "乳腺", "内分泌", "代謝", "頭部", "頸部",
        "気管", "気管支", "肺", "食道", "胃腸", "十二指腸", "小腸", "大腸", "肝臓", "胆のう",
        "膵臓", "心臓", "脳", "脂質代謝"}

    Public SeiCode() As String = {"(なし)",
        "男性", "女性", "小児", "老人", "周産期", "新生児", "児童", "思春期", "老年", "高齢者"}

    Public SyochiCode() As String = {"(なし)",
        "整形", "形成", "美容", "心療", "薬物療法", "透析", "移植", "光学医療", "生殖医療", "疼痛緩和",
        "漢方", "化学療法", "人工透析", "臓器移植", "骨髄移植", "内視鏡", "不妊治療", "緩和ケア", "ペインクリニック"}

    Public SippeiCode() As String = {"(なし)",
        "感染症", "腫瘍", "糖尿病", "アレルギー疾患", "性感染症", "がん", "睡眠障害"}

    ''' <summary>
    ''' Reason texts sit at indexes 1 to 11, with 0 as "(なし)"; reordering the lines changes which
    ''' code maps to which reason.
    ''' </summary>
    Public IkaSanteiCode() As String = {"(なし)",
        "入院後２４時間以内に死亡したため",
        "生後１週間以内に死亡したため",
        "評価療養又は患者申出療養を受ける患者であるため",
        "臓器移植を受ける患者であるため",
        "包括評価の対象とならない入院料を算定する患者であるため",
        "厚生労働大臣が別に定める者（特定の手術等）の患者であるため",
        "厚生労働大臣が別に定める者（短期滞在手術等基本料３）の患者であるため",
        "厚生労働大臣が別に定める者（告示別表一に掲げる薬剤）の患者であるため",
        "医科点数表算定コードに該当するため",
        "入院期間３を超えて入院しているため",
        "地域包括ケア病棟入院料を届け出る病棟に転棟したため"}


    '男女コード
    Public Seibetu() As String = {"", "男", "女"}

    '西暦・和暦略号テーブル
    Public Seireki() As Integer = {1868, 1912, 1926, 1989, 2019}
    ''' <summary>
    ''' Nengo starts with a blank, so era k in Nengo pairs with Seireki(k - 1); for example Nengo(5)
    ''' "令和" lines up with Seireki(4), 2019.
    ''' </summary>
    Public Nengo() As String = {"", "明治", "大正", "昭和", "平成", "令和"}


    '事由
    Public Jiyuu() As String = {"", "職務上", "下船後３月以内", "通勤災害"}

    '特記事項
    Public Tokki() As String = {"", "公", "長", "長処", "後保", "高度", "", "老併", "老健", "施",
        "第三", "薬治", "器治", "先進", "制超", "経過", "長２", "上位", "一般", "低所",
        "二割", "高半", "多上", "多一", "多低", "出産", "区ア", "区イ", "区ウ", "区エ",
        "区オ", "多ア", "多イ", "多ウ", "多エ", "多オ", "加治", "申出", "医併", "医療",
        "", "区カ", "区キ", "多カ", "多キ", "", "", "", "", "",
        "", "", "", "", "", "", "", "", "", "",
        "", "", "", "", "", "", "", "", "", "",
        "", "", "", "", "", "", "", "", "", "",
        "", "", "", "", "", "", "", "", "", "",
        "", "", "", "", "", "災１", "災２", "", "その他", ""}

    '病棟コード
    Public ByotouName() As String = {"", "精神病棟", "結核病棟", "", "", "", "", "療養病棟", "複合病棟", "複療病棟", ""}

    '入院転帰コード
    Public TenkiNameIka() As String = {"", "", "治　癒", "死　亡", "中　止"}

    'DPC入院転帰コード
    Public TenkiNameDPC() As String = {"", "治　癒", "軽　快", "寛　解", "不　変", "増　悪", "死　亡", "外死亡", "（欠）", "その他"}

    '単位名
    Public TanniName() As String = {"", "分", "回", "種", "箱", "巻", "枚", "本", "組", "セット",
        "個", "裂", "方向", "トローチ", "アンプル", "カプセル", "錠", "丸", "包", "瓶",
        "袋", "瓶（袋）", "管", "シリンジ", "回分", "テスト分", "ガラス筒", "桿錠", "単位", "万単位",
        "フィート", "滴", "ｍｇ", "ｇ", "Ｋｇ", "ｃｃ", "ｍＬ", "Ｌ", "ｍＬＶ", "バイアル",
        "ｃｍ", "ｃｍ２", "ｍ", "μＣｉ", "ｍＣｉ", "μｇ", "管（瓶）", "筒", "ＧＢｑ", "ＭＢｑ",
        "ＫＢｑ", "キット", "国際単位", "患者当り", "気圧", "缶", "手術当り", "容器", "ｍＬ（ｇ）", "ブリスター",
        "シート", "カセット", "", "", "", "", "", "", "", "",
        "", "", "", "", "", "", "", "", "", "",
        "", "", "", "", "", "", "", "", "", "",
        "", "", "", "", "", "", "", "", "", "",
        "", "分画", "染色", "種類", "株", "菌株", "照射", "臓器", "件", "部位",
        "肢", "局所", "種目", "スキャン", "コマ", "処理", "指", "歯", "面", "側",
        "個所", "日", "椎間", "筋", "菌種", "項目", "箇所", "椎弓", "食", "根管",
        "３分の１顎", "月", "入院初日", "入院中", "退院時", "初回", "口腔", "顎", "週", "窩洞",
        "神経", "一連", "２週", "２月", "３月", "４月", "６月", "１２月", "５年", "妊娠中",
        "検査当り", "１疾患当り", "", "装置", "１歯１回", "１口腔１回", "床", "１顎１回", "椎体", "初診時",
        "１分娩当り", "２年", "年度", "", "", ""}

    '患者状態コード
    Public KanjyaJyotai() As String = {"", "妊婦"}

    '転科コード
    Public Tenka() As String = {"", "転科なし", "転科あり"}

    '入院区分コード
    Public NyuinKubun() As String = {"", "予定入院", "緊急入院", "緊急入院（２以外の場合）"}

    '入院期間区分コード1
    Public NyuinKikanKubun() As String = {"", "入１（入院期間Ⅰ日以下）", "入２（入院期間Ⅰ日を超えてⅡ日以下）", "入３（入院期間Ⅱ日を超えて）"}


    ''' <summary>マスタデータを読み込む</summary>
    Public Sub GetMasterData(FPath As String, FType As String)

        Dim sIn() As String
        ' Code page 0 asks for the platform default encoding, so the master files must be saved in
        ' whatever encoding that resolves to on the machine running the program.
        Dim cn As System.Text.Encoding = System.Text.Encoding.GetEncoding(0)

        Dim sMst() As String
        Dim i As Integer

        Try
            ' The whole file is read at once, and every line becomes one row, including any
            ' header; a blank line inside the file splits to a single field, so indexing field 2
            ' fails and the Catch ends the load.
            sIn = System.IO.File.ReadAllLines(FPath, cn)

            ' An FType other than S, Y, T, C, B, Z or K matches no case, so nothing is loaded and
            ' no message is shown.
            Select Case FType
                Case "S"      '診療行為マスタ (*) コード⇒文字×２桁　⇒　文字列
                    ' ReDim throws away the previous contents and sizes the array to one row per
                    ' line before any row is parsed.
                    ReDim MstSData(UBound(sIn), 12)
                    For i = 0 To UBound(sIn)
                        ' Quotes are stripped before splitting, so the column numbers assume no
                        ' field contains a comma of its own, since one would shift every later
                        ' index; S rows need at least 94 fields because field 93 is read.
                        sMst = Split(Replace(sIn(i), ControlChars.Quote, ""), ",")
                        MstSData(i, 0) = sMst(2)
                        MstSData(i, 1) = sMst(4)
                        ' Field 6 is stored in full-width upper-case form, with the two StrConv
                        ' flags combined by addition, so half-width and lower-case spellings in
                        ' the file end up identical.
                        MstSData(i, 2) = StrConv(sMst(6), VbStrConv.Uppercase + VbStrConv.Wide)
                        MstSData(i, 3) = sMst(9)
                        MstSData(i, 4) = sMst(14)
                        MstSData(i, 5) = sMst(65)
                        MstSData(i, 6) = sMst(11)
                        MstSData(i, 7) = sMst(10)
                        ' Column 8 joins fields 84 and 91 as text, then adds field 92 as "-n" and
                        ' field 93 as "(n)", with CInt dropping leading zeros: a base of "A100"
                        ' with "02" and "01" gives "A100-2(1)". Only the exact text "00" skips a
                        ' part, so an empty field reaches CInt and fails.
                        MstSData(i, 8) = sMst(84) + sMst(91)
                        If sMst(92) <> "00" Then
                            MstSData(i, 8) = MstSData(i, 8) + "-" & CInt(sMst(92))
                        End If
                        If sMst(93) <> "00" Then
                            MstSData(i, 8) = MstSData(i, 8) + "(" & CInt(sMst(93)) & ")"
                        End If
                        ' Column 9 uses the same base but appends the bare numbers in the opposite
                        ' order, 93 then 92, so the same row gives "A10012".
                        MstSData(i, 9) = sMst(84) + sMst(91)
                        If sMst(93) <> "00" Then
                            MstSData(i, 9) = MstSData(i, 9) & CInt(sMst(93))
                        End If
                        If sMst(92) <> "00" Then
                            MstSData(i, 9) = MstSData(i, 9) & CInt(sMst(92))
                        End If
                        MstSData(i, 10) = sMst(29)
                        MstSData(i, 11) = sMst(23)
                    Next

                Case "Y"      '医薬品マスタ　(*) ７桁目⇒文字列
                    ' Columns 0 to 3 take the same source fields as the S case; columns 4 and 5
                    ' come from fields 11 and 10, the fields S puts in columns 6 and 7.
                    ReDim MstYData(UBound(sIn), 6)
                    For i = 0 To UBound(sIn)
                        sMst = Split(Replace(sIn(i), ControlChars.Quote, ""), ",")
                        MstYData(i, 0) = sMst(2)
                        MstYData(i, 1) = sMst(4)
                        MstYData(i, 2) = StrConv(sMst(6), VbStrConv.Uppercase + VbStrConv.Wide)
                        MstYData(i, 3) = sMst(9)
                        MstYData(i, 4) = sMst(11)
                        MstYData(i, 5) = sMst(10)
                        ' Field 37 is optional: rows that end before it store "" instead of
                        ' failing, unlike the fixed indexes above.
                        If UBound(sMst) >= 37 Then
                            MstYData(i, 6) = sMst(37)
                        Else
                            MstYData(i, 6) = ""
                        End If
                    Next

                Case "T"      '特定区分マスタ
                    ' Parsed like the Y case without its optional field, filling columns 0 to 5.
                    ReDim MstTData(UBound(sIn), 7)
                    For i = 0 To UBound(sIn)
                        sMst = Split(Replace(sIn(i), ControlChars.Quote, ""), ",")
                        MstTData(i, 0) = sMst(2)
                        MstTData(i, 1) = sMst(4)
                        MstTData(i, 2) = StrConv(sMst(6), VbStrConv.Uppercase + VbStrConv.Wide)
                        MstTData(i, 3) = sMst(9)
                        MstTData(i, 4) = sMst(11)
                        MstTData(i, 5) = sMst(10)
                    Next

                Case "C"      'コメントマスタ
                    ReDim MstCData(UBound(sIn), 11)
                    For i = 0 To UBound(sIn)
                        sMst = Split(Replace(sIn(i), ControlChars.Quote, ""), ",")
                        ' Column 0 packs fields 2, 3 and 4 into one number: 8, 10 and 1234 give
                        ' 800000000 + 10000000 + 1234 = 810001234. The arithmetic is Integer, so a
                        ' field 2 of 22 or more overflows and is reported by the Catch. Field 3
                        ' must stay below 100 and field 4 below 1000000, or the parts overlap.
                        MstCData(i, 0) = CInt(sMst(2)) * 100000000 + CInt(sMst(3)) * 1000000 + CInt(sMst(4))
                        MstCData(i, 1) = sMst(6)
                        ' Here the name comes from field 8, not field 6 as in the S, Y and T
                        ' cases.
                        MstCData(i, 2) = StrConv(sMst(8), VbStrConv.Uppercase + VbStrConv.Wide)
                        MstCData(i, 3) = sMst(9)
                        MstCData(i, 4) = sMst(10)
                        MstCData(i, 5) = sMst(11)
                        MstCData(i, 6) = sMst(12)
                        MstCData(i, 7) = sMst(13)
                        MstCData(i, 8) = sMst(14)
                        MstCData(i, 9) = sMst(15)
                        MstCData(i, 10) = sMst(16)
                    Next

                Case "B"      '傷病名マスタ
                    ReDim MstBData(UBound(sIn), 6)
                    For i = 0 To UBound(sIn)
                        sMst = Split(Replace(sIn(i), ControlChars.Quote, ""), ",")
                        MstBData(i, 0) = sMst(2)
                        MstBData(i, 1) = sMst(5)
                        ' Only upper-case conversion is applied here, not full-width, unlike the
                        ' S, Y, T and C tables.
                        MstBData(i, 2) = StrConv(sMst(9), VbStrConv.Uppercase)
                        MstBData(i, 3) = sMst(7)
                        MstBData(i, 4) = sMst(15)
                        ' Field 16 is kept only when it is longer than one character; an empty or
                        ' single-character value is stored as "".
                        If Len(sMst(16)) > 1 Then
                            MstBData(i, 5) = sMst(16)
                        Else
                            MstBData(i, 5) = ""
                        End If
                        ' When field 15 is empty, columns 4 and 5 are taken from fields 13 and 14
                        ' instead, under the same length rule; this overwrites the value set from
                        ' field 16 just above, so the order of these two steps matters.
                        If MstBData(i, 4) = "" Then
                            MstBData(i, 4) = sMst(13)
                            If Len(sMst(14)) > 1 Then
                                MstBData(i, 5) = sMst(14)
                            Else
                                MstBData(i, 5) = ""
                            End If
                        End If
                    Next

                Case "Z"      '修飾語マスタ
                    ReDim MstZData(UBound(sIn), 3)
                    For i = 0 To UBound(sIn)
                        sMst = Split(Replace(sIn(i), ControlChars.Quote, ""), ",")
                        MstZData(i, 0) = sMst(2)
                        MstZData(i, 1) = sMst(6)
                        ' Upper-case only, as in the B case.
                        MstZData(i, 2) = StrConv(sMst(9), VbStrConv.Uppercase)
                    Next

                Case "K"      '診療行為マスタ (*) コード⇒数値　⇒　数値　0にした
                    ' Parsed field for field exactly as the S case, including how columns 8 and 9
                    ' are built, but stored in MstKData; each array is filled only by its own
                    ' call.
                    ReDim MstKData(UBound(sIn), 12)
                    For i = 0 To UBound(sIn)
                        sMst = Split(Replace(sIn(i), ControlChars.Quote, ""), ",")
                        MstKData(i, 0) = sMst(2)
                        MstKData(i, 1) = sMst(4)
                        MstKData(i, 2) = StrConv(sMst(6), VbStrConv.Uppercase + VbStrConv.Wide)
                        MstKData(i, 3) = sMst(9)
                        MstKData(i, 4) = sMst(14)
                        MstKData(i, 5) = sMst(65)
                        MstKData(i, 6) = sMst(11)
                        MstKData(i, 7) = sMst(10)
                        MstKData(i, 8) = sMst(84) + sMst(91)
                        If sMst(92) <> "00" Then
                            MstKData(i, 8) = MstKData(i, 8) + "-" & CInt(sMst(92))
                        End If
                        If sMst(93) <> "00" Then
                            MstKData(i, 8) = MstKData(i, 8) + "(" & CInt(sMst(93)) & ")"
                        End If
                        MstKData(i, 9) = sMst(84) + sMst(91)
                        If sMst(93) <> "00" Then
                            MstKData(i, 9) = MstKData(i, 9) & CInt(sMst(93))
                        End If
                        If sMst(92) <> "00" Then
                            MstKData(i, 9) = MstKData(i, 9) & CInt(sMst(92))
                        End If
                        MstKData(i, 10) = sMst(29)
                        MstKData(i, 11) = sMst(23)
                    Next

            End Select

        Catch ex As Exception

            ' Every failure lands here, whether reading the file, a short row or CInt on
            ' non-numeric text. A message names the file and the error, then the Sub returns
            ' normally without rethrowing. If the failure came after ReDim, the array keeps the
            ' rows parsed so far and the rest stay empty; if reading failed, the array is
            ' untouched.
            Select Case FType
                Case "S"
                    MsgBox("以下の診療行為マスタを読み込み中にエラーが発生しました。" + vbCrLf + FPath + vbCrLf + "システムメッセージ：" + ex.Message, MsgBoxStyle.Critical, "マスタファイル読み込み")
                Case "Y"
                    MsgBox("以下の医薬品マスタを読み込み中にエラーが発生しました。" + vbCrLf + FPath + vbCrLf + "システムメッセージ：" + ex.Message, MsgBoxStyle.Critical, "マスタファイル読み込み")
                Case "T"
                    MsgBox("以下の特定器材マスタを読み込み中にエラーが発生しました。" + vbCrLf + FPath + vbCrLf + "システムメッセージ：" + ex.Message, MsgBoxStyle.Critical, "マスタファイル読み込み")
                Case "C"
                    MsgBox("以下のコメントマスタを読み込み中にエラーが発生しました。" + vbCrLf + FPath + vbCrLf + "システムメッセージ：" + ex.Message, MsgBoxStyle.Critical, "マスタファイル読み込み")
                Case "B"
                    MsgBox("以下の傷病名マスタを読み込み中にエラーが発生しました。" + vbCrLf + FPath + vbCrLf + "システムメッセージ：" + ex.Message, MsgBoxStyle.Critical, "マスタファイル読み込み")
                Case "Z"
                    MsgBox("以下の修飾語マスタを読み込み中にエラーが発生しました。" + vbCrLf + FPath + vbCrLf + "システムメッセージ：" + ex.Message, MsgBoxStyle.Critical, "マスタファイル読み込み")
                Case "K"
                    MsgBox("以下の病棟コードマスタを読み込み中にエラーが発生しました。" + vbCrLf + FPath + vbCrLf + "システムメッセージ：" + ex.Message, MsgBoxStyle.Critical, "マスタファイル読み込み")
            End Select

        End Try

    End Sub

End Module
