Imports System.IO
Imports System.Reflection

' Capital, O&M and decommissioning costs stored by the program's case and library writers come
' back unchanged through its readers, for every facility and along other writer branches each.
Public Class CostReaderTests
    ''' <summary>
    ''' Install folder of the program; the shipped default tables and the DataBase library folders
    ''' are found under it.
    ''' </summary>
    Private ReadOnly Dir As String = Global.HEEP.My.MyProject.Application.Info.DirectoryPath
    Private ReadOnly Names As String() = {"NPP", "H2GP", "H2S", "H2T"}

    ' A new case as the splash starts one (shipped fiscal data and schedule, then the defaults),
    ' with CurExR 2 and costs that send each facility through other writer branches.
    Private Sub NewCaseWithCosts()
        ' File 1 is opened by this assembly and lent to the program so that Read_CostGen reads
        ' from it. It is taken back before FileClose, so the program holds no stream once the file
        ' is closed.
        FileOpen(1, Dir & "\GC_Default.dbf", OpenMode.Input) : Lend(True) : Read_CostGen() : Lend(False) : FileClose(1)
        FileOpen(1, Dir & "\TS_Default.dbf", OpenMode.Input) : Lend(True) : Read_TimeSchedule() : Lend(False) : FileClose(1)
        ' Defaults go on top of the fiscal data and schedule, in the same order as a new case.
        Defaults()
        CurExR = 2
        CapCostVal_NPP = 1 : OptCapCost_NPP = 1 : NMHCC_NPP = 1 : MHCCD_NPP(1) = "Civil" : NSHCC_NPP(1) = 2
        SHCCD_NPP(1, 1) = "Site" : SHCCCost_NPP(1, 1) = 1000 : SHCCD_NPP(1, 2) = "Building" : SHCCCost_NPP(1, 2) = 3000
        OptOMC_NPP = 1 : NMHOM_NPP = 2
        For i = 1 To 2
            NSHOM_NPP(i) = 2 : SHOMD_NPP(i, 1) = "Refurbishment" : SHOMCost_NPP(i, 1) = 50 * i : SHOMCost_NPP_Ele(i, 1) = 10
            SHOMD_NPP(i, 2) = "Staff" : SHOMCost_NPP(i, 2) = 30 : SHOMCost_NPP_IH(i, 2) = 4
        Next
        OptDCC_NPP = 0 : DCRefYr_NPP = 2030 : SpDCCost_NPP = 0.25 : SpDCCost_NPP_Ele = 0.5
        CapCostVal_H2GP = 1 : OptCapCost_H2GP = 0 : SpCapCost_H2GP = 700 : OptIDC_H2GP = 1
        OptOMC_H2GP = 0 : OMECostVal_H2GP = 1 : OptECostCal_H2GP = 1 : OMECost_H2GP = 40 : SpOMCost_H2GP = 0.03
        H2GOMTheCost = 6 : H2GOMEleCost = 8
        OptDCC_H2GP = 1 : NMHDC_H2GP = 1 : NSHDC_H2GP(1) = 2 : SHDCD_H2GP(1, 1) = "Dismantle" : SHDCCost_H2GP(1, 1) = 200
        SHDCD_H2GP(1, 2) = "Waste" : SHDCCost_H2GP(1, 2) = 300
        H2StoreMethod = 1 : CapCostVal_H2S = 1 : OptCapCost_H2S = 0 : H2SRefLiqCost = 900 : H2SRefDewSize = 12 : H2SDewSizeExp = 0.5
        OptOMC_H2S = 0 : OMECostVal_H2S = 1 : OptECostCal_H2S = 0 : H2SOMThER = 3 : H2SOMCWR = 0.5
        OptDCC_H2S = 1 : NMHDC_H2S = 1 : NSHDC_H2S(1) = 1 : SHDCD_H2S(1, 1) = "Tanks" : SHDCCost_H2S(1, 1) = 64
        ' With CapCostVal_H2T 0, transport capital is the typed total 5000 rather than a sum of
        ' heads.
        H2TTy = 1 : CapCostVal_H2T = 0 : TotalCC_H2T = 5000
        OptOMC_H2T = 1 : NMHOM_H2T = 1 : NSHOM_H2T(1) = 1 : SHOMD_H2T(1, 1) = "Trucks" : SHOMCost_H2T(1, 1) = 90
        OptDCC_H2T = 0 : SpDCCost_H2T = 0.125
    End Sub

    ''' <summary>
    ''' Used for setup and again to reset before reading, so every later assertion must come from
    ''' what was read.
    ''' </summary>
    Private Sub Defaults()
        Assign_Default_Values_NPP() : Assign_Default_Values_H2GP() : Assign_Default_Values_H2S() : Assign_Default_Values_H2T()
    End Sub

    ' The VB runtime keeps file numbers per assembly: file 1 opened here is lent to the program's
    ' table (and taken back), as StoreCase and cmdReadCase_Click open the .cas file their dialogs name.
    Private Sub Lend(ByVal Open As Boolean)
        ' The members reached belong to the VB runtime and are not public, so every binding kind
        ' is searched.
        Const BF = BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic
        Dim PD = GetType(FileSystem).Assembly.GetType("Microsoft.VisualBasic.CompilerServices.ProjectData")
        Dim Project = PD.GetMethod("GetProjectData", BF).Invoke(Nothing, Nothing)
        ' Each assembly has its own file table; one is fetched for the tests and one for the
        ' program.
        Dim Mine = PD.GetMethod("GetAssemblyData", BF).Invoke(Project, {GetType(CostReaderTests).Assembly})
        Dim Program = PD.GetMethod("GetAssemblyData", BF).Invoke(Project, {GetType(frmMainPage).Assembly})
        ' On Open the program's channel 1 gets this assembly's channel object. Otherwise it is set
        ' to Nothing, so only the test's FileClose(1) closes the stream.
        Program.GetType().GetMethod("SetChannelObj", BF).Invoke(Program, {1, If(Open, Mine.GetType().GetMethod("GetChannelObj", BF).Invoke(Mine, {1}), Nothing)})
    End Sub

    ' What StoreCase writes when every facility is checked.
    Private Sub WriteCaseFile(ByVal File As String)
        FileOpen(1, File, OpenMode.Output) : Lend(True)
        For i = 0 To 3 : PrintLine(1, 1) : Next
        UpDB_CostGen() : PrintLine(1, N_Dep) : UpDB_TimeSchedule()
        ' The file is sequential, so this order must match the reader call for call. Moving one
        ' writer would shift every later field into the wrong variable.
        UpDB_TechDet_NPP() : UpDB_CapCost_NPP() : UpDB_FuelCost_FE() : UpDB_FuelCost_BE() : UpDB_ConsumCost_NPP() : UpDB_OM_NPP() : UpDB_DC_NPP()
        UpDB_TechDet_H2GP() : UpDB_CapCost_H2GP() : UpDB_ConsumCost_H2GP() : UpDB_OM_H2GP() : UpDB_DC_H2GP()
        UpDB_TechDet_H2S() : UpDB_CapCost_H2S() : UpDB_ConsumCost_H2S() : UpDB_OM_H2S() : UpDB_DC_H2S()
        UpDB_TechDet_H2T() : UpDB_CapCost_H2T() : UpDB_ConsumCost_H2T() : UpDB_OM_H2T() : UpDB_DC_H2T()
        UpDB_ByProdCost_H2GP()
        Lend(False) : FileClose(1)
    End Sub

    ' What cmdReadCase_Click reads from such a file.
    Private Sub ReadCaseFile(ByVal File As String)
        FileOpen(1, File, OpenMode.Input) : Lend(True)
        For i = 0 To 3 : Input(1, Facility(i)) : Next
        Read_CostGen() : Input(1, N_Dep) : Read_TimeSchedule()
        Read_TechDet_NPP() : Read_CapCost_NPP() : Read_FuelCost() : Read_FuelCost_BE() : Read_ConsumCost_NPP() : Read_OMCost_NPP() : Read_DecomCost_NPP()
        Read_TechDet_H2GP() : Read_CapCost_H2GP() : Read_ConsumCost_H2GP() : Read_OMCost_H2GP() : Read_DecomCost_H2GP()
        Read_TechDet_H2S() : Read_CapCost_H2S() : Read_ConsumCost_H2S() : Read_OMCost_H2S() : Read_DecomCost_H2S()
        Read_TechDet_H2T() : Read_CapCost_H2T() : Read_ConsumCost_H2T() : Read_OMCost_H2T() : Read_DecomCost_H2T()
        Read_ByProdCost_H2GP()
        Lend(False) : FileClose(1)
    End Sub

    ' The readers convert the money back (CurExR 2), rebuild the head totals the files leave out,
    ' and set each facility's store flags.
    Private Sub AssertReadBack()
        ' Expected values are those set in NewCaseWithCosts; the head totals are sums the file
        ' does not hold.
        Assert.Equal(3000.0!, SHCCCost_NPP(1, 2))
        Assert.Equal(4000.0!, MHCCCost_NPP(1))
        Assert.Equal(4000.0!, TotalCC_NPP)
        Assert.Equal(130.0!, MHOMCost_NPP(2))
        Assert.Equal(4.0!, MHOMCost_NPP_IH(1))
        Assert.Equal(0.25!, SpDCCost_NPP)
        Assert.Equal(700.0!, SpCapCost_H2GP)
        Assert.Equal(500.0!, MHDCCost_H2GP(1))
        Assert.Equal(900.0!, H2SRefLiqCost)
        Assert.Equal(5000.0!, TotalCC_H2T)
        Assert.Equal(90.0!, MHOMCost_H2T(1))
        Assert.True(CCStore_NPP And OMCStore_NPP And DCStore_NPP And CCStore_H2GP And OMCStore_H2GP And DCStore_H2GP)
        Assert.True(CCStore_H2S And OMCStore_H2S And DCStore_H2S And CCStore_H2T And OMCStore_H2T And DCStore_H2T)
    End Sub

    ' The capital, O&M and decommissioning sections alone, as the case writers print them.
    Private Function CostSections() As String
        ' A fresh temp file per call, so the before and after texts are independent.
        Dim F = Path.GetTempFileName()
        FileOpen(1, F, OpenMode.Output) : Lend(True)
        ' Only cost writers are used, so technical, fuel and consumable sections stay out of the
        ' comparison.
        UpDB_CapCost_NPP() : UpDB_OM_NPP() : UpDB_DC_NPP() : UpDB_CapCost_H2GP() : UpDB_OM_H2GP() : UpDB_DC_H2GP()
        UpDB_CapCost_H2S() : UpDB_OM_H2S() : UpDB_DC_H2S() : UpDB_CapCost_H2T() : UpDB_OM_H2T() : UpDB_DC_H2T()
        Lend(False) : FileClose(1)
        Return File.ReadAllText(F)
    End Function

    <Fact>
    Public Sub CaseReadBackGivesTheStoredCosts()
        Dim A = Path.GetTempFileName()
        Ui.Run(Sub()
                   NewCaseWithCosts() : WriteCaseFile(A)
                   Dim Stored = CostSections()
                   ' Defaults plus cleared data status, so nothing asserted afterwards can survive
                   ' from before the read.
                   Defaults() : Initiate_NPP_Data_Status() : Initiate_H2GP_Data_Status() : Initiate_H2S_Data_Status() : Initiate_H2T_Data_Status()
                   ReadCaseFile(A)
                   AssertReadBack()
                   ' Every field came back in its place: the sections print as stored, and the
                   ' by-product block after all four facilities still reads.
                   Assert.Equal(Stored, CostSections())
                   Assert.True(BPCStore_H2GP)
               End Sub)
    End Sub

    ' Each facility's library as CmdUpDBMain writes it, into the folder it makes.
    Private Sub WriteLibraries(ByVal Name As String)
        ' All four library names are the same, so each facility writes into its own subfolder
        ' called Name.
        DBName_NPP = Name : DBName_H2GP = Name : DBName_H2S = Name : DBName_H2T = Name
        For Each F In Names
            ' The writers need the folders to exist; CreateDirectory does nothing when one already
            ' exists.
            Directory.CreateDirectory(Path.Combine(Dir, "DataBase", F, Name))
        Next
        Update_NPP_TechDB() : Update_NPP_CCDB() : Update_NPP_FCFEDB() : Update_NPP_FCBEDB() : Update_NPP_ConCDB() : Update_NPP_OMDB() : Update_NPP_DCDB()
        Update_H2GP_TechDB() : Update_H2GP_CCDB() : Update_H2GP_ConCDB() : Update_H2GP_OMDB() : Update_H2GP_DCDB()
        Update_H2S_TechDB() : Update_H2S_CCDB() : Update_H2S_ConCDB() : Update_H2S_OMDB() : Update_H2S_DCDB()
        Update_H2T_TechDB() : Update_H2T_CCDB() : Update_H2T_ConCDB() : Update_H2T_OMDB() : Update_H2T_DCDB()
    End Sub

    <Fact>
    Public Sub LibraryChosenInTheListGivesTheStoredCosts()
        For Each F In Names
            For Each N In {"CostReaderA", "CostReaderB"}
                ' Folders from any earlier run are removed, so the lists hold only what this test
                ' writes.
                If Directory.Exists(Path.Combine(Dir, "DataBase", F, N)) Then Directory.Delete(Path.Combine(Dir, "DataBase", F, N), True)
            Next
        Next
        Ui.StartProgram()
        Ui.Run(Sub()
                   Dim Main = Global.HEEP.My.MyProject.Forms.frmMainPage
                   ' The same flags as a new case before the page is shown.
                   BuildNewCase = True : ReadCase = False
                   Ui.ShowPage(Main)
                   NewCaseWithCosts() : WriteLibraries("CostReaderA")
                   Defaults() : Initiate_NPP_Data_Status() : Initiate_H2GP_Data_Status() : Initiate_H2S_Data_Status() : Initiate_H2T_Data_Status()
                   ' ShowFolderList fills the four lists. Choosing CostReaderA in each list is
                   ' what loads the libraries that AssertReadBack then checks.
                   ShowFolderList()
                   For i = 0 To 3
                       Main.LstDBList(i).SelectedIndex = Main.LstDBList(i).Items.IndexOf("CostReaderA")
                   Next
                   AssertReadBack()
                   ' The values just read are written again, this time as library B.
                   WriteLibraries("CostReaderB")
               End Sub)
        For Each F In Names
            For Each Kind In {"_CC", "_OM", "_DC"}
                Dim A = Path.Combine(Dir, "DataBase", F, "CostReaderA", "CostReaderA" & Kind & F & ".dbf")
                ' Replace changes both the folder and the file name. Equal text means a write,
                ' read and write again lost nothing in each facility's capital, O&M and
                ' decommissioning files.
                Assert.Equal(File.ReadAllText(A), File.ReadAllText(A.Replace("CostReaderA", "CostReaderB")))
            Next
        Next
    End Sub
End Class
