' Prepares the nuclear plant's inputs for the levelized cost calculation and writes hydrogen-chain
' and plant cost inputs to file number 1. Store_Values_LUEC fills shared arrays, including Barray
' and RateArray, with copies of the plant's economic inputs. It also scales consumables, O&M,
' refurbishment, decommissioning and fuel loads by the unit count NU_NPP. Each UpDB_ routine
' writes one fixed, ordered record layout with PrintLine, putting counts ahead of lists so a
' reader can parse it back in the same order. The file must already be open as number 1 before any
' UpDB_ routine is called.
Partial Module Module1Store

    Sub Store_Values_LUEC()

        Dim i_Consumable As Short
        Dim w As Short

        ' Copies the current period lengths and financing inputs into their _NPP globals, so later
        ' stages read the plant's values after the shared N_ and rate variables are reused.
        N_Const_NPP = N_Const
        N_OP_NPP = N_Op
        N_COOL_NPP = N_Cool
        N_Decom_NPP = N_Decom
        N_Dep_NPP = N_Dep

        Eqt_NPP = Eqt
        Dbt_NPP = Dbt
        ROE_NPP = ROE
        BorrowInt_NPP = BorrowInt
        TaxR_NPP = TaxR

        ' Barray holds the seven period values in a fixed order (slots 1 to 7). N_SpFuelCool_NPP
        ' and N_HLWCool_NPP are not set here and must already hold their values.
        Barray(1) = N_Const_NPP
        Barray(2) = N_OP_NPP
        Barray(3) = N_COOL_NPP
        Barray(4) = N_Decom_NPP
        Barray(5) = N_SpFuelCool_NPP
        Barray(6) = N_HLWCool_NPP
        Barray(7) = N_Dep_NPP

        ' With RealRates = 1 the rates are taken as already real. With RealRates = 0 they are
        ' treated as nominal and converted with the Fisher relation. Any other value leaves
        ' RateArray as it was.
        If RealRates = 1 Then
            RateArray(1) = DiscR_R
            RateArray(2) = BorrowInt_NPP
            RateArray(3) = TaxR_NPP

            ' Eqt_NPP is stored unchanged in both branches because it is not an interest rate.
            RateArray(4) = Eqt_NPP
            RateArray(5) = ROE_NPP
        ElseIf RealRates = 0 Then
            If DiscR_R > InflR Then
                ' Fisher conversion, real = (nominal - inflation) / (1 + inflation). For example,
                ' DiscR_R = 0.08 and InflR = 0.03 give 0.05 / 1.03, about 0.0485. A nominal rate
                ' at or below inflation is clamped to 0, so negative real rates never reach
                ' RateArray.
                RateArray(1) = (DiscR_R - InflR) / (1.0! + InflR)
            Else
                RateArray(1) = 0.0!
            End If

            If BorrowInt_NPP > InflR Then
                RateArray(2) = (BorrowInt_NPP - InflR) / (1.0! + InflR)
            Else
                RateArray(2) = 0.0!
            End If

            If TaxR_NPP > InflR Then
                RateArray(3) = (TaxR_NPP - InflR) / (1.0! + InflR)
            Else
                RateArray(3) = 0.0!
            End If

            RateArray(4) = Eqt_NPP

            If ROE_NPP > InflR Then
                RateArray(5) = (ROE_NPP - InflR) / (1.0! + InflR)
            Else
                RateArray(5) = 0.0!
            End If
        End If

        Reset_TotalCC_per_NPP()

        '--- assign consumable values to NU level (NU = No of Units for the subsystem)

        If NConsum_NPP = 0 Or IsNothing(NConsum_NPP) = True Then
            ' With no consumables, one all-zero consumable is made so later loops over 1 To
            ' NConsum_NPP still run once. The _NU arrays are not filled in this branch.
            NConsum_NPP = 1
            ConsumIQ_NPP(1) = 0.0!
            ConsumAdvP_NPP(1) = 0.0!
            ConsumRate_NPP(1) = 0.0!
            ConsumAF_NPP(1) = 0.0!
        ElseIf NConsum_NPP > 0 Then
            ' Quantities are scaled by the unit count. The advance-payment value is only converted
            ' to Single, not scaled.
            For i_Consumable = 1 To NConsum_NPP
                ConsumIQ_NPP_NU(i_Consumable) = ConsumIQ_NPP(i_Consumable) * NU_NPP
                ConsumAF_NPP_NU(i_Consumable) = ConsumAF_NPP(i_Consumable) * NU_NPP
                ConsumAdvP_NPP_single(i_Consumable) = CSng(ConsumAdvP_NPP(i_Consumable) * 1.0#)
            Next i_Consumable
        End If

        '--- OMC & Refurbishment cost is stored @ per NU level (NU = No of Units for the subsystem)

        For w = 1 To (Y_OpEnd_NPP - Y_OpStart_NPP + 1)
            ' The first sub-head of the O&M cost is taken out of the main O&M cost and kept apart
            ' as refurbishment cost. Each operating year w = 1 to (Y_OpEnd_NPP - Y_OpStart_NPP +
            ' 1) is indexed from the first operating year. For example, a 40-year operating span
            ' gives w = 1 to 40.
            OMC_NPP(w) = (MHOMCost_NPP(w) - SHOMCost_NPP(w, 1)) * NU_NPP
        Next w

        For w = 1 To (Y_OpEnd_NPP - Y_OpStart_NPP + 1)
            RefurC_NPP(w) = SHOMCost_NPP(w, 1) * NU_NPP
        Next w

        For w = 1 To (Y_OpEnd_NPP - Y_OpStart_NPP + 1)
            ' Same O&M and refurbishment split as above, applied to the electricity-side arrays.
            OMC_Ele(w) = (MHOMCost_NPP_Ele(w) - SHOMCost_NPP_Ele(w, 1)) * NU_NPP
        Next w

        For w = 1 To (Y_OpEnd_NPP - Y_OpStart_NPP + 1)
            RefurC_Ele(w) = SHOMCost_NPP_Ele(w, 1) * NU_NPP
        Next w

        '--- DCC cost is stored @ per NU level (NU = No of Units for the subsystem)

        For w = 1 To (Y_SiteClose_NPP - Y_OpStart_NPP + 1)
            ' The decommissioning series is indexed from the first operating year through site
            ' closure. Years up to the offset d = Y_DecomStart_NPP - Y_OpStart_NPP are zero. Later
            ' years read MHDCCost_NPP from its own year 1, so with d = 40, w = 41 reads
            ' MHDCCost_NPP(1).
            If w <= Y_DecomStart_NPP - Y_OpStart_NPP Then
                DCC_NPP(w) = 0.0!
            End If
            If w > Y_DecomStart_NPP - Y_OpStart_NPP Then
                DCC_NPP(w) = MHDCCost_NPP(w - (Y_DecomStart_NPP - Y_OpStart_NPP)) * NU_NPP
            End If
        Next w

        ' Same decommissioning placement as above for the electricity-side series.
        For w = 1 To (Y_SiteClose_NPP - Y_OpStart_NPP + 1)
            If w <= Y_DecomStart_NPP - Y_OpStart_NPP Then
                DCC_Ele(w) = 0.0!
            End If
            If w > Y_DecomStart_NPP - Y_OpStart_NPP Then
                DCC_Ele(w) = MHDCCost_NPP_Ele(w - (Y_DecomStart_NPP - Y_OpStart_NPP)) * NU_NPP
            End If
        Next w

        ' BEFC = 0 maps to BEFC_UEC = 2 and BEFC = 1 maps to 1. Any other BEFC leaves BEFC_UEC
        ' unchanged.
        If BEFC = 0 Then
            BEFC_UEC = BEFC + 2
        End If

        If BEFC = 1 Then
            BEFC_UEC = BEFC
        End If

        '--- Annual fuel loads are for one FT (which is over the economic life of the installation)

        For w = 1 To NFT
            ' Initial and annual fuel loads per fuel type are scaled by unit count, capacity
            ' factor and availability factor. For example, 2 units at 0.9 and 0.95 multiply the
            ' per-unit load by 1.71.
            FuelWtIni_NU(w) = FuelWtIni(w) * NU_NPP * CapFactor_NPP * AvailFactor_NPP 'lifetime factor
            FuelWtAnn_NU(w) = FuelWtAnn(w) * NU_NPP * CapFactor_NPP * AvailFactor_NPP

        Next w


    End Sub
    '----------------------------------------------------------------------------------------------------------------------------------------------------------------'

    Sub UpDB_ByProdCost_H2GP()

        '7-12-04

        Dim i As Short

        ' The count line comes first so a reader knows how many four-line by-product entries
        ' follow. Only the rate is divided by CurExR.
        PrintLine(1, NByProd_H2GP)

        For i = 1 To NByProd_H2GP
            PrintLine(1, ByProdTy_H2GP(i))
            PrintLine(1, ByProdUnit_H2GP(i))
            PrintLine(1, ByProdAF_H2GP(i))
            PrintLine(1, ByProdRate_H2GP(i) / CurExR)
        Next i

    End Sub

    Sub UpDB_CapCost_H2GP()

        Dim yr As Short
        Dim mod1 As Short, sch As Short

        ' Record layout: the selector, then either the total cost (selector 0) or the option with
        ' its cost detail (selector 1), then the construction-year series, then OptIDC_H2GP. Money
        ' values are divided by the exchange rate CurExR before writing.
        PrintLine(1, CapCostVal_H2GP)

        '  =0   LC given
        If CapCostVal_H2GP = 0 Then
            PrintLine(1, TotalCC_H2GP / CurExR)
        End If


        '  =1   UC given
        If CapCostVal_H2GP = 1 Then
            ' TAB() with no argument moves output to the next print zone before the option value
            ' is written.
            PrintLine(1, TAB(), OptCapCost_H2GP)


            ' =0 Input as single Total Capital Cost Value for NU Units
            If OptCapCost_H2GP = 0 Then
                PrintLine(1, SpCapCost_H2GP / CurExR)
            End If

            '=1 Input single subsystem component capital cost values for NU units
            If OptCapCost_H2GP = 1 Then
                PrintLine(1, NMHCC_H2GP)
                ' The module/sub-head breakdown is written as a module count. Each module then
                ' gets its description, its sub-head count, and a description and cost pair for
                ' each sub-head.
                For mod1 = 1 To NMHCC_H2GP
                    PrintLine(1, MHCCD_H2GP(mod1))
                    PrintLine(1, NSHCC_H2GP(mod1))
                    For sch = 1 To NSHCC_H2GP(mod1)
                        PrintLine(1, SHCCD_H2GP(mod1, sch))
                        PrintLine(1, SHCCCost_H2GP(mod1, sch) / CurExR)
                    Next sch
                Next mod1
            End If

        End If

        '*--- Updated on 30 Aug 2005 To accomodate particular capital cost distribution variation when using multi-yr data input option
        '--- Cap Cost Input Solely for Construction Period

        PrintLine(1, Y_OpStart_H2GP - Y_ConsStart_H2GP)

        ' One value is written per construction year, from Y_ConsStart_H2GP up to the year before
        ' operation. If the span is zero or negative, only the count line is written. The yearly
        ' values are written as stored, without CurExR division.
        For yr = 1 To Y_OpStart_H2GP - Y_ConsStart_H2GP

            PrintLine(1, TotalCC_Per_H2GP(yr))

        Next yr


        PrintLine(1, OptIDC_H2GP)

    End Sub

    Sub UpDB_CapCost_H2S()

        Dim yr As Short
        Dim mod1 As Short, sch As Short

        ' Same layout as the generation-plant record, except that option 0 writes storage-method
        ' parameters instead of a single specific cost.
        PrintLine(1, CapCostVal_H2S)

        '  =0   LC given
        If CapCostVal_H2S = 0 Then
            PrintLine(1, TotalCC_H2S / CurExR)
        End If

        '  =1   UC given
        If CapCostVal_H2S = 1 Then
            PrintLine(1, TAB(), OptCapCost_H2S)


            ' =0 Input as H2 Storage Plant Capital Cost Value(s)
            If OptCapCost_H2S = 0 Then
                ' The method code is written first, since it decides the shape that follows.
                ' Method 0 writes two lines of five values, method 1 two lines of three values,
                ' and method 2 a single rate. In each case the cost or rate value is divided by
                ' CurExR.
                PrintLine(1, H2StoreMethod)
                If H2StoreMethod = 0 Then
                    PrintLine(1, H2SRefCompSize, H2SRefCompCost / CurExR, H2SRefComPr, H2SCompSizeExp, H2SComPrExp)
                    PrintLine(1, H2SRefTankSize, H2SRefTankCost / CurExR, H2SRefTankPr, H2STankSizeExp, H2STankPrExp)

                ElseIf H2StoreMethod = 1 Then
                    PrintLine(1, H2SRefLiqSize, H2SRefLiqCost / CurExR, H2SLiqSizeExp)
                    PrintLine(1, H2SRefDewSize, H2SRefDewCost / CurExR, H2SDewSizeExp)

                ElseIf H2StoreMethod = 2 Then
                    PrintLine(1, H2HydStoreRate / CurExR)

                End If

            End If

            '=1 Input single subsystem component capital cost values for NU units
            If OptCapCost_H2S = 1 Then
                PrintLine(1, NMHCC_H2S)
                For mod1 = 1 To NMHCC_H2S
                    PrintLine(1, MHCCD_H2S(mod1))
                    PrintLine(1, NSHCC_H2S(mod1))
                    For sch = 1 To NSHCC_H2S(mod1)
                        PrintLine(1, SHCCD_H2S(mod1, sch))
                        PrintLine(1, SHCCCost_H2S(mod1, sch) / CurExR)
                    Next sch
                Next mod1
            End If

        End If

        '--- Cap Cost Input Solely for Construction Period

        PrintLine(1, Y_OpStart_H2S - Y_ConsStart_H2S)

        ' Construction-year series for storage, written as stored, followed by OptIDC_H2S.
        For yr = 1 To Y_OpStart_H2S - Y_ConsStart_H2S

            PrintLine(1, TotalCC_Per_H2S(yr))

        Next yr

        PrintLine(1, OptIDC_H2S)

    End Sub

    Sub UpDB_CapCost_H2T()

        Dim yr As Short
        Dim mod1 As Short, sch As Short

        ' Same record pattern for transport. Here the option value is written without the TAB()
        ' zone shift used for H2GP and H2S.
        PrintLine(1, CapCostVal_H2T)

        '  =0   LC given
        If CapCostVal_H2T = 0 Then
            PrintLine(1, TotalCC_H2T / CurExR)
        End If

        '  =1   UC given
        If CapCostVal_H2T = 1 Then
            PrintLine(1, OptCapCost_H2T)

            ' =0 Input as H2 Truck Cap Cost Values
            If OptCapCost_H2T = 0 Then
                ' Type 0 writes reference size, cost and pressure, then two exponents, then
                ' H2TPLPrice. Type 1 writes only TransVehPrice. Both prices are divided by CurExR.
                PrintLine(1, H2TTy)
                If H2TTy = 0 Then
                    PrintLine(1, H2TRefCompSize, H2TRefCompCost / CurExR, H2TRefComPr)
                    PrintLine(1, H2TCompSizeExp, H2TComPrExp)
                    PrintLine(1, H2TPLPrice / CurExR)

                ElseIf H2TTy = 1 Then
                    PrintLine(1, TransVehPrice / CurExR)

                End If

            End If

            '=1 Input single subsystem component capital cost values for NU units
            If OptCapCost_H2T = 1 Then
                PrintLine(1, NMHCC_H2T)
                For mod1 = 1 To NMHCC_H2T
                    PrintLine(1, MHCCD_H2T(mod1))
                    PrintLine(1, NSHCC_H2T(mod1))
                    For sch = 1 To NSHCC_H2T(mod1)
                        PrintLine(1, SHCCD_H2T(mod1, sch))
                        PrintLine(1, SHCCCost_H2T(mod1, sch) / CurExR)
                    Next sch
                Next mod1
            End If

        End If

        '--- Cap Cost Input Solely for Construction Period

        PrintLine(1, Y_OpStart_H2T - Y_ConsStart_H2T)

        ' Construction-year series for transport, written as stored, followed by OptIDC_H2T.
        For yr = 1 To Y_OpStart_H2T - Y_ConsStart_H2T

            PrintLine(1, TotalCC_Per_H2T(yr))

        Next yr

        PrintLine(1, OptIDC_H2T)

    End Sub

    Sub UpDB_CapCost_NPP()

        Dim yr As Short
        Dim mod1 As Short, sch As Short

        ' Plant capital cost record with the same selector and option structure as the hydrogen
        ' records.
        PrintLine(1, CapCostVal_NPP)

        '  =0   LC given
        If CapCostVal_NPP = 0 Then
            PrintLine(1, TotalCC_NPP / CurExR)
        End If

        '  =1   UC given
        If CapCostVal_NPP = 1 Then
            PrintLine(1, OptCapCost_NPP)

            ' =0 Input as single Total Capital Cost Value for NU Units
            If OptCapCost_NPP = 0 Then
                PrintLine(1, SpCapCost_NPP / CurExR)
            End If

            '=1 Input single subsystem component capital cost values for NU units
            If OptCapCost_NPP = 1 Then
                PrintLine(1, NMHCC_NPP)
                For mod1 = 1 To NMHCC_NPP
                    PrintLine(1, MHCCD_NPP(mod1))
                    PrintLine(1, NSHCC_NPP(mod1))
                    For sch = 1 To NSHCC_NPP(mod1)
                        PrintLine(1, SHCCD_NPP(mod1, sch))
                        PrintLine(1, SHCCCost_NPP(mod1, sch) / CurExR)
                    Next sch
                Next mod1
            End If
        End If

        '--- Cap Cost Input Solely for Construction Period

        PrintLine(1, Y_OpStart_NPP - Y_ConsStart_NPP)

        ' Each construction year is one line of five values: the total, then the Ele, Desal, DH
        ' and IH shares, in that order.
        For yr = 1 To Y_OpStart_NPP - Y_ConsStart_NPP
            PrintLine(1, TotalCC_Per_NPP(yr), CC_Ele_Per(yr), CC_Desal_Per(yr), CC_DH_Per(yr), CC_IH_Per(yr))
        Next yr

        PrintLine(1, OptIDC_NPP)

    End Sub

    Sub UpDB_ConsumCost_H2GP()

        '7-12-04

        Dim i_Consumable As Short

        ' Count line, then six lines per consumable. Only the rate is divided by CurExR; IQ, AF
        ' and AdvP are written as stored.
        PrintLine(1, NConsum_H2GP)

        For i_Consumable = 1 To NConsum_H2GP
            PrintLine(1, ConsumTy_H2GP(i_Consumable))
            PrintLine(1, ConsumUnit_H2GP(i_Consumable))
            PrintLine(1, ConsumIQ_H2GP(i_Consumable))
            PrintLine(1, ConsumAF_H2GP(i_Consumable))
            PrintLine(1, ConsumRate_H2GP(i_Consumable) / CurExR)
            PrintLine(1, ConsumAdvP_H2GP(i_Consumable))
        Next i_Consumable

    End Sub

    Sub UpDB_ConsumCost_H2S()

        '7-12-04

        Dim i_Consumable As Short

        ' Storage consumables use the same six-line layout and the same CurExR handling as the
        ' generation-plant consumables.
        PrintLine(1, NConsum_H2S)

        For i_Consumable = 1 To NConsum_H2S
            PrintLine(1, ConsumTy_H2S(i_Consumable))
            PrintLine(1, ConsumUnit_H2S(i_Consumable))
            PrintLine(1, ConsumIQ_H2S(i_Consumable))
            PrintLine(1, ConsumAF_H2S(i_Consumable))
            PrintLine(1, ConsumRate_H2S(i_Consumable) / CurExR)
            PrintLine(1, ConsumAdvP_H2S(i_Consumable))
        Next i_Consumable

    End Sub

End Module
