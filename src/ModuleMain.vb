' Holds the program's process-wide state as public fields of a Visual Basic module: name and
' version strings, folder paths, mode flags, option integers with defaults, string tables, running
' totals and filter and check settings. A module's members are shared, so every form and routine
' reads and writes one single copy, and a value stays until something reassigns it. Field
' initializers run once, top to bottom, when any member of the module is first touched. Most
' arrays are declared with small upper bounds such as 1 and must be reallocated with ReDim before
' they can hold more rows.
Imports System.Math

Module ModuleMain
    ''' <summary>
    ''' Both identifying strings are fixed text set at initialization; nothing in this module
    ''' changes them.
    ''' </summary>
    Public ProcName As String = "E-Rezept 2"
    Public ProcVer As String = "2.14.1.1"
    ''' <summary>
    ''' Read from the Windows Forms Application class when the module first initializes, so it keeps
    ''' the startup folder even if the working directory changes later.
    ''' </summary>
    Public ProcPath As String = Application.StartupPath
    Public UpdateMode As Boolean = False

    ''' <summary>
    ''' These three strings have no initializer, so they start as Nothing rather than an empty
    ''' string; code that calls string methods on them before assignment must allow for that.
    ''' </summary>
    Public PPages As String
    Public PRec As String
    Public DADStr As String

    ''' <summary>
    ''' Every folder path defaults to the empty string, so a path test against "" tells whether a
    ''' value has been loaded yet.
    ''' </summary>
    Public NetworkFolder As String = ""
    Public MasterFolder As String = ""
    Public TenkenRezeptFolder As String = ""
    Public SeikyuRezeptFolder As String = ""
    Public SharedFilterFolder As String = ""
    Public UserFilterFolder As String = ""
    Public SaveFolder As String = ""
    ''' <summary>
    ''' Defaults to False, as does UpdateMode; both stay False unless some other code sets them.
    ''' </summary>
    Public SetupFlag As Boolean = False
    Public SMasterFolder As String = ""
    Public STenkenRezeptFolder As String = ""
    Public SSeikyuRezeptFolder As String = ""
    ''' <summary>
    ''' Starts as the text "Admin" rather than empty, so admin behaviour is the default until it is
    ''' overwritten.
    ''' </summary>
    Public UserMode As String = "Admin"

    Public ReadRezeptFlag As Boolean
    ''' <summary>
    ''' In Visual Basic a declaration of (1, 21) gives bounds 0 to 1 and 0 to 21, so each of these
    ''' four tables starts with 2 rows of 22 columns.
    ''' </summary>
    Public TenkenRezeptS(1, 21) As String
    Public TenkenRezeptK(1, 21) As String
    Public SeikyuRezeptS(1, 21) As String
    Public SeikyuRezeptK(1, 21) As String
    ''' <summary>
    ''' Bound 20 gives 21 entries, indices 0 to 20; the second dimension of the tables above runs to
    ''' 21, so a full row copy would need one more slot.
    ''' </summary>
    Public RezeptSBackup(20) As String
    Public RezeptKBackup(20) As String
    ''' <summary>
    ''' Same layout as the tables above but narrower: (1, 11) gives 2 rows of 12 columns, and the
    ''' two backups at bound 10 hold 11 entries each.
    ''' </summary>
    Public TenkenRezeptDS(1, 11) As String
    Public TenkenRezeptDK(1, 11) As String
    Public SeikyuRezeptDS(1, 11) As String
    Public SeikyuRezeptDK(1, 11) As String
    Public RezeptDSBackup(10) As String
    Public RezeptDKBackup(10) As String

    ''' <summary>
    ''' Upper bound 1 means two slots, indices 0 and 1, until a ReDim enlarges it.
    ''' </summary>
    Public ReadRezeptPath(1) As String
    ''' <summary>
    ''' Each counter starts at 0; the Path, Size and Date arrays next to it share the same bounds (0
    ''' to 1), so if they are resized one at a time their indices fall out of step.
    ''' </summary>
    Public RezeptInfoCnt As Integer = 0
    Public RezeptInfoPath(1) As String
    Public RezeptInfoSize(1) As String
    Public RezeptInfoDate(1) As String
    Public CodingCnt As Integer = 0
    Public CodingInfoPath(1) As String
    Public CodingInfoSize(1) As String
    Public CodingInfoDate(1) As String

    ''' <summary>
    ''' Must stay declared above SyobyoTekiyouFPer, because that initializer reads it; if moved
    ''' below, it would read 0 at that moment.
    ''' </summary>
    Public SyobyoTekiyouFSize As Double = 9
    ''' <summary>
    ''' Computed once from SyobyoTekiyouFSize / 9, which is 9 / 9 = 1 with the default, then passed
    ''' to ToRoundUp with 1. Assigning SyobyoTekiyouFSize later does not recompute this field.
    ''' </summary>
    Public SyobyoTekiyouFPer As Double = ToRoundUp(SyobyoTekiyouFSize / 9, 1)
    Public NikkeiWindow As Integer = 0
    Public NikkeiStyle As Integer = 0

    ''' <summary>
    ''' The count starts at 0 while SpecialKaCode already has two slots (bound 1), so the array size
    ''' does not tell how many entries are in use.
    ''' </summary>
    Public SpecialKaCnt As Integer = 0
    Public SpecialKaCode(1) As String
    Public SpecialSetting As Integer = 0
    Public SpecialIDHyphen As Integer = 0
    Public SpecialIDPlace As Integer = 0
    ''' <summary>
    ''' The start and end settings both default to 1, while the other Special integers here default
    ''' to 0.
    ''' </summary>
    Public SpecialIDPlaceSt As Integer = 1
    Public SpecialIDPlaceEd As Integer = 1
    Public SpecialIDNotZeroClear As Integer = 0
    Public SpecialIDUseSearchOnly As Integer = 0
    ''' <summary>
    ''' This run of SpecialMemo options defaults to 1, unlike SpecialMemoReturn just below, which
    ''' defaults to 0.
    ''' </summary>
    Public SpecialMemoSyobyoCode As Integer = 1
    Public SpecialMemoSyobyoKaisi As Integer = 1
    Public SpecialMemoSyobyoTenki As Integer = 1
    Public SpecialMemoSyobyoNoDelete As Integer = 1
    Public SpecialMemoTekiyoHutan As Integer = 1
    Public SpecialMemoTekiyoSinku As Integer = 1
    Public SpecialMemoTekiyoJyun As Integer = 1
    Public SpecialMemoTekiyoSyubetu As Integer = 1
    Public SpecialMemoTekiyoCode As Integer = 1
    Public SpecialMemoTekiyoTenKai As Integer = 1
    Public SpecialMemoReturn As Integer = 0
    Public SpecialFilterNyuTaiin As Integer = 0
    Public SpecialFilterNyuTaiinType As Integer = 0
    Public SpecialStillSyobyoCode As Integer = 0
    Public SpecialCheckLabel As Integer = 0
    Public SpecialHardCopy As Integer = 0
    Public SpecialTenkenKekkaHeight As Integer = 0
    Public SpecialTenkenKekkaAreaDisplay As Integer = 0
    ''' <summary>
    ''' The only SpecialTenkenKekka setting with a nonzero default, 2.
    ''' </summary>
    Public SpecialTenkenKekkaAreaSize As Integer = 2
    ''' <summary>
    ''' A 2 by 2 string table (bounds 0 to 1 each); TenkenKekkaSubItemCnt has no initializer and so
    ''' starts at 0.
    ''' </summary>
    Public TenkenKekka(1, 1) As String
    Public TenkenKekkaStop As Boolean = False
    Public TenkenKekkaSubItemCnt As Integer

    Public SpecialTenkenNenGetu As String = ""
    Public SpecialTenkenSystem As Integer = 0
    ''' <summary>
    ''' Two entries at indices 0 and 1; SpecialTenkenSystem below starts at 0.
    ''' </summary>
    Public TenkenSystemName() As String = {"（利用せず）", "レセプトチェックシステム"}
    Public SpecialTenkenFilePath As String = ""
    Public SpecialTenkenUseEditID As Integer = 0

    ''' <summary>
    ''' The admin, user ID and user ID name settings start at 0, 0 and "".
    ''' </summary>
    Public SpecialAdminMode As Integer = 0
    Public SpecialUserID As Integer = 0
    Public SpecialUserIDName As String = ""

    Public DPCSinku As String = ""
    Public DPCJyunjyo As String = ""
    Public DPCDispDate As String = ""
    ''' <summary>
    ''' Unlike the three DPC strings above it, this one has no initializer and starts as Nothing.
    ''' </summary>
    Public DPCNenGetuNow As String
    ''' <summary>
    ''' Both DPC tables start as 2 by 2 string arrays (bounds 0 to 1).
    ''' </summary>
    Public MstDPCDataA(1, 1) As String
    Public MstDPCDataB(1, 1) As String

    Public UseDPCMaster As String
    Public MasterUseType As Integer
    ''' <summary>
    ''' Bounds (1, 7) give 2 rows of 8 columns.
    ''' </summary>
    Public MasterFile(1, 7) As String
    ''' <summary>
    ''' The year-month and seven path strings start as ""; the seven matching data tables below
    ''' start as 2 by 2.
    ''' </summary>
    Public MstNenGetu As String = ""
    Public MstSPath As String = ""
    Public MstYPath As String = ""
    Public MstTPath As String = ""
    Public MstCPath As String = ""
    Public MstBPath As String = ""
    Public MstZPath As String = ""
    Public MstKPath As String = ""
    Public MstSData(1, 1) As String
    Public MstYData(1, 1) As String
    Public MstTData(1, 1) As String
    Public MstCData(1, 1) As String
    Public MstBData(1, 1) As String
    Public MstZData(1, 1) As String
    Public MstKData(1, 1) As String

    Public RezeNenGetu As String = ""
    ''' <summary>
    ''' Three one-dimensional string arrays of two slots each.
    ''' </summary>
    Public RezeptData(1) As String
    Public CodingData(1) As String
    Public RezeptKakoData(1) As String
    ''' <summary>
    ''' Bounds (1, 45) give 2 rows of 46 columns.
    ''' </summary>
    Public RezeptInfo(1, 45) As String
    Public CodingInfoCnt As Integer = 0
    Public CodingMax As Integer = 0
    Public FCCnt As Integer
    Public FRCnt As Integer
    Public FCPath(1) As String
    Public FRPath(1) As String
    ''' <summary>
    ''' Bounds (1, 13) give 2 rows of 14 columns; CodingInfoCnt and CodingMax both start at 0.
    ''' </summary>
    Public CodingInfo(1, 13) As String
    Public JyuranKikan As Integer = 0
    Public JyuranFlag As Boolean = False
    Public JyuranCnt As Integer = 0
    Public SansyoFlag As Boolean
    Public SansyoCnt As Integer = 0
    Public SansyoName As String = ""
    Public KenNo As String
    Public SearchFlag As Boolean
    Public KikanCode As String
    Public KikanName As String
    Public KikanTel As String
    Public KikanByosyo As Integer = 0
    ''' <summary>
    ''' Integer totals with no initializer start at 0. They are 32-bit, so a sum above
    ''' Integer.MaxValue (2,147,483,647) raises OverflowException unless overflow checks are
    ''' disabled.
    ''' </summary>
    Public TotalKensu As Integer
    Public TotalTensu As Integer
    Public SeikyuNenGetu As String
    Public SyaKoku As String
    Public SyaKokuNow As String
    Public SeikyuNenGetuNew As String
    Public SyukeiCode As String
    Public SyukeiCodeNo As Integer
    ''' <summary>
    ''' Booleans declared without an initializer default to False, so every DispG flag starts off.
    ''' </summary>
    Public DispG120Ten As Boolean
    Public DispG122Ten As Boolean
    Public DispG123Ten As Boolean
    Public DispG124Ten As Boolean
    Public DispG125Ten As Boolean
    Public DispG140Ten As Boolean
    Public DispG142Ten As Boolean
    Public DispG143Ten As Boolean
    Public DispG144Ten As Boolean
    Public DispG210CTen As Boolean
    Public DispG230CTen As Boolean
    Public DispG250Ten As Boolean
    Public CheckRezeptNo As Integer
    ''' <summary>
    ''' Defaults to 0, as do DispMeisaiNo and RezeptMax; CheckRezeptNo and DispRezeptContentsBakNo
    ''' have no initializer but also default to 0.
    ''' </summary>
    Public DispRezeptNo As Integer = 0
    Public DispRezeptContentsBakNo As Integer
    Public DispMeisaiNo As Integer = 0
    Public RezeptMax As Integer = 0

    Public SrcKarteNo As String
    Public SrcName As String
    Public SrcBirth As String
    Public SrcMode As Integer
    Public SrcRezeptNo As Integer
    Public SrcRezeptNoFil As Integer
    Public SBState As String
    Public DPCDate As Integer
    Public DPCAdjustKubun As Integer
    Public GTCheckFlag As Boolean
    Public DPCKeisu As String
    Public CheckDPCSyuSyobyo As Boolean
    Public CheckDPCNyuinKeiki As Boolean
    Public DPCHOTen As Integer
    Public DPCK1Ten As Integer
    Public DPCK2Ten As Integer
    Public DPCK3Ten As Integer
    Public DPCK4Ten As Integer
    ''' <summary>
    ''' Starts at 1, unlike the other Integer fields in this group, which default to 0.
    ''' </summary>
    Public RezeptType As Integer = 1

    ''' <summary>
    ''' Bound 6 gives 7 entries, bound 50 gives 51, and Hutan(5) gives 6 Booleans that start False.
    ''' </summary>
    Public Siin(6) As String
    Public DPCTyosei(50) As String
    Public Hutan(5) As Boolean

    Public FilterSet As Boolean
    Public FilterCnt As Integer
    Public FilterName As String
    Public FilterSeikyu As Integer
    Public FilterNyuGai As Integer
    Public FilterKa As String
    Public FilterKa2Cnt As String
    Public FilterKa2Type As Integer
    ''' <summary>
    ''' The only Filter flag given an explicit default; FilterSet is also False because Booleans
    ''' default to False.
    ''' </summary>
    Public FilterBatFlag As Boolean = False
    Public FilterRojin As Integer
    Public FilterKourei As Integer
    Public FilterTaisyoku As Integer
    Public FilterMisyu As Integer
    ''' <summary>
    ''' Filter strings without initializers start as Nothing, not "", while Filter integers start at
    ''' 0.
    ''' </summary>
    Public FilterKarteIDSt As String
    Public FilterKarteIDEd As String
    Public FilterEditKarteID As Integer
    Public FilterSei As Integer
    Public FilterNenreiSt As Integer
    Public FilterNenreiEd As Integer
    Public FilterHoken As String
    Public FilterHokenJoken As Integer
    Public FilterTenSt As Integer
    Public FilterTenEd As Integer
    Public FilterSyoki As Integer
    Public FilterNikkei As Integer
    Public FilterMemo As Integer
    Public FilterTenken As Integer
    Public FilterTenkenKekka As Integer
    Public FilterHyojyunHutanKubun As String
    Public FilterDPCNyuinKubun As String
    Public FilterTanni As Integer
    Public FilterSyubetu As Integer = 0
    ''' <summary>
    ''' Bounds 1, 2 and 3 give 2, 3 and 4 string slots respectively.
    ''' </summary>
    Public FilterKa2(1) As String
    Public FilterKouhi(2) As String
    Public FilterJiyuu(3) As String
    Public FilterTokki(3) As String

    Public Hokenjya As String
    Public K1Hutanjya As String
    Public K2Hutanjya As String
    Public K3Hutanjya As String
    Public K4Hutanjya As String
    Public K1Jyukyusya As String
    Public K2Jyukyusya As String
    Public K3Jyukyusya As String
    Public K4Jyukyusya As String
    Public K1day As String
    Public K2day As String
    Public K3day As String
    Public K4day As String
    Public KyuWari As String
    ''' <summary>
    ''' These four Integer arrays each hold 6 entries (bound 5), all starting at 0.
    ''' </summary>
    Public FilterItemCount(5) As Integer
    Public FilterJoken(5) As Integer
    Public FilterUnMatch(5) As Integer
    Public FilterExceedDay(5) As Integer
    ''' <summary>
    ''' Five tables of identical shape, 2 rows of 11 columns each.
    ''' </summary>
    Public FilterContents1(1, 10) As String
    Public FilterContents2(1, 10) As String
    Public FilterContents3(1, 10) As String
    Public FilterContents4(1, 10) As String
    Public FilterContents5(1, 10) As String
    ''' <summary>
    ''' Bounds (1, 15) give 2 rows of 16 columns; the comment table below has 11 columns.
    ''' </summary>
    Public FilterData(1, 15) As String
    Public FilterDataComment(1, 10) As String

    ''' <summary>
    ''' Each of these four folder paths starts as "".
    ''' </summary>
    Public OFD_RezeptFolder As String = ""
    Public SFD_RezeptListFolder As String = ""
    Public OSD_MemoFolder As String = ""
    Public SFD_ErrorListFolder As String = ""

    ''' <summary>
    ''' Check options default to 0, except each CheckSyobyoNMonth field, which defaults to 1.
    ''' </summary>
    Public CheckFlag As Integer = 0
    Public CheckHoken As Integer = 0
    Public CheckKouhi As Integer = 0
    Public CheckSyobyo As Integer = 0
    Public CheckSyobyo2 As Integer = 0
    Public CheckSyobyo3 As Integer = 0
    Public CheckSyobyo4 As Integer = 0
    Public CheckSyobyo4Tenki As Integer = 0
    Public CheckSyobyo5 As Integer = 0
    Public CheckSyobyo5Month As Integer = 1
    Public CheckSyobyo5Tenki As Integer = 0
    Public CheckSyobyo6 As Integer = 0
    Public CheckSyobyo6Month As Integer = 1
    Public CheckSyobyo6Tenki As Integer = 0
    Public CheckSyobyo6Str As String = ""
    Public CheckSyobyo6NotStr As String = ""
    Public CheckSyobyo7 As Integer = 0
    Public CheckSyobyo7Month As Integer = 1
    Public CheckSyobyo7Tenki As Integer = 0
    Public CheckSyobyo7Str As String = ""
    Public CheckSyobyo7NotStr As String = ""
    Public CheckSyobyo8 As Integer = 0
    Public CheckSyobyo8Month As Integer = 1
    Public CheckSyobyo8Tenki As Integer = 0
    Public CheckSyobyo8Str As String = ""
    Public CheckSyobyo8NotStr As String = ""
    Public CheckSyobyo9 As Integer = 0
    Public CheckSyobyo9Gairai As Integer = 0
    Public CheckSyobyo9Nyuin As Integer = 0
    ''' <summary>
    ''' Declared as String but initialized with the Integer literal 1, which Visual Basic converts,
    ''' so the field starts as the text "1".
    ''' </summary>
    Public CheckSyobyo9SOFlag As String = 1
    Public CheckCode As Integer = 0
    Public CheckTatekei As Integer = 0
    ''' <summary>
    ''' Both arrays hold 6 entries (indices 0 to 5); the flags start False and the point values
    ''' start 0.
    ''' </summary>
    Public CheckTensuFlag(5) As Boolean
    Public CheckTensu(5) As Integer
    Public CheckComment As Integer = 0
    Public CommentErrorNow As Integer = 0
    ''' <summary>
    ''' Bound 4 gives 5 string slots.
    ''' </summary>
    Public KouhiTaisyo(4) As String

    ''' <summary>
    ''' The only total array typed Integer, so its 6 entries start at 0.
    ''' </summary>
    Public G110TenKei(5) As Integer
    ''' <summary>
    ''' Object arrays of 6 entries whose elements start as Nothing, not 0, so code must handle
    ''' Nothing when it first reads them. Operations on Object values are resolved at run time.
    ''' </summary>
    Public G120TenKei(5) As Object
    Public G122TenKei(5) As Object
    Public G123TenKei(5) As Object
    Public G124TenKei(5) As Object
    Public G125TenKei(5) As Object
    Public G130TenKei(5) As Object
    Public G140TenKei(5) As Object
    Public G142TenKei(5) As Object
    Public G143TenKei(5) As Object
    Public G144TenKei(5) As Object
    Public G145TenKei(5) As Object
    Public G146TenKei(5) As Object
    Public G210TenKei(5) As Object
    Public G210CTenKei(5) As Object
    Public G220TenKei(5) As Object
    Public G230TenKei(5) As Object
    Public G230CTenKei(5) As Object
    Public G250TenKei(5) As Object
    Public G260TenKei(5) As Object
    Public G270TenKei(5) As Object
    Public G311TenKei(5) As Object
    Public G321TenKei(5) As Object
    Public G331TenKei(5) As Object
    Public G400TenKei(5) As Object
    Public G400YTenKei(5) As Object
    Public G500TenKei(5) As Object
    Public G500YTenKei(5) As Object
    Public G600TenKei(5) As Object
    Public G600YTenKei(5) As Object
    Public G700TenKei(5) As Object
    Public G700YTenKei(5) As Object
    Public G800STenKei(5) As Object
    Public G800TenKei(5) As Object
    Public G800YTenKei(5) As Object
    Public N110TenKei(5) As Object
    Public N130TenKei(5) As Object
    Public N140TenKei(5) As Object
    Public N210TenKei(5) As Object
    Public N220TenKei(5) As Object
    Public N230TenKei(5) As Object
    Public N240TenKei(5) As Object
    Public N260TenKei(5) As Object
    Public N270TenKei(5) As Object
    Public N280TenKei(5) As Object
    Public N311TenKei(5) As Object
    Public N321TenKei(5) As Object
    Public N331TenKei(5) As Object
    Public N400TenKei(5) As Object
    Public N400YTenKei(5) As Object
    Public N500TenKei(5) As Object
    Public N500YTenKei(5) As Object
    Public N600TenKei(5) As Object
    Public N600YTenKei(5) As Object
    Public N700TenKei(5) As Object
    Public N700YTenKei(5) As Object
    Public N800TenKei(5) As Object
    Public N800YTenKei(5) As Object
    Public N9031TenKei(5) As Object
    Public N9032TenKei(5) As Object
    Public N9033TenKei(5) As Object
    Public N9034TenKei(5) As Object
    Public N9035TenKei(5) As Object
    Public N9039TenKei(5) As Object
    ''' <summary>
    ''' KasanNow, KasanTotal and HyojyunHutan are Integer arrays of 6 entries starting at 0, amid
    ''' Object arrays that start as Nothing.
    ''' </summary>
    Public KasanNow(5) As Integer
    Public KasanTotal(5) As Integer
    Public N920TenKei(5) As Object
    Public HyojyunHutan(5) As Integer

    ''' <summary>
    ''' G110Kai is an Integer that starts at 0; the Object fields after it start as Nothing.
    ''' </summary>
    Public G110Kai As Integer
    Public G120Ten As Object
    Public G120Kai As Object
    Public G122Ten As Object
    Public G122Kai As Object
    Public G123Ten As Object
    Public G123Kai As Object
    Public G124Ten As Object
    Public G124Kai As Object
    Public G125Ten As Object
    Public G125Kai As Object
    Public G140Ten As Object
    Public G140Kai As Object
    Public G142Ten As Object
    Public G142Kai As Object
    Public G143Ten As Object
    Public G143Kai As Object
    Public G144Ten As Object
    Public G144Kai As Object
    Public G210Tan As Object
    Public G210CTen As Object
    Public G210CKai As Object
    Public G220Tan As Object
    Public G230Tan As Object
    Public G230CTen As Object
    Public G230CKai As Object
    Public G250Ten As Object
    Public G250Kai As Object
    Public G260Kai As Object
    Public G311Kai As Object
    Public G321Kai As Object
    Public G331Kai As Object
    Public G400Kai As Object
    Public G500Kai As Object
    Public G600Kai As Object
    Public G700Kai As Object
    Public G800SKai As Object
    Public N110Kai As Object
    Public N210Tan As Object
    Public N220Tan As Object
    Public N230Tan As Object
    Public N240Day As Object
    Public N260Day As Object
    Public N311Kai As Object
    Public N321Kai As Object
    Public N331Kai As Object
    Public N400Kai As Object
    Public N500Kai As Object
    Public N600Kai As Object
    Public N700Kai As Object
    ''' <summary>
    ''' The only String in this block; it starts as Nothing.
    ''' </summary>
    Public NNyuinDay As String
    Public N9031Ten As Object
    Public N9031Day As Object
    Public N9032Ten As Object
    Public N9032Day As Object
    Public N9033Ten As Object
    Public N9033Day As Object
    Public N9034Ten As Object
    Public N9034Day As Object
    Public N9035Ten As Object
    Public N9035Day As Object
    ''' <summary>
    ''' An Integer with no initializer, so it starts at 0.
    ''' </summary>
    Public N970SKijyun As Integer
    ''' <summary>
    ''' With no explicit values, the members number from 0: FOOD_K is 0, FOOD_A 1, FOOD_B 2, FOOD_C
    ''' 3 and FOOD_D 4.
    ''' </summary>
    Public Enum RekiKijyun
        FOOD_K
        FOOD_A
        FOOD_B
        FOOD_C
        FOOD_D
    End Enum
    ''' <summary>
    ''' Integer fields that start at 0, as do the two flags and the error count that close the
    ''' module.
    ''' </summary>
    Public N970A1Yen As Integer
    Public N970A1Kai As Integer
    Public N970A2Yen As Integer
    Public N970A2Kai As Integer
    Public N970A3Yen As Integer
    Public N970A3Day As Integer
    Public N970A4Yen As Integer
    Public N970A4Day As Integer
    Public N970B1Yen As Integer
    Public N970B1Kai As Integer
    Public N970B2Yen As Integer
    Public N970B2Kai As Integer
    Public NGenmenFlag As Integer
    Public NHyojyunHutanFlag As Integer
    Public ErrorCheckSyobyoCnt As Integer
End Module
