''' <summary>
''' Holds the program's shared state as module-level fields: each exists once, is allocated before
''' first use, and can be read or written from any code in the project without naming the module.
''' Most fields come in parallel families marked _NPP, _H2GP, _H2S and _H2T, and each family repeats
''' the same kinds of members: schedule years and counts, financing rates, description/cost table
''' arrays, and result Singles. Array bounds in VB are inclusive, so a field declared X(100) holds
''' 101 elements indexed 0 to 100. Nothing here assigns a value, so apart from the constant every
''' field begins at its type default (0, False or Nothing) until other code sets it. Callers must
''' therefore store a value before they read it.
''' </summary>
Module Module1Declarations

    ''' <summary>
    ''' Both names get MsgBoxResult because, in VB.NET, one As clause types every name listed before
    ''' it. They can hold what MsgBox returns and be compared with members such as MsgBoxResult.Yes.
    ''' </summary>
    Public R, Reply As MsgBoxResult
    ''' <summary>
    ''' Like every Boolean in this module, these flags read False until some routine sets them.
    ''' </summary>
    Public MainPageLoaded, FormMainPageLoad, GoBack As Boolean
    Public TableOK, TSStore, GCStore As Boolean
    Public NoDataStored, StoreData As Boolean
    ''' <summary>
    ''' The NPP, H2S and H2T families each have nine of these store flags, spread over two
    ''' declarations. The H2GP set has ten, because it adds BPCStore_H2GP.
    ''' </summary>
    Public GCStore_NPP, TSStore_NPP, TDStore_NPP, CCStore_NPP As Boolean
    Public FEFCStore_NPP, BEFCStore_NPP, ConsCStore_NPP, OMCStore_NPP, DCStore_NPP As Boolean

    Public GCStore_H2GP, TSStore_H2GP, TDStore_H2GP, CCStore_H2GP As Boolean
    Public FEFCStore_H2GP, BEFCStore_H2GP, BPCStore_H2GP, ConsCStore_H2GP, OMCStore_H2GP, DCStore_H2GP As Boolean

    Public GCStore_H2S, TSStore_H2S, TDStore_H2S, CCStore_H2S As Boolean
    Public FEFCStore_H2S, BEFCStore_H2S, ConsCStore_H2S, OMCStore_H2S, DCStore_H2S As Boolean

    Public GCStore_H2T, TSStore_H2T, TDStore_H2T, CCStore_H2T As Boolean
    Public FEFCStore_H2T, BEFCStore_H2T, ConsCStore_H2T, OMCStore_H2T, DCStore_H2T As Boolean

    ''' <summary>
    ''' These calculation flags are declared per item rather than per family: five carry _H2S names,
    ''' and four carry H2T names, including one for O&amp;M.
    ''' </summary>
    Public CC_H2SDeW_Cal, CC_H2SComp_Cal, CC_H2STank_Cal, CC_H2SLiq_Cal, CC_H2SHyd_Cal As Boolean
    Public CC_H2TComp_Cal, CC_H2TPipe_Cal, CC_H2TVeh_Cal, OMC_H2TVeh_Cal As Boolean

    ''' <summary>
    ''' All three are Object, while ResHeight beside them is Short. Arithmetic mixing them is
    ''' resolved at run time through late binding, and any number stored in one of these is boxed.
    ''' </summary>
    Public PauseTime, StartTime, ResWidth As Object
    Public ResHeight, HelpID As Short
    ''' <summary>
    ''' Both arrays have bound 30, so they have 31 slots each, and one index from 0 to 30 can
    ''' address a type and its rate together. Any index above 30 throws IndexOutOfRangeException.
    ''' </summary>
    Public CurType(30) As String
    Public CurType_ExRate(30) As Single
    Public Ncur As Integer
    Public Cur As String
    ''' <summary>
    ''' Single keeps about seven significant digits, so an exchange rate stored here is rounded to
    ''' that precision.
    ''' </summary>
    Public CurExR As Single
    Public CurSelect As Boolean
    ''' <summary>
    ''' Each family has its own suffixed copy of these rates, such as InflR_NPP or DiscR_N_H2GP.
    ''' Nothing in this module links the copies, so each one holds only what is assigned to it
    ''' directly.
    ''' </summary>
    Public InflR, DiscR_R, DiscR_N As Single
    Public TaxR As Single
    Public N_Dep As Integer
    Public ROE, Eqt, Dbt, BorrowInt As Single
    Public BorrowretYrs As Integer
    ''' <summary>
    ''' RealRates is an Integer rather than a Boolean, so it can carry more than two states.
    ''' </summary>
    Public RealRates As Integer
    Public Y_OpEnd, Y_ConsStart, Y_OpStart, Y_DecomStart, Y_SiteClose As Integer
    ''' <summary>
    ''' The array has 101 slots. N_RefurYrs is a separate Integer and nothing here caps it at 100,
    ''' so indexing by a count above 100 throws.
    ''' </summary>
    Public Y_RefurYrs(100) As Integer
    Public N_Cool, N_Op, N_Const, N_FuelFab, N_Decom, N_ILWCool, N_SpFuelCool, N_HLWCool, N_LLWCool As Integer
    Public N_Refur, N_RefurYrs As Integer

    ''' <summary>
    ''' These names are Object, so member calls on them bind at run time and need Option Strict Off.
    ''' A misspelt member therefore fails only when the call actually runs.
    ''' </summary>
    Public s, f1, fs, f, fc As Object

    ''' <summary>
    ''' Each Short count is declared alongside a Folder_ array of bound 25, which has 26 slots (0 to
    ''' 25). Short allows values up to 32,767, far more than the arrays can hold.
    ''' </summary>
    Public NFolders_H2S As Short
    Public NFolders_NPP As Short
    Public NFolders_H2GP As Short
    Public NFolders_H2T As Short
    Public NFile As Short
    Public Folder_NPP(25) As String
    Public Folder_H2GP(25) As String
    Public Folder_H2S(25) As String
    Public Folder_H2T(25) As String
    ''' <summary>
    ''' String fields start as Nothing, not as a text value, until assigned.
    ''' </summary>
    Public DBName_H2T As String
    Public DBName_NPP As String
    Public DBName_H2GP As String
    Public DBName_H2S As String
    ''' <summary>
    ''' The bound of 5 gives six Integer slots.
    ''' </summary>
    Public NPPOthUtil(5) As Integer
    Public NewDB_NPP As Boolean
    Public NewDB_H2GP As Boolean
    Public NewDB_H2S As Boolean
    Public NewDB_H2T As Boolean
    Public FileExis As Boolean
    Public FolderExist As Boolean
    Public BuildNewCase As Boolean
    Public ReadCase As Boolean
    Public CaseFile As String
    Public DBUtil_NPP As Integer
    Public DBUtil_H2GP As Integer
    Public DBUtil_H2S As Integer
    Public DBUtil_H2T As Integer
    ''' <summary>
    ''' Two As clauses on one declaration give Iplant the Integer type and pt the String type.
    ''' </summary>
    Public Iplant As Integer, pt As String
    ''' <summary>
    ''' These NPP operating figures are independent Singles. No relation among them is enforced
    ''' here, so any derived figure must be recomputed by the code that uses it.
    ''' </summary>
    Public CapFactor_NPP As Single
    Public AvailFactor_NPP As Single
    Public Efficiency_NPP As Single
    Public DisHeat As Single
    Public EleGrid As Single
    Public DesalWater As Single
    Public IndHeat As Single
    Public Power_Th As Single
    Public Power_E As Single
    Public PowerThforH2Gen As Single
    Public NU_NPP As Integer
    Public ReactorType As String
    Public ReactorClass As String
    Public PowerEforH2Gen As Single

    Public PowerTh_H2GP As Single
    Public PowerE_NonProcess As Single

    Public H2GP_TotalEnergy_Th As Single
    Public H2GPowerFraction_Th As Single
    Public H2GP_TotalEnergy_E As Single
    Public ThEFromNPP_H2GP As Single
    Public EEFromNPP_H2GP As Single
    Public H2GenCap As Single
    Public CapFactor_H2GP As Single
    Public AvailFactor_H2GP As Single
    Public Efficiency_H2GP As Single
    Public H2GenCap_Rated As Single
    Public NU_H2GP As Integer
    ''' <summary>
    ''' Both names are Integer because they share the trailing As clause.
    ''' </summary>
    Public H2GPLoc, H2GProc As Integer

    Public H2StoreMethod As Integer
    Public H2SLoc As Integer
    Public H2StoreData As Integer
    Public H2GenCapData As Integer
    ''' <summary>
    ''' H2StoreParam is Integer, and H2StoreCap and H2StoreTime are Single, because each As clause
    ''' covers only the names since the previous one.
    ''' </summary>
    Public H2StoreParam As Integer, H2StoreCap, H2StoreTime As Single
    Public H2ComPr, H2CoolWaterR_H, H2CoolWaterR, H2ComPower As Single
    Public H2CoolWaterR_L, H2CoolWater As Single
    Public H2BOR As Single
    Public H2LiqEnergy, H2LiqPower As Single
    Public HydHeatEne, HydHeatPower As Single
    Public H2S_TotalEnergy_Th As Single
    Public H2S_TotalEnergy_E As Single
    Public ThEFromNPP_H2S As Single
    Public EEFromNPP_H2S As Single

    ''' <summary>
    ''' These two are Integer, while the six transport figures that follow are all Single.
    ''' </summary>
    Public H2TTy, H2PTData As Integer
    Public H2PipeDia, H2TransDist, H2FricFact, H2TransPrDrop, H2TransTemp, H2TransPrDel As Single
    Public H2TransPres, H2TranPower As Single
    Public H2T_TotalEnergy_Th As Single
    Public H2T_TotalEnergy_E As Single
    Public TransVehCap As Single
    Public TransVehSpeed As Single
    Public TransVehMilage As Single
    Public TransVehLoadTime As Single
    Public ThEFromNPP_H2T As Single
    Public EEFromNPP_H2T As Single

    ''' <summary>
    ''' N_COOL_NPP and N_OP_NPP differ in case from the other families' N_Cool_ and N_Op_ names. VB
    ''' identifiers are case-insensitive, so writing N_Op_NPP reaches this same field.
    ''' </summary>
    Public Y_OpEnd_NPP As Integer
    Public Y_ConsStart_NPP As Integer
    Public Y_OpStart_NPP As Integer
    Public Y_DecomStart_NPP As Integer
    Public Y_SiteClose_NPP As Integer
    Public N_COOL_NPP As Integer
    Public N_OP_NPP As Integer
    Public N_Const_NPP As Integer
    Public N_FuelFab_NPP As Integer
    Public N_Decom_NPP As Integer
    Public N_ILWCool_NPP As Integer
    Public N_SpFuelCool_NPP As Integer
    Public N_HLWCool_NPP As Integer
    Public N_LLWCool_NPP As Integer
    Public N_Refur_NPP As Integer
    Public N_RefurYrs_NPP As Integer
    ''' <summary>
    ''' The bound of 100 gives 101 year slots, matching the unsuffixed Y_RefurYrs and the other
    ''' families' copies.
    ''' </summary>
    Public Y_RefurYrs_NPP(100) As Integer

    ''' <summary>
    ''' The H2GP schedule mirrors the NPP one, but has no fuel fabrication or waste and spent-fuel
    ''' cooling counts.
    ''' </summary>
    Public Y_OpEnd_H2GP As Integer
    Public Y_ConsStart_H2GP As Integer
    Public Y_OpStart_H2GP As Integer
    Public Y_DecomStart_H2GP As Integer
    Public Y_SiteClose_H2GP As Integer
    Public N_Cool_H2GP As Integer
    Public N_Const_H2GP As Integer
    Public N_Op_H2GP As Integer
    Public N_Decom_H2GP As Integer
    Public N_RefurYrs_H2GP As Integer
    Public N_Refur_H2GP As Integer
    Public Y_RefurYrs_H2GP(100) As Integer

    ''' <summary>
    ''' The H2S schedule has the same members as the H2GP block, and the H2T block after it repeats
    ''' them again.
    ''' </summary>
    Public Y_OpEnd_H2S As Integer
    Public Y_ConsStart_H2S As Integer
    Public Y_OpStart_H2S As Integer
    Public Y_DecomStart_H2S As Integer
    Public Y_SiteClose_H2S As Integer
    Public N_Cool_H2S As Integer
    Public N_Const_H2S As Integer
    Public N_Op_H2S As Integer
    Public N_Decom_H2S As Integer
    Public N_RefurYrs_H2S As Integer
    Public N_Refur_H2S As Integer
    Public Y_RefurYrs_H2S(100) As Integer

    Public Y_OpEnd_H2T As Integer
    Public Y_ConsStart_H2T As Integer
    Public Y_OpStart_H2T As Integer
    Public Y_DecomStart_H2T As Integer
    Public Y_SiteClose_H2T As Integer
    Public N_Cool_H2T As Integer
    Public N_Const_H2T As Integer
    Public N_Op_H2T As Integer
    Public N_Decom_H2T As Integer
    Public N_RefurYrs_H2T As Integer
    Public N_Refur_H2T As Integer
    Public Y_RefurYrs_H2T(100) As Integer

    ''' <summary>
    ''' These NPP financing fields have the same kinds and types as the unsuffixed rates above and
    ''' are kept separately from them.
    ''' </summary>
    Public DiscR_N_NPP As Single
    Public DiscR_R_NPP As Single
    Public InflR_NPP As Single
    Public ROE_NPP As Single
    Public Eqt_NPP As Single
    Public Dbt_NPP As Single
    Public TaxR_NPP As Single
    Public N_Dep_NPP As Integer
    Public BorrowInt_NPP As Single
    Public BorrowretYrs_NPP As Integer

    Public CapCostVal_NPP_OLD As Integer
    Public CapCostCal_NPP As Integer
    Public OptCapCost_NPP As Integer 'Optional capital costs in model parameter form
    Public CapCostVal_NPP As Integer 'Capital cost value after choosing costs (off-base, off-quantrun, or entering their own costs)
    Public OptIDC_NPP As Integer
    ''' <summary>
    ''' Each of these percentage arrays has bound 10, giving 11 Single slots, so one index addresses
    ''' the same position in each of them.
    ''' </summary>
    Public TotalCC_Per_NPP(10) As Single
    Public CC_Ele_Per(10) As Single
    Public CC_Desal_Per(10) As Single
    Public CC_DH_Per(10) As Single
    Public CC_IH_Per(10) As Single
    Public TotalCC_Per_NPP_LUEC(10) As Single
    Public CC_Ele_Per_LUEC(10) As Single
    Public BCRefYr_NPP As Integer
    Public BCEscal_NPP As Single
    Public SpCapCost_NPP As Single
    Public TotalCC_NPP As Single
    Public TotalCC_DH As Single
    Public TotalCC_Ele As Single
    Public TotalCC_Desal As Single
    Public TotalCC_IH As Single
    Public TotalCC_DH_Per As Single
    Public TotalCC_Ele_Per As Single
    Public TotalCC_Desal_Per As Single
    Public TotalCC_IH_Per As Single

    ''' <summary>
    ''' This is the NPP capital-cost table. Main rows use bound 20 (21 rows); sub-items use (20,
    ''' 20), which is 21 by 21, or 441 cells. The descriptions and costs share that shape, so the
    ''' pair (3, 5) addresses both SHCCD_NPP(3, 5) and SHCCCost_NPP(3, 5). NSHCC_NPP has one count
    ''' slot per main row.
    ''' </summary>
    Public MHCCCost_NPP(20) As Single
    Public NSHCC_NPP(20) As Integer
    Public SHCCCost_NPP(20, 20) As Single
    Public MHCCD_NPP(20) As String
    Public SHCCD_NPP(20, 20) As String
    Public NMHCC_NPP As Integer

    'Variables for Fuel and Fuel Cycle Cost, including variables and arrays for user input into the tables and those that are calculated from
    'the user input, such as yearly fuel requirement.
    Public FuelTy(5) As String 'Fuel type - natural uranium, LEU, Spent LWR Fuel, MOX, Thorium/U233
    Public FuelRecoYrs As Integer
    Public FuelChgRecoInt As Single
    Public NFT As Integer
    ''' <summary>
    ''' Both names are Integer because they share one As clause.
    ''' </summary>
    Public BEFC, BEFC_UEC As Integer
    ''' <summary>
    ''' These arrays share bound 5 with FuelTy, so one index 0 to 5 addresses the same slot in each
    ''' per-fuel array.
    ''' </summary>
    Public Periodfrom(5) As Integer 'Variables are ended in from (from which time period..) and to (until which time period...)
    Public Periodto(5) As Integer
    Public FuelWtIni(5) As Single 'Variables are ended in Ini (weight of initial core) or Anu (weight of annual reload)
    Public FuelWtAnn(5) As Single
    Public FuelWtIni_NU(5) As Single
    Public FuelWtAnn_NU(5) As Single
    Public NatOrLEU_Fresh(5) As Single 'These are fuel compositons (fractions) for fresh fuel
    Public U233_Fresh(5) As Single
    Public DepU_Fresh(5) As Single
    Public Pu_Fresh(5) As Single
    Public Th_Fresh(5) As Single
    Public NatOrLEU_Spent(5) As Single 'These are fuel compositions for spent fuel pre-determined from preiou runs and not updated
    Public U233_Spent(5) As Single
    Public DepU_Spent(5) As Single
    Public Pu_Spent(5) As Single
    Public Th_Spent(5) As Single
    Public FuelCost(5) As Single 'These are temporary variables holding arrays used in the entry of the quantrun trials
    Public FTCEscR(5) As Single
    Public FTCRefYr(5) As Integer
    ''' <summary>
    ''' The bounds (5, 5) give 6 by 6, or 36, Integer cells.
    ''' </summary>
    Public FCProcess(5, 5) As Integer
    Public NMHFTC(5) As Integer 'Number of major components (capital costs)
    ''' <summary>
    ''' MHFT and MHFTC are both (4, 4), which is 25 cells each, while NMHFTC has six slots. Loops
    ''' over these arrays have to respect the smaller bound of 4.
    ''' </summary>
    Public MHFT(4, 4) As String 'Major capital cost components
    Public MHFTC(4, 4) As Single 'Mejor capital cost components cost
    ''' <summary>
    ''' AdvPeriod and NSHFTC both have bounds (5, 10), giving 6 by 11, or 66, cells each.
    ''' </summary>
    Public AdvPeriod(5, 10) As Single 'Advance period for each step in the front end fuel cycle
    Public NSHFTC(5, 10) As Integer 'Number of subcomponents (capital costs)
    ''' <summary>
    ''' SHFT and SHFTC both have bounds (5, 5, 6), giving 6 by 6 by 7, or 252, cells. A description
    ''' and its cost therefore share the same index triple.
    ''' </summary>
    Public SHFT(5, 5, 6) As String 'Sub capital cost inputs for reprocessing and transportation
    Public SHFTC(5, 5, 6) As Single 'Sub capital cost component costs for reprocessing and transportation
    ''' <summary>
    ''' The bounds (200, 5) give 201 by 6, or 1206, Singles. The first index runs to 200, while most
    ''' per-year arrays in this module stop at 100.
    ''' </summary>
    Public FuelWt(200, 5) As Single 'Fuel weight for each year (based on the total reactor power)
    ''' <summary>
    ''' The purchase, conversion, enrichment and fabrication arrays all have bound 5, matching the
    ''' per-fuel arrays.
    ''' </summary>
    Public PurCost(5) As Single
    Public PurRate_NatOrLEU(5) As Single
    Public PurRate_U233(5) As Single
    Public PurRate_DepU(5) As Single
    Public PurRate_Pu(5) As Single
    Public PurRate_Th(5) As Single
    Public ConvCost(5) As Single
    Public ConvRate_NatOrLEU(5) As Single
    Public ConvRate_U233(5) As Single
    Public ConvRate_DepU(5) As Single
    Public ConvRate_Pu(5) As Single
    Public ConvRate_Th(5) As Single
    Public EnrichmentCost(5) As Single
    Public RR(5) As Single 'Recovery rate
    Public xf(5) As Single
    Public Enrichment(5) As Single 'Enrichment based on LEU fuel enrichment
    Public xt(5) As Single
    ' Enrichment
    Public SWU(5) As Single 'On the basis of enrichment calculation - report a SWU ($)
    Public SWU_Rate(5) As Single
    Public FuelFabCost(5) As Single
    Public FuelFabRate(5) As Single
    Public PurAdvTime(5) As Single
    Public ConvAdvTime(5) As Single
    Public EnrichAdvTime(5) As Single
    Public FuelFabAdvTime(5) As Single
    ''' <summary>
    ''' The three loss arrays have six slots each, and Loss has 36 cells (6 by 6).
    ''' </summary>
    Public Lfc(5) As Single
    Public Lff(5) As Single
    Public Lfe(5) As Single 'During Enrichment Fuel Loss of Target Nuclide type (DU and NU)
    Public Loss(5, 5) As Single
    Public U_Mass_Spent(5) As Single 'U Mass for manually input of spent fuel composition
    Public Pu_Mass_Spent(5) As Single 'Pu Mass for manually input of spent fuel composition
    Public Th_Mass_Spent(5) As Single 'Th mass for manually input of spent fuel composition
    Public U_Mass_Core(5) As Single
    Public Pu_Mass_Core(5) As Single
    Public Th_Mass_Core(5) As Single
    ''' <summary>
    ''' All three names on this declaration are Single.
    ''' </summary>
    Public SpFuelRepro, SpFuelTransport, HLWDispose As Single
    Public RePu_Rate, ReU_Rate, ReTh_Rate As Single

    'Variables mainly used in the NPP O&M table and arrays and also arrays for the LUEC/PHS cost models
    Public ConsumTy_NPP(6) As String
    ''' <summary>
    ''' The consumable arrays have bound 6, giving seven slots (0 to 6). NConsum_NPP is not tied to
    ''' that bound, so a count above 6 overruns them.
    ''' </summary>
    Public ConsumUnit_NPP(6) As String
    Public ConsumIQ_NPP(6) As Single
    Public ConsumAF_NPP(6) As Single
    Public ConsumIQ_NPP_NU(6) As Single
    Public ConsumAF_NPP_NU(6) As Single
    Public ConsumRate_NPP(6) As Single
    Public ConsumAdvP_NPP(6) As Single
    Public ConsumAdvP_NPP_single(6) As Single
    Public NConsum_NPP As Integer
    Public OMRefYr_NPP As Integer
    Public OMEscal_NPP As Single
    ''' <summary>
    ''' All three names are Integer.
    ''' </summary>
    Public OptECostCal_NPP, OptOMC_NPP, OMECostVal_NPP As Integer
    Public SpOMCost_NPP, SpRfurCost_NPP As Single
    Public SpOMCost_NPP_DH, SpOMCost_NPP_Ele, SpOMCost_NPP_Desal, SpOMCost_NPP_IH As Single
    Public SpRfurCost_NPP_DH, SpRfurCost_NPP_Ele, SpRfurCost_NPP_Desal, SpRfurCost_NPP_IH As Single
    Public NMHOM_NPP As Integer
    Public TotalOM_NPP As Single

    ''' <summary>
    ''' This is the NPP O&amp;M table. There are 101 main rows and (100, 10) sub-cells, which is
    ''' 1111 per sub array. Five cost variants (the plain one, then Ele, Desal, DH and IH) share
    ''' each shape, so one index pair addresses the same item in all five.
    ''' </summary>
    Public NSHOM_NPP(100) As Integer
    Public MHOMCost_NPP(100) As Single
    Public MHOMCost_NPP_Ele(100) As Single

    Public MHOMCost_NPP_Desal(100) As Single
    Public MHOMCost_NPP_DH(100) As Single
    Public MHOMCost_NPP_IH(100) As Single
    Public SHOMD_NPP(100, 10) As String
    Public SHOMCost_NPP(100, 10) As Single
    Public SHOMCost_NPP_Ele(100, 10) As Single
    Public SHOMCost_NPP_Desal(100, 10) As Single
    Public SHOMCost_NPP_DH(100, 10) As Single
    Public SHOMCost_NPP_IH(100, 10) As Single

    Public OMC_NPP(100) As Single
    Public OMC_Ele(100) As Single
    Public RefurC_NPP(100) As Single
    Public RefurC_Ele(100) As Single
    ''' <summary>
    ''' The decommissioning table repeats the O&amp;M shapes: 101 main rows, (100, 10) sub arrays,
    ''' and the same five cost variants.
    ''' </summary>
    Public OptDCC_NPP As Integer
    Public DCRefYr_NPP As Integer
    Public DCEscal_NPP As Single
    ''' <summary>
    ''' All five names are Single. SpDCCost_NPP sits between the variant names, not first.
    ''' </summary>
    Public SpDCCost_NPP_DH, SpDCCost_NPP_Ele, SpDCCost_NPP, SpDCCost_NPP_Desal, SpDCCost_NPP_IH As Single
    Public NMHDC_NPP As Integer
    Public TotalDC_NPP As Single
    Public NSHDC_NPP(100) As Integer
    Public MHDCCost_NPP(100) As Single
    Public MHDCCost_NPP_Ele(100) As Single
    Public MHDCCost_NPP_Desal(100) As Single
    Public MHDCCost_NPP_DH(100) As Single
    Public MHDCCost_NPP_IH(100) As Single

    Public SHDCD_NPP(100, 10) As String
    Public SHDCCost_NPP(100, 10) As Single
    Public SHDCCost_NPP_Ele(100, 10) As Single
    Public SHDCCost_NPP_Desal(100, 10) As Single
    Public SHDCCost_NPP_DH(100, 10) As Single
    Public SHDCCost_NPP_IH(100, 10) As Single
    Public DCC_NPP(100) As Single
    Public DCC_Ele(100) As Single

    'Variables mainly used in the H2 plant O&M table and arrays and also arrays for the LUEC/PHS cost models
    Public InflR_H2GP, DiscR_R_H2GP, DiscR_N_H2GP, TaxR_H2GP As Single
    ''' <summary>
    ''' N_Dep_H2GP and NByProd_H2GP are both Integer.
    ''' </summary>
    Public N_Dep_H2GP, NByProd_H2GP As Integer
    Public Dbt_H2GP, Eqt_H2GP, ROE_H2GP, BorrowInt_H2GP As Single
    Public BorrowretYrs_H2GP As Integer
    ''' <summary>
    ''' All four names are Integer.
    ''' </summary>
    Public OptIDC_H2GP, OptCapCost_H2GP, CapCostCal_H2GP, CapCostVal_H2GP_OLD As Integer
    Public BCRefYr_H2GP As Integer
    Public BCEscal_H2GP, SpCapCost_H2GP, TotalCC_H2GP As Single
    Public NMHCC_H2GP As Integer

    ''' <summary>
    ''' The by-product arrays have bound 6 like the consumable arrays, giving seven slots each.
    ''' </summary>
    Public ByProdTy_H2GP(6) As String
    Public ByProdUnit_H2GP(6) As String
    Public ByProdAF_H2GP(6) As Single
    Public ByProdRate_H2GP(6) As Single
    Public ConsumTy_H2GP(6) As String
    Public ConsumUnit_H2GP(6) As String
    Public ConsumIQ_H2GP(6) As Single
    Public ConsumAF_H2GP(6) As Single
    Public ConsumRate_H2GP(6) As Single
    Public ConsumAdvP_H2GP(6) As Single
    Public ConsumIQ_H2GP_NU(6) As Single
    Public ConsumAF_H2GP_NU(6) As Single
    Public ByProdAF_H2GP_NU(6) As Single
    Public NConsum_H2GP, OMRefYr_H2GP As Integer
    Public OMEscal_H2GP As Single
    Public OptECostCal_H2GP, OptOMC_H2GP, OMECostVal_H2GP As Integer
    Public SpRfurCost_H2GP, SpOMCost_H2GP, OMECost_H2GP As Single
    Public H2GOMThER, H2GOMEleR, H2GOMTheCost, H2GOMEleCost As Single
    Public NMHOM_H2GP As Integer
    Public TotalOM_H2GP As Single

    ''' <summary>
    ''' The H2GP O&amp;M table has the NPP table's shapes, but only one cost variant instead of
    ''' five.
    ''' </summary>
    Public NSHOM_H2GP(100) As Integer
    Public MHOMCost_H2GP(100) As Single
    Public SHOMD_H2GP(100, 10) As String
    Public SHOMCost_H2GP(100, 10) As Single
    Public OMC_H2GP(100) As Single
    Public RefurC_H2GP(100) As Single
    ''' <summary>
    ''' Both names are Integer.
    ''' </summary>
    Public DCRefYr_H2GP, OptDCC_H2GP As Integer
    Public DCEscal_H2GP As Single
    Public SpDCCost_H2GP As Single
    Public NMHDC_H2GP As Integer
    Public TotalDC_H2GP As Single
    Public NSHDC_H2GP(100) As Integer
    Public MHDCCost_H2GP(100) As Single
    Public SHDCD_H2GP(100, 10) As String
    Public SHDCCost_H2GP(100, 10) As Single
    Public DCC_H2GP(100) As Single

    'Variables for H2 storage option
    Public InflR_H2S, DiscR_R_H2S, DiscR_N_H2S, TaxR_H2S As Single
    ''' <summary>
    ''' The H2S financing fields repeat the NPP and H2GP set with the _H2S suffix.
    ''' </summary>
    Public N_Dep_H2S As Integer
    Public Dbt_H2S, Eqt_H2S, ROE_H2S, BorrowInt_H2S As Single
    Public BorrowretYrs_H2S As Integer
    ''' <summary>
    ''' All five names are Integer.
    ''' </summary>
    Public CapCostVal_H2S, OptIDC_H2S, OptCapCost_H2S, CapCostCal_H2S, CapCostVal_H2S_OLD As Integer
    ''' <summary>
    ''' The H2S reference sizes, costs and exponents are plain Singles, and this module does not
    ''' link them to one another.
    ''' </summary>
    Public H2SCompCost, H2STankCost, H2LiquifierCost, H2DewarCost, H2HydStoreCost, H2HydStoreRate As Single
    Public H2SCompSizeExp, H2SRefCompCost, H2SRefCompSize, H2SRefComPr, H2SComPrExp As Single
    Public H2STankSizeExp, H2SRefTankCost, H2SRefTankSize, H2SRefTankPr, H2STankPrExp As Single
    Public H2SRefDewSize, H2SLiqSizeExp, H2SRefLiqSize, H2SRefLiqCost, H2SRefDewCost, H2SDewSizeExp As Single
    Public BCRefYr_H2S As Integer
    Public BCEscal_H2S, SpCapCost_H2S, TotalCC_H2S As Single
    Public NMHCC_H2S As Integer

    'Variables mainly used in the H2 plant O&M table and arrays and also arrays for the LUEC/PHS cost models
    Public TotalCC_Per_H2S(10) As Single
    ''' <summary>
    ''' Each of these arrays has bound 10, giving 11 slots, the same as TotalCC_Per_NPP.
    ''' </summary>
    Public TotalCC_Per_H2S_LCHG(10) As Single
    Public TotalCC_Per_H2GP(10) As Single

    Public TotalCC_Per_H2GP_LCHG(10) As Single
    ''' <summary>
    ''' The H2GP capital table uses the NPP table's shapes: 21 main rows and 21 by 21 sub cells. The
    ''' H2S table after it uses the same shapes.
    ''' </summary>
    Public MHCCD_H2GP(20) As String
    Public MHCCCost_H2GP(20) As Single
    Public NSHCC_H2GP(20) As Integer
    Public SHCCD_H2GP(20, 20) As String
    Public SHCCCost_H2GP(20, 20) As Single
    Public CapCostVal_H2GP As Integer
    Public MHCCD_H2S(20) As String
    Public MHCCCost_H2S(20) As Single
    Public NSHCC_H2S(20) As Integer
    Public SHCCD_H2S(20, 20) As String
    Public SHCCCost_H2S(20, 20) As Single
    ''' <summary>
    ''' The H2S consumable arrays have seven slots each (bound 6).
    ''' </summary>
    Public ConsumTy_H2S(6) As String
    Public ConsumUnit_H2S(6) As String
    Public ConsumIQ_H2S(6) As Single
    Public ConsumAF_H2S(6) As Single
    Public ConsumRate_H2S(6) As Single
    Public ConsumAdvP_H2S(6) As Single
    Public ConsumIQ_H2S_NU(6) As Single

    Public ConsumAF_H2S_NU(6) As Single
    Public NConsum_H2S, OMRefYr_H2S As Integer
    Public OMEscal_H2S As Single
    Public OptECostCal_H2S, OptOMC_H2S, OMECostVal_H2S As Integer
    Public SpRfurCost_H2S, SpOMCost_H2S, OMECost_H2S As Single
    ''' <summary>
    ''' All ten names across these two declarations are Single.
    ''' </summary>
    Public H2HydHeatR, H2SOMEleR, H2SOMThER, H2SOMCWR, H2HydCoolR As Single
    Public H2SHydHeatCost, H2SOMEleCost, H2SOMTheCost, H2SOMCWCost, H2SHydCoolCost As Single
    Public TotalOM_H2S As Single
    Public NMHOM_H2S As Integer
    ''' <summary>
    ''' The H2S O&amp;M and decommissioning tables have 101 main rows and (100, 10) sub arrays, with
    ''' one cost variant.
    ''' </summary>
    Public MHOMCost_H2S(100) As Single
    Public NSHOM_H2S(100) As Integer
    Public SHOMD_H2S(100, 10) As String
    Public SHOMCost_H2S(100, 10) As Single
    Public OMC_H2S(100) As Single
    Public RefurC_H2S(100) As Single
    Public DCRefYr_H2S As Integer
    Public DCEscal_H2S As Single
    Public OptDCC_H2S As Integer
    Public SpDCCost_H2S, TotalDC_H2S As Single
    Public NMHDC_H2S As Integer
    Public MHDCCost_H2S(100) As Single
    Public NSHDC_H2S(100) As Integer
    Public SHDCD_H2S(100, 10) As String
    Public SHDCCost_H2S(100, 10) As Single
    Public DCC_H2S(100) As Single

    ''' <summary>
    ''' The H2T financing fields repeat the same set with the _H2T suffix.
    ''' </summary>
    Public InflR_H2T, DiscR_R_H2T, DiscR_N_H2T, TaxR_H2T As Single
    Public N_Dep_H2T As Integer
    Public Dbt_H2T, Eqt_H2T, ROE_H2T, BorrowInt_H2T As Single
    Public BorrowretYrs_H2T As Integer
    ''' <summary>
    ''' This field is Single, while OptCapCost_NPP, OptCapCost_H2GP and OptCapCost_H2S are Integer.
    ''' A value of 2.5 is kept as 2.5 here, but implicit conversion to Integer rounds it to 2 using
    ''' banker's rounding.
    ''' </summary>
    Public OptCapCost_H2T As Single
    Public CapCostVal_H2T, OptIDC_H2T As Integer
    Public TotalCC_Per_H2T(10) As Single
    Public TotalCC_Per_H2T_LCHG(10) As Single
    Public MHCCD_H2T(20) As String
    Public MHCCCost_H2T(20) As Single
    Public NSHCC_H2T(20) As Integer
    Public SHCCD_H2T(20, 20) As String
    Public SHCCCost_H2T(20, 20) As Single
    Public CapCostCal_H2T As Integer
    ''' <summary>
    ''' All three names are Integer.
    ''' </summary>
    Public CapCostVal_H2T_OLD, CapCostVal_H2T_P, CapCostVal_H2T_V As Integer
    Public BCRefYr_H2T As Integer
    Public BCEscal_H2T, SpCapCost_H2T, TotalCC_H2T As Single
    Public NMHCC_H2T As Integer
    ''' <summary>
    ''' The H2T compressor reference values have the same pattern as the H2S compressor values, in
    ''' separate Singles.
    ''' </summary>
    Public H2TCompSizeExp, H2TRefCompCost, H2TRefCompSize, H2TRefComPr, H2TComPrExp As Single
    Public H2TPLPrice, H2TCompCost, TransVehPrice, TransVehCost, H2TPLCost As Single
    ''' <summary>
    ''' The H2T consumable arrays have bound 6, giving seven slots each.
    ''' </summary>
    Public ConsumTy_H2T(6) As String
    Public ConsumUnit_H2T(6) As String
    Public ConsumIQ_H2T(6) As Single
    Public ConsumAF_H2T(6) As Single
    Public ConsumRate_H2T(6) As Single
    Public ConsumAdvP_H2T(6) As Single
    Public ConsumIQ_H2T_NU(6) As Single
    Public ConsumAF_H2T_NU(6) As Single
    Public NConsum_H2T, OMRefYr_H2T As Integer
    Public OMEscal_H2T As Single
    ''' <summary>
    ''' All five names are Integer.
    ''' </summary>
    Public OptECostCal_H2T, OptOMC_H2T, OMECostVal_H2T, OMECostVal_H2T_P, OMECostVal_H2T_V As Integer
    Public SpRfurCost_H2T, TotalOM_H2T, SpOMCost_H2T, OMECost_H2T As Single
    Public NMHOM_H2T As Integer
    Public H2TOMEleR, H2TOMEleCost As Single
    ''' <summary>
    ''' All four names are Single.
    ''' </summary>
    Public TransVehFuelR, TransVehDriverR, TransVehDriverCost, TransVehFuelCost As Single
    ''' <summary>
    ''' The H2T O&amp;M and decommissioning tables use the same 101-row and (100, 10) shapes as the
    ''' other families.
    ''' </summary>
    Public MHOMCost_H2T(100) As Single
    Public NSHOM_H2T(100) As Integer
    Public SHOMD_H2T(100, 10) As String
    Public SHOMCost_H2T(100, 10) As Single
    Public OMC_H2T(100) As Single
    Public RefurC_H2T(100) As Single
    Public DCRefYr_H2T As Integer
    Public DCEscal_H2T As Single
    Public OptDCC_H2T As Integer
    Public SpDCCost_H2T As Single
    Public NMHDC_H2T As Integer
    Public TotalDC_H2T As Single
    Public NSHDC_H2T(100) As Integer
    Public MHDCCost_H2T(100) As Single
    Public SHDCD_H2T(100, 10) As String
    Public SHDCCost_H2T(100, 10) As Single
    Public DCC_H2T(100) As Single

    Public Dummy As Single
    Public DummyS As String  'Dummy values necessary for some input variables that are not needed in GEN-IV subroutine
    ''' <summary>
    ''' D has 101 slots. DE, DD, DDH and DIH have bound 20, giving 21 slots each.
    ''' </summary>
    Public D(100) As Single
    Public DE(20) As Single
    Public DD(20) As Single
    Public DDH(20) As Single
    Public DIH(20) As Single
    ''' <summary>
    ''' The bound of 7 gives eight Integer slots.
    ''' </summary>
    Public Barray(7) As Integer

    ''' <summary>
    ''' These are shared Short counters. A procedure that uses i, j, k or X without declaring a
    ''' local of that name shares the value with every other such procedure, so a called routine
    ''' looping on i changes the caller's i. A local declaration shadows these names. Short is
    ''' limited to 32,767.
    ''' </summary>
    Public i, j, k, X As Short
    ''' <summary>
    ''' RateArray has six slots, and outarray has 17 slots (0 to 16).
    ''' </summary>
    Public RateArray(5) As Single
    Public outarray(16) As Single

    Public H2SM As Short
    Public H2TM As Short

    ''' <summary>
    ''' Bounds differ by family. TParray and RateArray have bound 5 for H2GP, while H2T uses 6 for
    ''' both and H2S uses 5 and 6. Every Outarray has bound 15 (16 slots). A loop to index 6
    ''' therefore works on RateArray_H2T but throws on RateArray_H2GP.
    ''' </summary>
    Public TParray_H2GP(5) As Integer
    Public EcostArray(20) As Single
    Public Outarray_H2GP(15) As Single
    Public RateArray_H2GP(5) As Single
    Public TParray_H2S(5) As Integer
    Public Outarray_H2S(15) As Single
    Public RateArray_H2S(6) As Single
    Public TParray_H2T(6) As Integer
    Public Outarray_H2T(15) As Single
    Public RateArray_H2T(6) As Single

    ''' <summary>
    ''' There is one Short per family, separate from the shared X.
    ''' </summary>
    Public X_H2S As Short
    Public X_NPP As Short
    Public X_H2GP As Short
    Public X_H2T As Short

    ''' <summary>
    ''' These are eight NPP Singles: seven parts (OM, Dt, Eq, Refur, Fuel, Con and DC) and one
    ''' unsuffixed name. The same set repeats for LTEC_ and for the NPP_ fields of H2GP, H2S and
    ''' H2T.
    ''' </summary>
    Public LUEC_OM_NPP As Single
    Public LUEC_Dt_NPP As Single
    Public LUEC_Eq_NPP As Single
    Public LUEC_Refur_NPP As Single
    Public LUEC_Fuel_NPP As Single
    Public LUEC_Con_NPP As Single
    Public LUEC_DC_NPP As Single
    Public LUEC_NPP As Single

    Public LTEC_OM_NPP As Single
    Public LTEC_Dt_NPP As Single
    Public LTEC_Eq_NPP As Single
    Public LTEC_Refur_NPP As Single
    Public LTEC_Fuel_NPP As Single
    Public LTEC_Con_NPP As Single
    Public LTEC_DC_NPP As Single
    Public LTEC_NPP As Single

    Public NPP_OM_H2GP As Single
    Public NPP_Dt_H2GP As Single
    Public NPP_Eq_H2GP As Single
    Public NPP_Refur_H2GP As Single
    Public NPP_Fuel_H2GP As Single
    Public NPP_Con_H2GP As Single
    Public NPP_DC_H2GP As Single
    Public NPP_H2GP As Single

    Public NPP_OM_H2S As Single
    Public NPP_Dt_H2S As Single
    Public NPP_Eq_H2S As Single
    Public NPP_Refur_H2S As Single
    Public NPP_Fuel_H2S As Single
    Public NPP_Con_H2S As Single
    Public NPP_DC_H2S As Single
    Public NPP_H2S As Single

    Public NPP_OM_H2T As Single
    Public NPP_Dt_H2T As Single
    Public NPP_Eq_H2T As Single
    Public NPP_Refur_H2T As Single
    Public NPP_Fuel_H2T As Single
    Public NPP_Con_H2T As Single
    Public NPP_DC_H2T As Single
    Public NPP_H2T As Single

    ''' <summary>
    ''' These are per-family result Singles. Only the NPP set has Fuel and only the H2GP set has
    ''' ByProd, so NPP and H2GP have nine fields each and H2S and H2T have eight each.
    ''' </summary>
    Public DC_NPP As Single
    Public OM_NPP As Single
    Public Fuel_NPP As Single
    Public Dt_NPP As Single
    Public CC_NPP As Single
    Public Eq_NPP As Single
    Public Con_NPP As Single
    Public Ref_NPP As Single
    Public H2C_NPP As Single
    Public DC_H2GP As Single
    Public OM_H2GP As Single
    Public Eq_H2GP As Single
    Public CC_H2GP As Single
    Public Dt_H2GP As Single
    Public Con_H2GP As Single
    Public Ref_H2GP As Single
    Public H2C_H2GP As Single
    Public ByProd_H2GP As Single
    Public DC_H2S As Single
    Public OM_H2S As Single
    Public Eq_H2S As Single
    Public CC_H2S As Single
    Public Dt_H2S As Single
    Public Con_H2S As Single
    Public Ref_H2S As Single
    Public H2C_H2S As Single
    Public DC_H2T As Single
    Public OM_H2T As Single
    Public Eq_H2T As Single
    Public CC_H2T As Single
    Public Dt_H2T As Single
    Public Con_H2T As Single
    Public Ref_H2T As Single
    Public H2C_H2T As Single
    Public Total As Single
    Public H2C As Single
    ''' <summary>
    ''' Radius, NL1, CX and CY are Single, while Level and AngleClick are Object.
    ''' </summary>
    Public Radius As Single
    Public NL1 As Single
    Public CX As Single
    Public CY As Single
    Public Level As Object
    Public AngleClick As Object

    ''' <summary>
    ''' All six names are Object, so arithmetic on them is resolved at run time, and any number
    ''' stored in them is boxed.
    ''' </summary>
    Public XDIFF As Object
    Public CENX As Object
    Public CENY As Object
    Public YDIFF As Object
    Public Add As Object
    Public L As Object

    ''' <summary>
    ''' Ds is a String and Dn is an Object; the two use separate declarations.
    ''' </summary>
    Public Ds As String
    Public Dn As Object
    ''' <summary>
    ''' PI is Private, so only code inside this module can see it. As a constant, its Double value
    ''' is substituted at each use.
    ''' </summary>
    Private Const PI As Double = 3.14159265
    ''' <summary>
    ''' L1, LA1 and NL2 have six slots each. L2 and LA2 are (5, 10), which is 66 cells each.
    ''' </summary>
    Public L1(5) As Single
    Public LA1(5) As Single
    Public L2(5, 10) As Single
    Public LA2(5, 10) As Single
    Public NL2(5) As Single
    ''' <summary>
    ''' These four Object arrays have 11 slots each. Every element stays Nothing until assigned, and
    ''' a late-bound member access on such an element throws NullReferenceException.
    ''' </summary>
    Public LT1(10) As Object
    Public LTA1(10) As Object
    Public LE1(10) As Object
    Public LEA1(10) As Object

End Module
