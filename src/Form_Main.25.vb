Option Strict Off
Option Explicit On
Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Maps one billing code to its short label and appends that label to lsvNSKijyun only if no
    ''' row with the same label exists yet. A code not listed below adds nothing. Called once per
    ''' code, it leaves the list holding each distinct label once, in order of first appearance.
    ''' </summary>
    Private Sub NyuinKijyun24(ByVal RezeCode As Integer, ByVal MstRec As Integer)

        ' Starts empty and receives at most one label from the Select Case below. Its final value
        ' is used twice: as the text of any new row, and as the value compared with column 1 of
        ' the rows already in the list.
        Dim ArrayKey As String

        ' An empty label means "no label for this code"; the check below depends on it to skip
        ' unknown codes.
        ArrayKey = ""

        ' Select Case takes the first Case that matches, so a code listed in two groups only ever
        ' gets the earlier label. Codes are nine digits; the largest here, 193509610, is well
        ' below the Integer limit of 2,147,483,647.
        Select Case RezeCode
            ' Worked example: RezeCode 190117810 matches the second value here, so ArrayKey
            ' becomes "一般７" and a row is added. A later call with 190117710 gets the same label,
            ' finds that row in the scan below, and adds nothing.
            Case 190117710, 190117810
                ArrayKey = "一般７"

            Case 190077410, 190111810
                ArrayKey = "一般１０"

            Case 190077510, 190111910
                ArrayKey = "一般１３"

            Case 190077610, 190112010
                ArrayKey = "一般１５"

            Case 190079010, 190113410
                ArrayKey = "一般特別"

            ' 一特７ and 一特１０ are different label texts. A record that holds both codes therefore
            ' gets two rows, one for each.
            Case 190131310
                ArrayKey = "一特７"

            Case 190131410
                ArrayKey = "一特１０"

            ' The codes for Ａ to Ｅ come from two runs, 190121310 to 190121710 and 190123710 to
            ' 190124110. The n-th code of each run maps to the same letter. 療特 below takes the
            ' next code of each run.
            Case 190121310, 190123710
                ArrayKey = "療１Ａ"

            Case 190121410, 190123810
                ArrayKey = "療１Ｂ"

            Case 190121510, 190123910
                ArrayKey = "療１Ｃ"

            Case 190121610, 190124010
                ArrayKey = "療１Ｄ"

            Case 190121710, 190124110
                ArrayKey = "療１Ｅ"
            ' Unlike Ａ to Ｅ, each of the labels Ｆ to Ｉ takes two consecutive codes. For example,
            ' 190131610 and 190131710 both give 療１Ｆ.
            Case 190131610, 190131710
                ArrayKey = "療１Ｆ"
            Case 190131810, 190131910
                ArrayKey = "療１Ｇ"
            Case 190132010, 190132110
                ArrayKey = "療１Ｈ"
            Case 190132210, 190132310
                ArrayKey = "療１Ｉ"

            ' 療２Ａ to 療２Ｉ use nine consecutive code pairs, from 190132410 up to 190134110, with two
            ' codes per letter.
            Case 190132410, 190132510
                ArrayKey = "療２Ａ"
            Case 190132610, 190132710
                ArrayKey = "療２Ｂ"
            Case 190132810, 190132910
                ArrayKey = "療２Ｃ"
            Case 190133010, 190133110
                ArrayKey = "療２Ｄ"
            Case 190133210, 190133310
                ArrayKey = "療２Ｅ"
            Case 190133410, 190133510
                ArrayKey = "療２Ｆ"
            Case 190133610, 190133710
                ArrayKey = "療２Ｇ"
            Case 190133810, 190133910
                ArrayKey = "療２Ｈ"
            Case 190134010, 190134110
                ArrayKey = "療２Ｉ"

            ' 療特 is its own text, separate from 一般特別 and 結特. Each of the three gets its own row
            ' when its codes appear.
            Case 190121810, 190124210
                ArrayKey = "療特"

            ' The 結 series maps one code per label, except 結特, which takes two. 結特７ and 結特１０ below
            ' are further separate labels.
            Case 190117910
                ArrayKey = "結７"
            Case 190081710
                ArrayKey = "結１０"
            Case 190081810
                ArrayKey = "結１３"
            Case 190081910
                ArrayKey = "結１５"
            Case 190082010
                ArrayKey = "結１８"
            Case 190082110
                ArrayKey = "結２０"
            Case 190083110, 190126010
                ArrayKey = "結特"

            Case 190134310
                ArrayKey = "結特７"
            Case 190134410
                ArrayKey = "結特１０"

            Case 190083610
                ArrayKey = "精１０"
            Case 190134510
                ArrayKey = "精１３"
            Case 190083810
                ArrayKey = "精１５"
            Case 190083910
                ArrayKey = "精１８"
            Case 190084010
                ArrayKey = "精２０"
            Case 190085010
                ArrayKey = "精特"
            Case 190134610
                ArrayKey = "精特１０"

            ' The 特－ labels contain a full-width dash. The row check compares text exactly, so a
            ' label typed with any other dash character would not match rows that already carry
            ' this one.
            Case 190118610, 190118710
                ArrayKey = "特－７"
            Case 190085910, 190114710
                ArrayKey = "特－１０"

            Case 190118810
                ArrayKey = "特結７"
            Case 190086410
                ArrayKey = "特結１０"
            Case 190086510
                ArrayKey = "特結１３"
            Case 190118910
                ArrayKey = "特結１５"

            Case 190119010
                ArrayKey = "特精７"
            Case 190086910
                ArrayKey = "特精１０"
            Case 190134710
                ArrayKey = "特精１３"
            Case 190119110
                ArrayKey = "特精１５"

            Case 190119310, 190119410
                ArrayKey = "専７"
            Case 190090210, 190115710
                ArrayKey = "専１０"
            Case 190090310, 190115810
                ArrayKey = "専１３"

            Case 190126310
                ArrayKey = "障７"
            Case 190093710
                ArrayKey = "障１０"
            Case 190093810
                ArrayKey = "障１３"
            Case 190093910
                ArrayKey = "障１５"

            ' Each label in this group takes three codes. For example, calls with 190097010,
            ' 190119510 and 190119610, in any order, produce a single 診１ row.
            Case 190097010, 190119510, 190119610
                ArrayKey = "診１"
            Case 190097210, 190119710, 190119810
                ArrayKey = "診２"
            Case 190135110, 190135210, 190135310
                ArrayKey = "診３"

            ' These labels pair codes from the runs 190122010 to 190122510 and 190124310 to
            ' 190124810, in the same way as the 療１ Ａ to Ｅ group above.
            Case 190122010, 190124310
                ArrayKey = "診療Ａ"
            Case 190122110, 190124410
                ArrayKey = "診療Ｂ"
            Case 190122210, 190124510
                ArrayKey = "診療Ｃ"
            Case 190122310, 190124610
                ArrayKey = "診療Ｄ"
            Case 190122410, 190124710
                ArrayKey = "診療Ｅ"
            Case 190122510, 190124810
                ArrayKey = "診療特"

            ' Some codes end in 70 rather than 10. The Case compares the whole nine-digit value,
            ' so the last digits get no special handling.
            Case 190098870
                ArrayKey = "総入体"

            Case 190117170, 190119910
                ArrayKey = "臨修"
            Case 190126810
                ArrayKey = "超急"
            Case 190126910
                ArrayKey = "妊搬"

            Case 190100370
                ArrayKey = "録管"
            Case 190135710
                ' 医15 through 医100 are eight separate labels with one code each. Each of these
                ' codes that arrives adds its own row.
                ArrayKey = "医15"
            Case 190135810
                ArrayKey = "医20"
            Case 190127110
                ArrayKey = "医25"
            Case 190145510
                ArrayKey = "医30"
            Case 190145610
                ArrayKey = "医40"
            Case 190127210
                ArrayKey = "医50"
            Case 190127310
                ArrayKey = "医75"
            Case 190127410
                ArrayKey = "医100"
            ' 急25上 and 急25 differ only by a trailing character, but the text comparison treats
            ' them as different labels and keeps them in separate rows.
            Case 190145710
                ArrayKey = "急25上"
            Case 190145810
                ArrayKey = "急25"
            Case 190135910
                ArrayKey = "急50"
            Case 190136010
                ArrayKey = "急75"
            Case 190145970
                ArrayKey = "夜50"
            Case 190146070
                ArrayKey = "夜100"
            Case 190146170
                ArrayKey = "看職夜"

            Case 190101970
                ArrayKey = "特疾"
            Case 190102070
                ArrayKey = "看配"

            ' 補１ takes two codes, while 補２ and 補３ take one each.
            Case 190103770, 190103870
                ArrayKey = "補１"
            Case 190103970
                ArrayKey = "補２"
            Case 190104070
                ArrayKey = "補３"

            ' In this block, 重境 takes two codes and every other label takes one.
            Case 190105570
                ArrayKey = "環境"
            Case 190105870, 190105970
                ArrayKey = "重境"
            Case 190120210
                ArrayKey = "療環１"
            Case 190106070
                ArrayKey = "療環２"
            Case 190106170
                ArrayKey = "療環３"
            Case 190106270
                ArrayKey = "療環４"
            Case 190146210
                ArrayKey = "療改１"
            Case 190146310
                ArrayKey = "療改２"
            Case 190106370
                ArrayKey = "診環"
            Case 190106470
                ArrayKey = "診環２"
            Case 190146410
                ArrayKey = "診環改"
            Case 190106770
                ArrayKey = "重皮潰"

            ' The same label is also set for other codes further down, and both groups collapse
            ' into one row.
            Case 190110070, 190146710
                ArrayKey = "緩和"
            Case 190146870
                ArrayKey = "小緩和"
            Case 190146910
                ArrayKey = "診緩和"

            Case 190106970
                ArrayKey = "精応"
            Case 190107170
                ArrayKey = "精医管"
            Case 190127810
                ArrayKey = "精移"
            Case 190127910
                ArrayKey = "精身"

            ' 重アル and 摂障 take two codes each, and so does 栄サ further down. Every other label in
            ' this block takes a single code.
            Case 190136310
                ArrayKey = "強行"
            Case 190136410, 190136510
                ArrayKey = "重アル"
            Case 190136610, 190136710
                ArrayKey = "摂障"
            Case 190120310
                ArrayKey = "がん診"
            Case 190136810, 190147110
                ArrayKey = "栄サ"
            Case 190120510
                ArrayKey = "安全１"
            Case 190136910
                ArrayKey = "安全２"
            Case 190147210
                ArrayKey = "感防１"
            Case 190147310
                ArrayKey = "感防２"
            Case 190147470
                ArrayKey = "感防連"
            Case 190147510
                ArrayKey = "患サポ"
            Case 190120610
                ArrayKey = "褥ハイ"

            ' ハイ妊娠 and ハイ分娩 contain the text ハイ, as do 褥ハイ above and the ハイ label below. The check
            ' tests for equal text, not containment, so each of them keeps its own row.
            Case 190128110
                ArrayKey = "ハイ妊娠"
            Case 190120710
                ArrayKey = "ハイ分娩"
            ' This label is repeated on the next Case line for more codes, and all seven codes
            ' produce at most one row.
            Case 190147610, 190147710, 190147810
                ArrayKey = "退調"
            ' Same label as the line above, so it shares that row.
            Case 190147910, 190148010, 190148110, 190148210
                ArrayKey = "退調"
            ' 退連計 differs from 退調, so it gets a row of its own even when codes from both groups
            ' arrive.
            Case 190148370
                ArrayKey = "退連計"

            Case 190137610
                ArrayKey = "新退"
            Case 190148410
                ArrayKey = "新退計"
            Case 190148510
                ArrayKey = "新退加"

            ' 救紹, 救受, 精救紹 and 精救受 are four distinct labels. The 精 prefix alone is enough to keep
            ' them apart in the text comparison.
            Case 190137710
                ArrayKey = "救紹"
            Case 190137810
                ArrayKey = "救受"
            Case 190148610
                ArrayKey = "精救紹"
            Case 190148710
                ArrayKey = "精救受"
            Case 190148810
                ArrayKey = "地認支"
            Case 190148910
                ArrayKey = "地認治"

            Case 190814010
                ArrayKey = "総評"
            Case 190137910
                ArrayKey = "呼ケア"
            Case 190138010
                ArrayKey = "後使１"
            Case 190149010
                ArrayKey = "後使２"
            Case 190149110
                ArrayKey = "病薬実"
            Case 190149210, 190149310
                ArrayKey = "デ提１"
            Case 190149410, 190149510
                ArrayKey = "デ提２"

            ' The codes under this label are spread over several Case lines. All of them feed one
            ' row, because rows are keyed by label, not by code.
            Case 190024510, 190074510, 190128610
                ArrayKey = "救命１"
            Case 193000310, 193000910, 193003310
                ArrayKey = "救命１"
            Case 193500310, 193500910, 193504610
                ArrayKey = "救命１"
            Case 193300110, 193300710, 193304310
                ArrayKey = "救命１"

            ' 救命２ collects twelve codes over four Case lines. Their prefixes are 190, 1930, 1935
            ' and 1933.
            Case 190024310, 190024410, 190128710
                ArrayKey = "救命２"
            Case 193000610, 193001210, 193003410
                ArrayKey = "救命２"
            Case 193500610, 193501210, 193504710
                ArrayKey = "救命２"
            Case 193300410, 193301010, 193304410
                ArrayKey = "救命２"

            Case 190138110, 190138210, 190138310
                ArrayKey = "救命３"
            Case 193003910, 193004010, 193004110
                ArrayKey = "救命３"
            Case 193505510, 193505610, 193505710
                ArrayKey = "救命３"
            Case 193305210, 193305310, 193305410
                ArrayKey = "救命３"

            Case 190138710, 190138810, 190138910
                ArrayKey = "救命４"
            Case 193004710, 193004810, 193004910
                ArrayKey = "救命４"
            Case 193506310, 193506410, 193506510
                ArrayKey = "救命４"
            Case 193306010, 193306110, 193306210
                ArrayKey = "救命４"

            ' 救命３熱 is compared as whole text. It never merges with the 救命３ row, even though one
            ' label begins with the other.
            Case 190138410, 190138510, 190138610
                ArrayKey = "救命３熱"
            Case 193004210, 193004310, 193004410, 193004510, 193004610
                ArrayKey = "救命３熱"
            Case 193505810, 193505910, 193506010, 193506110, 193506210
                ArrayKey = "救命３熱"
            Case 193305510, 193305610, 193305710, 193305810, 193305910
                ArrayKey = "救命３熱"

            ' 救命４熱 has four codes on its first Case line and five on each of the other three,
            ' nineteen codes in all.
            Case 190139010, 190139110, 190139210, 190139310
                ArrayKey = "救命４熱"
            Case 193005010, 193005110, 193005210, 193005310, 193005410
                ArrayKey = "救命４熱"
            Case 193506610, 193506710, 193506810, 193506910, 193507010
                ArrayKey = "救命４熱"
            Case 193306310, 193306410, 193306510, 193306610, 193306710
                ArrayKey = "救命４熱"

            ' 特集１ and 特集２ take eight codes each, four per line. Every one of them lands in the
            ' single row for its label.
            Case 190116310, 190116410, 193001610, 193001710
                ArrayKey = "特集１"
            Case 193301410, 193301510, 193501610, 193501710
                ArrayKey = "特集１"

            Case 190139810, 190139910, 193005910, 193006010
                ArrayKey = "特集２"
            Case 193307210, 193307310, 193507510, 193507610
                ArrayKey = "特集２"

            ' 特集２熱 has two codes on its first line and four on each of the other three, fourteen
            ' codes in all. It stays separate from the 特集２ row.
            Case 190140010, 190140110
                ArrayKey = "特集２熱"
            Case 193006110, 193006210, 193006310, 193006410
                ArrayKey = "特集２熱"
            Case 193507710, 193507810, 193507910, 193508010
                ArrayKey = "特集２熱"
            Case 193307410, 193307510, 193307610, 193307710
                ArrayKey = "特集２熱"

            ' All seven codes on this one Case line yield a single ハイ row, however many of them
            ' arrive.
            Case 190117310, 193003010, 193003110, 193301810, 193301910, 193501810, 193501910
                ArrayKey = "ハイ"

            Case 190120810, 193003210, 193302010, 193504510
                ArrayKey = "脳ケア"

            Case 190149910, 190150010, 193009210, 193009310
                ArrayKey = "小特集"
            Case 193309210, 193309310, 193509510, 193509610
                ArrayKey = "小特集"

            ' 新集１ and 新集２ each take ten codes over two lines. The labels differ only in their last
            ' character, and that is enough to keep them in separate rows.
            Case 190024710, 193001810, 193001910, 193002010, 193302110
                ArrayKey = "新集１"
            Case 193302210, 193302310, 193502010, 193502110, 193502210
                ArrayKey = "新集１"

            Case 190140410, 193006710, 193006810, 193006910, 193308010
                ArrayKey = "新集２"
            Case 193308110, 193308210, 193508310, 193508410, 193508510
                ArrayKey = "新集２"

            ' 産集母 has one Case line and 産集新 has two. The labels differ in their last character, so
            ' they never share a row.
            Case 190066710, 193002110, 193302410, 193502310
                ArrayKey = "産集母"
            Case 190066810, 193002210, 193002310, 193002410, 193302510
                ArrayKey = "産集新"
            Case 193302610, 193302710, 193502410, 193502510, 193502610
                ArrayKey = "産集新"

            Case 190140510, 193007010, 193007110, 193007210, 193308310
                ArrayKey = "新治回"
            Case 193308410, 193308510, 193508610, 193508710, 193508810
                ArrayKey = "新治回"

            Case 190075510, 190075610, 193002810, 193002910
                ArrayKey = "感入管"
            Case 193303110, 193303210, 193503010, 193503110
                ArrayKey = "感入管"
            ' 特入管 takes only one code, unlike 感入管 above, which takes eight.
            Case 190075710
                ArrayKey = "特入管"

            ' Each 小入管 label from １ to ５ takes ten codes over two Case lines, five per line.
            Case 190129310, 193007310, 193007410, 193007510, 193304910
                ArrayKey = "小入管１"
            Case 193305010, 193305110, 193505210, 193505310, 193505410
                ArrayKey = "小入管１"

            Case 190140710, 193007610, 193007710, 193007810, 193308610
                ArrayKey = "小入管２"
            Case 193308710, 193308810, 193508910, 193509010, 193509110
                ArrayKey = "小入管２"

            Case 190111110, 193007910, 193008010, 193008110, 193303310
                ArrayKey = "小入管３"
            Case 193303410, 193303510, 193503210, 193503310, 193503410
                ArrayKey = "小入管３"

            Case 190111210, 193008210, 193008310, 193008410, 193303610
                ArrayKey = "小入管４"
            Case 193303710, 193303810, 193503610, 193503710, 193503810
                ArrayKey = "小入管４"

            Case 190075810, 193008510, 193008610, 193008710, 193303910
                ArrayKey = "小入管５"
            Case 193304010, 193304110, 193504010, 193504110, 193504210
                ArrayKey = "小入管５"

            Case 190150110, 190150210
                ArrayKey = "復リ入１"
            Case 190141610, 190141710
                ArrayKey = "復リ入２"
            Case 190141810, 190141910
                ArrayKey = "復リ入３"
            Case 190117410, 190150310
                ArrayKey = "亜入１"
            Case 190129910, 190150410
                ArrayKey = "亜入２"

            ' 特疾１ and 特疾２ are different texts from the single-code 特疾 label earlier. None of the
            ' three shares a row with another.
            Case 190055210
                ArrayKey = "特疾１"
            Case 190055310
                ArrayKey = "特疾２"
            ' This label is the same text as the earlier palliative group, so these codes add no
            ' second row.
            Case 190028910, 190150510, 190150610
                ArrayKey = "緩和"

            ' 精救１, 精救２, 精急１ and 精急２ each take two codes. The 精救 and 精急 labels differ in their
            ' second character, so they never merge.
            Case 190111410, 190121010
                ArrayKey = "精救１"
            Case 190130010, 190130110
                ArrayKey = "精救２"
            Case 190066910, 190121110
                ArrayKey = "精急１"
            Case 190067010, 190121210
                ArrayKey = "精急２"
            Case 190130210, 190130310
                ArrayKey = "精合"
            Case 190151110
                ArrayKey = "児春"
            Case 190055010
                ArrayKey = "精療"
            ' Three codes feed 認知１: one from around 190151610, and 190739910 and 190740010. 認知２ is
            ' built the same way from its own three codes.
            Case 190151610, 190739910, 190740010
                ArrayKey = "認知１"
            Case 190151710, 190813410, 190813510
                ArrayKey = "認知２"
            Case 190151910
                ArrayKey = "特搬１"
            Case 190152010
                ArrayKey = "特搬２"
            ' 特搬１亜１ and 特搬２亜２ are texts of their own, distinct from 特搬１, 特搬２, 亜入１ and 亜入２. Their
            ' codes therefore add separate rows rather than joining any of those.
            Case 190152610
                ArrayKey = "特搬１亜１"
            Case 190152710
                ArrayKey = "特搬２亜２"
        End Select

        ' Worked example: the rows 一般７ and 療１Ａ are present, and RezeCode is 190123710. ArrayKey
        ' becomes 療１Ａ, the scan matches at i = 1 and jumps to NextWrite, and the list keeps two
        ' rows. RezeCode 190131310 instead gives 一特７; no row matches, so a third row is added.
        Dim i As Integer
        ' Holds the item just returned by Items.Add, so that its second column can be appended
        ' right away. The reference is not used after this call.
        Dim lvw As System.Windows.Forms.ListViewItem

        ' Nothing is added for an unmapped code, so the list only ever holds labels from the table
        ' above.
        If ArrayKey <> "" Then
            ' The check compares whole label text, so groups meant to share one row must use
            ' identical text, including full-width versus half-width digits (compare "一般１０" with
            ' "医15").
            If lsvNSKijyun.Items.Count >= 1 Then
                ' Linear scan over every row on each call. With an empty list the loop would not
                ' run even without the Count guard.
                For i = 0 To lsvNSKijyun.Items.Count - 1
                    '同一なら加算しない
                    If lsvNSKijyun.Items(i).SubItems(1).Text = ArrayKey Then GoTo NextWrite
                Next
            End If

            ' Items.Add with a string sets the item text, which becomes SubItems(0).
            lvw = lsvNSKijyun.Items.Add(ArrayKey)
            ' This second column is the one the duplicate check reads. It must be added right
            ' after the item, or the next call fails on SubItems(1).
            lvw.SubItems.Add(ArrayKey)
        End If
' Reached both after a new row is added and when a matching label already exists.
NextWrite:

    End Sub


End Class
