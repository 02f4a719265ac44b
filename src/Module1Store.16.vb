' Works out the annual energy draw and cost schedules for hydrogen generation, storage and
' transport (the H2G, H2S and H2T subs) and stores them in shared module-level arrays and
' variables. Each sub copies its period lengths into a periods array and its rates into a rates
' array, converting nominal rates to real ones when RealRates is 0. It then sets heat and
' electricity taken from the plant, consumables, yearly O&M, refurbishment and decommissioning
' costs. Electricity from the plant goes first to generation, then storage, then transport, so
' storage reads generation's demand and transport reads both. The three subs should therefore run
' in that order.
Partial Module Module1Store

    Sub Store_Values_LCHG_H2G()


        '''''Store values obtained from H2 Form


        'Periods
        TParray_H2GP(1) = N_Const_H2GP
        TParray_H2GP(2) = N_Op_H2GP
        TParray_H2GP(3) = N_Cool_H2GP
        TParray_H2GP(4) = N_Decom_H2GP
        TParray_H2GP(5) = N_Dep_H2GP


        'Interest rates
        If RealRates = 1 Then 'rates based on real rates (discount rate nomal)

            ' With RealRates = 1 the rates are stored exactly as entered, and no inflation
            ' adjustment is made.
            RateArray_H2GP(1) = DiscR_R
            RateArray_H2GP(2) = BorrowInt_H2GP
            RateArray_H2GP(3) = Eqt_H2GP
            RateArray_H2GP(4) = ROE_H2GP
            RateArray_H2GP(5) = TaxR_H2GP

        ElseIf RealRates = 0 Then 'rates based on nominal rates and inflation

            ' The Fisher conversion turns a nominal rate into a real one: for example, 8% nominal
            ' with 2% inflation gives (0.08 - 0.02) / 1.02 ≈ 0.0588. A rate at or below inflation
            ' is floored at 0 rather than going negative.
            If DiscR_R > InflR Then
                RateArray_H2GP(1) = (DiscR_R - InflR) / (1 + InflR)
            Else
                RateArray_H2GP(1) = 0
            End If

            If BorrowInt_H2GP > InflR Then
                RateArray_H2GP(2) = (BorrowInt_H2GP - InflR) / (1 + InflR)
            Else
                RateArray_H2GP(2) = 0
            End If

            ' Index 3 is copied unchanged in both branches, so it never gets the inflation
            ' adjustment the other rates get.
            RateArray_H2GP(3) = Eqt_H2GP

            If ROE_H2GP > InflR Then
                RateArray_H2GP(4) = (ROE_H2GP - InflR) / (1 + InflR)
            Else
                RateArray_H2GP(4) = 0
            End If

            If TaxR_H2GP > InflR Then
                RateArray_H2GP(5) = (TaxR_H2GP - InflR) / (1 + InflR)
            Else
                RateArray_H2GP(5) = 0
            End If

        End If

        ' A zero total capital cost is replaced by 0.001, so this variable is left with a small
        ' positive value instead of zero.
        If TotalCC_H2GP = 0 Then
            TotalCC_H2GP = 0.001
        End If

        If H2GPLoc = 0 Then
            ' Annual heat is rating x units x 1000 x 8760 hours x capacity % x availability %. For
            ' example, rating 10, 2 units, 90% and 95% give 20 x 1000 x 8760 x 0.855 =
            ' 149,796,000.
            ThEFromNPP_H2GP = H2GP_TotalEnergy_Th * NU_H2GP * 1000 * 365 * 24 * CapFactor_H2GP * AvailFactor_H2GP * 0.01 * 0.01   'MWth
        End If

        If H2GPLoc = 1 Then
            ThEFromNPP_H2GP = 0
        End If


        If H2GPLoc = 0 Then
            ' Generation's electric demand is compared with the plant's expression. If it is
            ' smaller, the full demand is annualised. Otherwise the next branch caps the value at
            ' the plant's own annual figure.
            If H2GP_TotalEnergy_E * NU_H2GP * CapFactor_H2GP * AvailFactor_H2GP * 0.01 * 0.01 < Power_E * NU_NPP * CapFactor_NPP * AvailFactor_NPP Then
                EEFromNPP_H2GP = H2GP_TotalEnergy_E * NU_H2GP * 1000 * 365 * 24 * CapFactor_H2GP * AvailFactor_H2GP * 0.01 * 0.01 'kWe
            End If
            If H2GP_TotalEnergy_E * NU_H2GP * CapFactor_H2GP * AvailFactor_H2GP * 0.01 * 0.01 >= Power_E * NU_NPP * CapFactor_NPP * AvailFactor_NPP Then
                EEFromNPP_H2GP = Power_E * 1000 * NU_NPP * 365 * 24 * CapFactor_NPP * AvailFactor_NPP  'MWe
            End If
        End If

        If H2GPLoc = 1 Then
            ' With H2GPLoc = 1 nothing is drawn from the plant, so both heat and electricity are
            ' zero.
            EEFromNPP_H2GP = "0.0"
        End If


        'Other data arrays 

        N_Const_H2GP = N_Const
        N_Op_H2GP = N_Op
        N_Cool_H2GP = N_Cool
        N_Decom_H2GP = N_Decom
        N_Dep_H2GP = N_Dep

        Eqt_H2GP = Eqt
        Dbt_H2GP = Dbt
        ROE_H2GP = ROE
        BorrowInt_H2GP = BorrowInt
        TaxR_H2GP = TaxR


        'Set or reset capital cost
        Reset_TotalCC_per_H2GP()
        Dim Cy As Short
        Dim Ci As Short

        ' When there are no consumables, the count becomes 1 with a single all-zero entry, so
        ' later loops over 1 To NConsum still find one entry that costs nothing. A negative count
        ' matches neither branch and leaves the arrays untouched.
        If NConsum_H2GP = 0 Or IsNothing(NConsum_H2GP) Then
            NConsum_H2GP = 1
            ConsumIQ_H2GP(1) = 0
            ConsumAdvP_H2GP(1) = 0
            ConsumRate_H2GP(1) = 0
            ConsumAF_H2GP(1) = 0
        ElseIf NConsum_H2GP > 0 Then
            For Cy = 1 To NConsum_H2GP
                ' For generation, the initial quantity and the second consumable value are
                ' multiplied by the number of units. The storage and transport subs copy them
                ' unscaled.
                ConsumIQ_H2GP_NU(Cy) = ConsumIQ_H2GP(Cy) * NU_H2GP
                ConsumAF_H2GP_NU(Cy) = ConsumAF_H2GP(Cy) * NU_H2GP
            Next
        End If

        'Set O&M 
        For Cy = 1 To Y_OpEnd_H2GP - Y_OpStart_H2GP + 1
            ' Each operating year's O&M is the sum of columns 2 to NSHOM(Cy). Column 2 is scaled
            ' by the unit count, and every later column by capacity % x availability %. For
            ' example, column 2 = 50 and column 3 = 10 with 2 units, 90% and 95% give 100 + 8.55 =
            ' 108.55. If NSHOM(Cy) is below 2, the year stays at 0.
            OMC_H2GP(Cy) = 0
            For Ci = 2 To NSHOM_H2GP(Cy)
                If Ci = 2 Then
                    OMC_H2GP(Cy) = OMC_H2GP(Cy) + SHOMCost_H2GP(Cy, Ci) * NU_H2GP
                End If
                If Ci <> 2 Then
                    OMC_H2GP(Cy) = OMC_H2GP(Cy) + SHOMCost_H2GP(Cy, Ci) * CapFactor_H2GP * AvailFactor_H2GP * 0.01 * 0.01
                End If
            Next
        Next

        'Set Fuel and Refurbishment
        For Cy = 1 To Y_OpEnd_H2GP - Y_OpStart_H2GP + 1
            ' Column 1 of each year's O&M table is not part of OMC; it is used here instead, times
            ' the unit count, as the refurbishment cost.
            RefurC_H2GP(Cy) = SHOMCost_H2GP(Cy, 1) * NU_H2GP
        Next

        'Set Decommissioning
        For Cy = 1 To Y_SiteClose_H2GP - Y_OpStart_H2GP + 1
            ' Years are counted from the first operating year. For example, OpStart 2030,
            ' DecomStart 2070 and SiteClose 2080 give offset 40 and Cy 1..51. Years 1..40 are
            ' zero, Cy 41 reads MHDCCost(1), and Cy 51 reads MHDCCost(11).
            If Cy <= Y_DecomStart_H2GP - Y_OpStart_H2GP Then
                DCC_H2GP(Cy) = 0
            End If
            If Cy > Y_DecomStart_H2GP - Y_OpStart_H2GP Then
                DCC_H2GP(Cy) = MHDCCost_H2GP(Cy - (Y_DecomStart_H2GP - Y_OpStart_H2GP)) * NU_H2GP
            End If
        Next

    End Sub

    ''' <summary>
    ''' The storage counterpart follows the same steps, but it takes electricity only after
    ''' generation and applies no unit-count scaling to its own energy or costs.
    ''' </summary>
    Sub Store_Values_LCHG_H2S()

        'Periods
        TParray_H2S(1) = N_Const_H2S
        TParray_H2S(2) = N_Op_H2S
        TParray_H2S(3) = N_Cool_H2S
        TParray_H2S(4) = N_Decom_H2S
        TParray_H2S(5) = N_Dep_H2S


        'Interest rates
        If RealRates = 1 Then 'rates based on real rates (discount rate nomal)

            RateArray_H2S(1) = DiscR_R
            RateArray_H2S(2) = BorrowInt_H2S
            RateArray_H2S(3) = Eqt_H2S
            RateArray_H2S(4) = ROE_H2S
            RateArray_H2S(5) = TaxR_H2S

        ElseIf RealRates = 0 Then 'rates based on nominal rates and inflation

            If DiscR_R > InflR Then
                RateArray_H2S(1) = (DiscR_R - InflR) / (1 + InflR)
            Else
                RateArray_H2S(1) = 0
            End If

            If BorrowInt_H2S > InflR Then
                RateArray_H2S(2) = (BorrowInt_H2S - InflR) / (1 + InflR)
            Else
                RateArray_H2S(2) = 0
            End If

            RateArray_H2S(3) = Eqt_H2S

            If ROE_H2S > InflR Then
                RateArray_H2S(4) = (ROE_H2S - InflR) / (1 + InflR)
            Else
                RateArray_H2S(4) = 0
            End If

            If TaxR_H2S > InflR Then
                RateArray_H2S(5) = (TaxR_H2S - InflR) / (1 + InflR)
            Else
                RateArray_H2S(5) = 0
            End If

        End If


        If H2GPLoc = 0 Then
            ' Storage heat uses generation's capacity and availability factors and is not
            ' multiplied by a unit count.
            ThEFromNPP_H2S = H2S_TotalEnergy_Th * 1000 * 365 * 24 * CapFactor_H2GP * AvailFactor_H2GP * 0.01 * 0.01 'MWth
        End If

        If H2GPLoc = 1 Then
            ThEFromNPP_H2S = 0
        End If


        If H2GPLoc = 0 Then

            ' Generation demand plus storage demand is tested against the plant's expression. If
            ' both fit, storage gets its full annual demand.
            If (H2GP_TotalEnergy_E * NU_H2GP + H2S_TotalEnergy_E) * CapFactor_H2GP * AvailFactor_H2GP * 0.01 * 0.01 < Power_E * NU_NPP * CapFactor_NPP * AvailFactor_NPP Then
                EEFromNPP_H2S = H2S_TotalEnergy_E * 1000 * 365 * 24 * CapFactor_H2GP * AvailFactor_H2GP * 0.01 * 0.01    'kWe
            End If

            If (H2GP_TotalEnergy_E * NU_H2GP + H2S_TotalEnergy_E) * CapFactor_H2GP * AvailFactor_H2GP * 0.01 * 0.01 >= Power_E * NU_NPP * CapFactor_NPP * AvailFactor_NPP Then

                If H2GP_TotalEnergy_E * NU_H2GP * CapFactor_H2GP * AvailFactor_H2GP * 0.01 * 0.01 < Power_E * NU_NPP * CapFactor_NPP * AvailFactor_NPP Then
                    ' When the total does not fit but generation alone does, storage gets what is
                    ' left of the plant's expression after generation, times 1000 x 8760. For
                    ' example, plant 100 and generation 70 leave 30 x 8,760,000 = 262,800,000. If
                    ' generation alone exceeds the plant, storage gets 0.
                    EEFromNPP_H2S = (Power_E * NU_NPP * CapFactor_NPP * AvailFactor_NPP - H2GP_TotalEnergy_E * NU_H2GP * CapFactor_H2GP * AvailFactor_H2GP * 0.01 * 0.01) * 1000 * 365 * 24    'MWe
                End If
                If H2GP_TotalEnergy_E * NU_H2GP * CapFactor_H2GP * AvailFactor_H2GP * 0.01 * 0.01 >= Power_E * NU_NPP * CapFactor_NPP * AvailFactor_NPP Then
                    EEFromNPP_H2S = 0
                End If
            End If
        End If

        If H2GPLoc = 1 Then
            EEFromNPP_H2S = 0
        End If


        'Other data arrays 

        N_Const_H2S = N_Const
        N_Op_H2S = N_Op
        N_Cool_H2S = N_Cool
        N_Decom_H2S = N_Decom
        N_Dep_H2S = N_Dep

        Eqt_H2S = Eqt
        Dbt_H2S = Dbt
        ROE_H2S = ROE
        BorrowInt_H2S = BorrowInt
        TaxR_H2S = TaxR


        'Set or reset capital cost
        Reset_TotalCC_per_H2S()
        Dim Cy As Short
        Dim Ci As Short

        If NConsum_H2S = 0 Or IsNothing(NConsum_H2S) Then
            NConsum_H2S = 1
            ConsumIQ_H2S(1) = 0
            ConsumAdvP_H2S(1) = 0
            ConsumRate_H2S(1) = 0
            ConsumAF_H2S(1) = 0
        ElseIf NConsum_H2S > 0 Then
            For Cy = 1 To NConsum_H2S
                ' Storage consumables are copied without unit-count scaling, unlike generation's.
                ConsumIQ_H2S_NU(Cy) = ConsumIQ_H2S(Cy)
                ConsumAF_H2S_NU(Cy) = ConsumAF_H2S(Cy)
            Next
        End If

        'Set O&M 
        For Cy = 1 To Y_OpEnd_H2S - Y_OpStart_H2S + 1
            OMC_H2S(Cy) = 0
            For Ci = 2 To NSHOM_H2S(Cy)
                If Ci = 2 Then
                    ' Storage column 2 is added as entered, while later columns still use
                    ' generation's capacity and availability factors.
                    OMC_H2S(Cy) = OMC_H2S(Cy) + SHOMCost_H2S(Cy, Ci)
                End If
                If Ci <> 2 Then
                    OMC_H2S(Cy) = OMC_H2S(Cy) + SHOMCost_H2S(Cy, Ci) * CapFactor_H2GP * AvailFactor_H2GP * 0.01 * 0.01
                End If
            Next
        Next

        'Set Fuel and Refurbishment
        For Cy = 1 To Y_OpEnd_H2S - Y_OpStart_H2S + 1
            RefurC_H2S(Cy) = SHOMCost_H2S(Cy, 1)
        Next

        'Set Decommissioning
        For Cy = 1 To Y_SiteClose_H2S - Y_OpStart_H2S + 1
            If Cy <= Y_DecomStart_H2S - Y_OpStart_H2S Then
                DCC_H2S(Cy) = 0
            End If
            If Cy > Y_DecomStart_H2S - Y_OpStart_H2S Then
                DCC_H2S(Cy) = MHDCCost_H2S(Cy - (Y_DecomStart_H2S - Y_OpStart_H2S))
            End If
        Next

    End Sub

    ''' <summary>
    ''' The transport counterpart is last in the electricity priority. Its tests add transport's
    ''' demand on top of generation plus storage.
    ''' </summary>
    Sub Store_Values_LCHG_H2T()


        'Periods
        TParray_H2T(1) = N_Const_H2T
        TParray_H2T(2) = N_Op_H2T
        TParray_H2T(3) = N_Cool_H2T
        TParray_H2T(4) = N_Decom_H2T
        TParray_H2T(5) = N_Dep_H2T


        'Interest rates
        If RealRates = 1 Then 'rates based on real rates (discount rate nomal)

            RateArray_H2T(1) = DiscR_R
            RateArray_H2T(2) = BorrowInt_H2T
            RateArray_H2T(3) = Eqt_H2T
            RateArray_H2T(4) = ROE_H2T
            RateArray_H2T(5) = TaxR_H2T

        ElseIf RealRates = 0 Then 'rates based on nominal rates and inflation

            If DiscR_R > InflR Then
                RateArray_H2T(1) = (DiscR_R - InflR) / (1 + InflR)
            Else
                RateArray_H2T(1) = 0
            End If

            If BorrowInt_H2T > InflR Then
                RateArray_H2T(2) = (BorrowInt_H2T - InflR) / (1 + InflR)
            Else
                RateArray_H2T(2) = 0
            End If

            RateArray_H2T(3) = Eqt_H2T

            If ROE_H2T > InflR Then
                RateArray_H2T(4) = (ROE_H2T - InflR) / (1 + InflR)
            Else
                RateArray_H2T(4) = 0
            End If

            If TaxR_H2T > InflR Then
                RateArray_H2T(5) = (TaxR_H2T - InflR) / (1 + InflR)
            Else
                RateArray_H2T(5) = 0
            End If

        End If

        If H2GPLoc = 0 Then
            ' Transport heat is rating x 1000 x 8760 x capacity % x availability %.
            ThEFromNPP_H2T = H2T_TotalEnergy_Th * 1000 * 365 * 24 * CapFactor_H2GP * AvailFactor_H2GP * 0.01 * 0.01 'MWth
        End If

        If H2GPLoc = 1 Then
            ThEFromNPP_H2T = 0
        End If


        If H2GPLoc = 0 Then
            ' If generation, storage and transport together fit within the plant's expression,
            ' transport gets its full annual electricity demand.
            If (H2GP_TotalEnergy_E * NU_H2GP + H2S_TotalEnergy_E + H2T_TotalEnergy_E) * CapFactor_H2GP * AvailFactor_H2GP * 0.01 * 0.01 < Power_E * NU_NPP * CapFactor_NPP * AvailFactor_NPP Then
                EEFromNPP_H2T = H2T_TotalEnergy_E * 1000 * 365 * 24 * CapFactor_H2GP * AvailFactor_H2GP * 0.01 * 0.01    'kWe
            End If

            If (H2GP_TotalEnergy_E * NU_H2GP + H2S_TotalEnergy_E + H2T_TotalEnergy_E) * CapFactor_H2GP * AvailFactor_H2GP * 0.01 * 0.01 >= Power_E * NU_NPP * CapFactor_NPP * AvailFactor_NPP Then

                If (H2GP_TotalEnergy_E * NU_H2GP + H2S_TotalEnergy_E) * CapFactor_H2GP * AvailFactor_H2GP * 0.01 * 0.01 < Power_E * NU_NPP * CapFactor_NPP * AvailFactor_NPP Then
                    ' Transport gets the remainder after generation and storage. For example,
                    ' plant 100, generation 70 and storage 20 leave (100 - 90) x 8,760,000 =
                    ' 87,600,000. If generation and storage already exceed the plant, transport
                    ' gets 0.
                    EEFromNPP_H2T = (Power_E * NU_NPP * CapFactor_NPP * AvailFactor_NPP - (H2GP_TotalEnergy_E * NU_H2GP + H2S_TotalEnergy_E) * CapFactor_H2GP * AvailFactor_H2GP * 0.01 * 0.01) * 1000 * 365 * 24    'MWe
                End If
                If (H2GP_TotalEnergy_E * NU_H2GP + H2S_TotalEnergy_E) * CapFactor_H2GP * AvailFactor_H2GP * 0.01 * 0.01 >= Power_E * NU_NPP * CapFactor_NPP * AvailFactor_NPP Then
                    EEFromNPP_H2T = 0
                End If
            End If
        End If

        If H2GPLoc = 1 Then
            EEFromNPP_H2T = 0
        End If


        'Other data arrays 

        N_Const_H2T = N_Const
        N_Op_H2T = N_Op
        N_Cool_H2T = N_Cool
        N_Decom_H2T = N_Decom
        N_Dep_H2T = N_Dep

        Eqt_H2T = Eqt
        Dbt_H2T = Dbt
        ROE_H2T = ROE
        BorrowInt_H2T = BorrowInt
        TaxR_H2T = TaxR


        'Set or reset capital cost
        Reset_TotalCC_per_H2T()
        Dim Cy As Short
        Dim Ci As Short

        If NConsum_H2T = 0 Or IsNothing(NConsum_H2T) Then
            NConsum_H2T = 1
            ConsumIQ_H2T(1) = 0
            ConsumAdvP_H2T(1) = 0
            ConsumRate_H2T(1) = 0
            ConsumAF_H2T(1) = 0
        ElseIf NConsum_H2T > 0 Then
            For Cy = 1 To NConsum_H2T
                ConsumIQ_H2T_NU(Cy) = ConsumIQ_H2T(Cy)
                ConsumAF_H2T_NU(Cy) = ConsumAF_H2T(Cy)
            Next
        End If


        'Set O&M 
        For Cy = 1 To Y_OpEnd_H2T - Y_OpStart_H2T + 1
            OMC_H2T(Cy) = 0
            ' Transport O&M follows the storage pattern: column 2 unscaled, later columns scaled
            ' by capacity % x availability %, and column 1 kept for refurbishment.
            For Ci = 2 To NSHOM_H2T(Cy)
                If Ci = 2 Then
                    OMC_H2T(Cy) = OMC_H2T(Cy) + SHOMCost_H2T(Cy, Ci)
                End If
                If Ci <> 2 Then
                    OMC_H2T(Cy) = OMC_H2T(Cy) + SHOMCost_H2T(Cy, Ci) * CapFactor_H2GP * AvailFactor_H2GP * 0.01 * 0.01
                End If
            Next
        Next

        'Set Fuel and Refurbishment
        For Cy = 1 To Y_OpEnd_H2T - Y_OpStart_H2T + 1
            RefurC_H2T(Cy) = SHOMCost_H2T(Cy, 1)
        Next

        'Set Decommissioning
        For Cy = 1 To Y_SiteClose_H2T - Y_OpStart_H2T + 1
            If Cy <= Y_DecomStart_H2T - Y_OpStart_H2T Then
                DCC_H2T(Cy) = 0
            End If
            If Cy > Y_DecomStart_H2T - Y_OpStart_H2T Then
                ' Transport decommissioning costs are read from MHDCCost_H2T from its first entry,
                ' starting the year after decommissioning begins, without unit-count scaling.
                DCC_H2T(Cy) = MHDCCost_H2T(Cy - (Y_DecomStart_H2T - Y_OpStart_H2T))
            End If
        Next

    End Sub

End Module
