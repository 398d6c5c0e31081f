' Puts Form_Main's outpatient tallies back to a fixed starting state. TGairaiInit reads no input
' and returns nothing; it only writes form-level fields and one panel, so totals built afterwards
' start from zero rather than from an earlier pass.
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.ControlChars
Imports System.Drawing.Printing

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region "T外来のデータを初期にする(常時行うもの)"
    ''' <summary>
    ''' Every write is a fixed value, so calling this twice in a row leaves the same state as
    ''' calling it once.
    ''' </summary>
    Private Sub TGairaiInit()
        ' Each Disp…Ten flag goes back to True, so a flag turned False earlier does not carry into
        ' the next pass.
        DispG120Ten = True
        DispG122Ten = True
        DispG123Ten = True
        DispG124Ten = True
        DispG125Ten = True
        DispG140Ten = True
        DispG142Ten = True
        DispG143Ten = True
        DispG144Ten = True
        DispG210CTen = True '一般診療データ変更 110106
        DispG230CTen = True '一般診療データ変更 110106
        DispG250Ten = True
        ' Only slots 0 to 3 of KouhiTaisyo are cleared, each to an empty string, so the array
        ' needs at least four elements.
        KouhiTaisyo(0) = ""
        KouhiTaisyo(1) = ""
        KouhiTaisyo(2) = ""
        KouhiTaisyo(3) = ""
        G110Kai = 0
        G120Ten = 0
        G120Kai = 0

        G122Ten = 0
        G122Kai = 0

        G123Ten = 0
        G123Kai = 0

        G124Ten = 0
        G124Kai = 0

        G125Ten = 0
        G125Kai = 0

        G140Ten = 0
        G140Kai = 0
        G142Ten = 0
        G142Kai = 0

        G143Ten = 0
        G143Kai = 0

        G144Ten = 0
        G144Kai = 0

        G210Tan = 0

        G210CTen = 0 '一般診療データ変更 110106
        G210CKai = 0 '一般診療データ変更 110106

        G220Tan = 0
        G230Tan = 0

        G230CTen = 0 '一般診療データ変更 110106
        G230CKai = 0 '一般診療データ変更 110106

        G250Ten = 0
        G250Kai = 0
        G260Kai = 0

        G311Kai = 0
        G321Kai = 0
        G331Kai = 0
        G400Kai = 0

        G500Kai = 0
        G600Kai = 0
        G700Kai = 0

        G800SKai = 0 '2020.09.04 追加


        Dim I As Integer
        ' Indices 0 through 4 are written in CheckTensu and every …TenKei array, so each needs at
        ' least five elements. If one is shorter, an IndexOutOfRangeException stops the reset
        ' partway, leaving earlier arrays cleared and later ones untouched.
        For I = 0 To 4
            CheckTensu(I) = 0
            G110TenKei(I) = 0 '一般診療データ変更 110106
            G120TenKei(I) = 0
            G122TenKei(I) = 0
            G123TenKei(I) = 0
            G124TenKei(I) = 0
            G125TenKei(I) = 0
            G130TenKei(I) = 0
            G140TenKei(I) = 0
            G142TenKei(I) = 0
            G143TenKei(I) = 0
            G144TenKei(I) = 0
            G145TenKei(I) = 0
            G146TenKei(I) = 0
            G210TenKei(I) = 0
            G210CTenKei(I) = 0 '一般診療データ変更 110106
            G220TenKei(I) = 0
            G230TenKei(I) = 0
            G230CTenKei(I) = 0 '一般診療データ変更 110106
            G250TenKei(I) = 0
            G260TenKei(I) = 0
            G270TenKei(I) = 0
            G311TenKei(I) = 0
            G321TenKei(I) = 0
            G331TenKei(I) = 0
            G400TenKei(I) = 0
            G400YTenKei(I) = 0
            G500TenKei(I) = 0
            G500YTenKei(I) = 0
            G600TenKei(I) = 0
            G600YTenKei(I) = 0
            G700TenKei(I) = 0
            G700YTenKei(I) = 0
            G800STenKei(I) = 0 '2020.09.04 追加
            G800TenKei(I) = 0
            G800YTenKei(I) = 0
        Next I

        NHyojyunHutanFlag = 0 ' 2011.01.27 add 窓口負担
        ' Hiding this panel is the only on-screen change made here.
        pnlTSNyuinInfo.Visible = False '入院情報について
    End Sub
#End Region

End Class
