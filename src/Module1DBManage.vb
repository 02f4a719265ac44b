''' <summary>
''' Loads saved plant data records into shared module-level variables and writes them back out for
''' the NPP, H2GP, H2S and H2T plants. Apart from Read_Currency_Types and the Read_TS copy routines,
''' each reader takes fields with Input from file number 1, in the order they were written; its
''' caller must already have opened that file. Most cost fields are multiplied by CurExR as they
''' arrive, main-head totals are rebuilt from sub-heads, and readers set a per-section Store flag
''' after their last field. Read_FuelCost clamps fuel periods to N_OP_NPP, which Read_TimeSchedule
''' sets, so the schedule should be read first. The Update_ routines confirm an overwrite, open file
''' 1 for output and mostly call an UpDB_ writer.
''' </summary>
Module Module1DBManage
    ''' <summary>
    ''' Reads the general economic parameters as eight consecutive fields, and scales none of them
    ''' by CurExR. On any read error, such as a file that ends early, control jumps to L0. GCStore
    ''' then keeps its previous value, and any fields read before the failure stay changed.
    ''' </summary>
    Public Sub Read_CostGen()
        On Error GoTo L0

        ' The first field is discarded into DummyS so that the seven fields after it land in
        ' order.
        Input(1, DummyS)
        Input(1, InflR)
        Input(1, DiscR_R)
        Input(1, Eqt)
        Input(1, Dbt)
        Input(1, ROE)
        Input(1, BorrowInt)
        Input(1, TaxR)

        GCStore = True
L0:
    End Sub
    ''' <summary>
    ''' Loads the currency list from CurList.dbf in the application folder, opening and closing file
    ''' number 1 itself rather than relying on a caller. The record holds a count, then all the
    ''' names, then all the rates, not name-rate pairs.
    ''' </summary>
    Public Sub Read_Currency_Types()
        Dim i As Short
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\CurList.dbf") Then

            ' The error handler is set inside the branch so that a failed read still falls through
            ' to L0 and closes file 1; fields read before the error keep their new values.
            On Error GoTo L0
            FileOpen(1, My.Application.Info.DirectoryPath & "\CurList.dbf", OpenMode.Input)
            ' Ncur bounds both loops, and with Ncur of 0 neither runs, so only the count is read.
            ' CurType and CurType_ExRate share the index, so the rate for name i is the i-th value
            ' in the second block.
            Input(1, Ncur)
            For i = 1 To Ncur
                Input(1, CurType(i))
            Next i
            For i = 1 To Ncur
                Input(1, CurType_ExRate(i))
            Next i
L0:
            ' Reached both on success and on error, which is why the close sits after the label.
            FileClose(1)
        Else
            ' Only informs the user; Reply is not declared in this routine, and its value is not
            ' used here.
            Reply = MsgBox("File not found.", MsgBoxStyle.Exclamation, "Information")
        End If
    End Sub

    ''' <summary>
    ''' Reads the back-end fuel record: a mode flag BEFC, three costs, and three further rates only
    ''' when BEFC is 1. The costs are scaled by CurExR after reading; BEFC is not. BEFCStore_NPP is
    ''' set only if every field arrives.
    ''' </summary>
    Public Sub Read_FuelCost_BE()
        On Error GoTo L0
        Input(1, BEFC)
        Input(1, SpFuelTransport)
        Input(1, SpFuelRepro)
        Input(1, HLWDispose)
        SpFuelTransport = SpFuelTransport * CurExR
        SpFuelRepro = SpFuelRepro * CurExR
        HLWDispose = HLWDispose * CurExR
        ' With any BEFC other than 1 the record ends after HLWDispose; the three rates below are
        ' read only when BEFC is 1.
        If BEFC = 1 Then
            Input(1, ReU_Rate)
            Input(1, RePu_Rate)
            Input(1, ReTh_Rate)
            ReU_Rate = ReU_Rate * CurExR
            RePu_Rate = RePu_Rate * CurExR
            ReTh_Rate = ReTh_Rate * CurExR
        End If
        BEFCStore_NPP = True
L0:
    End Sub

    ''' <summary>
    ''' Reads the front-end fuel record for NFT fuel types, each with its period, fuel weights,
    ''' fresh and spent compositions, cost, escalation, four process values and a tree of main heads
    ''' and sub-heads. It then unpacks known sub-heads into named rate arrays and runs
    ''' Calculate_FuelCost_MH per type. Periods are clamped to N_OP_NPP, so Read_TimeSchedule should
    ''' have run first. FEFCStore_NPP is set only after the cost calculation finishes.
    ''' </summary>
    Public Sub Read_FuelCost()
        Dim v, i, j As Short

        On Error GoTo L0
        Input(1, FuelChgRecoInt)
        Input(1, FuelRecoYrs)
        Input(1, NFT)
        For i = 1 To NFT
            Input(1, FuelTy(i))
            Input(1, Periodfrom(i))
            Input(1, Periodto(i))
            ' Periods are clipped to the operating life; with N_OP_NPP 30, a period 5 to 40
            ' becomes 5 to 30.
            If Periodto(i) > N_OP_NPP Then Periodto(i) = N_OP_NPP
            ' A start beyond the operating life is reset to year 1 rather than clipped. With
            ' N_OP_NPP 30, a period 35 to 40 becomes 1 to 30, because the end was clipped first.
            If Periodfrom(i) > N_OP_NPP Then Periodfrom(i) = 1
            Input(1, FuelWtIni(i))
            Input(1, FuelWtAnn(i))
            ' Five fresh and five spent composition values follow in a fixed material order; they
            ' are kept as read.
            Input(1, NatOrLEU_Fresh(i))
            Input(1, U233_Fresh(i))
            Input(1, DepU_Fresh(i))
            Input(1, Pu_Fresh(i))
            Input(1, Th_Fresh(i))
            Input(1, NatOrLEU_Spent(i))
            Input(1, U233_Spent(i))
            Input(1, DepU_Spent(i))
            Input(1, Pu_Spent(i))
            Input(1, Th_Spent(i))
            Input(1, FuelCost(i))
            ' Only the cost is converted; the escalation rate and reference year that follow are
            ' not money.
            FuelCost(i) = FuelCost(i) * CurExR
            Input(1, FTCEscR(i))
            Input(1, FTCRefYr(i))
            ' Exactly four process values, at indices 0 to 3, are always present for each fuel
            ' type.
            For j = 0 To 3
                Input(1, FCProcess(i, j))
            Next j
            ' NMHFTC(i) main heads follow. Each is a discarded label, an advance period, a loss, a
            ' cost scaled by CurExR and a sub-head count NSHFTC(i, j). Each sub-head is a
            ' discarded label and a cost scaled by CurExR. A count of 0 skips its loop.
            Input(1, NMHFTC(i))
            For j = 1 To NMHFTC(i)
                Input(1, DummyS)
                Input(1, AdvPeriod(i, j))
                Input(1, Loss(i, j))
                Input(1, MHFTC(i, j))
                MHFTC(i, j) = MHFTC(i, j) * CurExR
                Input(1, NSHFTC(i, j))
                For v = 1 To NSHFTC(i, j)
                    Input(1, DummyS)
                    Input(1, SHFTC(i, j, v))
                    SHFTC(i, j, v) = SHFTC(i, j, v) * CurExR
                Next v
            Next j
        Next i
        ' Losses are read as percentages and turned into fractions, from main heads 2, 3 and 4
        ' only; a Loss of 1.5 gives 0.015.
        For i = 1 To NFT
            Lfc(i) = Loss(i, 2) / 100
            Lfe(i) = Loss(i, 3) / 100
            Lff(i) = Loss(i, 4) / 100
        Next i
        ' Known sub-heads are copied into named arrays by position. Heads 1 and 2 give rates for
        ' the five materials in sub-head order 1 to 5, head 3 fills xf, xt, Enrichment, SWU and
        ' SWU_Rate, and head 4 gives FuelFabRate from sub-head 1. Heads beyond 4 are read above
        ' but not unpacked here. These SHFTC values were already multiplied by CurExR above.
        For i = 1 To NFT
            For j = 1 To NMHFTC(i)
                If j = 1 Then
                    PurRate_NatOrLEU(i) = SHFTC(i, j, 1)
                    PurRate_U233(i) = SHFTC(i, j, 2)
                    PurRate_DepU(i) = SHFTC(i, j, 3)
                    PurRate_Pu(i) = SHFTC(i, j, 4)
                    PurRate_Th(i) = SHFTC(i, j, 5)
                ElseIf j = 2 Then
                    ConvRate_NatOrLEU(i) = SHFTC(i, j, 1)
                    ConvRate_U233(i) = SHFTC(i, j, 2)
                    ConvRate_DepU(i) = SHFTC(i, j, 3)
                    ConvRate_Pu(i) = SHFTC(i, j, 4)
                    ConvRate_Th(i) = SHFTC(i, j, 5)
                ElseIf j = 3 Then
                    ' The first three head-3 sub-heads are divided by 100 while SWU and SWU_Rate
                    ' are copied unchanged, so a sub-head value of 3 gives 0.03.
                    xf(i) = SHFTC(i, j, 1) / 100
                    xt(i) = SHFTC(i, j, 2) / 100
                    Enrichment(i) = SHFTC(i, j, 3) / 100
                    SWU(i) = SHFTC(i, j, 4)
                    SWU_Rate(i) = SHFTC(i, j, 5)
                ElseIf j = 4 Then
                    FuelFabRate(i) = SHFTC(i, j, 1)
                End If
            Next j
        Next i
        ' Runs once per fuel type, after every type is fully read and unpacked, passing index
        ' values 0 through NFT - 1; with NFT of 0 it is not called.
        For i = 0 To NFT - 1 ' Main Loop Fuel type
            Call Calculate_FuelCost_MH(i)
        Next i

        FEFCStore_NPP = True
L0:
    End Sub

    ''' <summary>
    ''' Reads NByProd_H2GP by-products, each as type, unit, ByProdAF_H2GP and a rate; only the rate
    ''' is scaled by CurExR. A count of 0 reads nothing more and still sets BPCStore_H2GP.
    ''' </summary>
    Public Sub Read_ByProdCost_H2GP()
        Dim i As Short

        On Error GoTo L0

        Input(1, NByProd_H2GP)
        For i = 1 To NByProd_H2GP
            Input(1, ByProdTy_H2GP(i))
            Input(1, ByProdUnit_H2GP(i))
            Input(1, ByProdAF_H2GP(i))
            Input(1, ByProdRate_H2GP(i))
            ByProdRate_H2GP(i) = ByProdRate_H2GP(i) * CurExR
        Next i
        BPCStore_H2GP = True
L0:
    End Sub

    ''' <summary>
    ''' Reads the H2GP consumables: a count, then for each item a type, a unit, ConsumIQ_H2GP,
    ''' ConsumAF_H2GP, a rate scaled by CurExR and an advance period, six fields in all. The H2S,
    ''' H2T and NPP consumable readers expect the same layout.
    ''' </summary>
    Public Sub Read_ConsumCost_H2GP()
        Dim i As Short

        On Error GoTo L0
        Input(1, NConsum_H2GP)
        For i = 1 To NConsum_H2GP
            Input(1, ConsumTy_H2GP(i))
            Input(1, ConsumUnit_H2GP(i))
            Input(1, ConsumIQ_H2GP(i))
            Input(1, ConsumAF_H2GP(i))
            Input(1, ConsumRate_H2GP(i))
            ConsumRate_H2GP(i) = ConsumRate_H2GP(i) * CurExR
            Input(1, ConsumAdvP_H2GP(i))
        Next i
        ConsCStore_H2GP = True
L0:
    End Sub

    ''' <summary>
    ''' Uses the same six-field-per-item layout as the H2GP consumables, filling the _H2S arrays and
    ''' setting ConsCStore_H2S.
    ''' </summary>
    Public Sub Read_ConsumCost_H2S()
        Dim i As Short

        On Error GoTo L0

        Input(1, NConsum_H2S)
        For i = 1 To NConsum_H2S
            Input(1, ConsumTy_H2S(i))
            Input(1, ConsumUnit_H2S(i))
            Input(1, ConsumIQ_H2S(i))
            Input(1, ConsumAF_H2S(i))
            Input(1, ConsumRate_H2S(i))
            ConsumRate_H2S(i) = ConsumRate_H2S(i) * CurExR
            Input(1, ConsumAdvP_H2S(i))
        Next i
        ConsCStore_H2S = True
L0:
    End Sub

    ''' <summary>
    ''' Uses the same layout again, filling the _H2T arrays and setting ConsCStore_H2T.
    ''' </summary>
    Public Sub Read_ConsumCost_H2T()
        Dim i As Short

        On Error GoTo L0

        Input(1, NConsum_H2T)
        For i = 1 To NConsum_H2T
            Input(1, ConsumTy_H2T(i))
            Input(1, ConsumUnit_H2T(i))
            Input(1, ConsumIQ_H2T(i))
            Input(1, ConsumAF_H2T(i))
            Input(1, ConsumRate_H2T(i))
            ConsumRate_H2T(i) = ConsumRate_H2T(i) * CurExR
            Input(1, ConsumAdvP_H2T(i))
        Next i
        ConsCStore_H2T = True
L0:
    End Sub

    ''' <summary>
    ''' Uses the same layout for the NPP; NConsum_NPP bounds the loop and items are stored from
    ''' index 1.
    ''' </summary>
    Public Sub Read_ConsumCost_NPP()
        Dim i As Short

        On Error GoTo L0

        Input(1, NConsum_NPP)
        For i = 1 To NConsum_NPP
            Input(1, ConsumTy_NPP(i))
            Input(1, ConsumUnit_NPP(i))
            Input(1, ConsumIQ_NPP(i))
            Input(1, ConsumAF_NPP(i))
            Input(1, ConsumRate_NPP(i))
            ConsumRate_NPP(i) = ConsumRate_NPP(i) * CurExR
            Input(1, ConsumAdvP_NPP(i))
        Next i
        ConsCStore_NPP = True
L0:
    End Sub

    ''' <summary>
    ''' Reads what UpDB_CapCost_NPP writes, taking the same branches on CapCostVal_NPP and
    ''' OptCapCost_NPP. The file does not hold main-head totals, so each is rebuilt as the sum of its
    ''' sub-heads and TotalCC_NPP as the sum of the main heads, as Store_CCMH does.
    ''' </summary>
    Public Sub Read_CapCost_NPP()
        ' NYrs is local, so the count of construction years is not kept after this call.
        Dim yr, NYrs As Short
        Dim mod1, sch As Short

        On Error GoTo L0
        Input(1, CapCostVal_NPP)
        ' Mode 0 stores a single total in the file; it is scaled and used as TotalCC_NPP directly,
        ' with no breakdown read.
        If CapCostVal_NPP = 0 Then
            Input(1, TotalCC_NPP)
            TotalCC_NPP = TotalCC_NPP * CurExR
        End If
        ' Mode 1 adds a second flag. Any CapCostVal_NPP other than 0 or 1 reads nothing here, so
        ' the next field is taken as the year count.
        If CapCostVal_NPP = 1 Then
            Input(1, OptCapCost_NPP)
            If OptCapCost_NPP = 0 Then
                ' Option 0 reads only a specific cost, and TotalCC_NPP is left as it was before
                ' this call.
                Input(1, SpCapCost_NPP)
                SpCapCost_NPP = SpCapCost_NPP * CurExR
            End If
            If OptCapCost_NPP = 1 Then
                ' The totals are cleared first so that a second read does not add to the first.
                ' With CurExR 2, sub-heads 10 and 20 under one head and 5 under another give heads
                ' of 60 and 10, and TotalCC_NPP becomes 70.
                TotalCC_NPP = 0
                Input(1, NMHCC_NPP)
                For mod1 = 1 To NMHCC_NPP
                    Input(1, MHCCD_NPP(mod1))
                    Input(1, NSHCC_NPP(mod1))
                    MHCCCost_NPP(mod1) = 0
                    For sch = 1 To NSHCC_NPP(mod1)
                        Input(1, SHCCD_NPP(mod1, sch))
                        Input(1, SHCCCost_NPP(mod1, sch))
                        SHCCCost_NPP(mod1, sch) = SHCCCost_NPP(mod1, sch) * CurExR
                        MHCCCost_NPP(mod1) = MHCCCost_NPP(mod1) + SHCCCost_NPP(mod1, sch)
                    Next sch
                    TotalCC_NPP = TotalCC_NPP + MHCCCost_NPP(mod1)
                Next mod1
            End If
        End If
        ' One line per construction year, five shares each, stored as written (not money). The
        ' electricity share the main page shows is their sum, as the capital cost page makes it.
        Input(1, NYrs)
        ' Cleared before summing for the same reason; yearly shares of 30, 40 and 30 give a
        ' TotalCC_Ele_Per of 100.
        TotalCC_Ele_Per = 0
        For yr = 1 To NYrs
            Input(1, TotalCC_Per_NPP(yr))
            Input(1, CC_Ele_Per(yr))
            TotalCC_Ele_Per = TotalCC_Ele_Per + CC_Ele_Per(yr)
            Input(1, CC_Desal_Per(yr))
            Input(1, CC_DH_Per(yr))
            Input(1, CC_IH_Per(yr))
        Next yr
        ' OptIDC_NPP is the last field, and CCStore_NPP is set only once it has been read.
        Input(1, OptIDC_NPP)
        CCStore_NPP = True
L0:
    End Sub

    ''' <summary>
    ''' Reads the H2GP capital cost record with the same total, specific-cost and breakdown branches
    ''' as Read_CapCost_NPP. Each construction year holds one share, TotalCC_Per_H2GP, instead of
    ''' five.
    ''' </summary>
    Public Sub Read_CapCost_H2GP()
        Dim yr, NYrs As Short
        Dim mod1, sch As Short

        On Error GoTo L0
        Input(1, CapCostVal_H2GP)
        If CapCostVal_H2GP = 0 Then
            Input(1, TotalCC_H2GP)
            TotalCC_H2GP = TotalCC_H2GP * CurExR
        End If
        If CapCostVal_H2GP = 1 Then
            ' The writer puts a tab before this flag; Input skips it.
            Input(1, OptCapCost_H2GP)
            If OptCapCost_H2GP = 0 Then
                Input(1, SpCapCost_H2GP)
                SpCapCost_H2GP = SpCapCost_H2GP * CurExR
            End If
            If OptCapCost_H2GP = 1 Then
                ' Cleared before the loop so that the main heads summed here replace, rather than
                ' add to, any earlier total.
                TotalCC_H2GP = 0
                Input(1, NMHCC_H2GP)
                For mod1 = 1 To NMHCC_H2GP
                    Input(1, MHCCD_H2GP(mod1))
                    Input(1, NSHCC_H2GP(mod1))
                    MHCCCost_H2GP(mod1) = 0
                    For sch = 1 To NSHCC_H2GP(mod1)
                        Input(1, SHCCD_H2GP(mod1, sch))
                        Input(1, SHCCCost_H2GP(mod1, sch))
                        SHCCCost_H2GP(mod1, sch) = SHCCCost_H2GP(mod1, sch) * CurExR
                        MHCCCost_H2GP(mod1) = MHCCCost_H2GP(mod1) + SHCCCost_H2GP(mod1, sch)
                    Next sch
                    TotalCC_H2GP = TotalCC_H2GP + MHCCCost_H2GP(mod1)
                Next mod1
            End If
        End If
        ' Shares are kept as read, not scaled, and an NYrs of 0 reads no shares.
        Input(1, NYrs)
        For yr = 1 To NYrs
            Input(1, TotalCC_Per_H2GP(yr))
        Next yr
        Input(1, OptIDC_H2GP)
        CCStore_H2GP = True
L0:
    End Sub

    ''' <summary>
    ''' Reads the H2S capital cost record. Under option 0 it also reads H2StoreMethod, which
    ''' Read_TechDet_H2S and Read_OMCost_H2S read too, so whichever of them runs last sets the value
    ''' the rest of the program sees.
    ''' </summary>
    Public Sub Read_CapCost_H2S()
        Dim yr, NYrs As Short
        Dim mod1, sch As Short

        On Error GoTo L0
        Input(1, CapCostVal_H2S)
        If CapCostVal_H2S = 0 Then
            Input(1, TotalCC_H2S)
            TotalCC_H2S = TotalCC_H2S * CurExR
        End If
        If CapCostVal_H2S = 1 Then
            Input(1, OptCapCost_H2S)
            ' The storage method decides which reference sizes, costs and exponents follow.
            If OptCapCost_H2S = 0 Then
                Input(1, H2StoreMethod)
                ' Method 0 reads five compressor values and then five tank values; only the two
                ' reference costs are scaled, while sizes, pressures and exponents stay as read.
                If H2StoreMethod = 0 Then
                    Input(1, H2SRefCompSize)
                    Input(1, H2SRefCompCost)
                    Input(1, H2SRefComPr)
                    Input(1, H2SCompSizeExp)
                    Input(1, H2SComPrExp)
                    Input(1, H2SRefTankSize)
                    Input(1, H2SRefTankCost)
                    Input(1, H2SRefTankPr)
                    Input(1, H2STankSizeExp)
                    Input(1, H2STankPrExp)
                    H2SRefCompCost = H2SRefCompCost * CurExR
                    H2SRefTankCost = H2SRefTankCost * CurExR
                ElseIf H2StoreMethod = 1 Then
                    Input(1, H2SRefLiqSize)
                    Input(1, H2SRefLiqCost)
                    Input(1, H2SLiqSizeExp)
                    Input(1, H2SRefDewSize)
                    Input(1, H2SRefDewCost)
                    Input(1, H2SDewSizeExp)
                    H2SRefLiqCost = H2SRefLiqCost * CurExR
                    H2SRefDewCost = H2SRefDewCost * CurExR
                ElseIf H2StoreMethod = 2 Then
                    Input(1, H2HydStoreRate)
                    H2HydStoreRate = H2HydStoreRate * CurExR
                End If
            End If
            If OptCapCost_H2S = 1 Then
                ' Rebuilt from scaled sub-heads in the same way as the NPP breakdown.
                TotalCC_H2S = 0
                Input(1, NMHCC_H2S)
                For mod1 = 1 To NMHCC_H2S
                    Input(1, MHCCD_H2S(mod1))
                    Input(1, NSHCC_H2S(mod1))
                    MHCCCost_H2S(mod1) = 0
                    For sch = 1 To NSHCC_H2S(mod1)
                        Input(1, SHCCD_H2S(mod1, sch))
                        Input(1, SHCCCost_H2S(mod1, sch))
                        SHCCCost_H2S(mod1, sch) = SHCCCost_H2S(mod1, sch) * CurExR
                        MHCCCost_H2S(mod1) = MHCCCost_H2S(mod1) + SHCCCost_H2S(mod1, sch)
                    Next sch
                    TotalCC_H2S = TotalCC_H2S + MHCCCost_H2S(mod1)
                Next mod1
            End If
        End If
        Input(1, NYrs)
        For yr = 1 To NYrs
            Input(1, TotalCC_Per_H2S(yr))
        Next yr
        Input(1, OptIDC_H2S)
        CCStore_H2S = True
L0:
    End Sub

    ''' <summary>
    ''' Reads the H2T capital cost record. Option 0 carries H2TTy, which is shared with
    ''' Read_OMCost_H2T and Read_TechDet_H2T, followed by either pipeline or vehicle prices.
    ''' </summary>
    Public Sub Read_CapCost_H2T()
        Dim yr, NYrs As Short
        Dim mod1, sch As Short

        On Error GoTo L0
        Input(1, CapCostVal_H2T)
        If CapCostVal_H2T = 0 Then
            Input(1, TotalCC_H2T)
            TotalCC_H2T = TotalCC_H2T * CurExR
        End If
        If CapCostVal_H2T = 1 Then
            Input(1, OptCapCost_H2T)
            ' The transport type decides whether pipeline or vehicle prices follow.
            If OptCapCost_H2T = 0 Then
                Input(1, H2TTy)
                ' Type 0 reads compressor reference values and a pipeline price, scaling just the
                ' two costs. Type 1 reads one vehicle price, and other types read nothing.
                If H2TTy = 0 Then
                    Input(1, H2TRefCompSize)
                    Input(1, H2TRefCompCost)
                    Input(1, H2TRefComPr)
                    Input(1, H2TCompSizeExp)
                    Input(1, H2TComPrExp)
                    Input(1, H2TPLPrice)
                    H2TRefCompCost = H2TRefCompCost * CurExR
                    H2TPLPrice = H2TPLPrice * CurExR
                ElseIf H2TTy = 1 Then
                    Input(1, TransVehPrice)
                    TransVehPrice = TransVehPrice * CurExR
                End If
            End If
            If OptCapCost_H2T = 1 Then
                ' Cleared before summing, as in the other capital cost readers.
                TotalCC_H2T = 0
                Input(1, NMHCC_H2T)
                For mod1 = 1 To NMHCC_H2T
                    Input(1, MHCCD_H2T(mod1))
                    Input(1, NSHCC_H2T(mod1))
                    MHCCCost_H2T(mod1) = 0
                    For sch = 1 To NSHCC_H2T(mod1)
                        Input(1, SHCCD_H2T(mod1, sch))
                        Input(1, SHCCCost_H2T(mod1, sch))
                        SHCCCost_H2T(mod1, sch) = SHCCCost_H2T(mod1, sch) * CurExR
                        MHCCCost_H2T(mod1) = MHCCCost_H2T(mod1) + SHCCCost_H2T(mod1, sch)
                    Next sch
                    TotalCC_H2T = TotalCC_H2T + MHCCCost_H2T(mod1)
                Next mod1
            End If
        End If
        ' One share is read per construction year and kept as read.
        Input(1, NYrs)
        For yr = 1 To NYrs
            Input(1, TotalCC_Per_H2T(yr))
        Next yr
        Input(1, OptIDC_H2T)
        CCStore_H2T = True
L0:
    End Sub

    ''' <summary>
    ''' Reads what UpDB_OM_NPP writes. The block-estimate fractions are not money and are kept as
    ''' read. The yearly totals are not in the file; each is rebuilt as the sum of that year's
    ''' sub-heads, as Memorise_OMSHeads makes it.
    ''' </summary>
    Public Sub Read_OMCost_NPP()
        Dim i, j As Short

        On Error GoTo L0
        ' Three header fields come first whatever the option: the option itself, a reference year
        ' and an escalation value, none of them scaled.
        Input(1, OptOMC_NPP)
        Input(1, OMRefYr_NPP)
        Input(1, OMEscal_NPP)
        If OptOMC_NPP = 0 Then
            ' Ten specific values follow: the overall pair first, then one pair for each of the
            ' four uses, each pair holding an operating value followed by a refurbishment value.
            Input(1, SpOMCost_NPP)
            Input(1, SpRfurCost_NPP)
            Input(1, SpOMCost_NPP_Ele)
            Input(1, SpRfurCost_NPP_Ele)
            Input(1, SpOMCost_NPP_Desal)
            Input(1, SpRfurCost_NPP_Desal)
            Input(1, SpOMCost_NPP_DH)
            Input(1, SpRfurCost_NPP_DH)
            Input(1, SpOMCost_NPP_IH)
            Input(1, SpRfurCost_NPP_IH)
        End If
        If OptOMC_NPP = 1 Then
            Input(1, NMHOM_NPP)
            For i = 1 To NMHOM_NPP
                Input(1, NSHOM_NPP(i))
                ' All five main-head totals are cleared for each head before summing, so reading
                ' twice does not double them.
                MHOMCost_NPP(i) = 0
                MHOMCost_NPP_Ele(i) = 0
                MHOMCost_NPP_Desal(i) = 0
                MHOMCost_NPP_DH(i) = 0
                MHOMCost_NPP_IH(i) = 0
                For j = 1 To NSHOM_NPP(i)
                    Input(1, SHOMD_NPP(i, j))
                    Input(1, SHOMCost_NPP(i, j))
                    Input(1, SHOMCost_NPP_Ele(i, j))
                    Input(1, SHOMCost_NPP_Desal(i, j))
                    Input(1, SHOMCost_NPP_DH(i, j))
                    Input(1, SHOMCost_NPP_IH(i, j))
                    ' Each sub-head is scaled before it is added, so the totals are in converted
                    ' units; with CurExR 2, sub-heads 3 and 4 give a head total of 14.
                    SHOMCost_NPP(i, j) = SHOMCost_NPP(i, j) * CurExR
                    SHOMCost_NPP_Ele(i, j) = SHOMCost_NPP_Ele(i, j) * CurExR
                    SHOMCost_NPP_Desal(i, j) = SHOMCost_NPP_Desal(i, j) * CurExR
                    SHOMCost_NPP_DH(i, j) = SHOMCost_NPP_DH(i, j) * CurExR
                    SHOMCost_NPP_IH(i, j) = SHOMCost_NPP_IH(i, j) * CurExR
                    MHOMCost_NPP(i) = MHOMCost_NPP(i) + SHOMCost_NPP(i, j)
                    MHOMCost_NPP_Ele(i) = MHOMCost_NPP_Ele(i) + SHOMCost_NPP_Ele(i, j)
                    MHOMCost_NPP_Desal(i) = MHOMCost_NPP_Desal(i) + SHOMCost_NPP_Desal(i, j)
                    MHOMCost_NPP_DH(i) = MHOMCost_NPP_DH(i) + SHOMCost_NPP_DH(i, j)
                    MHOMCost_NPP_IH(i) = MHOMCost_NPP_IH(i) + SHOMCost_NPP_IH(i, j)
                Next j
            Next i
        End If
        OMCStore_NPP = True
L0:
    End Sub

    ''' <summary>
    ''' Reads the H2GP operating cost record. Five header fields come first whatever the option.
    ''' Option 0 then adds specific values and an energy section chosen by OptECostCal_H2GP. Option
    ''' 1 reads main heads and sub-heads and rebuilds each head total.
    ''' </summary>
    Public Sub Read_OMCost_H2GP()
        Dim i, j As Short

        On Error GoTo L0
        Input(1, OptOMC_H2GP)
        Input(1, OMECostVal_H2GP)
        Input(1, OptECostCal_H2GP)
        Input(1, OMRefYr_H2GP)
        Input(1, OMEscal_H2GP)
        If OptOMC_H2GP = 0 Then
            Input(1, SpOMCost_H2GP)
            Input(1, SpRfurCost_H2GP)
            Input(1, OMECost_H2GP)
            ' Only OMECost_H2GP is converted in this group; the two specific values stay as read.
            OMECost_H2GP = OMECost_H2GP * CurExR
            ' The energy rates or costs are written unconverted, so they are kept as read.
            If OptECostCal_H2GP = 0 Then
                Input(1, H2GOMThER)
                Input(1, H2GOMEleR)
                ' The two costs the block estimate takes are worked out from the rates; the sum
                ' keeps the value stored with them.
                Dim Sum As Single = OMECost_H2GP
                ' Calculate_OM_H2GCost runs only when OMECostVal_H2GP is 1; otherwise nothing is
                ' derived and the restore below leaves the value unchanged.
                If OMECostVal_H2GP = 1 Then Calculate_OM_H2GCost()
                OMECost_H2GP = Sum
            ElseIf OptECostCal_H2GP = 1 Then
                Input(1, H2GOMTheCost)
                Input(1, H2GOMEleCost)
            End If
        End If
        If OptOMC_H2GP = 1 Then
            Input(1, NMHOM_H2GP)
            For i = 1 To NMHOM_H2GP
                Input(1, NSHOM_H2GP(i))
                ' Cleared for each head before its scaled sub-heads are added.
                MHOMCost_H2GP(i) = 0
                For j = 1 To NSHOM_H2GP(i)
                    Input(1, SHOMD_H2GP(i, j))
                    Input(1, SHOMCost_H2GP(i, j))
                    SHOMCost_H2GP(i, j) = SHOMCost_H2GP(i, j) * CurExR
                    MHOMCost_H2GP(i) = MHOMCost_H2GP(i) + SHOMCost_H2GP(i, j)
                Next j
            Next i
        End If
        OMCStore_H2GP = True
L0:
    End Sub

    ''' <summary>
    ''' Reads the H2S operating cost record, starting with the same five header fields as H2GP.
    ''' Under option 0 it then reads the specific values and one of four energy groups, chosen by
    ''' OMECostVal_H2S, H2StoreMethod and OptECostCal_H2S, each scaled by CurExR.
    ''' </summary>
    Public Sub Read_OMCost_H2S()
        Dim i, j As Short

        On Error GoTo L0
        Input(1, OptOMC_H2S)
        Input(1, OMECostVal_H2S)
        Input(1, OptECostCal_H2S)
        Input(1, OMRefYr_H2S)
        Input(1, OMEscal_H2S)
        If OptOMC_H2S = 0 Then
            Input(1, SpOMCost_H2S)
            Input(1, SpRfurCost_H2S)
            Input(1, OMECost_H2S)
            OMECost_H2S = OMECost_H2S * CurExR
            ' The storage method and its energy values are present only when OMECostVal_H2S is 1.
            ' Methods 0 and 1 share one layout.
            If OMECostVal_H2S = 1 Then
                ' Overwrites any H2StoreMethod already set by Read_TechDet_H2S or
                ' Read_CapCost_H2S, so read order matters when they disagree.
                Input(1, H2StoreMethod)
                If H2StoreMethod = 0 Or H2StoreMethod = 1 Then
                    ' Option 0 reads three rate fields and option 1 reads three cost fields; any
                    ' other value reads neither.
                    If OptECostCal_H2S = 0 Then
                        Input(1, H2SOMThER)
                        Input(1, H2SOMEleR)
                        Input(1, H2SOMCWR)
                        H2SOMThER = H2SOMThER * CurExR
                        H2SOMEleR = H2SOMEleR * CurExR
                        H2SOMCWR = H2SOMCWR * CurExR
                    End If
                    If OptECostCal_H2S = 1 Then
                        Input(1, H2SOMTheCost)
                        Input(1, H2SOMEleCost)
                        Input(1, H2SOMCWCost)
                        H2SOMTheCost = H2SOMTheCost * CurExR
                        H2SOMEleCost = H2SOMEleCost * CurExR
                        H2SOMCWCost = H2SOMCWCost * CurExR
                    End If
                ElseIf H2StoreMethod = 2 Then
                    ' Method 2 has two fields in either form, and a method above 2 reads no energy
                    ' fields.
                    If OptECostCal_H2S = 0 Then
                        Input(1, H2HydHeatR)
                        Input(1, H2HydCoolR)
                        H2HydHeatR = H2HydHeatR * CurExR
                        H2HydCoolR = H2HydCoolR * CurExR
                    End If
                    If OptECostCal_H2S = 1 Then
                        Input(1, H2SHydHeatCost)
                        Input(1, H2SHydCoolCost)
                        H2SHydHeatCost = H2SHydHeatCost * CurExR
                        H2SHydCoolCost = H2SHydCoolCost * CurExR
                    End If
                End If
            End If
        End If
        If OptOMC_H2S = 1 Then
            Input(1, NMHOM_H2S)
            For i = 1 To NMHOM_H2S
                Input(1, NSHOM_H2S(i))
                ' Cleared for each head before its scaled sub-heads are summed.
                MHOMCost_H2S(i) = 0
                For j = 1 To NSHOM_H2S(i)
                    Input(1, SHOMD_H2S(i, j))
                    Input(1, SHOMCost_H2S(i, j))
                    SHOMCost_H2S(i, j) = SHOMCost_H2S(i, j) * CurExR
                    MHOMCost_H2S(i) = MHOMCost_H2S(i) + SHOMCost_H2S(i, j)
                Next j
            Next i
        End If
        OMCStore_H2S = True
L0:
    End Sub

    ''' <summary>
    ''' Reads the H2T operating cost record. After the shared header, option 0 reads the specific
    ''' values, H2TTy, and an energy group that depends on both H2TTy and OptECostCal_H2T.
    ''' </summary>
    Public Sub Read_OMCost_H2T()
        Dim i, j As Short

        On Error GoTo L0
        Input(1, OptOMC_H2T)
        Input(1, OMECostVal_H2T)
        Input(1, OptECostCal_H2T)
        Input(1, OMRefYr_H2T)
        Input(1, OMEscal_H2T)
        If OptOMC_H2T = 0 Then
            Input(1, SpOMCost_H2T)
            Input(1, SpRfurCost_H2T)
            Input(1, OMECost_H2T)
            OMECost_H2T = OMECost_H2T * CurExR
            ' The transport type decides whether electricity or driver and fuel values follow.
            Input(1, H2TTy)
            ' Type 0 has one field in either form; type 1 has two, TransVehDriver first and
            ' TransVehFuel second.
            If H2TTy = 0 Then
                If OptECostCal_H2T = 0 Then
                    Input(1, H2TOMEleR)
                    H2TOMEleR = H2TOMEleR * CurExR
                ElseIf OptECostCal_H2T = 1 Then
                    Input(1, H2TOMEleCost)
                    H2TOMEleCost = H2TOMEleCost * CurExR
                End If
            ElseIf H2TTy = 1 Then
                If OptECostCal_H2T = 0 Then
                    Input(1, TransVehDriverR)
                    Input(1, TransVehFuelR)
                    TransVehDriverR = TransVehDriverR * CurExR
                    TransVehFuelR = TransVehFuelR * CurExR
                ElseIf OptECostCal_H2T = 1 Then
                    Input(1, TransVehDriverCost)
                    Input(1, TransVehFuelCost)
                    TransVehDriverCost = TransVehDriverCost * CurExR
                    TransVehFuelCost = TransVehFuelCost * CurExR
                End If
            End If
        End If
        If OptOMC_H2T = 1 Then
            Input(1, NMHOM_H2T)
            For i = 1 To NMHOM_H2T
                Input(1, NSHOM_H2T(i))
                ' Cleared for each head, then rebuilt from its scaled sub-heads.
                MHOMCost_H2T(i) = 0
                For j = 1 To NSHOM_H2T(i)
                    Input(1, SHOMD_H2T(i, j))
                    Input(1, SHOMCost_H2T(i, j))
                    SHOMCost_H2T(i, j) = SHOMCost_H2T(i, j) * CurExR
                    MHOMCost_H2T(i) = MHOMCost_H2T(i) + SHOMCost_H2T(i, j)
                Next j
            Next i
        End If
        OMCStore_H2T = True
L0:
    End Sub

    ''' <summary>
    ''' Reads what UpDB_DC_NPP writes. The block-estimate fractions are kept as read. The yearly
    ''' totals are not in the file; each is rebuilt as the sum of that year's sub-heads, as
    ''' Memorise_DCSHeads makes it.
    ''' </summary>
    Public Sub Read_DecomCost_NPP()
        Dim i, j As Short

        On Error GoTo L0
        ' A header of option, reference year and escalation comes first, none of it scaled.
        Input(1, OptDCC_NPP)
        Input(1, DCRefYr_NPP)
        Input(1, DCEscal_NPP)
        If OptDCC_NPP = 0 Then
            ' Five values are read: the overall value first, then the four uses in the same order
            ' as the sub-head columns below.
            Input(1, SpDCCost_NPP)
            Input(1, SpDCCost_NPP_Ele)
            Input(1, SpDCCost_NPP_Desal)
            Input(1, SpDCCost_NPP_DH)
            Input(1, SpDCCost_NPP_IH)
        End If
        If OptDCC_NPP = 1 Then
            Input(1, NMHDC_NPP)
            For i = 1 To NMHDC_NPP
                Input(1, NSHDC_NPP(i))
                ' All five totals are cleared for each head before summing, so a re-read replaces
                ' them.
                MHDCCost_NPP(i) = 0
                MHDCCost_NPP_Ele(i) = 0
                MHDCCost_NPP_Desal(i) = 0
                MHDCCost_NPP_DH(i) = 0
                MHDCCost_NPP_IH(i) = 0
                For j = 1 To NSHDC_NPP(i)
                    Input(1, SHDCD_NPP(i, j))
                    Input(1, SHDCCost_NPP(i, j))
                    Input(1, SHDCCost_NPP_Ele(i, j))
                    Input(1, SHDCCost_NPP_Desal(i, j))
                    Input(1, SHDCCost_NPP_DH(i, j))
                    Input(1, SHDCCost_NPP_IH(i, j))
                    ' Scaled before summing; with CurExR 1.5, sub-heads 2 and 4 make a head total
                    ' of 9.
                    SHDCCost_NPP(i, j) = SHDCCost_NPP(i, j) * CurExR
                    SHDCCost_NPP_Ele(i, j) = SHDCCost_NPP_Ele(i, j) * CurExR
                    SHDCCost_NPP_Desal(i, j) = SHDCCost_NPP_Desal(i, j) * CurExR
                    SHDCCost_NPP_DH(i, j) = SHDCCost_NPP_DH(i, j) * CurExR
                    SHDCCost_NPP_IH(i, j) = SHDCCost_NPP_IH(i, j) * CurExR
                    MHDCCost_NPP(i) = MHDCCost_NPP(i) + SHDCCost_NPP(i, j)
                    MHDCCost_NPP_Ele(i) = MHDCCost_NPP_Ele(i) + SHDCCost_NPP_Ele(i, j)
                    MHDCCost_NPP_Desal(i) = MHDCCost_NPP_Desal(i) + SHDCCost_NPP_Desal(i, j)
                    MHDCCost_NPP_DH(i) = MHDCCost_NPP_DH(i) + SHDCCost_NPP_DH(i, j)
                    MHDCCost_NPP_IH(i) = MHDCCost_NPP_IH(i) + SHDCCost_NPP_IH(i, j)
                Next j
            Next i
        End If
        DCStore_NPP = True
L0:
    End Sub

    ''' <summary>
    ''' Reads the H2GP decommissioning record: a header, then one specific value for option 0 or a
    ''' head and sub-head breakdown for option 1. The specific value is not scaled, but the sub-head
    ''' costs are.
    ''' </summary>
    Public Sub Read_DecomCost_H2GP()
        Dim i, j As Short

        On Error GoTo L0
        Input(1, OptDCC_H2GP)
        Input(1, DCRefYr_H2GP)
        Input(1, DCEscal_H2GP)
        If OptDCC_H2GP = 0 Then
            Input(1, SpDCCost_H2GP)
        End If
        If OptDCC_H2GP = 1 Then
            Input(1, NMHDC_H2GP)
            For i = 1 To NMHDC_H2GP
                Input(1, NSHDC_H2GP(i))
                MHDCCost_H2GP(i) = 0
                For j = 1 To NSHDC_H2GP(i)
                    Input(1, SHDCD_H2GP(i, j))
                    Input(1, SHDCCost_H2GP(i, j))
                    SHDCCost_H2GP(i, j) = SHDCCost_H2GP(i, j) * CurExR
                    MHDCCost_H2GP(i) = MHDCCost_H2GP(i) + SHDCCost_H2GP(i, j)
                Next j
            Next i
        End If
        DCStore_H2GP = True
L0:
    End Sub

    ''' <summary>
    ''' Uses the same layout as the H2GP decommissioning record, filling the _H2S variables.
    ''' </summary>
    Public Sub Read_DecomCost_H2S()
        Dim i, j As Short

        On Error GoTo L0
        Input(1, OptDCC_H2S)
        Input(1, DCRefYr_H2S)
        Input(1, DCEscal_H2S)
        If OptDCC_H2S = 0 Then
            Input(1, SpDCCost_H2S)
        End If
        If OptDCC_H2S = 1 Then
            Input(1, NMHDC_H2S)
            For i = 1 To NMHDC_H2S
                Input(1, NSHDC_H2S(i))
                MHDCCost_H2S(i) = 0
                For j = 1 To NSHDC_H2S(i)
                    Input(1, SHDCD_H2S(i, j))
                    Input(1, SHDCCost_H2S(i, j))
                    SHDCCost_H2S(i, j) = SHDCCost_H2S(i, j) * CurExR
                    MHDCCost_H2S(i) = MHDCCost_H2S(i) + SHDCCost_H2S(i, j)
                Next j
            Next i
        End If
        DCStore_H2S = True
L0:
    End Sub

    ''' <summary>
    ''' Uses the same layout again for H2T; an option other than 0 or 1 reads only the header before
    ''' DCStore_H2T is set.
    ''' </summary>
    Public Sub Read_DecomCost_H2T()
        Dim i, j As Short

        On Error GoTo L0
        Input(1, OptDCC_H2T)
        Input(1, DCRefYr_H2T)
        Input(1, DCEscal_H2T)
        If OptDCC_H2T = 0 Then
            Input(1, SpDCCost_H2T)
        End If
        If OptDCC_H2T = 1 Then
            Input(1, NMHDC_H2T)
            For i = 1 To NMHDC_H2T
                Input(1, NSHDC_H2T(i))
                MHDCCost_H2T(i) = 0
                For j = 1 To NSHDC_H2T(i)
                    Input(1, SHDCD_H2T(i, j))
                    Input(1, SHDCCost_H2T(i, j))
                    SHDCCost_H2T(i, j) = SHDCCost_H2T(i, j) * CurExR
                    MHDCCost_H2T(i) = MHDCCost_H2T(i) + SHDCCost_H2T(i, j)
                Next j
            Next i
        End If
        DCStore_H2T = True
L0:
    End Sub

    ''' <summary>
    ''' Reads the shared time schedule, copies it into the NPP, H2GP, H2S and H2T variables, derives
    ''' key years from the construction start, and picks a default for N_Dep. Read_FuelCost depends
    ''' on the N_OP_NPP set here.
    ''' </summary>
    Public Sub Read_TimeSchedule()
        Dim i As Short

        On Error GoTo L0

        ' Eight duration counts come first in this order, followed by N_RefurYrs year values and
        ' then Y_ConsStart.
        Input(1, N_Const)
        Input(1, N_Op)
        Input(1, N_Cool)
        Input(1, N_Decom)
        Input(1, N_SpFuelCool)
        Input(1, N_HLWCool)
        Input(1, N_Refur)
        Input(1, N_RefurYrs)
        ' With N_RefurYrs 0 no year values are read, and the next field is Y_ConsStart.
        If N_RefurYrs > 0 Then
            For i = 1 To N_RefurYrs
                Input(1, Y_RefurYrs(i))
                X = Y_RefurYrs(i)
            Next i
        End If
        ' All four plants receive identical copies of each count; the Read_TS routines below
        ' repeat part of this copying.
        N_Const_NPP = N_Const
        N_Const_H2GP = N_Const
        N_Const_H2S = N_Const
        N_Const_H2T = N_Const
        N_OP_NPP = N_Op
        N_Op_H2GP = N_Op
        N_Op_H2S = N_Op
        N_Op_H2T = N_Op
        N_COOL_NPP = N_Cool
        N_Cool_H2GP = N_Cool
        N_Cool_H2S = N_Cool
        N_Cool_H2T = N_Cool
        N_Decom_NPP = N_Decom
        N_Decom_H2GP = N_Decom
        N_Decom_H2S = N_Decom
        N_Decom_H2T = N_Decom
        N_Refur_NPP = N_Refur
        N_Refur_H2GP = N_Refur
        N_Refur_H2S = N_Refur
        N_Refur_H2T = N_Refur
        'Next Line INPUT ONLY for NPP
        N_SpFuelCool_NPP = N_SpFuelCool
        N_HLWCool_NPP = N_HLWCool
        Input(1, Y_ConsStart)
        N_SpFuelCool_NPP = N_SpFuelCool
        N_HLWCool_NPP = N_HLWCool
        Y_ConsStart_NPP = Y_ConsStart
        Y_ConsStart_H2T = Y_ConsStart
        Y_ConsStart_H2S = Y_ConsStart
        Y_ConsStart_H2GP = Y_ConsStart
        ' Key years follow from the start year. With Y_ConsStart Y, N_Const 5, N_Op 40, N_Cool 3
        ' and N_Decom 10, operation runs from Y+5 to Y+44, decommissioning starts at Y+48 after
        ' three cooling years, and the site closes at Y+57.
        Y_OpStart = Y_ConsStart + N_Const
        Y_OpStart_NPP = Y_OpStart
        Y_OpStart_H2GP = Y_OpStart
        Y_OpStart_H2S = Y_OpStart
        Y_OpStart_H2T = Y_OpStart
        Y_OpEnd = Y_OpStart + N_Op - 1
        Y_OpEnd_NPP = Y_OpEnd
        Y_OpEnd_H2GP = Y_OpEnd
        Y_OpEnd_H2S = Y_OpEnd
        Y_OpEnd_H2T = Y_OpEnd
        Y_DecomStart = Y_OpEnd + N_Cool + 1
        Y_DecomStart_H2T = Y_DecomStart
        Y_DecomStart_H2S = Y_DecomStart
        Y_DecomStart_H2GP = Y_DecomStart
        Y_DecomStart_NPP = Y_DecomStart
        Y_SiteClose = Y_DecomStart + N_Decom - 1
        Y_SiteClose_NPP = Y_SiteClose
        Y_SiteClose_H2GP = Y_SiteClose
        Y_SiteClose_H2S = Y_SiteClose
        Y_SiteClose_H2T = Y_SiteClose
        N_RefurYrs_NPP = N_RefurYrs
        N_RefurYrs_H2GP = N_RefurYrs
        N_RefurYrs_H2S = N_RefurYrs
        N_RefurYrs_H2T = N_RefurYrs
        ' The Y_RefurYrs values are copied element by element into each plant's array.
        For i = 1 To N_RefurYrs
            Y_RefurYrs_NPP(i) = Y_RefurYrs(i)
            Y_RefurYrs_H2GP(i) = Y_RefurYrs(i)
            Y_RefurYrs_H2S(i) = Y_RefurYrs(i)
            Y_RefurYrs_H2T(i) = Y_RefurYrs(i)
        Next i

        ' N_Dep is not read from the record. It keeps its earlier value unless that value is 0, is
        ' Nothing or is longer than N_Op, in which case a default is chosen by band of N_Op.
        If N_Dep = 0 Or IsNothing(N_Dep) Or N_Dep > N_Op Then
            ' The bands are: up to 20 years gives N_Op itself, 21 to 40 gives 20, 41 to 60 gives
            ' 25, 61 to 80 gives 30, 81 to 100 gives 35, and above 100 gives 40. An N_Op of 45
            ' therefore gives 25.
            If N_Op < 21 Then N_Dep = N_Op
            If N_Op > 20 And N_Op < 41 Then N_Dep = 20
            If N_Op > 40 And N_Op < 61 Then N_Dep = 25
            If N_Op > 60 And N_Op < 81 Then N_Dep = 30
            If N_Op > 80 And N_Op < 101 Then N_Dep = 35
            If N_Op > 100 Then N_Dep = 40
        End If

        ' Set only if every field, including Y_ConsStart, was read without error.
        TSStore = True
L0:
    End Sub

    ''' <summary>
    ''' Copies the shared schedule years into the NPP variables without reading any file, so
    ''' Y_ConsStart, Y_OpStart and the others must already hold values, for example from
    ''' Read_TimeSchedule. Unlike the H2 copies, it also carries over the two cooling counts.
    ''' </summary>
    Public Sub Read_TSNPP()
        Dim i
        'This is mandatory for updating NPP's Time schedule from old HEEP File (Here only NPP's time schedule is required)
        Y_ConsStart_NPP = Y_ConsStart
        Y_OpStart_NPP = Y_OpStart
        Y_OpEnd_NPP = Y_OpEnd
        Y_DecomStart_NPP = Y_DecomStart
        Y_SiteClose_NPP = Y_SiteClose
        N_RefurYrs_NPP = N_RefurYrs
        N_SpFuelCool_NPP = N_SpFuelCool
        N_HLWCool_NPP = N_HLWCool
        For i = 1 To N_RefurYrs
            Y_RefurYrs_NPP(i) = Y_RefurYrs(i)
        Next i
    End Sub

    ''' <summary>
    ''' Reads the H2GP technical record and derives H2GenCap, so Calculate_H2GP_TotalEnergy runs
    ''' only after all nine fields are in place.
    ''' </summary>
    Public Sub Read_TechDet_H2GP()

        On Error GoTo L0

        Input(1, NU_H2GP)    'NU_H2GP
        Input(1, H2GPLoc)   'H2GP Location
        Input(1, PowerTh_H2GP)
        Input(1, PowerEforH2Gen)
        Input(1, CapFactor_H2GP)
        Input(1, Efficiency_H2GP)
        Input(1, AvailFactor_H2GP)
        Input(1, H2GenCapData)
        Input(1, H2GenCap_Rated)
        ' Each factor is divided by 100, so a rated 100 with factors 90 and 80 gives 100 × 0.9 ×
        ' 0.8 = 72.
        H2GenCap = H2GenCap_Rated * CapFactor_H2GP * AvailFactor_H2GP * 0.01 * 0.01
        Call Calculate_H2GP_TotalEnergy()

        TDStore_H2GP = True
L0:
    End Sub

    ''' <summary>
    ''' Reads the H2S technical record, whose fields depend on H2StoreMethod and H2StoreParam; a
    ''' method outside 0 to 2 or a parameter outside 0 to 1 reads no further fields. It then derives
    ''' values where needed and totals the energy.
    ''' </summary>
    Public Sub Read_TechDet_H2S()

        On Error GoTo L0
        ' H2StoreMethod is shared with the H2S capital and operating cost readers, which read it
        ' again.
        Input(1, H2StoreMethod)
        Input(1, H2StoreParam)
        If H2StoreMethod = 0 Then 'Gaseous Storage
            If H2StoreParam = 0 Then
                Input(1, H2StoreTime)
                Input(1, H2ComPr)
            ElseIf H2StoreParam = 1 Then
                Input(1, H2StoreCap)
                Input(1, H2ComPower)
                Input(1, H2CoolWater)
            End If
        ElseIf H2StoreMethod = 1 Then 'Liquid Storage
            If H2StoreParam = 0 Then
                Input(1, H2StoreTime)
                Input(1, H2LiqEnergy)
                Input(1, H2CoolWaterR)
                Input(1, H2BOR)
            ElseIf H2StoreParam = 1 Then
                Input(1, H2StoreCap)
                Input(1, H2LiqPower)
                Input(1, H2CoolWater)
            End If
        ElseIf H2StoreMethod = 2 Then  'Storage as metallic hydrides
            If H2StoreParam = 0 Then
                Input(1, H2StoreTime)
                Input(1, H2CoolWaterR)
                Input(1, HydHeatEne) 'hydride heat energy
            ElseIf H2StoreParam = 1 Then
                Input(1, H2StoreCap)
                Input(1, H2CoolWater)
                Input(1, HydHeatPower)
            End If
        End If
        ' The call is skipped for parameter 1, whose layouts read H2StoreCap instead of
        ' H2StoreTime.
        If H2StoreParam = 0 Then
            Call Calculate_H2Store_Parameter_AfterRead(H2StoreMethod)
        End If
        ' Runs for every method, including ones that read no fields above.
        Call Calculate_H2S_TotalEnergy()

        TDStore_H2S = True
L0:
    End Sub

    ''' <summary>
    ''' Reads the H2T technical record: pipeline fields for H2TTy 0, truck fields for 1, and none
    ''' otherwise. H2TransDist appears in both layouts at different positions, first for trucks and
    ''' second for pipelines.
    ''' </summary>
    Public Sub Read_TechDet_H2T()
        On Error GoTo L0
        Input(1, H2TTy)
        If H2TTy = 0 Then 'Pipeline
            Input(1, H2PTData)
            Input(1, H2TransDist)
            Input(1, H2PipeDia)
            Input(1, H2FricFact)
            Input(1, H2TransTemp)
            Input(1, H2TransPrDel)
            Input(1, H2TransPres)
            Input(1, H2TranPower)
        ElseIf H2TTy = 1 Then 'Truck
            Input(1, H2TransDist)
            Input(1, TransVehCap)
            Input(1, TransVehSpeed)
            Input(1, TransVehMilage)
            Input(1, TransVehLoadTime)
        End If
        ' Runs whatever H2TTy is, after the layout-specific fields.
        Call Calculate_H2T_TotalEnergy()

        TDStore_H2T = True
L0:
    End Sub

    ''' <summary>
    ''' Reads the NPP technical record, derives Power_E, then reads four NPPOthUtil values;
    ''' TDStore_NPP marks a complete read.
    ''' </summary>
    Public Sub Read_TechDet_NPP()
        Dim i As Short

        On Error GoTo L0
        Input(1, ReactorType)
        Input(1, ReactorClass)
        Input(1, NU_NPP)   'Number of Reactor Units
        'Now define & input following parameters
        Input(1, Power_Th)
        Input(1, Efficiency_NPP)
        Input(1, CapFactor_NPP)
        Input(1, AvailFactor_NPP)
        Input(1, PowerThforH2Gen)
        Input(1, EleGrid)
        Input(1, DesalWater)
        Input(1, DisHeat)
        Input(1, IndHeat)
        ' Power_E is the thermal power left after the H2 share, times the efficiency: (3000 - 500)
        ' × 0.33 = 825. With Efficiency_NPP 0, Power_E keeps its earlier value.
        If Efficiency_NPP <> 0 Then Power_E = (Power_Th - PowerThforH2Gen) * Efficiency_NPP
        For i = 1 To 4
            Input(1, NPPOthUtil(i))
        Next i
        TDStore_NPP = True
L0:
    End Sub

    ''' <summary>
    ''' Copies the shared schedule years into the H2GP variables without reading a file; unlike
    ''' Read_TSNPP, it copies no cooling counts.
    ''' </summary>
    Public Sub Read_TSH2GP()
        Dim i
        'This is mandatory for updating H2GP's Time schedule from old HEEP File
        Y_ConsStart_H2GP = Y_ConsStart
        Y_OpStart_H2GP = Y_OpStart
        Y_OpEnd_H2GP = Y_OpEnd
        Y_DecomStart_H2GP = Y_DecomStart
        Y_SiteClose_H2GP = Y_SiteClose
        N_RefurYrs_H2GP = N_RefurYrs
        For i = 1 To N_RefurYrs
            Y_RefurYrs_H2GP(i) = Y_RefurYrs(i)
        Next i
    End Sub

    ''' <summary>
    ''' Does the same copying for H2S, so the shared years must already be set.
    ''' </summary>
    Public Sub Read_TSH2S()
        Dim i
        'This is mandatory for updating H2s's Time schedule from old HEEP File
        Y_ConsStart_H2S = Y_ConsStart
        Y_OpStart_H2S = Y_OpStart
        Y_OpEnd_H2S = Y_OpEnd
        Y_DecomStart_H2S = Y_DecomStart
        Y_SiteClose_H2S = Y_SiteClose
        N_RefurYrs_H2S = N_RefurYrs
        For i = 1 To N_RefurYrs
            Y_RefurYrs_H2S(i) = Y_RefurYrs(i)
        Next i
    End Sub

    ''' <summary>
    ''' Does the same copying for H2T.
    ''' </summary>
    Public Sub Read_TSH2T()
        Dim i

        'This is mandatory for updating H2T's Time schedule from old HEEP File
        Y_ConsStart_H2T = Y_ConsStart
        Y_OpStart_H2T = Y_OpStart
        Y_OpEnd_H2T = Y_OpEnd
        Y_DecomStart_H2T = Y_DecomStart
        Y_SiteClose_H2T = Y_SiteClose
        N_RefurYrs_H2T = N_RefurYrs
        For i = 1 To N_RefurYrs
            Y_RefurYrs_H2T(i) = Y_RefurYrs(i)
        Next i

    End Sub

#Region "Update DB"
    ''' <summary>
    ''' Writes the H2GP by-product record as DBName_H2GP_BPCH2GP.dbf in a folder named by
    ''' DBName_H2GP under DataBase\H2GP in the application folder. If the file exists it asks first,
    ''' and declining leaves the file untouched. OpenMode.Output creates or truncates the file, and
    ''' UpDB_ByProdCost_H2GP writes to file number 1 while it is open.
    ''' </summary>
    Public Sub Update_H2GP_BPCDB()
        Dim Reply
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\DataBase\H2GP\" & DBName_H2GP & "\" & DBName_H2GP & "_BPCH2GP.dbf") Then
            Reply = MsgBox("Database already exist." & vbCrLf & _
            "Do you want to overwrite?", _
            MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo)
            ' Declining exits before FileOpen, so an existing file is only truncated after a Yes.
            If Reply = MsgBoxResult.No Then Exit Sub
        End If
        ' File number 1 is the same number the readers use, so nothing else may hold it open at
        ' this point; FileOpen raises an error for a file number already in use.
        FileOpen(1, My.Application.Info.DirectoryPath & "\DataBase\H2GP\" & DBName_H2GP & "\" & DBName_H2GP & "_BPCH2GP.dbf", OpenMode.Output)
        Call UpDB_ByProdCost_H2GP()
        FileClose(1)
    End Sub

    Public Sub Update_H2S_BPCDB()
        Dim Reply
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\DataBase\H2S\" & DBName_H2S & "\" & DBName_H2S & "_BPCH2S.dbf") Then
            Reply = MsgBox("Database already exist." & vbCrLf & _
            "Do you want to overwrite?", _
            MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo)
            If Reply = MsgBoxResult.No Then Exit Sub
        End If
        FileOpen(1, My.Application.Info.DirectoryPath & "\DataBase\H2S\" & DBName_H2S & "\" & DBName_H2S & "_BPCH2S.dbf", OpenMode.Output)
        FileClose(1)
    End Sub

    Public Sub Update_H2T_BPCDB()
        Dim Reply
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\DataBase\H2T\" & DBName_H2T & "\" & DBName_H2T & "_BPCH2T.dbf") Then
            Reply = MsgBox("Database already exist." & vbCrLf & _
            "Do you want to overwrite?", _
            MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo)
            If Reply = MsgBoxResult.No Then Exit Sub
        End If
        FileOpen(1, My.Application.Info.DirectoryPath & "\DataBase\H2T\" & DBName_H2T & "\" & DBName_H2T & "_BPCH2T.dbf", OpenMode.Output)
        FileClose(1)
    End Sub

    Public Sub Update_NPP_BPCDB()
        Dim Reply
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\DataBase\NPP\" & DBName_NPP & "\" & DBName_NPP & "_BPCNPP.dbf") Then
            Reply = MsgBox("Database already exist." & vbCrLf & _
            "Do you want to overwrite?", _
            MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo)
            If Reply = MsgBoxResult.No Then Exit Sub
        End If
        FileOpen(1, My.Application.Info.DirectoryPath & "\DataBase\NPP\" & DBName_NPP & "\" & DBName_NPP & "_BPCNPP.dbf", OpenMode.Output)
        FileClose(1)
    End Sub

    ''' <summary>
    ''' Reply is not declared here, so this assigns the shared variable. The steps otherwise match
    ''' the other Update_ routines: confirm, open for output, write, close.
    ''' </summary>
    Public Sub Update_H2GP_CCDB()
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\DataBase\H2GP\" & DBName_H2GP & "\" & DBName_H2GP & "_CCH2GP.dbf") Then
            Reply = MsgBox("Database already exist." & vbCrLf & _
            "Do you want to overwrite?", _
            MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo)
            If Reply = MsgBoxResult.No Then Exit Sub
        End If
        FileOpen(1, My.Application.Info.DirectoryPath & "\DataBase\H2GP\" & DBName_H2GP & "\" & DBName_H2GP & "_CCH2GP.dbf", OpenMode.Output)
        Call UpDB_CapCost_H2GP()
        FileClose(1)
    End Sub

    ''' <summary>
    ''' The consumables file uses the CnC suffix, and UpDB_ConsumCost_H2GP writes through file 1.
    ''' </summary>
    Public Sub Update_H2GP_ConCDB()
        Dim Reply
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\DataBase\H2GP\" & DBName_H2GP & "\" & DBName_H2GP & "_CnCH2GP.dbf") Then
            Reply = MsgBox("Database already exist." & vbCrLf & _
            "Do you want to overwrite?", _
            MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo)
            If Reply = MsgBoxResult.No Then Exit Sub
        End If
        FileOpen(1, My.Application.Info.DirectoryPath & "\DataBase\H2GP\" & DBName_H2GP & "\" & DBName_H2GP & "_CnCH2GP.dbf", OpenMode.Output)
        Call UpDB_ConsumCost_H2GP()
        FileClose(1)
    End Sub

    Public Sub Update_H2GP_DCDB()
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\DataBase\H2GP\" & DBName_H2GP & "\" & DBName_H2GP & "_DCH2GP.dbf") Then
            Reply = MsgBox("Database already exist." & vbCrLf & _
            "Do you want to overwrite?", _
            MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo)
            If Reply = MsgBoxResult.No Then Exit Sub
        End If
        FileOpen(1, My.Application.Info.DirectoryPath & "\DataBase\H2GP\" & DBName_H2GP & "\" & DBName_H2GP & "_DCH2GP.dbf", OpenMode.Output)
        Call UpDB_DC_H2GP()
        FileClose(1)
    End Sub

    Public Sub Update_H2GP_OMDB()
        Dim Reply
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\DataBase\H2GP\" & DBName_H2GP & "\" & DBName_H2GP & "_OMH2GP.dbf") Then
            Reply = MsgBox("Database already exist." & vbCrLf & _
            "Do you want to overwrite?", _
            MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo)
            If Reply = MsgBoxResult.No Then Exit Sub
        End If
        FileOpen(1, My.Application.Info.DirectoryPath & "\DataBase\H2GP\" & DBName_H2GP & "\" & DBName_H2GP & "_OMH2GP.dbf", OpenMode.Output)
        Call UpDB_OM_H2GP()
        FileClose(1)
    End Sub

    Public Sub Update_H2GP_TechDB()
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\DataBase\H2GP\" & DBName_H2GP & "\" & DBName_H2GP & "_TDH2GP.dbf") Then
            Reply = MsgBox("Database already exist." & vbCrLf & _
            "Do you want to overwrite?", _
            MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo)
            If Reply = MsgBoxResult.No Then Exit Sub
        End If
        FileOpen(1, My.Application.Info.DirectoryPath & "\DataBase\H2GP\" & DBName_H2GP & "\" & DBName_H2GP & "_TDH2GP.dbf", OpenMode.Output)
        Call UpDB_TechDet_H2GP()
        FileClose(1)
    End Sub

    Public Sub Update_H2S_CCDB()
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\DataBase\H2S\" & DBName_H2S & "\" & DBName_H2S & "_CCH2S.dbf") Then
            Reply = MsgBox("Database already exist." & vbCrLf & _
            "Do you want to overwrite?", _
            MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo)
            If Reply = MsgBoxResult.No Then Exit Sub
        End If
        FileOpen(1, My.Application.Info.DirectoryPath & "\DataBase\H2S\" & DBName_H2S & "\" & DBName_H2S & "_CCH2S.dbf", OpenMode.Output)
        Call UpDB_CapCost_H2S()
        FileClose(1)
    End Sub

    Public Sub Update_H2S_ConCDB()
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\DataBase\H2S\" & DBName_H2S & "\" & DBName_H2S & "_CnCH2S.dbf") Then
            Reply = MsgBox("Database already exist." & vbCrLf & _
            "Do you want to overwrite?", _
            MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo)
            If Reply = MsgBoxResult.No Then Exit Sub
        End If
        FileOpen(1, My.Application.Info.DirectoryPath & "\DataBase\H2S\" & DBName_H2S & "\" & DBName_H2S & "_CnCH2S.dbf", OpenMode.Output)
        Call UpDB_ConsumCost_H2S()
        FileClose(1)
    End Sub

    Public Sub Update_H2S_DCDB()
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\DataBase\H2S\" & DBName_H2S & "\" & DBName_H2S & "_DCH2S.dbf") Then
            Reply = MsgBox("Database already exist." & vbCrLf & _
            "Do you want to overwrite?", _
            MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo)
            If Reply = MsgBoxResult.No Then Exit Sub
        End If
        FileOpen(1, My.Application.Info.DirectoryPath & "\DataBase\H2S\" & DBName_H2S & "\" & DBName_H2S & "_DCH2S.dbf", OpenMode.Output)
        Call UpDB_DC_H2S()
        FileClose(1)
    End Sub

    Public Sub Update_H2S_OMDB()
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\DataBase\H2S\" & DBName_H2S & "\" & DBName_H2S & "_OMH2S.dbf") Then
            Reply = MsgBox("Database already exist." & vbCrLf & _
            "Do you want to overwrite?", _
            MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo)
            If Reply = MsgBoxResult.No Then Exit Sub
        End If
        FileOpen(1, My.Application.Info.DirectoryPath & "\DataBase\H2S\" & DBName_H2S & "\" & DBName_H2S & "_OMH2S.dbf", OpenMode.Output)
        Call UpDB_OM_H2S()
        FileClose(1)
    End Sub

    Public Sub Update_H2S_TechDB()
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\DataBase\H2S\" & DBName_H2S & "\" & DBName_H2S & "_TDH2S.dbf") Then
            Reply = MsgBox("Database already exist." & vbCrLf & _
            "Do you want to overwrite?", _
            MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo)
            If Reply = MsgBoxResult.No Then Exit Sub
        End If
        FileOpen(1, My.Application.Info.DirectoryPath & "\DataBase\H2S\" & DBName_H2S & "\" & DBName_H2S & "_TDH2S.dbf", OpenMode.Output)
        Call UpDB_TechDet_H2S()
        FileClose(1)
    End Sub

    Public Sub Update_H2T_CCDB()
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\DataBase\H2T\" & DBName_H2T & "\" & DBName_H2T & "_CCH2T.dbf") Then
            Reply = MsgBox("Database already exist." & vbCrLf & _
            "Do you want to overwrite?", _
            MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo)
            If Reply = MsgBoxResult.No Then Exit Sub
        End If
        FileOpen(1, My.Application.Info.DirectoryPath & "\DataBase\H2T\" & DBName_H2T & "\" & DBName_H2T & "_CCH2T.dbf", OpenMode.Output)
        Call UpDB_CapCost_H2T()
        FileClose(1)
    End Sub

    Public Sub Update_H2T_ConCDB()
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\DataBase\H2T\" & DBName_H2T & "\" & DBName_H2T & "_CnCH2T.dbf") Then
            Reply = MsgBox("Database already exist." & vbCrLf & _
            "Do you want to overwrite?", _
            MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo)
            If Reply = MsgBoxResult.No Then Exit Sub
        End If
        FileOpen(1, My.Application.Info.DirectoryPath & "\DataBase\H2T\" & DBName_H2T & "\" & DBName_H2T & "_CnCH2T.dbf", OpenMode.Output)
        Call UpDB_ConsumCost_H2T()
        FileClose(1)
    End Sub

    Public Sub Update_H2T_DCDB()
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\DataBase\H2T\" & DBName_H2T & "\" & DBName_H2T & "_DCH2T.dbf") Then
            Reply = MsgBox("Database already exist." & vbCrLf & _
            "Do you want to overwrite?", _
            MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo)
            If Reply = MsgBoxResult.No Then Exit Sub
        End If
        FileOpen(1, My.Application.Info.DirectoryPath & "\DataBase\H2T\" & DBName_H2T & "\" & DBName_H2T & "_DCH2T.dbf", OpenMode.Output)
        Call UpDB_DC_H2T()
        FileClose(1)
    End Sub

    Public Sub Update_H2T_OMDB()
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\DataBase\H2T\" & DBName_H2T & "\" & DBName_H2T & "_OMH2T.dbf") Then
            Reply = MsgBox("Database already exist." & vbCrLf & _
            "Do you want to overwrite?", _
            MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo)
            If Reply = MsgBoxResult.No Then Exit Sub
        End If
        FileOpen(1, My.Application.Info.DirectoryPath & "\DataBase\H2T\" & DBName_H2T & "\" & DBName_H2T & "_OMH2T.dbf", OpenMode.Output)
        Call UpDB_OM_H2T()
        FileClose(1)
    End Sub

    Public Sub Update_H2T_TechDB()
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\DataBase\H2T\" & DBName_H2T & "\" & DBName_H2T & "_TDH2T.dbf") Then
            Reply = MsgBox("Database already exist." & vbCrLf & _
            "Do you want to overwrite?", _
            MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo)
            If Reply = MsgBoxResult.No Then Exit Sub
        End If
        FileOpen(1, My.Application.Info.DirectoryPath & "\DataBase\H2T\" & DBName_H2T & "\" & DBName_H2T & "_TDH2T.dbf", OpenMode.Output)
        Call UpDB_TechDet_H2T()
        FileClose(1)
    End Sub

    Public Sub Update_NPP_CCDB()
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\DataBase\NPP\" & DBName_NPP & "\" & DBName_NPP & "_CCNPP.dbf") Then
            Reply = MsgBox("Database already exist." & vbCrLf & _
            "Do you want to overwrite?", _
            MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo)
            If Reply = MsgBoxResult.No Then Exit Sub
        End If
        ' Read_CapCost_NPP parses this file by position, so UpDB_CapCost_NPP and that reader must
        ' keep the same field order and branches.
        FileOpen(1, My.Application.Info.DirectoryPath & "\DataBase\NPP\" & DBName_NPP & "\" & DBName_NPP & "_CCNPP.dbf", OpenMode.Output)
        Call UpDB_CapCost_NPP()
        FileClose(1)
    End Sub

    Public Sub Update_NPP_ConCDB()
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\DataBase\NPP\" & DBName_NPP & "\" & DBName_NPP & "_CnCNPP.dbf") Then
            Reply = MsgBox("Database already exist." & vbCrLf & _
            "Do you want to overwrite?", _
            MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo)
            If Reply = MsgBoxResult.No Then Exit Sub
        End If
        FileOpen(1, My.Application.Info.DirectoryPath & "\DataBase\NPP\" & DBName_NPP & "\" & DBName_NPP & "_CnCNPP.dbf", OpenMode.Output)
        Call UpDB_ConsumCost_NPP()
        FileClose(1)
    End Sub

    Public Sub Update_NPP_DCDB()
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\DataBase\NPP\" & DBName_NPP & "\" & DBName_NPP & "_DCNPP.dbf") Then
            Reply = MsgBox("Database already exist." & vbCrLf & _
            "Do you want to overwrite?", _
            MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo)
            If Reply = MsgBoxResult.No Then Exit Sub
        End If
        ' Read_DecomCost_NPP reads what UpDB_DC_NPP writes here, so both must change together.
        FileOpen(1, My.Application.Info.DirectoryPath & "\DataBase\NPP\" & DBName_NPP & "\" & DBName_NPP & "_DCNPP.dbf", OpenMode.Output)
        Call UpDB_DC_NPP()
        FileClose(1)
    End Sub

    Public Sub Update_NPP_FCBEDB()
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\DataBase\NPP\" & DBName_NPP & "\" & DBName_NPP & "_FCBE.dbf") Then
            Reply = MsgBox("Database already exist." & vbCrLf & _
            "Do you want to overwrite?", _
            MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo)
            If Reply = MsgBoxResult.No Then Exit Sub
        End If
        ' Unlike the other NPP files, the back-end fuel file name carries no NPP suffix.
        FileOpen(1, My.Application.Info.DirectoryPath & "\DataBase\NPP\" & DBName_NPP & "\" & DBName_NPP & "_FCBE.dbf", OpenMode.Output)
        Call UpDB_FuelCost_BE()
        FileClose(1)
    End Sub

    Public Sub Update_NPP_FCFEDB()
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\DataBase\NPP\" & DBName_NPP & "\" & DBName_NPP & "_FCFE.dbf") Then
            Reply = MsgBox("Database already exist." & vbCrLf & _
            "Do you want to overwrite?", _
            MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo)
            If Reply = MsgBoxResult.No Then Exit Sub
        End If
        FileOpen(1, My.Application.Info.DirectoryPath & "\DataBase\NPP\" & DBName_NPP & "\" & DBName_NPP & "_FCFE.dbf", OpenMode.Output)
        Call UpDB_FuelCost_FE()
        FileClose(1)
    End Sub

    Public Sub Update_NPP_OMDB()
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\DataBase\NPP\" & DBName_NPP & "\" & DBName_NPP & "_OMNPP.dbf") Then
            Reply = MsgBox("Database already exist." & vbCrLf & _
            "Do you want to overwrite?", _
            MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo)
            If Reply = MsgBoxResult.No Then Exit Sub
        End If
        ' Read_OMCost_NPP reads this layout back, rebuilding yearly totals rather than reading
        ' them, so UpDB_OM_NPP must not add totals without matching reader changes.
        FileOpen(1, My.Application.Info.DirectoryPath & "\DataBase\NPP\" & DBName_NPP & "\" & DBName_NPP & "_OMNPP.dbf", OpenMode.Output)
        Call UpDB_OM_NPP()
        FileClose(1)
    End Sub

    Public Sub Update_NPP_TechDB()
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\DataBase\NPP\" & DBName_NPP & "\" & DBName_NPP & "_TDNPP.dbf") Then
            Reply = MsgBox("Database already exist." & vbCrLf & _
            "Do you want to overwrite?", _
            MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo)
            If Reply = MsgBoxResult.No Then Exit Sub
        End If
        FileOpen(1, My.Application.Info.DirectoryPath & "\DataBase\NPP\" & DBName_NPP & "\" & DBName_NPP & "_TDNPP.dbf", OpenMode.Output)
        Call UpDB_TechDet_NPP()
        FileClose(1)
    End Sub
#End Region
End Module
