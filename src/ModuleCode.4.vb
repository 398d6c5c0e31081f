Partial Module ModuleCode

    ' 診療区分コード→診療区分名
    Public Function SinryoKubunName(ByVal Kubun As String) As String

        ' Matching is whole-string equality on the code as passed. A code with its leading zeros
        ' dropped, such as "2" for "0002", or one with surrounding spaces matches no case and
        ' falls through to Case Else. A Nothing argument compares as an empty string, so it also
        ' reaches Case Else.
        Select Case Kubun

            ' Numbers absent from the sequence, such as "0001", "0009" or "0011", have no entry
            ' and return the error text instead of a name.
            Case "0002"
                ' Every branch returns at once, so the first Case equal to the argument ends the
                ' function and no later Case is tried. Each result is a fixed string literal
                ' written in the branch itself, with no table, field or state shared with other
                ' methods.
                Return "インターフェロン"

            Case "0003"
                Return "ガンマグロブリン"

            Case "0004"
                ' Some labels carry a bracketed condition such as "注射薬に限る。" as part of the
                ' returned text. The function hands it back unchanged, so a caller that wants only
                ' the drug name has to strip the full-width brackets itself. "0077" follows the
                ' same pattern for a different preparation.
                Return "プロスタグランジンＩ２製剤（注射薬に限る。）"

            Case "0005"
                ' "0085" (動注化学療法) is a separate key with a longer label. A caller searching the
                ' returned text for "化学療法" would therefore match several codes, while matching by
                ' code gives exactly one.
                Return "化学療法"

            Case "0006"
                Return "全身麻酔"

            Case "0007"
                Return "リハビリテーション"

            Case "0008"
                Return "放射線療法"

            Case "0010"
                Return "酵素補充療法"

            Case "0014"
                Return "精神科専門療法"

            Case "0017"
                Return "Ａ型ボツリヌス毒素"

            Case "0019"
                Return "Ｉ１３１内用療法"

            Case "0020"
                ' Labels use full-width Latin letters, digits and symbols, as in "ＩＬ－２". A caller
                ' comparing the result against half-width text such as "IL-2" must convert one
                ' side first, because the characters are not the same.
                Return "ＩＬ－２"

            Case "0021"
                Return "ＬＨ－ＲＨ"

            Case "0022"
                Return "ｔＰＡ"

            Case "0023"
                Return "アンチトロンビンⅢ製剤"

            Case "0024"
                Return "インフリキシマブ"

            Case "0027"
                Return "抗リンパ球グロブリン"

            Case "0028"
                Return "シクロスポリン（点眼薬を除く。）"

            Case "0031"
                Return "性腺刺激ホルモン"

            Case "0032"
                Return "ソマトスタチンアナログ"

            Case "0034"
                Return "第ⅩIII因子製剤"

            Case "0036"
                Return "トラスツズマブ"

            Case "0037"
                Return "肺サーファクタント"

            Case "0038"
                ' "パリビズマブ" alone has this key. "0037" is 肺サーファクタント alone, and "0141" and "0142"
                ' each pair パリビズマブ with another item under one code. Which key applies is decided
                ' by the caller, not by this function.
                Return "パリビズマブ"

            Case "0039"
                Return "人ハプトグロビン"

            Case "0045"
                Return "リツキシマブ"

            Case "0046"
                ' "0046" to "0048" are separate keys for combinations of chemotherapy and
                ' radiotherapy. Looking up "0005" and "0008" one at a time gives the two single
                ' labels, never one of these combined ones.
                Return "化学療法ありかつ放射線療法なし"

            Case "0047"
                Return "化学療法ありかつ放射線療法あり"

            Case "0048"
                Return "化学療法なしかつ放射線療法あり"

            Case "0049"
                Return "エダラボン"

            Case "0050"
                Return "ベルテポルフィン"

            Case "0051"
                Return "ＩＦＮ－β"

            Case "0052"
                ' IFN-α on its own has this key. "0118", "0159" and "0160" each combine IFN-α with
                ' one named further drug, and each returns its own full label rather than this
                ' one.
                Return "ＩＦＮ－α"

            Case "0053"
                ' Oral temozolomide for the first treatment has this key, and the injectable form
                ' has "0100". The bracketed condition in the text is the only thing that tells the
                ' two returned names apart.
                Return "テモゾロミド（内服薬による初発の初回治療に限る。）"

            Case "0054"
                ' A label naming drugs joined by "＋" and ending in "あり" is one combination under
                ' one code. Its parts may also have keys of their own. For example, パクリタキセル alone
                ' is "0135", and "0069" pairs カルボプラチン with ドセタキセル水和物, which is also "0134" alone.
                Return "カルボプラチン＋パクリタキセルあり"

            Case "0055"
                Return "ペメトレキセドナトリウム水和物"

            Case "0056"
                Return "ベバシズマブ"

            Case "0057"
                ' "0057", "0105", "0158" and "0257" are all fluorouracil-based combinations with
                ' different further drugs. Each is a distinct key with its own exact text, so the
                ' code chooses the combination, and the drugs named in it play no part in the
                ' match.
                Return "フルオロウラシル＋レボホリナートカルシウム＋オキサリプラチンあり"

            Case "0058"
                Return "ＩＦＮ－β（７日以上投与した場合に限る。）"

            Case "0059"
                Return "シクロホスファミド＋塩酸エピルビシンあり"

            Case "0060"
                ' This single key covers either of two drugs. "0134" and "0135" are each of those
                ' drugs alone, and "0102" is one particular paclitaxel formulation. A caller
                ' holding a paclitaxel case must know which of these codes its data uses.
                Return "パクリタキセル又はドセタキセルあり"

            Case "0061"
                Return "ゲムツズマブオゾガマイシン"

            Case "0062"
                Return "ボルテゾミブ"

            Case "0063"
                ' The list mixes drugs with tests and procedures, such as this one and "0110".
                ' Nothing in the code marks which kind a result is, so a caller that needs only
                ' drugs cannot filter on the return value.
                Return "心臓電気生理学的検査"

            Case "0064"
                Return "アダリムマブ"

            Case "0065"
                Return "アルガトロバン水和物"

            Case "0066"
                Return "イブリツモマブチウキセタン塩化イットリウム"

            Case "0067"
                Return "イブリツモマブチウキセタン塩化インジウム"

            Case "0068"
                Return "エタネルセプト"

            Case "0069"
                Return "カルボプラチン＋ドセタキセル水和物あり"

            Case "0070"
                Return "サリドマイド"

            Case "0071"
                Return "スニチニブリンゴ酸塩"

            Case "0072"
                Return "セツキシマブ"

            Case "0073"
                Return "ソラフェニブトシル酸"

            Case "0074"
                Return "トシリズマブ"

            Case "0075"
                Return "トロンボモデュリン　アルファ"

            Case "0076"
                Return "ネララビン"

            Case "0077"
                Return "プロスタグランジンＥ１製剤（注射薬に限る。）"

            Case "0078"
                Return "ペガプタニブナトリウム"


            Case "0079"
                Return "ペグビソマント"

            Case "0080"
                ' Methotrexate has three related keys: this one for injection only, "0107" for
                ' high-dose therapy, and "0340" for high-dose therapy narrowed to one indication.
                ' The function treats them as unrelated strings.
                Return "メトトレキサート（注射薬に限る。）"

            Case "0081"
                Return "ラニビズマブ"

            Case "0082"
                Return "三酸化ヒ素製剤"

            Case "0083"
                Return "乾燥ポリエチレングリコール処理人免疫グロブリン"

            Case "0084"
                Return "成長ホルモン剤"

            Case "0085"
                Return "動注化学療法"

            Case "0086"
                Return "ダサチニブ水和物"

            Case "0087"
                Return "ニロチニブ塩酸塩水和物"

            Case "0088"
                Return "オマリズマブ"

            Case "0089"
                Return "イマチニブメシル酸"

            Case "0090"
                Return "ゴリムマブ"

            Case "0091"
                Return "アバタセプト"

            Case "0092"
                Return "アルベカシン硫酸塩"

            Case "0093"
                ' The same drug appears under more than one code with a qualifier in the label,
                ' for example "0024" and "0093", or "0051" and "0058". Names are therefore not
                ' unique, and the table cannot be read backwards from name to code.
                Return "インフリキシマブ（強直性脊椎炎の場合）"

            Case "0094"
                Return "エクリズマブ"

            Case "0095"
                Return "エベロリムス"

            Case "0096"
                ' This key stands for either of two drugs, while "0124" and "0128" are each of
                ' them alone. A lookup of "0096" never returns either single name.
                Return "ゲフィチニブまたはエルロチニブ"

            Case "0097"
                Return "ゲムシタビン塩酸塩"

            Case "0098"
                Return "テイコプラニン"


            Case "0099"
                Return "テムシロリムス"

            Case "0100"
                Return "テモゾロミド（注射薬に限る。）"

            Case "0101"
                Return "ドキソルビシン塩酸塩　リポソーム製剤"

            Case "0102"
                Return "パクリタキセル（アルブミン懸濁型）"

            Case "0103"
                Return "パニツムマブ"

            Case "0104"
                Return "バンコマイシン塩酸塩（注射薬に限る。）"

            Case "0105"
                Return "フルオロウラシル＋レボホリナートカルシウム＋イリノテカン塩酸塩水和物あり"

            Case "0106"
                Return "ポリエチレングリコール処理人免疫グロブリン"

            Case "0107"
                Return "メトトレキサート大量療法"

            Case "0108"
                Return "レナリドミド水和物"

            Case "0109"
                Return "乾燥スルホ化人免疫グロブリン"

            Case "0110"
                Return "カプセル型内視鏡"

            Case "0111"
                Return "アキシチニブ"

            Case "0112"
                Return "アフリベルセプト"

            Case "0113"
                Return "セルトリズマブ　ペゴル"

            Case "0114"
                Return "レゴラフェニブ水和物"

            Case "0115"
                Return "トファシチニブクエン酸塩"

            Case "0116"
                Return "クロファラビン"

            Case "0117"
                Return "ペルツズマブ"

            Case "0118"
                Return "ＩＦＮ－α＋テラプレビルあり"

            Case "0119"
                Return "アザシチジン"

            Case "0120"
                Return "アザチオプリン"

            Case "0121"
                Return "アンブリセンタン"

            Case "0122"
                Return "ウステキヌマブ"

            Case "0123"
                Return "エリブリンメシル酸塩"

            Case "0124"
                Return "エルロチニブ"

            Case "0125"
                Return "オクトレオチド酢酸塩徐放性"

            Case "0126"
                Return "カナキヌマブ"

            Case "0127"
                Return "クリゾチニブ"


            Case "0128"
                Return "ゲフィチニブ"

            Case "0130"
                Return "シベレスタットナトリウム水和物"

            Case "0131"
                Return "シルデナフィルクエン酸塩"

            Case "0132"
                Return "タクロリムス（外用薬を除く。）"

            Case "0133"
                Return "タダラフィル"

            Case "0134"
                Return "ドセタキセル水和物"

            Case "0135"
                Return "パクリタキセル"

            Case "0136"
                Return "ヒトチロトロピン　アルファ"

            Case "0137"
                Return "ベンダムスチン塩酸塩"

            Case "0138"
                Return "ボセンタン水和物"

            Case "0139"
                Return "モガムリズマブ"

            Case "0140"
                Return "ロミプロスチム"

            Case "0141"
                ' Labels joined by "ありかつ" describe two items present together under one code.
                ' "0400" and "0401" repeat the pattern with ニルセビマブ in place of パリビズマブ.
                Return "一酸化窒素吸入療法ありかつパリビズマブあり"

            Case "0142"
                Return "肺サーファクタントありかつパリビズマブあり"

            Case "0143"
                Return "リオシグアト"

            Case "0144"
                Return "アファチニブマレイン酸塩"

            Case "0145"
                Return "アレクチニブ塩酸塩"

            Case "0146"
                Return "ボスチニブ水和物"

            Case "0147"
                Return "セクキヌマブ"

            Case "0148"
                Return "マシテンタン"

            Case "0149"
                Return "ポマリドミド"


            Case "0150"
                Return "パノビノスタット乳酸塩"

            Case "0151"
                Return "グラチラマー酢酸塩"

            Case "0152"
                Return "ナタリズマブ"

            Case "0153"
                Return "ニボルマブ"

            Case "0154"
                Return "トレプロスチニル"

            Case "0155"
                Return "ラムシルマブ"

            Case "0156"
                Return "オキサリプラチン"

            Case "0157"
                Return "トリフルリジン・チピラシル塩酸塩"

            Case "0158"
                Return "フルオロウラシル＋レボホリナートカルシウム＋イリノテカン塩酸塩水和物＋オキサリプラチンあり"

            Case "0159"
                Return "ＩＦＮ－α＋シメプレビルナトリウムあり"

            Case "0160"
                Return "ＩＦＮ－α＋バニプレビルあり"

            Case "0161"
                Return "アスナプレビル＋ダクラタスビル塩酸塩あり"

            Case "0162"
                Return "塩化ストロンチウム"

            Case "0163"
                Return "リネゾリド"

            Case "0164"
                Return "ダプトマイシン"

            Case "0165"
                Return "テリパラチド"

            Case "0166"
                ' "0165" returns テリパラチド, and this key returns the acetate salt with an exclusion
                ' in brackets. The two are separate strings, and neither lookup ever returns the
                ' other.
                Return "テリパラチド酢酸塩（診断薬を除く。）"

            Case "0167"
                Return "トラスツズマブ　エムタンシン"

            Case "0168"
                Return "レンバチニブメシル酸塩"

            Case "0169"
                Return "インスリン製剤（注射薬に限る。）"

            Case "0170"
                Return "メカセルミン"

            Case "0171"
                Return "ソマトロピン"

            Case "0172"
                Return "エリグルスタット酒石酸塩"

            Case "0173"
                Return "ニチシノン"

            Case "0174"
                Return "システアミン酒石酸塩"

            Case "0175"
                Return "メトレレプチン"

            Case "0176"
                Return "ミグルスタット"

            Case "0177"
                Return "フェニル酪酸ナトリウム"

            Case "0178"
                Return "ドルナーゼ　アルファ"

            Case "0179"
                Return "トブラマイシン（吸入薬に限る。）"

            Case "0180"
                Return "タファミジスメグルミン"

            Case "0181"
                Return "パゾパニブ塩酸塩"

            Case "0182"
                Return "カバジタキセル　アセトン付加物"

            Case "0183"
                Return "アビラテロン酢酸エステル"


            Case "0184"
                Return "エンザルタミド"


            Case "0185"
                Return "レボノルゲストレル"

            Case "0186"
                Return "ブレンツキシマブ　ベドチン"

            Case "0187"
                Return "アレムツズマブ"

            Case "0188"
                Return "オファツムマブ"

            Case "0189"
                Return "メチルチオニニウム塩化物水和物"

            Case "0190"
                Return "活性型プロテインＣ"

            Case "0191"
                Return "パミドロン酸二ナトリウム水和物"

            Case "0192"
                Return "トルバプタン"

            Case "0193"
                Return "ホメピゾール"

            Case "0194"
                Return "デクスラゾキサン"

            Case "0195"
                Return "イロプロスト"

            Case "0196"
                Return "イブルチニブ"

            Case "0197"
                Return "セリチニブ"

            Case "0198"
                Return "メポリズマブ"

            Case "0199"
                Return "ブロダルマブ"

            Case "0200"
                Return "カルフィルゾミブ"

            Case "0201"
                Return "セレキシパグ"

            Case "0202"
                Return "イキセキズマブ"

            Case "0203"
                Return "エロツズマブ"

            Case "0204"
                Return "ペムブロリズマブ"

            Case "0205"
                Return "イキサゾミブクエン酸エステル"

            Case "0206"
                Return "フォロデシン塩酸塩"

            Case "0207"
                Return "アフリベルセプト　ベータ"

            Case "0208"
                Return "バリシチニブ"

            Case "0209"
                Return "プララトレキサート"

            Case "0210"
                Return "サリルマブ"

            Case "0211"
                Return "ダラツムマブ"

            Case "0212"
                Return "アベルマブ"

            Case "0213"
                Return "イピリムマブ"

            Case "0214"
                Return "オシメルチニブメシル酸塩"

            Case "0215"
                Return "オムビタスビル水和物／パリタプレビル水和物／リトナビル"

            Case "0216"
                Return "グラゾプレビル水和物＋エルバスビルあり"

            Case "0217"
                Return "コラゲナーゼ（クロストリジウム　ヒストリチクム）"

            Case "0218"
                Return "ストレプトゾシン"

            Case "0219"
                Return "ソホスブビル"


            Case "0220"
                Return "ダクラタスビル塩酸塩／アスナプレビル／ベクラブビル塩酸塩"


            Case "0221"
                Return "ダブラフェニブメシル酸塩＋トラメチニブ　ジメチルスルホキシド付加物あり"

            Case "0222"
                Return "デノスマブ"

            Case "0223"
                Return "トラベクテジン"

            Case "0224"
                Return "ニンテダニブエタンスルホン酸塩"

            Case "0225"
                ' Bosentan restricted to tablets has this key, while "0138" is the same drug with
                ' no restriction. The trailing bracket is the only textual difference between the
                ' two results.
                Return "ボセンタン水和物（錠剤に限る。）"

            Case "0226"
                Return "レジパスビル　アセトン付加物／ソホスブビル"

            Case "0227"
                Return "塩化ラジウム（２２３Ｒａ）"

            Case "0228"
                Return "乾燥濃縮人Ｃ１－インアクチベーター"

            Case "0229"
                Return "ベンラリズマブ"

            Case "0230"
                Return "ロミデプシン"

            Case "0231"
                Return "アテゾリズマブ"

            Case "0232"
                Return "テジゾリドリン酸エステル"

            Case "0233"
                Return "グセルクマブ"

            Case "0234"
                Return "ベドリズマブ"

            Case "0235"
                Return "デュルバルマブ"

            Case "0236"
                Return "ギルテリチニブフマル酸塩"

            Case "0237"
                Return "ロルラチニブ"

            Case "0238"
                Return "イカチバント酢酸塩"

            Case "0239"
                Return "ダコミチニブ水和物"

            Case "0240"
                Return "エンコラフェニブ＋ビニメチニブあり"

            Case "0241"
                Return "ソホスブビル／ベルパタスビル"

            Case "0242"
                Return "ペフィシチニブ臭化水素酸塩"

            Case "0243"
                Return "アパルタミド"

            Case "0244"
                Return "リサンキズマブ"

            Case "0245"
                Return "キザルチニブ塩酸塩"

            Case "0246"
                Return "エヌトレクチニブ"

            Case "0247"
                Return "パチシランナトリウム"

            Case "0248"
                Return "ラブリズマブ"

            Case "0249"
                Return "ベネトクラクス"

            Case "0250"
                Return "イノツズマブ　オゾガマイシン"

            Case "0251"
                Return "イリノテカン塩酸塩"

            Case "0252"
                Return "エルトロンボパグ　オラミン"

            Case "0253"
                Return "オビヌツズマブ"

            Case "0254"
                Return "グレカプレビル／ピブレンタスビル"

            Case "0255"
                Return "ヌシネルセンナトリウム"

            Case "0256"
                Return "ブリナツモマブ"

            Case "0257"
                Return "フルオロウラシル＋レボホリナートカルシウム＋オキサリプラチン＋イリノテカン塩酸塩あり"

            Case "0258"
                Return "ベリムマブ"

            Case "0259"
                Return "ポナチニブ塩酸塩"

            Case "0260"
                Return "ランジオロール塩酸塩（画像診断時使用を除く。）"

            Case "0261"
                Return "リツキシマブ＋フィルグラスチムあり"

            Case "0262"
                Return "リツキシマブ＋レノグラスチムあり"

            Case "0263"
                Return "ルキソリチニブリン酸塩"

            Case "0264"
                ' "0264" and "0265" differ only in how many pituitary tests are counted: one test
                ' maps to "0264", and two or three map to "0265". The function counts nothing
                ' itself, so the caller must choose the code from its own count before calling.
                Return "内分泌負荷試験　下垂体前葉負荷試験を１種類"

            Case "0265"
                Return "内分泌負荷試験　下垂体前葉負荷試験を２種類以上"

            Case "0266"
                Return "ウパダシチニブ"

            Case "0267"
                Return "ダロルタミド"

            Case "0268"
                Return "カボザンチニブリンゴ酸塩"

            Case "0269"
                Return "テポチニブ塩酸塩"


            Case "0270"
                Return "チラブルチニブ塩酸塩"

            Case "0271"
                Return "ブロルシズマブ"

            Case "0272"
                Return "トラスツズマブ　デルクステカン"

            Case "0273"
                Return "オナセムノゲン　アベパルボベク"

            Case "0274"
                Return "カプマチニブ塩酸塩"

            Case "0275"
                Return "チルドラキズマブ"

            Case "0276"
                Return "イサツキシマブ"

            Case "0277"
                Return "フィルゴチニブマレイン酸塩"

            Case "0278"
                Return "ブリグチニブ"

            Case "0279"
                Return "アカラブルチニブ"

            Case "0280"
                Return "ラロトレクチニブ硫酸塩"

            Case "0281"
                Return "ポラツズマブ　ベドチン"

            Case "0282"
                Return "デニロイキン　ジフチトクス"

            Case "0283"
                ' A "／" inside a label joins names within one product. This differs from the
                ' "＋…あり" labels, which name a combination of separate drugs. "0211" is ダラツムマブ
                ' alone.
                Return "ダラツムマブ／ボルヒアルロニダーゼ　アルファ"


            Case "0284"
                Return "リスジプラム"


            Case "0285"
                Return "タファミジス"

            Case "0286"
                Return "セルペルカチニブ"

            Case "0287"
                Return "アニフロルマブ"

            Case "0288"
                ' Azacitidine appears alone as "0119", with ベネトクラクス here, and with イボシデニブ as
                ' "0367". The partners also have their own keys, "0249" and "0368". Each code maps
                ' to exactly one of these texts.
                Return "アザシチジン＋ベネトクラクスあり"

            Case "0289"
                Return "アテゾリズマブ＋ベバシズマブあり"

            Case "0290"
                Return "イリノテカン塩酸塩　リポソーム製剤"

            Case "0291"
                Return "ウステキヌマブ（点滴静注用に限る。）"

            Case "0292"
                Return "エボカルセト"

            Case "0293"
                ' オファツムマブ has three keys: "0188" with no qualifier, this one for the intravenous
                ' form and "0294" for the subcutaneous form. A caller has to pick the one matching
                ' its data, because no fallback between them exists.
                Return "オファツムマブ（点滴静注用に限る。）"

            Case "0294"
                Return "オファツムマブ（皮下注用に限る。）"

            Case "0295"
                Return "シナカルセト塩酸塩"

            Case "0296"
                Return "セツキシマブ　サロタロカンナトリウム"

            Case "0297"
                Return "ベペルミノゲン　ペルプラスミド"

            Case "0298"
                Return "ボロファラン（１０Ｂ）"

            Case "0299"
                Return "ラコサミド（点滴静注用に限る。）"


            Case "0300"
                Return "レボドパ／カルビドパ（経腸用液に限る。）"

            Case "0301"
                Return "ソトラシブ"

            Case "0302"
                Return "ビメキズマブ"


            Case "0303"
                Return "アシミニブ塩酸塩"

            Case "0304"
                Return "ファリシマブ"

            Case "0305"
                Return "ピミテスピブ"

            Case "0306"
                Return "ダリナパルシン"

            Case "0307"
                Return "ブトリシランナトリウム"

            Case "0308"
                Return "テゼペルマブ"


            Case "0309"
                Return "オゾラリズマブ"

            Case "0310"
                Return "セミプリマブ"

            Case "0311"
                Return "ペグセタコプラン"

            Case "0312"
                Return "ペルツヅマブ／トラスツズマブ／ポルヒアルロニダーゼ　アルファ"

            Case "0313"
                Return "３－ヨードベンジルグアニジン（１３１１）"

            Case "0314"
                Return "アンデキサネット　アルファ"

            Case "0315"
                Return "イダルシズマブ"

            Case "0316"
                Return "イネビリズマブ"

            Case "0317"
                Return "エフガルチギモド　アルファ"

            Case "0318"
                ' エンコラフェニブ alone has this key, "0337" is ビニメチニブ alone, and "0240" is the two
                ' together. Looking up the single codes never yields the combined text.
                Return "エンコラフェニブ"

            Case "0319"
                Return "エンホルツマブ　ベドチン"

            Case "0320"
                Return "カプラシズマブ"

            Case "0321"
                Return "カロテグラストメチル"


            Case "0322"
                Return "クラゾセンタンナトリウム"

            Case "0323"
                Return "クリサンタスパーゼ"


            Case "0324"
                Return "サトラリズマブ"

            Case "0325"
                Return "ジヌツキシマブ"

            Case "0326"
                Return "スチムリマブ"

            Case "0327"
                Return "スペソリマブ"


            Case "0328"
                Return "セルメチニブ硫酸塩"


            Case "0329"
                Return "タゼメトスタット臭化水素酸塩"


            Case "0330"
                Return "ツシジノスタット"

            Case "0331"
                Return "テデュグルチド"

            Case "0332"
                Return "デュルバルマブ＋トレメリムマブあり"

            Case "0333"
                ' Trastuzumab appears alone as "0036", with pertuzumab here, and in "0312" as a
                ' three-name "／" product. Pertuzumab alone is "0117", and "0167" and "0272" are
                ' further trastuzumab conjugates, each with its own text.
                Return "トラスツズマブ＋ペルツヅマブあり"

            Case "0334"
                Return "ネシツムマブ"


            Case "0335"
                Return "バレメトスタットトシル酸塩"

            Case "0336"
                Return "バンデタニブ"

            Case "0337"
                Return "ビニメチニブ"

            Case "0338"
                Return "ホスレポドパ／ホスカルビドパ"

            Case "0339"
                Return "ミリキズマブ"

            Case "0340"
                Return "メトトレキサート大量療法（非ホジキンリンパ腫に対するもの）"

            Case "0341"
                Return "ラナデルマブ"


            Case "0342"
                Return "ルテチウムオキソドトレオチド（１７７Ｌｕ）"

            Case "0343"
                Return "乾燥人フィブリノゲン"

            Case "0344"
                Return "乾燥濃縮人プロトロンビン複合体"

            Case "0345"
                Return "抗ヒト胸腺細胞ウマ免疫グロブリン"

            Case "0346"
                Return "ペランパネル（点滴静注用に限る。）"

            Case "0347"
                Return ""

            Case "0348"
                Return "ゾルベツキシマブ"

            Case "0349"
                Return "クロバリマブ"

            Case "0350"
                ' Separators inside labels are not uniform. This entry uses ordinary spaces
                ' between words, whereas entries such as "0075" use a full-width space. A caller
                ' splitting or comparing label text must therefore handle both characters.
                Return "アパダムターゼ アルファ／シナキサダムターゼ アルファ"

            Case "0351"
                Return "イプタコパン塩酸塩"

            Case "0352"
                Return "モメロチニブ塩酸塩"

            Case "0353"
                Return "ピルトブルチニブ"

            Case "0354"
                Return "グマロンチニブ"

            Case "0355"
                Return "乾燥濃縮人プロテインＣ "

            Case "0356"
                Return "レポトレクチニブ"

            Case "0357"
                Return "フルキンチニブ"

            Case "0358"
                Return "サシツズマブ ゴビテカン"

            Case "0359"
                Return "アミバンタマブ"

            Case "0360"
                Return "オザニモド塩酸塩"

            Case "0361"
                Return "ザヌブルチニブ"

            Case "0362"
                Return "ブリーバラセタム（静注用に限る。"

            Case "0363"
                Return "ダトポタマブ デルクステカン"

            Case "0364"
                Return "タルラタマブ"

            Case "0365"
                Return "ガラダシマブ"

            Case "0366"
                Return "アコラミジス塩酸塩"

            Case "0367"
                Return "アザシチジン＋イボシデニブあり"

            Case "0368"
                Return "イボシデニブ"

            Case "0369"
                Return "ラゼルチニブメシル酸塩"

            Case "0370"
                Return "グセルクマブ（点滴静注用に限る。）"

            Case "0371"
                Return "チスレリズマブ"

            Case "0372"
                Return "チソツマブ ベドチン"

            Case "0373"
                Return "エトラシモド Ｌ－アルギニン"

            Case "0374"
                Return "タレトレクチニブアジピン酸塩"

            Case "0375"
                Return "ゾンゲルチニブ"

            Case "0376"
                Return "セベトラルスタット"

            Case "0377"
                Return "レチファンリマブ"

            Case "0378"
                Return "ベランタマブ マホドチン"

            Case "0379"
                Return "タファシタマブ"

            Case "0380"
                Return "アミバンタマブ／ボルヒアルロニダーゼ アルファ"

            Case "0381"
                ' This key is a salt form with its own label, separate from "0279", which returns
                ' the base name. Data coded with either value gets a different string back.
                Return "アカラブルチニブマレイン酸塩"

            Case "0382"
                Return "エプコリタマブ"

            Case "0383"
                Return "エルラナタマブ"

            Case "0384"
                Return "グルカルピダーゼ"

            Case "0385"
                Return "サルグラモスチム"

            Case "0386"
                Return "ジルコプランナトリウム"

            Case "0387"
                Return "ダウノルビシン塩酸塩／シタラビン リポソーム製剤"

            Case "0388"
                Return "テクリスタマブ"

            Case "0389"
                Return "デュピルマブ"

            Case "0390"
                Return "ドナネマブ"

            Case "0391"
                Return "トフェルセン"

            Case "0392"
                Return "ニルセビマブ"

            Case "0393"
                Return "ペグアスパルガーゼ"

            Case "0394"
                Return "マラリキシバット塩化物"

            Case "0395"
                Return "モスネツズマブ"

            Case "0396"
                Return "レカネマブ"

            Case "0397"
                Return "レムデシビル"

            Case "0398"
                Return "ロザノリキシズマブ"

            Case "0399"
                Return "ロナファルニブ"

            Case "0400"
                ' This key and "0401" combine ニルセビマブ with another item, in the same way that
                ' "0141" and "0142" do for パリビズマブ.
                Return "一酸化窒素吸入療法ありかつニルセビマブあり"

            Case "0401"
                Return "肺サーファクタントありかつニルセビマブあり"

            Case "0402"
                Return "ツカチニブ エタノール付加物"

            Case "0403"
                Return "デペモキマブ"

            Case "0404"
                ' This is the highest numeric key listed. A code such as "0405" reaches Case Else
                ' and the error text, and a new code needs its own Case line to return a name.
                Return "フェドラチニブ塩酸塩"

            ' Letter-prefixed codes use the same string match as the numeric ones, so their
            ' position in the list does not change the result. Select Case returns on the first
            ' matching Case, so a code listed twice would only ever yield its first label.
            Case "DD01"
                ' The letter-prefixed keys return names of procedures and add-ons rather than
                ' drugs. The caller has to know which kind of code it holds, since the result text
                ' carries no marker of the kind.
                Return "血管内超音波検査等加算等"
            Case "DD02"
                Return "胆管・膵管造影法"
            Case "EE01"
                Return "脳脊髄腔造影剤使用撮影加算"

            Case "KKK0"
                ' "KKK0" and "KKK1" tell "no surgery" apart from "a surgery not in the definition
                ' table". Both return ordinary names without the "コードエラー : " prefix, so a caller
                ' checking that prefix treats them as successful lookups.
                Return "手術なし"

            Case "KKK1"
                Return "定義テーブルにない手術"

            Case "KK03"
                Return "補助循環加算"

            Case "KK04"
                Return "原発性悪性脳腫瘍光線力学療法加算"

            ' Unknown codes are reported in the returned text rather than by an exception. A
            ' caller that must tell a failed lookup from a real name has to check for the "コードエラー
            ' : " prefix. For example, "0001" returns "コードエラー : 0001（未対応のため管理者へお知らせください）". For
            ' Nothing the code part is empty, because concatenating Nothing yields an empty
            ' string.
            Case Else
                ' Every path returns either a string literal or an & concatenation, so no input
                ' makes the function return Nothing. Callers can use the result directly, but they
                ' must inspect the text to detect a failed lookup.
                Return "コードエラー : " & Kubun & "（未対応のため管理者へお知らせください）"

        End Select

    End Function

End Module
