' Turns one fee master record into a short key and records that key once in the lsvNSKijyun list
' view. NyuinKijyunR4 reads the name from column 1 and the code from column 8 of row MstRec of
' MstSData. For codes beginning "A1" or "A2" it looks the key up from the integer RezeCode. For
' codes beginning "A300" to "A319" or "A400" it picks the key from the code's suffix and from
' substrings of the name. The two lookups cover separate code prefixes, so at most one of them
' sets the key. A key not already in the list's second column is appended as a new row; records
' that yield no key leave the list unchanged.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class Form_Main
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Takes the integer code of one billed item and the row index of that item's record in
    ''' MstSData, so both arguments must describe the same item. There is no return value; the only
    ''' effect is a possible new row in lsvNSKijyun. Calling it once per record therefore builds a
    ''' list in which each key appears once.
    ''' </summary>
    Private Sub NyuinKijyunR4(ByVal RezeCode As Integer, ByVal MstRec As Integer)
        ' Starts empty because the empty string is the "no match" marker tested at the end. Any
        ' record that hits no Case and no name test adds nothing.
        Dim TmpKey As String = ""
        ' Only the A3xx/A400 branch below reads the name, and it does so by substring search with
        ' InStr. InStr returns a 1-based position, or 0 when the text is absent, which is why
        ' every test there reads ">= 1" for found and "= 0" for absent.
        Dim MName As String = MstSData(MstRec, 1)
        ' The first two characters of this code choose the integer lookup, and the first four
        ' choose the name-based branch. For several groups the exact code text, or a suffix such
        ' as "(", "-2", "-3" or "-4" after the four characters, narrows the choice further.
        Dim MCode As String = MstSData(MstRec, 8)
        ' Only codes starting with "A1" or "A2" are matched through RezeCode. Mid returns fewer
        ' characters when MCode is shorter, so a one-character or empty code fails both
        ' comparisons and skips this lookup.
        If Mid(MCode, 1, 2) = "A1" Or Mid(MCode, 1, 2) = "A2" Then
            ' Maps the integer code straight to a key, and several codes often share one key: both
            ' 190117710 and 190117810 give "急一般１". Some keys, such as "重受連", "午前減", "土日減", "ＡＤＬ",
            ' "看必１" and "診１", are reached from separate Case lines far apart. There is no Case
            ' Else, so an unlisted code leaves TmpKey empty. Select Case stops at the first
            ' matching Case, so if a value were listed twice only the first listing would apply.
            Select Case RezeCode
                Case 190117710, 190117810 : TmpKey = "急一般１"
                Case 190199710, 190214510 : TmpKey = "急一般２"
                Case 190199810, 190214610 : TmpKey = "急一般３"
                Case 190199910, 190214710 : TmpKey = "急一般４"
                Case 190200010, 190214810 : TmpKey = "急一般５"
                ' Five different codes collapse onto one key here. Because the list keeps one row
                ' per key, a batch containing all five still produces a single "急一般６" row.
                Case 190077410, 190111810, 190200110, 190214910, 190237610 : TmpKey = "急一般６"
                Case 190200210, 190215010 : TmpKey = "地一般１"
                Case 190077510, 190111910 : TmpKey = "地一般２"
                Case 190077610, 190112010, 190237710 : TmpKey = "地一般３"
                Case 190079010, 190113410, 190232710 : TmpKey = "一般特別"
                ' This key is spread over two Case lines only to keep each line short. A code on
                ' either line yields "一般夜特", so splitting or merging the lines does not change the
                ' result.
                Case 190183310, 190183410, 190201010, 190201110, 190201210, 190201310, 190201410 : TmpKey = "一般夜特"
                Case 190183510, 190183610, 190201510 : TmpKey = "一般夜特"
                ' This line and the next four all yield "一般夜看特定減". A further code for this key can
                ' be appended to any one of them.
                Case 190200970, 193521370, 193518370, 193518470, 193518570, 193518670, 193518770 : TmpKey = "一般夜看特定減"
                Case 193518870, 193518970, 193519070, 193519170, 193519270, 193519370, 193519470 : TmpKey = "一般夜看特定減"
                Case 193519570, 193519670, 193519770, 193519870, 193519970, 193520070, 193520170 : TmpKey = "一般夜看特定減"
                Case 193520270, 193520370, 193520470, 193520570, 193520670, 193520770, 193520870 : TmpKey = "一般夜看特定減"
                Case 193520970, 193521070, 193521170, 193521270 : TmpKey = "一般夜看特定減"
                ' Each of these single codes gives its own lettered key, from "療１例Ａ" to "療１例Ｉ".
                ' The A317 branch further down produces the same nine strings from names, so both
                ' routes feed the same list rows.
                Case 190162210 : TmpKey = "療１例Ａ"
                Case 190162410 : TmpKey = "療１例Ｂ"
                Case 190162610 : TmpKey = "療１例Ｃ"
                Case 190162810 : TmpKey = "療１例Ｄ"
                Case 190163010 : TmpKey = "療１例Ｅ"
                Case 190163210 : TmpKey = "療１例Ｆ"
                Case 190163410 : TmpKey = "療１例Ｇ"
                Case 190163610 : TmpKey = "療１例Ｈ"
                Case 190163810 : TmpKey = "療１例Ｉ"
                ' The codes from here through the line holding 190161470 all map to "午前減", and the
                ' block after them maps to "土日減". Later groups (190161870 and 190162070 with their
                ' neighbours) reuse these two keys, so many codes reduce to just two rows.
                Case 193509770, 193509870, 193512970, 193514770, 193514870, 193514970 : TmpKey = "午前減"
                Case 193515070, 193515170, 193515270, 193515370, 193515470, 193515570 : TmpKey = "午前減"
                Case 193509970, 193510070, 193513070, 193515670, 193515770, 193515870 : TmpKey = "午前減"
                Case 193515970, 193516070, 193516170 : TmpKey = "午前減"
                Case 193510170, 193511170, 193513170, 193516270, 193516370, 193516470 : TmpKey = "午前減"
                Case 193510270, 193511270, 193513270 : TmpKey = "午前減"
                Case 190161470, 190161570, 193510370 : TmpKey = "午前減"
                ' "土日減" block: as with "午前減" above, how the codes are grouped into lines of six or
                ' three has no effect on the key.
                Case 193510470, 193510570, 193513370, 193516570, 193516670, 193516770 : TmpKey = "土日減"
                Case 193516870, 193516970, 193517070, 193517170, 193517270, 193517370 : TmpKey = "土日減"
                Case 193510670, 193510770, 193513470, 193517470, 193517570, 193517670 : TmpKey = "土日減"
                Case 193517770, 193517870, 193517970 : TmpKey = "土日減"
                Case 193510870, 193511370, 193513570, 193518070, 193518170, 193518270 : TmpKey = "土日減"
                Case 193510970, 193511470, 193513670 : TmpKey = "土日減"
                Case 190161670, 190161770, 193511070 : TmpKey = "土日減"
                ' Night-reduction variants map one code to one key, each key being an earlier key
                ' plus "夜減". The exception is "急一般６夜減", which accepts two codes.
                Case 190131310 : TmpKey = "急一般１夜減"
                Case 190200310 : TmpKey = "急一般２夜減"
                Case 190200410 : TmpKey = "急一般３夜減"
                Case 190200510 : TmpKey = "急一般４夜減"
                Case 190200610 : TmpKey = "急一般５夜減"
                Case 190131410, 190200710 : TmpKey = "急一般６夜減"
                Case 190200810 : TmpKey = "地一般１夜減"
                Case 190165810 : TmpKey = "地一般２夜減"
                Case 190165910 : TmpKey = "地一般３夜減"

                ' "ＡＤＬ" and "重受連" are also returned by other codes further down, so different
                ' codes land on the same list row.
                Case 190166070 : TmpKey = "ＡＤＬ"
                Case 190142870 : TmpKey = "重受連"
                Case 190142970 : TmpKey = "病初"

                ' Each 療１ and 療２ key from here to "療２Ｉ" accepts exactly the pair of codes on its
                ' line.
                Case 190121310, 190123710 : TmpKey = "療１Ａ"
                Case 190121410, 190123810 : TmpKey = "療１Ｂ"
                Case 190121510, 190123910 : TmpKey = "療１Ｃ"
                Case 190121610, 190124010 : TmpKey = "療１Ｄ"
                Case 190121710, 190124110 : TmpKey = "療１Ｅ"
                Case 190131610, 190131710 : TmpKey = "療１Ｆ"
                Case 190131810, 190131910 : TmpKey = "療１Ｇ"
                Case 190132010, 190132110 : TmpKey = "療１Ｈ"
                Case 190132210, 190132310 : TmpKey = "療１Ｉ"
                Case 190132410, 190132510 : TmpKey = "療２Ａ"
                Case 190132610, 190132710 : TmpKey = "療２Ｂ"
                Case 190132810, 190132910 : TmpKey = "療２Ｃ"
                Case 190133010, 190133110 : TmpKey = "療２Ｄ"
                Case 190133210, 190133310 : TmpKey = "療２Ｅ"
                Case 190133410, 190133510 : TmpKey = "療２Ｆ"
                Case 190133610, 190133710 : TmpKey = "療２Ｇ"
                Case 190133810, 190133910 : TmpKey = "療２Ｈ"
                Case 190134010, 190134110 : TmpKey = "療２Ｉ"
                ' The 療減 keys repeat the 療２ letters with a "療減" suffix, each from its own pair of
                ' codes. Their strings differ from the plain 療２ keys, so they form separate rows.
                Case 190215110, 190215210 : TmpKey = "療２Ａ療減"
                Case 190215310, 190215410 : TmpKey = "療２Ｂ療減"
                Case 190215510, 190215610 : TmpKey = "療２Ｃ療減"
                Case 190215710, 190215810 : TmpKey = "療２Ｄ療減"
                Case 190215910, 190216010 : TmpKey = "療２Ｅ療減"
                Case 190216110, 190216210 : TmpKey = "療２Ｆ療減"
                Case 190216310, 190216410 : TmpKey = "療２Ｇ療減"
                Case 190216510, 190216610 : TmpKey = "療２Ｈ療減"
                Case 190216710, 190216810 : TmpKey = "療２Ｉ療減"
                ' "褥対１" and "褥対２" just below are produced again further down by 190122670 and
                ' 190206170, so two routes lead to each of these keys.
                Case 190121810, 190124210 : TmpKey = "療特"
                Case 190143270 : TmpKey = "重受連"
                Case 190121970 : TmpKey = "褥対１"
                Case 190201670 : TmpKey = "褥対２"

                Case 190201770 : TmpKey = "療急初"
                Case 190201870 : TmpKey = "療支初"
                Case 190204570 : TmpKey = "療夜看"
                Case 190240110 : TmpKey = "療看充"

                ' For each number in the 結 series there are three codes: the base key, a "夜減"
                ' variant and a "結夜特" variant. "結特" is a single code on its own.
                Case 190117910 : TmpKey = "結７"
                Case 190134310 : TmpKey = "結７夜減"
                Case 190187710 : TmpKey = "結７結夜特"
                Case 190081710 : TmpKey = "結１０"
                Case 190134410 : TmpKey = "結１０夜減"
                Case 190187810 : TmpKey = "結１０結夜特"
                Case 190081810 : TmpKey = "結１３"
                Case 190168110 : TmpKey = "結１３夜減"
                Case 190187910 : TmpKey = "結１３結夜特"
                Case 190081910 : TmpKey = "結１５"
                Case 190168210 : TmpKey = "結１５夜減"
                Case 190188110 : TmpKey = "結１５結夜特"
                Case 190082010 : TmpKey = "結１８"
                Case 190168310 : TmpKey = "結１８夜減"
                Case 190188210 : TmpKey = "結１８結夜特"
                Case 190082110 : TmpKey = "結２０"
                Case 190168410 : TmpKey = "結２０夜減"
                Case 190188010 : TmpKey = "結２０結夜特"
                Case 190083110 : TmpKey = "結特"

                Case 190204610 : TmpKey = "重割特"
                Case 190205270 : TmpKey = "結夜看特定減"

                ' The 精 series repeats the 結 triple pattern (base, "夜減", "精夜特") for 10, 13, 15, 18
                ' and 20. The codes do not run in key order, so each mapping has to be read from
                ' its own line.
                Case 190083610 : TmpKey = "精１０"
                Case 190134610 : TmpKey = "精１０夜減"
                Case 190188310 : TmpKey = "精１０精夜特"
                Case 190134510 : TmpKey = "精１３"
                Case 190168510 : TmpKey = "精１３夜減"
                Case 190188410 : TmpKey = "精１３精夜特"
                Case 190083810 : TmpKey = "精１５"
                Case 190168610 : TmpKey = "精１５夜減"
                Case 190188510 : TmpKey = "精１５精夜特"
                Case 190083910 : TmpKey = "精１８"
                Case 190168710 : TmpKey = "精１８夜減"
                Case 190188610 : TmpKey = "精１８精夜特"
                Case 190084010 : TmpKey = "精２０"
                Case 190168810 : TmpKey = "精２０夜減"
                Case 190188710 : TmpKey = "精２０精夜特"
                Case 190085010 : TmpKey = "精特"
                Case 190205370 : TmpKey = "精夜看特定減"
                Case 190118570 : TmpKey = "重認"
                Case 190143470 : TmpKey = "精初"
                Case 190168970 : TmpKey = "精福"

                ' "特－７" and "特－１０" each take two codes, while every 特結 and 特精 key takes one.
                Case 190118610, 190118710 : TmpKey = "特－７"
                Case 190085910, 190114710 : TmpKey = "特－１０"
                Case 190118810 : TmpKey = "特結７"
                Case 190086410 : TmpKey = "特結１０"
                Case 190086510 : TmpKey = "特結１３"
                Case 190118910 : TmpKey = "特結１５"
                Case 190119010 : TmpKey = "特精７"
                Case 190086910 : TmpKey = "特精１０"
                Case 190134710 : TmpKey = "特精１３"
                Case 190119110 : TmpKey = "特精１５"

                ' These reuse the "午前減", "土日減" and "ＡＤＬ" keys from earlier, so records from this
                ' group and from the earlier groups share one row per key.
                Case 190161870, 193009470, 193009570 : TmpKey = "午前減"
                Case 190161970, 193009670, 193009770 : TmpKey = "土日減"
                Case 190169070 : TmpKey = "ＡＤＬ"

                ' "看必１" to "看必３" are reached from two code sets, this one and the one starting at
                ' 190189170, and both sets converge on the same rows.
                Case 190188870 : TmpKey = "看必１"
                Case 190188970 : TmpKey = "看必２"
                Case 190189070 : TmpKey = "看必３"
                Case 190119210 : TmpKey = "重認"
                Case 190240210 : TmpKey = "特栄"

                ' "専７", "専１０" and "専１３" each take a pair of codes, and "専夜看特定減" takes four.
                Case 190119310, 190119410 : TmpKey = "専７"
                Case 190090210, 190115710 : TmpKey = "専１０"
                Case 190090310, 190115810 : TmpKey = "専１３"
                Case 190205470, 193314870, 193314970, 193315070 : TmpKey = "専夜看特定減"

                Case 190162070, 193309470, 193309570, 193309670 : TmpKey = "午前減"
                Case 190162170, 193309770, 193309870, 193309970 : TmpKey = "土日減"
                Case 190169170 : TmpKey = "ＡＤＬ"

                Case 190189170 : TmpKey = "看必１"
                Case 190189270 : TmpKey = "看必２"
                Case 190189370 : TmpKey = "看必３"
                Case 190134970 : TmpKey = "専看評"

                ' The 障 series runs base keys, then "夜減" variants, then "意" and "意夜減" variants
                ' split by a leading "１" or "２". Each code here maps to exactly one key, and each
                ' key to exactly one code.
                Case 190126310 : TmpKey = "障７"
                Case 190093710 : TmpKey = "障１０"
                Case 190093810 : TmpKey = "障１３"
                Case 190093910 : TmpKey = "障１５"
                Case 190169210 : TmpKey = "障７夜減"
                Case 190169310 : TmpKey = "障１０夜減"
                Case 190169410 : TmpKey = "障１３夜減"
                Case 190169510 : TmpKey = "障１５夜減"
                Case 190189410 : TmpKey = "２障７意"
                Case 190189510 : TmpKey = "１障７意"
                Case 190189610 : TmpKey = "２障１０意"
                Case 190189710 : TmpKey = "１障１０意"
                Case 190189810 : TmpKey = "２障１３意"
                Case 190189910 : TmpKey = "１障１３意"
                Case 190190010 : TmpKey = "２障１５意"
                Case 190190110 : TmpKey = "１障１５意"
                Case 190198910 : TmpKey = "２障７意夜減"
                Case 190199010 : TmpKey = "１障７意夜減"
                Case 190199110 : TmpKey = "２障１０意夜減"
                Case 190199210 : TmpKey = "１障１０意夜減"
                Case 190199310 : TmpKey = "２障１３意夜減"
                Case 190199410 : TmpKey = "１障１３意夜減"
                Case 190199510 : TmpKey = "２障１５意夜減"
                Case 190199610 : TmpKey = "１障１５意夜減"

                ' The 脳 variants mirror the 意 variants just above, with the same leading "１"/"２"
                ' split and "夜減" forms, one code each.
                Case 190240610 : TmpKey = "２障７脳"
                Case 190240710 : TmpKey = "１障７脳"
                Case 190240810 : TmpKey = "２障１０脳"
                Case 190240910 : TmpKey = "１障１０脳"
                Case 190241010 : TmpKey = "２障１３脳"
                Case 190241110 : TmpKey = "１障１３脳"
                Case 190241210 : TmpKey = "２障１５脳"
                Case 190241310 : TmpKey = "１障１５脳"
                Case 190241410 : TmpKey = "２障７脳夜減"
                Case 190241510 : TmpKey = "１障７脳夜減"
                Case 190241610 : TmpKey = "２障１０脳夜減"
                Case 190241710 : TmpKey = "１障１０脳夜減"
                Case 190241810 : TmpKey = "２障１３脳夜減"
                Case 190241910 : TmpKey = "１障１３脳夜減"
                Case 190242010 : TmpKey = "２障１５脳夜減"
                Case 190242110 : TmpKey = "１障１５脳夜減"
                Case 190205870 : TmpKey = "障夜看特定減"

                Case 190135070 : TmpKey = "重受連"
                ' "障看補" and "障看充" each accept two codes.
                Case 190205570, 190205670 : TmpKey = "障看補"
                Case 190240470, 190240570 : TmpKey = "障看充"

                ' "診１" to "診６" are each reachable from two separate triples of codes: this block
                ' and the one beginning 190170810. The 診療 keys take pairs.
                Case 190169610, 190169710, 190169810 : TmpKey = "診１"
                Case 190169910, 190170010, 190170110 : TmpKey = "診２"
                Case 190170210, 190170310, 190170410 : TmpKey = "診３"
                Case 190097010, 190119510, 190119610 : TmpKey = "診４"
                Case 190097210, 190119710, 190119810 : TmpKey = "診５"
                Case 190135110, 190135210, 190135310 : TmpKey = "診６"
                Case 190122010, 190124310 : TmpKey = "診療Ａ"
                Case 190122110, 190124410 : TmpKey = "診療Ｂ"
                Case 190122210, 190124510 : TmpKey = "診療Ｃ"
                Case 190122310, 190124610 : TmpKey = "診療Ｄ"
                Case 190122410, 190124710 : TmpKey = "診療Ｅ"
                Case 190122510, 190124810 : TmpKey = "診療特"

                Case 190170810, 190170910, 190171010 : TmpKey = "診１"
                Case 190171110, 190171210, 190171310 : TmpKey = "診２"
                Case 190171410, 190171510, 190171610 : TmpKey = "診３"
                Case 190153410, 190153610, 190153810 : TmpKey = "診４"
                Case 190154010, 190154210, 190154410 : TmpKey = "診５"
                Case 190154610, 190154810, 190155010 : TmpKey = "診６"
                Case 190144770, 190145070 : TmpKey = "重受連"
                Case 190122670 : TmpKey = "褥対１"
                Case 190206170 : TmpKey = "褥対２"

                ' Most 有 keys map from one code each. "看取" and "看取在支" accept two codes each.
                Case 190242210 : TmpKey = "有急支"
                Case 190242310 : TmpKey = "有在支"
                Case 190126470 : TmpKey = "有緊"
                Case 190135570 : TmpKey = "有医１"
                Case 190117070 : TmpKey = "有医２"
                Case 190109670 : TmpKey = "有看１"
                Case 190126570 : TmpKey = "有看２"
                Case 190126770 : TmpKey = "有夜看１"
                Case 190126670 : TmpKey = "有夜看２"
                Case 190170570 : TmpKey = "有補１"
                Case 190170670 : TmpKey = "有補２"
                Case 190144870, 190145170 : TmpKey = "看取"
                Case 190144970, 190145270 : TmpKey = "看取在支"
                Case 190205970 : TmpKey = "介連１"
                Case 190206070 : TmpKey = "介連２"

                Case 190242410 : TmpKey = "有療急支"
                Case 190242510 : TmpKey = "有療在支"

                ' From here to the end of this Select the keys are mostly one code each. Any code
                ' not listed by the last Case falls through with TmpKey still empty.
                Case 190171770 : TmpKey = "栄管"
                Case 190242610 : TmpKey = "有慢"
                Case 190190410 : TmpKey = "総入体１"
                Case 190190510 : TmpKey = "総入体２"
                Case 190190610 : TmpKey = "総入体３"
                Case 190242710, 190242810, 190242910 : TmpKey = "急充"
                Case 190243010 : TmpKey = "精充"
                Case 190099870 : TmpKey = "地入診"
                Case 190117170, 190119910 : TmpKey = "臨修"
                Case 190243110 : TmpKey = "紹入診"
                Case 190171910 : TmpKey = "救医１"
                ' "救医１" is listed on two Case lines, and both give the same string and the same
                ' row.
                Case 190232810 : TmpKey = "救医１"
                ' "救医", with no digit, is a different string from "救医１" and "救医２", so these two
                ' codes produce their own separate row.
                Case 190237950, 190238050 : TmpKey = "救医"
                Case 190172010 : TmpKey = "救医２"
                Case 190100170 : TmpKey = "乳救医"
                Case 190145370 : TmpKey = "小救医"
                Case 190126810 : TmpKey = "超急"
                Case 190126910 : TmpKey = "妊搬"
                Case 190100270, 190127010, 190145410 : TmpKey = "在緊"
                Case 190172170 : TmpKey = "録管１"
                Case 190100370 : TmpKey = "録管２"
                ' The "医１の…" and "医２の…" keys carry a half-width number after "の". Each number is a
                ' distinct string and so a distinct row.
                Case 190172210 : TmpKey = "医１の15"
                Case 190172310 : TmpKey = "医１の20"
                Case 190172410 : TmpKey = "医１の25"
                Case 190172510 : TmpKey = "医１の30"
                Case 190172610 : TmpKey = "医１の40"
                Case 190172710 : TmpKey = "医１の50"
                Case 190172810 : TmpKey = "医１の75"
                Case 190172910 : TmpKey = "医１の100"
                Case 190135710 : TmpKey = "医２の15"
                Case 190135810 : TmpKey = "医２の20"
                Case 190127110 : TmpKey = "医２の25"
                Case 190145510 : TmpKey = "医２の30"
                Case 190145610 : TmpKey = "医２の40"
                Case 190127210 : TmpKey = "医２の50"
                Case 190127310 : TmpKey = "医２の75"
                Case 190127410 : TmpKey = "医２の100"
                ' The "急" and "夜" keys likewise keep half-width digits, so "急25上" and "急25" are
                ' different keys.
                Case 190145710 : TmpKey = "急25上"
                Case 190145810 : TmpKey = "急25"
                Case 190135910 : TmpKey = "急50"
                Case 190136010 : TmpKey = "急75"
                Case 190173010 : TmpKey = "夜30"
                Case 190145970 : TmpKey = "夜50"
                Case 190146070 : TmpKey = "夜100"

                Case 190190770 : TmpKey = "急夜看"

                Case 190190810 : TmpKey = "看職12夜１"
                Case 190190910 : TmpKey = "看職12夜２"
                Case 190191010 : TmpKey = "看職16夜１"
                Case 190206210 : TmpKey = "看職16夜２"
                Case 190100470, 190100570, 190100670 : TmpKey = "乳"
                Case 190100770, 190100870, 190100970 : TmpKey = "幼"
                Case 190101770 : TmpKey = "難入"
                ' "二感入" accepts five codes, including 111014170 and 112024170. The whole integer
                ' is compared, so those two match like any other value.
                Case 190101870, 111014170, 112024170, 190232670, 190237850 : TmpKey = "二感入"
                Case 190101970 : TmpKey = "特疾"
                Case 190076570, 190127510 : TmpKey = "超重症"
                Case 190076670, 190127610 : TmpKey = "準超重症"
                Case 190136170 : TmpKey = "救在重受"
                Case 190102070 : TmpKey = "看配"
                Case 190103770 : TmpKey = "補１"
                Case 190103970 : TmpKey = "補２"
                Case 190104070 : TmpKey = "補３"
                Case 190191170 : TmpKey = "夜75補"
                Case 190191270 : TmpKey = "夜看補"
                Case 190243370 : TmpKey = "夜看充"
                Case 190105570 : TmpKey = "環境"
                Case 190105670, 190105770 : TmpKey = "感染特"
                Case 190127710, 190237550 : TmpKey = "個室"
                Case 190136210 : TmpKey = "陰圧"

                Case 190105870, 190105970 : TmpKey = "重境"
                Case 190109970 : TmpKey = "小環特"
                Case 190120210 : TmpKey = "療環１"
                Case 190106070 : TmpKey = "療環２"
                Case 190146210 : TmpKey = "療改１"
                Case 190146310 : TmpKey = "療改２"
                Case 190106370 : TmpKey = "診環"
                Case 190146410 : TmpKey = "診環改"
                Case 190106570 : TmpKey = "無菌１"
                Case 190146510 : TmpKey = "無菌２"
                Case 190106670 : TmpKey = "放室"
                Case 190243410 : TmpKey = "放室１"
                Case 190243510 : TmpKey = "放室２"
                Case 190106770 : TmpKey = "重皮潰"
                Case 190110070 : TmpKey = "緩和"
                Case 190146870 : TmpKey = "小緩和"
                Case 190206370 : TmpKey = "栄養緩和"
                Case 190146710 : TmpKey = "緩和地域"
                Case 190146910 : TmpKey = "診緩和"
                Case 190106870 : TmpKey = "精措"
                Case 190206410 : TmpKey = "精退"
                Case 190106970 : TmpKey = "精応"
                Case 190107070 : TmpKey = "精隔"
                Case 190107170 : TmpKey = "精医管"
                Case 190127810 : TmpKey = "精移"
                Case 190127910, 190173110 : TmpKey = "精身"
                Case 190147010 : TmpKey = "精リエ"
                Case 190136310 : TmpKey = "強行"
                Case 190136410, 190136510 : TmpKey = "依存"
                Case 190136610, 190136710 : TmpKey = "摂障"
                ' The two codes on this line are not in numeric order, which does not matter
                ' inside a Case list.
                Case 190191510, 190191410 : TmpKey = "がん診"
                Case 190191610 : TmpKey = "小児がん"
                Case 190136810 : TmpKey = "栄サ"
                Case 190147110 : TmpKey = "栄サ地域"
                Case 190191770 : TmpKey = "歯連"
                Case 190120510 : TmpKey = "安全１"
                Case 190136910 : TmpKey = "安全２"
                Case 190206670 : TmpKey = "安全地連１"
                Case 190206770 : TmpKey = "安全地連２"
                Case 190147210 : TmpKey = "感向１"
                Case 190147310 : TmpKey = "感向２"
                Case 190243810 : TmpKey = "感向３"

                Case 190243770 : TmpKey = "感指"
                Case 190243970 : TmpKey = "感連"
                Case 190244070 : TmpKey = "感サ"
                Case 190147510 : TmpKey = "患サポ"
                Case 190244110 : TmpKey = "重支"
                Case 190244210 : TmpKey = "報管"
                Case 190120610 : TmpKey = "褥ハイ"
                Case 190173210 : TmpKey = "褥ハ地域"
                Case 190128110, 190238150 : TmpKey = "ハイ妊娠"
                Case 190120710, 190238250 : TmpKey = "ハイ分娩"
                Case 190244310 : TmpKey = "地分娩"
                Case 190148610 : TmpKey = "精救紹"
                Case 190148710 : TmpKey = "精救受"
                Case 190137910 : TmpKey = "呼ケア"
                Case 190244410 : TmpKey = "術疼管"
                Case 190206910 : TmpKey = "後使１"
                Case 190216910 : TmpKey = "後使２"
                Case 190217010 : TmpKey = "後使３"
                Case 190192110 : TmpKey = "病薬実１"
                Case 190192210 : TmpKey = "病薬実２"
                ' "デ提１" to "デ提４" each take two codes, and "デ評" is separate.
                Case 190149210, 190207010 : TmpKey = "デ提１"
                Case 190149410, 190207110 : TmpKey = "デ提２"
                Case 190217510, 190217610 : TmpKey = "デ提３"
                Case 190217710, 190217810 : TmpKey = "デ提４"
                Case 190207270 : TmpKey = "デ評"
                Case 190192310, 190192410 : TmpKey = "入退支１"
                Case 190192510, 190192610 : TmpKey = "入退支２"
                Case 190192710 : TmpKey = "入退支３"
                Case 190192870 : TmpKey = "地連診計"
                Case 190192910, 190193010 : TmpKey = "入退支地域"
                Case 190207370 : TmpKey = "入退支小"
                Case 190217970 : TmpKey = "入退入１"
                Case 190207470 : TmpKey = "入退入２"
                ' Each 認ケア key and its "減" variant takes its own pair of codes.
                Case 190193110, 190193210 : TmpKey = "認ケア１"
                Case 190218110, 190218210 : TmpKey = "認ケア２"
                Case 190193310, 190193410 : TmpKey = "認ケア３"
                Case 190193510, 190193610 : TmpKey = "認ケア１減"
                Case 190218310, 190218410 : TmpKey = "認ケア２減"
                Case 190193710, 190193810 : TmpKey = "認ケア３減"
                Case 190218510 : TmpKey = "せハイ"
                Case 190193910 : TmpKey = "精疾診１"
                Case 190194010 : TmpKey = "精疾診２"
                ' "精急医配" accepts four codes.
                Case 190194110, 190218610, 190218710, 190218810 : TmpKey = "精急医配"
                Case 190194210 : TmpKey = "薬総評加"
                Case 190219010 : TmpKey = "排自"
                Case 190219110 : TmpKey = "地医体"
            End Select
        End If

        ' Second lookup, keyed on the first four characters of the code. These values all start
        ' with "A3" or "A4", so this branch never runs for a record the first lookup handled and
        ' cannot overwrite its key. Inside each Case the name is searched for fixed substrings. An
        ' ElseIf chain stops at its first hit, so earlier tests win over later ones.
        Select Case Mid(MCode, 1, 4)
            ' A300 is decided from the name alone; the code text after "A300" is not examined.
            Case "A300"
                ' The base fee tests require the full-width "（" right after the number. A name
                ' carrying the fee name without that bracket falls through to the add-on tests
                ' below.
                If InStr(MName, "救命救急入院料１（") >= 1 Then
                    TmpKey = "救命１"
                ElseIf InStr(MName, "救命救急入院料２（") >= 1 Then
                    TmpKey = "救命２"
                ElseIf InStr(MName, "救命救急入院料３（") >= 1 Then
                    ' For fee 3, and for fee 4 below, "熱傷" anywhere in the name selects the 熱
                    ' variant. InStr returning 0 means the word is absent.
                    If InStr(MName, "熱傷") = 0 Then
                        TmpKey = "救命３"
                    Else
                        TmpKey = "救命３熱"
                    End If
                ElseIf InStr(MName, "救命救急入院料４（") >= 1 Then
                    If InStr(MName, "熱傷") = 0 Then
                        TmpKey = "救命４"
                    Else
                        TmpKey = "救命４熱"
                    End If
                ElseIf InStr(MName, "精神疾患診断治療初回加算（施設基準適合）") >= 1 Then
                    TmpKey = "精初イ"
                ElseIf InStr(MName, "精神疾患診断治療初回加算（イ以外）") >= 1 Then
                    TmpKey = "精初ロ"
                ElseIf InStr(MName, "救急体制充実加算１") >= 1 Then
                    TmpKey = "救充１"
                ElseIf InStr(MName, "救急体制充実加算２") >= 1 Then
                    TmpKey = "救充２"
                ElseIf InStr(MName, "救急体制充実加算３") >= 1 Then
                    TmpKey = "救充３"
                ElseIf InStr(MName, "高度医療体制加算") >= 1 Then
                    TmpKey = "高救"
                ElseIf InStr(MName, "急性薬毒物中毒加算１") >= 1 Then
                    TmpKey = "薬救１"
                ElseIf InStr(MName, "急性薬毒物中毒加算２") >= 1 Then
                    TmpKey = "薬救２"
                ElseIf InStr(MName, "小児加算") >= 1 Then
                    TmpKey = "小児"
                ElseIf InStr(MName, "早期離床・リハビリテーション加算") >= 1 Then
                    TmpKey = "救早リ"
                ElseIf InStr(MName, "早期栄養介入管理加算（救命救急入院料）") >= 1 Then
                    TmpKey = "救早栄"
                ElseIf InStr(MName, "早期栄養介入管理加算（経腸栄養）") >= 1 Then
                    TmpKey = "救早経"
                ElseIf InStr(MName, "精神疾患診断治療初回加算（退院時）") >= 1 Then
                    TmpKey = "救精助"
                ElseIf InStr(MName, "重症患者対応体制強化加算（３") >= 1 Then
                    ' The three 重症患者対応体制強化加算 tests differ only in the character after "（": "３"
                    ' gives イ, "４" gives ロ and "８" gives ハ. A name matching none of the A300 tests
                    ' leaves TmpKey empty.
                    TmpKey = "救重イ"
                ElseIf InStr(MName, "重症患者対応体制強化加算（４") >= 1 Then
                    TmpKey = "救重ロ"
                ElseIf InStr(MName, "重症患者対応体制強化加算（８") >= 1 Then
                    TmpKey = "救重ハ"
                End If
            Case "A301" '特定集中治療室管理料
                ' The code suffix splits A301 into "A301(", "A301-2", "A301-3" and "A301-4". Each
                ' sub-branch has its own name tests, so one add-on name gives a different key per
                ' sub-code: 早期離床・リハビリテーション加算 becomes 特集早リ, ハイ早リ, 脳ケア早リ or 小特集早リ. A code with none
                ' of these suffixes yields no key.
                If InStr(MCode, "A301(") >= 1 Then
                    If InStr(MName, "特定集中治療室管理料１（") >= 1 Then
                        TmpKey = "特集１"
                    ElseIf InStr(MName, "特定集中治療室管理料２（") >= 1 Then
                        If InStr(MName, "熱傷") = 0 Then
                            TmpKey = "特集２"
                        Else
                            TmpKey = "特集２熱"
                        End If
                    ElseIf InStr(MName, "特定集中治療室管理料３（") >= 1 Then
                        TmpKey = "特集３"
                    ElseIf InStr(MName, "特定集中治療室管理料４（") >= 1 Then
                        If InStr(MName, "熱傷") = 0 Then
                            TmpKey = "特集４"
                        Else
                            TmpKey = "特集４熱"
                        End If
                    ElseIf InStr(MName, "小児加算") >= 1 Then
                        ' This is the same "小児" key as in the A300 branch, so both share one list
                        ' row.
                        TmpKey = "小児"
                    ElseIf InStr(MName, "早期離床・リハビリテーション加算") >= 1 Then
                        TmpKey = "特集早リ"
                    ElseIf InStr(MName, "早期栄養介入管理加算（特定集中治療室管理料）") >= 1 Then
                        TmpKey = "特集早栄"
                    ElseIf InStr(MName, "早期栄養介入管理加算（経腸栄養）") >= 1 Then
                        TmpKey = "特集早経"
                    ElseIf InStr(MName, "重症患者対応体制強化加算（３") >= 1 Then
                        TmpKey = "特集重イ"
                    ElseIf InStr(MName, "重症患者対応体制強化加算（４") >= 1 Then
                        TmpKey = "特集重ロ"
                    ElseIf InStr(MName, "重症患者対応体制強化加算（８") >= 1 Then
                        TmpKey = "特集重ハ"
                    End If
                ElseIf InStr(MCode, "A301-2") >= 1 Then 'ハイケアユニット入院医療管理料
                    If InStr(MName, "ハイケアユニット入院医療管理料１（") >= 1 Then
                        TmpKey = "ハイ１"
                    ElseIf InStr(MName, "ハイケアユニット入院医療管理料２（") >= 1 Then
                        TmpKey = "ハイ２"
                    ElseIf InStr(MName, "早期離床・リハビリテーション加算") >= 1 Then
                        TmpKey = "ハイ早リ"
                    ElseIf InStr(MName, "早期栄養介入管理加算（ハイケア）") >= 1 Then
                        TmpKey = "ハイ早栄"
                    ElseIf InStr(MName, "早期栄養介入管理加算（経腸栄養）") >= 1 Then
                        TmpKey = "ハイ早経"
                    End If
                ElseIf InStr(MCode, "A301-3") >= 1 Then '脳卒中ケアユニット入院医療管理料
                    ' This first test is a plain substring with no "（". Any name containing the
                    ' whole fee name therefore returns "脳ケア", even if it also contains an add-on
                    ' listed below.
                    If InStr(MName, "脳卒中ケアユニット入院医療管理料") >= 1 Then
                        TmpKey = "脳ケア"
                    ElseIf InStr(MName, "早期離床・リハビリテーション加算") >= 1 Then
                        TmpKey = "脳ケア早リ"
                    ElseIf InStr(MName, "早期栄養介入管理加算（脳卒中ケア）") >= 1 Then
                        TmpKey = "脳ケア早栄"
                    ElseIf InStr(MName, "早期栄養介入管理加算（経腸栄養）") >= 1 Then
                        TmpKey = "脳ケア早経"
                    End If
                ElseIf InStr(MCode, "A301-4") >= 1 Then '小児特定集中治療室管理料
                    If InStr(MName, "小児特定集中治療室管理料（") >= 1 Then
                        TmpKey = "小特集"
                    ElseIf InStr(MName, "早期離床・リハビリテーション加算") >= 1 Then
                        TmpKey = "小特集早リ"
                    ElseIf InStr(MName, "早期栄養介入管理加算（小児特定集中治療室管理料）") >= 1 Then
                        TmpKey = "小特集早栄"
                    ElseIf InStr(MName, "早期栄養介入管理加算（経腸栄養）") >= 1 Then
                        TmpKey = "小特集早経"
                    End If
                End If

            Case "A302" '新生児特定集中治療室管理料
                ' Only the digit after the fee name decides between "新集１" and "新集２"; any other
                ' A302 name gives no key.
                If InStr(MName, "新生児特定集中治療室管理料１") >= 1 Then
                    TmpKey = "新集１"
                ElseIf InStr(MName, "新生児特定集中治療室管理料２") >= 1 Then
                    TmpKey = "新集２"
                End If
            Case "A303"
                If InStr(MCode, "A303(") >= 1 Then '総合周産期特定集中治療室管理料（母体・胎児系）
                    ' The mother key and the newborn key each accept either of two name spellings
                    ' joined with Or.
                    If InStr(MName, "総合周産期特定集中治療室管理料（母体") >= 1 Or _
                        InStr(MName, "総周産集中治療室管理料１（母体") >= 1 Then
                        TmpKey = "産集母"
                    ElseIf InStr(MName, "総合周産期特定集中治療室管理料（新生") >= 1 Or _
                        InStr(MName, "総周産集中治療室管理料２（新生") >= 1 Then
                        TmpKey = "産集新"
                    ElseIf InStr(MName, "成育連携支援加算") >= 1 Then
                        TmpKey = "産集成"
                    End If
                ElseIf InStr(MCode, "A303-2") >= 1 Then  '新生児治療回復室入院医療管理料
                    ' A303-2 needs no name test, so every A303-2 record yields "新治回".
                    TmpKey = "新治回"
                End If

            Case "A305" '感染症
                ' A305 sets the key from the code prefix alone, so every A305 record adds "感入管"
                ' whatever its name.
                TmpKey = "感入管"

            Case "A306"
                ' A code equal to "A306" after trimming yields "特入管" without reading the name.
                ' Only other A306 codes reach the name tests.
                If Trim(MCode) = "A306" Then
                    TmpKey = "特入管"
                ElseIf InStr(MName, "特殊疾患入院医療管理料（医療区分２の患者に相当するもの）") >= 1 Then
                    ' "重受連" here is the same key that several integer codes, A309(3) and A317 also
                    ' produce, so all of them share one row.
                    TmpKey = "２特入管意"
                ElseIf InStr(MName, "特殊疾患入院医療管理料（医療区分１の患者に相当するもの）") >= 1 Then
                    TmpKey = "１特入管意"
                ElseIf InStr(MName, "重症児（者）受入連携加算（特殊疾患入院医療管理料）") >= 1 Then
                    TmpKey = "重受連"
                ElseIf InStr(MName, "特殊疾患入院医療管理料（医療区分２）（重度意識障害等除く）") >= 1 Then
                    TmpKey = "２特入管脳"
                ElseIf InStr(MName, "特殊疾患入院医療管理料（医療区分１）（重度意識障害等除く）") >= 1 Then
                    TmpKey = "１特入管脳"
                End If

            Case "A307" '小児
                ' Each level matches the name either exactly, after trimming, or followed by "（".
                ' A name containing "小児入院医療管理料１" followed by anything else misses this test and
                ' goes on to the add-on checks.
                If Trim(MName) = "小児入院医療管理料１" Or InStr(MName, "小児入院医療管理料１（") >= 1 Then
                    TmpKey = "小入管１"
                ElseIf Trim(MName) = "小児入院医療管理料２" Or InStr(MName, "小児入院医療管理料２（") >= 1 Then
                    TmpKey = "小入管２"
                ElseIf Trim(MName) = "小児入院医療管理料３" Or InStr(MName, "小児入院医療管理料３（") >= 1 Then
                    TmpKey = "小入管３"
                ElseIf Trim(MName) = "小児入院医療管理料４" Or InStr(MName, "小児入院医療管理料４（") >= 1 Then
                    TmpKey = "小入管４"
                ElseIf Trim(MName) = "小児入院医療管理料５" Or InStr(MName, "小児入院医療管理料５（") >= 1 Then
                    TmpKey = "小入管５"
                ElseIf InStr(MName, "重症児受入体制加算") >= 1 Then
                    TmpKey = "重受体"
                ElseIf InStr(MName, "無菌治療管理加算１") >= 1 Then
                    TmpKey = "小無１"
                ElseIf InStr(MName, "無菌治療管理加算２") >= 1 Then
                    TmpKey = "小無２"
                ElseIf InStr(MName, "退院時薬剤情報管理指導連携加算") >= 1 Then
                    TmpKey = "小退連"
                ElseIf InStr(MName, "養育支援体制加算") >= 1 Then
                    TmpKey = "小養"
                ElseIf InStr(MName, "時間外受入体制強化加算１") >= 1 Then
                    TmpKey = "小時受体１"
                ElseIf InStr(MName, "時間外受入体制強化加算２") >= 1 Then
                    TmpKey = "小時受体２"
                End If

            Case "A308" '復リ入院
                ' Codes of the form "A308(" are decided first by their exact text. Other A308
                ' codes go to the "A308-3" test, and codes with neither form give no key.
                If InStr(MCode, "A308(") >= 1 Then
                    ' Select Case on the whole code needs an exact match such as "A308(1)".
                    ' Trailing spaces or any other text send the record to Case Else.
                    Select Case MCode
                        Case "A308(1)"
                            TmpKey = "復リ入１"
                        Case "A308(2)"
                            TmpKey = "復リ入２"
                        Case "A308(3)"
                            TmpKey = "復リ入３"
                        Case "A308(4)"
                            TmpKey = "復リ入４"
                        Case "A308(5)"
                            TmpKey = "復リ入５"
                        Case "A308(6)"
                            TmpKey = "復リ入６"
                        Case Else
                            ' This branch covers "A308(" codes other than (1) to (6). If the name
                            ' matches none of the four add-ons, no key is set.
                            If InStr(MName, "休日リハビリテーション提供体制加算") >= 1 Then
                                TmpKey = "休リハ"
                            ElseIf InStr(MName, "リハビリテーション充実加算") >= 1 Then
                                TmpKey = "充リハ"
                            ElseIf InStr(MName, "体制強化加算１") >= 1 Then
                                TmpKey = "強リハ１"
                            ElseIf InStr(MName, "体制強化加算２") >= 1 Then
                                TmpKey = "強リハ２"
                            End If
                    End Select
                ElseIf InStr(MCode, "A308-3") >= 1 Then
                    ' For A308-3 the integer code is used again with its own table. Keys from this
                    ' table have no trailing space, unlike the keys built by name in Case Else, so
                    ' the two routes produce different strings.
                    Select Case RezeCode
                        Case 190209110, 190209210 : TmpKey = "地包１"
                        Case 190209510, 190209610 : TmpKey = "地包２"
                        Case 190209910, 190210010 : TmpKey = "地包３"
                        Case 190210310, 190210410 : TmpKey = "地包４"

                        Case 190209710, 190209810 : TmpKey = "地包管２"
                        Case 190210110, 190210210 : TmpKey = "地包管３"
                        Case 190210510, 190210610 : TmpKey = "地包管４"

                        Case 190249710, 190249810 : TmpKey = "地包療１"
                        Case 190250510, 190250610 : TmpKey = "地包療２"
                        Case 190252910, 190253010 : TmpKey = "地包療３"
                        Case 190253710, 190253810 : TmpKey = "地包療４"

                        Case 190250110, 190250210 : TmpKey = "地包管療１"
                        Case 190252110, 190252210 : TmpKey = "地包管療２"
                        Case 190253310, 190253410 : TmpKey = "地包管療３"
                        Case 190255310, 190255410 : TmpKey = "地包管療４"

                        Case 190210710, 190210810 : TmpKey = "包病１地域"
                        Case 190211110, 190211210 : TmpKey = "包病２地域"
                        Case 190211510 : TmpKey = "包病３地域"
                        Case 190211910, 190212010 : TmpKey = "包病４地域"

                        Case 190210910, 190211010 : TmpKey = "包入１地域"
                        Case 190211310 : TmpKey = "包入２地域"
                        Case 190211710, 190211810 : TmpKey = "包入３地域"
                        Case 190212110, 190212210 : TmpKey = "包入４地域"

                        ' "包看補" and "包看充" are single codes each.
                        Case 190177070 : TmpKey = "包看補"
                        Case 190262870 : TmpKey = "包看充"

                        ' "包急支転400以①" accepts two codes, and each of the other transfer keys
                        ' accepts one.
                        Case 190212370, 190262970 : TmpKey = "包急支転400以①"
                        Case 190263070 : TmpKey = "包急支転400以②"
                        Case 190263170 : TmpKey = "包急支転400未①"
                        Case 190263270 : TmpKey = "包急支転400未②"
                        Case 190263370 : TmpKey = "包在支転介老"
                        Case 190263470 : TmpKey = "包在支転自"
                        Case 190212570 : TmpKey = "包看職夜配"
                        Case 190212670 : TmpKey = "包夜看特定減"

                        ' This name-based fallback is the only branch that builds a key from
                        ' parts: a base key chosen first, then any matching 注 suffixes appended.
                        ' Every piece ends in a space.
                        Case Else
                                ' Names without "療養病床" get the plain 地包 and 地包管 keys; names
                                ' containing it get the 療 forms. These are separate Ifs, not
                                ' ElseIf, so when several fee strings appear in one name the last
                                ' match overwrites the earlier ones.
                                If InStr(MName, "療養病床") = 0 Then
                                    ' Worked example: a name containing "地域包括ケア病棟入院料２" and "注１０"
                                    ' but not "療養病床" sets TmpKey to "地包２ " here. The suffix checks
                                    ' then turn it into "地包２ 包注10適 ".
                                    If InStr(MName, "地域包括ケア病棟入院料１") >= 1 Then
                                        TmpKey = "地包１ "
                                    End If
                                    If InStr(MName, "地域包括ケア病棟入院料２") >= 1 Then
                                        TmpKey = "地包２ "
                                    End If
                                    If InStr(MName, "地域包括ケア病棟入院料３") >= 1 Then
                                        TmpKey = "地包３ "
                                    End If
                                    If InStr(MName, "地域包括ケア病棟入院料４") >= 1 Then
                                        TmpKey = "地包４ "
                                    End If
                                    If InStr(MName, "地域包括ケア入院医療管理料１") >= 1 Then
                                        TmpKey = "地包管１ "
                                    End If
                                    If InStr(MName, "地域包括ケア入院医療管理料２") >= 1 Then
                                        TmpKey = "地包管２ "
                                    End If
                                    If InStr(MName, "地域包括ケア入院医療管理料３") >= 1 Then
                                        TmpKey = "地包管３ "
                                    End If
                                    If InStr(MName, "地域包括ケア入院医療管理料４") >= 1 Then
                                        TmpKey = "地包管４ "
                                    End If
                                Else
                                    ' Same eight tests as the branch above, with 療 in each key. A
                                    ' name matching none of them leaves TmpKey empty before the
                                    ' suffix checks.
                                    If InStr(MName, "地域包括ケア病棟入院料１") >= 1 Then
                                        TmpKey = "地包療１ "
                                    End If
                                    If InStr(MName, "地域包括ケア病棟入院料２") >= 1 Then
                                        TmpKey = "地包療２ "
                                    End If
                                    If InStr(MName, "地域包括ケア病棟入院料３") >= 1 Then
                                        TmpKey = "地包療３ "
                                    End If
                                    If InStr(MName, "地域包括ケア病棟入院料４") >= 1 Then
                                        TmpKey = "地包療４ "
                                    End If
                                    If InStr(MName, "地域包括ケア入院医療管理料１") >= 1 Then
                                        TmpKey = "地包管療１ "
                                    End If
                                    If InStr(MName, "地域包括ケア入院医療管理料２") >= 1 Then
                                        TmpKey = "地包管療２ "
                                    End If
                                    If InStr(MName, "地域包括ケア入院医療管理料３") >= 1 Then
                                        TmpKey = "地包管療３ "
                                    End If
                                    If InStr(MName, "地域包括ケア入院医療管理料４") >= 1 Then
                                        TmpKey = "地包管療４ "
                                    End If
                                End If
                                ' Each 注 test that hits appends its own suffix, in the order 注９,
                                ' 注１０, 注１１, 注１２, so a name with both 注９ and 注１２ gets both. TmpKey
                                ' was empty on entry, so a name with only "注９" and no fee string
                                ' ends as "包注９適 ".
                                If InStr(MName, "注９") >= 1 Then
                                    TmpKey = TmpKey + "包注９適 "
                                End If
                                If InStr(MName, "注１０") >= 1 Then
                                    TmpKey = TmpKey + "包注10適 "
                                End If
                                If InStr(MName, "注１１") >= 1 Then
                                    TmpKey = TmpKey + "包注11適 "
                                End If
                                If InStr(MName, "注１２") >= 1 Then
                                    TmpKey = TmpKey + "包注12適 "
                                End If
                    End Select
                End If


            Case "A309" '特疾
                ' (1), (2) and (3) are fixed by exact code text. Any other A309 code is classified
                ' by name.
                Select Case MCode
                    Case "A309(1)"
                        TmpKey = "特疾１"
                    Case "A309(2)"
                        TmpKey = "特疾２"
                    Case "A309(3)"
                        TmpKey = "重受連"
                    Case Else
                        If InStr(MName, "特殊疾患病棟入院料１（医療区分２）（重度意識障害）") >= 1 Then
                            ' The 意 test strings end in "障害）" and the 脳 test strings end in
                            ' "等除く）". Neither is contained in the other, so each name can hit only
                            ' its own group, and within a group the "１"/"２" digits pick the key.
                            TmpKey = "２特疾１意"
                        ElseIf InStr(MName, "特殊疾患病棟入院料１（医療区分１）（重度意識障害）") >= 1 Then
                            TmpKey = "１特疾１意"
                        ElseIf InStr(MName, "特殊疾患病棟入院料２（医療区分２）（重度意識障害）") >= 1 Then
                            TmpKey = "２特疾２意"
                        ElseIf InStr(MName, "特殊疾患病棟入院料２（医療区分１）（重度意識障害）") >= 1 Then
                            TmpKey = "１特疾２意"

                        ElseIf InStr(MName, "特殊疾患病棟入院料１（医療区分２）（重度意識障害等除く）") >= 1 Then
                            TmpKey = "２特疾１脳"
                        ElseIf InStr(MName, "特殊疾患病棟入院料１（医療区分１）（重度意識障害等除く）") >= 1 Then
                            TmpKey = "１特疾１脳"
                        ElseIf InStr(MName, "特殊疾患病棟入院料２（医療区分２）（重度意識障害等除く）") >= 1 Then
                            TmpKey = "２特疾２脳"
                        ElseIf InStr(MName, "特殊疾患病棟入院料２（医療区分１）（重度意識障害等除く）") >= 1 Then
                            TmpKey = "１特疾２脳"
                        End If
                End Select


            Case "A310" '緩和
                If InStr(MName, "緩和ケア病棟入院料１") >= 1 Then
                    ' The digit after the fee name picks "緩和１" or "緩和２"; the two add-ons are
                    ' tested after that.
                    TmpKey = "緩和１"
                ElseIf InStr(MName, "緩和ケア病棟入院料２") >= 1 Then
                    TmpKey = "緩和２"
                ElseIf InStr(MName, "緩和ケア病棟緊急入院初期加算") >= 1 Then
                    TmpKey = "緩和緊入"
                ElseIf InStr(MName, "緩和ケア疼痛評価加算") >= 1 Then
                    TmpKey = "緩和疼"
                End If

            Case "A311"
                If InStr(MCode, "A311(") >= 1 Then
                    If InStr(MName, "精神科救急急性期医療入院料（３０日以内）") >= 1 Then
                        ' The day-range names and the numbered names both map onto "精救１" and
                        ' "精救２", and the 61 to 90 day range gives "精救３". Records using either
                        ' naming therefore share rows.
                        TmpKey = "精救１"
                    ElseIf InStr(MName, "精神科救急急性期医療入院料（３１日以上６０日以内）") >= 1 Then
                        TmpKey = "精救２"
                    ElseIf InStr(MName, "精神科救急急性期医療入院料（６１日以上９０日以内）") >= 1 Then
                        TmpKey = "精救３"
                    ElseIf InStr(MName, "精神科救急入院料１") >= 1 Then
                        TmpKey = "精救１"
                    ElseIf InStr(MName, "精神科救急入院料２") >= 1 Then
                        TmpKey = "精救２"
                    ElseIf InStr(MName, "院内標準診療計画加算") >= 1 Then
                        ' "精院計" and "非精" are produced under A311(, A311-2 and A311-3, and "非精"
                        ' also under A312 and A318, so each add-on gets one row whatever its
                        ' prefix.
                        TmpKey = "精院計"
                    ElseIf InStr(MName, "非定型抗精神病薬加算") >= 1 Then
                        TmpKey = "非精"
                    ElseIf InStr(MName, "看護職員夜間配置加算") >= 1 Then
                        TmpKey = "精看職夜配"

                    ElseIf InStr(MName, "精神科救急医療体制加算１") >= 1 Then
                        ' The three 精神科救急医療体制加算 levels are tested last. A name reaching this point
                        ' that matches none of them leaves TmpKey empty.
                        TmpKey = "精救体１"
                    ElseIf InStr(MName, "精神科救急医療体制加算２") >= 1 Then
                        TmpKey = "精救体２"
                    ElseIf InStr(MName, "精神科救急医療体制加算３") >= 1 Then
                        TmpKey = "精救体３"
                    End If
                ElseIf InStr(MCode, "A311-2") >= 1 Then
                    If InStr(MName, "精神科急性期治療病棟入院料１") >= 1 Then
                        ' A311-2 has only the two level tests and two shared add-ons. The night
                        ' staffing add-on is recognised only under A311( and A311-3.
                        TmpKey = "精急１"
                    ElseIf InStr(MName, "精神科急性期治療病棟入院料２") >= 1 Then
                        TmpKey = "精急２"
                    ElseIf InStr(MName, "院内標準診療計画加算") >= 1 Then
                        TmpKey = "精院計"
                    ElseIf InStr(MName, "非定型抗精神病薬加算") >= 1 Then
                        TmpKey = "非精"
                    End If
                ElseIf InStr(MCode, "A311-3") >= 1 Then '精神科救急・合併症入院料 
                    If InStr(MName, "精神科救急・合併症入院料") >= 1 Then
                        TmpKey = "精合"
                    ElseIf InStr(MName, "院内標準診療計画加算") >= 1 Then
                        TmpKey = "精院計"
                    ElseIf InStr(MName, "非定型抗精神病薬加算") >= 1 Then
                        TmpKey = "非精"
                    ElseIf InStr(MName, "看護職員夜間配置加算") >= 1 Then
                        TmpKey = "精看職夜配"
                    End If
                ElseIf InStr(MCode, "A311-4") >= 1 Then
                    If InStr(MName, "児童・思春期精神科入院医療管理料") >= 1 Then
                        ' A311-4 has a single fee; any other A311-4 name gives no key.
                        TmpKey = "児春"
                    End If
                End If

            Case "A312"
                If Trim(MName) = "精神療養病棟入院料" Then
                    ' The base fee must equal the trimmed name exactly. Any longer name containing
                    ' "精神療養病棟入院料" is tested against the add-ons instead.
                    TmpKey = "精療"
                ElseIf InStr(MName, "退院調整加算") >= 1 Then
                    TmpKey = "精療退支"
                ElseIf InStr(MName, "重症者加算１") >= 1 Then
                    TmpKey = "重症１"
                ElseIf InStr(MName, "重症者加算２") >= 1 Then
                    TmpKey = "重症２"
                ElseIf InStr(MName, "非定型抗精神病薬加算") >= 1 Then
                    TmpKey = "非精"
                ElseIf InStr(MName, "精神保健福祉士配置加算") >= 1 Then
                    TmpKey = "精福"
                End If

            Case "A314"
                If InStr(MName, "認知症治療病棟入院料１") >= 1 Then
                    ' The 退院調整加算 add-on gives "認退支" here but "精療退支" under A312, so the same add-on
                    ' name yields a different key under each prefix.
                    TmpKey = "認知１"
                ElseIf InStr(MName, "認知症治療病棟入院料２") >= 1 Then
                    TmpKey = "認知２"
                ElseIf InStr(MName, "退院調整加算") >= 1 Then
                    TmpKey = "認退支"
                ElseIf InStr(MName, "認知症夜間対応加算") >= 1 Then
                    TmpKey = "認夜"
                End If

            Case "A317"
                If InStr(MName, "特定一般病棟入院料１") >= 1 Then
                    ' A317 covers the fee levels, the 地域包括ケア levels ("包１" to "包４") and nine
                    ' lettered 療養病棟 names. The lettered keys are the same strings the integer
                    ' table gives for 190162210 and its neighbours.
                    TmpKey = "特般１"
                ElseIf InStr(MName, "特定一般病棟入院料２") >= 1 Then
                    TmpKey = "特般２"
                ElseIf InStr(MName, "特定一般病棟入院料（地域包括ケア１）") >= 1 Then
                    TmpKey = "包１"
                ElseIf InStr(MName, "特定一般病棟入院料（地域包括ケア２）") >= 1 Then
                    TmpKey = "包２"
                ElseIf InStr(MName, "特定一般病棟入院料（地域包括ケア３）") >= 1 Then
                    TmpKey = "包３"
                ElseIf InStr(MName, "特定一般病棟入院料（地域包括ケア４）") >= 1 Then
                    TmpKey = "包４"

                ElseIf InStr(MName, "特定一般病棟・療養病棟入院料１（Ａ）") >= 1 Then
                    TmpKey = "療１例Ａ"
                ElseIf InStr(MName, "特定一般病棟・療養病棟入院料１（Ｂ）") >= 1 Then
                    TmpKey = "療１例Ｂ"
                ElseIf InStr(MName, "特定一般病棟・療養病棟入院料１（Ｃ）") >= 1 Then
                    TmpKey = "療１例Ｃ"
                ElseIf InStr(MName, "特定一般病棟・療養病棟入院料１（Ｄ）") >= 1 Then
                    TmpKey = "療１例Ｄ"
                ElseIf InStr(MName, "特定一般病棟・療養病棟入院料１（Ｅ）") >= 1 Then
                    TmpKey = "療１例Ｅ"
                ElseIf InStr(MName, "特定一般病棟・療養病棟入院料１（Ｆ）") >= 1 Then
                    TmpKey = "療１例Ｆ"
                ElseIf InStr(MName, "特定一般病棟・療養病棟入院料１（Ｇ）") >= 1 Then
                    TmpKey = "療１例Ｇ"
                ElseIf InStr(MName, "特定一般病棟・療養病棟入院料１（Ｈ）") >= 1 Then
                    TmpKey = "療１例Ｈ"
                ElseIf InStr(MName, "特定一般病棟・療養病棟入院料１（Ｉ）") >= 1 Then
                    TmpKey = "療１例Ｉ"

                ElseIf InStr(MName, "救急・在宅等支援病床初期加算") >= 1 Then
                    TmpKey = "病初"
                ElseIf InStr(MName, "一般病棟看護必要度評価加算") >= 1 Then
                    TmpKey = "一看評"
                ElseIf InStr(MName, "重症児（者）受入連携加算") >= 1 Then
                    TmpKey = "重受連"
                End If

            Case "A318" '地域移行機能強化病棟入院料
                If Trim(MName) = "地域移行機能強化病棟入院料" Then
                    ' As in A312, the base fee needs an exact trimmed name. Longer names fall to
                    ' the add-ons, where "非精", "重症１" and "重症２" are the same keys A312 produces.
                    TmpKey = "地移"
                ElseIf InStr(MName, "非定型抗精神病薬加算") >= 1 Then
                    TmpKey = "非精"
                ElseIf InStr(MName, "重症者加算１") >= 1 Then
                    TmpKey = "重症１"
                ElseIf InStr(MName, "重症者加算２") >= 1 Then
                    TmpKey = "重症２"
                End If

            Case "A319"
                If InStr(MName, "特定機能病院リハビリテーション病棟入院料") >= 1 Then
                    ' A319 has a single test; a name that fails it gives no key.
                    TmpKey = "特リハ"
                End If
            Case "A400"
                If InStr(MName, "短期滞在手術等基本料１") >= 1 Then
                    ' Levels 1 and 2 are found by the full fee name, while level 3 is recognised
                    ' by the short form "短手３" in the name.
                    TmpKey = "短手１"
                ElseIf InStr(MName, "短期滞在手術等基本料２") >= 1 Then
                    TmpKey = "短手２"
                ElseIf InStr(MName, "短手３") >= 1 Then
                    TmpKey = "短手３"
                End If
        End Select

        ' An empty key means no table entry and no name test matched, so nothing is added.
        If TmpKey <> "" Then
            ' Scans every existing row, comparing its second cell (SubItems(1)) to the new key
            ' with VB's = operator. The first match returns at once, so each key is added at most
            ' once. Keys that differ only by a trailing space, such as "地包１" and "地包１ ", count as
            ' different.
            For i As Integer = 0 To lsvNSKijyun.Items.Count - 1
                If lsvNSKijyun.Items.Item(i).SubItems(1).Text = TmpKey Then Return
            Next
            Dim wItem As ListViewItem
            ' The constructor's text becomes the row's first cell, SubItems(0).
            wItem = New ListViewItem(TmpKey)
            lsvNSKijyun.Items.Add(wItem)
            ' This subitem becomes SubItems(1), the cell the duplicate check reads, so the key
            ' sits in both the first and second cells of the row. Adding it after the row is in
            ' the list still updates that row, because wItem refers to the same item.
            wItem.SubItems.Add(TmpKey)

        End If
    End Sub

End Class
