' Turns a one-character burden code into a five-slot True/False pattern in the form-level Hutan
' array, then adjusts that pattern using label texts on the form and the Hokenjya and K1–K4
' Hutanjya fields. The pattern from the code table alone is copied into CheckTensuFlag before any
' adjustment, so the two arrays can differ once the method returns. Three override passes then run
' in a fixed order: one when the insurer number label is blank, one comparing the claimed point
' labels, and one inspecting holder-number prefixes. Each pass writes slots directly, so a later
' pass can overwrite what an earlier one set.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Public Class Form_Main
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The 31 listed codes cover every non-empty combination of the five slots exactly once,
    ''' grouped as five single slots, ten pairs, ten triples, five quadruples and "9" for all five;
    ''' for example "N" sets slots 0, 1 and 4.
    ''' </summary>
    Private Sub HutanCheck20(ByVal HutanKubun As String)

        ' Holds the first two characters of the holder field that precedes the one found to start
        ' with "12" in the last block.
        Dim Hutan20K2 As String
        ' An unlisted or empty code falls to Case Else, which clears every slot, so no pattern
        ' from an earlier call is kept or copied into CheckTensuFlag.
        Select Case HutanKubun
            Case "1"
                Hutan(0) = True
                Hutan(1) = False
                Hutan(2) = False
                Hutan(3) = False
                Hutan(4) = False
            Case "5"
                Hutan(0) = False
                Hutan(1) = True
                Hutan(2) = False
                Hutan(3) = False
                Hutan(4) = False
            Case "6"
                Hutan(0) = False
                Hutan(1) = False
                Hutan(2) = True
                Hutan(3) = False
                Hutan(4) = False
            Case "B"
                Hutan(0) = False
                Hutan(1) = False
                Hutan(2) = False
                Hutan(3) = True
                Hutan(4) = False
            Case "C"
                Hutan(0) = False
                Hutan(1) = False
                Hutan(2) = False
                Hutan(3) = False
                Hutan(4) = True
            Case "2"
                Hutan(0) = True
                Hutan(1) = True
                Hutan(2) = False
                Hutan(3) = False
                Hutan(4) = False
            Case "3"
                Hutan(0) = True
                Hutan(1) = False
                Hutan(2) = True
                Hutan(3) = False
                Hutan(4) = False
            Case "E"
                Hutan(0) = True
                Hutan(1) = False
                Hutan(2) = False
                Hutan(3) = True
                Hutan(4) = False
            Case "G"
                Hutan(0) = True
                Hutan(1) = False
                Hutan(2) = False
                Hutan(3) = False
                Hutan(4) = True
            Case "7"
                Hutan(0) = False
                Hutan(1) = True
                Hutan(2) = True
                Hutan(3) = False
                Hutan(4) = False
            Case "H"
                Hutan(0) = False
                Hutan(1) = True
                Hutan(2) = False
                Hutan(3) = True
                Hutan(4) = False
            Case "I"
                Hutan(0) = False
                Hutan(1) = True
                Hutan(2) = False
                Hutan(3) = False
                Hutan(4) = True
            Case "J"
                Hutan(0) = False
                Hutan(1) = False
                Hutan(2) = True
                Hutan(3) = True
                Hutan(4) = False
            Case "K"
                Hutan(0) = False
                Hutan(1) = False
                Hutan(2) = True
                Hutan(3) = False
                Hutan(4) = True
            Case "L"
                Hutan(0) = False
                Hutan(1) = False
                Hutan(2) = False
                Hutan(3) = True
                Hutan(4) = True
            Case "4"   '後期高齢被保険者の一部負担金の額が異なる場合（３段階）
                Hutan(0) = True
                Hutan(1) = True
                Hutan(2) = True
                Hutan(3) = False
                Hutan(4) = False
            Case "M"
                Hutan(0) = True
                Hutan(1) = True
                Hutan(2) = False
                Hutan(3) = True
                Hutan(4) = False
            Case "N"
                Hutan(0) = True
                Hutan(1) = True
                Hutan(2) = False
                Hutan(3) = False
                Hutan(4) = True
            Case "O"
                Hutan(0) = True
                Hutan(1) = False
                Hutan(2) = True
                Hutan(3) = True
                Hutan(4) = False
            Case "P"
                Hutan(0) = True
                Hutan(1) = False
                Hutan(2) = True
                Hutan(3) = False
                Hutan(4) = True
            Case "Q"
                Hutan(0) = True
                Hutan(1) = False
                Hutan(2) = False
                Hutan(3) = True
                Hutan(4) = True
            Case "R"
                Hutan(0) = False
                Hutan(1) = True
                Hutan(2) = True
                Hutan(3) = True
                Hutan(4) = False
            Case "S"
                Hutan(0) = False
                Hutan(1) = True
                Hutan(2) = True
                Hutan(3) = False
                Hutan(4) = True
            Case "T"
                Hutan(0) = False
                Hutan(1) = True
                Hutan(2) = False
                Hutan(3) = True
                Hutan(4) = True
            Case "U"
                Hutan(0) = False
                Hutan(1) = False
                Hutan(2) = True
                Hutan(3) = True
                Hutan(4) = True
            Case "V"
                Hutan(0) = True
                Hutan(1) = True
                Hutan(2) = True
                Hutan(3) = True
                Hutan(4) = False
            Case "W"
                Hutan(0) = True
                Hutan(1) = True
                Hutan(2) = True
                Hutan(3) = False
                Hutan(4) = True
            Case "X"
                Hutan(0) = True
                Hutan(1) = True
                Hutan(2) = False
                Hutan(3) = True
                Hutan(4) = True
            Case "Y"
                Hutan(0) = True
                Hutan(1) = False
                Hutan(2) = True
                Hutan(3) = True
                Hutan(4) = True
            Case "Z"
                Hutan(0) = False
                Hutan(1) = True
                Hutan(2) = True
                Hutan(3) = True
                Hutan(4) = True
            Case "9"
                Hutan(0) = True
                Hutan(1) = True
                Hutan(2) = True
                Hutan(3) = True
                Hutan(4) = True
            Case Else
                Hutan(0) = False
                Hutan(1) = False
                Hutan(2) = False
                Hutan(3) = False
                Hutan(4) = False
        End Select
        ' Snapshot taken before any override below, so CheckTensuFlag keeps the raw table pattern
        ' while Hutan goes on to be adjusted.
        CheckTensuFlag(0) = Hutan(0)
        CheckTensuFlag(1) = Hutan(1)
        CheckTensuFlag(2) = Hutan(2)
        CheckTensuFlag(3) = Hutan(3)
        CheckTensuFlag(4) = Hutan(4)
        ' Applies only when lblHokenNo is blank. If there is one public-expense number, or two
        ' whose K1 and K2 claimed points match, slot 0 is forced on and slots 1 and 2 off, while
        ' slots 3 and 4 keep the table value; for example code "R" (slots 1, 2, 3) becomes slots 0
        ' and 3.
        If lblHokenNo.Text = "" Then
            If (lblKouhi1No.Text <> "" And lblKouhi2No.Text = "") Then
                Hutan(0) = True
                Hutan(1) = False
                Hutan(2) = False
            ElseIf (lblKouhi1No.Text <> "" And lblKouhi2No.Text <> "") _
                    AndAlso (lblK1SeikyuTen.Text = lblK2SeikyuTen.Text) Then
                Hutan(0) = True
                Hutan(1) = False
                Hutan(2) = False
            End If
        End If
        '総括表のデータから負担区分を読み込む
        If lblHOSeikyuTen.Text = lblK1SeikyuTen.Text And lblHOSeikyuTen.Text = lblK2SeikyuTen.Text Then
            Hutan(0) = True
            Hutan(1) = False
            Hutan(2) = False
        ElseIf (lblHOSeikyuTen.Text = lblK1SeikyuTen.Text And lblK2SeikyuTen.Text = "") Then
            Hutan(0) = True
            Hutan(1) = False
        End If
        ' The ElseIf chain examines only the first of K2, K3, K4 that is non-empty while Hokenjya
        ' is empty, in that order; if K2 is filled but does not start with "12", K3 and K4 are
        ' never checked.
        If K2Hutanjya <> "" And Hokenjya = "" Then
            If Mid(K2Hutanjya, 1, 2) = "12" Then
                ' The holder one position earlier is tested: K2 starting "12" looks at K1, and a
                ' K1 prefix of "15", "16" or "21" turns slot 0 on and slot 2 off, with other slots
                ' untouched.
                Hutan20K2 = Mid(K1Hutanjya, 1, 2)
                If Hutan20K2 = "15" Or Hutan20K2 = "16" Or Hutan20K2 = "21" Then
                    Hutan(0) = True
                    Hutan(2) = False
                End If
            End If
        ElseIf K3Hutanjya <> "" And Hokenjya = "" Then
            ' Same rule shifted by one: a "12" prefix on K3 with a qualifying K2 prefix turns slot
            ' 0 on and clears slot 3.
            If Mid(K3Hutanjya, 1, 2) = "12" Then
                Hutan20K2 = Mid(K2Hutanjya, 1, 2)
                If Hutan20K2 = "15" Or Hutan20K2 = "16" Or Hutan20K2 = "21" Then
                    Hutan(0) = True
                    Hutan(3) = False
                End If
            End If
        ElseIf K4Hutanjya <> "" And Hokenjya = "" Then
            ' Same rule for K4 against K3, clearing slot 4; this is the last adjustment, so its
            ' result is what Hutan holds when the method returns.
            If Mid(K4Hutanjya, 1, 2) = "12" Then
                Hutan20K2 = Mid(K3Hutanjya, 1, 2)
                If Hutan20K2 = "15" Or Hutan20K2 = "16" Or Hutan20K2 = "21" Then
                    Hutan(0) = True
                    Hutan(4) = False
                End If
            End If
        End If
    End Sub
End Class
