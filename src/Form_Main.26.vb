' Two private methods of Form_Main each turn an integer code into a short label using a large
' Select Case table, then add that label to the list view lsvNSKijyun unless a row with the same
' label is already there. NyuinKijyun22 and NyuinKijyun20 run the same lookup-then-append logic on
' the same list; only their tables differ. Their digit widths, several labels and the sets of
' codes they accept are not the same. The list view is the only state the two methods share.
' Nothing here removes rows, so repeated calls build up one row per distinct label.
Imports System.Runtime.InteropServices.Marshal
Imports System.Drawing.Drawing2D
Imports CASTCommon
Imports System.Drawing.Printing

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    '２０１３.１０.０３　★入院基準チェックを訂正
    Private Sub NyuinKijyun22(ByVal RezeCode As Integer, ByVal MstRec As Integer)
        ' The empty string means "no match" and is tested after the Select; any code not listed,
        ' including zero or a negative value, leaves it empty, and the method then adds nothing.
        Dim strKey As String = ""
        ' Lvi is only assigned on the add path, after a label was found and the duplicate scan
        ' came up empty.
        Dim Lvi As ListViewItem
        ' FCnt is the row index for the duplicate scan over lsvNSKijyun.
        Dim FCnt As Integer

        ' Select Case checks the cases from top to bottom and takes the first one whose list
        ' contains RezeCode. Many cases list several codes for one label. For example, both
        ' 190117710 and 190117810 set "一般７", so either code produces the same row.
        Select Case RezeCode
            Case 190117710, 190117810
                strKey = "一般７"
            Case 190077410, 190111810
                strKey = "一般１０"
            Case 190077510, 190111910
                strKey = "一般１３"
            Case 190077610, 190112010
                strKey = "一般１５"
            Case 190079010, 190113410
                strKey = "一般特別"
            ' Some labels come from a single code. Here only 190131310 gives "一特７", and
            ' NyuinKijyun20 does not list this code, so it adds nothing there.
            Case 190131310
                strKey = "一特７"
            Case 190131410
                strKey = "一特１０"
            Case 190121310, 190123710
                strKey = "療１Ａ"
            Case 190121410, 190123810
                strKey = "療１Ｂ"
            Case 190121510, 190123910
                strKey = "療１Ｃ"
            Case 190121610, 190124010
                strKey = "療１Ｄ"
            Case 190121710, 190124110
                strKey = "療１Ｅ"
            ' The codes from 190131610 through 190134110, labelled "療１Ｆ" to "療２Ｉ", have no case in
            ' NyuinKijyun20, so they only add rows when this method is called.
            Case 190131610, 190131710
                strKey = "療１Ｆ"
            Case 190131810, 190131910
                strKey = "療１Ｇ"
            Case 190132010, 190132110
                strKey = "療１Ｈ"
            Case 190132210, 190132310
                strKey = "療１Ｉ"
            Case 190132410, 190132510
                strKey = "療２Ａ"
            Case 190132610, 190132710
                strKey = "療２Ｂ"
            Case 190132810, 190132910
                strKey = "療２Ｃ"
            Case 190133010, 190133110
                strKey = "療２Ｄ"
            Case 190133210, 190133310
                strKey = "療２Ｅ"
            Case 190133410, 190133510
                strKey = "療２Ｆ"
            Case 190133610, 190133710
                strKey = "療２Ｇ"
            Case 190133810, 190133910
                strKey = "療２Ｈ"
            Case 190134010, 190134110
                strKey = "療２Ｉ"
            Case 190121810, 190124210
                strKey = "療特"
            Case 190117910
                strKey = "結７"
            Case 190081710
                strKey = "結１０"
            Case 190081810
                strKey = "結１３"
            Case 190081910
                strKey = "結１５"
            Case 190082010
                strKey = "結１８"
            Case 190082110
                strKey = "結２０"
            Case 190083110, 190126010
                strKey = "結特"
            Case 190134310
                strKey = "結特７"
            Case 190134410
                strKey = "結特１０"
            Case 190083610
                strKey = "精１０"
            Case 190134510
                strKey = "精１３"
            Case 190083810
                strKey = "精１５"
            Case 190083910
                strKey = "精１８"
            Case 190084010
                strKey = "精２０"
            Case 190085010
                strKey = "精特"
            Case 190134610
                strKey = "精特１０"
            ' Two codes share "特－７". The label text includes the full-width dash exactly as
            ' written, so any code compared against these rows must match it character for
            ' character.
            Case 190118610, 190118710
                strKey = "特－７"
            Case 190085910, 190114710
                strKey = "特－１０"
            Case 190118810
                strKey = "特結７"
            Case 190086410
                strKey = "特結１０"
            Case 190086510
                strKey = "特結１３"
            Case 190118910
                strKey = "特結１５"
            Case 190119010
                strKey = "特精７"
            Case 190086910
                strKey = "特精１０"
            Case 190134710
                strKey = "特精１３"
            Case 190119110
                strKey = "特精１５"
            Case 190119310, 190119410
                strKey = "専７"
            Case 190090210, 190115710
                strKey = "専１０"
            Case 190090310, 190115810
                strKey = "専１３"
            Case 190126310
                strKey = "障７"
            Case 190093710
                strKey = "障１０"
            Case 190093810
                strKey = "障１３"
            Case 190093910
                strKey = "障１５"
            ' Three codes give "診１" here. NyuinKijyun20 also accepts 190097110 for the same label,
            ' and this table does not list that code.
            Case 190097010, 190119510, 190119610
                strKey = "診１"
            Case 190097210, 190119710, 190119810
                strKey = "診２"
            Case 190135110, 190135210, 190135310
                strKey = "診３"
            Case 190122010, 190124310
                strKey = "診療Ａ"
            Case 190122110, 190124410
                strKey = "診療Ｂ"
            Case 190122210, 190124510
                strKey = "診療Ｃ"
            Case 190122310, 190124610
                strKey = "診療Ｄ"
            Case 190122410, 190124710
                strKey = "診療Ｅ"
            Case 190122510, 190124810
                strKey = "診療特"
            ' The same code maps to different labels in the two methods. 190098870 gives "総入体"
            ' here but "医管" in NyuinKijyun20, so the row text depends on which method was called.
            Case 190098870
                strKey = "総入体"
            Case 190117170, 190119910
                strKey = "臨修"
            Case 190126810
                strKey = "超急"
            Case 190126910
                strKey = "妊搬"
            Case 190100370
                strKey = "録管"
            Case 190135710
                strKey = "医１５"
            Case 190135810
                strKey = "医２０"
            Case 190127110
                strKey = "医２５"
            Case 190127210
                strKey = "医５０"
            Case 190127310
                strKey = "医７５"
            Case 190127410
                strKey = "医１００"
            Case 190135910
                strKey = "急看１"
            Case 190136010
                strKey = "急看２"
            ' Labels such as "特疾" here and "特疾１" further down are distinct strings, so the
            ' duplicate scan treats them as separate rows even when both show up for one input
            ' set.
            Case 190101970
                strKey = "特疾"
            Case 190102070
                strKey = "看配"
            Case 190103770, 190103870
                strKey = "補１"
            Case 190103970
                strKey = "補２"
            Case 190104070
                strKey = "補３"
            Case 190105570
                strKey = "環境"
            Case 190105870, 190105970
                strKey = "重境"
            Case 190120210
                strKey = "療環１"
            Case 190106070
                strKey = "療環２"
            Case 190106170
                strKey = "療環３"
            Case 190106270
                strKey = "療環４"
            Case 190106370
                strKey = "診環１"
            Case 190106470
                strKey = "診環２"
            Case 190106770
                strKey = "重皮潰"
            Case 190110070
                strKey = "緩和"
            Case 190106970
                strKey = "精応"
            Case 190107170
                strKey = "精医管"
            Case 190127810
                strKey = "精移"
            Case 190127910
                strKey = "精身"
            Case 190110170
                strKey = "児思精"
            Case 190136310
                strKey = "強行"
            Case 190136410, 190136510
                strKey = "重アル"
            Case 190136610, 190136710
                strKey = "摂障"
            Case 190120310
                strKey = "がん診"
            Case 190120410
                strKey = "栄管"
            Case 190136810
                strKey = "栄サ"
            Case 190120510
                strKey = "安全１"
            Case 190136910
                strKey = "安全２"
            Case 190137070
                strKey = "感防"
            Case 190116990
                strKey = "褥管"
            Case 190120610
                strKey = "褥ハイ"
            Case 190128110
                strKey = "ハイ妊娠"
            Case 190120710
                strKey = "ハイ分娩"
            Case 190137110
                strKey = "退計１"
            Case 190137210, 190137310
                strKey = "退加１"
            Case 190128210
                strKey = "退計２"
            Case 190128310, 190128410
                strKey = "退加２"
            Case 190137410
                strKey = "急退１"
            Case 190137510
                strKey = "急退２"
            Case 190137610
                strKey = "新退"
            Case 190137710
                strKey = "救紹"
            Case 190137810
                strKey = "救受"
            ' 190814010 gives "総評" here, while NyuinKijyun20 maps the same code to "後総".
            Case 190814010
                strKey = "総評"
            Case 190137910
                strKey = "呼ケア"
            Case 190138010
                strKey = "後使"
            ' "救命１" is spread over four Case lines. They all set the same label, so their order
            ' among themselves does not matter, and a new code for this label can go on any of
            ' them.
            Case 190024510, 190074510, 190128610
                strKey = "救命１"
            Case 193000310, 193000910, 193003310
                strKey = "救命１"
            Case 193500310, 193500910, 193504610
                strKey = "救命１"
            Case 193300110, 193300710, 193304310
                strKey = "救命１"
            Case 190024310, 190024410, 190128710
                strKey = "救命２"
            Case 193000610, 193001210, 193003410
                strKey = "救命２"
            Case 193500610, 193501210, 193504710
                strKey = "救命２"
            Case 193300410, 193301010, 193304410
                strKey = "救命２"
            ' "救命３", "救命４" and their "熱" variants below exist only in this table. NyuinKijyun20
            ' folds its emergency codes into just "救命１" and "救命２".
            Case 190138110, 190138210, 190138310
                strKey = "救命３"
            Case 193003910, 193004010, 193004110
                strKey = "救命３"
            Case 193505510, 193505610, 193505710
                strKey = "救命３"
            Case 193305210, 193305310, 193305410
                strKey = "救命３"
            Case 190138710, 190138810, 190138910
                strKey = "救命４"
            Case 193004710, 193004810, 193004910
                strKey = "救命４"
            Case 193506310, 193506410, 193506510
                strKey = "救命４"
            Case 193306010, 193306110, 193306210
                strKey = "救命４"
            Case 190138410, 190138510, 190138610
                strKey = "救命３熱"
            ' Unlike most groups, these "救命３熱" lines carry five codes each, yet they still set one
            ' label. Grouping per line only affects layout, not the result.
            Case 193004210, 193004310, 193004410, 193004510, 193004610
                strKey = "救命３熱"
            Case 193505810, 193505910, 193506010, 193506110, 193506210
                strKey = "救命３熱"
            Case 193305510, 193305610, 193305710, 193305810, 193305910
                strKey = "救命３熱"
            Case 190139010, 190139110, 190139210, 190139310
                strKey = "救命４熱"
            Case 193005010, 193005110, 193005210, 193005310, 193005410
                strKey = "救命４熱"
            Case 193506610, 193506710, 193506810, 193506910, 193507010
                strKey = "救命４熱"
            Case 193306310, 193306410, 193306510, 193306610, 193306710
                strKey = "救命４熱"
            ' One label can mix codes from the 1900, 1930, 1933 and 1935 ranges. For example,
            ' 190116310 and 193301410 both give "特集１".
            Case 190116310, 190116410, 193001610, 193001710
                strKey = "特集１"
            Case 193301410, 193301510, 193501610, 193501710
                strKey = "特集１"
            Case 190139810, 190139910, 193005910, 193006010
                strKey = "特集２"
            Case 193307210, 193307310, 193507510, 193507610
                strKey = "特集２"
            Case 190140010, 190140110
                strKey = "特集２熱"
            Case 193006110, 193006210, 193006310, 193006410
                strKey = "特集２熱"
            Case 193507710, 193507810, 193507910, 193508010
                strKey = "特集２熱"
            Case 193307410, 193307510, 193307610, 193307710
                strKey = "特集２熱"
            Case 190117310, 193003010, 193003110, 193301810, 193301910, 193501810, 193501910
                strKey = "ハイ"
            Case 190120810, 193003210, 193302010, 193504510
                strKey = "脳ケア"
            Case 190024710, 193001810, 193001910, 193002010, 193302110
                strKey = "新集１"
            Case 193302210, 193302310, 193502010, 193502110, 193502210
                strKey = "新集１"
            Case 190140410, 193006710, 193006810, 193006910, 193308010
                strKey = "新集２"
            Case 193308110, 193308210, 193508310, 193508410, 193508510
                strKey = "新集２"

            ' "産集母" and "産集新" take the same codes and labels in both methods, so for these codes
            ' the two methods produce identical rows.
            Case 190066710, 193002110, 193302410, 193502310
                strKey = "産集母"
            Case 190066810, 193002210, 193002310, 193002410, 193302510
                strKey = "産集新"
            Case 193302610, 193302710, 193502410, 193502510, 193502610
                strKey = "産集新"

            Case 190140510, 193007010, 193007110, 193007210, 193308310
                strKey = "新治回"
            Case 193308410, 193308510, 193508610, 193508710, 193508810
                strKey = "新治回"

            Case 190075510, 190075610, 193002810, 193002910
                strKey = "感入管"
            Case 193303110, 193303210, 193503010, 193503110
                strKey = "感入管"
            Case 190075710
                strKey = "特入管"
            ' The "小入管" numbering here runs from １ to ５. 190111110 gives "小入管３" here but "小入管２" in
            ' NyuinKijyun20, while 190129310 gives "小入管１" in both.
            Case 190129310, 193007310, 193007410, 193007510, 193304910
                strKey = "小入管１"
            Case 193305010, 193305110, 193505210, 193505310, 193505410
                strKey = "小入管１"
            Case 190140710, 193007610, 193007710, 193007810, 193308610
                strKey = "小入管２"
            Case 193308710, 193308810, 193508910, 193509010, 193509110
                strKey = "小入管２"
            Case 190111110, 193007910, 193008010, 193008110, 193303310
                strKey = "小入管３"
            Case 193303410, 193303510, 193503210, 193503310, 193503410
                strKey = "小入管３"
            Case 190111210, 193008210, 193008310, 193008410, 193303610
                strKey = "小入管４"
            Case 193303710, 193303810, 193503610, 193503710, 193503810
                strKey = "小入管４"
            Case 190075810, 193008510, 193008610, 193008710, 193303910
                strKey = "小入管５"
            Case 193304010, 193304110, 193504010, 193504110, 193504210
                strKey = "小入管５"
            ' "復リ入１" takes four codes here. NyuinKijyun20 lists only 190129410 and 190129510 for
            ' it, so 190141610 and 190141710 produce this label only in this method.
            Case 190129410, 190129510, 190141610, 190141710
                strKey = "復リ入１"
            Case 190129610, 190129710, 190141810, 190141910
                strKey = "復リ入２"
            Case 190117410
                strKey = "亜入１"
            Case 190129910
                strKey = "亜入２"
            Case 190055210
                strKey = "特疾１"
            Case 190055310
                strKey = "特疾２"
            ' 190028910 sets "緩和", the same label that 190110070 set earlier. If both codes
            ' arrive, the duplicate scan keeps a single "緩和" row.
            Case 190028910
                strKey = "緩和"
            Case 190111410, 190121010
                strKey = "精救１"
            Case 190130010, 190130110
                strKey = "精救２"
            Case 190066910, 190121110
                strKey = "精急１"
            Case 190067010, 190121210
                strKey = "精急２"
            Case 190130210, 190130310
                strKey = "精合"
            Case 190055010
                strKey = "精療"
            ' These last two labels are the same in both tables. After the last case, a code with
            ' no match falls out of the Select with strKey still empty.
            Case 190739910, 190740010
                strKey = "認知１"
            Case 190813410, 190813510
                strKey = "認知２"
        End Select

        ' This skips both the scan and the add for codes the table did not recognise.
        If strKey <> "" Then
            ' With zero rows the loop bounds would be 0 To -1 and the body would not run anyway,
            ' so this check only avoids setting up an empty loop.
            If Me.lsvNSKijyun.Items.Count >= 1 Then
                For FCnt = 0 To (Me.lsvNSKijyun.Items.Count - 1)
                    ' The scan compares the second column (SubItems index 1), not the row text.
                    ' Rows added below put the label in both columns, so they match either way.
                    ' The scan needs every row in the list to have a second column.
                    If Me.lsvNSKijyun.Items(FCnt).SubItems.Item(1).Text = strKey Then
                        ' The jump goes to the label at the end of the sub, skipping the add. As a
                        ' result, these methods add at most one row for each label text.
                        GoTo NextNyuinKey
                    End If
                Next
            End If
            ' The constructor sets the row text, which is also SubItems(0), to the label.
            Lvi = New ListViewItem(strKey)
            ' The row is added before its second column. Lvi still refers to the same item, so the
            ' column added next shows on the row already in the list.
            Me.lsvNSKijyun.Items.Add(Lvi)
            ' This second column is what later scans read. A row added without it would have no
            ' index 1 to compare when the next call scans the list.
            Lvi.SubItems.Add(strKey)
        End If
' Control reaches this label either by falling through after an add or by the jump from the scan.
' Nothing follows it, so it works as the method's exit.
NextNyuinKey:
    End Sub

    Private Sub NyuinKijyun20(ByVal RezeCode As Integer, ByVal MstRec As Integer)
        ' As in NyuinKijyun22, an empty result means the code was not found, and nothing is added.
        Dim strKey As String = ""
        Dim Lvi As ListViewItem
        Dim FCnt As Integer

        ' This table mirrors NyuinKijyun22 but writes its numbers with half-width digits. For
        ' example, 190077410 gives "一般10" here and "一般１０" there.
        Select Case RezeCode
            Case 190117710, 190117810
                strKey = "一般７"
            ' "一般準７" exists only in this table. Codes 190125410 to 190125710 have no case in
            ' NyuinKijyun22 and add nothing there.
            Case 190125410, 190125510, 190125610, 190125710
                strKey = "一般準７"
            Case 190077410, 190111810
                strKey = "一般10"
            Case 190077510, 190111910
                strKey = "一般13"
            Case 190077610, 190112010
                strKey = "一般15"
            Case 190079010, 190113410
                strKey = "一般特別"
            ' The "療" labels here have no "１" level. 190121310 gives "療Ａ" here but "療１Ａ" in
            ' NyuinKijyun22.
            Case 190121310, 190123710
                strKey = "療Ａ"
            Case 190121410, 190123810
                strKey = "療Ｂ"
            Case 190121510, 190123910
                strKey = "療Ｃ"
            Case 190121610, 190124010
                strKey = "療Ｄ"
            Case 190121710, 190124110
                strKey = "療Ｅ"
            Case 190121810, 190124210
                strKey = "療特"
            Case 190117910
                strKey = "結７"
            Case 190125810, 190125910
                strKey = "結準７"
            Case 190081710
                strKey = "結10"
            Case 190081810
                strKey = "結13"
            Case 190081910
                strKey = "結15"
            Case 190082010
                strKey = "結18"
            Case 190082110
                strKey = "結20"
            Case 190083110, 190126010
                strKey = "結特"
            Case 190083610
                strKey = "精10"
            Case 190083810
                strKey = "精15"
            Case 190083910
                strKey = "精18"
            Case 190084010
                strKey = "精20"
            Case 190085010
                strKey = "精特"
            Case 190118610, 190118710
                strKey = "特－７"
            Case 190085910, 190114710
                strKey = "特－10"
            Case 190118810
                strKey = "特結７"
            Case 190086410
                strKey = "特結10"
            Case 190086510
                strKey = "特結13"
            Case 190118910
                strKey = "特結15"
            Case 190119010
                strKey = "特精７"
            Case 190086910
                strKey = "特精10"
            Case 190119110
                strKey = "特精15"
            Case 190119310, 190119410
                strKey = "専７"
            ' "専準７" takes four codes and has no counterpart in NyuinKijyun22.
            Case 190126110, 190126210, 190130610, 190130710
                strKey = "専準７"
            Case 190090210, 190115710
                strKey = "専10"
            Case 190090310, 190115810
                strKey = "専13"
            Case 190126310
                strKey = "障７"
            Case 190093710
                strKey = "障10"
            Case 190093810
                strKey = "障13"
            Case 190093910
                strKey = "障15"
            ' This group adds 190097110 to the codes that NyuinKijyun22 maps to "診１". The same
            ' pattern holds for 190097310 and "診２" just below.
            Case 190097010, 190097110, 190119510, 190119610
                strKey = "診１"
            Case 190097210, 190097310, 190119710, 190119810
                strKey = "診２"
            Case 190122010, 190124310
                strKey = "診療Ａ"
            Case 190122110, 190124410
                strKey = "診療Ｂ"
            Case 190122210, 190124510
                strKey = "診療Ｃ"
            Case 190122310, 190124610
                strKey = "診療Ｄ"
            Case 190122410, 190124710
                strKey = "診療Ｅ"
            Case 190122510, 190124810
                strKey = "診療特"
            Case 190098870
                strKey = "医管"
            Case 190117170, 190119910
                strKey = "臨修"
            Case 190126810
                strKey = "超急"
            Case 190126910
                strKey = "妊搬"
            Case 190100370
                strKey = "録管"
            ' Only the levels 25 to 100 appear here. The "医１５" and "医２０" codes from NyuinKijyun22
            ' are not listed, so they add nothing in this method.
            Case 190127110
                strKey = "医25"
            Case 190127210
                strKey = "医50"
            Case 190127310
                strKey = "医75"
            Case 190127410
                strKey = "医100"
            Case 190101970
                strKey = "特疾"
            Case 190109770
                strKey = "新入医"
            Case 190102070
                strKey = "看配"
            Case 190103770, 190103870
                strKey = "補１"
            Case 190103970
                strKey = "補２"
            Case 190104070
                strKey = "補３"
            Case 190105570
                strKey = "環境"
            Case 190105870, 190105970
                strKey = "重境"
            Case 190120210
                strKey = "療環１"
            Case 190106070
                strKey = "療環２"
            Case 190106170
                strKey = "療環３"
            Case 190106270
                strKey = "療環４"
            Case 190106370
                strKey = "診環１"
            Case 190106470
                strKey = "診環２"
            Case 190106770
                strKey = "重皮潰"
            Case 190110070
                strKey = "緩和"
            Case 190106970
                strKey = "精応"
            Case 190107170
                strKey = "精医管"
            Case 190127810
                strKey = "精移"
            ' "精身" takes two codes here, while NyuinKijyun22 accepts only 190127910 for it.
            Case 190127910, 190128010
                strKey = "精身"
            Case 190110170
                strKey = "児思精"
            Case 190120310
                strKey = "がん診"
            Case 190120410
                strKey = "栄管"
            ' 190120510 gives "安全" here but "安全１" in NyuinKijyun22, and 190136910 is not listed
            ' here at all.
            Case 190120510
                strKey = "安全"
            Case 190116990
                strKey = "褥管"
            Case 190120610
                strKey = "褥ハイ"
            Case 190128110
                strKey = "ハイ妊娠"
            Case 190120710
                strKey = "ハイ分娩"
            ' 190128210 gives "退計" here and "退計２" in NyuinKijyun22. Likewise 190128310 and
            ' 190128410 give "退加" here and "退加２" there.
            Case 190128210
                strKey = "退計"
            Case 190128310, 190128410
                strKey = "退加"
                '２０１２.０４.０４　後期高齢者総合評価加算
            Case 190814010
                strKey = "後総"
                '２０１２.０４.０４　後期高齢者退院時加算
            Case 190814110
                strKey = "後退"
            ' From here down to "有夜看２", none of these codes has a case in NyuinKijyun22. For
            ' example, 190100070 gives "救医" here and produces no row there.
            Case 190099870
                strKey = "地入診"
            Case 190100070
                strKey = "救医"
            Case 190100170
                strKey = "乳救医"
            Case 190100270, 190127010
                strKey = "在緊"
            ' Three codes each collapse into the one-character labels "乳" and "幼" below. The scan
            ' still keeps at most one row for each.
            Case 190100470, 190100570, 190100670
                strKey = "乳"
            Case 190100770, 190100870, 190100970
                strKey = "幼"
            Case 190101770
                strKey = "難入"
            Case 190101870
                strKey = "二感入"
            Case 190076570, 190127510
                strKey = "超重症"
            Case 190076670, 190127610
                strKey = "準超重症"
            Case 190105670, 190105770
                strKey = "感染特"
            Case 190127710
                strKey = "二類特"
            Case 190109970
                strKey = "小環特"
            Case 190106570
                strKey = "無菌"
            Case 190106670
                strKey = "放室"
            Case 190106870
                strKey = "精措"
            Case 190107070
                strKey = "精隔"
                '２０１０.０４.０６　後期高齢者緊急区分Ⅰ加算
            Case 190813910
                strKey = "後外緊"
                '２０１０.０４.０６　緩和ケア褥瘡対策
            Case 190121970, 190122670
                strKey = "褥評"
                '２０１０.０４.０６　認知症治療病棟入院初期加算
            Case 190118570, 190119210
                strKey = "重認"
                '２０１０.０４.０６　有床診療所緊急時入院対応
            Case 190126470
                strKey = "有緊"
                '２０１３.１０.０３　有床診療所入院医療管理１
            Case 190117070
                strKey = "有医"
                '２０１０.０４.０６　有床診療所看護配置加算１
            Case 190126570
                strKey = "有看１"
                '２０１２.０４.０４　有床診療所看護配置加算２
            Case 190109670
                strKey = "有看２"
            Case 190126670
                strKey = "有夜看１"
            Case 190126770
                strKey = "有夜看２"
            ' "救命１" collects codes over seven Case lines. NyuinKijyun22 spreads many of these
            ' across its numbered and "熱" labels, and some, such as 193000110, appear only here.
            Case 190024510, 190074510, 190110210, 190110310, 190110610
                strKey = "救命１"
            Case 190110710, 190128610, 190128910, 190129110, 193000110
                strKey = "救命１"
            Case 193000210, 193000310, 193000710, 193000810, 193000910
                strKey = "救命１"
            Case 193003310, 193003510, 193003710, 193300110, 193300210
                strKey = "救命１"
            Case 193300310, 193300710, 193300810, 193300910, 193304310
                strKey = "救命１"
            Case 193304510, 193304710, 193500110, 193500210, 193500310
                strKey = "救命１"
            Case 193500710, 193500810, 193500910, 193504610, 193504810, 193505010
                strKey = "救命１"
            ' "救命２" takes the matching second half of the emergency codes. For example, 190024310
            ' gives "救命２" in both methods, but 190110410 is listed only here.
            Case 190024310, 190024410, 190110410, 190110510, 190110810
                strKey = "救命２"
            Case 190110910, 190128710, 190129010, 190129210, 193000410
                strKey = "救命２"
            Case 193000510, 193000610, 193001010, 193001110, 193001210
                strKey = "救命２"
            Case 193003410, 193003610, 193003810, 193300410, 193300510
                strKey = "救命２"
            Case 193300610, 193301010, 193301110, 193301210, 193304410
                strKey = "救命２"
            Case 193304610, 193304810, 193500410, 193500510, 193500610
                strKey = "救命２"
            Case 193501010, 193501110, 193501210, 193504710, 193504910, 193505110
                strKey = "救命２"
            ' This table uses a single "特集" label for the codes that NyuinKijyun22 splits by
            ' number. For example, 190116310 gives "特集" here and "特集１" there.
            Case 190024610, 190074610, 190116310, 190116410, 193001410
                strKey = "特集"
            Case 193001510, 193001610, 193001710, 193301410, 193301510
                strKey = "特集"
            Case 193301610, 193301710, 193501410, 193501510, 193501610, 193501710
                strKey = "特集"
            Case 190117310, 193003010, 193003110, 193301810, 193301910, 193501810, 193501910
                strKey = "ハイ"
            Case 190120810, 193003210, 193302010, 193504510
                strKey = "脳ケア"
            ' "新集" has no number here, while NyuinKijyun22 gives the same codes "新集１".
            Case 190024710, 193001810, 193001910, 193002010, 193302110
                strKey = "新集"
            Case 193302210, 193302310, 193502010, 193502110, 193502210
                strKey = "新集"
            Case 190066710, 193002110, 193302410, 193502310
                strKey = "産集母"
            Case 190066810, 193002210, 193002310, 193002410, 193302510
                strKey = "産集新"
            Case 193302610, 193302710, 193502410, 193502510, 193502610
                strKey = "産集新"
            ' "熱集" appears only in this table. Its codes, such as 190024810, fall through without
            ' a label in NyuinKijyun22.
            Case 190024810, 193002510, 193002610, 193002710, 193302810
                strKey = "熱集"
            Case 193302910, 193303010, 193502710, 193502810, 193502910
                strKey = "熱集"
            Case 190075510, 190075610, 193002810, 193002910
                strKey = "感入管"
            Case 193303110, 193303210, 193503010, 193503110
                strKey = "感入管"
            Case 190075710
                strKey = "特入管"
            ' Each "小入管" label fits on one long Case line here. Note the numbering shift against
            ' NyuinKijyun22: 190075810 gives "小入管４" here and "小入管５" there.
            Case 190129310, 193304910, 193305010, 193305110, 193505210, 193505310, 193505410
                strKey = "小入管１"
            Case 190111110, 193303310, 193303410, 193303510, 193503210, 193503310, 193503410
                strKey = "小入管２"
            Case 190111210, 193303610, 193303710, 193303810, 193503610, 193503710, 193503810
                strKey = "小入管３"
            Case 190075810, 193303910, 193304010, 193304110, 193504010, 193504110, 193504210
                strKey = "小入管４"
            ' The unnumbered "復リ入" label exists only here and sits apart from the numbered "復リ入１"
            ' and "復リ入２" cases that follow.
            Case 190075910, 190124910
                strKey = "復リ入"
            Case 190129410, 190129510
                strKey = "復リ入１"
            Case 190129610, 190129710
                strKey = "復リ入２"
            Case 190117410
                strKey = "亜入１"
            Case 190129910
                strKey = "亜入２"
            Case 190055210
                strKey = "特疾１"
            Case 190055310
                strKey = "特疾２"
            Case 190028910
                strKey = "緩和"
                '精神科救急入院料／小児
            Case 190111410, 190121010
                strKey = "精救１"
                '精神科救急入院料／小児
            Case 190130010, 190130110
                strKey = "精救２"
                '精神科急性期治療病棟入院料
            Case 190066910, 190121110
                strKey = "精急１"
                '精神科急性期治療病棟入院料
            Case 190067010, 190121210
                strKey = "精急２"
            ' "精合" and the entries below are the same in both methods.
            Case 190130210, 190130310
                strKey = "精合"
            Case 190055010
                strKey = "精療"
            Case 190739910, 190740010
                strKey = "認知１"
            Case 190813410, 190813510
                strKey = "認知２"
        End Select

        ' From here on, the method follows the same append-if-absent steps as NyuinKijyun22 on the
        ' same list. Rows from either method are therefore checked against each other by label
        ' text.
        If strKey <> "" Then
            ' An empty list skips the scan and goes straight to the add.
            If Me.lsvNSKijyun.Items.Count >= 1 Then
                For FCnt = 0 To (Me.lsvNSKijyun.Items.Count - 1)
                    ' The match uses the exact label text as compared by the string equality
                    ' operator. Labels that differ between the two tables do not match each other
                    ' under this comparison.
                    If Me.lsvNSKijyun.Items(FCnt).SubItems.Item(1).Text = strKey Then
                        ' A label already in the list ends the method without changes.
                        GoTo NextNyuinKey
                    End If
                Next
            End If
            ' The new row's text and its second column both hold the label, the same layout that
            ' NyuinKijyun22 uses.
            Lvi = New ListViewItem(strKey)
            Me.lsvNSKijyun.Items.Add(Lvi)
            ' The second column is added after Items.Add, just as in NyuinKijyun22. Later scans by
            ' either method depend on this column.
            Lvi.SubItems.Add(strKey)
        End If
' Both the duplicate jump and the normal add path end here.
NextNyuinKey:
    End Sub
    '２０１３.１０.０３　★入院基準チェックを訂正

End Class
