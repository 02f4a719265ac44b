''' <summary>
''' Shared routines that reset the global inputs of four sections to defaults: the nuclear plant
''' (NPP), the hydrogen generation plant (H2GP), storage (H2S) and transport (H2T). Each
''' Assign_Default_Values_ routine calls its section's default routines in a fixed order. Each
''' default routine overwrites its scalars and empties its cost-category lists by setting their
''' counts to zero.
''' </summary>
Module Module1DefaultValues
    ''' <summary>
    ''' Sequence for the nuclear plant: technical data, capital cost, fuel cycle front end and back
    ''' end, consumables, O&amp;M, then decommissioning. Default_CapCost_NPP reads N_Const, N_Op and
    ''' the common financing values, and Default_FuelCost reads N_Op. All of these must be set
    ''' before this is called.
    ''' </summary>
    Sub Assign_Default_Values_NPP()
        Default_TechDet_NPP()
        Default_CapCost_NPP()
        Default_FuelCost()
        Default_FuelCost_BE()
        Default_ConsumCost_NPP()
        Default_OMCost_NPP()
        Default_DecomCost_NPP()
    End Sub

    ''' <summary>
    ''' Capital cost runs before O&amp;M here. H2SM is written by both routines, so it ends with the
    ''' O&amp;M value.
    ''' </summary>
    Sub Assign_Default_Values_H2S()
        Default_TechDet_H2S()
        Default_CapCost_H2S()
        Default_ConsumCost_H2S()
        Default_OMCost_H2S()
        Default_DecomCost_H2S()
    End Sub

    ''' <summary>
    ''' Capital cost runs before O&amp;M here. H2TM is written by both routines, so it ends with the
    ''' O&amp;M value.
    ''' </summary>
    Sub Assign_Default_Values_H2T()
        Default_TechDet_H2T()
        Default_CapCost_H2T()
        Default_ConsumCost_H2T()
        Default_OMCost_H2T()
        Default_DecomCost_H2T()
    End Sub


    ''' <summary>
    ''' Default_CapCost_H2GP reads N_Const, N_Op and the common financing values, and
    ''' Default_OMCost_H2GP reads CurExR. All of these must be set before this is called.
    ''' </summary>
    Sub Assign_Default_Values_H2GP()
        Default_TechDet_H2GP()
        Default_CapCost_H2GP()
        Default_ConsumCost_H2GP()
        Default_OMCost_H2GP()
        Default_DecomCost_H2GP()
    End Sub

    Sub Default_DBNames() ' Default database names
        DBName_NPP = ""
        DBName_H2GP = ""
        DBName_H2S = ""
        DBName_H2T = ""
    End Sub

    Sub Default_TechDet_NPP()
        ReactorType = "General"
        ReactorClass = "General"
        NU_NPP = 1 ' default number of units producing hydrogen
        Power_Th = 0 ' default reactor thermal power level, MWth
        ' The NPP factors are fractions, so 0.9 means 90 %. CapFactor_H2GP and AvailFactor_H2GP
        ' hold percentages instead (90, 100).
        CapFactor_NPP = 0.9 ' default reactor capacity factor, fra
        AvailFactor_NPP = 1.0 ' avilability factor, fraction
        PowerThforH2Gen = 0 ' default thermal energy from reactor to H2 production, MWth
        Power_E = 0 ' default total electric power, MWe
        EleGrid = 0 ' default power to power grid
        DesalWater = 0 ' default thermal energy used for desalinated water, MWth
        DisHeat = 0 ' default thermal energy for district heating, MWth
        IndHeat = 0 ' industrial heat, MWth
        Power_E = 0 ' electricity, MWe

        ' Default other utilities
        For i As Short = 1 To 4
            ' Clears slots 1 to 4, so NPPOthUtil must have at least index 4.
            NPPOthUtil(i) = 0
        Next i

    End Sub

    Sub Default_CapCost_NPP() ' Set default capital cost data for nuclear power plants
        ' The financing values copy the common Eqt, Dbt, ROE, BorrowInt, TaxR and N_Dep, and the
        ' payback period is taken as N_Op years. Those must already hold values when the defaults
        ' are assigned.
        Eqt_NPP = Eqt ' Equity portion, percent
        Dbt_NPP = Dbt ' Debt portion, percent
        ROE_NPP = ROE ' Rate of return on equity, percent
        BorrowInt_NPP = BorrowInt ' Interest rate on borrowed capital, percent
        BorrowretYrs_NPP = N_Op ' Payback period, yr
        TaxR_NPP = TaxR ' Tax rate
        N_Dep_NPP = N_Dep ' Depreciation period, yr
        BCRefYr_NPP = 0 ' Base capital cost reference year
        BCEscal_NPP = 0 ' Annual escalation rate, %

        CapCostVal_NPP = 0 ' Default specific capital cost calculated from power level
        OptCapCost_NPP = 0 ' Default specific capital cost calculation option (0 = don't use user-specified value)
        SpCapCost_NPP = 0 ' Specific capital cost, $ per kW
        TotalCC_NPP = 0 ' Total capital cost for all components

        ' Order matters in this clearing. Each sub-count NSHCC_NPP(j) is read as the inner bound
        ' before it is zeroed, and NMHCC_NPP is zeroed only after the outer loop. Reversing either
        ' step would make the loops skip the old entries.
        If Not IsNothing(NMHCC_NPP) Then
            For j As Short = 1 To NMHCC_NPP
                If Not IsNothing(NSHCC_NPP(j)) Then
                    For k As Short = 1 To NSHCC_NPP(j)
                        SHCCD_NPP(j, k) = Nothing
                        SHCCCost_NPP(j, k) = 0
                    Next k
                End If
                NSHCC_NPP(j) = 0
                MHCCD_NPP(j) = Nothing
                MHCCCost_NPP(j) = 0
            Next j
        End If
        NMHCC_NPP = 0 ' number of main-cost-categories = 0

        Dim Per As Single = 0

        Dim N As Short
        ' N_Const bounds this loop, so it must hold its value before this runs. If it is 0 or less
        ' the loop does not run and no year gets a share.
        For N = 1 To N_Const ' Set default cost % for each year during construction
            If N <> N_Const Then ' for years 1 to N-1
                ' Each year but the last gets 100 / N_Const rounded to a whole percent. Math.Round
                ' with no mode rounds halves to even, so N_Const = 8 gives 12.5, which becomes 12,
                ' not 13.
                TotalCC_Per_NPP(N) = Math.Round((100 / N_Const), 0) ' capital cost split evenly
                Per = Per + TotalCC_Per_NPP(N)
            End If
            If N = N_Const Then ' for year N_Const
                ' The last year takes whatever the earlier years left, so the yearly shares always
                ' add to exactly 100. With N_Const = 3 the split is 33, 33, 34. With N_Const = 8
                ' it is seven years of 12 and 16 in the last. With N_Const = 1 the single year
                ' gets all 100.
                TotalCC_Per_NPP(N) = Math.Round((100 - Per), 0) ' capital cost split evenly
            End If

            ' Only the NPP keeps per-year shares for _Ele, _Desal, _DH and _IH. All of them start
            ' at 0 for every construction year.
            CC_Ele_Per(N) = 0
            CC_Desal_Per(N) = 0
            CC_DH_Per(N) = 0
            CC_IH_Per(N) = 0

        Next N

        TotalCC_Ele_Per = 0
        TotalCC_Ele = 0
        TotalCC_Desal_Per = 0
        TotalCC_Desal_Per = 0
        TotalCC_Desal = 0
        TotalCC_DH_Per = 0
        TotalCC_DH_Per = 0
        TotalCC_DH = 0
        TotalCC_IH_Per = 0
        TotalCC_IH = 0


        OptIDC_NPP = 1 ' default calculate IDC override

    End Sub

    Sub Default_FuelCost() ' Set default values of fuel cycle variables
        Dim i, j, k, m As Short

        FuelChgRecoInt = 0
        FuelRecoYrs = 0

        ' NFT is set to 1 here so the loop below fills slot 1; it is reset to 0 at the end of this
        ' routine.
        NFT = 1 ' number of fuel types = 1
        For i = 1 To NFT
            FuelTy(i) = "Fuel-1" ' type of fuel
            Periodfrom(i) = 1 ' begin year that the fuel is used
            ' The default fuel is used from year 1 through year N_Op, so N_Op must be set before
            ' this runs.
            Periodto(i) = N_Op ' year that the fuel uage ends
            FuelWtIni(i) = 0 ' initial weight col 4: use initial core charge (ton)
            FuelWtAnn(i) = 0 ' annual weight col 4: annually charge (ton/yr)
            NatOrLEU_Fresh(i) = 1 ' weight fraction of Nat-U or define LEU in fresh fuel
            U233_Fresh(i) = 0 ' weight fraction of U233 in fresh fuel
            DepU_Fresh(i) = 0 ' weight fraction of Dep-U in fresh fuel
            Pu_Fresh(i) = 0 ' weight fraction of Pu in fresh fuel
            Th_Fresh(i) = 0 ' weight fraction of Th in fresh fuel
            NatOrLEU_Spent(i) = 0.99 ' weight fraction of Nat-U or define LEU in spent fuel
            U233_Spent(i) = 0 ' weight fraction of U233 in spent fuel
            DepU_Spent(i) = 0 ' weight fraction of Dep-U in spent fuel
            Pu_Spent(i) = 0.01 ' weight fraction of Pu in spent fuel
            Th_Spent(i) = 0 ' weight fraction of Th in spent fuel
            FuelCost(i) = 0 ' component of fuel cycle cost $ per kg over lifetime
            FTCEscR(i) = 0 ' base fuel cycle cost annual escalation rate
            FTCRefYr(i) = 0 ' base fuel cycle cost reference yr
            ' With NFT = 1 this inner loop runs only for j = 0.
            For j = 0 To NFT - 1 ' Col 10 and 11:  default fuel process (colum: regarding the previous fuel)
                FCProcess(i, j) = 1
            Next j
            ' One main category with five sub-categories per fuel type. The zeroed sub-category 5
            ' is the slot SWU_Rate reads further down.
            NMHFTC(i) = 1 ' number of main-cost-categories = 1
            If Not IsNothing(NMHFTC(i)) Then
                For j = 1 To NMHFTC(i)
                    NSHFTC(i, j) = 5 ' number of sub-cost-categories = 5     'red:FCC 2'
                    For k = 1 To NSHFTC(i, j)
                        m = 0 ' main cost for sub-categoris = 0        'red:FCC categories'
                        SHFTC(i, j, k) = 0 ' sub categary cost = 0         'red:chemical reprocessing category costs'
                    Next k
                    m = 0 ' initial main-cost-categories = 0
                    MHFTC(i, j) = 0 ' main-cost-categories = 0
                Next j
            End If

            ' Loss is in percent. Entries 2 to 4 are divided by 100 after this loop to give Lfc,
            ' Lfe and Lff as fractions, so this zeroing must come first and leaves all three at 0.
            ' Entry 1 has no fraction in this routine.
            For j = 1 To 4
                AdvPeriod(i, j) = 0
                Loss(i, j) = 0  ' Set % fuel loss in shipping, reproc, refab for this fuel type
            Next j
            ''''red:used in add-on'''
            Lfc(i) = Loss(i, 2) / 100
            Lfe(i) = Loss(i, 3) / 100
            Lff(i) = Loss(i, 4) / 100
            PurRate_NatOrLEU(i) = 0
            PurRate_U233(i) = 0
            PurRate_DepU(i) = 0
            PurRate_Pu(i) = 0
            PurRate_Th(i) = 0
            ConvRate_NatOrLEU(i) = 0
            ConvRate_U233(i) = 0
            ConvRate_DepU(i) = 0
            ConvRate_Pu(i) = 0
            ConvRate_Th(i) = 0
            xf(i) = 0.7 '0.7% for enrichrc loss
            xt(i) = 0.2 '0.2% tails
            Enrichment(i) = 0.7
            SWU(i) = 0
            ' This reads sub-category 5 of main category 1 of fuel type 1, which the category loop
            ' above has just set to 0. SWU_Rate therefore starts at 0, and this line must stay
            ' after that loop. Every fuel type reads the slot of fuel type 1, not its own.
            SWU_Rate(i) = SHFTC(1, 1, 5) ' refer to FC cost data-base red:FCC categories
            FuelFabRate(i) = 0  'Kg/hr fuel fabrication capacity
        Next i
        ' NFT goes back to 0 after the loop. Slot 1 of every fuel array keeps the defaults set
        ' above, but the count reports no fuel types, so anything bounded by NFT sees none until
        ' the count is raised.
        NFT = 0 ' number of fuel types = 0

    End Sub

    Sub Default_FuelCost_BE() ' Set default fuel back end cost for nuclear power plants

        BEFC = 0 ' Default spent fuel transportation cost optin (0=don't use user-specified value)
        SpFuelTransport = 0 ' Specific HLW transportation cost, $ per kg

        SpFuelRepro = 0 ' Specific fuel reprocessing cost, $ per TU kg

        ' reprocessing revenue rate
        HLWDispose = 0 ' Specific HLW disposal cost, $ per kg
        ReU_Rate = 0 ' U price for revenue of a reprocessing plant
        RePu_Rate = 0 ' Pu price for revenue of a reprocessing plant
        ReTh_Rate = 0 ' Th price for revenue of a reprocessing plant
    End Sub

    Sub Default_ConsumCost_NPP() ' Default consumables
        NConsum_NPP = 0
        If Not IsNothing(NConsum_NPP) Then
            For j As Short = 1 To NConsum_NPP
                ConsumTy_NPP(j) = Nothing
                ConsumUnit_NPP(j) = Nothing
                ConsumIQ_NPP(j) = 0
                ConsumAF_NPP(j) = 0
                ConsumRate_NPP(j) = 0
                ConsumAdvP_NPP(j) = 0
            Next j
        End If
    End Sub

    Sub Default_OMCost_NPP() ' Set default OM cost =================================================
        OptOMC_NPP = 0 ' Default O&M cost calculation option (0 = use model). Not explicitly specified by user.
        OptECostCal_NPP = 0
        OMRefYr_NPP = 0
        OMEscal_NPP = 0

        SpOMCost_NPP = 0 ' Specified O&M cost, $ per kWhr (sum of fixed and variable)
        SpRfurCost_NPP = 0 'specified refurbishing cost, $/kW yr
        ' Takes SpOMCost_NPP after it was zeroed above, so it starts at 0 and must stay after that
        ' line.
        SpOMCost_NPP_Ele = SpOMCost_NPP
        SpRfurCost_NPP_Ele = 0
        SpOMCost_NPP_Desal = 0
        SpRfurCost_NPP_Desal = 0
        SpOMCost_NPP_DH = 0
        SpRfurCost_NPP_DH = 0
        SpOMCost_NPP_IH = 0
        ' Each sub-count bounds the inner clear before it is zeroed, and NMHOM_NPP is zeroed after
        ' the outer loop.
        If Not IsNothing(NMHOM_NPP) Then
            For j As Short = 1 To NMHOM_NPP
                If Not IsNothing(NSHOM_NPP(j)) Then
                    For k As Short = 1 To NSHOM_NPP(j)
                        SHOMD_NPP(j, k) = Nothing
                        SHOMCost_NPP(j, k) = 0
                        SHOMCost_NPP_Ele(j, k) = 0
                        SHOMCost_NPP_Desal(j, k) = 0
                        SHOMCost_NPP_DH(j, k) = 0
                        SHOMCost_NPP_IH(j, k) = 0
                    Next k
                End If
                NSHOM_NPP(j) = 0
                MHOMCost_NPP(j) = 0
                MHOMCost_NPP_Ele(j) = 0
                MHOMCost_NPP_Desal(j) = 0
                MHOMCost_NPP_DH(j) = 0
                MHOMCost_NPP_IH(j) = 0
            Next j
        End If
        NMHOM_NPP = 0
    End Sub

    Sub Default_OMCost_H2S() ' Set default OM cost =================================================
        OptOMC_H2S = 0 ' Default O&M cost calculation option (0 = use model). Not explicitly specified by user.
        OMECostVal_H2S = 1
        OptECostCal_H2S = 0  ' option calculation electricity cost
        OMRefYr_H2S = 0
        OMEscal_H2S = 0

        SpOMCost_H2S = 0 ' Specified O&M cost, $ per kWhr (sum of fixed and variable)
        SpRfurCost_H2S = 0  ' speicifed refurbishing cost, $/kW yr
        OMECost_H2S = 0 ' OM cost only for electricity

        H2SM = 0 ' default methodology for calculating the electric power deemed
        H2SOMThER = 0 ' Default specific thermal requirement for operations and maintenance for process, MWth/MWh
        H2SOMEleR = 0.06 ' Default specific electric requirement for operations and maintenance for process, MWe/MWh
        H2SOMCWR = 0.0002 ' Default specific process cooling water requirement for operations and maintenance for process, m3/MWh
        H2SOMTheCost = 0 ' Default thermal cost for operation and maintenance for process, $/kWhr
        H2SOMEleCost = 0 ' Default electricity cost for operation and maintenance for process, $/kWhr
        H2HydHeatR = 0.02  ' specfic heat demand for hydride store / remove, kWh/kWh-H2
        H2HydCoolR = 0.0002  ' specific cooling water demand for hydride store / remove, m3/kWh-H2
        H2SHydHeatCost = 0 ' thermal cost for hydride store/remove
        H2SHydCoolCost = 0 ' electric cost for hydride store/remove
        If Not IsNothing(NMHOM_H2S) Then
            For j As Short = 1 To NMHOM_H2S
                If Not IsNothing(NSHOM_H2S(j)) Then
                    For k As Short = 1 To NSHOM_H2S(j)
                        SHOMD_H2S(j, k) = Nothing
                        SHOMCost_H2S(j, k) = 0
                    Next k
                End If
                NSHOM_H2S(j) = 0
                MHOMCost_H2S(j) = 0
            Next j
        End If
        NMHOM_H2S = 0
    End Sub

    Sub Default_DecomCost_NPP() ' Set default decomissioning cost for nuclear power plants
        OptDCC_NPP = 0 ' Default decommissioning cost calculation (0 = don't use user-specified value)
        DCRefYr_NPP = 0 ' Default reference year for decommissioning costs
        DCEscal_NPP = 0 ' Default escalation rate relative to ref year in % per year, can be negative
        SpDCCost_NPP = 0 ' Specific decommissioning cost, $ per kW
        SpDCCost_NPP_Ele = 0
        SpDCCost_NPP_Desal = 0
        SpDCCost_NPP_DH = 0
        SpDCCost_NPP_IH = 0

        ' Each sub-count bounds the inner clear before it is zeroed. NMHDC_NPP is zeroed only
        ' inside this branch, after the loop has used it.
        If Not IsNothing(NMHDC_NPP) Then
            For j As Short = 1 To NMHDC_NPP
                If Not IsNothing(NSHDC_NPP(j)) Then
                    For k As Short = 1 To NSHDC_NPP(j)
                        SHDCD_NPP(j, k) = Nothing
                        SHDCCost_NPP(j, k) = 0
                        SHDCCost_NPP_Ele(j, k) = 0
                        SHDCCost_NPP_Desal(j, k) = 0
                        SHDCCost_NPP_DH(j, k) = 0
                        SHDCCost_NPP_IH(j, k) = 0
                    Next k
                End If
                NSHDC_NPP(j) = 0
                MHDCCost_NPP(j) = 0
                MHDCCost_NPP_Ele(j) = 0
                MHDCCost_NPP_Desal(j) = 0
                MHDCCost_NPP_DH(j) = 0
                MHDCCost_NPP_IH(j) = 0
            Next j
            NMHDC_NPP = 0 ' set main number to zero
        End If
    End Sub

    Sub Default_TechDet_H2GP() ' Set default technical data for hydrogen generation plant
        NU_H2GP = 1 ' default number of units producing hydrogen
        H2GPLoc = 0 ' default hydrogen generation plant location
        PowerTh_H2GP = 0 ' thermal power to hydrogen production plants, MWth
        PowerEforH2Gen = 0 ' default electric power to hydrogen production plants, MWe
        ' This is in percent, unlike CapFactor_NPP, which is a fraction.
        CapFactor_H2GP = 90 ' default hydrogen production facility capacity factor, %
        AvailFactor_H2GP = 100 ' Availability factor, %
        H2GenCapData = 0 ' Default method calculating the capacity (1: process H2 capacity)
        H2GenCap_Rated = 0 ' maximum process H2 capacity, kg/h
        PowerE_NonProcess = 0 ' non_process electricity consumption

    End Sub

    Sub Default_CapCost_H2GP() ' Set default capital cost data for hydrogen generation plant
        ' Copies the common financing values and uses N_Op as the payback period, so these must be
        ' set first.
        Eqt_H2GP = Eqt ' Equity portion, percent
        Dbt_H2GP = Dbt ' Debt portion, percent
        ROE_H2GP = ROE ' Rate of return on equity, percent
        BorrowInt_H2GP = BorrowInt ' Interest rate on borrowed capital, percent
        BorrowretYrs_H2GP = N_Op ' Payback period, yr
        TaxR_H2GP = TaxR ' Tax rate
        N_Dep_H2GP = N_Dep ' Depreciation period, yr
        BCRefYr_H2GP = 0 ' Base capital cost reference year
        BCEscal_H2GP = 0 ' Annual escalation rate, %

        CapCostVal_H2GP = 0 ' Default specific capital cost calculated from power level
        OptCapCost_H2GP = 0 ' Default specific capital cost calculation option (0 = don't use user-specified value)
        SpCapCost_H2GP = 0 ' Specific capital cost, $ per kW
        TotalCC_H2GP = 0 ' Total capital cost for all components

        ' Same clearing order as for the NPP: sub-entries first, then each sub-count, then the
        ' main count after the loop.
        If Not IsNothing(NMHCC_H2GP) Then
            For j As Short = 1 To NMHCC_H2GP
                If Not IsNothing(NSHCC_H2GP(j)) Then
                    For k As Short = 1 To NSHCC_H2GP(j)
                        SHCCD_H2GP(j, k) = Nothing
                        SHCCCost_H2GP(j, k) = 0
                    Next k
                End If
                NSHCC_H2GP(j) = 0
                MHCCD_H2GP(j) = Nothing
                MHCCCost_H2GP(j) = 0
            Next j
        End If
        NMHCC_H2GP = 0 ' number of main-cost-categories = 0

        Dim Per As Single = 0
        Dim N As Short
        For N = 1 To N_Const ' Set default cost % for each year during construction
            If N <> N_Const Then ' for years 1 to N-1
                TotalCC_Per_H2GP(N) = Math.Round((100 / N_Const), 0) ' capital cost split evenly
                Per = Per + TotalCC_Per_H2GP(N)
            End If
            If N = N_Const Then ' for year N_Const
                TotalCC_Per_H2GP(N) = Math.Round((100 - Per), 0) ' capital cost split evenly
            End If
        Next N
        OptIDC_H2GP = 1 ' default calculate IDC override
    End Sub

    Sub Default_ConsumCost_H2GP() ' Default consumables
        NConsum_H2GP = 0
        If Not IsNothing(NConsum_H2GP) Then
            For j As Short = 1 To NConsum_H2GP
                ConsumTy_H2GP(j) = Nothing
                ConsumUnit_H2GP(j) = Nothing
                ConsumIQ_H2GP(j) = 0
                ConsumAF_H2GP(j) = 0
                ConsumRate_H2GP(j) = 0
                ConsumAdvP_H2GP(j) = 0
            Next j
        End If
    End Sub

    Sub Default_OMCost_H2GP() ' Set default OM cost =================================================
        OptOMC_H2GP = 0 ' Default O&M cost calculation option (0 = use model). Not explicitly specified by user.
        OMECostVal_H2GP = 1
        OptECostCal_H2GP = 0  ' option to calcualte electricity cost itertively
        OMRefYr_H2GP = 0
        OMEscal_H2GP = 0

        SpOMCost_H2GP = 0 ' Specified O&M cost, $ per kWhr (sum of fixed and variable)
        SpRfurCost_H2GP = 0  ' specified refurbishing cost, $/kW yr
        OMECost_H2GP = 0 ' OM cost only for electricity
        ' Multiplied by CurExR, so CurExR must be set before this routine runs.
        H2GOMEleR = 0.06 * CurExR

        If Not IsNothing(NMHOM_H2GP) Then
            For j As Short = 1 To NMHOM_H2GP
                If Not IsNothing(NSHOM_H2GP(j)) Then
                    For k As Short = 1 To NSHOM_H2GP(j)
                        SHOMD_H2GP(j, k) = Nothing
                        SHOMCost_H2GP(j, k) = 0
                    Next k
                End If
                NSHOM_H2GP(j) = 0
                MHOMCost_H2GP(j) = 0
            Next j
        End If
        NMHOM_H2GP = 0
    End Sub

    Sub Default_DecomCost_H2GP() ' Set default decomissioning cost for hydrogen generation plant
        OptDCC_H2GP = 0 ' Default decommissioning cost calculation (0 = don't use user-specified value)
        DCRefYr_H2GP = 0 ' Default reference year for decommissioning costs
        DCEscal_H2GP = 0 ' Default escalation rate relative to ref year in % per year, can be negative
        SpDCCost_H2GP = 0 ' Specific decommissioning cost, $ per kW

        If Not IsNothing(NMHDC_H2GP) Then
            For j As Short = 1 To NMHDC_H2GP
                If Not IsNothing(NSHDC_H2GP(j)) Then
                    For k As Short = 1 To NSHDC_H2GP(j)
                        SHDCD_H2GP(j, k) = Nothing
                        SHDCCost_H2GP(j, k) = 0
                    Next k
                End If
                NSHDC_H2GP(j) = 0
                MHDCCost_H2GP(j) = 0
            Next j
            NMHDC_H2GP = 0 ' set main number to zero
        End If
    End Sub

    Sub Default_ByProdCost_H2GP()
        ' Default byproduct
        NByProd_H2GP = 0 ' Number of byproduct type
        If Not IsNothing(NByProd_H2GP) Then
            For j As Short = 1 To NByProd_H2GP
                ByProdTy_H2GP(j) = Nothing
                ByProdUnit_H2GP(j) = Nothing
                ByProdAF_H2GP(j) = 0
                ByProdRate_H2GP(j) = 0
            Next j
        End If
    End Sub

    Sub Default_TechDet_H2S() ' Set default technical data for hydrogen storage facility
        H2StoreMethod = 0 ' hydrogen store method, 0 = ambient pressure tanks
        ' Only the values 0 and 1 are described for this option.
        H2StoreParam = 0 ' storage temperature option 0= calcualte cryo tank heat flux using higher delta T 1 = calcualte cryo tank heat flux using lower delta T
        ' 168 hr is seven days of storage.
        H2StoreTime = 168 ' Total storage time, hr
        ' 20000000 Pa is 20 MPa gauge.
        H2ComPr = 20000000 ' Hydrogen compressor gauge outlet pressure, Pa
        H2CoolWater = 0 ' Specific process cooling water demand m3/kWh
        H2LiqEnergy = 10 ' Liquifier specific energy, kWh/kg-H2
        H2CoolWaterR = 0 ' Cooling water demand for hydride store / remove, m3/kWh-H2
        H2CoolWaterR_L = 626
        H2BOR = 0.001 ' Boil off ratio
        H2LiqPower = 0 ' specific electric power
        HydHeatEne = 23260 ' hydride store heat
        HydHeatPower = 0 ' hydride store / remove specific electric power
        H2CoolWaterR_H = 209
    End Sub

    Sub Default_CapCost_H2S() ' Set default capital cost data for hydrogen storage facility
        ' Copies the common financing values and uses N_Op as the payback period, so these must be
        ' set first.
        Eqt_H2S = Eqt ' Equity portion, percent
        Dbt_H2S = Dbt ' Debt portion, percent
        ROE_H2S = ROE ' Rate of return on equity, percent
        BorrowInt_H2S = BorrowInt ' Interest rate on borrowed capital, percent
        BorrowretYrs_H2S = N_Op ' Payback period, yr
        TaxR_H2S = TaxR ' Tax rate
        N_Dep_H2S = N_Dep ' Depreciation period, yr
        BCRefYr_H2S = 0 ' Base capital cost reference year
        BCEscal_H2S = 0 ' Annual escalation rate, %

        ' This starts at 1 here, while CapCostVal_NPP and CapCostVal_H2GP start at 0.
        CapCostVal_H2S = 1 ' Default specific capital cost calculated from intercost amount of H2 weight and methodologey
        OptCapCost_H2S = 0 ' Default specific capital cost calculation option (0 = don't use user-specified value)
        SpCapCost_H2S = 0 ' Specific capital cost, $ per kW
        TotalCC_H2S = 0 ' Total capital cost for all components

        ' Sub-entries are cleared before their count, and the main count only after the loop.
        If Not IsNothing(NMHCC_H2S) Then
            For j As Short = 1 To NMHCC_H2S
                If Not IsNothing(NSHCC_H2S(j)) Then
                    For k As Short = 1 To NSHCC_H2S(j)
                        SHCCD_H2S(j, k) = Nothing
                        SHCCCost_H2S(j, k) = 0
                    Next k
                End If
                NSHCC_H2S(j) = 0
                MHCCD_H2S(j) = Nothing
                MHCCCost_H2S(j) = 0
            Next j
        End If
        NMHCC_H2S = 0 ' number of main-cost-categories = 0

        Dim Per As Single = 0
        Dim N As Short
        For N = 1 To N_Const ' Set default cost % for each year during construction
            If N <> N_Const Then ' for years 1 to N-1
                TotalCC_Per_H2S(N) = Math.Round((100 / N_Const), 0) ' capital cost split evenly
                Per = Per + TotalCC_Per_H2S(N)
            End If
            If N = N_Const Then ' for year N_Const
                TotalCC_Per_H2S(N) = Math.Round((100 - Per), 0) ' capital cost split evenly
            End If
        Next N

        ' H2SM is also set in Default_OMCost_H2S, which Assign_Default_Values_H2S calls after this
        ' routine. The value written there is the one left.
        H2SM = 0  ' default methodology for calculating the capital cost for storage components
        H2SRefCompSize = 4000
        ' Reference costs are multiplied by CurExR, so CurExR must hold its value before this
        ' runs. Sizes, pressures and exponents are not scaled.
        H2SRefCompCost = 1000 * CurExR
        H2SRefComPr = 20
        H2SCompSizeExp = 0.8
        H2SComPrExp = 0.18

        H2SRefTankSize = 227
        H2SRefTankCost = 1323 * CurExR
        H2SRefTankPr = 20
        H2STankSizeExp = 0.75
        H2STankPrExp = 0.44

        H2SCompCost = 0
        H2STankCost = 0

        H2SRefLiqSize = 454
        H2SRefLiqCost = 44100 * CurExR
        H2SLiqSizeExp = 0.65

        H2SRefDewSize = 45
        H2SRefDewCost = 441 * CurExR
        H2SDewSizeExp = 0.7
        H2LiquifierCost = 0
        H2DewarCost = 0

        H2HydStoreRate = 2200 * CurExR
        H2HydStoreCost = 0
        TotalCC_H2S = 0
        OptIDC_H2S = 1 ' default calculate IDC override
    End Sub

    Sub Default_ConsumCost_H2S() ' Default consumables
        NConsum_H2S = 0
        If Not IsNothing(NConsum_H2S) Then
            For j As Short = 1 To NConsum_H2S
                ConsumTy_H2S(j) = Nothing
                ConsumUnit_H2S(j) = Nothing
                ConsumIQ_H2S(j) = 0
                ConsumAF_H2S(j) = 0
                ConsumRate_H2S(j) = 0
                ConsumAdvP_H2S(j) = 0
            Next j
        End If
    End Sub

    Sub Default_DecomCost_H2S() ' Set default decomissioning cost for hydrogen storage facility
        OptDCC_H2S = 0 ' Default decommissioning cost calculation (0 = don't use user-specified value)
        DCRefYr_H2S = 0 ' Default reference year for decommissioning costs
        DCEscal_H2S = 0 ' Default escalation rate relative to ref year in % per year, can be negative
        SpDCCost_H2S = 0 ' Specific decommissioning cost, $ per kW

        If Not IsNothing(NMHDC_H2S) Then
            For j As Short = 1 To NMHDC_H2S
                If Not IsNothing(NSHDC_H2S(j)) Then
                    For k As Short = 1 To NSHDC_H2S(j)
                        SHDCD_H2S(j, k) = Nothing
                        SHDCCost_H2S(j, k) = 0
                    Next k
                End If
                NSHDC_H2S(j) = 0
                MHDCCost_H2S(j) = 0
            Next j
            NMHDC_H2S = 0 ' set main number to zero
        End If
    End Sub

    Sub Default_TechDet_H2T() ' Set default technical data for H2 transportation load from chemical/HTE plants

        H2TTy = 0 ' 0= pipeline 1 = trucks
        H2PTData = 0 ' method to calcualte pipeline cost 0 = users input H2 pipeline cost 1 = HDSAM
        ' 200000 m is 200 km.
        H2TransDist = 200000 ' total transport distance, m         ' assume transportataion use pipeline
        H2PipeDia = 0.25  'pipeline diameter, m
        H2FricFact = 0.01 ' fraction factor
        H2TransTemp = 293 ' transportation temperature, K
        ' 5000000 Pa is 5 MPa.
        H2TransPrDel = 5000000 ' transportation pressure difference, pa, for pipeline cost function
        ' Copies the pressure difference just set, so it must stay after that line; both start at
        ' 5 MPa.
        H2TransPres = H2TransPrDel ' specified tranportation pressure, pa
        H2TranPower = 0 ' pipeline electric energy
        TransVehCap = 181 ' maximum mass of H2 one H2 containing truck can carry, kg
        TransVehSpeed = 40 ' vehicle speed, mile/hr
        TransVehMilage = 4 ' mile per GGE
        TransVehLoadTime = 2 ' loading time, hr

    End Sub

    Sub Default_CapCost_H2T() ' Set default capital cost date for H2 transportation
        ' Copies the common financing values and uses N_Op as the payback period, so these must be
        ' set first.
        Eqt_H2T = Eqt ' Equity portion, percent
        Dbt_H2T = Dbt ' Debt portion, percent
        ROE_H2T = ROE ' Rate of return on equity, percent
        BorrowInt_H2T = BorrowInt ' Interest rate on borrowed capital, percent
        BorrowretYrs_H2T = N_Op ' Payback period, yr
        TaxR_H2T = TaxR ' Tax rate
        N_Dep_H2T = N_Dep ' Depreciation period, yr
        BCRefYr_H2T = 0 ' Base capital cost reference year
        BCEscal_H2T = 0 ' Annual escalation rate, %

        ' The pipeline entry starts at 1 and the vehicle entry at 0, matching the pipeline default
        ' for H2TTy.
        CapCostVal_H2T = 1 ' Default specific capital cost calculated from power level
        CapCostVal_H2T_P = 1 ' default capital cost for pipeline calculated from power
        CapCostVal_H2T_V = 0 ' Default capital cost for vehicle calculated from power level
        OptCapCost_H2T = 0 ' Default specific capital cost calculation option (0 = don't use user-specified value)
        SpCapCost_H2T = 0 ' Specific capital cost, $ per kW
        TotalCC_H2T = 0 ' Total capital cost for all components

        ' Sub-entries are cleared before their count, and the main count only after the loop.
        If Not IsNothing(NMHCC_H2T) Then
            For j As Short = 1 To NMHCC_H2T
                If Not IsNothing(NSHCC_H2T(j)) Then
                    For k As Short = 1 To NSHCC_H2T(j)
                        SHCCD_H2T(j, k) = Nothing
                        SHCCCost_H2T(j, k) = 0
                    Next k
                End If
                NSHCC_H2T(j) = 0
                MHCCD_H2T(j) = Nothing
                MHCCCost_H2T(j) = 0
            Next j
        End If
        NMHCC_H2T = 0 ' number of main-cost-categories = 0

        Dim Per As Single = 0
        Dim N As Short
        For N = 1 To N_Const ' Set default cost % for each year during construction
            If N <> N_Const Then ' for years 1 to N-1
                TotalCC_Per_H2T(N) = Math.Round((100 / N_Const), 0) ' capital cost split evenly
                Per = Per + TotalCC_Per_H2T(N)
            End If
            If N = N_Const Then ' for year N_Const
                TotalCC_Per_H2T(N) = Math.Round((100 - Per), 0) ' capital cost split evenly
            End If
        Next N

        ' H2TM is also set in Default_OMCost_H2T, which Assign_Default_Values_H2T calls after this
        ' routine. The value written there is the one left.
        H2TM = 0 ' default methodology for calculating the capital cost for H2 transportation facilities
        H2TRefCompSize = 4000
        ' The reference compressor cost is multiplied by CurExR, so CurExR must be set first. The
        ' size, pressure and exponent values are taken as they stand.
        H2TRefCompCost = 1000 * CurExR
        H2TRefComPr = 20
        H2TCompSizeExp = 0.8
        H2TComPrExp = 0.18

        H2TPLPrice = 300
        H2TCompCost = 0
        H2TPLCost = 0
        TransVehPrice = 0
        TransVehCost = 0

        TransVehPrice = 0
        TransVehCost = 0

        TotalCC_H2T = 0

        OptIDC_H2T = 1 ' default calculate IDC override
    End Sub

    Sub Default_ConsumCost_H2T() ' Default consumables
        NConsum_H2T = 0
        If Not IsNothing(NConsum_H2T) Then
            For j As Short = 1 To NConsum_H2T
                ConsumTy_H2T(j) = Nothing
                ConsumUnit_H2T(j) = Nothing
                ConsumIQ_H2T(j) = 0
                ConsumAF_H2T(j) = 0
                ConsumRate_H2T(j) = 0
                ConsumAdvP_H2T(j) = 0
            Next j
        End If
    End Sub

    Sub Default_OMCost_H2T() ' Set default OM cost =================================================
        OptOMC_H2T = 0 ' Default O&M cost calculation option (0 = use model). Not explicitly specified by user.
        OMECostVal_H2T = 1
        ' Pipeline and vehicle entries follow the same 1 and 0 pattern as the capital cost values.
        OMECostVal_H2T_P = 1
        OMECostVal_H2T_V = 0
        OptECostCal_H2T = 0
        OMRefYr_H2T = 0
        OMEscal_H2T = 0

        SpOMCost_H2T = 0 ' Specified O&M cost, $ per kWhr (sum of fixed and variable)
        SpRfurCost_H2T = 0  ' specificied refurbishing cost, $/kW yr
        OMECost_H2T = 0 ' OM cost only for electricity

        H2TM = 0
        H2TOMEleR = 0.06
        H2TOMEleCost = 0

        TransVehDriverR = 0
        TransVehFuelR = 0
        TransVehDriverCost = 0
        TransVehFuelCost = 0
        If Not IsNothing(NMHOM_H2T) Then
            For j As Short = 1 To NMHOM_H2T
                If Not IsNothing(NSHOM_H2T(j)) Then
                    For k As Short = 1 To NSHOM_H2T(j)
                        SHOMD_H2T(j, k) = Nothing
                        SHOMCost_H2T(j, k) = 0
                    Next k
                End If
                NSHOM_H2T(j) = 0
                MHOMCost_H2T(j) = 0
            Next j
        End If
        NMHOM_H2T = 0
    End Sub

    Sub Default_DecomCost_H2T() ' Set default decomissioning cost for H2 transportation
        OptDCC_H2T = 0 ' Default decommissioning cost calculation (0 = don't use user-specified value)
        DCRefYr_H2T = 0 ' Default reference year for decommissioning costs
        DCEscal_H2T = 0 ' Default escalation rate relative to ref year in % per year, can be negative
        SpDCCost_H2T = 0 ' Specific decommissioning cost, $ per kW

        If Not IsNothing(NMHDC_H2T) Then
            For j As Short = 1 To NMHDC_H2T
                If Not IsNothing(NSHDC_H2T(j)) Then
                    For k As Short = 1 To NSHDC_H2T(j)
                        SHDCD_H2T(j, k) = Nothing
                        SHDCCost_H2T(j, k) = 0
                    Next k
                End If
                NSHDC_H2T(j) = 0
                MHDCCost_H2T(j) = 0
            Next j
            NMHDC_H2T = 0 ' set main number to zero
        End If
    End Sub

End Module
