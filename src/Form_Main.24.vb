Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class Form_Main
	Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "
#End Region

    '診療区分の２、３、４、５、６行内容
    Private Sub NyuinKijyun26(ByVal RezeCode As Integer, ByVal MstRec As Integer)

        ' NsName carries the label picked by the Select Case to the list update below. It stays
        ' empty for any code that no Case names, and that empty value is what the later If uses to
        ' tell a match from a miss.
        Dim NsName As String
        ' i is only used as the row index during the duplicate scan. ListViewItem1 is only created
        ' when the label is not yet in the list, so a call that finds a duplicate or no label
        ' builds no item at all.
        Dim i As Integer, ListViewItem1 As System.Windows.Forms.ListViewItem

        ' A String declared with Dim starts as Nothing, and VB's = and <> treat Nothing and "" as
        ' equal. The test below would hold either way, but this line makes the empty starting
        ' state explicit.
        NsName = ""

        ' Only the first matching Case runs, so a code written under two labels would always take
        ' the upper one. Each code has to stay in one Case only.
        Select Case RezeCode
            ' RezeCode is an Integer. The largest code here, 193512810, is well below the Integer
            ' limit of 2,147,483,647, so nine-digit codes of this form fit.
            Case 190117710, 190117810, 190131310
                ' Labels must stay exactly as written, including full-width digits and letters.
                ' The duplicate check compares text, so "一般７" and "一般7" would become two rows.
                ' Some labels mix widths, such as "医１の15", and must keep that mix.
                NsName = "一般７"
            ' Each Case here gathers two or three codes under one label. Adding a code for an
            ' existing label means appending it to that label's Case list. A separate Case with
            ' the same text would also end on the same row, because rows are matched by label
            ' text.
            Case 190077410, 190111810, 190131410
                NsName = "一般１０"
            Case 190077510, 190111910, 190165810
                NsName = "一般１３"
            Case 190077610, 190112010, 190165910
                NsName = "一般１５"
            ' 一般特別 takes only two codes, and its label is plain text with no full-width digit,
            ' unlike the others in this group.
            Case 190079010, 190113410
                NsName = "一般特別"

            ' The letters in these labels are full-width (Ａ to Ｅ), not ASCII. A label typed with
            ' an ASCII A would not match an existing row and would add a new one.
            Case 190121310, 190123710
                NsName = "療１Ａ"
            Case 190121410, 190123810
                NsName = "療１Ｂ"
            Case 190121510, 190123910
                NsName = "療１Ｃ"
            Case 190121610, 190124010
                NsName = "療１Ｄ"
            Case 190121710, 190124110
                NsName = "療１Ｅ"

            ' 療１Ｆ to 療１Ｉ follow the same two-codes-per-label layout as Ａ to Ｅ above. They sit in
            ' their own Cases, and order between Cases does not matter while no code repeats.
            Case 190131610, 190131710
                NsName = "療１Ｆ"
            Case 190131810, 190131910
                NsName = "療１Ｇ"
            Case 190132010, 190132110
                NsName = "療１Ｈ"
            Case 190132210, 190132310
                NsName = "療１Ｉ"

            ' Each of the nine 療２ labels, Ａ to Ｉ, takes four codes. For example, RezeCode
            ' 190166310 stops at 療２Ｂ, and so does 190132610.
            Case 190132410, 190132510, 190166110, 190166210
                NsName = "療２Ａ"
            Case 190132610, 190132710, 190166310, 190166410
                NsName = "療２Ｂ"
            Case 190132810, 190132910, 190166510, 190166610
                NsName = "療２Ｃ"
            Case 190133010, 190133110, 190166710, 190166810
                NsName = "療２Ｄ"
            Case 190133210, 190133310, 190166910, 190167010
                NsName = "療２Ｅ"
            Case 190133410, 190133510, 190167110, 190167210
                NsName = "療２Ｆ"
            Case 190133610, 190133710, 190167310, 190167410
                NsName = "療２Ｇ"
            Case 190133810, 190133910, 190167510, 190167610
                NsName = "療２Ｈ"
            Case 190134010, 190134110, 190167710, 190167810
                NsName = "療２Ｉ"

            ' 療特 is matched by exact text, so it stays apart from the 療１ and 療２ rows and from
            ' 療特-like labels elsewhere.
            Case 190121810, 190124210
                NsName = "療特"

            ' In the 結 series most labels take two codes. 結特 further down takes only one.
            Case 190117910, 190134310
                NsName = "結７"
            Case 190081710, 190134410
                NsName = "結１０"
            Case 190081810, 190168110
                NsName = "結１３"
            Case 190081910, 190168210
                NsName = "結１５"
            Case 190082010, 190168310
                NsName = "結１８"
            Case 190082110, 190168410
                NsName = "結２０"
            ' A single-value Case works the same as a list. Only this exact integer reaches 結特.
            Case 190083110
                NsName = "結特"

            ' The 精 labels are all different texts from the 精救, 精急 and 精医管 labels further down, so
            ' each of those gets its own row.
            Case 190083610, 190134610
                NsName = "精１０"
            Case 190134510, 190168510    '追加
                NsName = "精１３"
            Case 190083810, 190168610
                NsName = "精１５"
            Case 190083910, 190168710
                NsName = "精１８"
            Case 190084010, 190168810
                NsName = "精２０"
            Case 190085010
                NsName = "精特"

            ' The 特－ labels use a full-width dash. The 特結 and 特精 labels that follow take one code
            ' each, so only that one code adds their row.
            Case 190118610, 190118710
                NsName = "特－７"
            Case 190085910, 190114710
                NsName = "特－１０"
            Case 190118810
                NsName = "特結７"
            Case 190086410
                NsName = "特結１０"
            Case 190086510
                NsName = "特結１３"
            Case 190118910
                NsName = "特結１５"
            Case 190119010
                NsName = "特精７"
            Case 190086910
                NsName = "特精１０"
            Case 190134710
                NsName = "特精１３"
            Case 190119110
                NsName = "特精１５"
            ' 専 labels take two codes each. The 障 labels that follow also take two codes each, one
            ' pair per level.
            Case 190119310, 190119410
                NsName = "専７"
            Case 190090210, 190115710
                NsName = "専１０"
            Case 190090310, 190115810
                NsName = "専１３"
            Case 190126310, 190169210
                NsName = "障７"
            Case 190093710, 190169310
                NsName = "障１０"
            Case 190093810, 190169410
                NsName = "障１３"
            Case 190093910, 190169510
                NsName = "障１５"
            ' 診１ to 診６ each take three codes, in six Cases of three. Any one of the three adds the
            ' row, and the other two are dropped later by the label check.
            Case 190169610, 190169710, 190169810
                NsName = "診１"
            Case 190169910, 190170010, 190170110
                NsName = "診２"
            Case 190170210, 190170310, 190170410
                NsName = "診３"
            Case 190097010, 190119510, 190119610
                NsName = "診４"
            Case 190097210, 190119710, 190119810
                NsName = "診５"
            Case 190135110, 190135210, 190135310
                NsName = "診６"
            ' 診療Ａ to 診療Ｅ and 診療特 take two codes each. Exact-text matching keeps them apart from
            ' the 診１ to 診６ rows.
            Case 190122010, 190124310
                NsName = "診療Ａ"
            Case 190122110, 190124410
                NsName = "診療Ｂ"
            Case 190122210, 190124510
                NsName = "診療Ｃ"
            Case 190122310, 190124610
                NsName = "診療Ｄ"
            Case 190122410, 190124710
                NsName = "診療Ｅ"
            Case 190122510, 190124810
                NsName = "診療特"
            ' The 療１例Ａ to 療１例Ｉ labels come again near the end with other codes. Either set leads
            ' to the same row.
            Case 190162210
                NsName = "療１例Ａ"
            Case 190162410
                NsName = "療１例Ｂ"
            Case 190162610
                NsName = "療１例Ｃ"
            Case 190162810
                NsName = "療１例Ｄ"
            Case 190163010
                NsName = "療１例Ｅ"
            Case 190163210
                NsName = "療１例Ｆ"
            Case 190163410
                NsName = "療１例Ｇ"
            Case 190163610
                NsName = "療１例Ｈ"
            Case 190163810
                NsName = "療１例Ｉ"
            ' Select Case compares whole integer values and looks at no digit pattern. Codes
            ' ending in 70, like 190098870, are handled the same as those ending in 10.
            Case 190171810
                NsName = "総入体１"
            Case 190098870
                NsName = "総入体２"
            ' 臨修 takes two codes, in one Case. The single-code labels 超急 and 妊搬 follow.
            Case 190117170, 190119910
                NsName = "臨修"
            Case 190126810
                NsName = "超急"
            Case 190126910
                NsName = "妊搬"
            Case 190172170
                NsName = "録管１"
            Case 190100370
                NsName = "録管２"
            ' The eight 医１の labels and the eight 医２の labels that follow each take exactly one
            ' code. Their half-width number endings must stay as written for the text match below.
            Case 190172210
                NsName = "医１の15"
            Case 190172310
                NsName = "医１の20"
            Case 190172410
                NsName = "医１の25"
            Case 190172510
                NsName = "医１の30"
            Case 190172610
                NsName = "医１の40"
            Case 190172710
                NsName = "医１の50"
            Case 190172810
                NsName = "医１の75"
            Case 190172910
                NsName = "医１の100"
            Case 190135710
                NsName = "医２の15"
            Case 190135810
                NsName = "医２の20"
            Case 190127110
                NsName = "医２の25"
            Case 190145510
                NsName = "医２の30"
            Case 190145610
                NsName = "医２の40"
            Case 190127210
                NsName = "医２の50"
            Case 190127310
                NsName = "医２の75"
            Case 190127410
                NsName = "医２の100"
            ' In the 急 and 夜 labels the digits are half-width. 急25上 and 急25 are different texts,
            ' so each gets its own row.
            Case 190145710
                NsName = "急25上"
            Case 190145810
                NsName = "急25"
            Case 190135910
                NsName = "急50"
            Case 190136010
                NsName = "急75"
            Case 190173010
                NsName = "夜25"
            Case 190145970
                NsName = "夜50"
            Case 190146070
                NsName = "夜100"
            Case 190146170
                ' 看職夜 and the single-code labels down to 補３ each add at most one row, however
                ' often their code is passed in.
                NsName = "看職夜"
            Case 190101970
                NsName = "特疾"
            Case 190102070
                NsName = "看配"
            Case 190103770
                NsName = "補１"
            Case 190103970
                NsName = "補２"
            Case 190104070
                NsName = "補３"
            Case 190105570
                NsName = "環境"
            ' 重境 takes two codes. Whichever of the pair arrives first adds the row.
            Case 190105870, 190105970
                NsName = "重境"
            ' 療環１, 療環２, 療改１ and 療改２ are four separate texts, so up to four rows can come from this
            ' group.
            Case 190120210
                NsName = "療環１"
            Case 190106070
                NsName = "療環２"
            Case 190146210
                NsName = "療改１"
            Case 190146310
                NsName = "療改２"

            ' 診環 and 診環改 differ only by the added character. The check compares whole strings, not
            ' prefixes, so both can be listed together.
            Case 190106370
                NsName = "診環"
            Case 190146410
                NsName = "診環改"

            Case 190106770
                NsName = "重皮潰"
            ' 緩和 is also set by a later Case with 190028910, 190150510 and 190150610. Both groups
            ' share one row.
            Case 190110070, 190146710
                NsName = "緩和"
            ' 小緩和 and 診緩和 contain 緩和 but are not equal to it. Because the duplicate test uses full
            ' equality, each keeps a row apart from 緩和.
            Case 190146870
                NsName = "小緩和"
            Case 190146910
                NsName = "診緩和"
            Case 190106970
                NsName = "精応"
            Case 190107170
                NsName = "精医管"
            Case 190127810
                NsName = "精移"
            Case 190127910, 190173110
                NsName = "精身"
            Case 190147010
                NsName = "精リエ"

            Case 190136310         '追加
                NsName = "強行"
            ' 重アル, 摂障 and 栄サ each take two codes in a single Case.
            Case 190136410, 190136510
                NsName = "重アル"
            Case 190136610, 190136710
                NsName = "摂障"
            Case 190120310
                NsName = "がん診"
            Case 190136810, 190147110
                NsName = "栄サ"
            ' 安全１ and 安全２, like 感防１ and 感防２ below, are separate labels with one code each.
            Case 190120510
                NsName = "安全１"
            Case 190136910
                NsName = "安全２"
            Case 190147210
                NsName = "感防１"
            Case 190147310
                NsName = "感防２"
            Case 190147470    '追加
                NsName = "感防連"
            Case 190147510
                NsName = "患サポ"
            ' 褥ハイ, ハイ妊娠 and ハイ分娩 are whole texts distinct from ハイ, ハイ１ and ハイ２ later on. A listed
            ' ハイ does not block them, and they do not block it.
            Case 190120610, 190173210
                NsName = "褥ハイ"
            Case 190128110
                NsName = "ハイ妊娠"
            Case 190120710
                NsName = "ハイ分娩"
            Case 190147610, 190147710, 190147810
                ' 退調 is reached from four Case blocks, thirteen codes in all. Whichever code
                ' arrives first adds the row, and the rest are dropped by the duplicate check.
                NsName = "退調"

            Case 190173310, 190173410, 190173510
                NsName = "退調"
            Case 190147910, 190148010, 190148110, 190148210
                NsName = "退調"
            Case 190173610, 190173710, 190173810, 190173910
                NsName = "退調"
            ' 退連計 is its own label and is not merged with 退調.
            Case 190148370
                NsName = "退連計"

            ' 新退, 新退２計, 新退２加, 新退３計 and 新退３加 are five separate texts, one code each.
            Case 190137610
                NsName = "新退"
            Case 190148410
                NsName = "新退２計"
            Case 190148510
                NsName = "新退２加"
            Case 190174010
                NsName = "新退３計"
            Case 190174110
                NsName = "新退３加"

            ' 救紹 and 救受 differ from 精救紹 and 精救受 as whole strings, so each of the four can add a
            ' row.
            Case 190137710
                NsName = "救紹"
            Case 190137810
                NsName = "救受"
            Case 190148610
                NsName = "精救紹"
            Case 190148710
                NsName = "精救受"
            Case 190148810    '追加
                NsName = "地認支"
            Case 190148910    '追加
                NsName = "地認治"
            Case 190814010    '追加
                NsName = "総評"
            ' Each label from 呼ケア through 病薬実 has one code. デ提１ and デ提２ take two each.
            Case 190137910
                NsName = "呼ケア"
            Case 190138010
                NsName = "後使１"
            Case 190149010
                NsName = "後使２"
            Case 190149110
                NsName = "病薬実"
            Case 190149210, 190149310
                NsName = "デ提１"
            Case 190149410, 190149510
                NsName = "デ提２"

            ' Each 救命 level here is spread over four Case blocks, twelve codes for 救命１. The 特集,
            ' 小入管, 新集 and other labels below are split the same way. Every block lands on the same
            ' label and so on one row.
            Case 190024510, 190074510, 190128610
                NsName = "救命１"
            ' Codes from these further Case lists reach the same label text as the first 救命１ list,
            ' so they share its row.
            Case 193000310, 193000910, 193003310
                NsName = "救命１"
            Case 193500310, 193500910, 193504610
                NsName = "救命１"
            Case 193300110, 193300710, 193304310
                NsName = "救命１"

            Case 190024310, 190024410, 190128710
                NsName = "救命２"
            Case 193000610, 193001210, 193003410
                NsName = "救命２"
            Case 193500610, 193501210, 193504710
                NsName = "救命２"
            Case 193300410, 193301010, 193304410
                NsName = "救命２"

            Case 190138110, 190138210, 190138310
                NsName = "救命３"
            Case 193003910, 193004010, 193004110
                NsName = "救命３"
            Case 193505510, 193505610, 193505710
                NsName = "救命３"
            Case 193305210, 193305310, 193305410
                NsName = "救命３"

            Case 190138710, 190138810, 190138910
                NsName = "救命４"
            Case 193004710, 193004810, 193004910
                NsName = "救命４"
            Case 193506310, 193506410, 193506510
                NsName = "救命４"
            Case 193306010, 193306110, 193306210
                NsName = "救命４"

            ' 救命３熱 is a separate text from 救命３. Once 救命３ is listed, a 救命３熱 code still adds its own
            ' row.
            Case 190138410, 190138510, 190138610
                NsName = "救命３熱"
            Case 193004210, 193004310, 193004410, 193004510, 193004610
                NsName = "救命３熱"
            Case 193505810, 193505910, 193506010, 193506110, 193506210
                NsName = "救命３熱"
            Case 193305510, 193305610, 193305710, 193305810, 193305910
                NsName = "救命３熱"

            Case 190139010, 190139110, 190139210, 190139310
                NsName = "救命４熱"
            Case 193005010, 193005110, 193005210, 193005310, 193005410
                NsName = "救命４熱"
            Case 193506610, 193506710, 193506810, 193506910, 193507010
                NsName = "救命４熱"
            Case 193306310, 193306410, 193306510, 193306610, 193306710
                NsName = "救命４熱"


            ' Each 特集 label has its codes split over two Cases of four. Either Case adds or
            ' matches the same row.
            Case 190174410, 190174510, 193010010, 193010110
                NsName = "特集１"
            Case 193310210, 193310310, 193511710, 193511810
                NsName = "特集１"

            Case 190174610, 190174710, 193010210, 193010310
                NsName = "特集２"
            Case 193310410, 193310510, 193511910, 193512010
                NsName = "特集２"

            Case 190116310, 190116410, 193001610, 193001710
                NsName = "特集３"
            Case 193301410, 193301510, 193501610, 193501710
                NsName = "特集３"

            Case 190139810, 190139910, 193005910, 193006010
                NsName = "特集４"
            Case 193307210, 193307310, 193507510, 193507610
                NsName = "特集４"

            ' 特集２熱 has ten codes in all, over four Cases. The first block holds two codes and the
            ' rest hold four.
            Case 190174810, 190174910
                NsName = "特集２熱"
            Case 193010410, 193010510, 193010610, 193010710
                NsName = "特集２熱"
            Case 193512110, 193512210, 193512310, 193512410
                NsName = "特集２熱"
            Case 193310610, 193310710, 193310810, 193310910
                NsName = "特集２熱"

            Case 190140010, 190140110
                NsName = "特集４熱"
            Case 193006110, 193006210, 193006310, 193006410
                NsName = "特集４熱"
            Case 193507710, 193507810, 193507910, 193508010
                NsName = "特集４熱"
            Case 193307410, 193307510, 193307610, 193307710
                NsName = "特集４熱"

            ' ハイ, ハイ１ and ハイ２ each list all seven of their codes in a single Case. For example,
            ' 193512610 reaches ハイ１.
            Case 190117310, 193003010, 193003110, 193301810, 193301910, 193501810, 193501910
                NsName = "ハイ"
            Case 190175010, 193010810, 193010910, 193311010, 193311110, 193512510, 193512610
                NsName = "ハイ１"
            Case 190175110, 193011010, 193011110, 193311210, 193311310, 193512710, 193512810
                NsName = "ハイ２"

            ' 脳ケア takes four codes in one Case. 小特集 splits eight codes over two Cases.
            Case 190120810, 193003210, 193302010, 193504510
                NsName = "脳ケア"
            Case 190149910, 190150010, 193009210, 193009310
                NsName = "小特集"
            Case 193309210, 193309310, 193509510, 193509610
                NsName = "小特集"
            ' 新集１ and 新集２ have ten codes each, over two Cases of five.
            Case 190024710, 193001810, 193001910, 193002010, 193302110
                NsName = "新集１"
            Case 193302210, 193302310, 193502010, 193502110, 193502210
                NsName = "新集１"
            Case 190140410, 193006710, 193006810, 193006910, 193308010
                NsName = "新集２"
            Case 193308110, 193308210, 193508310, 193508410, 193508510
                NsName = "新集２"
            ' 産集母 has a single Case of four codes. 産集新 spreads ten codes over two Cases.
            Case 190066710, 193002110, 193302410, 193502310
                NsName = "産集母"
            Case 190066810, 193002210, 193002310, 193002410, 193302510
                NsName = "産集新"
            Case 193302610, 193302710, 193502410, 193502510, 193502610
                NsName = "産集新"


            Case 190140510, 193007010, 193007110, 193007210, 193308310
                NsName = "新治回"
            Case 193308410, 193308510, 193508610, 193508710, 193508810
                NsName = "新治回"

            ' 感入管 has eight codes over two Cases. 特入管 after it has one.
            Case 190075510, 190075610, 193002810, 193002910
                NsName = "感入管"
            Case 193303110, 193303210, 193503010, 193503110
                NsName = "感入管"
            Case 190075710
                NsName = "特入管"
            ' 小入管１ to 小入管５ each have ten codes, in two Cases of five. The first code of each
            ' label's first Case differs in form from the other nine, but all ten are compared the
            ' same way.
            Case 190129310, 193007310, 193007410, 193007510, 193304910
                NsName = "小入管１"
            Case 193305010, 193305110, 193505210, 193505310, 193505410
                NsName = "小入管１"
            Case 190140710, 193007610, 193007710, 193007810, 193308610
                NsName = "小入管２"
            Case 193308710, 193308810, 193508910, 193509010, 193509110
                NsName = "小入管２"
            Case 190111110, 193007910, 193008010, 193008110, 193303310
                NsName = "小入管３"
            Case 193303410, 193303510, 193503210, 193503310, 193503410
                NsName = "小入管３"
            Case 190111210, 193008210, 193008310, 193008410, 193303610
                NsName = "小入管４"
            Case 193303710, 193303810, 193503610, 193503710, 193503810
                NsName = "小入管４"
            Case 190075810, 193008510, 193008610, 193008710, 193303910
                NsName = "小入管５"
            Case 193304010, 193304110, 193504010, 193504110, 193504210
                NsName = "小入管５"

            ' 復リ入１ to 復リ入３ and 亜入１ and 亜入２ take two codes each.
            Case 190150110, 190150210
                NsName = "復リ入１"
            Case 190141610, 190141710
                NsName = "復リ入２"
            Case 190141810, 190141910
                NsName = "復リ入３"
            Case 190117410, 190150310
                NsName = "亜入１"
            Case 190129910, 190150410
                NsName = "亜入２"
            ' The four 地包 labels take four codes each. 地包 and 地包管 are different texts, so each can
            ' add a row.
            Case 190175310, 190175410, 190176110, 190176210
                NsName = "地包１"
            Case 190175710, 190175810, 190176510, 190176610
                NsName = "地包２"
            Case 190175510, 190175610, 190176310, 190176410
                NsName = "地包管１"
            Case 190175910, 190176010, 190176710, 190176810
                NsName = "地包管２"
            ' 特疾１ and 特疾２ are not equal to 特疾 further up, so all three can be listed together.
            Case 190055210
                NsName = "特疾１"
            Case 190055310
                NsName = "特疾２"
            Case 190028910, 190150510, 190150610
                NsName = "緩和"
            ' 精救１, 精救２, 精急１, 精急２ and 精合 take two codes each. None is equal to any 精 label above.
            Case 190111410, 190121010
                NsName = "精救１"
            Case 190130010, 190130110
                NsName = "精救２"
            Case 190066910, 190121110
                NsName = "精急１"
            Case 190067010, 190121210
                NsName = "精急２"
            Case 190130210, 190130310
                NsName = "精合"
            Case 190151110
                NsName = "児春"
            Case 190055010
                NsName = "精療"
            ' 認知１ and 認知２ take three codes each, in one Case apiece.
            Case 190151610, 190739910, 190740010
                NsName = "認知１"
            Case 190151710, 190813410, 190813510
                NsName = "認知２"
            ' The six 特搬 labels are separate texts with one code each. 特搬１亜１ does not block 特搬１.
            Case 190151910
                NsName = "特搬１"
            Case 190152010
                NsName = "特搬２"
            Case 190152610
                NsName = "特搬１亜１"
            Case 190152710
                NsName = "特搬２亜２"
            Case 190182310
                NsName = "特搬１包１"
            Case 190182410
                NsName = "特搬２包２"
            ' Suppose 190162210 was passed earlier and added 療１例Ａ. A later call with 190157210
            ' reaches the same label, finds that row in the scan, and returns without adding
            ' anything.
            Case 190157210
                NsName = "療１例Ａ"
            Case 190157610
                NsName = "療１例Ｂ"
            Case 190158010
                NsName = "療１例Ｃ"
            Case 190158410
                NsName = "療１例Ｄ"
            Case 190158810
                NsName = "療１例Ｅ"
            Case 190159210
                NsName = "療１例Ｆ"
            Case 190159610
                NsName = "療１例Ｇ"
            Case 190160010
                NsName = "療１例Ｈ"
            Case 190160410
                NsName = "療１例Ｉ"

        End Select

        ' An empty label means the code matched no Case. Such codes are skipped and the list is
        ' left as it is.
        If NsName <> "" Then
            ' With an empty list the scan is skipped and the label becomes the first row.
            If lsvNSKijyun.Items.Count >= 1 Then
                ' The loop runs from row 0 to Count - 1. For example, with rows 一般７ and 療１Ａ, a
                ' call with 190123810 yields 療１Ｂ. Rows 0 and 1 do not match, so the loop ends and
                ' 療１Ｂ becomes row 2. A later call with 190121410 matches at i = 2 and returns.
                For i = 0 To lsvNSKijyun.Items.Count - 1
                    ' Every row already in lsvNSKijyun must have a second column, because
                    ' SubItems(1) is read for each one. A row holding only its main text would
                    ' make this lookup throw rather than be passed over. The match is on label
                    ' text, not on the code, so all codes that share a label give a single row.
                    If lsvNSKijyun.Items.Item(i).SubItems(1).Text = NsName Then
                        ' A label already listed ends the method at once, so later codes with the
                        ' same label never add a second row.
                        Exit Sub
                    End If
                Next i
            End If

            ' The label goes into the main text and, by the next step, into the second column. The
            ' duplicate check reads only the second column, so that write is what lets later calls
            ' find this row.
            ListViewItem1 = New System.Windows.Forms.ListViewItem(NsName)
            ' Items.Add puts the new row after the existing ones, so rows stay in the order their
            ' labels were first found.
            lsvNSKijyun.Items.Add(ListViewItem1)
            ' The subitem is added after the item is already in the list. The row still gets it,
            ' since the list holds this same ListViewItem object.
            ListViewItem1.SubItems.Add(NsName)
        End If

    End Sub

End Class
