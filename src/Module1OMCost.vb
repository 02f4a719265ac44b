Option Strict Off
Option Explicit On

Imports Microsoft.Office.Interop

Module Module1OMCost
    ' Module contains variables and procedures required for 
    ' Operating cost calculations

    ' Declaration For Determination of O&M Cost
    Public nhom As Short  'No of rows in the cost summary table
    Public nmhom As Short    'No of main heads
    ''' <summary>
    ''' mhomcost, nshom and the first index of shomd and shomcost use the 0-based row of FGOMYW. The
    ''' second index of shomd and shomcost is the 0-based row of FGOMSH, up to 20.
    ''' </summary>
    Public mhomcost(100) As Single   'Cost of main heads
    Public mhomd(100) As String
    Public nshom(100) As Short   'No of sub heads under each main head
    Public shomd(100, 20) As String    'Description of sub heads
    Public shomcost(100, 20) As Single  'Cost for them.
    Public homcost(20) As Single   'Temp cost array
    Public homd(20) As String
    Public sum_ommh As Single     'Total OM cost
    Public sum_omsh(100) As Single  'Total OM cost corresponding to a sub head
    Public OMYWIndex As Short 'Element of main head grid for which the corresponding sub head is to be accessed
    Public OMYWIndexDel As Short

    'Matter added
    ' Calculation of O&M Cost for each of the other utilities
    ' Variables declared below hold the value of O&M costs calculated
    ' corresponding to ech of the other utilities
    Public sum_ommh_ele As Single
    Public sum_ommh_desal As Single
    Public sum_ommh_dh As Single
    Public sum_ommh_ih As Single
    ' The 1-D Arrays below hold the yearwise O&M costs Corr. to ea. of the Oth. Utility
    Public mhomcost_ele(100) As Single
    Public mhomcost_desal(100) As Single
    Public mhomcost_dh(100) As Single
    Public mhomcost_ih(100) As Single
    ' The 2-d Arrays below hold the indivdual O&M cost elements  Corr. to
    ' Ea. of the Oth. Utility
    Public shomcost_ele(100, 20) As Single
    Public shomcost_desal(100, 20) As Single
    Public shomcost_dh(100, 20) As Single
    Public shomcost_ih(100, 20) As Single
    ' Arrays to store the total of operating cost elements for each utility for each of the years
    Public sum_omsh_ele(100) As Single
    Public sum_omsh_desal(100) As Single
    Public sum_omsh_dh(100) As Single
    Public sum_omsh_ih(100) As Single

    ''' <summary>
    ''' Reads the block-estimate percentages from the form and passes them as fractions to the
    ''' calculation for the plant chosen by Iplant: 1 for the NPP, 2 for hydrogen generation, 3 for
    ''' transport and 4 for storage. Any other Iplant value does nothing.
    ''' </summary>
    Public Sub Calculate_OMCost_BlockEst()
        ' To calc. yearly OM&R cost for the block of years for the selected plant
        Dim OMECost, SpOMCost, SpRfurCost As Single
        Dim SpOMCost_Ele, SpOMCost_Desal, SpOMCost_DH, SpOMCost_IH As Single
        Dim SpRfurCost_Ele, SpRfurCost_Desal, SpRfurCost_DH, SpRfurCost_IH As Single
        Dim frmObj As frmOMCost = frmOMCost

        ' Percentages entered in the form are converted to fractions
        SpOMCost = Val(frmObj.TxtOMBlockEst.Text) / 100
        SpRfurCost = Val(frmObj.TxtRefBlockEst.Text) / 100
        If Iplant > 1 Then
            OMECost = Val(frmObj.TxtOMEcost.Text)
        End If

        If Iplant = 1 Then
            ' Routine O&M cost of the other utilities
            If NPPOthUtil(1) = 1 Then
                ' FGOMOU.Item takes the column first and then the row. Column 1 is routine O&M and
                ' column 2 is refurbishment, and row r holds the utility flagged by NPPOthUtil(r +
                ' 1). The grid shows percentages, hence the division by 100.
                SpOMCost_Ele = frmObj.FGOMOU.Item(1, 0).Value / 100
            End If
            ' A flag other than 0 or 1 leaves the fraction at its initial zero.
            If NPPOthUtil(1) = 0 Then
                SpOMCost_Ele = 0
            End If
            If NPPOthUtil(2) = 1 Then
                SpOMCost_Desal = frmObj.FGOMOU.Item(1, 1).Value / 100
            End If
            If NPPOthUtil(2) = 0 Then
                SpOMCost_Desal = 0
            End If
            If NPPOthUtil(3) = 1 Then
                SpOMCost_DH = frmObj.FGOMOU.Item(1, 2).Value / 100
            End If
            If NPPOthUtil(3) = 0 Then
                SpOMCost_DH = 0
            End If
            If NPPOthUtil(4) = 1 Then
                SpOMCost_IH = frmObj.FGOMOU.Item(1, 3).Value / 100
            End If
            If NPPOthUtil(4) = 0 Then
                SpOMCost_IH = 0
            End If

            ' Refurbishment cost of the other utilities
            If NPPOthUtil(1) = 1 Then
                SpRfurCost_Ele = frmObj.FGOMOU.Item(2, 0).Value / 100
            End If
            If NPPOthUtil(1) = 0 Then
                SpRfurCost_Ele = 0
            End If
            If NPPOthUtil(2) = 1 Then
                SpRfurCost_Desal = frmObj.FGOMOU.Item(2, 1).Value / 100
            End If
            If NPPOthUtil(2) = 0 Then
                SpRfurCost_Desal = 0
            End If
            If NPPOthUtil(3) = 1 Then
                SpRfurCost_DH = frmObj.FGOMOU.Item(2, 2).Value / 100
            End If
            If NPPOthUtil(3) = 0 Then
                SpRfurCost_DH = 0
            End If
            If NPPOthUtil(4) = 1 Then
                SpRfurCost_IH = frmObj.FGOMOU.Item(2, 3).Value / 100
            End If
            If NPPOthUtil(4) = 0 Then
                SpRfurCost_IH = 0
            End If

            ' The energy cost OMECost is not passed for the NPP; only the hydrogen plants use it.
            Calculate_OMCost_BlockEst_NPP(SpOMCost, SpRfurCost, SpOMCost_Ele, SpOMCost_Desal, SpOMCost_DH, SpOMCost_IH, SpRfurCost_Ele, SpRfurCost_Desal, SpRfurCost_DH, SpRfurCost_IH)
        ElseIf Iplant = 2 Then
            OMECost = Val(frmObj.TxtOMEcost.Text)
            Calculate_OMCost_BlockEst_H2GP(SpOMCost, SpRfurCost, OMECost)
        ElseIf Iplant = 3 Then
            OMECost = Val(frmObj.TxtOMEcost.Text)
            Calculate_OMCost_BlockEst_H2T(SpOMCost, SpRfurCost, OMECost)
        ElseIf Iplant = 4 Then
            OMECost = Val(frmObj.TxtOMEcost.Text)
            Calculate_OMCost_BlockEst_H2S(SpOMCost, SpRfurCost, OMECost)
        End If
        ' Clearing the local only drops this reference; the default form instance frmOMCost stays
        ' as it is.
        frmObj = Nothing
    End Sub

    ''' <summary>
    ''' Builds one row per operating year of the generation plant. Sub-head 1 is refurbishment and
    ''' sub-head 2 is other O&amp;M as a fraction of TotalCC_H2GP. The energy sub-heads come from
    ''' the thermal and electricity costs when OMECostVal_H2GP is 1, or from the single figure
    ''' OMECost when it is 0.
    ''' </summary>
    Public Sub Calculate_OMCost_BlockEst_H2GP(ByRef SpOMCost As Object, ByRef SpRfurCost As Object, ByRef OMECost As Object)
        ' To calc. yearly OM&R cost of hydrogen generation for the block of years
        Dim I, j As Short
        For I = 1 To Y_OpEnd_H2GP - Y_OpStart_H2GP + 1
            If OMECostVal_H2GP = 1 Then
                NSHOM_H2GP(I) = 4
            ElseIf OMECostVal_H2GP = 0 Then
                NSHOM_H2GP(I) = 3
            End If
            SHOMD_H2GP(I, 1) = "Refurbishment"
            SHOMD_H2GP(I, 2) = "Other O&M cost (Other than energy use)"
            If OMECostVal_H2GP = 1 Then
                SHOMD_H2GP(I, 3) = "Th. energy cost"
                SHOMD_H2GP(I, 4) = "Electricity cost"
            ElseIf OMECostVal_H2GP = 0 Then
                SHOMD_H2GP(I, 3) = "Energy consumption cost"
            End If
            SHOMCost_H2GP(I, 1) = 0
            ' Other O&M is the same fixed fraction of capital cost every year, rounded to 2
            ' decimals. For example, 0.02 * 5.0E+08 gives 1.0E+07.
            SHOMCost_H2GP(I, 2) = System.Math.Round(SpOMCost * TotalCC_H2GP, 2)
            If OMECostVal_H2GP = 1 Then
                SHOMCost_H2GP(I, 3) = H2GOMTheCost
                SHOMCost_H2GP(I, 4) = H2GOMEleCost
            ElseIf OMECostVal_H2GP = 0 Then
                SHOMCost_H2GP(I, 3) = OMECost
            End If

            ' Refurbishment is nonzero only in years found in Y_RefurYrs_H2GP. A year listed twice
            ' gets the same value again, not twice the cost.
            For j = 1 To N_RefurYrs_H2GP
                If Y_OpStart_H2GP + I - 1 = Y_RefurYrs_H2GP(j) Then
                    SHOMCost_H2GP(I, 1) = System.Math.Round(SpRfurCost * TotalCC_H2GP, 2)
                End If
            Next j

            ' If OMECostVal_H2GP is neither 0 nor 1, neither the sub-head count nor the year total
            ' is updated.
            If OMECostVal_H2GP = 1 Then
                MHOMCost_H2GP(I) = SHOMCost_H2GP(I, 1) + SHOMCost_H2GP(I, 2) + SHOMCost_H2GP(I, 3) + SHOMCost_H2GP(I, 4)
            ElseIf OMECostVal_H2GP = 0 Then
                MHOMCost_H2GP(I) = SHOMCost_H2GP(I, 1) + SHOMCost_H2GP(I, 2) + SHOMCost_H2GP(I, 3)
            End If
        Next I
    End Sub

    ''' <summary>
    ''' Builds one row per operating year of the storage plant, in the same layout as generation.
    ''' Sub-head 1 is refurbishment, sub-head 2 is other O&amp;M as a fraction of TotalCC_H2S, and
    ''' energy sub-heads follow.
    ''' </summary>
    Public Sub Calculate_OMCost_BlockEst_H2S(ByRef SpOMCost As Object, ByRef SpRfurCost As Object, ByRef OMECost As Object)
        ' To calc. yearly OM&R cost of hydrogen storage for the block of years
        Dim I, j As Short
        For I = 1 To Y_OpEnd_H2S - Y_OpStart_H2S + 1
            ' Each year is built only for method 0, 1 or 2; for any other value, that year's
            ' count, texts and total are not written.
            If H2StoreMethod = 0 Then
                If OMECostVal_H2S = 1 Then
                    NSHOM_H2S(I) = 5
                ElseIf OMECostVal_H2S = 0 Then
                    NSHOM_H2S(I) = 3
                End If
                SHOMD_H2S(I, 1) = "Refurbishment"
                SHOMD_H2S(I, 2) = "Other O&M cost (Other than energy use)"
                If OMECostVal_H2S = 1 Then
                    SHOMD_H2S(I, 3) = "Th. energy cost"
                    SHOMD_H2S(I, 4) = "Electricity cost"
                    SHOMD_H2S(I, 5) = "Cooling water cost"
                ElseIf OMECostVal_H2S = 0 Then
                    SHOMD_H2S(I, 3) = "Energy consumption cost"
                End If
                SHOMCost_H2S(I, 1) = 0
                SHOMCost_H2S(I, 2) = System.Math.Round(SpOMCost * TotalCC_H2S, 2)
                If OMECostVal_H2S = 1 Then
                    SHOMCost_H2S(I, 3) = H2SOMTheCost
                    SHOMCost_H2S(I, 4) = H2SOMEleCost
                    SHOMCost_H2S(I, 5) = H2SOMCWCost
                ElseIf OMECostVal_H2S = 0 Then
                    SHOMCost_H2S(I, 3) = OMECost
                End If

                For j = 1 To N_RefurYrs_H2S
                    If Y_OpStart_H2S + I - 1 = Y_RefurYrs_H2S(j) Then
                        SHOMCost_H2S(I, 1) = System.Math.Round(SpRfurCost * TotalCC_H2S, 2)
                    End If
                Next j

                If OMECostVal_H2S = 1 Then
                    MHOMCost_H2S(I) = SHOMCost_H2S(I, 1) + SHOMCost_H2S(I, 2) + SHOMCost_H2S(I, 3) + SHOMCost_H2S(I, 4) + SHOMCost_H2S(I, 5)
                ElseIf OMECostVal_H2S = 0 Then
                    MHOMCost_H2S(I) = SHOMCost_H2S(I, 1) + SHOMCost_H2S(I, 2) + SHOMCost_H2S(I, 3)
                End If
            ElseIf H2StoreMethod = 1 Then
                If OMECostVal_H2S = 1 Then
                    NSHOM_H2S(I) = 5
                ElseIf OMECostVal_H2S = 0 Then
                    NSHOM_H2S(I) = 3
                End If
                SHOMD_H2S(I, 1) = "Refurbishment"
                SHOMD_H2S(I, 2) = "Other O&M cost(Other than energy use)"
                If OMECostVal_H2S = 1 Then
                    SHOMD_H2S(I, 3) = "Th. energy cost"
                    SHOMD_H2S(I, 4) = "Electricity cost"
                    SHOMD_H2S(I, 5) = "Cooling water cost"
                ElseIf OMECostVal_H2S = 0 Then
                    SHOMD_H2S(I, 3) = "Energy consumption cost"
                End If
                SHOMCost_H2S(I, 1) = 0
                SHOMCost_H2S(I, 2) = System.Math.Round(SpOMCost * TotalCC_H2S, 2)
                If OMECostVal_H2S = 1 Then
                    SHOMCost_H2S(I, 3) = H2SOMTheCost
                    SHOMCost_H2S(I, 4) = H2SOMEleCost
                    SHOMCost_H2S(I, 5) = H2SOMCWCost
                ElseIf OMECostVal_H2S = 0 Then
                    SHOMCost_H2S(I, 3) = OMECost
                End If

                For j = 1 To N_RefurYrs_H2S
                    If Y_OpStart_H2S + I - 1 = Y_RefurYrs_H2S(j) Then
                        SHOMCost_H2S(I, 1) = System.Math.Round(SpRfurCost * TotalCC_H2S, 2)
                    End If
                Next j

                If OMECostVal_H2S = 1 Then
                    MHOMCost_H2S(I) = SHOMCost_H2S(I, 1) + SHOMCost_H2S(I, 2) + SHOMCost_H2S(I, 3) + SHOMCost_H2S(I, 4) + SHOMCost_H2S(I, 5)
                ElseIf OMECostVal_H2S = 0 Then
                    MHOMCost_H2S(I) = SHOMCost_H2S(I, 1) + SHOMCost_H2S(I, 2) + SHOMCost_H2S(I, 3)
                End If
            ElseIf H2StoreMethod = 2 Then
                ' This branch takes the hydride heating and cooling costs, so it has two energy
                ' sub-heads instead of three.
                If OMECostVal_H2S = 1 Then
                    NSHOM_H2S(I) = 4
                ElseIf OMECostVal_H2S = 0 Then
                    NSHOM_H2S(I) = 3
                End If
                SHOMD_H2S(I, 1) = "Refurbishment"
                SHOMD_H2S(I, 2) = "Other O&M cost(Other than energy use)"
                If OMECostVal_H2S = 1 Then
                    SHOMD_H2S(I, 3) = "Hydride heating cost"
                    SHOMD_H2S(I, 4) = "Hydride cooling cost"
                ElseIf OMECostVal_H2S = 0 Then
                    SHOMD_H2S(I, 3) = "Energy consumption cost"
                End If
                SHOMCost_H2S(I, 1) = 0
                SHOMCost_H2S(I, 2) = System.Math.Round(SpOMCost * TotalCC_H2S, 2)
                If OMECostVal_H2S = 1 Then
                    SHOMCost_H2S(I, 3) = H2SHydHeatCost
                    SHOMCost_H2S(I, 4) = H2SHydCoolCost
                ElseIf OMECostVal_H2S = 0 Then
                    SHOMCost_H2S(I, 3) = OMECost
                End If

                For j = 1 To N_RefurYrs_H2S
                    If Y_OpStart_H2S + I - 1 = Y_RefurYrs_H2S(j) Then
                        SHOMCost_H2S(I, 1) = System.Math.Round(SpRfurCost * TotalCC_H2S, 2)
                    End If
                Next j

                If OMECostVal_H2S = 1 Then
                    MHOMCost_H2S(I) = SHOMCost_H2S(I, 1) + SHOMCost_H2S(I, 2) + SHOMCost_H2S(I, 3) + SHOMCost_H2S(I, 4)
                ElseIf OMECostVal_H2S = 0 Then
                    MHOMCost_H2S(I) = SHOMCost_H2S(I, 1) + SHOMCost_H2S(I, 2) + SHOMCost_H2S(I, 3)
                End If
            End If
        Next I
    End Sub

    ''' <summary>
    ''' Builds one row per operating year of transport. H2TTy 0 always has three sub-heads, and
    ''' H2TTy 1 has a fourth sub-head for driver wages when OMECostVal_H2T is 1.
    ''' </summary>
    Public Sub Calculate_OMCost_BlockEst_H2T(ByRef SpOMCost As Object, ByRef SpRfurCost As Object, ByRef OMECost As Object)
        ' To calc. yearly OM&R cost of hydrogen transportation for the block of years
        Dim I, j
        For I = 1 To Y_OpEnd_H2T - Y_OpStart_H2T + 1
            If H2TTy = 0 Then
                NSHOM_H2T(I) = 3
                SHOMD_H2T(I, 1) = "Refurbishment"
                SHOMD_H2T(I, 2) = "Other O&M cost (Other than energy use)"
                SHOMD_H2T(I, 3) = "Electricity charges"
                SHOMCost_H2T(I, 1) = 0
                SHOMCost_H2T(I, 2) = System.Math.Round(SpOMCost * TotalCC_H2T, 2)
                If OMECostVal_H2T = 1 Then
                    SHOMCost_H2T(I, 3) = H2TOMEleCost
                End If
                If OMECostVal_H2T = 0 Then
                    SHOMCost_H2T(I, 3) = OMECost
                End If

                For j = 1 To N_RefurYrs_H2T
                    If Y_OpStart_H2T + I - 1 = Y_RefurYrs_H2T(j) Then
                        SHOMCost_H2T(I, 1) = System.Math.Round(SpRfurCost * TotalCC_H2T, 2)
                    End If
                Next j

                MHOMCost_H2T(I) = SHOMCost_H2T(I, 1) + SHOMCost_H2T(I, 2) + SHOMCost_H2T(I, 3)
            ElseIf H2TTy = 1 Then
                If OMECostVal_H2T = 1 Then
                    NSHOM_H2T(I) = 4
                End If
                If OMECostVal_H2T = 0 Then
                    NSHOM_H2T(I) = 3
                End If
                SHOMD_H2T(I, 1) = "Refurbishment"
                SHOMD_H2T(I, 2) = "Other O&M cost (Other than fuel cost)"
                If OMECostVal_H2T = 1 Then
                    SHOMD_H2T(I, 3) = "Fuel cost"
                    SHOMD_H2T(I, 4) = "Driver's wages"
                ElseIf OMECostVal_H2T = 0 Then
                    SHOMD_H2T(I, 3) = "Fuel cost"
                End If
                SHOMCost_H2T(I, 1) = 0
                SHOMCost_H2T(I, 2) = System.Math.Round(SpOMCost * TotalCC_H2T, 2)
                If OMECostVal_H2T = 1 Then
                    SHOMCost_H2T(I, 3) = TransVehFuelCost
                    SHOMCost_H2T(I, 4) = TransVehDriverCost
                ElseIf OMECostVal_H2T = 0 Then
                    SHOMCost_H2T(I, 3) = OMECost
                End If

                For j = 1 To N_RefurYrs_H2T
                    If Y_OpStart_H2T + I - 1 = Y_RefurYrs_H2T(j) Then
                        SHOMCost_H2T(I, 1) = System.Math.Round(SpRfurCost * TotalCC_H2T, 2)
                    End If
                Next j

                If OMECostVal_H2T = 1 Then
                    MHOMCost_H2T(I) = SHOMCost_H2T(I, 1) + SHOMCost_H2T(I, 2) + SHOMCost_H2T(I, 3) + SHOMCost_H2T(I, 4)
                ElseIf OMECostVal_H2T = 0 Then
                    MHOMCost_H2T(I) = SHOMCost_H2T(I, 1) + SHOMCost_H2T(I, 2) + SHOMCost_H2T(I, 3)
                End If
            End If
        Next I
    End Sub

    ''' <summary>
    ''' Builds one row per NPP operating year for the NPP itself and for each other utility.
    ''' Sub-head 1 is refurbishment and sub-head 2 is routine O&amp;M. An inactive utility arrives
    ''' with zero fractions and so gets zero costs.
    ''' </summary>
    Public Sub Calculate_OMCost_BlockEst_NPP(ByRef SpOMCost As Object, ByRef SpRfurCost As Object, ByRef SpOMCost_Ele As Object, ByRef SpOMCost_Desal As Object, ByRef SpOMCost_DH As Object, ByRef SpOMCost_IH As Object, ByRef SpRfurCost_Ele As Object, ByRef SpRfurCost_Desal As Object, ByRef SpRfurCost_DH As Object, ByRef SpRfurCost_IH As Object)

        ' To calc. yearly OM&R cost for the block of years
        Dim I, j As Short
        For I = 1 To Y_OpEnd_NPP - Y_OpStart_NPP + 1
            NSHOM_NPP(I) = 2
            SHOMD_NPP(I, 1) = "Refurbishment"
            SHOMD_NPP(I, 2) = "Routine O&M"
            ' Refurbishment sub-heads are reset to zero for every year and are set only in the
            ' years listed in Y_RefurYrs_NPP.
            SHOMCost_NPP(I, 1) = 0
            SHOMCost_NPP_Ele(I, 1) = 0
            SHOMCost_NPP_Desal(I, 1) = 0
            SHOMCost_NPP_DH(I, 1) = 0
            SHOMCost_NPP_IH(I, 1) = 0
            ' Routine O&M is scaled by the NPP capacity and availability factors, and the same NPP
            ' factors are applied to every other utility. For 0.02 of 1.0E+09 with factors 0.9 and
            ' 0.95: 0.02 * 1.0E+09 * 0.855 = 1.71E+07. NPP values are not rounded here, unlike the
            ' hydrogen plants.
            SHOMCost_NPP(I, 2) = SpOMCost * TotalCC_NPP * CapFactor_NPP * AvailFactor_NPP
            SHOMCost_NPP_Ele(I, 2) = SpOMCost_Ele * TotalCC_Ele * CapFactor_NPP * AvailFactor_NPP
            SHOMCost_NPP_Desal(I, 2) = SpOMCost_Desal * TotalCC_Desal * CapFactor_NPP * AvailFactor_NPP
            SHOMCost_NPP_DH(I, 2) = SpOMCost_DH * TotalCC_DH * CapFactor_NPP * AvailFactor_NPP
            SHOMCost_NPP_IH(I, 2) = SpOMCost_IH * TotalCC_IH * CapFactor_NPP * AvailFactor_NPP

            For j = 1 To N_RefurYrs_NPP
                If Y_OpStart_NPP + I - 1 = Y_RefurYrs_NPP(j) Then
                    ' Refurbishment is a plain fraction of capital cost with no capacity or
                    ' availability scaling.
                    SHOMCost_NPP(I, 1) = SpRfurCost * TotalCC_NPP
                    SHOMCost_NPP_Ele(I, 1) = SpRfurCost_Ele * TotalCC_Ele
                    SHOMCost_NPP_Desal(I, 1) = SpRfurCost_Desal * TotalCC_Desal
                    SHOMCost_NPP_DH(I, 1) = SpRfurCost_DH * TotalCC_DH
                    SHOMCost_NPP_IH(I, 1) = SpRfurCost_IH * TotalCC_IH
                End If
            Next j

            MHOMCost_NPP(I) = SHOMCost_NPP(I, 1) + SHOMCost_NPP(I, 2)
            MHOMCost_NPP_Ele(I) = SHOMCost_NPP_Ele(I, 1) + SHOMCost_NPP_Ele(I, 2)
            MHOMCost_NPP_Desal(I) = SHOMCost_NPP_Desal(I, 1) + SHOMCost_NPP_Desal(I, 2)
            MHOMCost_NPP_DH(I) = SHOMCost_NPP_DH(I, 1) + SHOMCost_NPP_DH(I, 2)
            MHOMCost_NPP_IH(I) = SHOMCost_NPP_IH(I, 1) + SHOMCost_NPP_IH(I, 2)
        Next I

    End Sub

    ''' <summary>
    ''' Works out the yearly thermal and electricity cost of hydrogen generation and their sum
    ''' OMECost_H2GP, which feeds the block estimate.
    ''' </summary>
    Public Sub Calculate_OM_H2GCost()
        ' Only H2GPLoc values 0 and 1 are handled; any other value leaves the previous costs in
        ' place.
        If H2GPLoc = 0 Then
            H2GOMTheCost = 0
        End If
        If H2GPLoc = 1 Then
            ' The factor 1000 and the 8760 hours per year turn a continuous load into a yearly
            ' energy figure, priced with the per kWth-h rate shown on the form. For a load of 10,
            ' 2 units and a rate of 0.01: 10 * 2 * 1000 * 8760 * 0.01 = 1,752,000. The plant is
            ' assumed to run all 8760 hours with no capacity factor.
            H2GOMTheCost = H2GP_TotalEnergy_Th * NU_H2GP * 1000 * 8760 * H2GOMThER
        End If
        If H2GPLoc = 0 Then
            ' With H2GPLoc 0 the plant draws NPP electricity first, and only the part above NPP
            ' output Power_E * NU_NPP is billed. A need of 120 against an output of 100 bills 20.
            If H2GP_TotalEnergy_E * NU_H2GP > Power_E * NU_NPP Then
                H2GOMEleCost = (H2GP_TotalEnergy_E * NU_H2GP - Power_E * NU_NPP) * 1000 * 8760 * H2GOMEleR
            End If
            If H2GP_TotalEnergy_E * NU_H2GP <= Power_E * NU_NPP Then
                H2GOMEleCost = 0
            End If
        End If
        If H2GPLoc = 1 Then
            H2GOMEleCost = H2GP_TotalEnergy_E * NU_H2GP * 1000 * 8760 * H2GOMEleR
        End If
        ' This sum is the energy cost used as the single energy sub-head when OMECostVal_H2GP is
        ' 0.
        OMECost_H2GP = H2GOMTheCost + H2GOMEleCost
    End Sub
    ''' <summary>
    ''' Works out the yearly thermal, electricity and cooling-water cost of hydrogen storage for the
    ''' method in H2StoreMethod and sets OMECost_H2S.
    ''' </summary>
    Public Sub Calculate_OM_H2SCost()
        ' Storage methods 0 and 1 are costed the same way, while method 2 uses the hydride heating
        ' and cooling rates instead.
        If H2StoreMethod = 0 Then
            If H2SLoc = 0 Then
                H2SOMTheCost = 0
            End If
            If H2SLoc = 1 Then
                H2SOMTheCost = H2S_TotalEnergy_Th * 1000 * 8760 * H2SOMThER
            End If
            If H2SLoc = 0 Then
                ' NPP electricity goes to hydrogen generation first, and storage is billed only
                ' for what the remaining NPP output cannot cover. With NPP output 100, generation
                ' 90 and storage 20, storage pays for 10; if generation alone exceeds 100, storage
                ' pays for all 20.
                If H2GP_TotalEnergy_E * NU_H2GP + H2S_TotalEnergy_E > Power_E * NU_NPP Then
                    If H2GP_TotalEnergy_E * NU_H2GP > Power_E * NU_NPP Then
                        H2SOMEleCost = H2SOMEleR * H2S_TotalEnergy_E * 1000 * 8760
                    End If
                    If H2GP_TotalEnergy_E * NU_H2GP <= Power_E * NU_NPP Then
                        H2SOMEleCost = (H2GP_TotalEnergy_E * NU_H2GP + H2S_TotalEnergy_E - Power_E * NU_NPP) * 1000 * 8760 * H2SOMEleR
                    End If
                End If
                If H2GP_TotalEnergy_E * NU_H2GP + H2S_TotalEnergy_E <= Power_E * NU_NPP Then
                    H2SOMEleCost = 0
                End If
            End If
            If H2SLoc = 1 Then
                H2SOMEleCost = H2S_TotalEnergy_E * 1000 * 8760 * H2SOMEleR
            End If
            ' The cooling-water cost is kept as its own sub-head and is not part of OMECost_H2S.
            H2SOMCWCost = H2CoolWater * 8760 * H2SOMCWR / 100
            OMECost_H2S = H2SOMTheCost + H2SOMEleCost
        ElseIf H2StoreMethod = 1 Then
            If H2SLoc = 0 Then
                H2SOMTheCost = 0
            End If
            If H2SLoc = 1 Then
                H2SOMTheCost = H2S_TotalEnergy_Th * 1000 * 8760 * H2SOMThER
            End If
            If H2SLoc = 0 Then
                If H2GP_TotalEnergy_E * NU_H2GP + H2S_TotalEnergy_E > Power_E * NU_NPP Then
                    If H2GP_TotalEnergy_E * NU_H2GP > Power_E * NU_NPP Then
                        H2SOMEleCost = H2SOMEleR * H2S_TotalEnergy_E * 1000 * 8760
                    End If
                    If H2GP_TotalEnergy_E * NU_H2GP <= Power_E * NU_NPP Then
                        H2SOMEleCost = (H2GP_TotalEnergy_E * NU_H2GP + H2S_TotalEnergy_E - Power_E * NU_NPP) * 1000 * 8760 * H2SOMEleR
                    End If
                End If
                If H2GP_TotalEnergy_E * NU_H2GP + H2S_TotalEnergy_E <= Power_E * NU_NPP Then
                    H2SOMEleCost = 0
                End If
            End If
            If H2SLoc = 1 Then
                H2SOMEleCost = H2S_TotalEnergy_E * 1000 * 8760 * H2SOMEleR
            End If
            H2SOMCWCost = H2CoolWater * 8760 * H2SOMCWR / 100
            OMECost_H2S = H2SOMTheCost + H2SOMEleCost
        ElseIf H2StoreMethod = 2 Then
            If H2SLoc = 0 Then
                H2SHydHeatCost = 0
            End If
            If H2SLoc = 1 Then
                H2SHydHeatCost = H2S_TotalEnergy_Th * 1000 * 8760 * H2HydHeatR
            End If
            H2SHydCoolCost = H2CoolWater * 8760 * H2HydCoolR / 100
            ' For method 2 only the hydride heating cost counts towards OMECost_H2S; the cooling
            ' cost is shown separately.
            OMECost_H2S = H2SHydHeatCost
        End If
    End Sub

    ''' <summary>
    ''' Works out the yearly running cost of hydrogen transport and stores it in OMECost_H2T. For
    ''' H2TTy 0 this is pump electricity; for H2TTy 1 it is vehicle fuel plus driver wages.
    ''' </summary>
    Public Sub Calculate_OM_H2TCost()
        If H2TTy = 0 Then



            ' The pump electricity cost follows the generation plant location H2GPLoc; no separate
            ' transport location is used.
            If H2GPLoc = 0 Then
                ' Transport is third in line for NPP electricity, after generation and storage. It
                ' pays for its whole load once those two already exceed NPP output, for the
                ' shortfall if only all three together exceed it, and nothing otherwise.
                If H2GP_TotalEnergy_E * NU_H2GP + H2S_TotalEnergy_E + H2T_TotalEnergy_E > Power_E * NU_NPP Then
                    If H2GP_TotalEnergy_E * NU_H2GP + H2S_TotalEnergy_E > Power_E * NU_NPP Then
                        H2TOMEleCost = H2TOMEleR * H2T_TotalEnergy_E * 1000 * 8760
                    End If
                    If H2GP_TotalEnergy_E * NU_H2GP + H2S_TotalEnergy_E <= Power_E * NU_NPP Then
                        H2TOMEleCost = (H2GP_TotalEnergy_E * NU_H2GP + H2S_TotalEnergy_E + H2T_TotalEnergy_E - Power_E * NU_NPP) * 1000 * 8760 * H2TOMEleR
                    End If
                End If
                If H2GP_TotalEnergy_E * NU_H2GP + H2S_TotalEnergy_E + H2T_TotalEnergy_E <= Power_E * NU_NPP Then
                    H2TOMEleCost = 0
                End If
            End If
            If H2GPLoc = 1 Then
                ' This term has no factor of 1000, unlike the other energy costs in this module.
                H2TOMEleCost = H2TOMEleR * H2TranPower * 8760
            End If
            OMECost_H2T = H2TOMEleCost
        ElseIf H2TTy = 1 Then

            Dim NH2TransVehTotal As Single
            Dim NH2TransVehCap As Short
            Dim AnnTranDist As Single
            Dim AnnSpeed As Single
            Dim AnnLoadTime As Single
            Dim AnnTotTime As Single
            Dim AnnFueCon As Single
            Dim DrvNos As Short

            ' The flag is cleared before validation. After the message box and early exit it stays
            ' False, and the fuel and driver costs keep their earlier values.
            OMC_H2TVeh_Cal = False
            ' A zero capacity, speed or mileage would divide by zero in the steps below, so the
            ' calculation stops here with a message.
            If TransVehCap = 0 Or IsNothing(TransVehCap) Or IsDBNull(TransVehCap) Or TransVehSpeed = 0 Or IsNothing(TransVehSpeed) Or IsDBNull(TransVehSpeed) Or TransVehMilage = 0 Or IsNothing(TransVehMilage) Or IsDBNull(TransVehMilage) Then
                Reply = MsgBox("You have either not entered vehicle capacity and/or" & Chr(13) & "vehicle speed and/or vehicle mileage" & Chr(13) & "or entered zero values" & Chr(13) & "Capacity, speed and mileage of" & Chr(13) & "transport vehicle should be non-zero!", MsgBoxStyle.Information, "Invalid parameters entered")
                Exit Sub
            End If

            ' Adding 0.5 before CInt pushes most fractional trip counts up to the next whole
            ' number. For example, a rated capacity of 1000 and a vehicle capacity of 120 give
            ' 8.33 + 0.5 = 8.83, which is stored as 9 trips.
            NH2TransVehTotal = CInt(H2GenCap_Rated / TransVehCap + 0.5)
            ' Each trip is a round journey, hence the factor 2, and the distance is also scaled by
            ' 0.001. With 10 trips and H2TransDist of 50000 this gives 10 * 2 * 50 = 1000.
            AnnTranDist = NH2TransVehTotal * 2 * H2TransDist * 0.001
            ' Despite its name, this holds the hours for one round trip: the round-trip distance
            ' divided by the speed. With the figures above and a speed of 50, 100 / 50 gives 2
            ' hours.
            AnnSpeed = 2 * H2TransDist * 0.001 / TransVehSpeed
            ' This is the travel hours for all trips, and loading hours are added two lines below.
            ' With 10 trips of 2 hours and a loading time of 1, the total is 20 + 10 = 30 hours.
            AnnTotTime = NH2TransVehTotal * AnnSpeed
            AnnLoadTime = NH2TransVehTotal * TransVehLoadTime
            AnnTotTime = AnnTotTime + AnnLoadTime
            ' Total hours divided by the 8760 hours in a year gives the vehicle count. Assigning
            ' to a Short rounds the result, so 30 / 8760 + 0.5 = 0.503 becomes 1 vehicle.
            NH2TransVehCap = AnnTotTime / 8760 + 0.5
            ' Fuel used is the yearly distance divided by vehicle mileage, so 1000 / 5 gives 200
            ' units of fuel.
            AnnFueCon = AnnTranDist / TransVehMilage
            ' Three drivers are costed for every vehicle.
            DrvNos = NH2TransVehCap * 3
            ' Fuel and driver costs are rounded to whole currency units, while the sub-head costs
            ' elsewhere keep two decimals.
            TransVehFuelCost = System.Math.Round((AnnFueCon * TransVehFuelR), 0)
            TransVehDriverCost = System.Math.Round((DrvNos * TransVehDriverR), 0)
            OMC_H2TVeh_Cal = True
            OMECost_H2T = TransVehFuelCost + TransVehDriverCost
        End If
    End Sub
    '*************************
    ' Display Routines which simply fill the value of parameters entered
    ' Or, calculated into the form. They do not input any values
    '**************************
    Public Sub Fill_FGOMH2GC()
        ' Procedure to Fill the FGridOMH2GC grid with the Cost of Hydrogen Generation

        Dim frmObj As frmOMCost = frmOMCost
        ' Fill in the thermal energy cost of hydrogen generation
        If (frmObj.FGOMH2C.Rows(0).Visible = False) Then
            ' Fill 0 in the appropriate cell
            frmObj.FGOMH2C.Item(1, 0).Value = 0
            ' A hidden row gets 0 instead of the cost. Visible rows get the cost as text in the
            ' form 0.00E+00, so 1752000 becomes 1.75E+06.
            GoTo done
        End If
        ' Fill the Cost of hydrogen genertn cost in the appropriate cell 
        frmObj.FGOMH2C.Item(1, 0).Value = Format(H2GOMTheCost, "0.00E+00")
done:

        ' Fill in the electricity cost of hydrogen generation
        If (frmObj.FGOMH2C.Rows(1).Visible = False) Then
            ' Fill 0 in the appropriate cell
            frmObj.FGOMH2C.Item(1, 1).Value = 0
            GoTo done2
        End If
        ' Fill the electricity cost in the appropriate cell
        frmObj.FGOMH2C.Item(1, 1).Value = Format(H2GOMEleCost, "0.00E+00")
done2:
        frmObj = Nothing
    End Sub
    Public Sub Fill_FGOMH2GParam()
        ' Procedure to Fill the Grid 'FGOMH2Param' with the 
        ' Unit cost of thermal energy and electricity
        ' For Hydrogen Generation
        Dim frmObj As frmOMCost = frmOMCost
        ' Fill in the Unit cost of thermal energy for hydrogen generation
        If (frmObj.FGOMH2Param.Rows(0).Visible = False) Then
            ' Fill 0 in the appropriate cell
            frmObj.FGOMH2Param.Item(1, 0).Value = 0
            GoTo done
        End If
        ' Fill the Unit cost of thermal energy for H2 Genertn in the approp. cell  
        frmObj.FGOMH2Param.Item(1, 0).Value = H2GOMThER
done:
        ' Fill the Unit cost of electricity for hydrogen generation
        If (frmObj.FGOMH2Param.Rows(1).Visible = False) Then
            ' Fill 0 in the appropriate cell
            frmObj.FGOMH2Param.Item(1, 1).Value = 0
            GoTo done2
        End If
        ' Fill the Unit cost of electricity for H2 Genertn in the approp. cell 
        frmObj.FGOMH2Param.Item(1, 1).Value = H2GOMEleR
done2:
        frmObj = Nothing
    End Sub

    Public Sub Fill_FGOMH2SC()
        ' Procedure to Fill the Grid 'FGOMH2C' with the Cost of Hydrogen Storage
        Dim frmObj As frmOMCost = frmOMCost
        ' Methods 0 and 1 fill three rows, with the cooling-water cost in row 2. Method 2 fills
        ' the heating and cooling rows without a visibility check.
        If (H2StoreMethod = 0) Then
            ' Fill in the Total cost of hydrogen storage
            If (frmObj.FGOMH2C.Rows(0).Visible = False) Then
                ' Fill the cost in the appropriate cell for thermal energy cost
                frmObj.FGOMH2C.Item(1, 0).Value = 0
                GoTo done
            End If
            ' Fill the cost in the appropriate cell for cost for thermal energy
            frmObj.FGOMH2C.Item(1, 0).Value = Format(H2SOMTheCost, "0.00E+00")
done:
            ' Fill in the Total cost of hydrogen storage
            If (frmObj.FGOMH2C.Rows(1).Visible = False) Then
                ' Fill the cost in the appropriate cell for electricity cost
                frmObj.FGOMH2C.Item(1, 1).Value = 0
                GoTo done2
            End If
            ' Fill the cost in the appropriate cell for Electricity cost
            frmObj.FGOMH2C.Item(1, 1).Value = Format(H2SOMEleCost, "0.00E+00")
done2:
            ' Row 2 is written without a visibility check, as Format_FGOMH2SC never hides it.
            frmObj.FGOMH2C.Item(1, 2).Value = Format(H2SOMCWCost, "0.00E+00")
        ElseIf (H2StoreMethod = 1) Then
            ' Fill in the Total cost of hydrogen storage
            If (frmObj.FGOMH2C.Rows(0).Visible = False) Then
                ' Fill the cost in the appropriate cell for thermal energy cost
                frmObj.FGOMH2C.Item(1, 0).Value = 0
                GoTo done_3
            End If
            ' Fill the cost in the appropriate cell for cost for thermal energy
            frmObj.FGOMH2C.Item(1, 0).Value = Format(H2SOMTheCost, "0.00E+00")
done_3:
            ' Fill in the Total cost of hydrogen storage
            If (frmObj.FGOMH2C.Rows(1).Visible = False) Then
                ' Fill the cost in the appropriate cell for electricity cost
                frmObj.FGOMH2C.Item(1, 1).Value = 0
                GoTo done2_3
            End If
            ' Fill the cost in the appropriate cell for Electricity cost
            frmObj.FGOMH2C.Item(1, 1).Value = Format(H2SOMEleCost, "0.00E+00")
done2_3:
            frmObj.FGOMH2C.Item(1, 2).Value = Format(H2SOMCWCost, "0.00E+00")
        ElseIf (H2StoreMethod = 2) Then
            'heating cost
            frmObj.FGOMH2C.Item(1, 0).Value = Format(H2SHydHeatCost, "0.00E+00")
            'cooling costs
            frmObj.FGOMH2C.Item(1, 1).Value = Format(H2SHydCoolCost, "0.00E+00")
        End If
        frmObj = Nothing
    End Sub

    Public Sub Fill_FGOMH2SParam()

        ' Procedure to Fill the Grid ''FGOMH2Param'' with the 
        ' Unit cost of thermal energy and electricity
        ' For Hydrogen Storage
        Dim frmObj As frmOMCost = frmOMCost
        If (H2StoreMethod = 0) Then
            ' Fill in the Unit cost of thermal energy for hydrogen storage
            If (frmObj.FGOMH2Param.Rows(0).Visible = False) Then
                ' Fill 0 in the appropriate cell
                frmObj.FGOMH2Param.Item(1, 0).Value = 0
                GoTo done
            End If
            ' Fill the Unit cost of thermal energy for H2 storage in the approp. cell  
            frmObj.FGOMH2Param.Item(1, 0).Value = H2SOMThER
done:
            ' Fill the Unit cost of electricity for hydrogen storage
            If (frmObj.FGOMH2Param.Rows(1).Visible = False) Then
                ' Fill 0 in the appropriate cell
                frmObj.FGOMH2Param.Item(1, 1).Value = 0
                GoTo done2
            End If
            ' Fill the Unit cost of electricity for H2 storage in the approp. cell  
            frmObj.FGOMH2Param.Item(1, 1).Value = H2SOMEleR
done2:
            frmObj.FGOMH2Param.Item(1, 2).Value = H2SOMCWR
        ElseIf (H2StoreMethod = 1) Then
            ' Fill in the Unit cost of thermal energy for hydrogen storage
            If (frmObj.FGOMH2Param.Rows(0).Visible = False) Then
                ' Fill 0 in the appropriate cell
                frmObj.FGOMH2Param.Item(1, 0).Value = 0
                GoTo done_3
            End If
            ' Fill the Unit cost of thermal energy for H2 storage in the approp. cell  
            frmObj.FGOMH2Param.Item(1, 0).Value = H2SOMThER
done_3:
            ' Fill the Unit cost of electricity for hydrogen storage
            If (frmObj.FGOMH2Param.Rows(1).Visible = False) Then
                ' Fill 0 in the appropriate cell
                frmObj.FGOMH2Param.Item(1, 1).Value = 0
                GoTo done2_3
            End If
            ' Fill the Unit cost of electricity for H2 storage in the approp. cell  
            frmObj.FGOMH2Param.Item(1, 1).Value = H2SOMEleR
done2_3:
            frmObj.FGOMH2Param.Item(1, 2).Value = H2SOMCWR
        ElseIf (H2StoreMethod = 2) Then
            'unit cost of hydride heating
            frmObj.FGOMH2Param.Item(1, 0).Value = H2HydHeatR
            'unit cost of hydride cooling
            frmObj.FGOMH2Param.Item(1, 1).Value = H2HydCoolR
        End If
        frmObj = Nothing
    End Sub
    Public Sub Fill_FGOMH2TC()
        ' Procedure to Fill the Grid 'FGOMH2C' with the Cost of Hydrogen Transportation
        Dim frmObj As frmOMCost = frmOMCost
        If (H2TTy = 0) Then
            frmObj.FGOMH2C.Item(1, 0).Value = Format(H2TOMEleCost, "0.00E+00")
        ElseIf (H2TTy = 1) Then
            ' Row 0 is driver wages and row 1 is fuel, matching the labels in Format_FGOMH2TC,
            ' while the sub-head arrays list fuel before wages.
            frmObj.FGOMH2C.Item(1, 0).Value = Format(TransVehDriverCost, "0.00E+00")
            frmObj.FGOMH2C.Item(1, 1).Value = Format(TransVehFuelCost, "0.00E+00")
        End If
        frmObj = Nothing
    End Sub
    Public Sub Fill_FGOMH2TParam()

        ' Procedure to Fill the Grid ''FGOMH2Param'' with the 
        ' Unit cost of electricity OR Annual wages per driver 
        ' and cost of fuel per litre for H2 Transport
        Dim frmObj As frmOMCost = frmOMCost
        If (H2TTy = 0) Then
            frmObj.FGOMH2Param.Item(1, 0).Value = H2TOMEleR
        ElseIf (H2TTy = 1) Then
            frmObj.FGOMH2Param.Item(1, 0).Value = TransVehDriverR
            frmObj.FGOMH2Param.Item(1, 1).Value = TransVehFuelR
        End If
        frmObj = Nothing
    End Sub

    Public Sub Fill_FGOMOU()
        ' Procedure to write the default parameters in the 
        ' Block cost estimation procedure to the Grid FGOMOU
        Dim FrmObj As frmOMCost = frmOMCost

        ' Write the Default value into the FGOMOU grid cell
        ' Multipled by 100 since the data in tetm of fractions
        ' and display is in terms of percentages

        FrmObj.FGOMOU.Item(1, 0).Value = System.Math.Round(SpOMCost_NPP_Ele * 100, 2)
        FrmObj.FGOMOU.Item(1, 1).Value = System.Math.Round(SpOMCost_NPP_Desal * 100, 2)
        FrmObj.FGOMOU.Item(1, 2).Value = System.Math.Round(SpOMCost_NPP_DH * 100, 2)
        FrmObj.FGOMOU.Item(1, 3).Value = System.Math.Round(SpOMCost_NPP_IH * 100, 2)



        FrmObj.FGOMOU.Item(2, 0).Value = System.Math.Round(SpRfurCost_NPP_Ele * 100, 2)
        FrmObj.FGOMOU.Item(2, 1).Value = System.Math.Round(SpRfurCost_NPP_Desal * 100, 2)
        FrmObj.FGOMOU.Item(2, 2).Value = System.Math.Round(SpRfurCost_NPP_DH * 100, 2)
        FrmObj.FGOMOU.Item(2, 3).Value = System.Math.Round(SpRfurCost_NPP_IH * 100, 2)

        FrmObj = Nothing
    End Sub

    Public Sub Fill_OMCostDet()
        ' Routine to fill the FGOMYW grid with Total cost information

        Dim I As Short
        Dim FrmOMCostTmp As frmOMCost = frmOMCost

        If Iplant = 1 Then
            For I = 0 To FrmOMCostTmp.FGOMYW.RowCount - 1
                FrmOMCostTmp.FGOMYW.Item(0, I).Value = Y_OpStart_NPP + I
                ' Values are rounded to 2 places before the 0.00E+00 column format is applied.
                FrmOMCostTmp.FGOMYW.Item(1, I).Value = System.Math.Round(MHOMCost_NPP(I + 1), 2)
                FrmOMCostTmp.FGOMYW.Item(2, I).Value = System.Math.Round(MHOMCost_NPP_Ele(I + 1), 2)
                FrmOMCostTmp.FGOMYW.Item(3, I).Value = System.Math.Round(MHOMCost_NPP_Desal(I + 1), 2)
                FrmOMCostTmp.FGOMYW.Item(4, I).Value = System.Math.Round(MHOMCost_NPP_DH(I + 1), 2)
                FrmOMCostTmp.FGOMYW.Item(5, I).Value = System.Math.Round(MHOMCost_NPP_IH(I + 1), 2)
            Next I
        End If
        If Iplant = 2 Then
            For I = 0 To FrmOMCostTmp.FGOMYW.RowCount - 1
                FrmOMCostTmp.FGOMYW.Item(0, I).Value = Y_OpStart_H2GP + I
                FrmOMCostTmp.FGOMYW.Item(1, I).Value = System.Math.Round(MHOMCost_H2GP(I + 1), 2)
            Next I
        End If

        ' Fill the Hydrogen Transportation Data of Table 
        If Iplant = 3 Then
            For I = 0 To FrmOMCostTmp.FGOMYW.RowCount - 1
                FrmOMCostTmp.FGOMYW.Item(0, I).Value = Y_OpStart_H2T + I
                FrmOMCostTmp.FGOMYW.Item(1, I).Value = System.Math.Round(MHOMCost_H2T(I + 1), 2)
            Next I
        End If

        ' Fill the Hydrogen Storage Data of Table 
        If Iplant = 4 Then
            For I = 0 To FrmOMCostTmp.FGOMYW.RowCount - 1
                FrmOMCostTmp.FGOMYW.Item(0, I).Value = Y_OpStart_H2S + I
                FrmOMCostTmp.FGOMYW.Item(1, I).Value = System.Math.Round(MHOMCost_H2S(I + 1), 2)
            Next I
        End If



        FrmOMCostTmp = Nothing
    End Sub
    ''' <summary>
    ''' Copies the sub-head texts and costs for year row rowind from the plant's 1-based arrays into
    ''' the 0-based shomd and shomcost rows, then shows them in FGOMSH. The number copied is
    ''' FGOMSH.RowCount, so Format_OMCostDet_Sub must size the grid first.
    ''' </summary>
    Public Sub Fill_OMCostDet_Sub(ByRef rowind As Short)
        Dim I, J As Short
        Dim FrmOMCostTmp As frmOMCost = frmOMCost

        If Iplant = 1 Then
            ' Copy to the 2-D subhead description and subhead cost array
            For I = 0 To FrmOMCostTmp.FGOMSH.RowCount - 1
                ' Indices rowind + 1 and I + 1 are used because the plant arrays start at 1 for
                ' both year and sub-head, while shomd and shomcost start at 0.
                shomd(rowind, I) = SHOMD_NPP(rowind + 1, I + 1)
                shomcost(rowind, I) = SHOMCost_NPP(rowind + 1, I + 1)
                ' Utility costs are copied only for active utilities. Columns of inactive ones
                ' keep their earlier content and are hidden by Format_OMCostDet_Sub.
                If NPPOthUtil(1) = 1 Then
                    shomcost_ele(rowind, I) = SHOMCost_NPP_Ele(rowind + 1, I + 1)
                End If
                If NPPOthUtil(2) = 1 Then
                    shomcost_desal(rowind, I) = SHOMCost_NPP_Desal(rowind + 1, I + 1)
                End If
                If NPPOthUtil(3) = 1 Then
                    shomcost_dh(rowind, I) = SHOMCost_NPP_DH(rowind + 1, I + 1)
                End If
                If NPPOthUtil(4) = 1 Then
                    shomcost_ih(rowind, I) = SHOMCost_NPP_IH(rowind + 1, I + 1)
                End If
            Next I
        End If

        ' Copy to the 2-D subhead description and subhead cost array
        If Iplant = 2 Then
            For I = 0 To FrmOMCostTmp.FGOMSH.RowCount - 1
                shomd(rowind, I) = SHOMD_H2GP(rowind + 1, I + 1)
                shomcost(rowind, I) = SHOMCost_H2GP(rowind + 1, I + 1)
            Next I
        End If

        ' Copy to the 2-D subhead description and subhead cost array
        If Iplant = 3 Then
            For I = 0 To FrmOMCostTmp.FGOMSH.RowCount - 1
                shomd(rowind, I) = SHOMD_H2T(rowind + 1, I + 1)
                shomcost(rowind, I) = SHOMCost_H2T(rowind + 1, I + 1)
            Next I
        End If


        ' Copy to the 2-D subhead description and subhead cost array
        If Iplant = 4 Then
            For I = 0 To FrmOMCostTmp.FGOMSH.RowCount - 1
                shomd(rowind, I) = SHOMD_H2S(rowind + 1, I + 1)
                shomcost(rowind, I) = SHOMCost_H2S(rowind + 1, I + 1)
            Next I
        End If

        For I = 0 To FrmOMCostTmp.FGOMSH.RowCount - 1
            ' Row 0 is always labelled Refurbishment, matching sub-head 1 in the calculation
            ' routines.
            If I = 0 Then FrmOMCostTmp.FGOMSH.Item(0, I).Value = "Refurbishment"
            If I > 0 Then FrmOMCostTmp.FGOMSH.Item(0, I).Value = shomd(rowind, I)
            FrmOMCostTmp.FGOMSH.Item(1, I).Value = System.Math.Round(shomcost(rowind, I), 2)

            If Iplant = 1 Then
                If NPPOthUtil(1) = 1 Then
                    FrmOMCostTmp.FGOMSH.Item(2, I).Value = System.Math.Round(shomcost_ele(rowind, I), 2)
                End If
                If NPPOthUtil(2) = 1 Then
                    FrmOMCostTmp.FGOMSH.Item(3, I).Value = System.Math.Round(shomcost_desal(rowind, I), 2)
                End If
                If NPPOthUtil(3) = 1 Then
                    FrmOMCostTmp.FGOMSH.Item(4, I).Value = System.Math.Round(shomcost_dh(rowind, I), 2)
                End If
                If NPPOthUtil(4) = 1 Then
                    FrmOMCostTmp.FGOMSH.Item(5, I).Value = System.Math.Round(shomcost_ih(rowind, I), 2)
                End If
            End If

        Next I
        FrmOMCostTmp = Nothing
    End Sub
    '**********************
    ' Formatting routines which only format the various grids used for estimating the 
    ' Operating and maintenance cost
    '************************
    Public Sub Format_FGOMH2GC()
        ' Procedure to Format the Grid Variable 'FGOMH2C' for entering the data 
        ' US in estimation of cost of Hydrogen Generation
        Dim frmObj As frmOMCost = frmOMCost, I As Short

        Dim TempGrdVar As DataGridView
        TempGrdVar = frmObj.FGOMH2C

        ' Display the Format of the grid variable
        With TempGrdVar
            .ColumnCount = 2
            .Columns.Item(0).Name = "Parameter Description"
            .Columns.Item(1).Name = "Cost"


            .Columns(0).Width = 330 * SFH
            .Columns(1).Width = 130 * SFH

            'Column 0 of FGOMH2C is 'Parameter Description' 
            ' and it is Read only
            .Columns(0).ReadOnly = True
            ' Display the width of the grid
            .Width = 3 * SFH
            For I = 0 To .ColumnCount - 1
                .Width = .Width + .Columns(I).Width
            Next I

            .RowCount = 2
            ' Set the format of the Grid so that only Cost column is editable
            With .Columns(0)
                .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                .DefaultCellStyle.BackColor = SystemColors.ButtonFace
                .ReadOnly = True
            End With


            ' Display the height of the grid
            .Height = .ColumnHeadersHeight + 3 * SFV
            For I = 0 To .RowCount - 1

                .Rows(I).Height = 24 * SFV
                .Height = .Height + .Rows(I).Height
            Next I

            ' Row 0 is hidden when H2GPLoc is 0, the case where Calculate_OM_H2GCost sets the
            ' thermal cost to zero. Row 1 is hidden under the same test that gives a zero
            ' electricity cost. Fill_FGOMH2GC writes 0 into hidden rows.
            If (H2GPLoc = 0) Then
                ' Do not Display Row 0 of grid variable
                .Rows(0).Visible = False
                ' Hidden rows are taken back out of the height summed above.
                .Height = .Height - .Rows(0).Height
                ' Also if electricity charges are Zero, then do not Display the second row
                If H2GP_TotalEnergy_E * NU_H2GP <= Power_E * NU_NPP Then
                    .Rows(1).Visible = False
                    .Height = .Height - .Rows(1).Height
                End If
            End If

            ' If option exists to calculate OMC within NPGASpC Software Set appr. Display
            If OptECostCal_H2GP = 0 Then
                .Columns(1).ReadOnly = True
                .Columns(1).DefaultCellStyle.BackColor = SystemColors.Control
            ElseIf OptECostCal_H2GP = 1 Then
                .Columns(1).ReadOnly = False
                .Columns(1).DefaultCellStyle.BackColor = SystemColors.Window
            End If

            ' Disable sorting for all columns
            For I = 0 To .ColumnCount - 1
                .Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
            Next I

        End With
        TempGrdVar = Nothing

        ' Since it is constant, write the row & column heading
        With frmObj
            .FGOMH2C.Item(0, 0).Value = "Th. energy charges for H2 generation (" & Cur & ")"

            .FGOMH2C.Item(0, 1).Value = "Electricity charges for H2 generation (" & Cur & ")"


            ' Display the Frame Heading
            .FrameOMH2C.Text = "Operating cost of hydrogen generation"
            ' Display the Frame Left
            .FrameOMH2C.Left = 4 * SFH
            ' Right Need to set the width of the Frame along with FGOMH2C
            .FrameOMH2C.Width = .FGOMH2C.Width + 2 * .FGOMH2C.Left
            ' Make sure Frame Top is After Capital cost frame
            If .FrameOMH2C.Top < (.FrameOMH2Param.Top + .FrameOMH2Param.Height + 6 * SFV) Then
                .FrameOMH2C.Top = .FrameOMH2Param.Top + .FrameOMH2Param.Height + 6 * SFV
            End If

            ' Display the Frame Width
            If .FrameOMH2.Width < .FrameOMH2C.Width + (2 * .FrameOMH2C.Left) Then
                .FrameOMH2.Width = .FrameOMH2C.Width + (2 * .FrameOMH2C.Left)
            End If
            ' Make sure height is enough wrt to its contents
            If .FrameOMH2.Height < (.FrameOMH2C.Top + .FrameOMH2C.Height + 8 * SFV) Then
                .FrameOMH2.Height = .FrameOMH2C.Top + .FrameOMH2C.Height + 8 * SFV
            End If

            ' This uses FrameOptECost.Left before the next line moves it, so the two lines must
            ' stay in this order.
            .FrameOMH2.Left = .FrameOptECost.Left + .cmdOMH2Param.Left + 0.5 * .cmdOMH2Param.Width - 0.5 * .FrameOMH2.Width
            .FrameOMH2.Top = .FrameOMH2C.Top + .FrameOMH2C.Height + 6 * SFV
            .FrameOptECost.Left = 0.5 * (.FrameOMH2.Width - .FrameOptECost.Width)

        End With ' For frmObj
        frmObj = Nothing
    End Sub
    Public Sub Format_FGOMH2GParam()
        ' Procedure to Format the Grid Variable 'FGOMH2Param' for entering the data 
        ' on parameters for calculation of H2 Generation cost OM cost

        Dim frmObj As frmOMCost = frmOMCost, I As Short

        Dim TempGrdVar As DataGridView

        TempGrdVar = frmObj.FGOMH2Param

        ' Display the Format of the grid variable
        With TempGrdVar
            .ColumnCount = 2
            .Columns.Item(0).Name = "Parameter Description"
            .Columns.Item(1).Name = "Value"


            .Columns(0).Width = 360 * SFH
            .Columns(1).Width = 96 * SFH

            'Column 0 of FGOMH2Param is 'Parameter Description' 
            ' and it is Read only
            .Columns(0).ReadOnly = True
            ' Display the width of the grid
            .Width = 3 * SFH
            For I = 0 To .ColumnCount - 1
                .Width = .Width + .Columns(I).Width
            Next I

            .RowCount = 2
            ' Set the format of the Grid so that only Cost column is editable
            With .Columns(0)
                .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                .DefaultCellStyle.BackColor = SystemColors.ButtonFace
                .ReadOnly = True
            End With


            ' Display the height of the grid
            .Height = .ColumnHeadersHeight + 3 * SFV
            For I = 0 To .RowCount - 1

                .Rows(I).Height = 24 * SFV
                .Height = .Height + .Rows(I).Height
            Next I

            ' Rows are hidden under the same tests as in FGOMH2C, so parameter rows line up with
            ' the cost rows. Fill_FGOMH2GParam writes 0 into hidden rows.
            If (H2GPLoc = 0) Then
                ' Do not Display Row 0 of grid variable
                .Rows(0).Visible = False
                .Height = .Height - .Rows(0).Height
                ' Also if electricity charges are Zero, then do not Display the second row
                If H2GP_TotalEnergy_E * NU_H2GP <= Power_E * NU_NPP Then
                    .Rows(1).Visible = False
                    .Height = .Height - .Rows(1).Height
                End If
            End If

            ' Disable sorting for all columns
            For I = 0 To .ColumnCount - 1
                .Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
            Next I

        End With
        TempGrdVar = Nothing

        ' Since it is constant, write the row & column heading
        With frmObj
            .FGOMH2Param.Item(0, 0).Value = "Unit cost of thermal energy for H2 generation (" & Cur & "/kWth-h)"
            .FGOMH2Param.Item(0, 1).Value = "Unit cost of electricity for H2 generation (" & Cur & "/kWe-h)"

            ' Display the Frame Height
            .FrameOMH2Param.Height = 2 * .FGOMH2Param.Top + .FGOMH2Param.Height
            .FrameOMH2Param.Text = "Parameters for calculation of generation cost"
            .FrameOMH2Param.Left = 4 * SFH
            ' Since 'FGOMH2Param' does not start from (0,0), expand the width of Frame 
            .FrameOMH2Param.Width = .FGOMH2Param.Width + 2 * .FGOMH2Param.Left
            ' Correct the Height of the frame so that it contains the cmd Button
            .FrameOMH2Param.Height = .FGOMH2Param.Height + 1.5 * .FGOMH2Param.Top
            ' Make sure Frame Top is After Capital cost frame
            If .FrameOMH2C.Top < (.FrameOMH2Param.Top + .FrameOMH2Param.Height + 6 * SFV) Then
                .FrameOMH2C.Top = .FrameOMH2Param.Top + .FrameOMH2Param.Height + 6 * SFV
            End If

            ' Make sure width is enough wrt to its contents
            If .FrameOMH2.Width < (.FrameOMH2Param.Width + 2 * .FrameOMH2Param.Left) Then
                .FrameOMH2.Width = .FrameOMH2Param.Width + 2 * .FrameOMH2Param.Left
            End If
            ' Make sure height is enough wrt to its contents
            If .FrameOMH2.Height < (.FrameOMH2C.Top + .FrameOMH2C.Height + 8 * SFV) Then
                .FrameOMH2.Height = .FrameOMH2C.Top + .FrameOMH2C.Height + 8 * SFV
            End If

            .FrameOMH2.Left = .FrameOptECost.Left + .cmdOMH2Param.Left + 0.5 * .cmdOMH2Param.Width - 0.5 * .FrameOMH2.Width
            .FrameOMH2.Top = .FrameOMH2C.Top + .FrameOMH2C.Height + 6 * SFV
            .FrameOptECost.Left = 0.5 * (.FrameOMH2.Width - .FrameOptECost.Width)

        End With ' For frmObj
        frmObj = Nothing
    End Sub
    Public Sub Format_FGOMH2SC()
        ' Procedure to Format the Grid Variable 'FGOMH2C' for entering the data 
        ' US in estimation of Cost of Hydrogen Storage

        Dim frmObj As frmOMCost = frmOMCost, I As Short

        Dim TempGrdVar As DataGridView

        With frmObj

            ' This title is replaced further down by the operating-cost title.
            .FrameOMH2C.Text = "Parameters for calculation of storage cost"


            TempGrdVar = .FGOMH2C

            ' Display the Format of the grid variable
            With TempGrdVar
                .ColumnCount = 2
                .Columns.Item(0).Name = "Parameter Description"
                .Columns.Item(1).Name = "Cost"


                .Columns(0).Width = 330 * SFH
                .Columns(1).Width = 130 * SFH

                'Column 0 of FGOMH2C is 'Parameter Description' 
                ' and it is Read only
                .Columns(0).ReadOnly = True
                ' Display the width of the grid
                .Width = 3 * SFH
                For I = 0 To .ColumnCount - 1
                    .Width = .Width + .Columns(I).Width
                Next I

                ' Methods 0 and 1 have thermal, electricity and cooling-water rows, while method 2
                ' has heating and cooling rows.
                If H2StoreMethod = 0 Then
                    .RowCount = 3
                End If
                If H2StoreMethod = 1 Then
                    .RowCount = 3
                End If
                If H2StoreMethod = 2 Then
                    .RowCount = 2
                End If
                ' Set the format of the Grid so that only Cost column is editable
                With .Columns(0)
                    .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                    .DefaultCellStyle.BackColor = SystemColors.ButtonFace
                    .ReadOnly = True
                End With


                ' Display the height of the grid
                .Height = .ColumnHeadersHeight + 3 * SFV
                For I = 0 To .RowCount - 1

                    .Rows(I).Height = 24 * SFV
                    .Height = .Height + .Rows(I).Height
                Next I
                If H2SLoc = 0 Then
                    ' Do not Display Row 0 of grid variable
                    .Rows(0).Visible = False
                    .Height = .Height - .Rows(0).Height
                    ' Also if electricity charges are Zero, then do not Display the second row
                    If H2GP_TotalEnergy_E * NU_H2GP + H2S_TotalEnergy_E <= Power_E * NU_NPP And H2StoreMethod <> 2 Then
                        .Rows(1).Visible = False
                        .Height = .Height - .Rows(1).Height
                    End If
                End If

                ' If option exists to calculate OMC within NPGASpC Software Set appr. Display
                If OptECostCal_H2S = 0 Then
                    .Columns(1).ReadOnly = True
                    .Columns(1).DefaultCellStyle.BackColor = SystemColors.Control
                ElseIf OptECostCal_H2S = 1 Then
                    .Columns(1).ReadOnly = False
                    .Columns(1).DefaultCellStyle.BackColor = SystemColors.Window
                End If

                ' Disable sorting for all columns
                For I = 0 To .ColumnCount - 1
                    .Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
                Next I

            End With
            TempGrdVar = Nothing

            ' Since it is constant, write the row & column heading
            With frmObj
                If H2StoreMethod < 2 Then
                    .FGOMH2C.Item(0, 0).Value = "Th. energy charges for H2 storage (" & Cur & ")"

                    .FGOMH2C.Item(0, 1).Value = "Electricity charges for H2 storage (" & Cur & ")"

                End If
                If H2StoreMethod = 0 Then
                    .FGOMH2C.Item(0, 2).Value = "Cooling water charges for H2 Storage (" & Cur & ")"
                End If
                If H2StoreMethod = 1 Then
                    .FGOMH2C.Item(0, 2).Value = "Cooling water charges for H2 liquifier  (" & Cur & ")"
                End If
                If H2StoreMethod = 2 Then
                    .FGOMH2C.Item(0, 0).Value = "Cost of hydride heating (" & Cur & ")"

                    .FGOMH2C.Item(0, 1).Value = "Cost of hydride cooling (" & Cur & ")"


                End If

                ' Display the Frame Heading
                .FrameOMH2C.Text = "Operating cost of hydrogen storage"

                ' Display the Frame Left
                .FrameOMH2C.Left = 4 * SFH
                ' Right Need to set the width of the Frame along with FGOMH2C
                .FrameOMH2C.Width = .FGOMH2C.Width + 2 * .FGOMH2C.Left
                ' Make sure Frame Top is After Capital cost frame
                If .FrameOMH2C.Top < (.FrameOMH2Param.Top + .FrameOMH2Param.Height + 6 * SFV) Then
                    .FrameOMH2C.Top = .FrameOMH2Param.Top + .FrameOMH2Param.Height + 6 * SFV
                End If

                ' Display the Frame Width
                If .FrameOMH2.Width < .FrameOMH2C.Width + (2 * .FrameOMH2C.Left) Then
                    .FrameOMH2.Width = .FrameOMH2C.Width + (2 * .FrameOMH2C.Left)
                End If
                ' Make sure height is enough wrt to its contents
                If .FrameOMH2.Height < (.FrameOMH2C.Top + .FrameOMH2C.Height + 8 * SFV) Then
                    .FrameOMH2.Height = .FrameOMH2C.Top + .FrameOMH2C.Height + 8 * SFV
                End If

                .FrameOMH2.Left = .FrameOptECost.Left + .cmdOMH2Param.Left + 0.5 * .cmdOMH2Param.Width - 0.5 * .FrameOMH2.Width
                .FrameOMH2.Top = .FrameOMH2C.Top + .FrameOMH2C.Height + 6 * SFV
                .FrameOptECost.Left = 0.5 * (.FrameOMH2.Width - .FrameOptECost.Width)

            End With ' For frmObj
        End With
        frmObj = Nothing
    End Sub
    Public Sub Format_FGOMH2SParam()
        ' Procedure to Format the Grid Variable 'FGOMH2Param' for entering the data 
        ' on parameters for calculation of hydrogen storage OM cost

        Dim frmObj As frmOMCost = frmOMCost, I As Short

        Dim TempGrdVar As DataGridView

        With frmObj
            .FrameOMH2Param.Text = "Parameters for calculation of storage cost"


            TempGrdVar = .FGOMH2Param

            ' Display the Format of the grid variable
            With TempGrdVar
                .ColumnCount = 2
                .Columns.Item(0).Name = "Parameter Description"
                .Columns.Item(1).Name = "Value"


                .Columns(0).Width = 360 * SFH
                .Columns(1).Width = 96 * SFH

                'Column 0 of FGOMH2Param is 'Parameter Description' 
                ' and it is Read only
                .Columns(0).ReadOnly = True
                ' Display the width of the grid
                .Width = 3 * SFH
                For I = 0 To .ColumnCount - 1
                    .Width = .Width + .Columns(I).Width
                Next I

                If H2StoreMethod = 0 Then
                    .RowCount = 3
                End If
                If H2StoreMethod = 1 Then
                    .RowCount = 3
                End If
                If H2StoreMethod = 2 Then
                    .RowCount = 2
                End If


                ' Set the format of the Grid so that only Cost column is editable
                With .Columns(0)
                    .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                    .DefaultCellStyle.BackColor = SystemColors.ButtonFace
                    .ReadOnly = True
                End With


                ' Display the height of the grid
                .Height = .ColumnHeadersHeight + 3 * SFV
                For I = 0 To .RowCount - 1

                    .Rows(I).Height = 24 * SFV
                    .Height = .Height + .Rows(I).Height
                Next I

                ' Rows are hidden under the same tests as in FGOMH2C, so parameter and cost rows
                ' stay aligned.
                If H2SLoc = 0 Then
                    ' Do not Display Row 0 of grid variable
                    .Rows(0).Visible = False
                    .Height = .Height - .Rows(0).Height
                    ' Also if electricity charges are Zero, then do not Display the second row
                    If H2GP_TotalEnergy_E * NU_H2GP + H2S_TotalEnergy_E <= Power_E * NU_NPP And H2StoreMethod <> 2 Then
                        .Rows(1).Visible = False
                        .Height = .Height - .Rows(1).Height
                    End If
                End If

                ' Disable sorting for all columns
                For I = 0 To .ColumnCount - 1
                    .Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
                Next I

            End With
            TempGrdVar = Nothing

            ' Since it is constant, write the row & column heading
            With frmObj

                'if hydride heating then no thermal energy cost and also no electricity cost
                If H2StoreMethod = 0 Or H2StoreMethod = 1 Then
                    .FGOMH2Param.Item(0, 0).Value = "Unit cost of thermal energy for H2 storage (" & Cur & "/kWth-h)"
                End If
                If H2StoreMethod = 0 Or H2StoreMethod = 1 Then
                    .FGOMH2Param.Item(0, 1).Value = "Unit cost of electricity for H2 storage (" & Cur & "/kWe-h)"
                End If
                If H2StoreMethod = 0 Then
                    .FGOMH2Param.Item(0, 2).Value = "Unit cost of compressor cooling water (" & Cur & "/M Lit.)"
                End If
                If H2StoreMethod = 1 Then
                    .FGOMH2Param.Item(0, 2).Value = "Unit cost of  cooling for liquifaction(" & Cur & "/M Lit.)"
                End If
                ' For method 2 the two rows are the hydride heating and cooling rates written by
                ' Fill_FGOMH2SParam.
                If H2StoreMethod = 2 Then
                    .FGOMH2Param.Item(0, 0).Value = "Unit cost for hydride heating(" & Cur & "/kWth-h)"
                    .FGOMH2Param.Item(0, 1).Value = "Unit cost for hydride cooling(" & Cur & "M Lit.)"
                End If

                ' Since 'FGOMH2Param' does not start from (0,0), expand the width of Frame 
                .FrameOMH2Param.Left = 4 * SFH
                .FrameOMH2Param.Width = .FGOMH2Param.Width + 2 * .FGOMH2Param.Left
                ' Correct the Height of the frame so that it contains the cmd Button
                .FrameOMH2Param.Height = .FGOMH2Param.Height + 1.5 * .FGOMH2Param.Top
                ' Make sure Frame Top is After Capital cost frame
                If .FrameOMH2C.Top < (.FrameOMH2Param.Top + .FrameOMH2Param.Height + 6 * SFV) Then
                    .FrameOMH2C.Top = .FrameOMH2Param.Top + .FrameOMH2Param.Height + 6 * SFV
                End If

                ' Make sure width is enough wrt to its contents
                If .FrameOMH2.Width < (.FrameOMH2Param.Width + 2 * .FrameOMH2Param.Left) Then
                    .FrameOMH2.Width = .FrameOMH2Param.Width + 2 * .FrameOMH2Param.Left
                End If
                ' Make sure height is enough wrt to its contents
                If .FrameOMH2.Height < (.FrameOMH2C.Top + .FrameOMH2C.Height + 8 * SFV) Then
                    .FrameOMH2.Height = .FrameOMH2C.Top + .FrameOMH2C.Height + 8 * SFV
                End If

                .FrameOMH2.Left = .FrameOptECost.Left + .cmdOMH2Param.Left + 0.5 * .cmdOMH2Param.Width - 0.5 * .FrameOMH2.Width
                .FrameOMH2.Top = .FrameOMH2C.Top + .FrameOMH2C.Height + 6 * SFV
                .FrameOptECost.Left = 0.5 * (.FrameOMH2.Width - .FrameOptECost.Width)

            End With ' For frmObj
        End With
        frmObj = Nothing
    End Sub

    Public Sub Format_FGOMH2TC()
        ' Procedure to Format the Grid Variable 'FGOMH2C' for entering the data 
        ' US in estimation of Cost of Hydrogen Transportation

        Dim frmObj As frmOMCost = frmOMCost, I As Short

        Dim TempGrdVar As DataGridView

        With frmObj

            .FrameOMH2C.Text = "Parameters for calculation of transportation cost"


            TempGrdVar = .FGOMH2C

            ' Display the Format of the grid variable
            With TempGrdVar
                .ColumnCount = 2
                .Columns.Item(0).Name = "Parameter Description"
                .Columns.Item(1).Name = "Value"


                .Columns(0).Width = 330 * SFH
                .Columns(1).Width = 130 * SFH

                'Column 0 of FGOMH2C is 'Parameter Description' 
                ' and it is Read only
                .Columns(0).ReadOnly = True
                ' Display the width of the grid
                .Width = 3 * SFH
                For I = 0 To .ColumnCount - 1
                    .Width = .Width + .Columns(I).Width
                Next I

                ' Pipeline transport (H2TTy 0) has one row for pump electricity. Vehicle transport
                ' (H2TTy 1) has wage and fuel rows, in the order Fill_FGOMH2TC writes them.
                If H2TTy = 0 Then
                    .RowCount = 1
                End If
                If H2TTy = 1 Then
                    .RowCount = 2
                End If

                ' Set the format of the Grid so that only Cost column is editable
                With .Columns(0)
                    .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                    .DefaultCellStyle.BackColor = SystemColors.ButtonFace
                    .ReadOnly = True
                End With


                ' Display the height of the grid
                .Height = .ColumnHeadersHeight + 3 * SFV
                For I = 0 To .RowCount - 1
                    .Rows(I).Height = 24 * SFV
                    .Height = .Height + .Rows(I).Height
                Next I
                If OptECostCal_H2T = 0 Then
                    .Columns(1).ReadOnly = True
                    .Columns(1).DefaultCellStyle.BackColor = SystemColors.Control
                ElseIf OptECostCal_H2T = 1 Then
                    .Columns(1).ReadOnly = False
                    .Columns(1).DefaultCellStyle.BackColor = SystemColors.Window
                End If

                ' Disable sorting for all columns
                For I = 0 To .ColumnCount - 1
                    .Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
                Next I

            End With
            TempGrdVar = Nothing


            ' Since it is constant, write the row & column heading
            With frmObj
                If H2TTy = 0 Then
                    .FGOMH2C.Item(0, 0).Value = "Electricity charges for pump (" & Cur & ")"
                End If
                If H2TTy = 1 Then
                    .FGOMH2C.Item(0, 0).Value = "Annual wages of drivers (" & Cur & ")"
                    .FGOMH2C.Item(0, 1).Value = "Cost of vehicle fuel  (" & Cur & ")"

                End If

                ' Here the frame height is set from the grid, which the generation and storage
                ' layouts do not do.
                .FrameOMH2C.Height = .FGOMH2C.Top + .FGOMH2C.Height + 4 * SFV
                ' Display the Frame Heading
                .FrameOMH2C.Text = "Operating cost of hydrogen transportation"

                ' Display the Frame Left
                .FrameOMH2C.Left = 4 * SFH
                ' Right Need to set the width of the Frame along with FGOMH2C
                .FrameOMH2C.Width = .FGOMH2C.Width + 2 * .FGOMH2C.Left
                ' Make sure Frame Top is After Capital cost frame
                If .FrameOMH2C.Top < (.FrameOMH2Param.Top + .FrameOMH2Param.Height + 6 * SFV) Then
                    .FrameOMH2C.Top = .FrameOMH2Param.Top + .FrameOMH2Param.Height + 6 * SFV
                End If

                ' Display the Frame Width
                If .FrameOMH2.Width < .FrameOMH2C.Width + (2 * .FrameOMH2C.Left) Then
                    .FrameOMH2.Width = .FrameOMH2C.Width + (2 * .FrameOMH2C.Left)
                End If
                ' Make sure height is enough wrt to its contents
                If .FrameOMH2.Height < (.FrameOMH2C.Top + .FrameOMH2C.Height + 8 * SFV) Then
                    .FrameOMH2.Height = .FrameOMH2C.Top + .FrameOMH2C.Height + 8 * SFV
                End If

                .FrameOMH2.Left = .FrameOptECost.Left + .cmdOMH2Param.Left + 0.5 * .cmdOMH2Param.Width - 0.5 * .FrameOMH2.Width
                .FrameOMH2.Top = .FrameOMH2C.Top + .FrameOMH2C.Height + 6 * SFV
                .FrameOptECost.Left = 0.5 * (.FrameOMH2.Width - .FrameOptECost.Width)

            End With ' For frmObj
        End With

        frmObj = Nothing
    End Sub
    Public Sub Format_FGOMH2TParam()
        ' Procedure to Format the Grid Variable 'FGOMH2Param' for entering the data on
        ' parameters for calculation of hydrogen transport OM cost

        Dim frmObj As frmOMCost = frmOMCost, I As Object

        Dim TempGrdVar As DataGridView

        With frmObj
            .FrameOMH2Param.Text = "Parameters for calculation of transportation cost"


            TempGrdVar = .FGOMH2Param

            ' Display the Format of the grid variable
            With TempGrdVar
                .ColumnCount = 2
                .Columns.Item(0).Name = "Parameter Description"
                .Columns.Item(1).Name = "Value"


                .Columns(0).Width = 360 * SFH
                .Columns(1).Width = 96 * SFH

                'Column 0 of FGOMH2Param is 'Parameter Description' 
                ' and it is Read only
                .Columns(0).ReadOnly = True
                ' Display the width of the grid
                .Width = 3 * SFH
                For I = 0 To .ColumnCount - 1
                    .Width = .Width + .Columns(I).Width
                Next I

                If H2TTy = 0 Then
                    .RowCount = 1
                End If
                If H2TTy = 1 Then
                    .RowCount = 2
                End If

                ' Set the format of the Grid so that only Cost column is editable
                With .Columns(0)
                    .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                    .DefaultCellStyle.BackColor = SystemColors.ButtonFace
                    .ReadOnly = True
                End With


                ' Display the height of the grid
                .Height = .ColumnHeadersHeight + 3 * SFV
                For I = 0 To .RowCount - 1
                    .Rows(I).Height = 24 * SFV
                    .Height = .Height + .Rows(I).Height
                Next I


                ' Disable sorting for all columns
                For I = 0 To .ColumnCount - 1
                    .Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
                Next I

            End With
            TempGrdVar = Nothing

            ' Since it is constant, write the row & column heading
            With frmObj
                If H2TTy = 0 Then
                    .FGOMH2Param.Item(0, 0).Value = "Unit cost of electricity for pump (" & Cur & "/kWe-h)"
                End If
                If H2TTy = 1 Then
                    .FGOMH2Param.Item(0, 0).Value = "Annual wages per driver (" & Cur & ")"
                    .FGOMH2Param.Item(0, 1).Value = "Cost of fuel (" & Cur & "/Lit.)"
                End If

                ' Since 'FGOMH2Param' does not start from (0,0), expand the width of Frame 
                .FrameOMH2Param.Left = 4 * SFH
                .FrameOMH2Param.Width = .FGOMH2Param.Width + 2 * .FGOMH2Param.Left
                ' Correct the Height of the frame so that it contains the cmd Button
                .FrameOMH2Param.Height = .FGOMH2Param.Height + 1.5 * .FGOMH2Param.Top
                ' Make sure Frame Top is After Capital cost frame
                If .FrameOMH2C.Top < (.FrameOMH2Param.Top + .FrameOMH2Param.Height + 6 * SFV) Then
                    .FrameOMH2C.Top = .FrameOMH2Param.Top + .FrameOMH2Param.Height + 6 * SFV
                End If

                ' Make sure width is enough wrt to its contents
                If .FrameOMH2.Width < (.FrameOMH2Param.Width + 2 * .FrameOMH2Param.Left) Then
                    .FrameOMH2.Width = .FrameOMH2Param.Width + 2 * .FrameOMH2Param.Left
                End If
                ' Make sure height is enough wrt to its contents
                If .FrameOMH2.Height < (.FrameOMH2C.Top + .FrameOMH2C.Height + 8 * SFV) Then
                    .FrameOMH2.Height = .FrameOMH2C.Top + .FrameOMH2C.Height + 8 * SFV
                End If

                .FrameOMH2.Left = .FrameOptECost.Left + .cmdOMH2Param.Left + 0.5 * .cmdOMH2Param.Width - 0.5 * .FrameOMH2.Width
                .FrameOMH2.Top = .FrameOMH2C.Top + .FrameOMH2C.Height + 6 * SFV
                .FrameOptECost.Left = 0.5 * (.FrameOMH2.Width - .FrameOptECost.Width)

            End With ' For frmObj
        End With

        frmObj = Nothing
    End Sub

    Public Sub Format_FGOMOU()
        ' Procedure to Format the Grid Variable 'FGOMOU' for entering the data 
        ' of Operating & maintenance cost of other utilities of NPP including heat utilization sy

        Dim frmObj As frmOMCost = frmOMCost, I As Short

        ' Write a reference to a temporary grid view variable so that 
        ' the code access is easy
        Dim TempGrdVar As DataGridView

        TempGrdVar = frmObj.FGOMOU

        ' Display the Format of the grid variable
        With TempGrdVar

            .ColumnCount = 3

            .Columns(0).Width = 112 * SFH
            .Columns(1).Width = 104 * SFH
            .Columns(2).Width = 104 * SFH

            'Column 0 of FGOMOU is 'Utility of NPP ' and it is Read only
            .Columns(0).ReadOnly = True
            .Columns(0).Name = "Other utilities of NPP"
            .Columns(1).Name = "Routine O&M   (% of total capital cost for the utility)"
            .Columns(2).Name = "Refurbishment (% of total capital cost for the utility)"

            ' Display the width of the grid
            .Width = 3 * SFH
            For I = 0 To .ColumnCount - 1
                .Width = .Width + .Columns(I).Width
            Next I

            .RowCount = 4
            .ColumnHeadersHeight = 48 * SFV

            ' Set the format of the Grid so that only Cost column is editable
            With .Columns(0)
                .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                .DefaultCellStyle.BackColor = SystemColors.ButtonFace
                .ReadOnly = True
            End With

            ' Display the height of the grid
            .Height = .ColumnHeadersHeight + 3 * SFV
            For I = 0 To .RowCount - 1
                .Rows(I).Height = 32 * SFV
                .Height = .Height + .Rows(I).Height
                If NPPOthUtil(I + 1) = 0 Then
                    .Rows(I).Visible = False
                    .Height = .Height - .Rows(I).Height
                End If
            Next I

            ' Disable sorting for all columns
            For I = 0 To .ColumnCount - 1
                .Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
            Next I

        End With

        TempGrdVar = Nothing

        ' Since it is constant, write the row & column heading
        With frmObj
            .FGOMOU.Item(0, 0).Value = "Electricity"
            .FGOMOU.Item(0, 1).Value = "Desalination"
            .FGOMOU.Item(0, 2).Value = "District Heating"
            .FGOMOU.Item(0, 3).Value = "Industrial Heating"

            '***********written to bring title frame aligned*************************
            .FrameBlockEst_OU.Width = .FGOMOU.Width + 16 * SFH
            .FrameBlockEst_OU.Height = .FGOMOU.Height + 24 * SFV

            ' Frame heights are chained: FrameBlockEst follows FrameBlockEst_OU, and
            ' FrameOptforOMCDet follows FrameBlockEst, so these lines must stay in this order.
            .FrameBlockEst.Height = .FrameBlockEst_OU.Height + 84 * SFV
            .FrameOptforOMCDet.Height = .FrameBlockEst.Height + 84 * SFV


        End With ' For frmObj
        frmObj = Nothing

    End Sub
    '******************************
    ' All Formatting Subroutine Have been created to cell the Specific
    ' Cost for the grid and array cell locations to be used fpr subsequent
    ' Specific costs for OM cost
    Public Sub Format_OMCostDet()

        Dim I As Short
        Dim FrmOMCostTmp As frmOMCost = frmOMCost

        Dim FGOMCellBtn As DataGridViewButtonColumn
        With FrmOMCostTmp.FGOMYW
            ' Setting ColumnCount first trims any columns left by an earlier call, including its
            ' button column. Repeated formatting therefore keeps a single button column.
            If Iplant = 1 Then
                .ColumnCount = 6
            End If
            If Iplant <> 1 Then
                .ColumnCount = 2
            End If


            .Columns(0).Name = "Year"
            If Iplant = 1 Then
                .Columns(1).Name = "Total O&M Cost for one unit" & Chr(13) & "(" & Cur & ")"
            End If
            If Iplant = 2 Then
                .Columns(1).Name = "Total O&M Cost for all units" & Chr(13) & "(" & Cur & ")"
            End If
            If Iplant > 2 Then
                .Columns(1).Name = "Total O&M Cost" & Chr(13) & "(" & Cur & ")"
            End If
            If Iplant = 1 Then
                .Columns(2).Name = "O&M cost for electricity generation" & Chr(13) & "(" & Cur & ")"
                .Columns(3).Name = "O&M cost for Desali- nation" & Chr(13) & "(" & Cur & ")"
                .Columns(4).Name = "O&M cost for District Heating" & Chr(13) & "(" & Cur & ")"
                .Columns(5).Name = "O&M cost for Industrial Heating" & Chr(13) & "(" & Cur & ")"
            End If

            ' The button column is always added last, so the final column index is the "Show/Edit
            ' Details" button.
            FGOMCellBtn = New System.Windows.Forms.DataGridViewButtonColumn
            .Columns.Add(FGOMCellBtn)
            FGOMCellBtn.UseColumnTextForButtonValue = False

            .Width = 3 * SFH
            For I = 0 To .ColumnCount - 1
                .Columns(I).ReadOnly = True
                .Columns(I).DefaultCellStyle.BackColor = SystemColors.ControlLight

                .Columns(I).Width = 72 * SFH
                If I > 0 Then
                    ' Cost columns show in scientific form such as 1.75E+06, while the year column
                    ' stays plain.
                    .Columns(I).DefaultCellStyle.Format = "0.00E+00"
                End If
                If I = 0 Then .Columns(I).Width = 36 * SFH
                If I = .ColumnCount - 1 Then
                    .Columns(I).Width = 120 * SFH
                End If

                .Width = .Width + .Columns(I).Width
            Next I

            ' Make invisible the In-active Util columns
            For I = 2 To .ColumnCount - 2
                If NPPOthUtil(I - 1) = 0 Then
                    .Columns(I).Visible = False
                    .Width = .Width - .Columns(I).Width
                End If
            Next I

            ' THe following is messay
            If Iplant = 1 Then
                ' The row count is the number of operating years, end minus start plus one.
                ' DataGridView rejects a negative count, so the end year must be no earlier than
                ' the start year minus one.
                .RowCount = Y_OpEnd_NPP - Y_OpStart_NPP + 1
            End If
            If Iplant = 2 Then
                .RowCount = Y_OpEnd_H2GP - Y_OpStart_H2GP + 1
            End If
            If Iplant = 3 Then
                .RowCount = Y_OpEnd_H2T - Y_OpStart_H2T + 1
            End If
            If Iplant = 4 Then
                .RowCount = Y_OpEnd_H2S - Y_OpStart_H2S + 1
            End If
            ' The height set below covers only five rows, so more rows bring a vertical scroll
            ' bar, and 17 is added to the width for it.
            If .RowCount > 5 Then
                .Width = .Width + 17
            End If
            .ColumnHeadersHeight = SFV * 54
            ' The taller header leaves room for the longer utility column titles.
            If (Iplant = 1) And (NPPOthUtil(1) = 1 Or NPPOthUtil(2) = 1 Or NPPOthUtil(3) = 1 Or NPPOthUtil(4) = 1) Then
                .ColumnHeadersHeight = SFV * 72
            End If
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing

            ' Column 0 of FGOMYW is 'Year' and it is Read only
            With .Columns(0)
                .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                .DefaultCellStyle.BackColor = SystemColors.ButtonFace
                .ReadOnly = True
            End With

            ' Specify all cells for height
            .Height = .ColumnHeadersHeight + 3 * SFV
            For I = 0 To .RowCount - 1
                .Rows(I).Height = 24 * SFV
            Next I
            ' At most the first five rows count towards the height; later rows are reached by
            ' scrolling.
            For I = 0 To .RowCount - 1
                If I < 5 Then .Height = .Height + .Rows(I).Height
            Next I

            ' Disable sorting for all columns
            For I = 0 To .ColumnCount - 1
                .Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
            Next I
        End With


        '****************************************************
        ' Since it is constant, write the row & column heading
        For I = 0 To FrmOMCostTmp.FGOMYW.RowCount - 1
            ' Display the Show/Edit Details button on last col of FGOMYW
            FrmOMCostTmp.FGOMYW.Item(FrmOMCostTmp.FGOMYW.ColumnCount - 1, I).Value = "Show/Edit Details"
        Next I

        ' Make the Frame Width appropriate so that X-Scroll is not Present
        ' and the entire Main Heading grid and the Sub Head grid are visible
        FrmOMCostTmp.FrameOMYW.Left = 20
        FrmOMCostTmp.FrameOMYW.Width = 2 * FrmOMCostTmp.FGOMYW.Left + FrmOMCostTmp.FGOMYW.Width
        ' Bring the FramOMYW Below the framBlockEst 
        FrmOMCostTmp.FrameOMYW.Top = FrmOMCostTmp.FrameOptforOMCDet.Top + FrmOMCostTmp.FrameOptforOMCDet.Height + SFV * 4
        FrmOMCostTmp.FrameOMYW.Height = FrmOMCostTmp.FGOMYW.Top + FrmOMCostTmp.FGOMYW.Height + SFV * 8

        FrmOMCostTmp = Nothing
    End Sub
    ''' <summary>
    ''' Lays out the sub-head grid FGOMSH for the year in row rowind of FGOMYW. The row count is
    ''' taken from nshom(rowind).
    ''' </summary>
    Public Sub Format_OMCostDet_Sub(ByRef rowind As Short)
        Dim I, J As Short
        Dim FGOMCellBtn As DataGridViewButtonColumn

        Dim FrmOMCostTmp As frmOMCost = frmOMCost
        ' Make it visible on right side of main grid
        FrmOMCostTmp.FrameOMIYD.Left = FrmOMCostTmp.FrameOMYW.Left + FrmOMCostTmp.FrameOMYW.Width + SFH * 4
        FrmOMCostTmp.FrameOMIYD.Top = FrmOMCostTmp.FrameOMYW.Top

        ' Put a default value of 1 inside NSHOM(rowind) if nshom(rowind) <= 0
        If nshom(rowind) <= 0 Then nshom(rowind) = 1
        ' Set the number of Rows for the grid with index rowind
        With FrmOMCostTmp.FGOMSH
            .RowCount = nshom(rowind)
            If Iplant = 1 Then
                .ColumnCount = 6
            End If
            If Iplant <> 1 Then
                .ColumnCount = 2
            End If


            If Iplant = 1 Then
                ' rowind is the 0-based row of FGOMYW, so the year is the start year + rowind, the
                ' same year Fill_OMCostDet shows on that row.
                .Columns(0).Name = "O&M Cost details for year " & Str(Y_OpStart_NPP + rowind)
                .Columns(1).Name = "Cost for NPP (" & Cur & ")"

                .Columns(2).Name = "Cost for electricity generation (" & Cur & ")"
                .Columns(3).Name = "Cost for Desalination (" & Cur & ")"
                .Columns(4).Name = "Cost for District Heating (" & Cur & ")"
                .Columns(5).Name = "Cost for Industrial Heating (" & Cur & ")"
            End If

            If Iplant = 2 Then
                .Columns(0).Name = "O&M Cost details for year " & Str(Y_OpStart_H2GP + rowind)
            End If
            If Iplant = 3 Then
                .Columns(0).Name = "O&M Cost details for year " & Str(Y_OpStart_H2T + rowind)
            End If
            If Iplant = 4 Then
                .Columns(0).Name = "O&M Cost details for year " & Str(Y_OpStart_H2S + rowind)
            End If


            If Iplant > 1 Then
                .Columns(1).Name = "Cost (" & Cur & ")"
            End If

            FGOMCellBtn = New System.Windows.Forms.DataGridViewButtonColumn
            .Columns.Add(FGOMCellBtn)
            FGOMCellBtn.UseColumnTextForButtonValue = False
            ' Display the width of the grid
            If .RowCount <= 3 Then
                .Width = 3 * SFH
            End If
            If .RowCount > 3 Then
                .Width = 3 * SFH + 17
            End If
            For I = 0 To .ColumnCount - 1
                .Columns(I).Width = 80 * SFH
                If I > 0 Then
                    .DefaultCellStyle.Format = "0.00E+00"
                End If
                If I = 0 Then .Columns(I).Width = 120 * SFH

                .Width = .Width + .Columns(I).Width

            Next I

            ' Make invisible the In-active Util columns
            For I = 2 To .ColumnCount - 2
                If NPPOthUtil(I - 1) = 0 Then
                    .Columns(I).Visible = False
                    .Width = .Width - .Columns(I).Width
                End If
            Next I

            ' Set the format of the Grid so that only Cost column is editable
            ' Column 0 is ReadOnly for all Grids in Operating and Maintenance cost

            With .Columns(0)
                .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                .DefaultCellStyle.BackColor = SystemColors.ButtonFace
                .ReadOnly = True
            End With
            ' Display the height of the grid
            .Height = .ColumnHeadersHeight + 3 * SFV
            For I = 0 To .RowCount - 1
                .Rows(I).Height = 32 * SFV
            Next I
            For I = 0 To .RowCount - 1
                .Height = .Height + .Rows(I).Height
                If I = 2 Then I = .RowCount - 1
            Next I

            ' Disable sorting for all columns
            For I = 0 To .ColumnCount - 1
                .Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
            Next I
        End With

        ' Set the cell value of the column corresponding to 'Show/Edit Details"
        ' button column in each row of grid FGOMSH as 'Delete'
        '*******************************************************

        For I = 0 To FrmOMCostTmp.FGOMSH.RowCount - 1
            ' Display the Delete button on last col of each Row of FGOMSH
            FrmOMCostTmp.FGOMSH.Item(FrmOMCostTmp.FGOMSH.ColumnCount - 1, I).Value = "Delete"
        Next I
        '******************************************************
        If FrmOMCostTmp.OptOMC(0).Checked Then
            ' When OptOMC(0) is checked the cost columns are locked and greyed. Stopping at
            ' ColumnCount - 2 leaves the Delete button column usable.
            For I = 1 To FrmOMCostTmp.FGOMSH.ColumnCount - 2
                With FrmOMCostTmp.FGOMSH.Columns(I)
                    .ReadOnly = True
                End With
                For J = 0 To FrmOMCostTmp.FGOMSH.RowCount - 1
                    FrmOMCostTmp.FGOMSH.Item(I, J).Style.BackColor = SystemColors.ButtonFace
                Next J
            Next I
        End If
        ' Make the Frame Width appropriate so that X-Scroll is not Present
        ' and the entire Main Heading grid and the Sub Head grid are visible
        FrmOMCostTmp.FrameOMIYD.Width = FrmOMCostTmp.FGOMSH.Width + 16 * SFH
        ' The frame keeps a minimum width of 400 * SFH. This must be applied before the two
        ' buttons below are placed, since both are positioned from this width.
        If FrmOMCostTmp.FrameOMIYD.Width < 400 * SFH Then
            FrmOMCostTmp.FrameOMIYD.Width = 400 * SFH
        End If
        FrmOMCostTmp.CmdHideSub.Left = 0.5 * (FrmOMCostTmp.FrameOMIYD.Width - FrmOMCostTmp.CmdHideSub.Width)
        ' Place the copy details button at the right of the frame
        FrmOMCostTmp.CmdCopyDetails.Left = FrmOMCostTmp.FrameOMIYD.Width - FrmOMCostTmp.CmdCopyDetails.Width - 10

        ' The following two lines can be used when FrmOMCostTmp is not to be Reset
        FrmOMCostTmp.FrameOMIYD.Top = FrmOMCostTmp.FrameOptforOMCDet.Top + FrmOMCostTmp.FrameOptforOMCDet.Height + SFV * 4
        FrmOMCostTmp.FrameOMIYD.Height = FrmOMCostTmp.FGOMSH.Top + FrmOMCostTmp.FGOMSH.Height + SFV * 8
        FrmOMCostTmp = Nothing
    End Sub
    ''' <summary>
    ''' Copies numeric totals from column 1 of FGOMYW into mhomcost, indexed by 0-based grid row. A
    ''' cell that is not numeric leaves the earlier value in place.
    ''' </summary>
    Public Sub Memorise_OMMHeads()
        ' Procedure to Memorise The contents in the OM Cost Main Head Table
        ' Set the total number of variables in the Row and Column of the PC Grid for Main Head
        nmhom = frmOMCost.FGOMYW.RowCount
        Dim I As Short
        For I = 0 To nmhom - 1
            ' Get the individual contents in the Main Head Table 
            If IsNumeric(frmOMCost.FGOMYW.Item(1, I).Value) Then
                mhomcost(I) = frmOMCost.FGOMYW.Item(1, I).Value
            End If

        Next I
    End Sub
    ''' <summary>
    ''' Shifts the sub-heads after the deleted row up by one place. nshom is not reduced here;
    ''' Memorise_OMSHeads sets it from the grid row count.
    ''' </summary>
    Public Sub Memorise_OMHeads_Post_SHDel(ByVal OMYWIndex As Short, ByVal rowindDel As Short)
        ' Procedure to Memorise The contents in the OM Cost Sub Head Table Post delete 
        ' First make up the summary table for the Sub Head Table Post delete
        Dim I As Short
        For I = rowindDel To nshom(OMYWIndex) - 1
            shomd(OMYWIndex, I) = shomd(OMYWIndex, I + 1)
            shomcost(OMYWIndex, I) = shomcost(OMYWIndex, I + 1)
        Next I

    End Sub

    ''' <summary>
    ''' Reads FGOMSH back into the arrays for year row OMYWIndex and totals the NPP column. A cell
    ''' that is not numeric keeps its earlier array value, and that value is still counted in the
    ''' total.
    ''' </summary>
    Public Sub Memorise_OMSHeads(ByVal OMYWIndex As Short)
        ' Procedure to Memorise The contents in the OM Cost Sub Head Table
        ' Set the total number of variables in the Row and Column of the PC Grid for Sub Head
        nshom(OMYWIndex) = frmOMCost.FGOMSH.RowCount
        ' The total is rebuilt from zero on each call. It is written into FGOMYW before
        ' Memorise_OMMHeads runs, so mhomcost picks up the new total.
        sum_omsh(OMYWIndex) = 0
        sum_omsh_ele(OMYWIndex) = 0
        sum_omsh_desal(OMYWIndex) = 0
        sum_omsh_dh(OMYWIndex) = 0
        sum_omsh_ih(OMYWIndex) = 0
        ' Put the contents of the Sub Head table with the index OMYWIndex in the summary table
        Dim I As Short
        For I = 0 To nshom(OMYWIndex) - 1
            ' Get the individual contents in the Sub Head Table 
            shomd(OMYWIndex, I) = frmOMCost.FGOMSH.Item(0, I).Value
            If IsNumeric(frmOMCost.FGOMSH.Item(1, I).Value) Then
                shomcost(OMYWIndex, I) = frmOMCost.FGOMSH.Item(1, I).Value
            End If

            sum_omsh(OMYWIndex) = sum_omsh(OMYWIndex) + shomcost(OMYWIndex, I)

            ' Memorise the cost values for other utilities
            If (Iplant = 1) Then
                If (NPPOthUtil(1) = 1) Then
                    If IsNumeric(frmOMCost.FGOMSH.Item(2, I).Value) Then
                        shomcost_ele(OMYWIndex, I) = frmOMCost.FGOMSH.Item(2, I).Value
                    End If
                    sum_omsh_ele(OMYWIndex) = sum_omsh_ele(OMYWIndex) + shomcost_ele(OMYWIndex, I)
                End If ' For NPPOthUtil(1) = 1
                If (NPPOthUtil(2) = 1) Then
                    If IsNumeric(frmOMCost.FGOMSH.Item(3, I).Value) Then
                        shomcost_desal(OMYWIndex, I) = frmOMCost.FGOMSH.Item(3, I).Value
                    End If
                    sum_omsh_desal(OMYWIndex) = sum_omsh_desal(OMYWIndex) + shomcost_desal(OMYWIndex, I)
                End If ' For NPPOthUtil(2) = 1
                If (NPPOthUtil(3) = 1) Then
                    If IsNumeric(frmOMCost.FGOMSH.Item(4, I).Value) Then
                        shomcost_dh(OMYWIndex, I) = frmOMCost.FGOMSH.Item(4, I).Value
                    End If
                    sum_omsh_dh(OMYWIndex) = sum_omsh_dh(OMYWIndex) + shomcost_dh(OMYWIndex, I)
                End If ' For NPPOthUtil(3) = 1
                If (NPPOthUtil(4) = 1) Then
                    If IsNumeric(frmOMCost.FGOMSH.Item(5, I).Value) Then
                        shomcost_ih(OMYWIndex, I) = frmOMCost.FGOMSH.Item(5, I).Value
                    End If
                    sum_omsh_ih(OMYWIndex) = sum_omsh_ih(OMYWIndex) + shomcost_ih(OMYWIndex, I)
                End If ' For NPPOthUtil(4) = 1
            End If ' For IPlant = 1

        Next I

        ' Set the main head value of the corresponding sub head as 
        ' a summation of sub head elements
        '**************************************
        frmOMCost.FGOMYW.Item(1, OMYWIndex).Value = sum_omsh(OMYWIndex)

        ' also update the main head table from the memorised summary table
        Memorise_OMMHeads()
    End Sub
    Public Sub Set_OptECostCal(ByRef val As Short, ByRef OptECostCal As Short)
        OptECostCal = val
    End Sub
    ''' <summary>
    ''' n uses the Iplant codes: 2 sets generation, 3 sets transport and 4 sets storage. Any other n
    ''' changes nothing.
    ''' </summary>
    Public Sub Set_OMECostVal(ByRef n As Short, ByRef Val_Renamed As Short)

        If n = 2 Then              'Hydrogen
            OMECostVal_H2GP = Val_Renamed
        End If

        If n = 3 Then              'LH2
            OMECostVal_H2T = Val_Renamed
        End If
        If n = 4 Then              'LH2
            OMECostVal_H2S = Val_Renamed
        End If

    End Sub


End Module
