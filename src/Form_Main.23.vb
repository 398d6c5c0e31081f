' Converts one integer code, RezeCode, into a short facility-standard label and records that label
' once in the form's lsvNSKijyun list view. NyuinKijyun28 looks the code up in a single large
' Select Case, where many separate codes, sometimes in Case groups far apart, produce the same
' label. When a label is found, the method scans the list's second column and returns early if the
' label is already there, so repeated calls for related codes leave one row per label. A code that
' matches no Case leaves the list unchanged. The list keeps rows from earlier calls, so call order
' decides only the order of rows, not which labels end up present.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System
Partial Public Class Form_Main
	Inherits System.Windows.Forms.Form

#Region "入院時訪問看護基本療養費の算定に関する施設基準（入院時訪問看護指導料の場合）"
    '''**************************************************************************/
    ''' <summary>
    ''' 診療行為から対象となる入院時訪問看護基本療養費の算定に関する施設基準、
    ''' （入院時訪問看護指導料の場合）を判断します。
    ''' </summary>
    ''' <param name="RezeCode"></param>
    ''' <param name="MstRec"></param>
    ''' <remarks>
    ''' 各都道府県に届出を行った保険医療機関において訪問看護を行う看護師等が、
    ''' 入院中の患者に対して、当該患者の退院後の指導を目的として訪問看護を行った場合に、
    ''' 当該患者の入院期間中１回に限り算定する（初回の訪問看護費として算定する）ものとする。
    ''' (大分県版1407の2参照)
    ''' 
    ''' </remarks>
    Private Sub NyuinKijyun28(ByVal RezeCode As Integer, ByVal MstRec As Integer)
        ' Holds the label chosen below and starts out empty, so a code with no matching Case skips
        ' the final If and nothing is added to the list.
        Dim StrKijyun As String
        '事前に上のところでCHKしてあるので,基準となるリストを再び取得する必要がないようにする
        StrKijyun = ""
        ' Select Case tests the clauses from top to bottom and runs only the first one whose list
        ' contains RezeCode, and a comma list matches when any of its values equals the code. For
        ' example, RezeCode = 190131310 matches the third value of the first clause, so StrKijyun
        ' becomes 一般７ and no later clause is tried. Values are compared as whole integers with no
        ' ranges, so each code has to be listed exactly.
        Select Case RezeCode
            '一般７
            Case 190117710, 190117810, 190131310
                ' Each general-ward clause lists two to four codes that share one label, so any of
                ' 190117710, 190117810 or 190131310 leads to the same single 一般７ row.
                StrKijyun = "一般７"
                '一般１０
            Case 190077410, 190111810, 190131410
                StrKijyun = "一般１０"
                '一般１３
            Case 190077510, 190111910, 190165810
                StrKijyun = "一般１３"
                '一般１５
            Case 190077610, 190112010, 190165910
                StrKijyun = "一般１５"
                '一般特別
            Case 190079010, 190113410
                StrKijyun = "一般特別"
                '一般夜特
            Case 190183310, 190183410, 190183510, 190183610
                ' All four night special-case codes give one label, so at most one 一般夜特 row
                ' appears however many of them are passed in.
                StrKijyun = "一般夜特"

                '療養病棟入院基本料１Ａ
            Case 190121310, 190123710
                StrKijyun = "療１Ａ"
                '療養病棟入院基本料１Ｂ
            Case 190121410, 190123810
                StrKijyun = "療１Ｂ"
                '療養病棟入院基本料１Ｃ
            Case 190121510, 190123910
                StrKijyun = "療１Ｃ"
                '療養病棟入院基本料１Ｄ
            Case 190121610, 190124010
                StrKijyun = "療１Ｄ"
                '療養病棟入院基本料１Ｅ
            Case 190121710, 190124110
                StrKijyun = "療１Ｅ"
                '療養病棟入院料２Ａ
            Case 190131610, 190131710
                ' These four two-code clauses produce 療１Ｆ to 療１Ｉ. Labels in the 療２ series come
                ' only from the six-code clauses that follow.
                StrKijyun = "療１Ｆ"
                '療養病棟入院料２Ｂ
            Case 190131810, 190131910
                StrKijyun = "療１Ｇ"
                '療養病棟入院料２Ｃ
            Case 190132010, 190132110
                StrKijyun = "療１Ｈ"
                '療養病棟入院料２Ｄ
            Case 190132210, 190132310
                StrKijyun = "療１Ｉ"
                '療養病棟入院基本料（その他）
            Case 190132410, 190132510, 190166110, 190166210, 190183710, 190183810
                ' Each 療２ clause takes six codes from three separate number ranges, and all six
                ' give one label. For example, 190132410 and 190183810 both add 療２Ａ.
                StrKijyun = "療２Ａ"
            Case 190132610, 190132710, 190166310, 190166410, 190183910, 190184010
                StrKijyun = "療２Ｂ"
            Case 190132810, 190132910, 190166510, 190166610, 190184110, 190184210
                StrKijyun = "療２Ｃ"
            Case 190133010, 190133110, 190166710, 190166810, 190184310, 190184410
                StrKijyun = "療２Ｄ"
            Case 190133210, 190133310, 190166910, 190167010, 190184510, 190184610
                StrKijyun = "療２Ｅ"
            Case 190133410, 190133510, 190167110, 190167210, 190184710, 190184810
                StrKijyun = "療２Ｆ"
            Case 190133610, 190133710, 190167310, 190167410, 190184910, 190185010
                StrKijyun = "療２Ｇ"
            Case 190133810, 190133910, 190167510, 190167610, 190185110, 190185210
                StrKijyun = "療２Ｈ"
            Case 190134010, 190134110, 190167710, 190167810, 190185310, 190185410
                StrKijyun = "療２Ｉ"
                '療養病棟入院基本料特別
            Case 190121810, 190124210
                StrKijyun = "療特"
                '療養病棟夜特例
                '25年4月～
            Case 190185510, 190185610, 190185710, 190185810
                ' The night special-case label 療夜特 is spread over six clauses holding eighteen
                ' codes. Every clause assigns the same text, so splitting them only groups the
                ' codes, and any of them adds at most one 療夜特 row.
                StrKijyun = "療夜特"
            Case 190185910, 190186010, 190186110, 190186210
                StrKijyun = "療夜特"
            Case 190186310, 190186410, 190186510, 190186610
                StrKijyun = "療夜特"
                '26年4月～
            Case 190186710, 190186810, 190186910
                StrKijyun = "療夜特"
            Case 190187010, 190187110
                StrKijyun = "療夜特"
            Case 190187210
                StrKijyun = "療夜特"

                '結核７
            Case 190117910, 190134310
                ' Tuberculosis clauses pair an older code with a newer one under a single label,
                ' for example 190081710 and 190134410 both giving 結１０.
                StrKijyun = "結７"
                '結核１０
            Case 190081710, 190134410
                StrKijyun = "結１０"
                '結核１３
            Case 190081810, 190168110
                StrKijyun = "結１３"
                '結核１５
            Case 190081910, 190168210
                StrKijyun = "結１５"
                '結核１８
            Case 190082010, 190168310
                StrKijyun = "結１８"
                '結核２０
            Case 190082110, 190168410
                StrKijyun = "結２０"
                '結核特
            Case 190083110
                StrKijyun = "結特"
                '結核夜特
            Case 190187710, 190187810, 190187910
                ' 結夜特 is assigned by three clauses covering six codes, and like 療夜特 it collapses
                ' to one row through the duplicate scan at the end.
                StrKijyun = "結夜特"
            Case 190188010, 190188110
                StrKijyun = "結夜特"
            Case 190188210
                StrKijyun = "結夜特"

                '精神１０
            Case 190083610, 190134610
                StrKijyun = "精１０"
                '精神１３
            Case 190134510, 190168510
                StrKijyun = "精１３"
                '精神１５
            Case 190083810, 190168610
                StrKijyun = "精１５"
                '精神１８
            Case 190083910, 190168710
                StrKijyun = "精１８"
                '精神２０
            Case 190084010, 190168810
                StrKijyun = "精２０"
                '精神特
            Case 190085010
                StrKijyun = "精特"
                '精神夜特
            Case 190188310, 190188410
                ' 精夜特 is assigned by three clauses covering five codes in total.
                StrKijyun = "精夜特"
            Case 190188510
                StrKijyun = "精夜特"
            Case 190188610, 190188710
                StrKijyun = "精夜特"

                '特殊疾患療養病棟入院料１－７対１
            Case 190118610, 190118710
                ' Special-disease labels start with 特 and then the ward type and staffing number,
                ' for example 190118810 giving 特結７ and 190119010 giving 特精７.
                StrKijyun = "特－７"
                '特殊疾患療養病棟入院料１－１０対１
            Case 190085910, 190114710
                StrKijyun = "特－１０"
                '特殊疾患病棟入院料１・結核７
            Case 190118810
                StrKijyun = "特結７"
                '特殊疾患病棟入院料１・結核１０
            Case 190086410
                StrKijyun = "特結１０"
                '特殊疾患病棟入院料１・結核１３
            Case 190086510
                StrKijyun = "特結１３"
                '特殊疾患病棟入院料１・結核特(結核病棟で代用)
            Case 190118910
                ' This code and 190119110 below both produce a １５ label (特結１５ and 特精１５) rather
                ' than a separate 特 label.
                StrKijyun = "特結１５"
                '特殊疾患病棟入院料１・精神７
            Case 190119010
                StrKijyun = "特精７"
                '特殊疾患病棟入院料１・精神１０
            Case 190086910
                StrKijyun = "特精１０"
                '特殊疾患病棟入院料１・精神１３
            Case 190134710
                StrKijyun = "特精１３"
                '特殊疾患病棟入院料１・精神特(精神病棟とは限らない→とりあえず精神病棟とする)
            Case 190119110
                StrKijyun = "特精１５"

                '専門７
            Case 190119310, 190119410
                ' Specialist-ward labels come from two codes each, with numbers ７, １０ and １３ only.
                StrKijyun = "専７"
                '専門１０
            Case 190090210, 190115710
                StrKijyun = "専１０"
                '専門１３
            Case 190090310, 190115810
                StrKijyun = "専１３"

                '障害者病棟入院基本料７
            Case 190126310, 190169210
                ' Disability-ward labels pair two codes each, from 障７ through 障１５.
                StrKijyun = "障７"
                '障害者病棟入院基本料１０
            Case 190093710, 190169310
                StrKijyun = "障１０"
                '障害者病棟入院基本料１３
            Case 190093810, 190169410
                StrKijyun = "障１３"
                '障害者病棟入院基本料１５
            Case 190093910, 190169510
                StrKijyun = "障１５"
                '２障特定入院基本料７
            Case 190189410
                ' The ２障 and １障 codes alternate. 190189410 gives ２障７ while the next code,
                ' 190189510, gives １障７, and the pattern runs up to 190190010 and 190190110 for the
                ' １５ labels.
                StrKijyun = "２障７"
                '２障特定入院基本料１０
            Case 190189610
                StrKijyun = "２障１０"
                '２障特定入院基本料１３
            Case 190189810
                StrKijyun = "２障１３"
                '２障特定入院基本料１５
            Case 190190010
                StrKijyun = "２障１５"
                '１障特定入院基本料７
            Case 190189510
                StrKijyun = "１障７"
                '１障特定入院基本料１０
            Case 190189710
                StrKijyun = "１障１０"
                '１障特定入院基本料１３
            Case 190189910
                StrKijyun = "１障１３"
                '１障特定入院基本料１５
            Case 190190110
                StrKijyun = "１障１５"
                '認知症治療病棟入院基本料１
            Case 190169610, 190169710, 190169810
                ' 診１ to 診６ come from two separate blocks, this one and the 地域包括ケア block below. For
                ' example, 190169610 and 190170810 both yield 診１, and whichever comes second is
                ' dropped by the duplicate scan.
                StrKijyun = "診１"
                '認知症治療病棟入院基本料２
            Case 190169910, 190170010, 190170110
                StrKijyun = "診２"
                '認知症治療病棟入院基本料３
            Case 190170210, 190170310, 190170410
                StrKijyun = "診３"
                '認知症治療病棟入院料(体重50以上)
            Case 190097010, 190119510, 190119610
                StrKijyun = "診４"
                '認知症治療病棟入院料(体重50未満)
            Case 190097210, 190119710, 190119810
                StrKijyun = "診５"
                '地域包括ケア入院医療管理料４[特殊疾患],[結核],[精神]
            Case 190135110, 190135210, 190135310
                ' 診６ is set here for three codes and again further down for 190154610, 190154810
                ' and 190155010.
                StrKijyun = "診６"
                '地域包括ケア入院医療管理料１
            Case 190170810, 190170910, 190171010
                StrKijyun = "診１"
                '地域包括ケア入院医療管理料２
            Case 190171110, 190171210, 190171310
                StrKijyun = "診２"
                '地域包括ケア入院医療管理料３
            Case 190171410, 190171510, 190171610
                StrKijyun = "診３"
                '地域包括ケア入院医療管理料4-2
            Case 190153410, 190153610, 190153810
                StrKijyun = "診４"
                'ｙ地域包括ケア入院医療管理料5-2
            Case 190154010, 190154210, 190154410
                StrKijyun = "診５"
                '地域包括ケア入院医療管理料6-2
            Case 190154610, 190154810, 190155010
                StrKijyun = "診６"

                '療養病棟療養環境改善加算(A、B)
            Case 190122010, 190124310
                ' Each 療養環境改善 clause takes two codes and produces a label of the form 診療 followed
                ' by a letter or 特.
                StrKijyun = "診療Ａ"
            Case 190122110, 190124410
                StrKijyun = "診療Ｂ"
                '療養病棟療養環境改善加算(識字率が全身患者の30%)
            Case 190122210, 190124510
                StrKijyun = "診療Ｃ"
                '療養病棟療養環境改善加算(リネン中業者)
            Case 190122310, 190124610
                StrKijyun = "診療Ｄ"
                '療養病棟療養環境改善加算(リネン自己)
            Case 190122410, 190124710
                StrKijyun = "診療Ｅ"
                '療養病棟療養環境改善加算特別
            Case 190122510, 190124810
                StrKijyun = "診療特"

                '療養病棟入院料1の1(日数管理し療養環境改善加算をとっていない<同一患者7:1病院で一部５日以内以外とっていない>)
            Case 190162210
                ' 療１例Ａ to 療１例Ｉ are produced here by one code each and again further down by a
                ' second set of single codes, so two distinct codes map to each of these labels.
                StrKijyun = "療１例Ａ"
                '療養病棟入院料１の2(日数管理し療養環境改善加算をとっていない<同一患者7:1病院で一部６０日以内以内しかとっていない>)
            Case 190162410
                StrKijyun = "療１例Ｂ"
                '療養病棟入院料１の3(日数管理し十分に看護器機能の充実した既存特例をとっていない<含む介護１０対１または２５対１＋一般償還1以外>)
            Case 190162610
                StrKijyun = "療１例Ｃ"
                '療養病棟入院料１の4(日数管理し十分に看護器機能の充実した既存特例はとっていないが同条件で療養環境改善加算をとっている)
            Case 190162810
                StrKijyun = "療１例Ｄ"
                '療養病棟入院料１の5　(状態像の目安に該当し５日以内に在宅に戻られた方のため)
            Case 190163010
                StrKijyun = "療１例Ｅ"
                '療養病棟入院料１の6(状態像の目安に該当し６０日以内に在宅に戻られた方のため)
            Case 190163210
                StrKijyun = "療１例Ｆ"
                '療養病棟入院料１の7　(その他において日数管理を行っていることもがわかるもの)
            Case 190163410
                StrKijyun = "療１例Ｇ"
                '療養病棟入院料１の7の２    (高度者加算を算定している場合
            '1,入所50日超の対象患者がいる場合　上記に含まよず
            '2.入所11日以内は包括3の項目を選択すること）
            Case 190163610
                StrKijyun = "療１例Ｈ"
                '療養病棟入院料１の７３
            '   勤務表２交付している場合
            '   看護必要度の基づく各データシートを６ヶ月分交付している場合
            '   看護必要度の基づくデータシート合計点の記録がある場合
            Case 190163810
                StrKijyun = "療１例Ｉ"
                'その他（１～２１号以外）
            Case 190190410
                ' The three 総入体 labels each come from exactly one code.
                StrKijyun = "総入体１"
            Case 190190510
                StrKijyun = "総入体２"
            Case 190190610
                StrKijyun = "総入体３"

                '臨床研修
            Case 190117170, 190119910
                StrKijyun = "臨修"
                '超急性期
            Case 190126810
                StrKijyun = "超急"
                '妊産婦緊急搬送
            Case 190126910
                StrKijyun = "妊搬"

                '特定集中治療（録管１)
            Case 190172170
                ' 録管１ and 録管２ each come from a single code.
                StrKijyun = "録管１"

            Case 190100370
                StrKijyun = "録管２"
                '地域医療体制確保(１の15)
            Case 190172210
                ' The 医１ and 医２ labels carry the number after の in the label itself, one code per
                ' label. For example, 190172510 gives 医１の30 and 190145510 gives 医２の30.
                StrKijyun = "医１の15"
            Case 190172310
                StrKijyun = "医１の20"
            Case 190172410
                StrKijyun = "医１の25"
            Case 190172510
                StrKijyun = "医１の30"
            Case 190172610
                StrKijyun = "医１の40"
            Case 190172710
                StrKijyun = "医１の50"
            Case 190172810
                StrKijyun = "医１の75"
            Case 190172910
                StrKijyun = "医１の100"
            Case 190135710
                StrKijyun = "医２の15"
            Case 190135810
                StrKijyun = "医２の20"
            Case 190127110
                StrKijyun = "医２の25"
            Case 190145510
                StrKijyun = "医２の30"
            Case 190145610
                StrKijyun = "医２の40"
            Case 190127210
                StrKijyun = "医２の50"
            Case 190127310
                StrKijyun = "医２の75"
            Case 190127410
                StrKijyun = "医２の100"
            Case 190145710
                ' The 急 and 夜 labels below are also one code each, so nothing merges within this
                ' run.
                StrKijyun = "急25上"
            Case 190145810
                StrKijyun = "急25"
            Case 190135910
                StrKijyun = "急50"
            Case 190136010
                StrKijyun = "急75"
            Case 190173010
                StrKijyun = "夜30"
            Case 190145970
                StrKijyun = "夜50"
            Case 190146070
                StrKijyun = "夜100"
            Case 190190770
                StrKijyun = "急夜看"
                '地域医療体制充実加算
            Case 190190810
                ' The three 看職 labels each come from one code.
                StrKijyun = "看職12夜１"
            Case 190190910
                StrKijyun = "看職12夜２"
            Case 190191010
                StrKijyun = "看職16夜"

                '特定疾患医療管理料
            Case 190101970
                ' From here on most clauses map a single code to its own label, so each of these
                ' codes adds a distinct row the first time it is seen.
                StrKijyun = "特疾"
            Case 190102070
                StrKijyun = "看配"
            Case 190103770
                StrKijyun = "補１"
            Case 190103970
                StrKijyun = "補２"
            Case 190104070
                StrKijyun = "補３"
            Case 190191170
                StrKijyun = "夜75補"
            Case 190191270
                StrKijyun = "夜看補"
            Case 190105570
                StrKijyun = "環境"
            Case 190105870, 190105970
                ' 重境 is the only two-code clause in this run besides the later 緩和, 精身 and 重アル, 摂障
                ' clauses.
                StrKijyun = "重境"
            Case 190120210
                StrKijyun = "療環１"
            Case 190106070
                StrKijyun = "療環２"
            Case 190146210
                StrKijyun = "療改１"
            Case 190146310
                StrKijyun = "療改２"
            Case 190106370
                StrKijyun = "診環"
            Case 190146410
                StrKijyun = "診環改"
            Case 190106770
                StrKijyun = "重皮潰"
            Case 190110070, 190146710
                ' 緩和 is assigned again further down for 190028910, 190150510 and 190150610, so
                ' five codes share this one row.
                StrKijyun = "緩和"
            Case 190146870
                StrKijyun = "小緩和"
            Case 190146910
                StrKijyun = "診緩和"
            Case 190106970
                StrKijyun = "精応"
            Case 190107170
                StrKijyun = "精医管"
            Case 190127810
                StrKijyun = "精移"
            Case 190127910, 190173110
                StrKijyun = "精身"
            Case 190147010
                StrKijyun = "精リエ"
            Case 190136310
                StrKijyun = "強行"
            Case 190136410, 190136510
                StrKijyun = "重アル"
            Case 190136610, 190136710
                StrKijyun = "摂障"
                'がん性疼痛看護指導料								
            Case 190191510, 190191410
                ' The two codes are listed in descending order. Order inside a comma list has no
                ' effect on matching.
                StrKijyun = "がん診"
            Case 190191610
                StrKijyun = "小児がん"
                '栄管
            Case 190170770, 190171770
                ' 栄管 and 栄サ each accept two codes. 歯連 accepts one.
                StrKijyun = "栄管"
                '栄サ													
            Case 190136810, 190147110
                StrKijyun = "栄サ"
                '歯連													
            Case 190191770
                StrKijyun = "歯連"
                '安全１												
            Case 190120510
                ' The safety and infection-prevention labels (安全, 感防, 患サポ) each come from one
                ' code.
                StrKijyun = "安全１"
                '安全２
            Case 190136910
                StrKijyun = "安全２"
                '感防１
            Case 190147210
                StrKijyun = "感防１"
                '感防２
            Case 190147310
                StrKijyun = "感防２"
                '感防連
            Case 190147470
                StrKijyun = "感防連"
                '患サポ
            Case 190147510
                StrKijyun = "患サポ"
                '褥ハイ
            Case 190120610, 190173210
                ' 褥ハイ accepts two codes, while ハイ妊娠 and ハイ分娩 accept one each.
                StrKijyun = "褥ハイ"
                'ハイ妊娠
            Case 190128110
                StrKijyun = "ハイ妊娠"
                'ハイ分娩
            Case 190120710
                StrKijyun = "ハイ分娩"

                '退連計
            Case 113023370, 190148370
                ' This clause combines a code starting with 113 and one starting with 190, and
                ' both yield 退連計.
                StrKijyun = "退連計"
                '精救紹（薬情加算）
            Case 190148610
                StrKijyun = "精救紹"
                '精救受（緊急）
            Case 190148710
                StrKijyun = "精救受"

                '総合評価加算
            Case 190814010
                ' 総評 and 呼ケア each come from one code. 薬総評加 further down is a separate label, so it
                ' gets its own row even when 総評 is already listed.
                StrKijyun = "総評"
                '呼マネケア加算
            Case 190137910
                StrKijyun = "呼ケア"

                '後発使用品加算１　２　３
            Case 190191810
                ' The three 後使 labels and the two 病薬実 labels are one code each.
                StrKijyun = "後使１"
            Case 190191910
                StrKijyun = "後使２"
            Case 190192010
                StrKijyun = "後使３"
                '病薬実績評価(１),(２）
            Case 190192110
                StrKijyun = "病薬実１"
            Case 190192210
                StrKijyun = "病薬実２"
                '医科ﾃﾞｰﾀ分析提供
            Case 190149210, 190149310
                ' Each デ提 label takes two codes.
                StrKijyun = "デ提１"
            Case 190149410, 190149510
                StrKijyun = "デ提２"
                '威令支援評価料
            Case 190192310, 190192410
                ' 退支１ and 退支２ take two codes each, while 退支３ takes one.
                StrKijyun = "退支１"
            Case 190192510, 190192610
                StrKijyun = "退支２"
            Case 190192710
                StrKijyun = "退支３"
                '地域連携診療計
            Case 190192870
                StrKijyun = "地連診計"
                '認知症ケア加算１・２・１（減）・２（減）
            Case 190193110, 190193210
                ' Each 認ケア label takes two codes. The 減 variants are distinct strings, so 認ケア１ and
                ' 認ケア１減 can both appear in the list.
                StrKijyun = "認ケア１"
            Case 190193310, 190193410
                StrKijyun = "認ケア２"
            Case 190193510, 190193610
                StrKijyun = "認ケア１減"
            Case 190193710, 190193810
                StrKijyun = "認ケア２減"
                '精挺診１・２
            Case 190193910
                ' 精疾診１ and 精疾診２ come from one code each.
                StrKijyun = "精疾診１"
            Case 190194010
                StrKijyun = "精疾診２"
                '精神科緊急医療体制加算
            Case 190194110
                ' 精急医配 comes from one code.
                StrKijyun = "精急医配"

                '総合評価加算（薬剤調整加算）
            Case 190194210
                StrKijyun = "薬総評加"

                '救命救急入院料（入院基本料に含む）
                ' 要件判断は施設特例をすり抜ける　ただし、重症度、医療・看護必要度要件はリストの中でおこなう
            Case 190024510, 190074510, 190128610,
                 193000310, 193000910, 193003310,
                 193500310, 193500910, 193504610,
                 193300110, 193300710, 193304310
                ' The Case above spreads its twelve codes, from four number ranges, over four
                ' source lines. Visual Basic continues a Case list onto the next line after a
                ' trailing comma, so all twelve values belong to that one clause.
                StrKijyun = "救命１"

            Case 190024310, 190024410, 190128710,
                 193000610, 193001210, 193003410,
                 193500610, 193501210, 193504710,
                 193300410, 193301010, 193304410
                ' Like 救命１, this clause holds twelve codes, three from each of the four ranges.
                StrKijyun = "救命２"

            Case 190138110, 190138210, 190138310,
                 193003910, 193004010, 193004110,
                 193505510, 193505610, 193505710,
                 193305210, 193305310, 193305410
                ' 救命３ and 救命４ each take twelve codes, laid out the same way as 救命１ and 救命２.
                StrKijyun = "救命３"
            Case 190138710, 190138810, 190138910,
                 193004710, 193004810, 193004910,
                 193506310, 193506410, 193506510,
                 193306010, 193306110, 193306210
                StrKijyun = "救命４"
                '熱傷1蘇生1
            Case 190138410, 190138510, 190138610,
                 193004210, 193004310, 193004410, 193004510, 193004610,
                 193505810, 193505910, 193506010, 193506110, 193506210,
                 193305510, 193305610, 193305710, 193305810, 193305910
                ' The burn variant 救命３熱 takes eighteen codes, and 救命４熱 below takes nineteen. Both
                ' are labels separate from 救命３ and 救命４.
                StrKijyun = "救命３熱"
                '熱傷1蘇生4
            Case 190139010, 190139110, 190139210, 190139310,
                 193005010, 193005110, 193005210, 193005310, 193005410,
                 193506610, 193506710, 193506810, 193506910, 193507010,
                 193306310, 193306410, 193306510, 193306610, 193306710
                StrKijyun = "救命４熱"

                '特定集中治療（旧称）かつ（新名称）
            Case 190174410, 190174510, 193010010, 193010110,
                 193310210, 193310310, 193511710, 193511810
                ' Each 特集 clause lists eight codes, two from each of four ranges.
                StrKijyun = "特集１"

            Case 190174610, 190174710, 193010210, 193010310,
                 193310410, 193310510, 193511910, 193512010
                StrKijyun = "特集２"

            Case 190116310, 190116410, 193001610, 193001710,
                 193301410, 193301510, 193501610, 193501710
                ' 特集３ and 特集４ follow the same eight-code layout as 特集１.
                StrKijyun = "特集３"

            Case 190139810, 190139910, 193005910, 193006010,
                 193307210, 193307310, 193507510, 193507610
                StrKijyun = "特集４"
                '熱傷2蘇生1
            Case 190174810, 190174910, 193010410, 193010510, 193010610, 193010710,
                 193512110, 193512210, 193512310, 193512410,
                 193310610, 193310710, 193310810, 193310910
                ' 特集２熱 and 特集４熱 each take fourteen codes and are labels separate from 特集２ and 特集４.
                StrKijyun = "特集２熱"
                '熱傷2蘇生4
            Case 190140010, 190140110, 193006110, 193006210, 193006310, 193006410,
                 193507710, 193507810, 193507910, 193508010,
                 193307410, 193307510, 193307610, 193307710
                StrKijyun = "特集４熱"

                '小児ハイ１　   
                '初発　再発　かつ　（２８年度から）新名称「脳卒中ケア加算(１7いから20号の対象患者対象となる施設)　新生児集中治療管理用保育器
            Case 190175010, 193010810, 193010910, 193311010, 193311110,
                 193512510, 193512610
                ' ハイ１ and ハイ２ each take seven codes.
                StrKijyun = "ハイ１"

            Case 190175110, 193011010, 193011110, 193311210, 193311310,
                 193512710, 193512810
                StrKijyun = "ハイ２"

            Case 190120810, 193003210, 193302010, 193504510
                ' 脳ケア takes four codes, one from each range.
                StrKijyun = "脳ケア"

                '小児療養１３　
                '外来は小児療養(旧シソーラス基準該当コードを使用）
                '入院はシソーラス基準該当コードの1300をここで判断して切り換えている
                '                   新               旧
            Case 190149910, 190150010, 193009210, 193009310,
                 193011310, 193011410, 193509510, 193509610, 193514010, 193514110,
                 193309210, 193309310, 193313110, 193313210
                ' 小特集 takes fourteen codes spread across the ranges. Any one of them adds a single
                ' 小特集 row.
                StrKijyun = "小特集"


            Case 190024710, 193001810, 193001910, 193002010, 193302110,
                 193302210, 193302310, 193502010, 193502110, 193502210
                ' 新集１ and 新集２ each take ten codes.
                StrKijyun = "新集１"

            Case 190140410, 193006710, 193006810, 193006910, 193308010,
                 193308110, 193308210, 193508310, 193508410, 193508510
                StrKijyun = "新集２"

            Case 190066710, 193002110, 193302410, 193502310
                ' 産集母 takes four codes and 産集新 takes ten, so mother and newborn codes produce
                ' separate rows.
                StrKijyun = "産集母"

            Case 190066810, 193002210, 193002310, 193002410, 193302510,
                 193302610, 193302710, 193502410, 193502510, 193502610
                StrKijyun = "産集新"
                '新治療回
            Case 190140510, 193007010, 193007110, 193007210, 193308310,
                 193308410, 193308510, 193508610, 193508710, 193508810
                ' 新治回 takes ten codes.
                StrKijyun = "新治回"

                '感染症入院管理
            Case 190194310, 190194410, 193011510, 193011610, 193011710, 193514210,
                 193313910, 193314010, 193314110, 193514310, 193514410
                ' 感入管 takes eleven codes over two source lines.
                StrKijyun = "感入管"

            Case 190075710
                ' 特入管, ２特入管 and １特入管 each come from one code and are three separate labels.
                StrKijyun = "特入管"
            Case 190194510
                StrKijyun = "２特入管"
            Case 190194610
                StrKijyun = "１特入管"
                '小児入院医療管理料1
            Case 190129310, 193007310, 193007410, 193007510, 193304910,
                 193305010, 193305110, 193505210, 193505310, 193505410
                ' Each 小入管 clause takes ten codes: one code starting with 190 followed by three
                ' from each of the 193 ranges.
                StrKijyun = "小入管１"
                '小児入院医療管理料2
            Case 190140710, 193007610, 193007710, 193007810, 193308610,
                 193308710, 193308810, 193508910, 193509010, 193509110
                StrKijyun = "小入管２"
                '小児入院医療管理料3
            Case 190111110, 193007910, 193008010, 193008110, 193303310, 193303410, 193303510,
                 193503210, 193503310, 193503410
                StrKijyun = "小入管３"
                '小児入院医療管理料4
            Case 190111210, 193008210, 193008310, 193008410, 193303610, 193303710, 193303810,
                 193503610, 193503710, 193503810
                StrKijyun = "小入管４"
                '小児入院医療管理料5
            Case 190075810, 193008510, 193008610, 193008710, 193303910, 193304010, 193304110,
                 193504010, 193504110, 193504210
                StrKijyun = "小入管５"

                '認知症療養病棟入院料１デイ無
            Case 190150110, 190150210
                ' 復リ入１ to 復リ入３ each take two codes.
                StrKijyun = "復リ入１"
                '認知症療養病棟入院料２デイ無
            Case 190141610, 190141710
                StrKijyun = "復リ入２"
                '認知症療養病棟入院料１デイ有
            Case 190141810, 190141910
                StrKijyun = "復リ入３"

                '地域包括ケア病棟入院料１,2
            Case 190175310, 190175410, 190176110, 190176210
                ' Each 地包 and 地包管 clause takes four codes, and the two families give separate
                ' labels.
                StrKijyun = "地包１"
            Case 190175710, 190175810, 190176510, 190176610
                StrKijyun = "地包２"
                '地域包括ケア入院医療管１,2
            Case 190175510, 190175610, 190176310, 190176410
                StrKijyun = "地包管１"
            Case 190175910, 190176010, 190176710, 190176810
                StrKijyun = "地包管２"

                '特定疾患療養管理料1 （２９年度より廃止)
            Case 190055210
                ' 特疾１ and 特疾２ each come from a single code, separate from the 特疾 label earlier.
                StrKijyun = "特疾１"
                '特定疾患療養管理料2（２９年度より廃止)
            Case 190055310
                StrKijyun = "特疾２"
                '2救特定疾患診療料
            Case 190195010
                ' The ２特疾 and １特疾 labels alternate across four consecutive codes. 190195010 gives
                ' ２特疾１ and 190195110 gives １特疾１.
                StrKijyun = "２特疾１"
                '2救特定疾患療養管理料
            Case 190195110
                StrKijyun = "１特疾１"
                '1救特定疾患診療料  
            Case 190195210
                StrKijyun = "２特疾２"
                '1救特定疾患療養管理料
            Case 190195310
                StrKijyun = "１特疾２"

                '難病特定疾患医療管理料(30年度に追加)
            Case 190028910, 190150510, 190150610
                ' These three codes reuse the earlier 緩和 label, so they add no row when 緩和 is
                ' already listed.
                StrKijyun = "緩和"
                '精神科救急外来医療管理加算１・２
            Case 190111410, 190121010
                ' 精救１, 精救２, 精急１ and 精急２ take two codes each and are four separate labels.
                StrKijyun = "精救１"
            Case 190130010, 190130110
                StrKijyun = "精救２"
                '精神科救急外来医療管理加算両方
            Case 190066910, 190121110
                StrKijyun = "精急１"
            Case 190067010, 190121210
                StrKijyun = "精急２"
                '精神科救急外来医療管理加算（合併）
            Case 190130210, 190130310
                ' 精合 takes two codes.
                StrKijyun = "精合"

                '児童思春期精神科入院医療管理料
            Case 190151110
                ' 児春 and 精療 each come from one code.
                StrKijyun = "児春"

                '精神科療養病棟入院料
            Case 190055010
                StrKijyun = "精療"

                '認知療病棟入院医療管理料（認知療病棟）
            Case 190151610, 190739910, 190740010
                ' 認知１ and 認知２ each take three codes.
                StrKijyun = "認知１"

                '認知療病棟入院医真看護体制加算（外来等継続支援病棟の真看護体制加算）
            Case 190151710, 190813410, 190813510
                StrKijyun = "認知２"

                '特殊疾患入院医療管特搬（１）
            Case 190151910
                StrKijyun = "特搬１"
                '特殊疾患入院医療管特搬（２）
            Case 190152010
                StrKijyun = "特搬２"
            Case 190182310
                ' 特搬１包１ and 特搬２包２ are labels separate from 特搬１ and 特搬２, so a code from each pair
                ' can leave two rows.
                StrKijyun = "特搬１包１"
            Case 190182410
                StrKijyun = "特搬２包２"

                '療養病棟療養入院料１の1
            Case 190157210
                ' This second 療１例 series uses different codes but the same label strings as the
                ' earlier series, so the duplicate scan below keeps one row per label.
                StrKijyun = "療１例Ａ"
                '療養病棟療養入院料１の2
            Case 190157610
                StrKijyun = "療１例Ｂ"
                '療養病棟療養入院料１の3
            Case 190158010
                StrKijyun = "療１例Ｃ"
                '療養病棟療養入院料１の4
            Case 190158410
                StrKijyun = "療１例Ｄ"
                '療養病棟療養入院料１の5
            Case 190158810
                StrKijyun = "療１例Ｅ"
                '療養病棟療養入院料１の6
            Case 190159210
                StrKijyun = "療１例Ｆ"
                '療養病棟療養入院料１の7
            Case 190159610
                StrKijyun = "療１例Ｇ"
                '療養病棟療養入院料１の7の2
            Case 190160010
                StrKijyun = "療１例Ｈ"
                '療養病棟療養入院料１の7の3
            Case 190160410
                StrKijyun = "療１例Ｉ"
                '地域連携移行支援加算
            Case 190195510
                ' 地移 comes from one code and is the last mapping. Any code not listed anywhere
                ' above leaves StrKijyun empty.
                StrKijyun = "地移"
        End Select

        ' Only a code that matched a Case gets past this check. Otherwise the method ends without
        ' touching lsvNSKijyun.
        If StrKijyun <> "" Then
            ' The new item is created only after the duplicate scan passes, so no item object is
            ' built for a label that is already listed.
            Dim wItem2 As ListViewItem

            ' With an empty list the scan is skipped and the label is added straight away.
            If Me.lsvNSKijyun.Items.Count >= 1 Then
                Dim i As Integer
                For i = 0 To Me.lsvNSKijyun.Items.Count - 1
                    ' The scan compares column 1, the first sub-item, which is where this method
                    ' stores the label. Each row in the list must have that second column for the
                    ' comparison to read it.
                    If Me.lsvNSKijyun.Items(i).SubItems(1).Text = StrKijyun Then
                        ' Exit Sub ends the whole method, not just the loop, so the Add below is
                        ' skipped. For example, with 190117710 and then 190131310, the first call
                        ' adds 一般７ and the second finds 一般７ in row 0 and returns, leaving one row.
                        Exit Sub
                    End If
                Next
            End If

            ' The label goes into the item text (column 0) and, through the sub-item added below,
            ' into column 1, which is what later duplicate scans read.
            wItem2 = New ListViewItem(StrKijyun)
            Me.lsvNSKijyun.Items.Add(wItem2)
            ' Adding the sub-item after the item is already in the list still fills column 1
            ' before any later call scans it, since the scan runs only at the start of the method.
            wItem2.SubItems.Add(StrKijyun)
        End If

    End Sub
#End Region

End Class
