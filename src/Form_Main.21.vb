Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps one billing code to a short ward-standard or surcharge label and adds it to
    ''' lsvNSKijyun at most once. Uniqueness is by label, not by code, so different codes that
    ''' share a label produce a single row.
    ''' </summary>
    Private Sub NyuinKijyunR2(ByVal RezeCode As Integer, ByVal MstRec As Integer)
        ' The empty string means no case matched. Every case assigns a non-empty label, so
        ' empty is a reliable no-match signal for the check after the Select.
        Dim strKMei As String = ""

        ' Codes are nine-digit values such as 193521370, below Integer.MaxValue
        ' (2,147,483,647). A ten-digit code starting with 3 or higher would not fit in
        ' RezeCode.
        Select Case RezeCode
            '入院基本料（総合入院体制加算１を除く。）（一般病棟急性期ケア加算）1(1)    入院基本料等加算
            Case 190117710, 190117810
                ' Select Case compares RezeCode against each listed value and takes the first Case
                ' that contains it. For example, 190117810 lands here, and so would 190117710, and
                ' either one yields a single row labelled 急一般１.
                strKMei = "急一般１"
            Case 190131310
                ' The 夜減 variant is a separate label. A claim carrying 190117710 and 190131310
                ' therefore produces two rows, 急一般１ and 急一般１夜減. The duplicate check compares whole
                ' labels, so sharing a leading part does not merge them.
                strKMei = "急一般１夜減"
                '入院基本料（総合入院体制加算１を除く。）（一般病棟急性期ケア加算）2(2)    入院基本料等加算
            Case 190199710, 190214510
                ' Levels two to six repeat one layout: a pair of codes for the base label, then a
                ' single code for its 夜減 label. If a new code is put under the wrong level's Case,
                ' it is filed under that level's row and no error is raised.
                strKMei = "急一般２"
            Case 190200310
                strKMei = "急一般２夜減"
                '入院基本料（総合入院体制加算１を除く。）（一般病棟急性期ケア加算）3(3)    入院基本料等加算
            Case 190199810, 190214610
                strKMei = "急一般３"
            Case 190200410
                strKMei = "急一般３夜減"
                '入院基本料（総合入院体制加算１を除く。）（一般病棟急性期ケア加算）4(4)    入院基本料等加算
            Case 190199910, 190214710
                strKMei = "急一般４"
            Case 190200510
                strKMei = "急一般４夜減"
                '入院基本料（総合入院体制加算１を除く。）（一般病棟急性期ケア加算）5(5)    入院基本料等加算
            Case 190200010, 190214810
                strKMei = "急一般５"
            Case 190200610
                strKMei = "急一般５夜減"
                '入院基本料（総合入院体制加算１を除く。）（一般病棟急性期ケア加算）6(6)    入院基本料等加算
            Case 190200110, 190214910
                strKMei = "急一般６"
            Case 190200710
                strKMei = "急一般６夜減"
                '入院基本料（総合入院体制加算１を除く。）（一般病棟急性期ケア加算）7(7)    入院基本料等加算
            Case 190077410, 190111810
                ' The codes for level seven are not numbered in sequence with those for levels one
                ' to six. The mapping depends only on the Case lists and not on any numeric range,
                ' so each code must be listed one by one.
                strKMei = "急一般７"
            Case 190131410
                strKMei = "急一般７夜減"
                '入院基本料（総合入院体制加算１を除く。）（一般病棟地域包括ケア加算）1(8)    入院基本料等加算
            Case 190200210, 190201510, 190215010
                ' This label has three codes where the levels above have two. A Case list takes
                ' any number of comma-separated values, and all of them give the same single row.
                strKMei = "地一般１"
            Case 190200810
                strKMei = "地一般１夜減"
                '入院基本料（総合入院体制加算１を除く。）（一般病棟地域包括ケア加算）2(9)    入院基本料等加算
            Case 190077510, 190111910, 190183510
                strKMei = "地一般２"
            Case 190165810
                strKMei = "地一般２夜減"
                '入院基本料（総合入院体制加算１を除く。）（一般病棟地域包括ケア加算）3(10)   入院基本料等加算
            Case 190077610, 190112010, 190183610
                strKMei = "地一般３"
            Case 190165910
                strKMei = "地一般３夜減"
                '一般特別入院基本料(11)
            Case 190079010, 190113410
                ' 一般特別 has no 夜減 partner in this block, so both of its codes produce only this one
                ' label.
                strKMei = "一般特別"
                '一般病棟看護必要度（一般病棟看護必要度Ⅰ）（一般病棟看護必要度ⅠＢ）(12)  入院基本料等加算
            Case 190183310, 190183410, 190201010, 190201110, 190201210, 190201310, 190201410
                ' All seven codes give 一般夜特. A claim billing several of them still produces one
                ' row, because the duplicate check finds the label from the first one.
                strKMei = "一般夜特"
                '一般夜看特定減(13)入院基本料等加算
            Case 190200970, 193521370
                ' This label is split across several Case lines only to keep each line short.
                ' All of them assign the same text, so their order among themselves does not
                ' matter.
                strKMei = "一般夜看特定減"
            Case 193518370, 193518470, 193518570
                strKMei = "一般夜看特定減"
            Case 193518670, 193518770, 193518870
                strKMei = "一般夜看特定減"
            Case 193518970, 193519070, 193519170
                strKMei = "一般夜看特定減"
            Case 193519270, 193519370, 193519470
                strKMei = "一般夜看特定減"
            Case 193519570, 193519670, 193519770
                strKMei = "一般夜看特定減"
            Case 193519870, 193519970, 193520070
                strKMei = "一般夜看特定減"
            Case 193520170, 193520270, 193520370
                strKMei = "一般夜看特定減"
            Case 193520470, 193520570, 193520670
                strKMei = "一般夜看特定減"
            Case 193520770, 193520870, 193520970
                strKMei = "一般夜看特定減"
            Case 193521070, 193521170, 193521270
                ' After the matching Case runs, control goes straight to End Select and no later
                ' Case is tested. Repeating the label on neighbouring lines therefore costs no
                ' extra work.
                strKMei = "一般夜看特定減"

                '土日減
            Case 193510470, 193510570, 193513370, 193516570, 193516670, 193516770 '2022年度改定(経過措置2026年3月31日まで)
                ' Weekend codes from three different blocks, here and further down, all give 土日減.
                ' For example, 193516570 and then 193309770 in one pass over a claim produce one
                ' row, and the second code is dropped by the duplicate check.
                strKMei = "土日減"
            Case 193516870, 193516970, 193517070, 193517170, 193517270, 193517370
                strKMei = "土日減"
            Case 193510670, 193510770, 193513470, 193517470, 193517570, 193517670, 193517770, 193517870, 193517970
                strKMei = "土日減"

                '午前減
            Case 193509770, 193509870, 193512970, 193514770, 193514870, 193514970 '2022年度改定(経過措置2026年3月31日まで)
                ' 午前減 follows the same pattern as 土日減. Codes from several blocks share one row,
                ' and only the first code processed creates it.
                strKMei = "午前減"
            Case 193515070, 193515170, 193515270, 193515370, 193515470, 193515570
                strKMei = "午前減"
            Case 193509970, 193510070, 193513070, 193515670, 193515770, 193515870, 193515970, 193516070, 193516170
                strKMei = "午前減"

                '地域移行機能強化病棟入院料　ＡＤＬ維持向上等体制加算　190166070
            Case 190166070
                ' The same label is assigned again in later sections, so whichever of those
                ' codes arrives first creates the row and the others are skipped.
                strKMei = "ＡＤＬ"

                '重症者等療養環境特別加算
            Case 190142870
                ' This label recurs in many sections further down. Only the first such code
                ' processed adds a row.
                strKMei = "重受連"

                '療養病棟入院基本料の注６に規定する病棟　190142970
            Case 190142970
                ' 病初 is also assigned to 190152470 further down. Whichever of the two codes is
                ' processed first owns the row.
                strKMei = "病初"

            ' These nine labels are assigned again by a second set of codes further down. Both
            ' sets feed the same rows, and the spelling must stay identical for the duplicate
            ' check to treat them as one.
            Case 190162210
                strKMei = "療１例Ａ"
            Case 190162410
                strKMei = "療１例Ｂ"
            Case 190162610
                strKMei = "療１例Ｃ"
            Case 190162810
                strKMei = "療１例Ｄ"
            Case 190163010
                strKMei = "療１例Ｅ"
            Case 190163210
                strKMei = "療１例Ｆ"
            Case 190163410
                strKMei = "療１例Ｇ"
            Case 190163610
                strKMei = "療１例Ｈ"
            Case 190163810
                strKMei = "療１例Ｉ"
                '療養病棟療養環境加算１(1)入院基本料等加算
            Case 190121310, 190123710
                ' 療１Ａ differs from 療１例Ａ above by a single character. The duplicate check compares
                ' whole text, so both can appear as separate rows for one claim.
                strKMei = "療１Ａ"
            Case 190121410, 190123810
                strKMei = "療１Ｂ"
            Case 190121510, 190123910
                strKMei = "療１Ｃ"
            Case 190121610, 190124010
                strKMei = "療１Ｄ"
            Case 190121710, 190124110
                strKMei = "療１Ｅ"
            Case 190131610, 190131710
                strKMei = "療１Ｆ"
            Case 190131810, 190131910
                strKMei = "療１Ｇ"
            Case 190132010, 190132110
                strKMei = "療１Ｈ"
            Case 190132210, 190132310
                strKMei = "療１Ｉ"
                '療養病棟療養環境加算２(2)入院基本料等加算
            Case 190132410, 190132510, 190215110, 190215210
                ' Each level from Ａ to Ｉ here takes four codes instead of two. All four map to the
                ' same label and give one row.
                strKMei = "療２Ａ"
            Case 190132610, 190132710, 190215310, 190215410
                strKMei = "療２Ｂ"
            Case 190132810, 190132910, 190215510, 190215610
                strKMei = "療２Ｃ"
            Case 190133010, 190133110, 190215710, 190215810
                strKMei = "療２Ｄ"
            Case 190133210, 190133310, 190215910, 190216010
                strKMei = "療２Ｅ"
            Case 190133410, 190133510, 190216110, 190216210
                strKMei = "療２Ｆ"
            Case 190133610, 190133710, 190216310, 190216410
                strKMei = "療２Ｇ"
            Case 190133810, 190133910, 190216510, 190216610
                strKMei = "療２Ｈ"
            Case 190134010, 190134110, 190216710, 190216810
                strKMei = "療２Ｉ"

                '10.療養病棟療養環境加算（特別の療養環境の提供）
            Case 190121810, 190124210
                ' The 療特 codes are not part of the lettered series above. A claim can hold this
                ' row next to any 療１ or 療２ row.
                strKMei = "療特"

                '療養環境加算・同減
            Case 190204570
                ' 療減 comes from one code only. With no match on it, an unlisted code in this area
                ' leaves the list unchanged.
                strKMei = "療減"
                '療養病棟療養環境加算　重症者等療養環境特別加算
            Case 190143270
                ' Another 重受連 source. However many sections supply that label, the list shows it
                ' once.
                strKMei = "重受連"
            Case 190121970
                ' 褥対１ and 褥対２ are assigned again by 190122670 and 190206170 further down. Those
                ' codes share these rows.
                strKMei = "褥対１"
            Case 190201670
                strKMei = "褥対２"
            Case 190201770
                ' 急支援療初 and 在支援療初 are distinct from the 包急支援療初 and 包在支援療初 labels further down. The
                ' comparison covers the whole label, so the extra leading character makes a
                ' different row.
                strKMei = "急支援療初"
            Case 190201870
                strKMei = "在支援療初"

                '結核病棟入院基本料(1)１日目から60日目までの期間
            Case 190117910
                ' Each level in this block has three labels: the base, 夜減 and 結夜特. A claim may
                ' therefore show up to three rows for one level.
                strKMei = "結７"
            Case 190134310
                strKMei = "結７夜減"
            Case 190187710
                strKMei = "結７結夜特"
            Case 190081710
                strKMei = "結１０"
            Case 190134410
                strKMei = "結１０夜減"
            Case 190187810
                strKMei = "結１０結夜特"
            Case 190081810
                strKMei = "結１３"
            Case 190168110
                strKMei = "結１３夜減"
            Case 190187910
                strKMei = "結１３結夜特"
            Case 190081910
                strKMei = "結１５"
            Case 190168210
                strKMei = "結１５夜減"
            Case 190188110
                strKMei = "結１５結夜特"
            Case 190082010
                strKMei = "結１８"
            Case 190168310
                strKMei = "結１８夜減"
            Case 190188210
                strKMei = "結１８結夜特"
            Case 190082110
                strKMei = "結２０"
            Case 190168410
                strKMei = "結２０夜減"
            Case 190188010
                strKMei = "結２０結夜特"
            Case 190083110
                ' 結特 and 重割特 stand apart from the numbered levels and each have a row of their
                ' own.
                strKMei = "結特"
            Case 190204610
                strKMei = "重割特"
            Case 190205270
                ' 結夜看特定減 is a different text from 一般夜看特定減 and from 精夜看特定減 below. Each of these
                ' gives its own row, even though the three share a common ending.
                strKMei = "結夜看特定減"
                '精神病棟入院基本料(3)１日目から60日目までの期間
            Case 190083610
                ' This block follows the same three-label layout as the one above, with 精 in place
                ' of 結. The two blocks never share rows, because their labels differ.
                strKMei = "精１０"
            Case 190134610
                strKMei = "精１０夜減"
            Case 190188310
                strKMei = "精１０精夜特"
            Case 190134510
                strKMei = "精１３"
            Case 190168510
                strKMei = "精１３夜減"
            Case 190188410
                strKMei = "精１３精夜特"
            Case 190083810
                strKMei = "精１５"
            Case 190168610
                strKMei = "精１５夜減"
            Case 190188510
                strKMei = "精１５精夜特"
            Case 190083910
                strKMei = "精１８"
            Case 190168710
                strKMei = "精１８夜減"
            Case 190188610
                strKMei = "精１８精夜特"
            Case 190084010
                strKMei = "精２０"
            Case 190168810
                strKMei = "精２０夜減"
            Case 190188710
                strKMei = "精２０精夜特"
            Case 190085010
                strKMei = "精特"
            Case 190205370
                strKMei = "精夜看特定減"
                '障害者施設等入院基本料
            Case 190118570
                ' The same label is assigned again in the next section. Both sources share one
                ' row.
                strKMei = "重認"
            Case 190143470
                ' 精初 has a single code, unlike most labels in this block.
                strKMei = "精初"
            Case 190168970
                ' 精福 is assigned again by 190177570. Both codes share one row.
                strKMei = "精福"

                '特殊疾患病棟入院料（一）　患者数 10 以上
            Case 190118610, 190118710
                ' Both codes map to the same label, so only one row appears even if both are
                ' billed.
                strKMei = "特－７"
                '特殊疾患病棟入院料（一）〔経過措置〕（平成 20 年 3 月 31 日において、現に特殊疾患病棟入院
                '料（一）の施設基準に係る届出を行っている病棟において、特殊疾患病棟入院料（一）の施設基準
                '第 1 号に規定する患者数が 10 未満である病棟にあっては、平成 20 年 9 月 30 日（急性期治療
                '病棟である場合及び小児を入院させる病棟である場合にあっては、平成 22 年 3 月 31 日）まで
            Case 190085910, 190114710
                ' 特－１０ uses full-width digits and a full-width dash. A code added elsewhere only
                ' joins this row if it is assigned exactly the same characters.
                strKMei = "特－１０"
            Case 190118810
                strKMei = "特結７"
            Case 190086410
                strKMei = "特結１０"
            Case 190086510
                strKMei = "特結１３"
            Case 190118910
                strKMei = "特結１５"
            Case 190119010
                strKMei = "特精７"
            Case 190086910
                strKMei = "特精１０"
            Case 190134710
                strKMei = "特精１３"
            Case 190119110
                strKMei = "特精１５"
            ' These codes reuse the weekend label from the earlier section, so they do not add
            ' a second row if that label is already listed.
            Case 190161970, 193009670, 193009770
                strKMei = "土日減"
            ' These codes reuse the morning label from the earlier section and only add a row
            ' if none exists yet.
            Case 190161870, 193009470, 193009570
                strKMei = "午前減"
            Case 190169070
                ' ＡＤＬ comes from three single codes in three blocks: 190166070, 190169070 and
                ' 190169170. They form one row.
                strKMei = "ＡＤＬ"
            Case 190188870
                ' 看必１ to 看必３ are assigned here and again in the next block. Each pair of codes
                ' shares one row per label.
                strKMei = "看必１"
            Case 190188970
                strKMei = "看必２"
            Case 190189070
                strKMei = "看必３"
                '専門病院入院基本料（一）(3)
            Case 190119210
                ' 重認 gets its second source here. A claim with both 190118570 and 190119210 shows
                ' one row.
                strKMei = "重認"
            Case 190119310, 190119410
                strKMei = "専７"
            Case 190090210, 190115710
                strKMei = "専１０"
            Case 190090310, 190115810
                strKMei = "専１３"
            Case 193314870, 193314970, 193315070
                ' 専夜看特定減 takes three codes. Like the other 夜看特定減 labels, its full text keeps it
                ' apart from them.
                strKMei = "専夜看特定減"
            Case 193309770, 193309870, 193309970
                strKMei = "土日減"
            Case 193309470, 193309570, 193309670
                strKMei = "午前減"
            Case 190169170
                strKMei = "ＡＤＬ"
            Case 190189170
                strKMei = "看必１"
            Case 190189270
                strKMei = "看必２"
            Case 190189370
                strKMei = "看必３"
            Case 190134970
                strKMei = "専看評"

                '障害者施設等入院基本料（一般病棟をもつ場合）(5)
            Case 190126310
                ' This block holds three families, 障, ２障 and １障, and each has a 夜減 variant. ２障７
                ' and １障７ differ only in their first character, which is enough to make separate
                ' rows.
                strKMei = "障７"
            Case 190169210
                strKMei = "障７夜減"
            Case 190093710
                strKMei = "障１０"
            Case 190169310
                strKMei = "障１０夜減"
            Case 190093810
                strKMei = "障１３"
            Case 190169410
                strKMei = "障１３夜減"
            Case 190093910
                strKMei = "障１５"
            Case 190169510
                strKMei = "障１５夜減"
            Case 190189410
                ' The ２障 codes are interleaved numerically with the １障 codes below. The label is
                ' fixed by each Case line, not by the order of the codes.
                strKMei = "２障７"
            Case 190198910
                strKMei = "２障７夜減"
            Case 190189610
                strKMei = "２障１０"
            Case 190199110
                strKMei = "２障１０夜減"
            Case 190189810
                strKMei = "２障１３"
            Case 190199310
                strKMei = "２障１３夜減"
            Case 190190010
                strKMei = "２障１５"
            Case 190199510
                strKMei = "２障１５夜減"
            Case 190189510
                ' The １障 family mirrors ２障 level by level. A claim may hold rows from both
                ' families at once.
                strKMei = "１障７"
            Case 190199010
                strKMei = "１障７夜減"
            Case 190189710
                strKMei = "１障１０"
            Case 190199210
                strKMei = "１障１０夜減"
            Case 190189910
                strKMei = "１障１３"
            Case 190199410
                strKMei = "１障１３夜減"
            Case 190190110
                strKMei = "１障１５"
            Case 190199610
                strKMei = "１障１５夜減"

                '障害児入院医療管理料
            Case 190205870
                ' 障夜看特定減 and 障夜看 are separate labels, and 看補 below takes two codes.
                strKMei = "障夜看特定減"
            Case 190135070
                strKMei = "重受連"
            Case 190205570, 190205670
                strKMei = "看補"
            Case 190205770
                strKMei = "障夜看"

                '診療所療養病床療養環境加算１
            Case 190169610, 190169710, 190169810 '10 病床以下
                ' This label is assigned again by a second set of codes further down. Either
                ' set creates the row once.
                strKMei = "診１"
            ' The trailing comments on these Case lines refer to bed-count bands. The mapping
            ' itself depends only on the code, and 診２ is also reached from a second set of codes
            ' further down.
            Case 190169910, 190170010, 190170110 '11～50
                strKMei = "診２"
            Case 190170210, 190170310, 190170410 '51以上
                strKMei = "診３"
                '診療所療養病床療養環境加算２
            Case 190097010, 190119510, 190119610 '10 病床以下
                ' 診４ to 診６ are also assigned by a second code set further down. Codes from either
                ' set land on the same three rows.
                strKMei = "診４"
            Case 190097210, 190119710, 190119810 '11～50
                strKMei = "診５"
            Case 190135110, 190135210, 190135310 '51以上
                strKMei = "診６"
                '診療所療養病床療養環境加算
            Case 190122010, 190124310
                ' 診療Ａ to 診療Ｅ and 診療特 each take two codes. These labels are separate from 診１ to 診６.
                strKMei = "診療Ａ"
            Case 190122110, 190124410
                strKMei = "診療Ｂ"
            Case 190122210, 190124510
                strKMei = "診療Ｃ"
            Case 190122310, 190124610
                strKMei = "診療Ｄ"
            Case 190122410, 190124710
                strKMei = "診療Ｅ"
            Case 190122510, 190124810
                strKMei = "診療特"
            Case 190170810, 190170910, 190171010
                strKMei = "診１"
            Case 190171110, 190171210, 190171310
                strKMei = "診２"
            Case 190171410, 190171510, 190171610
                strKMei = "診３"
            Case 190153410, 190153610, 190153810
                strKMei = "診４"
            Case 190154010, 190154210, 190154410
                strKMei = "診５"
            Case 190154610, 190154810, 190155010
                strKMei = "診６"
                '診療所療養病床療養環境加算　重症者等療養環境特別加算
            Case 190144770, 190145070
                strKMei = "重受連"
            Case 190122670
                ' This 褥対１ code shares its row with 190121970 above.
                strKMei = "褥対１"
            Case 190206170
                strKMei = "褥対２"
            Case 190135470
                ' Each label in this run, from 有一初 to 有補２, has exactly one code, so each code here
                ' gives its own row.
                strKMei = "有一初"
            Case 190126470
                strKMei = "有緊"
            Case 190135570
                strKMei = "有医１"
            Case 190117070
                strKMei = "有医２"
            Case 190109670
                strKMei = "有看１"
            Case 190126570
                strKMei = "有看２"
            Case 190126770
                strKMei = "有夜看１"
            Case 190126670
                strKMei = "有夜看２"
            Case 190170570
                strKMei = "有補１"
            Case 190170670
                strKMei = "有補２"
                '診療所療養病床療養環境加算　看護補助配置加算１の注１に規定する加算
            Case 190144870, 190145170
                ' 看取 and 看取在支 each take two codes. The longer label does not merge with 看取,
                ' because the match is on the whole text.
                strKMei = "看取"
            Case 190144970, 190145270
                strKMei = "看取在支"
            Case 190205970
                strKMei = "介連１"
            Case 190206070
                strKMei = "介連２"
            Case 190135670
                strKMei = "有療初"
            Case 190171770
                strKMei = "栄管"

            Case 190190410
                ' 総入体１ to 総入体３ are single-code labels and may appear together if a claim carries
                ' more than one of them.
                strKMei = "総入体１"
            Case 190190510
                strKMei = "総入体２"
            Case 190190610
                strKMei = "総入体３"

            Case 190099870
                strKMei = "地入診"

            Case 190117170, 190119910
                ' The two 臨修 codes give one row.
                strKMei = "臨修"

                '救急医療管理加算
            Case 190171910
                ' 救医１ and 救医２ are distinct. 乳救医 and 小救医 below also have rows of their own.
                strKMei = "救医１"
            Case 190172010
                strKMei = "救医２"

            Case 190100170
                strKMei = "乳救医"

            Case 190145370
                strKMei = "小救医"

            Case 190126810
                strKMei = "超急"
            Case 190126910
                strKMei = "妊搬"
                '在宅療養指導管理料（在宅時医学総合管理料、　在支診の管理料を含む）（１）（２）（３）（４）（９）訪問診療料等(228)
            Case 190100270, 190127010, 190145410
                ' 在緊 takes three codes, and one row covers any of them.
                strKMei = "在緊"

            Case 190172170
                strKMei = "録管１"
            Case 190100370
                strKMei = "録管２"

            Case 190172210
                ' These labels mix a full-width digit with half-width numbers. A label assigned
                ' elsewhere must repeat these exact characters to share a row. Each code here has
                ' its own label, so 190172210 and 190172310 together give two rows.
                strKMei = "医１の15"
            Case 190172310
                strKMei = "医１の20"
            Case 190172410
                strKMei = "医１の25"
            Case 190172510
                strKMei = "医１の30"
            Case 190172610
                strKMei = "医１の40"
            Case 190172710
                strKMei = "医１の50"
            Case 190172810
                strKMei = "医１の75"
            Case 190172910
                strKMei = "医１の100"

            Case 190135710
                ' The 医２ series mirrors 医１ with different codes. 医２の15 and 医１の15 are different
                ' texts and give separate rows.
                strKMei = "医２の15"
            Case 190135810
                strKMei = "医２の20"
            Case 190127110
                strKMei = "医２の25"
            Case 190145510
                strKMei = "医２の30"
            Case 190145610
                strKMei = "医２の40"
            Case 190127210
                strKMei = "医２の50"
            Case 190127310
                strKMei = "医２の75"
            Case 190127410
                strKMei = "医２の100"

            Case 190145710
                ' 急25上 and 急25 are distinct labels, so 190145710 and 190145810 together give two
                ' rows.
                strKMei = "急25上"
            Case 190145810
                strKMei = "急25"
            Case 190135910
                strKMei = "急50"
            Case 190136010
                strKMei = "急75"

            Case 190173010
                ' 夜30, 夜50 and 夜100 each have one code.
                strKMei = "夜30"
            Case 190145970
                strKMei = "夜50"
            Case 190146070
                strKMei = "夜100"

            Case 190190770
                strKMei = "急夜看"

            Case 190190810
                ' These four labels have one code each. 看職16夜２ sits far from the other three in
                ' the code numbering, which does not affect the result.
                strKMei = "看職12夜１"
            Case 190190910
                strKMei = "看職12夜２"
            Case 190191010
                strKMei = "看職16夜１"
            Case 190206210
                strKMei = "看職16夜２"

            ' Three codes share one label, giving one row.
            Case 190100470, 190100570, 190100670
                strKMei = "乳"

            Case 190100770, 190100870, 190100970
                ' 幼 mirrors 乳: three codes and one row.
                strKMei = "幼"

            Case 190101770
                strKMei = "難入"
            Case 190101870
                strKMei = "二感入"
                '特殊疾患療養病棟入院基本料　(2)
            Case 190101970
                strKMei = "特疾"

                '超重症児（者）入院診療加算
            Case 190076570, 190127510
                ' 準超重症 contains 超重症 as part of its text, but the duplicate check compares whole
                ' labels, so each gives its own row.
                strKMei = "超重症"
                '準超重症児（者）入院診療加算
            Case 190076670, 190127610
                strKMei = "準超重症"

                '救命救急入院料のイ(１)３日以内の期間
            Case 190136170
                strKMei = "救在重受"

            Case 190102070
                ' This is the first code that gives 看配. Many codes further down give it too, and
                ' only the first one processed adds the row.
                strKMei = "看配"

                '診療所入院基本療養費(Ⅱ)
            Case 190103770
                ' 補１ to 補３ each have one code.
                strKMei = "補１"
            Case 190103970
                strKMei = "補２"
            Case 190104070
                strKMei = "補３"

            Case 190191170
                strKMei = "夜75補"
            Case 190191270
                strKMei = "夜看補"

            Case 190105570
                strKMei = "環境"

            Case 190105670, 190105770
                ' Both 感染特 codes share one row.
                strKMei = "感染特"

            Case 190127710
                strKMei = "個室"

            Case 190136210
                strKMei = "陰圧"

            Case 190105870, 190105970
                strKMei = "重境"

            Case 190109970
                strKMei = "小環特"

            Case 190120210
                strKMei = "療環１"
            Case 190106070
                strKMei = "療環２"

            Case 190146210
                strKMei = "療改１"
            Case 190146310
                strKMei = "療改２"

            Case 190106370
                strKMei = "診環"
            Case 190146410
                strKMei = "診環改"

            Case 190106570
                ' 無菌１ and 無菌２ are separate single-code labels.
                strKMei = "無菌１"
            Case 190146510
                strKMei = "無菌２"

            Case 190106670
                strKMei = "放室"

            Case 190106770
                strKMei = "重皮潰"

            Case 190110070
                ' 緩和 differs from 緩和１ and 緩和２ further down, so those codes never share this row.
                strKMei = "緩和"
            Case 190146870
                strKMei = "小緩和"
            Case 190206370
                strKMei = "栄養緩和"
            Case 190146710
                strKMei = "緩和地域"
            Case 190146910
                strKMei = "診緩和"

                '精神科養護加算
            Case 190106870
                strKMei = "精措"

            Case 190206410
                strKMei = "精退"

            Case 190106970
                strKMei = "精応"

            Case 190107070
                strKMei = "精隔"

            Case 190107170
                strKMei = "精医管"

            Case 190127810
                strKMei = "精移"

            Case 190127910, 190173110
                ' The two 精身 codes differ widely in value, and a Case list does not need its
                ' values in order.
                strKMei = "精身"

            Case 190147010
                strKMei = "精リエ"

            Case 190136310
                strKMei = "強行"

            Case 190136410, 190136510
                strKMei = "重アル"

            Case 190136610, 190136710
                strKMei = "摂障"

            Case 190191510, 190191410
                ' The codes on this Case line are in descending order. Select Case tests every
                ' value in the list, so the order within a line does not matter.
                strKMei = "がん診"

            Case 190191610
                strKMei = "小児がん"

            Case 190136810
                strKMei = "栄サ"
            Case 190147110
                strKMei = "栄サ地域"

            Case 190191770
                strKMei = "歯連"

            Case 190120510
                ' 安全１ and 安全２ have one code each, and the 安全地連 labels below form separate rows.
                strKMei = "安全１"
            Case 190136910
                strKMei = "安全２"
                '安全対策加算１（新規）地域包括ケア入院医療管理料の場合。
            Case 190206670
                strKMei = "安全地連１"
                '安全対策加算２（新規）地域包括ケア入院医療管理料の場合。
            Case 190206770
                strKMei = "安全地連２"

            Case 190147210
                ' 感防１, 感防２ and 感防連 have one code each.
                strKMei = "感防１"
            Case 190147310
                strKMei = "感防２"
            Case 190147470
                strKMei = "感防連"

            Case 190206870
                strKMei = "抗菌支援"

            Case 190147510
                strKMei = "患サポ"

            Case 190120610
                ' 褥ハイ and 褥ハ地域 are separate labels.
                strKMei = "褥ハイ"
            Case 190173210
                strKMei = "褥ハ地域"

                'ハイリスク分娩等管理加算
            Case 190128110
                strKMei = "ハイ妊娠"
            Case 190120710
                strKMei = "ハイ分娩"

            Case 190148610
                strKMei = "精救紹"
            Case 190148710
                strKMei = "精救受"

            Case 190137910
                strKMei = "呼ケア"

            Case 190206910
                ' 後使１ to 後使３ have one code each.
                strKMei = "後使１"
            Case 190216910
                strKMei = "後使２"
            Case 190217010
                strKMei = "後使３"

                '薬剤総合評価調整加算（新規）
            Case 190192110
                strKMei = "病薬実１"
            Case 190192210
                strKMei = "病薬実２"

            Case 190149210, 190207010
                ' Each デ提 label takes two codes. デ評 is a separate row.
                strKMei = "デ提１"
            Case 190149410, 190207110
                strKMei = "デ提２"
            Case 190217510, 190217610
                strKMei = "デ提３"
            Case 190217710, 190217810
                strKMei = "デ提４"
            Case 190207270
                strKMei = "デ評"

                ' 在宅入退院支援加算２（新規）
            Case 190192310, 190192410
                ' 入退支１ and 入退支２ each take two codes. 入退支３, 入退支地域 and 入退支小 are separate rows.
                strKMei = "入退支１"
            Case 190192510, 190192610
                strKMei = "入退支２"
            Case 190192710
                strKMei = "入退支３"
            Case 190192870
                strKMei = "地連診計"
            Case 190192910, 190193010
                strKMei = "入退支地域"
            Case 190207370
                strKMei = "入退支小"

                '入退院支援加算（特定入院料を算定している場合に係る部分に限る。）

                '回復期リハビリテーション病棟入院料の「注 3」
            Case 190217970
                ' 入退入１ and 入退入２ differ from the 入退支 labels by one character and give separate
                ' rows.
                strKMei = "入退入１"
            Case 190207470
                strKMei = "入退入２"

            Case 190193110, 190193210
                ' Each 認ケア label takes two codes, and the 減 labels below are separate rows.
                strKMei = "認ケア１"
            Case 190218110, 190218210
                strKMei = "認ケア２"
            Case 190193310, 190193410
                strKMei = "認ケア３"

                '認知症ケア加算１（新規）-減（新規）地域包括ケア入院医療管理料の場合。
            Case 190193510, 190193610
                strKMei = "認ケア１減"
            Case 190218310, 190218410
                strKMei = "認ケア２減"
            Case 190193710, 190193810
                strKMei = "認ケア３減"

            Case 190218510
                strKMei = "せハイ"

            Case 190193910
                strKMei = "精疾診１"
            Case 190194010
                strKMei = "精疾診２"

            Case 190194110, 190218610, 190218710, 190218810
                ' Four codes share 精急医配.
                strKMei = "精急医配"

            Case 190194210
                strKMei = "薬総評加"

            Case 190219010
                strKMei = "排自"

            Case 190219110
                strKMei = "地医体"

                '救命救急入院料
            Case 190024510, 190074510, 190128610 '【※旧】救命救急入院料１，特定集中治療室管理料１
                ' Each label in this block is spread over several Case lines of related codes.
                ' Listing a new code on any of those lines gives the same result.
                strKMei = "救命１"
            Case 193000310, 193000910, 193003310 '救命救急入院料（1）加算の部分
                ' Codes starting 1930 and 1935 fit an Integer as easily as those starting 1901, so
                ' they need no special handling here.
                strKMei = "救命１"
            Case 193500310, 193500910, 193504610
                strKMei = "救命１"
            Case 193300110, 193300710, 193304310
                strKMei = "救命１"

            Case 190024310, 190024410, 190128710
                strKMei = "救命２"
            Case 193000610, 193001210, 193003410
                strKMei = "救命２"
            Case 193500610, 193501210, 193504710
                strKMei = "救命２"
            Case 193300410, 193301010, 193304410
                strKMei = "救命２"

            Case 190138110, 190138210, 190138310
                strKMei = "救命３"
            Case 193003910, 193004010, 193004110
                strKMei = "救命３"
            Case 193505510, 193505610, 193505710
                strKMei = "救命３"
            Case 193305210, 193305310, 193305410
                strKMei = "救命３"

            Case 190138710, 190138810, 190138910
                strKMei = "救命４"
            Case 193004710, 193004810, 193004910
                strKMei = "救命４"
            Case 193506310, 193506410, 193506510
                strKMei = "救命４"
            Case 193306010, 193306110, 193306210
                strKMei = "救命４"

            Case 190138410, 190138510, 190138610
                strKMei = "救命３熱"
            Case 193004210, 193004310, 193004410, 193004510, 193004610
                strKMei = "救命３熱"
            Case 193505810, 193505910, 193506010, 193506110, 193506210
                strKMei = "救命３熱"
            Case 193305510, 193305610, 193305710, 193305810, 193305910
                strKMei = "救命３熱"

            Case 190139010, 190139110, 190139210, 190139310
                strKMei = "救命４熱"
            Case 193005010, 193005110, 193005210, 193005310, 193005410
                strKMei = "救命４熱"
            Case 193506610, 193506710, 193506810, 193506910, 193507010
                strKMei = "救命４熱"
            Case 193306310, 193306410, 193306510, 193306610, 193306710
                strKMei = "救命４熱"

            ' Four codes share this label, and the first one seen adds the row.
            Case 190128870, 193005170, 193306370, 193507070 '診療初（1日目）
                strKMei = "精診初"
            Case 190139470, 193005570, 193306870, 193507170
                ' Ａ救, Ｂ救 and 高救 each collect four codes from the different blocks.
                strKMei = "Ａ救"
            Case 190139570, 193005670, 193306970, 193507270
                strKMei = "Ｂ救"
            Case 190222610, 190222710, 190222810, 190222910
                ' This label is assigned by several unrelated groups in this area. All of them
                ' share one row.
                strKMei = "看配"
            Case 190139670, 193005770, 193307070, 193507370
                strKMei = "高救"
            ' Two consecutive Case lines give the same label, so either line may receive new
            ' codes.
            Case 190174270, 193009870, 193310070, 193511570
                strKMei = "薬救"
            Case 190174370, 193009970, 193310170, 193511670
                strKMei = "薬救"
            Case 190139770, 193005870, 193307170, 193507470
                ' 小児 is also assigned to two more lines of codes further down. All of them share
                ' one row.
                strKMei = "小児"

            Case 190174410, 190174510, 193010010, 193010110
                ' 特集１ and 特集２ are spread over pairs of Case lines, and 特集３ and 特集４ follow the same
                ' pattern.
                strKMei = "特集１"
            Case 193310210, 193310310, 193511710, 193511810
                strKMei = "特集１"


            Case 190174610, 190174710, 193010210, 193010310
                strKMei = "特集２"
            Case 193310410, 193310510, 193511910, 193512010
                strKMei = "特集２"
            Case 190116310, 190116410, 193001610, 193001710
                strKMei = "特集３"
            Case 193301410, 193301510, 193501610, 193501710
                strKMei = "特集３"
            Case 190139810, 190139910, 193005910, 193006010
                strKMei = "特集４"
            Case 193307210, 193307310, 193507510, 193507610
                strKMei = "特集４"

            Case 190174810, 190174910
                ' 特集２熱 has two codes on its first line and four on each of the others. The count
                ' per line has no effect on the result.
                strKMei = "特集２熱"
            Case 193010410, 193010510, 193010610, 193010710
                strKMei = "特集２熱"
            Case 193512110, 193512210, 193512310, 193512410
                strKMei = "特集２熱"
            Case 193310610, 193310710, 193310810, 193310910
                strKMei = "特集２熱"
            Case 190140010, 190140110
                strKMei = "特集４熱"
            Case 193006110, 193006210, 193006310, 193006410
                strKMei = "特集４熱"
            Case 193507710, 193507810, 193507910, 193508010
                strKMei = "特集４熱"
            Case 193307410, 193307510, 193307610, 193307710
                strKMei = "特集４熱"

            Case 190140270, 190140370, 193006570, 193006670
                strKMei = "小児"
            Case 193307870, 193307970, 193508170, 193508270
                strKMei = "小児"

            Case 190207870
                strKMei = "早離床リ"
            Case 190223810, 190223910, 190224010, 190224110
                strKMei = "看配"
            Case 190175010, 193010810, 193010910, 193311010, 193311110, 193512510, 193512610
                ' Seven codes give ハイ１, and seven more below give ハイ２.
                strKMei = "ハイ１"
            Case 190175110, 193011010, 193011110, 193311210, 193311310, 193512710, 193512810
                strKMei = "ハイ２"
            Case 190224410, 190224510
                strKMei = "看配"
            Case 190120810, 193003210, 193302010, 193504510
                strKMei = "脳ケア"
            Case 190224650
                ' This code ends in 50 where its neighbours end in 10. Any Integer value can be
                ' listed, and it joins the 脳ケア row above.
                strKMei = "脳ケア"
            Case 190224710
                strKMei = "看配"

            Case 190149910, 190150010, 193009210, 193009310, 193011310, 193011410
                ' 小特集 is spread over four Case lines, and all of them yield one row.
                strKMei = "小特集"
            Case 193509510, 193509610, 193514010, 193514110
                strKMei = "小特集"
            Case 193309210, 193309310, 193313110, 193313210
                strKMei = "小特集"
            Case 190224850, 190224950
                strKMei = "小特集"
            Case 190225010
                strKMei = "看配"

            Case 190024710, 193001810, 193001910, 193002010, 193302110
                ' 新集１ and 新集２ each span three Case lines, the last with a single code.
                strKMei = "新集１"
            Case 193302210, 193302310, 193502010, 193502110, 193502210
                strKMei = "新集１"
            Case 190225150
                strKMei = "新集１"

            Case 190140410, 193006710, 193006810, 193006910, 193308010
                strKMei = "新集２"
            Case 193308110, 193308210, 193508310, 193508410, 193508510
                strKMei = "新集２"
            Case 190225250
                strKMei = "新集２"
            Case 190225310
                strKMei = "看配"
            Case 190066710, 193002110, 193302410, 193502310
                ' 産集母 and 産集新 each collect codes from several lines, and 看配 is interleaved between
                ' them.
                strKMei = "産集母"
            Case 190225450
                strKMei = "産集母"
            Case 190066810, 193002210, 193002310, 193002410, 193302510
                strKMei = "産集新"
            Case 193302610, 193302710, 193502410, 193502510, 193502610
                strKMei = "産集新"
            Case 190225550
                strKMei = "産集新"
            Case 190225610
                strKMei = "看配"
            Case 190140510, 193007010, 193007110, 193007210, 193308310
                strKMei = "新治回"
            Case 193308410, 193308510, 193508610, 193508710, 193508810
                strKMei = "新治回"
            Case 190225750
                strKMei = "新治回"
            Case 190194310, 190194410
                ' 感入管 spans three lines with codes of different prefixes, which produce one row.
                strKMei = "感入管"
            Case 193011510, 193011610, 193011710, 193514210
                strKMei = "感入管"
            Case 193313910, 193314010, 193314110, 193514310, 193514410
                strKMei = "感入管"
            Case 190075710
                ' 特入管, ２特入管 and １特入管 are three different texts, so all three can appear.
                strKMei = "特入管"
            Case 190194510
                strKMei = "２特入管"
            Case 190194610
                strKMei = "１特入管"
            Case 190140670
                strKMei = "重受連"
            Case 190129310, 193007310, 193007410, 193007510, 193304910
                ' 小入管１ to 小入管５ each span two Case lines of five codes.
                strKMei = "小入管１"
            Case 193305010, 193305110, 193505210, 193505310, 193505410
                strKMei = "小入管１"
            Case 190140710, 193007610, 193007710, 193007810, 193308610
                strKMei = "小入管２"
            Case 193308710, 193308810, 193508910, 193509010, 193509110
                strKMei = "小入管２"
            Case 190111110, 193007910, 193008010, 193008110, 193303310
                strKMei = "小入管３"
            Case 193303410, 193303510, 193503210, 193503310, 193503410
                strKMei = "小入管３"
            Case 190111210, 193008210, 193008310, 193008410, 193303610
                strKMei = "小入管４"
            Case 193303710, 193303810, 193503610, 193503710, 193503810
                strKMei = "小入管４"
            Case 190075810, 193008510, 193008610, 193008710, 193303910
                strKMei = "小入管５"
            Case 193304010, 193304110, 193504010, 193504110, 193504210
                strKMei = "小入管５"
            Case 190194770, 193011970, 193314770, 193514670
                ' 重受体 differs from 重受連 and has its own row.
                strKMei = "重受体"
            Case 190207910, 190208010
                ' 復リ入１ to 復リ入６ each take two codes.
                strKMei = "復リ入１"
            Case 190208110, 190208210
                strKMei = "復リ入２"
            Case 190208310, 190208410
                strKMei = "復リ入３"
            Case 190208510, 190208610
                strKMei = "復リ入４"
            Case 190208710, 190208810
                strKMei = "復リ入５"
            Case 190208910, 190209010
                strKMei = "復リ入６"
            Case 190140870
                strKMei = "休リハ"
            Case 190194870
                strKMei = "強リハ１"
            Case 190194970
                strKMei = "強リハ２"
            Case 190209110, 190209210
                ' The 地包 and 包病 labels alternate in this run. Each label is its own row, so 地包１
                ' and 包病１地域 can both appear.
                strKMei = "地包１"
            Case 190210710, 190210810
                strKMei = "包病１地域"
            Case 190209510, 190209610
                strKMei = "地包２"
            Case 190211110, 190211210
                strKMei = "包病２地域"
            Case 190209910, 190210010
                strKMei = "地包３"
            Case 190211510, 190211610
                strKMei = "包病３地域"
            Case 190210310, 190210410
                strKMei = "地包４"
            Case 190211910, 190212010
                strKMei = "包病４地域"
            Case 190209310, 190209410
                strKMei = "地包管１"
            Case 190210910, 190211010
                strKMei = "包入１地域"
            Case 190209710, 190209810
                strKMei = "地包管２"
            Case 190211310, 190211410
                strKMei = "包入２地域"
            Case 190210110, 190210210
                strKMei = "地包管３"
            Case 190211710, 190211810
                strKMei = "包入３地域"
            Case 190210510, 190210610
                strKMei = "地包管４"
            Case 190212110, 190212210
                strKMei = "包入４地域"
            Case 190176970
                ' 包看職 and 包看補 have one code each.
                strKMei = "包看職"
            Case 190177070
                strKMei = "包看補"
            Case 190212370
                strKMei = "包急支援療初"
            Case 190212470
                strKMei = "包在支援療初"
            Case 190212570
                strKMei = "包看職夜配"
            Case 190212670
                strKMei = "包夜看特定減"

            Case 190055210
                ' 特疾１ differs from 特疾 earlier, and the ２ and １ prefixed variants below are
                ' separate rows as well.
                strKMei = "特疾１"
            Case 190055310
                strKMei = "特疾２"
            Case 190195010
                strKMei = "２特疾１"
            Case 190195110
                strKMei = "１特疾１"
            Case 190195210
                strKMei = "２特疾２"
            Case 190195310
                strKMei = "１特疾２"
            Case 190141170
                strKMei = "重受連"
            Case 190028910, 190150510, 190150610
                ' 緩和１ and 緩和２ take three codes each. 緩和緊入 is separate.
                strKMei = "緩和１"
            Case 190212710, 190212810, 190212910
                strKMei = "緩和２"
            Case 190195470
                strKMei = "緩和緊入"

                '精神科救急入院料
            Case 190111410, 190121010
                ' 精救１ and 精救２ take two codes each.
                strKMei = "精救１"
            Case 190130010, 190130110
                strKMei = "精救２"
            Case 190177270, 190177370, 190177470
                strKMei = "精院計"

                '精神科救急急性期医療加算
            Case 190141270, 190150770, 190150970
                ' This label is assigned again in two later places. All of them share one row.
                strKMei = "非精"
            Case 190213070, 190213170
                ' 精看職夜配 takes two codes. It is distinct from 包看職夜配 above.
                strKMei = "精看職夜配"
            Case 190066910, 190121110
                strKMei = "精急１"
            Case 190067010, 190121210
                strKMei = "精急２"
            Case 190130210, 190130310
                strKMei = "精合"

                '精神科救急・合併症入院料
            Case 190151110
                ' 児春, 精療 and 精療退支 have one code each.
                strKMei = "児春"
            Case 190055010
                strKMei = "精療"
            Case 190151570
                strKMei = "精療退支"

            ' This label and the next are assigned again further down. The first occurrence
            ' processed adds the row.
            Case 190151470
                strKMei = "重症１"
            Case 190141370
                strKMei = "重症２"
            Case 190151270
                strKMei = "非精"
            Case 190177570
                strKMei = "精福"

                '認知症治療病棟入院料
            Case 190151610, 190739910, 190740010
                ' The later codes on these lines start with 1907 and 1908. Select Case handles
                ' them like any other listed value.
                strKMei = "認知１"
            Case 190151710, 190813410, 190813510
                strKMei = "認知２"

            Case 190141470
                ' 認退支 and 認夜 are separate rows, and 認夜 takes two codes.
                strKMei = "認退支"
                '認知症治療病棟入院料の注５に規定する加算（精神疾患診療体制加算１の場合）
            Case 190151870, 190213270
                strKMei = "認夜"
            Case 190151910
                strKMei = "特搬１"
            Case 190152010
                strKMei = "特搬２"
            Case 190213310
                ' 包１ to 包４ differ from the 地包 labels above because the first character differs.
                strKMei = "包１"
            Case 190213410
                strKMei = "包２"
            Case 190213510
                strKMei = "包３"
            Case 190213610
                strKMei = "包４"
            ' These nine labels repeat the spelling used earlier for another set of codes.
            ' Keep them identical so the duplicate check treats them as the same row.
            Case 190157210
                strKMei = "療１例Ａ"
            Case 190157610
                strKMei = "療１例Ｂ"
            Case 190158010
                strKMei = "療１例Ｃ"
            Case 190158410
                strKMei = "療１例Ｄ"
            Case 190158810
                strKMei = "療１例Ｅ"
            Case 190159210
                strKMei = "療１例Ｆ"
            Case 190159610
                strKMei = "療１例Ｇ"
            Case 190160010
                strKMei = "療１例Ｈ"
            Case 190160410
                strKMei = "療１例Ｉ"

            Case 190152370
                strKMei = "重受連"

            Case 190152470
                strKMei = "病初"
            Case 190152570
                ' 一看評 has one code.
                strKMei = "一看評"

            Case 190195510
                ' 地移 has one code. The following 非精 and 重症 codes share rows with earlier codes.
                strKMei = "地移"
            Case 190195670
                strKMei = "非精"
            Case 190195770
                strKMei = "重症１"
            Case 190195870
                strKMei = "重症２"

            Case 190076710
                ' 短手１ has one code and 短手２ has two. 短手３ follows with many codes.
                strKMei = "短手１"
            Case 190076810, 190125310
                strKMei = "短手２"
            ' Many codes share this label, split over several lines only for length. Any
            ' number of them adds one row.
            Case 190178010, 190178110, 190178210, 190178310, 190178410, 190178510
                strKMei = "短手３"
            Case 190178810, 190178910, 190179010, 190179110, 190179210, 190179310
                strKMei = "短手３"
            Case 190179610, 190179710, 190179810, 190179910, 190180010, 190180110
                strKMei = "短手３"
            Case 190180210, 190180310, 190180610, 190180710, 190181010, 190181110
                strKMei = "短手３"
            Case 190181210, 190181310, 190181410, 190181510, 190181610, 190181710
                strKMei = "短手３"
            Case 190181810, 190181910, 190182010, 190182110, 190195910, 190196010
                strKMei = "短手３"
            Case 190196310, 190196410, 190196510, 190196610, 190196710, 190196810
                strKMei = "短手３"
            Case 190196910, 190197010, 190197110, 190197210, 190197310, 190197410
                strKMei = "短手３"
            Case 190197510, 190197610, 190197710, 190197810, 190197910, 190198010
                strKMei = "短手３"
        End Select

        ' Codes not listed in any Case reach here with an empty label and leave the list
        ' unchanged. There is no Case Else.
        If strKMei <> "" Then
            ' lsvItem is only assigned after the scan finds no matching row.
            Dim lsvItem As ListViewItem
            ' i indexes the rows from 0 to Count - 1 during the scan.
            Dim i As Integer

            ' With an empty list the scan is skipped and the label becomes the first row.
            If lsvNSKijyun.Items.Count >= 1 Then
                ' Each call scans every row, so adding n distinct labels costs about n(n-1)/2
                ' comparisons. For example, 40 labels cost 780 comparisons in total.
                For i = 0 To lsvNSKijyun.Items.Count - 1
                    ' The match reads column 1, not the item text. Every row this method adds
                    ' has that column because of the SubItems.Add below. A row holding only
                    ' its text would make this index throw ArgumentOutOfRangeException.
                    If lsvNSKijyun.Items.Item(i).SubItems(1).Text = strKMei Then
                        ' Leaving here skips the add entirely, so a repeated label never
                        ' changes the existing row or its position.
                        Exit Sub '同じ名称が有ればやめる
                    End If
                Next
            End If
            ' The item text becomes column 0, and the label is stored again in column 1 below.
            ' The duplicate check reads column 1, so both must hold the same text.
            lsvItem = New ListViewItem(strKMei)
            ' The row is added before its subitem. This still works because the list holds the
            ' same item object, so the subitem added next shows on the row already in the
            ' list.
            lsvNSKijyun.Items.Add(lsvItem)
            ' This column is what later calls compare against. If it is removed or filled with
            ' different text, later calls can no longer find the row and will add the same
            ' label again.
            lsvItem.SubItems.Add(strKMei)
        End If
    End Sub
End Class
