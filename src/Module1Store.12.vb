' Copies the hydrogen generation, storage and transportation inputs from the main form into
' module-level variables, with one sub for each stage. Each sub first finds which option button is
' checked and stores its index, warning if none is. It then reads fixed rows of column 1 of that
' stage's grid, recomputes the stage's total energy and sets the stage's store flags. Cost cells
' are read only when the matching option variables are zero, and percentage cells are turned into
' fractions before the block-estimate calls. The transport sub passes H2GenCap_Rated, which the
' generation sub sets, into its pipeline calculation.
Option Strict Off
Option Explicit On

Imports Microsoft.Office.Interop
Partial Module Module1Store

    'This sub stores the H2 generation details
    Public Sub Store_MainPage_H2GP()

        Dim i As Short

        With frmMainPage
            'Check location option
            NoOpt = True
            ' H2GPLoc ends at the last checked index; if none is checked, NoOpt stays True and
            ' H2GPLoc keeps its earlier value.
            For i = 0 To .OptH2GPLoc.Count() - 1
                If .OptH2GPLoc(i).Checked = True Then
                    H2GPLoc = i
                    NoOpt = False
                End If
            Next i
            If NoOpt = True Then WarnMessageB("H2GP location")

            'Store detailed data first
            If .FGDetH2G.Item(1, 0).Value <> H2GenCap_Rated Then
                ' Reached only when the grid value differs from the stored capacity. Storage and
                ' transport parameters are then recomputed only for stages whose Facility flag is
                ' 1.
                H2GenCap_Rated = .FGDetH2G.Item(1, 0).Value
                If Facility(2) = 1 Then Calculate_Fill_StorageParameters()
                If Facility(3) = 1 Then Calculate_Fill_TransportParameters()
            End If
            ' Appending "" turns an empty or Nothing cell into an empty string, which Val reads as
            ' 0.
            PowerTh_H2GP = Val(.FGDetH2G.Item(1, 1).Value & "")
            PowerEforH2Gen = Val(.FGDetH2G.Item(1, 2).Value & "")
            NU_H2GP = Val(.FGDetH2G.Item(1, 3).Value & "")
            ' Runs after the three inputs above are stored, so the total uses the new values.
            Call Calculate_H2GP_TotalEnergy()
            TDStore_H2GP = True
            TotalCC_H2GP = .FGDetH2G.Item(1, 4).Value
            CCStore_H2GP = True
            ' With OMECostVal_H2GP at 0 the cell is always read; at 1 it is read only if
            ' OptOMC_H2GP is 0; any other value keeps the old cost.
            If OMECostVal_H2GP = 0 Then
                OMECost_H2GP = .FGDetH2G.Item(1, 5).Value
            ElseIf OMECostVal_H2GP = 1 Then
                If OptOMC_H2GP = 0 Then
                    OMECost_H2GP = .FGDetH2G.Item(1, 5).Value
                End If
            End If
            If OptOMC_H2GP = 0 Then
                ' The cell holds a percentage, so an entry of 5 becomes 0.05.
                SpOMCost_H2GP = Val(.FGDetH2G.Item(1, 6).Value & "") / 100.0#
            End If
            If OptOMC_H2GP = 0 Then Call Calculate_OMCost_BlockEst_H2GP(SpOMCost_H2GP, SpRfurCost_H2GP, OMECost_H2GP)
            ' Set even when the cost block above was skipped.
            OMCStore_H2GP = True
            ' When OptDCC_H2GP is not 0, the direct cost fraction and DCStore_H2GP are left
            ' unchanged.
            If (OptDCC_H2GP = 0) Then
                SpDCCost_H2GP = Val(.FGDetH2G.Item(1, 7).Value & "") / 100.0#
                Call Calculate_DCCost_BlockEst_H2GP(SpDCCost_H2GP)
                DCStore_H2GP = True
            End If

        End With
    End Sub

    Public Sub Store_MainPage_H2S()

        Dim i As Object

        With frmMainPage
            NoOpt = True
            ' Same selection pattern as in the generation sub, with a loop variable typed Object.
            For i = 0 To .OptH2StoreMethod.Count - 1
                If .OptH2StoreMethod(i).Checked = True Then
                    H2StoreMethod = i
                    NoOpt = False
                End If
            Next i
            If NoOpt = True Then WarnMessageB("H2 storage method")
            ' Checks the option button at the stored method index so that the form shows the
            ' method in use.
            If IsNothing(H2StoreMethod) = False Or H2StoreMethod = 0 Then .OptH2StoreMethod(H2StoreMethod).Checked = True

            'Store detailed data first
            H2StoreCap = .FGDetH2S.Item(1, 0).Value
            ' Rows 1 and 2 depend on the method. Methods 0 and 1 take cooling water from row 1 and
            ' compression or liquefaction power from row 2, while method 2 takes heating power
            ' from row 1 and cooling water from row 2.
            If H2StoreMethod = 0 Then
                H2CoolWater = .FGDetH2S.Item(1, 1).Value
            End If
            If H2StoreMethod = 1 Then
                H2CoolWater = .FGDetH2S.Item(1, 1).Value
            End If
            If H2StoreMethod = 2 Then
                HydHeatPower = .FGDetH2S.Item(1, 1).Value
            End If
            If H2StoreMethod = 0 Then
                H2ComPower = .FGDetH2S.Item(1, 2).Value
            End If
            If H2StoreMethod = 1 Then
                H2LiqPower = .FGDetH2S.Item(1, 2).Value
            End If
            If H2StoreMethod = 2 Then
                H2CoolWater = .FGDetH2S.Item(1, 2).Value
            End If
            Call Calculate_H2S_TotalEnergy()
            TDStore_H2S = True
            TotalCC_H2S = .FGDetH2S.Item(1, 3).Value
            CCStore_H2S = True
            If OMECostVal_H2S = 0 Then
                OMECost_H2S = .FGDetH2S.Item(1, 4).Value
            ElseIf OMECostVal_H2S = 1 Then
                If OptOMC_H2S = 0 Then
                    OMECost_H2S = .FGDetH2S.Item(1, 4).Value
                End If
            End If
            If OptOMC_H2S = 0 Then
                SpOMCost_H2S = Val(.FGDetH2S.Item(1, 5).Value & "") / 100.0#
            End If
            If OptOMC_H2S = 0 Then Call Calculate_OMCost_BlockEst_H2S(SpOMCost_H2S, SpRfurCost_H2S, OMECost_H2S)
            OMCStore_H2S = True
            If (OptDCC_H2S = 0) Then
                SpDCCost_H2S = Val(.FGDetH2S.Item(1, 6).Value & "") / 100.0#
                Call Calculate_DCCost_BlockEst_H2S(SpDCCost_H2S)
                DCStore_H2S = True
            End If
        End With
    End Sub

    Public Sub Store_MainPage_H2T()
        Dim i As Object

        With frmMainPage
            NoOpt = True
            For i = 0 To .OptH2TTy.Count - 1
                If .OptH2TTy(i).Checked = True Then
                    H2TTy = i
                    NoOpt = False
                End If
            Next i
            If NoOpt = True Then WarnMessageB("H2 transportation method")
            ' The entered distance is multiplied by 1000, so an entry of 5 becomes 5000; the call
            ' below divides it back.
            H2TransDist = Val(.FGDetH2T.Item(1, 0).Value & "") * 1000.0#

            ' Pipeline pressure and power are recalculated only for transport type 0 with H2PTData
            ' at 0. The call scales the pipe diameter up by 1000 and the pressure drop down by
            ' 1000.
            If H2TTy = 0 And H2PTData = 0 Then
                Calculate_H2Transport_PrandPower_A(H2PipeDia * 1000.0#, H2GenCap_Rated, H2TransTemp, H2TransDist / 1000, H2FricFact, H2TransPrDel / 1000.0#, H2TransPres, H2TranPower)
            End If
            Call Calculate_H2T_TotalEnergy()
            TDStore_H2T = True
            TotalCC_H2T = .FGDetH2T.Item(1, 1).Value
            CCStore_H2T = True
            If OMECostVal_H2T = 0 Then
                OMECost_H2T = .FGDetH2T.Item(1, 2).Value
            ElseIf OMECostVal_H2T = 1 Then
                If OptOMC_H2T = 0 Then
                    OMECost_H2T = .FGDetH2T.Item(1, 2).Value
                End If
            End If

            If OptOMC_H2T = 0 Then
                ' Dividing by the integer 100 gives the same fraction as dividing by 100.0 in the
                ' other subs.
                SpOMCost_H2T = Val(.FGDetH2T.Item(1, 3).Value & "") / 100
            End If
            If OptOMC_H2T = 0 Then Calculate_OMCost_BlockEst_H2T(SpOMCost_H2T, SpRfurCost_H2T, OMECost_H2T)
            OMCStore_H2T = True
            If OptDCC_H2T = 0 Then
                SpDCCost_H2T = Val(.FGDetH2T.Item(1, 4).Value & "") / 100
                Calculate_DCCost_BlockEst_H2T(SpDCCost_H2T)
                DCStore_H2T = True
            End If
        End With
    End Sub
End Module
