' Fills the outpatient labels on the main form from values already held in form-level fields, one
' row per fee heading from F110 through F800, and then sets a reduced-burden class label.
' TGairaiDisp only reads those fields and assigns label text, so the fields must be computed
' before it is called, and calling it again rewrites the row labels. Each row follows one pattern:
' an HO label ends with element 0 of a TenKei array, sometimes preceded by a unit point and a
' count, while K1 and K2 show elements 1 and 2. Option Strict Off lets the flag at the end be
' compared with both a number and strings.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Public Class Form_Main
	Inherits System.Windows.Forms.Form

	' Ｆ１１０　初診料・再診料
	Private Sub TGairaiDisp()
		'====================================================================
		'   外来
		'====================================================================
        lblG110HO.Text = "         " + SpaceStr(G110Kai, 4, 0, True) + " 回 " + SpaceStr(G110TenKei(0), 7, 0, True)
        ' K1 and K2 take elements 1 and 2 of the array whose element 0 ends the HO text. For
        ' example, G110TenKei holding {a, b, c} puts a at the end of lblG110HO, b in lblG110K1 and
        ' c in lblG110K2. Every total on the form is passed 7 as its SpaceStr width argument.
        lblG110K1.Text = SpaceStr(G110TenKei(1), 7, 0, True)
        lblG110K2.Text = SpaceStr(G110TenKei(2), 7, 0, True)

		' 通院・在宅精神療法
        ' 在宅で診療を受ける患者の管理及び指導
	    If DispG120Ten Then
	        ' When DispG120Ten is set, the row reads unit point × count 回 total, with width
	        ' arguments 6, 4 and 7. For example, G120Ten 330, G120Kai 2 and G120TenKei(0) 660 give
	        ' "330 × 2 回 660" apart from padding.
	        lblG120HO.Text = SpaceStr(G120Ten, 6, 0, True) + " × " + SpaceStr(G120Kai, 4, 0, True) + " 回 " + SpaceStr(G120TenKei(0), 7, 0, True)
	    Else
            ' With the flag off, the unit point is dropped and the text starts directly at " × ".
            ' No spaces are put in its place, unlike the count-only rows, which begin with nine
            ' spaces.
            lblG120HO.Text = " × " + SpaceStr(G120Kai, 4, 0, True) + " 回 " + SpaceStr(G120TenKei(0), 7, 0, True)
	    End If
		' The K1 and K2 labels are set outside the If, so they update whatever DispG120Ten holds.
		lblG120K1.Text = SpaceStr(G120TenKei(1), 7, 0, True)
		lblG120K2.Text = SpaceStr(G120TenKei(2), 7, 0, True)

		' 在宅で療養を行っている末期の悪性腫瘍の患者
		' または　在宅で療養を行っている末期の患者（末期心不全）の管理及び指導
		If DispG122Ten Then
			' Each DispGnnnTen flag is read on its own, so one row can show its unit point while
			' another row hides it.
			lblG122HO.Text = SpaceStr(G122Ten, 6, 0, True) &  " × " & SpaceStr(G122Kai, 4, 0, True) &  " 回 " & SpaceStr(G122TenKei(0), 7, 0, True)
		Else
            lblG122HO.Text = " × " & SpaceStr(G122Kai, 4, 0, True) + " 回 " + SpaceStr(G122TenKei(0), 7, 0, True)
		End If
		lblG122K1.Text = SpaceStr(G122TenKei(1), 7, 0, True)
		lblG122K2.Text = SpaceStr(G122TenKei(2), 7, 0, True)

		' 在宅自己腹膜灌流指導管理料
		If DispG123Ten Then
			lblG123HO.Text = SpaceStr(G123Ten, 6, 0, True) &  " × " & SpaceStr(G123Kai, 4, 0, True) &  " 回 " & SpaceStr(G123TenKei(0), 7, 0, True)
		Else
            lblG123HO.Text = " × " & SpaceStr(G123Kai, 4, 0, True) &  " 回 " & SpaceStr(G123TenKei(0), 7, 0, True)
		End If
		lblG123K1.Text = SpaceStr(G123TenKei(1), 7, 0, True)
		lblG123K2.Text = SpaceStr(G123TenKei(2), 7, 0, True)

		' 在宅血液透析指導管理料
        ' 在宅血液濾過透析指導管理料
		If DispG124Ten Then
			lblG124HO.Text = SpaceStr(G124Ten, 6, 0, True) &  " × " & SpaceStr(G124Kai, 4, 0, True) &  " 回 " & SpaceStr(G124TenKei(0), 7, 0, True)
		Else
            lblG124HO.Text = " × " & SpaceStr(G124Kai, 4, 0, True) &  " 回 " & SpaceStr(G124TenKei(0), 7, 0, True)
		End If
		lblG124K1.Text = SpaceStr(G124TenKei(1), 7, 0, True)
		lblG124K2.Text = SpaceStr(G124TenKei(2), 7, 0, True)

		' 在宅酸素療法指導管理料
		If DispG125Ten Then
			lblG125HO.Text = SpaceStr(G125Ten, 6, 0, True) &  " × " & SpaceStr(G125Kai, 4, 0, True) &  " 回 " & SpaceStr(G125TenKei(0), 7, 0, True)
		Else
            lblG125HO.Text = " × " & SpaceStr(G125Kai, 4, 0, True) &  " 回 " & SpaceStr(G125TenKei(0), 7, 0, True)
		End If
		lblG125K1.Text = SpaceStr(G125TenKei(1), 7, 0, True)
		lblG125K2.Text = SpaceStr(G125TenKei(2), 7, 0, True)

		' 難病外来指導管理料
		lblG130HO.Text = "                 " + SpaceStr(G130TenKei(0), 7, 0, True)
		' Total-only rows such as G130 have no count. The HO text is seventeen spaces followed by
		' the total.
		lblG130K1.Text = SpaceStr(G130TenKei(1), 7, 0, True)
		lblG130K2.Text = SpaceStr(G130TenKei(2), 7, 0, True)

		' 外来栄養食指導管理料
		If DispG140Ten Then
            lblG140HO.Text = SpaceStr(G140Ten, 6, 0, True) &  " × " & SpaceStr(G140Kai, 4, 0, True) &  " 回 " & SpaceStr(G140TenKei(0), 7, 0, True)
		Else
            lblG140HO.Text = " × " & SpaceStr(G140Kai, 4, 0, True) &  " 回 " & SpaceStr(G140TenKei(0), 7, 0, True)
		End If
		lblG140K1.Text = SpaceStr(G140TenKei(1), 7, 0, True)
		lblG140K2.Text = SpaceStr(G140TenKei(2), 7, 0, True)

		' 在宅中心静脈栄養法指導管理料
		If DispG142Ten Then
            lblG142HO.Text = SpaceStr(G142Ten, 6, 0, True) &  " × " & SpaceStr(G142Kai, 4, 0, True) &  " 回 " & SpaceStr(G142TenKei(0), 7, 0, True)
		Else
            lblG142HO.Text = " × " & SpaceStr(G142Kai, 4, 0, True) &  " 回 " & SpaceStr(G142TenKei(0), 7, 0, True)
		End If
		lblG142K1.Text = SpaceStr(G142TenKei(1), 7, 0, True)
		lblG142K2.Text = SpaceStr(G142TenKei(2), 7, 0, True)

		' 在宅成分栄養経管栄養法指導管理料
		If DispG143Ten Then
            lblG143HO.Text = SpaceStr(G143Ten, 6, 0, True) &  " × " & SpaceStr(G143Kai, 4, 0, True) &  " 回 " & SpaceStr(G143TenKei(0), 7, 0, True)
		Else
            lblG143HO.Text = " × " & SpaceStr(G143Kai, 4, 0, True) &  " 回 " & SpaceStr(G143TenKei(0), 7, 0, True)
		End If
		lblG143K1.Text = SpaceStr(G143TenKei(1), 7, 0, True)
		lblG143K2.Text = SpaceStr(G143TenKei(2), 7, 0, True)

		' 在宅小児低栄養加算
		If DispG144Ten Then
            lblG144HO.Text = SpaceStr(G144Ten, 6, 0, True) &  " × " & SpaceStr(G144Kai, 4, 0, True) &  " 回 " & SpaceStr(G144TenKei(0), 7, 0, True)
		Else
            lblG144HO.Text = " × " & SpaceStr(G144Kai, 4, 0, True) &  " 回 " & SpaceStr(G144TenKei(0), 7, 0, True)
		End If
		lblG144K1.Text = SpaceStr(G144TenKei(1), 7, 0, True)
		lblG144K2.Text = SpaceStr(G144TenKei(2), 7, 0, True)

		' 難病患者等居宅訪問看護指導料
		lblG145HO.Text = "                 " + SpaceStr(G145TenKei(0), 7, 0, True)
		' The G145 row uses the same total-only layout as G130, with no count or unit field read.
		lblG145K1.Text = SpaceStr(G145TenKei(1), 7, 0, True)
		lblG145K2.Text = SpaceStr(G145TenKei(2), 7, 0, True)

		' 特定疾患治療管理
		lblG146HO.Text = "                 " + SpaceStr(G146TenKei(0), 7, 0, True)
		lblG146K1.Text = SpaceStr(G146TenKei(1), 7, 0, True)
		lblG146K2.Text = SpaceStr(G146TenKei(2), 7, 0, True)

		' Ｆ２００　検査
		' 尿・糞便等検査
		lblG210HO.Text = "         " + SpaceStr(G210Tan, 4, 0, True) + " 単 " + SpaceStr(G210TenKei(0), 7, 0, True)
		' G210 shows a unit count (G210Tan, marked 単) instead of a visit count. Otherwise it
		' matches the count rows: nine leading spaces, width 4 for the number and width 7 for the
		' total.
		lblG210K1.Text = SpaceStr(G210TenKei(1), 7, 0, True)
		lblG210K2.Text = SpaceStr(G210TenKei(2), 7, 0, True)

		'CT撮影の計算
		If DispG210CTen Then
			' The CT line under G210 has its own unit point, count and totals (the G210C fields)
			' and its own display flag, separate from the G210 unit-count row above.
			lblG210CHO.Text = SpaceStr(G210CTen, 6, 0, True) &  " × " & SpaceStr(G210CKai, 4, 0, True) &  " 回 " & SpaceStr(G210CTenKei(0), 7, 0, True)
		Else
            lblG210CHO.Text = " × " & SpaceStr(G210CKai, 4, 0, True) &  " 回 " & SpaceStr(G210CTenKei(0), 7, 0, True)
		End If
		lblG210CK1.Text = SpaceStr(G210CTenKei(1), 7, 0, True)
		lblG210CK2.Text = SpaceStr(G210CTenKei(2), 7, 0, True)

		' 微生物学的検査判断料
		lblG220HO.Text = "         " + SpaceStr(G220Tan, 4, 0, True) + " 単 " + SpaceStr(G220TenKei(0), 7, 0, True)
		lblG220K1.Text = SpaceStr(G220TenKei(1), 7, 0, True)
		lblG220K2.Text = SpaceStr(G220TenKei(2), 7, 0, True)

		' 精密眼底検査
		lblG230HO.Text = "         " + SpaceStr(G230Tan, 4, 0, True) + " 単 " + SpaceStr(G230TenKei(0), 7, 0, True)
		lblG230K1.Text = SpaceStr(G230TenKei(1), 7, 0, True)
		lblG230K2.Text = SpaceStr(G230TenKei(2), 7, 0, True)

		'CT撮影の計算
        If DispG230CTen Then
            lblG230CHO.Text = SpaceStr(G230CTen, 6, 0, True) &  " × " & SpaceStr(G230CKai, 4, 0, True) &  " 回 " & SpaceStr(G230CTenKei(0), 7, 0, True)
        Else
            ' The G230C line mirrors G210C, so the two CT rows can differ in whether the unit
            ' point is shown.
            lblG230CHO.Text = " × " & SpaceStr(G230CKai, 4, 0, True) & " 回 " & SpaceStr(G230CTenKei(0), 7, 0, True)
        End If
		lblG230CK1.Text = SpaceStr(G230CTenKei(1), 7, 0, True)
		lblG230CK2.Text = SpaceStr(G230CTenKei(2), 7, 0, True)

        ' 内分泌負荷試験
        ' 腫瘍マーカー
        ' 神経学的検査
        ' 画像診断料
		If DispG250Ten Then
            ' The four headings above share this single row and its G250 fields.
            lblG250HO.Text = SpaceStr(G250Ten, 6, 0, True) &  " × " & SpaceStr(G250Kai, 4, 0, True) &  " 回 " & SpaceStr(G250TenKei(0), 7, 0, True)
        Else
            lblG250HO.Text = " × " & SpaceStr(G250Kai, 4, 0, True) & " 回 " & SpaceStr(G250TenKei(0), 7, 0, True)
        End If
        lblG250K1.Text = SpaceStr(G250TenKei(1), 7, 0, True)
        lblG250K2.Text = SpaceStr(G250TenKei(2), 7, 0, True)

        ' 検体検査管理加算
        lblG260HO.Text = "         " + SpaceStr(G260Kai, 4, 0, True) + " 回 " + SpaceStr(G260TenKei(0), 7, 0, True)
        lblG260K1.Text = SpaceStr(G260TenKei(1), 7, 0, True)
        lblG260K2.Text = SpaceStr(G260TenKei(2), 7, 0, True)

        ' 遺伝学的検査
        lblG270HO.Text = "                 " + SpaceStr(G270TenKei(0), 7, 0, True)
		' G270 shows only totals, so no count field is read for it.
		lblG270K1.Text = SpaceStr(G270TenKei(1), 7, 0, True)
		lblG270K2.Text = SpaceStr(G270TenKei(2), 7, 0, True)

        ' Ｆ３００　画像診断
        ' Ｘ線診断
        lblG311HO.Text = "         " + SpaceStr(G311Kai, 4, 0, True) + " 回 " + SpaceStr(G311TenKei(0), 7, 0, True)
        lblG311K1.Text = SpaceStr(G311TenKei(1), 7, 0, True)
        lblG311K2.Text = SpaceStr(G311TenKei(2), 7, 0, True)

        ' 投薬
        ' 調剤
        lblG321HO.Text = "         " + SpaceStr(G321Kai, 4, 0, True) + " 回 " + SpaceStr(G321TenKei(0), 7, 0, True)
        ' G321 and G331 use the count layout. Each row reads only its own Gnnn fields, so a new
        ' row needs its own Kai and TenKei fields and its three labels.
        lblG321K1.Text = SpaceStr(G321TenKei(1), 7, 0, True)
        lblG321K2.Text = SpaceStr(G321TenKei(2), 7, 0, True)

        ' 処方料・処方せん料・区分無し
        lblG331HO.Text = "         " + SpaceStr(G331Kai, 4, 0, True) + " 回 " + SpaceStr(G331TenKei(0), 7, 0, True)
        lblG331K1.Text = SpaceStr(G331TenKei(1), 7, 0, True)
        lblG331K2.Text = SpaceStr(G331TenKei(2), 7, 0, True)


        ' Ｆ４００　注射
        ' 皮下筋肉内静脈内注射
        lblG400HO.Text = "         " + SpaceStr(G400Kai, 4, 0, True) + " 回 " + SpaceStr(G400TenKei(0), 7, 0, True)
        lblG400K1.Text = SpaceStr(G400TenKei(1), 7, 0, True)
        lblG400K2.Text = SpaceStr(G400TenKei(2), 7, 0, True)

		'麻薬皮下筋肉内静脈内注射・区分無し
		lblG400YHO.Text = "                 " + SpaceStr(G400YTenKei(0), 7, 0, True)
		' Each Y row (G400Y, G500Y, G600Y, G700Y, G800Y) shows totals only. It sits beside the
		' count row of the same section just above it.
		lblG400YK1.Text = SpaceStr(G400YTenKei(1), 7, 0, True)
		lblG400YK2.Text = SpaceStr(G400YTenKei(2), 7, 0, True)

        ' Ｆ５００　その他の注射
        ' その他の注射
        lblG500HO.Text = "         " + SpaceStr(G500Kai, 4, 0, True) + " 回 " + SpaceStr(G500TenKei(0), 7, 0, True)
        lblG500K1.Text = SpaceStr(G500TenKei(1), 7, 0, True)
        lblG500K2.Text = SpaceStr(G500TenKei(2), 7, 0, True)

		'麻薬その他の注射
		lblG500YHO.Text = "                 " + SpaceStr(G500YTenKei(0), 7, 0, True)
		lblG500YK1.Text = SpaceStr(G500YTenKei(1), 7, 0, True)
		lblG500YK2.Text = SpaceStr(G500YTenKei(2), 7, 0, True)

		' 処置
		lblG600HO.Text = "         " + SpaceStr(G600Kai, 4, 0, True) + " 回 " + SpaceStr(G600TenKei(0), 7, 0, True)
		lblG600K1.Text = SpaceStr(G600TenKei(1), 7, 0, True)
		lblG600K2.Text = SpaceStr(G600TenKei(2), 7, 0, True)

		'放射線科学的治療管理料
		lblG600YHO.Text = "                 " + SpaceStr(G600YTenKei(0), 7, 0, True)
		lblG600YK1.Text = SpaceStr(G600YTenKei(1), 7, 0, True)
		lblG600YK2.Text = SpaceStr(G600YTenKei(2), 7, 0, True)

        ' Ｆ７００　リハビリテーション
        ' リハビリテーション
        lblG700HO.Text = "         " + SpaceStr(G700Kai, 4, 0, True) + " 回 " + SpaceStr(G700TenKei(0), 7, 0, True)
        lblG700K1.Text = SpaceStr(G700TenKei(1), 7, 0, True)
        lblG700K2.Text = SpaceStr(G700TenKei(2), 7, 0, True)

		' 器械的リハビリテーション
		lblG700YHO.Text = "                 " + SpaceStr(G700YTenKei(0), 7, 0, True)
		lblG700YK1.Text = SpaceStr(G700YTenKei(1), 7, 0, True)
		lblG700YK2.Text = SpaceStr(G700YTenKei(2), 7, 0, True)

		' Ｆ８００　処置
		' 処置
		lblG800SHO.Text = "         " + SpaceStr(G800SKai, 4, 0, True) + " 回 " + SpaceStr(G800STenKei(0), 7, 0, True)
		' Section F800 has two rows under the same heading: G800S carries a count, while G800
		' shows only totals.
		lblG800SK1.Text = SpaceStr(G800STenKei(1), 7, 0, True)
		lblG800SK2.Text = SpaceStr(G800STenKei(2), 7, 0, True)

		' 処置
		lblG800HO.Text = "                 " + SpaceStr(G800TenKei(0), 7, 0, True)
		lblG800K1.Text = SpaceStr(G800TenKei(1), 7, 0, True)
		lblG800K2.Text = SpaceStr(G800TenKei(2), 7, 0, True)

		'放射線科学的治療管理料
		lblG800YHO.Text = "                 " + SpaceStr(G800YTenKei(0), 7, 0, True)
		lblG800YK1.Text = SpaceStr(G800YTenKei(1), 7, 0, True)
		lblG800YK2.Text = SpaceStr(G800YTenKei(2), 7, 0, True)

		' 低所得区分の表示
		If NHyojyunHutanFlag <> 0 Then
			' A non-zero flag picks a label. With Option Strict Off, the flag is converted both
			' for the numeric test against 0 and for the string Case matches. A non-zero value
			' outside 1 to 4 matches no Case and leaves both labels with their previous text.
			Select Case NHyojyunHutanFlag
				' Both lblNGenmen and lblGGenmen receive identical text in every branch.
				Case "1"
					lblNGenmen.Text = "低Ⅱ・９０日以下"
					lblGGenmen.Text = "低Ⅱ・９０日以下"
				Case "2"
					lblNGenmen.Text = "低Ⅱ・９０日超"
					lblGGenmen.Text = "低Ⅱ・９０日超"
				' Flags 3 and 4 produce the same text, so the display does not tell them apart.
				Case "3", "4"
					lblNGenmen.Text = "低Ⅰ"
					lblGGenmen.Text = "低Ⅰ"
			End Select
		Else
			' A zero flag clears both labels, so text left from an earlier call does not remain.
			lblNGenmen.Text = ""
			lblGGenmen.Text = ""
		End If
	End Sub

End Class
