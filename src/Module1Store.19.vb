' Writes sections of a plain-text data file to file number 1 with PrintLine and Print, so that
' file must already be open for output before any routine here is called. Each routine covers one
' part of the model: O&M costs for the H2T and NPP options, technical details for H2GP, H2S, H2T
' and NPP, and the time schedule. Selector values such as option and type flags are written before
' the lines they govern, so the number and order of lines vary with them. Cost values are divided
' by CurExR as they are written.
Partial Module Module1Store

    Sub UpDB_OM_H2T()
        'H2 transportation option
        'OMCost
        PrintLine(1, OptOMC_H2T, OMECostVal_H2T, OptECostCal_H2T)

        'Other values
        PrintLine(1, OMRefYr_H2T, OMEscal_H2T)

        ' Option 0 writes specific cost rates plus electricity or vehicle costs, and option 1
        ' writes a staged table instead; any other OptOMC_H2T value writes neither block.
        If OptOMC_H2T = 0 Then
            PrintLine(1, SpOMCost_H2T, SpRfurCost_H2T)

            'OMEleCost
            PrintLine(1, OMECost_H2T / CurExR)

            PrintLine(1, H2TTy)

            ' H2TTy 0 writes one electricity value and 1 writes driver and fuel values;
            ' OptECostCal_H2T picks the rate fields (0) or the cost fields (1) for either case.
            If H2TTy = 0 Then
                If OptECostCal_H2T = 0 Then
                    PrintLine(1, H2TOMEleR / CurExR)
                ElseIf OptECostCal_H2T = 1 Then
                    PrintLine(1, H2TOMEleCost / CurExR)
                End If
            ElseIf H2TTy = 1 Then
                If OptECostCal_H2T = 0 Then
                    PrintLine(1, TransVehDriverR / CurExR, TransVehFuelR / CurExR)
                ElseIf OptECostCal_H2T = 1 Then
                    PrintLine(1, TransVehDriverCost / CurExR, TransVehFuelCost / CurExR)
                End If
            End If
        End If

        If OptOMC_H2T = 1 Then
            PrintLine(1, NMHOM_H2T)
            ' For example, NMHOM_H2T = 2 with NSHOM_H2T = {3, 1} gives 1 + (1 + 3×2) + (1 + 1×2) =
            ' 11 lines; a count of 0 writes only the count line.
            For i As Int16 = 1 To NMHOM_H2T

                PrintLine(1, NSHOM_H2T(i))
                For j As Int16 = 1 To NSHOM_H2T(i)
                    PrintLine(1, SHOMD_H2T(i, j))
                    PrintLine(1, SHOMCost_H2T(i, j) / CurExR)
                Next
            Next
        End If
    End Sub
    Sub UpDB_OM_NPP()
        'NPP
        'OMCost
        PrintLine(1, OptOMC_NPP)

        'Other values
        PrintLine(1, OMRefYr_NPP, OMEscal_NPP)

        ' Unlike the cost table below, these five rate pairs are written without dividing by
        ' CurExR.
        If OptOMC_NPP = 0 Then
            PrintLine(1, SpOMCost_NPP, SpRfurCost_NPP)
            PrintLine(1, SpOMCost_NPP_Ele, SpRfurCost_NPP_Ele)
            PrintLine(1, SpOMCost_NPP_Desal, SpRfurCost_NPP_Desal)
            PrintLine(1, SpOMCost_NPP_DH, SpRfurCost_NPP_DH)
            PrintLine(1, SpOMCost_NPP_IH, SpRfurCost_NPP_IH)
        End If

        If OptOMC_NPP = 1 Then
            PrintLine(1, NMHOM_NPP)
            For i As Int16 = 1 To NMHOM_NPP

                PrintLine(1, NSHOM_NPP(i))
                ' Each inner entry takes six lines: the SHOMD value, then the total cost and four
                ' split costs, each divided by CurExR.
                For j As Int16 = 1 To NSHOM_NPP(i)
                    PrintLine(1, SHOMD_NPP(i, j))
                    PrintLine(1, SHOMCost_NPP(i, j) / CurExR)
                    PrintLine(1, SHOMCost_NPP_Ele(i, j) / CurExR)
                    PrintLine(1, SHOMCost_NPP_Desal(i, j) / CurExR)
                    PrintLine(1, SHOMCost_NPP_DH(i, j) / CurExR)
                    PrintLine(1, SHOMCost_NPP_IH(i, j) / CurExR)
                Next
            Next
        End If

    End Sub
    Sub UpDB_TechDet_H2GP()
        PrintLine(1, NU_H2GP)
        PrintLine(1, H2GPLoc)
        PrintLine(1, PowerTh_H2GP, PowerEforH2Gen, CapFactor_H2GP, Efficiency_H2GP, AvailFactor_H2GP)
        PrintLine(1, H2GenCapData)
        PrintLine(1, H2GenCap_Rated)
    End Sub

    Sub UpDB_TechDet_H2S()
        PrintLine(1, H2StoreMethod)
        PrintLine(1, H2StoreParam)
        ' Six layouts come from H2StoreMethod 0 to 2 crossed with H2StoreParam 0, which starts
        ' with H2StoreTime, or 1, which starts with H2StoreCap; other values write only the two
        ' selectors.
        If H2StoreMethod = 0 Then
            If H2StoreParam = 0 Then
                PrintLine(1, H2StoreTime)
                PrintLine(1, H2ComPr)
            ElseIf H2StoreParam = 1 Then
                PrintLine(1, H2StoreCap)
                PrintLine(1, H2ComPower)
                PrintLine(1, H2CoolWater)
            End If
        ElseIf H2StoreMethod = 1 Then
            If H2StoreParam = 0 Then
                PrintLine(1, H2StoreTime)
                PrintLine(1, H2LiqEnergy)
                PrintLine(1, H2CoolWaterR)
                PrintLine(1, H2BOR)
            ElseIf H2StoreParam = 1 Then
                PrintLine(1, H2StoreCap)
                PrintLine(1, H2LiqPower)
                PrintLine(1, H2CoolWater)
            End If
        ElseIf H2StoreMethod = 2 Then
            If H2StoreParam = 0 Then
                PrintLine(1, H2StoreTime)
                PrintLine(1, H2CoolWaterR)
                PrintLine(1, HydHeatEne)
            ElseIf H2StoreParam = 1 Then
                PrintLine(1, H2StoreCap)
                PrintLine(1, H2CoolWater)
                PrintLine(1, HydHeatPower)
            End If
        End If
    End Sub
    Sub UpDB_TechDet_H2T()
        PrintLine(1, H2TTy)
        ' H2TransDist is written in both branches, but at a different position in each.
        If H2TTy = 0 Then
            PrintLine(1, H2PTData)
            PrintLine(1, H2TransDist)
            PrintLine(1, H2PipeDia)
            PrintLine(1, H2FricFact)
            PrintLine(1, H2TransTemp)
            PrintLine(1, H2TransPrDel)
            PrintLine(1, H2TransPres)
            PrintLine(1, H2TranPower)
        ElseIf H2TTy = 1 Then
            PrintLine(1, H2TransDist)
            PrintLine(1, TransVehCap)
            PrintLine(1, TransVehSpeed)
            PrintLine(1, TransVehMilage)
            PrintLine(1, TransVehLoadTime)
        End If
    End Sub
    Sub UpDB_TechDet_NPP()
        PrintLine(1, ReactorType)
        PrintLine(1, ReactorClass)
        PrintLine(1, NU_NPP)
        PrintLine(1, Power_Th, Efficiency_NPP, CapFactor_NPP, AvailFactor_NPP, PowerThforH2Gen)
        PrintLine(1, EleGrid, DesalWater, DisHeat, IndHeat)
        ' All four NPPOthUtil values share one line: the first three go out with Print, padded by
        ' SPC(5) and two TAB() zone moves, and the fourth ends the line with PrintLine.
        For i As Int16 = 1 To 4
            If i < 4 Then
                Print(1, NPPOthUtil(i), SPC(5), TAB(), TAB())
            End If
            If i = 4 Then
                PrintLine(1, NPPOthUtil(i))
            End If
        Next
    End Sub

    Sub UpDB_TimeSchedule()
        Dim i As Object
        PrintLine(1, N_Const, N_Op, N_Cool, N_Decom)
        PrintLine(1, N_SpFuelCool, N_HLWCool)
        PrintLine(1, N_Refur, N_RefurYrs)
        ' One line is written per year for indices 1 to N_RefurYrs; a count below 1 writes none,
        ' and Y_ConsStart then directly follows the N_Refur line.
        For i = 1 To N_RefurYrs
            PrintLine(1, Y_RefurYrs(i))
        Next
        PrintLine(1, Y_ConsStart)
    End Sub

End Module
