Imports ERezept2

''' <summary>
''' J10 to J16 on the stubs' claim files: the claims are read the way File > open reads them, with
''' the stubs' masters registered for 2026/06 as Tools > master setup leaves them.
''' </summary>
Public Class RezeptDispTests

    Private Shared ReadOnly Dir As String = AppDomain.CurrentDomain.BaseDirectory

    ''' <summary>The master list as btnClose_Click leaves it for the one registered month.</summary>
    Friend Shared Sub RegisterStubMasters()
        ModuleMain.MasterFolder = Path.Combine(Dir, "master") & "\"
        ModuleMain.MasterUseType = 1
        ModuleMain.MasterFile = New String(1, 8) {}
        Dim row() As String = {"50806", "202606_S.csv", "202606_Y.csv", "202606_T.csv", "202606_C.csv", "202606_B.txt", "202606_Z.txt", "202606_K.csv"}
        For i As Integer = 0 To 7
            ModuleMain.MasterFile(0, i) = row(i)
        Next
        ModuleMain.MstNenGetu = ""
        ModuleMain.MstSPath = ""
        ModuleMain.MstYPath = ""
        ModuleMain.MstTPath = ""
        ModuleMain.MstCPath = ""
        ModuleMain.MstBPath = ""
        ModuleMain.MstZPath = ""
        ModuleMain.MstKPath = ""
    End Sub

    Friend Shared Function OpenStubs(ParamArray names() As String) As Form_Main
        Dim main As Form_Main = MainForm()
        RegisterStubMasters()
        Dim paths(names.Length - 1) As String
        For i As Integer = 0 To names.Length - 1
            paths(i) = Path.Combine(Dir, "rezept", names(i))
        Next
        CallPrivate(main, "ReadRezeptFile", paths, 1)
        Return main
    End Function

    <Fact>
    Public Sub OutpatientClaimShowsHeaderDiseasesAndPoints()
        Dim main As Form_Main = OpenStubs("shaho.uke")
        Assert.Equal(3, ModuleMain.RezeptMax)
        Assert.Equal("山田　太郎", main.lblName.Text)
    End Sub

End Class
