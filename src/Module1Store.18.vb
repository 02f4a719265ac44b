' Writes cost input sections as text lines to file number 1, which must already be open before any
' of these routines runs. Each routine writes one section with PrintLine, and values passed to the
' same call share one line, separated into print zones. A count or option flag goes first in each
' section, and it decides how many lines, or which lines, follow. Money amounts are mostly divided
' by CurExR as they are written, while years, rates and flags are written as stored. The order of
' calls, and of lines within each routine, fixes the layout of the file.
Partial Module Module1Store
    Public Sub UpDB_ConsumCost_H2T()

        ' The count goes first so the number of six-line records after it is known; with
        ' NConsum_H2T of 0 only this line is written.
        PrintLine(1, NConsum_H2T)
        Dim i As Object
        For i = 1 To NConsum_H2T
            PrintLine(1, ConsumTy_H2T(i))
            PrintLine(1, ConsumUnit_H2T(i))
            PrintLine(1, ConsumIQ_H2T(i))
            PrintLine(1, ConsumAF_H2T(i))
            ' Only the rate is divided by CurExR; type, unit, IQ, AF and AdvP values go out as
            ' stored.
            PrintLine(1, ConsumRate_H2T(i) / CurExR)
            PrintLine(1, ConsumAdvP_H2T(i))
        Next i

    End Sub
    Public Sub UpDB_ConsumCost_NPP()

        ' Same six-line record layout as the H2T consumables, indexed from 1 to NConsum_NPP.
        PrintLine(1, NConsum_NPP)
        Dim i As Short
        For i = 1 To NConsum_NPP
            PrintLine(1, ConsumTy_NPP(i))
            PrintLine(1, ConsumUnit_NPP(i))
            PrintLine(1, ConsumIQ_NPP(i))
            PrintLine(1, ConsumAF_NPP(i))
            PrintLine(1, ConsumRate_NPP(i) / CurExR)
            PrintLine(1, ConsumAdvP_NPP(i))
        Next i

    End Sub
    Public Sub UpDB_CostGen()

        PrintLine(1, Cur)
        ' Nothing in this section is divided by CurExR; InflR and DiscR_R share one line, and Eqt,
        ' Dbt and ROE share the next.
        PrintLine(1, InflR, DiscR_R)
        PrintLine(1, Eqt, Dbt, ROE)
        PrintLine(1, BorrowInt)
        PrintLine(1, TaxR)

    End Sub
    Public Sub UpDB_DC_H2GP()

        ' The flag decides the rest: 0 adds a single specific cost, 1 adds a two-level breakdown,
        ' and any other value leaves only the flag and reference-year lines.
        PrintLine(1, OptDCC_H2GP)
        PrintLine(1, DCRefYr_H2GP, DCEscal_H2GP)
        If OptDCC_H2GP = 0 Then
            PrintLine(1, SpDCCost_H2GP)
        End If
        If OptDCC_H2GP = 1 Then
            ' Example: with NMHDC_H2GP = 2, NSHDC_H2GP(1) = 3 and NSHDC_H2GP(2) = 1, this branch
            ' writes 1 + (1 + 3×2) + (1 + 1×2) = 11 lines.
            PrintLine(1, NMHDC_H2GP)
            Dim i, j As Short
            For i = 1 To NMHDC_H2GP
                PrintLine(1, NSHDC_H2GP(i))
                For j = 1 To NSHDC_H2GP(i)
                    ' Each sub-entry is two lines: its description, then its cost divided by
                    ' CurExR.
                    PrintLine(1, SHDCD_H2GP(i, j))
                    PrintLine(1, SHDCCost_H2GP(i, j) / CurExR)
                Next j
            Next i
        End If

    End Sub
    Public Sub UpDB_DC_H2S()

        ' Same flag-driven layout as the H2GP section, using the H2S arrays.
        PrintLine(1, OptDCC_H2S)
        PrintLine(1, DCRefYr_H2S, DCEscal_H2S)
        If OptDCC_H2S = 0 Then
            PrintLine(1, SpDCCost_H2S)
        End If
        If OptDCC_H2S = 1 Then
            PrintLine(1, NMHDC_H2S)
            Dim i, j As Short
            For i = 1 To NMHDC_H2S
                PrintLine(1, NSHDC_H2S(i))
                For j = 1 To NSHDC_H2S(i)
                    PrintLine(1, SHDCD_H2S(i, j))
                    PrintLine(1, SHDCCost_H2S(i, j) / CurExR)
                Next j
            Next i
        End If

    End Sub
    Public Sub UpDB_DC_H2T()

        ' Same flag-driven layout as the H2GP section, using the H2T arrays.
        PrintLine(1, OptDCC_H2T)
        PrintLine(1, DCRefYr_H2T, DCEscal_H2T)
        If OptDCC_H2T = 0 Then
            PrintLine(1, SpDCCost_H2T)
        End If
        If OptDCC_H2T = 1 Then
            PrintLine(1, NMHDC_H2T)
            Dim i, j As Short
            For i = 1 To NMHDC_H2T
                PrintLine(1, NSHDC_H2T(i))
                For j = 1 To NSHDC_H2T(i)
                    PrintLine(1, SHDCD_H2T(i, j))
                    PrintLine(1, SHDCCost_H2T(i, j) / CurExR)
                Next j
            Next i
        End If

    End Sub
    Public Sub UpDB_DC_NPP()

        PrintLine(1, OptDCC_NPP)
        PrintLine(1, DCRefYr_NPP, DCEscal_NPP)
        If OptDCC_NPP = 0 Then
            ' Option 0 writes five unconverted lines: the total, then Ele, Desal, DH and IH in
            ' that order.
            PrintLine(1, SpDCCost_NPP)
            PrintLine(1, SpDCCost_NPP_Ele)
            PrintLine(1, SpDCCost_NPP_Desal)
            PrintLine(1, SpDCCost_NPP_DH)
            PrintLine(1, SpDCCost_NPP_IH)
        End If
        If OptDCC_NPP = 1 Then
            PrintLine(1, NMHDC_NPP)
            Dim i, j As Short
            For i = 1 To NMHDC_NPP
                PrintLine(1, NSHDC_NPP(i))
                For j = 1 To NSHDC_NPP(i)
                    PrintLine(1, SHDCD_NPP(i, j))
                    ' Each NPP sub-entry takes six lines: its description and then five costs,
                    ' each divided by CurExR.
                    PrintLine(1, SHDCCost_NPP(i, j) / CurExR)
                    PrintLine(1, SHDCCost_NPP_Ele(i, j) / CurExR)
                    PrintLine(1, SHDCCost_NPP_Desal(i, j) / CurExR)
                    PrintLine(1, SHDCCost_NPP_DH(i, j) / CurExR)
                    PrintLine(1, SHDCCost_NPP_IH(i, j) / CurExR)
                Next j
            Next i
        End If

    End Sub
    Public Sub UpDB_FuelCost_BE()

        ' BEFC goes first because it decides whether the rate line at the end of the section
        ' exists.
        PrintLine(1, BEFC)
        PrintLine(1, SpFuelTransport / CurExR, SpFuelRepro / CurExR, HLWDispose / CurExR)
        If BEFC = 1 Then
            ' Written only when BEFC = 1; any other value leaves the section at two lines.
            PrintLine(1, ReU_Rate / CurExR, RePu_Rate / CurExR, ReTh_Rate / CurExR)
        End If

    End Sub
    Public Sub UpDB_FuelCost_FE()

        PrintLine(1, FuelChgRecoInt, FuelRecoYrs)
        ' NFT blocks follow, and each block's length depends on its NMHFTC and NSHFTC counts.
        PrintLine(1, NFT)
        Dim i, j, k As Short
        For i = 1 To NFT
            PrintLine(1, FuelTy(i))
            PrintLine(1, Periodfrom(i), Periodto(i))
            PrintLine(1, FuelWtIni(i), FuelWtAnn(i))
            PrintLine(1, NatOrLEU_Fresh(i), U233_Fresh(i), DepU_Fresh(i), Pu_Fresh(i), Th_Fresh(i))
            PrintLine(1, NatOrLEU_Spent(i), U233_Spent(i), DepU_Spent(i), Pu_Spent(i), Th_Spent(i))
            ' An unset FuelCost entry is set to 0 in the array itself, so a number is written and
            ' later reads of FuelCost(i) also see 0.
            If IsNothing(FuelCost(i)) = True Then
                FuelCost(i) = 0
            End If
            PrintLine(1, FuelCost(i) / CurExR)
            PrintLine(1, FTCEscR(i), FTCRefYr(i))
            ' FCProcess is written for indices 0 through 3, four lines per fuel type whatever the
            ' other counts are.
            For j = 0 To 3
                PrintLine(1, FCProcess(i, j))
            Next j
            PrintLine(1, NMHFTC(i))
            For j = 1 To NMHFTC(i)
                ' Str puts a leading space before non-negative numbers, so j = 2 and i = 1 give
                ' the label "MH 2FT 1".
                PrintLine(1, "MH" & Str(j) & "FT" & Str(i))
                PrintLine(1, AdvPeriod(i, j), Loss(i, j), MHFTC(i, j) / CurExR)
                PrintLine(1, NSHFTC(i, j))
                For k = 1 To NSHFTC(i, j)
                    ' Example: k = 1, j = 2, i = 1 gives "SH 1MH 2FT 1", followed by the
                    ' sub-heading cost divided by CurExR.
                    PrintLine(1, "SH" & Str(k) & "MH" & Str(j) & "FT" & Str(i))
                    PrintLine(1, SHFTC(i, j, k) / CurExR)
                Next k
            Next j
        Next i

    End Sub
    Public Sub UpDB_OM_H2GP()

        ' All three flags share one line and are written before either branch, whatever their
        ' values.
        PrintLine(1, OptOMC_H2GP, OMECostVal_H2GP, OptECostCal_H2GP)
        PrintLine(1, OMRefYr_H2GP, OMEscal_H2GP)
        If OptOMC_H2GP = 0 Then
            PrintLine(1, SpOMCost_H2GP, SpRfurCost_H2GP)
            ' Here only OMECost_H2GP is divided by CurExR; the specific costs and the rate or cost
            ' pair below go out as stored.
            PrintLine(1, OMECost_H2GP / CurExR)
            If OptECostCal_H2GP = 0 Then
                ' OptECostCal_H2GP picks rates (0) or costs (1); any other value writes neither
                ' line.
                PrintLine(1, H2GOMThER, H2GOMEleR)
            ElseIf OptECostCal_H2GP = 1 Then
                PrintLine(1, H2GOMTheCost, H2GOMEleCost)
            End If
        End If
        If OptOMC_H2GP = 1 Then
            PrintLine(1, NMHOM_H2GP)
            Dim i, j As Short
            For i = 1 To NMHOM_H2GP
                PrintLine(1, NSHOM_H2GP(i))
                For j = 1 To NSHOM_H2GP(i)
                    PrintLine(1, SHOMD_H2GP(i, j))
                    PrintLine(1, SHOMCost_H2GP(i, j) / CurExR)
                Next j
            Next i
        End If

    End Sub
    Public Sub UpDB_OM_H2S()

        PrintLine(1, OptOMC_H2S, OMECostVal_H2S, OptECostCal_H2S)
        PrintLine(1, OMRefYr_H2S, OMEscal_H2S)
        If OptOMC_H2S = 0 Then
            PrintLine(1, SpOMCost_H2S, SpRfurCost_H2S)
            PrintLine(1, OMECost_H2S / CurExR)
            ' The energy details are written only when OMECostVal_H2S is 1; otherwise the option-0
            ' part ends after the OMECost line.
            If OMECostVal_H2S = 1 Then
                PrintLine(1, H2StoreMethod)
                ' Methods 0 and 1 write the same three-value lines, method 2 writes two values,
                ' and any other method writes only the H2StoreMethod line.
                If H2StoreMethod = 0 Then
                    If OptECostCal_H2S = 0 Then
                        ' Unlike the H2GP section, these rates are divided by CurExR.
                        PrintLine(1, H2SOMThER / CurExR, H2SOMEleR / CurExR, H2SOMCWR / CurExR)
                    End If
                    If OptECostCal_H2S = 1 Then
                        PrintLine(1, H2SOMTheCost / CurExR, H2SOMEleCost / CurExR, H2SOMCWCost / CurExR)
                    End If
                ElseIf H2StoreMethod = 1 Then
                    If OptECostCal_H2S = 0 Then
                        PrintLine(1, H2SOMThER / CurExR, H2SOMEleR / CurExR, H2SOMCWR / CurExR)
                    End If
                    If OptECostCal_H2S = 1 Then
                        PrintLine(1, H2SOMTheCost / CurExR, H2SOMEleCost / CurExR, H2SOMCWCost / CurExR)
                    End If
                ElseIf H2StoreMethod = 2 Then
                    If OptECostCal_H2S = 0 Then
                        PrintLine(1, H2HydHeatR / CurExR, H2HydCoolR / CurExR)
                    End If
                    If OptECostCal_H2S = 1 Then
                        PrintLine(1, H2SHydHeatCost / CurExR, H2SHydCoolCost / CurExR)
                    End If
                End If
            End If
        End If
        If OptOMC_H2S = 1 Then
            ' The breakdown follows the decommissioning pattern: a count, then for each main
            ' heading its sub-count and then description and cost pairs.
            PrintLine(1, NMHOM_H2S)
            Dim i, j As Short
            For i = 1 To NMHOM_H2S
                PrintLine(1, NSHOM_H2S(i))
                For j = 1 To NSHOM_H2S(i)
                    PrintLine(1, SHOMD_H2S(i, j))
                    PrintLine(1, SHOMCost_H2S(i, j) / CurExR)
                Next j
            Next i
        End If

    End Sub

End Module
