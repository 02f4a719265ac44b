''' <summary>
''' Resets module-level case data so a new case starts with zero counts, empty entries and cleared
''' stored flags. Each routine clears array entries first, using the old counts as loop bounds, and
''' only then sets those counts to zero.
''' </summary>
Module Module1Initialise
    ''' <summary>
    ''' Timeline (TSDet) and output resets are not part of this group or the other facility groups
    ''' below.
    ''' </summary>
    Public Sub Initialise_H2GP_Data()
        ' The six resets run in a fixed order: technical details, capital cost, consumables,
        ' by-products, O&M, then decommissioning. Each called routine ends by setting its own
        ' section's stored flag to False, so after this call all six H2GP input flags are cleared.
        Initialise_TechDet_H2GP()
        Initialise_CapCost_H2GP()
        Initialise_ConsumCost_H2GP()
        ' Only the generation plant has a by-products step; the storage and transport groups have
        ' none.
        Initialise_BPCost_H2GP()
        Initialise_OMCost_H2GP()
        Initialise_DecomCost_H2GP()
    End Sub

    ''' <summary>
    ''' The storage group uses the same order as the generation plant minus the by-products step.
    ''' H2StoreMethod is reset three times in this sequence: by the technical-detail, capital-cost
    ''' and O&amp;M routines. Because every reset writes the same empty value, swapping the order of
    ''' these calls does not change the end state.
    ''' </summary>
    Public Sub Initialise_H2S_Data()
        Initialise_TechDet_H2S()
        Initialise_CapCost_H2S()
        Initialise_ConsumCost_H2S()
        Initialise_OMCost_H2S()
        Initialise_DecomCost_H2S()
    End Sub

    ''' <summary>
    ''' The transport group follows the same five-step order as the storage group. H2TTy is cleared
    ''' twice along the way, first by Initialise_TechDet_H2T and then by Initialise_OMCost_H2T.
    ''' </summary>
    Public Sub Initialise_H2T_Data()
        Initialise_TechDet_H2T()
        Initialise_CapCost_H2T()
        Initialise_ConsumCost_H2T()
        Initialise_OMCost_H2T()
        Initialise_DecomCost_H2T()
    End Sub

    ''' <summary>
    ''' Resets the per-facility values on the main page and drops the CaseFileinExcelSheet
    ''' reference.
    ''' </summary>
    Public Sub Initialise_MainPage()
        Dim H As Short
        ' Each DBUtil_ value belongs to one facility: the nuclear plant, generation, storage and
        ' transport. All four are zeroed together, so no facility keeps a value from the previous
        ' case.
        DBUtil_NPP = 0
        DBUtil_H2GP = 0
        DBUtil_H2S = 0
        DBUtil_H2T = 0
        ' Facility is indexed 0 to 3, while ReadLib and NewLib are indexed 1 to 4, hence the H + 1
        ' offset.
        For H = 0 To 3
            Facility(H) = 0
            ReadLib(H + 1) = 0
            NewLib(H + 1) = 0
        Next
        CaseFileinExcelSheet = Nothing
    End Sub

    ''' <summary>
    ''' Two fuel steps come between capital cost and consumables here, and the three hydrogen groups
    ''' have no such steps. The order inside the fuel pair matters because Initialise_FuelCost
    ''' reloads defaults before the back-end values are cleared.
    ''' </summary>
    Public Sub Initialise_NPP_Data()
        Initialise_TechDet_NPP()

        Initialise_CapCost_NPP()

        ' Only the nuclear plant group resets fuel costs. Initialise_FuelCost also reloads
        ' defaults before Initialise_FuelCost_BE runs.
        Initialise_FuelCost()
        Initialise_FuelCost_BE()
        Initialise_ConsumCost_NPP()

        Initialise_OMCost_NPP()

        Initialise_DecomCost_NPP()
    End Sub

    Public Sub Initialise_BPCost_H2GP()
        Dim I As Short
        ' NByProd_H2GP still holds the old count here and bounds the loop, so it is zeroed only
        ' after the loop. A count of 0 runs no iterations.
        If Not IsNothing(NByProd_H2GP) Then
            For I = 1 To NByProd_H2GP
                ByProdTy_H2GP(I) = Nothing
                ByProdUnit_H2GP(I) = Nothing
                ByProdAF_H2GP(I) = 0.0!
                ByProdRate_H2GP(I) = 0.0!
                ' ByProd_H2GP has no index, so the loop sets it to zero again on each pass. When
                ' the old count is 0, no pass runs and ByProd_H2GP keeps its previous value.
                ByProd_H2GP = 0.0!
            Next I
        End If
        NByProd_H2GP = 0
        ' The stored flag is cleared after the count, so the by-product section looks unsaved only
        ' once its data is already empty.
        BPCStore_H2GP = False
    End Sub

    Public Sub Initialise_CapCost_H2GP()
        Dim I As Short, J As Short

        ' The financing inputs (equity, debt, return, borrowing interest and term) and the
        ' base-cost reference year and escalation are plain scalars. They are reset before the
        ' heading table, and nothing in the rest of this routine reads them.
        Eqt_H2GP = 0.0!
        Dbt_H2GP = 0.0!
        ROE_H2GP = 0.0!
        BorrowInt_H2GP = 0.0!
        BorrowretYrs_H2GP = 0
        BCRefYr_H2GP = 0
        BCEscal_H2GP = 0.0!
        OptCapCost_H2GP = 0
        SpCapCost_H2GP = 0.0!

        TotalCC_H2GP = 0.0!
        ' Capital cost is a two-level table. NMHCC_H2GP counts main headings, NSHCC_H2GP(J) counts
        ' the sub-headings under heading J, and SHCCD_H2GP/SHCCCost_H2GP are indexed (main, sub).
        ' For example, with NMHCC_H2GP = 2, NSHCC_H2GP(1) = 3 and NSHCC_H2GP(2) = 1, the loop
        ' clears entries (1,1), (1,2), (1,3) and (2,1). It then zeroes both sub-heading counts,
        ' and finally the main count.
        If Not IsNothing(NMHCC_H2GP) Then
            ' Each main heading's sub-heading entries are cleared before NSHCC_H2GP(J) is zeroed,
            ' because that count is the inner loop bound.
            For J = 1 To NMHCC_H2GP
                If Not IsNothing(NSHCC_H2GP(J)) Then
                    For I = 1 To NSHCC_H2GP(J)
                        SHCCD_H2GP(J, I) = Nothing
                        SHCCCost_H2GP(J, I) = 0.0!
                    Next I
                End If
                NSHCC_H2GP(J) = 0
                ' The main heading's description and cost are cleared in the same pass that zeroes
                ' its sub-heading count.
                MHCCD_H2GP(J) = Nothing
                MHCCCost_H2GP(J) = 0.0!
            Next J
        End If
        NMHCC_H2GP = 0

        If X_H2GP <> 0 Or Not IsNothing(X_H2GP) Then
            ' TotalCC_Per_H2GP is cleared for indices 1 to X_H2GP only; entries beyond X_H2GP keep
            ' their values.
            For I = 1 To X_H2GP
                ' X_H2GP is only read here as the loop bound and is not reset in this routine.
                ' When X_H2GP is 0, the loop runs no iterations.
                TotalCC_Per_H2GP(I) = 0.0!
            Next I
        End If

        OptIDC_H2GP = 0
        ' OptIDC_H2GP is reset just before the stored flag. That leaves the capital-cost option
        ' and the section flag both at their starting values.
        CCStore_H2GP = False
    End Sub

    Public Sub Initialise_CapCost_H2S()
        Dim J As Short, I As Short

        Eqt_H2S = 0.0!
        Dbt_H2S = 0.0!
        ROE_H2S = 0.0!
        BorrowInt_H2S = 0.0!
        BorrowretYrs_H2S = 0
        BCRefYr_H2S = 0
        BCEscal_H2S = 0.0!
        OptCapCost_H2S = 0
        SpCapCost_H2S = 0.0!

        TotalCC_H2S = 0.0!
        If Not IsNothing(NMHCC_H2S) Then
            For I = 1 To NMHCC_H2S
                If Not IsNothing(NSHCC_H2S(I)) Then
                    For J = 1 To NSHCC_H2S(I)
                        SHCCD_H2S(I, J) = Nothing
                        SHCCCost_H2S(I, J) = 0.0!
                    Next J
                End If
                NSHCC_H2S(I) = 0
                MHCCD_H2S(I) = Nothing
                MHCCCost_H2S(I) = 0.0!
            Next I
        End If
        NMHCC_H2S = 0

        If X_H2S <> 0 Or Not IsNothing(X_H2S) Then
            For I = 1 To X_H2S
                TotalCC_Per_H2S(I) = 0.0!
            Next I
        End If

        Dim II As Short
        II = Nothing

        ' H2StoreMethod is also cleared by the storage technical-detail and O&M routines, so
        ' resetting capital cost alone already drops the chosen storage method.
        H2StoreMethod = Nothing
        ' The storage scalars below are zeroed unconditionally, whatever storage method was
        ' chosen. Some names are assigned more than once, and each later assignment writes the
        ' same zero.
        H2SRefCompSize = 0.0!
        H2SRefCompCost = 0.0!
        H2SRefComPr = 0.0!
        H2SCompSizeExp = 0.0!
        H2SComPrExp = 0.0!
        H2SRefCompCost = 0.0!
        H2SRefTankSize = 0.0!
        H2SRefTankCost = 0.0!
        H2SRefTankPr = 0.0!
        H2STankSizeExp = 0.0!
        H2STankPrExp = 0.0!
        H2SRefTankCost = 0.0!
        H2SCompCost = 0.0!
        H2STankCost = 0.0!
        H2SCompCost = 0.0!
        H2STankCost = 0.0!
        H2SRefLiqSize = 0.0!
        H2SRefLiqCost = 0.0!
        H2SLiqSizeExp = 0.0!
        H2SRefLiqCost = 0.0!
        H2SRefDewSize = 0.0!
        H2SRefDewCost = 0.0!
        H2SDewSizeExp = 0.0!
        H2SRefDewCost = 0.0!
        H2LiquifierCost = 0.0!
        H2DewarCost = 0.0!
        H2SRefDewCost = 0.0!
        H2DewarCost = 0.0!
        H2HydStoreRate = 0.0!
        H2HydStoreRate = 0.0!
        H2HydStoreCost = 0.0!
        H2HydStoreCost = 0.0!

        ' TotalCC_H2S was already zeroed before the heading loop, and nothing in between sets it,
        ' so it stays zero.
        TotalCC_H2S = 0.0!
        OptIDC_H2S = 0
        CCStore_H2S = False
    End Sub

    Public Sub Initialise_CapCost_H2T()
        ' The loop counters here are declared As Object. They still run 1 to NMHCC_H2T and 1 to
        ' NSHCC_H2T(J), and index the arrays as (main, sub), just like the Short counters in the
        ' other routines.
        Dim J As Object, I As Object, II As Object

        Eqt_H2T = 0.0!
        Dbt_H2T = 0.0!
        ROE_H2T = 0.0!
        BorrowInt_H2T = 0.0!
        BorrowretYrs_H2T = 0
        BCRefYr_H2T = 0
        BCEscal_H2T = 0.0!
        OptCapCost_H2T = 0.0!
        SpCapCost_H2T = 0.0!

        TotalCC_H2T = 0.0!
        If Not IsNothing(NMHCC_H2T) Then
            For J = 1 To NMHCC_H2T
                If Not IsNothing(NSHCC_H2T(J)) Then
                    For I = 1 To NSHCC_H2T(J)
                        SHCCD_H2T(J, I) = Nothing
                        SHCCCost_H2T(J, I) = 0.0!
                    Next I
                End If
                NSHCC_H2T(J) = 0
                MHCCD_H2T(J) = Nothing
                MHCCCost_H2T(J) = 0.0!
            Next J
        End If
        NMHCC_H2T = 0
        If X_H2T <> 0 Or Not IsNothing(X_H2T) Then
            ' J is reused here as the index of the per-period array, after it has finished serving
            ' as the main-heading counter.
            For J = 1 To X_H2T
                TotalCC_Per_H2T(J) = 0.0!
            Next J
        End If

        II = Nothing

        ' The transport compressor, pipeline and vehicle scalars are reset unconditionally. A name
        ' assigned twice still ends at zero.
        H2TRefCompSize = 0.0!
        H2TRefCompCost = 0.0!
        H2TRefComPr = 0.0!
        H2TRefCompCost = 0.0!
        H2TCompSizeExp = 0.0!
        H2TComPrExp = 0.0!
        H2TPLPrice = 0.0!
        H2TPLPrice = 0.0!
        H2TCompCost = 0.0!
        H2TPLCost = 0.0!
        H2TCompCost = 0.0!
        H2TPLCost = 0.0!
        TransVehPrice = 0.0!
        TransVehCost = 0.0!
        TransVehPrice = 0.0!
        TransVehCost = 0.0!

        ' TotalCC_H2T is zeroed a second time here, after it was already cleared before the
        ' heading table.
        TotalCC_H2T = 0.0!
        OptIDC_H2T = 0
        CCStore_H2T = False
    End Sub

    Public Sub Initialise_CapCost_NPP()
        Dim I As Short, J As Short

        Eqt_NPP = 0.0!
        Dbt_NPP = 0.0!
        ROE_NPP = 0.0!
        BorrowInt_NPP = 0.0!
        BorrowretYrs_NPP = 0
        BCRefYr_NPP = 0
        BCEscal_NPP = 0.0!
        ' CapCostVal_NPP is an extra capital-cost setting that only the nuclear plant has. It is
        ' reset together with the shared financing inputs.
        CapCostVal_NPP = 0
        OptCapCost_NPP = 0
        SpCapCost_NPP = 0.0!

        TotalCC_NPP = 0.0!
        If Not IsNothing(NMHCC_NPP) Then
            For J = 1 To NMHCC_NPP
                If Not IsNothing(NSHCC_NPP(J)) Then
                    For I = 1 To NSHCC_NPP(J)
                        SHCCD_NPP(J, I) = Nothing
                        SHCCCost_NPP(J, I) = 0.0!
                    Next I
                End If
                NSHCC_NPP(J) = 0
                MHCCD_NPP(J) = Nothing
                MHCCCost_NPP(J) = 0.0!
            Next J
        End If
        NMHCC_NPP = 0

        ' The four split per-period arrays share the index of TotalCC_Per_NPP and are cleared in
        ' the same pass, from 1 to X_NPP.
        If X_NPP <> 0 Or Not IsNothing(X_NPP) Then
            For J = 1 To X_NPP
                TotalCC_Per_NPP(J) = 0.0!
                CC_Ele_Per(J) = 0.0!
                CC_Desal_Per(J) = 0.0!
                CC_DH_Per(J) = 0.0!
                CC_IH_Per(J) = 0.0!
            Next J
        End If

        ' Each of the four split streams has scalar aggregates next to the per-period arrays
        ' cleared above. These scalars are zeroed regardless of X_NPP, so they are cleared even
        ' when the per-period loop runs no iterations.
        TotalCC_Ele_Per = 0.0!
        TotalCC_Ele = 0.0!

        TotalCC_Desal_Per = 0.0!
        TotalCC_Desal_Per = 0.0!
        TotalCC_Desal = 0.0!

        TotalCC_DH_Per = 0.0!
        TotalCC_DH_Per = 0.0!
        TotalCC_DH = 0.0!

        TotalCC_IH_Per = 0.0!
        TotalCC_IH_Per = 0.0!
        TotalCC_IH = 0.0!

        OptIDC_NPP = 0
        CCStore_NPP = False
    End Sub

    Public Sub Initialise_ConsumCost_H2GP()
        Dim I As Short

        ' Consumables are a single-level list of NConsum_H2GP entries, indexed from 1, with
        ' parallel arrays for type, unit, IQ, AF, rate and AdvP. For example, with NConsum_H2GP =
        ' 3, entries 1 to 3 of every array are cleared and the count then becomes 0.
        If Not IsNothing(NConsum_H2GP) Then
            For I = 1 To NConsum_H2GP
                ConsumTy_H2GP(I) = Nothing
                ConsumUnit_H2GP(I) = Nothing
                ConsumIQ_H2GP(I) = 0.0!
                ConsumAF_H2GP(I) = 0.0!
                ConsumRate_H2GP(I) = 0.0!
                ConsumAdvP_H2GP(I) = 0.0!
            Next
        End If

        ' The count is zeroed after the loop because the loop used it as its upper bound.
        NConsum_H2GP = 0

        ConsCStore_H2GP = False
    End Sub

    Public Sub Initialise_ConsumCost_H2S()
        Dim I As Short

        ' Storage consumables use the same single-level layout as the generation plant: the count
        ' bounds the loop and is zeroed only after it.
        If Not IsNothing(NConsum_H2S) Then
            For I = 1 To NConsum_H2S
                ConsumTy_H2S(I) = Nothing
                ConsumUnit_H2S(I) = Nothing
                ConsumIQ_H2S(I) = 0.0!
                ConsumAF_H2S(I) = 0.0!
                ConsumRate_H2S(I) = 0.0!
                ConsumAdvP_H2S(I) = 0.0!
            Next
        End If

        NConsum_H2S = 0

        ConsCStore_H2S = False
    End Sub

    Public Sub Initialise_ConsumCost_H2T()
        Dim I As Short

        ' Transport consumables follow the same rule. Entries 1 to NConsum_H2T are cleared first,
        ' and then the count is set to 0.
        If Not IsNothing(NConsum_H2T) Then
            For I = 1 To NConsum_H2T
                ConsumTy_H2T(I) = Nothing
                ConsumUnit_H2T(I) = Nothing
                ConsumIQ_H2T(I) = 0.0!
                ConsumAF_H2T(I) = 0.0!
                ConsumRate_H2T(I) = 0.0!
                ConsumAdvP_H2T(I) = 0.0!
            Next
        End If

        NConsum_H2T = 0

        ConsCStore_H2T = False
    End Sub

    Public Sub Initialise_ConsumCost_NPP()
        Dim I As Short

        ' Nuclear plant consumables are cleared in the same way. Their arrays carry no
        ' split-stream (_Ele, _Desal, _DH, _IH) copies, unlike the plant's O&M and decommissioning
        ' arrays.
        If Not IsNothing(NConsum_NPP) Then
            For I = 1 To NConsum_NPP
                ConsumTy_NPP(I) = Nothing
                ConsumUnit_NPP(I) = Nothing
                ConsumIQ_NPP(I) = 0.0!
                ConsumAF_NPP(I) = 0.0!
                ConsumRate_NPP(I) = 0.0!
                ConsumAdvP_NPP(I) = 0.0!
            Next
        End If

        NConsum_NPP = 0

        ConsCStore_NPP = False
    End Sub

    ''' <summary>
    ''' Clears InflR, DiscR_R and the GCStore flag. None of the facility groups in this module call
    ''' this routine.
    ''' </summary>
    Public Sub Initialise_CosTGen()
        Dim II As Object
        II = Nothing

        ' InflR and DiscR_R carry no facility suffix, and among the routines in this module only
        ' this one clears them.
        InflR = 0.0!
        DiscR_R = 0.0!

        GCStore = False
    End Sub

    Public Sub Initialise_DecomCost_H2GP()
        Dim I As Short, J As Short

        ' The decommissioning option, reference year, escalation and specific cost are reset
        ' before the heading table, and the loop below does not read them.
        OptDCC_H2GP = 0
        DCRefYr_H2GP = 0
        DCEscal_H2GP = 0
        SpDCCost_H2GP = 0.0!

        ' Decommissioning uses the same two-level layout as capital cost: NMHDC_H2GP main
        ' headings, each with NSHDC_H2GP(J) sub-headings in SHDCD_H2GP/SHDCCost_H2GP(J, I). Main
        ' headings here have a cost array but no description array.
        If Not IsNothing(NMHDC_H2GP) Then
            For J = 1 To NMHDC_H2GP
                If Not IsNothing(NSHDC_H2GP(J)) Then
                    For I = 1 To NSHDC_H2GP(J)
                        SHDCD_H2GP(J, I) = Nothing
                        SHDCCost_H2GP(J, I) = 0.0!
                    Next I
                End If
                NSHDC_H2GP(J) = 0
                MHDCCost_H2GP(J) = 0.0!
            Next J
            ' Here the main-heading count is zeroed inside the guard, after the loop above has
            ' used it as its bound.
            NMHDC_H2GP = 0
        End If
        DCStore_H2GP = False
    End Sub

    Public Sub Initialise_DecomCost_H2S()
        Dim I As Short, J As Short

        OptDCC_H2S = 0
        DCRefYr_H2S = 0
        DCEscal_H2S = 0.0!
        SpDCCost_H2S = 0.0!

        If Not IsNothing(NMHDC_H2S) Then
            For J = 1 To NMHDC_H2S
                If Not IsNothing(NSHDC_H2S(J)) Then
                    For I = 1 To NSHDC_H2S(J)
                        SHDCD_H2S(J, I) = Nothing
                        SHDCCost_H2S(J, I) = 0.0!
                    Next I
                End If
                NSHDC_H2S(J) = 0
                ' As in the generation routine, each main heading's cost is cleared after its
                ' sub-heading count is zeroed.
                MHDCCost_H2S(J) = 0.0!
            Next J
            NMHDC_H2S = 0
        End If
        DCStore_H2S = False
    End Sub

    Public Sub Initialise_DecomCost_H2T()
        Dim I As Short, J As Short

        OptDCC_H2T = 0
        DCRefYr_H2T = 0
        DCEscal_H2T = 0.0!
        SpDCCost_H2T = 0.0!

        If Not IsNothing(NMHDC_H2T) Then
            ' Transport decommissioning clears sub-headings, then the sub-count and main cost, and
            ' zeroes NMHDC_H2T inside the guard after the loop.
            For J = 1 To NMHDC_H2T
                If Not IsNothing(NSHDC_H2T(J)) Then
                    For I = 1 To NSHDC_H2T(J)
                        SHDCD_H2T(J, I) = Nothing
                        SHDCCost_H2T(J, I) = 0.0!
                    Next I
                End If
                NSHDC_H2T(J) = 0
                MHDCCost_H2T(J) = 0.0!
            Next J
            NMHDC_H2T = 0
        End If
        DCStore_H2T = False
    End Sub

    Public Sub Initialise_DecomCost_NPP()
        Dim I As Short, J As Short

        OptDCC_NPP = 0
        DCRefYr_NPP = 0
        DCEscal_NPP = 0.0!

        SpDCCost_NPP = 0.0!
        ' The specific decommissioning cost has one overall value plus one value for each split
        ' stream (_Ele, _Desal, _DH, _IH). All five are zeroed before the heading table.
        SpDCCost_NPP_Ele = 0.0!
        SpDCCost_NPP_Desal = 0.0!
        SpDCCost_NPP_DH = 0.0!
        SpDCCost_NPP_IH = 0.0!

        If Not IsNothing(NMHDC_NPP) Then
            For J = 1 To NMHDC_NPP
                If Not IsNothing(NSHDC_NPP(J)) Then
                    For I = 1 To NSHDC_NPP(J)
                        SHDCD_NPP(J, I) = Nothing
                        SHDCCost_NPP(J, I) = 0.0!

                        ' The split cost arrays (_Ele, _Desal, _DH, _IH) share each sub-heading
                        ' index with SHDCCost_NPP, so all of them are cleared in the same pass.
                        SHDCCost_NPP_Ele(J, I) = 0.0!
                        SHDCCost_NPP_Desal(J, I) = 0.0!
                        SHDCCost_NPP_DH(J, I) = 0.0!
                        SHDCCost_NPP_IH(J, I) = 0.0!
                    Next I
                End If
                NSHDC_NPP(J) = 0

                ' Each main heading keeps one overall cost and four split costs, and all five are
                ' cleared in the same iteration.
                MHDCCost_NPP(J) = 0.0!
                MHDCCost_NPP_Ele(J) = 0.0!
                MHDCCost_NPP_Desal(J) = 0.0!
                MHDCCost_NPP_DH(J) = 0.0!
                MHDCCost_NPP_IH(J) = 0.0!
            Next J
            NMHDC_NPP = 0
        End If
        DCStore_NPP = False


    End Sub

    Public Sub Initialise_FuelCost()
        Dim H As Short, I As Short, s As Object
        s = Nothing

        ' The recovery interest and number of recovery years are per-case scalars. They are reset
        ' before the per-fuel-type loop.
        FuelChgRecoInt = 0.0!
        FuelRecoYrs = 0

        ' Fuel data is kept per fuel type H, from 1 to NFT. Each fuel type has its own heading
        ' table: NMHFTC(H) main headings, each with NSHFTC(H, I) sub-headings in SHFTC(H, I, J).
        ' For example, with NFT = 2, NMHFTC(1) = 2 and NSHFTC(1, 1) = 3, fuel type 1 clears
        ' SHFTC(1,1,1) to SHFTC(1,1,3), then SHFTC(1,2,...), and then moves on to fuel type 2.
        If Not IsNothing(NFT) Then
            For H = 1 To NFT
                FuelTy(H) = Nothing
                ' Periodfrom and Periodto are zeroed along with the fuel type name, so a cleared
                ' fuel type covers no period.
                Periodfrom(H) = 0
                Periodto(H) = 0

                ' The initial and annual fuel weights, followed by the fresh and spent composition
                ' for five material groups, are each cleared per fuel type.
                FuelWtIni(H) = 0.0!
                FuelWtAnn(H) = 0.0!

                NatOrLEU_Fresh(H) = 0.0!
                U233_Fresh(H) = 0.0!
                DepU_Fresh(H) = 0.0!
                Pu_Fresh(H) = 0.0!
                Th_Fresh(H) = 0.0!

                NatOrLEU_Spent(H) = 0.0!
                U233_Spent(H) = 0.0!
                DepU_Spent(H) = 0.0!
                Pu_Spent(H) = 0.0!
                Th_Spent(H) = 0.0!

                FuelCost(H) = 0.0!
                FTCEscR(H) = 0.0!
                FTCRefYr(H) = 0

                ' FCProcess has four slots per fuel type, indexed 0 to 3.
                For I = 0 To 3
                    FCProcess(H, I) = 0
                Next I

                ' NSHFTC(H, I) bounds the innermost loop, so it is zeroed only after that loop.
                ' NMHFTC(H) is zeroed only after all of its headings have been cleared.
                If Not IsNothing(NMHFTC(H)) Then
                    For I = 1 To NMHFTC(H)
                        If Not IsNothing(NSHFTC(H, I)) Then
                            For J As Short = 1 To NSHFTC(H, I)
                                s = Nothing
                                SHFTC(H, I, J) = 0.0!
                            Next J
                        End If
                        s = Nothing
                        ' AdvPeriod and Loss are kept per main heading (H, I). They are cleared
                        ' along with the main-heading cost MHFTC(H, I), before NSHFTC(H, I) is
                        ' zeroed.
                        AdvPeriod(H, I) = 0.0!
                        Loss(H, I) = 0.0!

                        MHFTC(H, I) = 0.0!
                        NSHFTC(H, I) = 0
                    Next I
                End If
                NMHFTC(H) = 0

                ' Loss holds percentages, and dividing by 100 turns them into fractions; for
                ' example, 2.5 becomes 0.025. These lines run after the heading loop, so they read
                ' Loss entries that are already zeroed for headings up to the old NMHFTC(H).
                Lfc(H) = Loss(H, 2) / 100.0!
                ' The heading positions 2, 3 and 4 are fixed. With an old NMHFTC(H) of 3, Loss(H,
                ' 4) is not touched by the heading loop, so Lff(H) becomes that remaining value
                ' divided by 100, while Lfc(H) and Lfe(H) become 0.
                Lfe(H) = Loss(H, 3) / 100.0!
                Lff(H) = Loss(H, 4) / 100.0!
                ' Purchase and conversion rates for the five material groups, together with xf,
                ' xt, Enrichment, SWU, SWU_Rate and FuelFabRate, are zeroed for each fuel type
                ' after the heading table.
                PurRate_NatOrLEU(H) = 0.0!
                PurRate_U233(H) = 0.0!
                PurRate_DepU(H) = 0.0!
                PurRate_Pu(H) = 0.0!
                PurRate_Th(H) = 0.0!
                ConvRate_NatOrLEU(H) = 0.0!
                ConvRate_U233(H) = 0.0!
                ConvRate_DepU(H) = 0.0!
                ConvRate_Pu(H) = 0.0!
                ConvRate_Th(H) = 0.0!
                xf(H) = 0.0!
                xt(H) = 0.0!
                Enrichment(H) = 0.0!
                SWU(H) = 0.0!
                SWU_Rate(H) = 0.0!
                FuelFabRate(H) = 0.0!
            Next H
        End If
        ' NFT is zeroed only after the per-fuel loop that used it as its bound. Default_FuelCost
        ' runs after that, so nothing it sets is cleared again by this routine.
        NFT = 0
        Default_FuelCost()

        ' The front-end stored flag is cleared last, after Default_FuelCost has run.
        FEFCStore_NPP = False
    End Sub

    Public Sub Initialise_FuelCost_BE()
        ' The back-end inputs are scalars with no fuel-type index, so they need no loop. The
        ' stored flag is cleared last, as in the other routines.
        BEFC = 0
        SpFuelTransport = 0.0!
        SpFuelRepro = 0.0!

        HLWDispose = 0.0!
        ReU_Rate = 0.0!
        RePu_Rate = 0.0!
        ReTh_Rate = 0.0!

        BEFCStore_NPP = False
    End Sub

    Public Sub Initialise_OMCost_H2GP()
        Dim I As Short, J As Short

        ' OMECostVal_H2GP and OptECostCal_H2GP appear only in the generation plant's O&M reset.
        ' The storage, transport and nuclear O&M routines have no such settings.
        OptOMC_H2GP = 0

        OMECostVal_H2GP = 0
        OptECostCal_H2GP = 0
        OMRefYr_H2GP = 0
        OMEscal_H2GP = 0
        SpOMCost_H2GP = 0.0!
        SpRfurCost_H2GP = 0.0!

        ' O&M uses the same two-level heading layout, with NMHOM_H2GP main headings and
        ' NSHOM_H2GP(J) sub-headings in SHOMD_H2GP/SHOMCost_H2GP(J, I). The main count is zeroed
        ' after the guard.
        If Not IsNothing(NMHOM_H2GP) Then
            For J = 1 To NMHOM_H2GP
                If Not IsNothing(NSHOM_H2GP(J)) Then
                    For I = 1 To NSHOM_H2GP(J)
                        SHOMD_H2GP(J, I) = Nothing
                        SHOMCost_H2GP(J, I) = 0.0!
                    Next I
                End If
                NSHOM_H2GP(J) = 0
                MHOMCost_H2GP(J) = 0.0!
            Next J
        End If
        NMHOM_H2GP = 0

        OMCStore_H2GP = False
    End Sub

    Public Sub Initialise_OMCost_H2S()
        Dim I As Object, J As Object

        OptOMC_H2S = 0
        OMRefYr_H2S = 0
        OMEscal_H2S = 0.0!
        SpOMCost_H2S = 0.0!
        SpRfurCost_H2S = 0.0!

        Dim II As Object
        II = Nothing

        ' H2StoreMethod is cleared here as well, so resetting storage O&M alone also drops the
        ' chosen storage method.
        H2StoreMethod = Nothing
        H2SOMThER = 0.0!
        H2SOMEleR = 0.0!
        H2SOMCWR = 0.0!

        H2SOMTheCost = 0.0!
        H2SOMEleCost = 0.0!
        H2SOMCWCost = 0.0!

        ' These rate and cost assignments repeat the block just above, and each repeat writes the
        ' same zero.
        H2SOMThER = 0.0!
        H2SOMEleR = 0.0!
        H2SOMCWR = 0.0!

        H2SOMTheCost = 0.0!
        H2SOMEleCost = 0.0!
        H2SOMCWCost = 0.0!

        ' The hydride heating and cooling rates and costs are reset with the other storage O&M
        ' scalars, whatever storage method was chosen.
        H2HydHeatR = 0.0!
        H2HydCoolR = 0.0!

        H2SHydHeatCost = 0.0!
        H2SHydCoolCost = 0.0!

        If Not IsNothing(NMHOM_H2S) Then
            ' The O&M counters are declared As Object. They still step from 1 to the main and
            ' sub-heading counts, indexing SHOMD_H2S and SHOMCost_H2S as (main, sub).
            For J = 1 To NMHOM_H2S
                If Not IsNothing(NSHOM_H2S(J)) Then
                    For I = 1 To NSHOM_H2S(J)
                        SHOMD_H2S(J, I) = Nothing
                        SHOMCost_H2S(J, I) = 0.0!
                    Next I
                End If
                NSHOM_H2S(J) = 0
                MHOMCost_H2S(J) = 0.0!
            Next J
        End If
        NMHOM_H2S = 0

        OMCStore_H2S = False
    End Sub

    Public Sub Initialise_OMCost_H2T()
        Dim I As Short, J As Short
        OptOMC_H2T = 0
        OMRefYr_H2T = 0
        OMEscal_H2T = 0.0!
        SpOMCost_H2T = 0.0!
        SpRfurCost_H2T = 0.0!

        Dim II As Short
        II = 0
        ' H2TTy is also cleared by Initialise_TechDet_H2T, so resetting transport O&M alone
        ' already drops the chosen transport type.
        H2TTy = Nothing
        ' The electricity rate and cost, and the vehicle driver and fuel rates and costs, are
        ' cleared unconditionally, whatever transport type was chosen.
        H2TOMEleR = 0.0!
        H2TOMEleCost = 0.0!
        TransVehDriverR = 0.0!
        TransVehFuelR = 0.0!

        TransVehDriverCost = 0.0!
        TransVehFuelCost = 0.0!

        If Not IsNothing(NMHOM_H2T) Then
            ' Transport O&M headings are cleared sub-heading first, then the sub-count and the
            ' main cost, and then the main count once the loop ends.
            For J = 1 To NMHOM_H2T
                If Not IsNothing(NSHOM_H2T(J)) Then
                    For I = 1 To NSHOM_H2T(J)
                        SHOMD_H2T(J, I) = Nothing
                        SHOMCost_H2T(J, I) = 0.0!
                    Next I
                End If
                NSHOM_H2T(J) = 0
                MHOMCost_H2T(J) = 0.0!
            Next J
        End If
        NMHOM_H2T = 0

        OMCStore_H2T = False
    End Sub

    Public Sub Initialise_OMCost_NPP()
        Dim I As Short, J As Short

        OptOMC_NPP = 0
        OMRefYr_NPP = 0
        OMEscal_NPP = 0.0!
        SpOMCost_NPP = 0.0!
        SpRfurCost_NPP = 0.0!

        ' The specific O&M and refurbishment costs each have one overall value and four
        ' split-stream values, and all of them are reset here.
        SpOMCost_NPP_Ele = 0.0!
        SpRfurCost_NPP_Ele = 0.0!
        SpOMCost_NPP_Desal = 0.0!
        SpRfurCost_NPP_Desal = 0.0!
        SpOMCost_NPP_DH = 0.0!
        SpRfurCost_NPP_DH = 0.0!
        SpOMCost_NPP_IH = 0.0!
        SpRfurCost_NPP_IH = 0.0!

        If Not IsNothing(NMHOM_NPP) Then
            For J = 1 To NMHOM_NPP
                If Not IsNothing(NSHOM_NPP(J)) Then
                    For I = 1 To NSHOM_NPP(J)
                        SHOMD_NPP(J, I) = Nothing
                        SHOMCost_NPP(J, I) = 0.0!

                        ' As with decommissioning, the split O&M arrays share each sub-heading
                        ' index and are cleared together with SHOMCost_NPP.
                        SHOMCost_NPP_Ele(J, I) = 0.0!
                        SHOMCost_NPP_Desal(J, I) = 0.0!
                        SHOMCost_NPP_DH(J, I) = 0.0!
                        SHOMCost_NPP_IH(J, I) = 0.0!
                    Next I
                End If
                NSHOM_NPP(J) = 0

                ' Each main heading's overall O&M cost and its four split costs are cleared in the
                ' same iteration, just after NSHOM_NPP(J) is zeroed.
                MHOMCost_NPP(J) = 0.0!

                MHOMCost_NPP_Ele(J) = 0.0!
                MHOMCost_NPP_Desal(J) = 0.0!
                MHOMCost_NPP_DH(J) = 0.0!
                MHOMCost_NPP_IH(J) = 0.0!
            Next J
        End If
        NMHOM_NPP = 0

        OMCStore_NPP = False
    End Sub

    ''' <summary>
    ''' The output routines clear computed results only. They leave input sections and their stored
    ''' flags untouched.
    ''' </summary>
    Public Sub Initialise_Output_H2GP()
        ' Two groups of results are cleared: the facility's own OM, DC, Eq, Dt, Ref and Con
        ' values, and the NPP_-prefixed values with their total NPP_H2GP.
        OM_H2GP = 0.0!
        DC_H2GP = 0.0!
        Eq_H2GP = 0.0!
        Dt_H2GP = 0.0!
        Ref_H2GP = 0.0!
        Con_H2GP = 0.0!

        NPP_Fuel_H2GP = 0
        NPP_OM_H2GP = 0.0!
        NPP_DC_H2GP = 0.0!
        NPP_Eq_H2GP = 0.0!
        NPP_Dt_H2GP = 0.0!
        NPP_Refur_H2GP = 0.0!
        NPP_Con_H2GP = 0.0!
        NPP_H2GP = 0.0!
    End Sub

    Public Sub Initialise_Output_H2S()
        ' The storage outputs have the same layout as the generation plant: six component values,
        ' then the NPP_-prefixed components and their total.
        OM_H2S = 0.0!
        DC_H2S = 0.0!
        Eq_H2S = 0.0!
        Dt_H2S = 0.0!
        Ref_H2S = 0.0!
        Con_H2S = 0.0!

        NPP_Fuel_H2S = 0
        NPP_OM_H2S = 0.0!
        NPP_DC_H2S = 0.0!
        NPP_Eq_H2S = 0.0!
        NPP_Dt_H2S = 0.0!
        NPP_Refur_H2S = 0.0!
        NPP_Con_H2S = 0.0!
        NPP_H2S = 0.0!
    End Sub

    Public Sub Initialise_Output_H2T()
        ' The transport outputs follow the same two-group layout, ending with the NPP_H2T total.
        OM_H2T = 0.0!
        DC_H2T = 0.0!
        Eq_H2T = 0.0!
        Dt_H2T = 0.0!
        Ref_H2T = 0.0!
        Con_H2T = 0.0!

        NPP_Fuel_H2T = 0
        NPP_OM_H2T = 0.0!
        NPP_DC_H2T = 0.0!
        NPP_Eq_H2T = 0.0!
        NPP_Dt_H2T = 0.0!
        NPP_Refur_H2T = 0.0!
        NPP_Con_H2T = 0.0!
        NPP_H2T = 0.0!
    End Sub

    Public Sub Initialise_Output_NPP()
        ' The nuclear plant has two result sets, LUEC_ and LTEC_. Each has Fuel, OM, DC, Eq, Dt,
        ' Refur and Con components, and a total for each set is cleared at the end.
        LUEC_Fuel_NPP = 0.0!
        LUEC_OM_NPP = 0.0!
        LUEC_DC_NPP = 0.0!
        LUEC_Eq_NPP = 0.0!
        LUEC_Dt_NPP = 0.0!
        LUEC_Refur_NPP = 0.0!
        LUEC_Con_NPP = 0.0!

        LTEC_Fuel_NPP = 0.0!
        LTEC_OM_NPP = 0.0!
        LTEC_DC_NPP = 0.0!
        LTEC_Eq_NPP = 0.0!
        LTEC_Dt_NPP = 0.0!
        LTEC_Refur_NPP = 0.0!
        LTEC_Con_NPP = 0.0!
        LUEC_NPP = 0.0!
        LTEC_NPP = 0.0!
    End Sub

    Public Sub Initialise_TechDet_H2GP()
        ' The generation plant's unit count, location, power, factors, rated capacity and
        ' non-process power are cleared before TDStore_H2GP.
        NU_H2GP = 0

        H2GPLoc = 0
        PowerTh_H2GP = 0.0!
        PowerEforH2Gen = 0.0!
        CapFactor_H2GP = 0.0!
        Efficiency_H2GP = 0.0!
        AvailFactor_H2GP = 0.0!

        H2GenCapData = 0
        H2GenCap_Rated = 0.0!

        PowerE_NonProcess = 0.0!

        TDStore_H2GP = False
    End Sub

    Public Sub Initialise_TechDet_H2S()
        ' Here H2StoreMethod is set to 0, while the capital-cost and O&M routines set it to
        ' Nothing.
        H2StoreMethod = 0
        H2StoreParam = 0

        ' Some storage technical values, such as H2StoreTime, H2StoreCap and H2CoolWater, are
        ' assigned several times in this routine. Every assignment writes zero, so the final value
        ' is the same.
        H2StoreTime = 0.0!

        H2ComPr = 0.0!
        H2StoreCap = 0.0!
        H2ComPower = 0.0!
        H2CoolWater = 0.0!
        H2StoreTime = 0.0!
        H2LiqEnergy = 0.0!
        H2CoolWaterR = 0.0!
        H2BOR = 0.0!
        H2StoreCap = 0.0!
        H2LiqPower = 0.0!
        H2CoolWater = 0.0!

        H2StoreTime = 0.0!
        H2CoolWaterR = 0.0!
        HydHeatEne = 0.0!
        H2StoreCap = 0.0!
        H2CoolWater = 0.0!
        HydHeatPower = 0.0!
        TDStore_H2S = False
    End Sub

    Public Sub Initialise_TechDet_H2T()
        ' H2TTy is set to 0 here and to Nothing in Initialise_OMCost_H2T. H2TransDist is assigned
        ' twice, both times with zero.
        H2TTy = 0
        H2PTData = 0
        H2TransDist = 0.0!
        H2PipeDia = 0.0!
        H2FricFact = 0.0!
        H2TransTemp = 0.0!
        H2TransPrDel = 0.0!
        H2TransPres = 0.0!
        H2TranPower = 0.0!
        H2TransDist = 0.0!
        TransVehCap = 0.0!
        TransVehSpeed = 0.0!
        TransVehMilage = 0.0!
        TransVehLoadTime = 0.0!
        TDStore_H2T = False
    End Sub
    Public Sub Initialise_TechDet_NPP()
        ' ReactorType and ReactorClass are set to Nothing, while the numeric plant values below
        ' are set to zero.
        ReactorType = Nothing
        ReactorClass = Nothing

        NU_NPP = 0
        Power_Th = 0.0!
        Efficiency_NPP = 0.0!
        CapFactor_NPP = 0.0!
        AvailFactor_NPP = 0.0!

        PowerThforH2Gen = 0.0!

        ' Power_E is assigned again after the four utilisation values, and both assignments write
        ' zero.
        Power_E = 0.0!
        EleGrid = 0.0!
        DesalWater = 0.0!
        DisHeat = 0.0!
        IndHeat = 0.0!

        Power_E = 0.0!

        Dim I As Short
        ' NPPOthUtil is cleared for indices 1 to 4.
        For I = 1 To 4
            NPPOthUtil(I) = 0
        Next I

        TDStore_NPP = False
    End Sub

    Public Sub Initialise_TSDet_H2GP()
        ' The milestone years and N_Refur_H2GP are set to Nothing rather than 0. No grouped
        ' routine in this module calls the timeline resets.
        Y_ConsStart_H2GP = Nothing
        Y_OpStart_H2GP = Nothing
        Y_OpEnd_H2GP = Nothing
        Y_DecomStart_H2GP = Nothing
        Y_SiteClose_H2GP = Nothing
        N_Refur_H2GP = Nothing

        Dim I As Short
        ' N_RefurYrs_H2GP still holds the old count and bounds this loop, so it is cleared only
        ' afterwards.
        If Not IsNothing(N_RefurYrs_H2GP) Then
            For I = 1 To N_RefurYrs_H2GP
                Y_RefurYrs_H2GP(I) = Nothing
            Next I
        End If
        N_RefurYrs_H2GP = Nothing

        TSStore_H2GP = False
    End Sub

    Public Sub Initialise_TSDet_H2S()
        ' The storage timeline reset follows the same rule: the refurbishment years are cleared
        ' from 1 to the old N_RefurYrs_H2S, and only then is the count cleared.
        Y_ConsStart_H2S = Nothing
        Y_OpStart_H2S = Nothing
        Y_OpEnd_H2S = Nothing
        Y_DecomStart_H2S = Nothing
        Y_SiteClose_H2S = Nothing
        N_Refur_H2S = Nothing

        Dim I As Short
        If Not IsNothing(N_RefurYrs_H2S) Then
            For I = 1 To N_RefurYrs_H2S
                Y_RefurYrs_H2S(I) = Nothing
            Next I
        End If
        N_RefurYrs_H2S = Nothing

        TSStore_H2S = False
    End Sub

    Public Sub Initialise_TSDet_H2T()
        ' The transport timeline clears the same milestones, and the Y_RefurYrs_H2T loop uses the
        ' old count as its bound before that count is cleared.
        Y_ConsStart_H2T = Nothing
        Y_OpStart_H2T = Nothing
        Y_OpEnd_H2T = Nothing
        Y_DecomStart_H2T = Nothing
        Y_SiteClose_H2T = Nothing
        N_Refur_H2T = Nothing

        Dim I As Short
        If Not IsNothing(N_RefurYrs_H2T) Then
            For I = 1 To N_RefurYrs_H2T
                Y_RefurYrs_H2T(I) = Nothing
            Next I
        End If
        N_RefurYrs_H2T = Nothing

        TSStore_H2T = False
    End Sub

    Public Sub Initialise_TSDet_NPP()
        Y_ConsStart_NPP = Nothing
        Y_OpStart_NPP = Nothing
        Y_OpEnd_NPP = Nothing
        Y_DecomStart_NPP = Nothing
        Y_SiteClose_NPP = Nothing
        N_Refur_NPP = Nothing
        ' Only the nuclear plant timeline has the two cooling values, N_SpFuelCool_NPP and
        ' N_HLWCool_NPP. They are cleared with the other milestones before the refurbishment-year
        ' loop.
        N_SpFuelCool_NPP = Nothing
        N_HLWCool_NPP = Nothing

        Dim I As Short
        If Not IsNothing(N_RefurYrs_NPP) Then
            For I = 1 To N_RefurYrs_NPP
                Y_RefurYrs_NPP(I) = Nothing
            Next I
        End If
        N_RefurYrs_NPP = Nothing

        ' Each timeline routine clears its stored flag last, after the counts and years have been
        ' cleared.
        TSStore_NPP = False
    End Sub

End Module
