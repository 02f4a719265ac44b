Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module Module1Store


    ''' <summary>
    ''' Reads the nuclear plant grid into the plant globals, enforces the heat and electricity
    ''' limits, fills defaults and runs the fuel, O&amp;M and decommissioning block estimates.
    ''' </summary>
    Public Sub Store_MainPage_NPP()

        Dim nnpvar As Short
        Dim nnpvar1 As Short
        Dim nsNPP As Short
        Dim TotalPer As Short

        With frmMainPage
            '-------------------------------------------------------------------------------------
            'Storing data
            'Nuclear Plant Capacity
            If IsNumeric(.FGDetNPP.Item(1, 0).Value) Then Power_Th = CSng(.FGDetNPP.Item(1, 0).Value)
            If Not IsNumeric(.FGDetNPP.Item(1, 0).Value) Then Power_Th = 0.0
            'Heat for H2 Plant
            If IsNumeric(.FGDetNPP.Item(1, 1).Value) Then PowerThforH2Gen = CSng(.FGDetNPP.Item(1, 1).Value)
            If Not IsNumeric(.FGDetNPP.Item(1, 1).Value) Then PowerThforH2Gen = 0.0
            'Electricty Generated
            If IsNumeric(.FGDetNPP.Item(1, 2).Value) Then Power_E = CSng(.FGDetNPP.Item(1, 2).Value)
            If Not IsNumeric(.FGDetNPP.Item(1, 2).Value) Then Power_E = 0.0
            ' The heat sent to hydrogen production cannot exceed the plant's thermal rating; it is
            ' clamped and written back so the grid shows the value actually used.
            If Power_Th < PowerThforH2Gen Then
                Reply = MsgBox("Heat for H2 plant is more than" & Chr(13) & "total thermal rating of the plant." & Chr(13) & Chr(13) & Chr(13) & "Heat for H2 plant will be reset to" & Chr(13) & "total thermal rating of the plant", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                PowerThforH2Gen = Power_Th
                .FGDetNPP.Item(1, 1).Value = CStr(PowerThforH2Gen)
            End If
            Check_Energy_Balance_NPP(Power_Th, PowerThforH2Gen, Power_E, Efficiency_NPP)
            ' Power_E is written back after the balance check so the grid shows whatever value the
            ' check leaves.
            .FGDetNPP.Item(1, 2).Value = CStr(Power_E)
            ' With no electricity output the electric utility flag is cleared and its capital
            ' share is zeroed in both the grid and the variable.
            If Power_E = 0 Then
                NPPOthUtil(1) = 0
                If TotalCC_Ele_Per <> 0 Then
                    .FGDetNPP.Item(1, 7).Value = "0"
                    TotalCC_Ele_Per = CSng(.FGDetNPP.Item(1, 7).Value)
                End If
            ElseIf Power_E > 0 Then
                ' A negative Power_E matches neither branch and leaves NPPOthUtil(1) as it was.
                NPPOthUtil(1) = 1
            End If
            'Number of units
            If IsNumeric(.FGDetNPP.Item(1, 3).Value) Then NU_NPP = CInt(.FGDetNPP.Item(1, 3).Value)
            ' A non-numeric unit count defaults to one unit.
            If Not IsNumeric(.FGDetNPP.Item(1, 3).Value) Then NU_NPP = 1
            TDStore_NPP = True
            ' Fuel weights are only read for the new fuel cycle; otherwise the earlier values
            ' stay.
            If NFT = 1 Then        'New Fuel Cycle
                '(1)Nuclear Fuel Data
                'Initial Fuel Charge
                If IsNumeric(.FGDetNPP.Item(1, 4).Value) Then FuelWtIni(1) = CSng(.FGDetNPP.Item(1, 4).Value)
                If Not IsNumeric(.FGDetNPP.Item(1, 4).Value) Then FuelWtIni(1) = 0.0
                'Annual Fuel Charge
                If IsNumeric(.FGDetNPP.Item(1, 5).Value) Then FuelWtAnn(1) = CSng(.FGDetNPP.Item(1, 5).Value)
                If Not IsNumeric(.FGDetNPP.Item(1, 5).Value) Then FuelWtAnn(1) = 0.0
            End If
            'Specify ammount of heat
            If NFT = 1 And FCProcess(1, 1) = 0 And FCProcess(1, 2) = 0 And FCProcess(1, 3) = 0 Then
                If IsNumeric(.FGDetNPP.Item(1, 8).Value) Then SHFTC(1, 1, 1) = CSng(.FGDetNPP.Item(1, 8).Value)
                If Not IsNumeric(.FGDetNPP.Item(1, 8).Value) Then SHFTC(1, 1, 1) = 0.0
                PurRate_NatOrLEU(1) = SHFTC(1, 1, 1)
                Calculate_FuelCost_MH(0)
                For nnpvar = 1 To 4
                    ' Any MHFTC entry still Nothing after the calculation is set to 0.
                    If IsNothing(MHFTC(1, nnpvar)) Then MHFTC(1, nnpvar) = 0.0
                Next
            End If
            'Stores Fuel Spot Prices in the database
            FEFCStore_NPP = True
            'Stores Back-end Fuel cycle prices in the database
            BEFCStore_NPP = True
            'Total Capital Cost of the plant and Its share of the other Utility
            If IsNumeric(.FGDetNPP.Item(1, 6).Value) Then TotalCC_NPP = CSng(.FGDetNPP.Item(1, 6).Value)
            If Not IsNumeric(.FGDetNPP.Item(1, 6).Value) Then TotalCC_NPP = 0.0
            If IsNumeric(.FGDetNPP.Item(1, 7).Value) Then TotalCC_Ele_Per = CSng(.FGDetNPP.Item(1, 7).Value)
            If Not IsNumeric(.FGDetNPP.Item(1, 7).Value) Then TotalCC_Ele_Per = 0.0
            If Power_E <> 0 Then
                ' When electricity is produced its capital share must be non-zero; a missing share
                ' defaults to 25 percent.
                If TotalCC_Ele_Per = 0 Then
                    Reply = MsgBox("Share of cost of electricity generating utility needs to be provided." & Chr(13) & Chr(13) & "Default value (25% of totalc capital cost) will be considered.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Missing data")
                    .FGDetNPP.Item(1, 7).Value = "25"
                    TotalCC_Ele_Per = CSng(.FGDetNPP.Item(1, 7).Value)
                End If
            End If
            ' The share is a percentage of the total. Example: 2000 at 25 percent gives 500.
            TotalCC_Ele = TotalCC_NPP * TotalCC_Ele_Per / 100

            'Option of capital cost of electric generation given by the User
            NoCCPer = False 'Checks weather all capital cost are Nothing
            TotalPer = 0    'Checks weather sum of all per cost = 100%
            For nsNPP = 1 To N_Const
                If IsNothing(CC_Ele_Per(nsNPP)) Then NoCCPer = True
                TotalPer = TotalPer + CC_Ele_Per(nsNPP)
            Next
            ' TotalPer is a Short, so the sum is rounded when stored; a fractional total such as
            ' 25.5 can never match and always triggers the even redistribution.
            If TotalPer <> TotalCC_Ele_Per Then NoCCPer = True
            'Computes the Total Capital Cost Of Electricity Generating Utility To Reach 100%
            If NoCCPer Then
                nnpvar1 = 0
                For nsNPP = 1 To N_Const
                    If nsNPP <> N_Const Then
                        ' Each construction year but the last gets the rounded even share and the
                        ' last year takes the remainder, so the years always sum to
                        ' TotalCC_Ele_Per. Example: 25 over 3 years gives Round(8.33) = 8, 8, then
                        ' 25 - 16 = 9.
                        CC_Ele_Per(nsNPP) = System.Math.Round(TotalCC_Ele_Per / N_Const, 0)
                        nnpvar1 = nnpvar1 + CC_Ele_Per(nsNPP)
                    End If
                    If nsNPP = N_Const Then CC_Ele_Per(nsNPP) = System.Math.Round(TotalCC_Ele_Per - nnpvar1, 0)
                Next
            End If
            CCStore_NPP = True

            'Annual O&M Costs
            If OptOMC_NPP = 0 Then
                'Operating &Maintainance Cost
                If IsNumeric(.FGDetNPP.Item(1, 9).Value) Then SpOMCost_NPP = CSng(.FGDetNPP.Item(1, 9).Value / 100)
                If Not IsNumeric(.FGDetNPP.Item(1, 9).Value) Then SpOMCost_NPP = 0.0
                If Power_E <> 0 Then
                    ' True only when the plant rate is non-zero and the electric utility rate is
                    ' 0; Cancel keeps the electric rate at 0.
                    If SpOMCost_NPP <> SpOMCost_NPP_Ele And SpOMCost_NPP_Ele = 0.0 Then
                        Reply = MsgBox("Routine O&M cost for electricity generating utility is '0'" & Chr(13) & "Do you want to change the O&M cost of electricity generating utility to" & Str(SpOMCost_NPP * 100) & "%?" & Chr(13) & Chr(13) & "Press 'OK' to change." & Chr(13) & "Press 'Cancel' to retain O&M cost as '0'.", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "O&M cost clarification")
                        If Reply = MsgBoxResult.Ok Then SpOMCost_NPP_Ele = SpOMCost_NPP
                    End If
                End If
                Calculate_OMCost_BlockEst_NPP(SpOMCost_NPP, SpRfurCost_NPP, SpOMCost_NPP_Ele, _
                                              SpOMCost_NPP_Desal, SpOMCost_NPP_DH, SpOMCost_NPP_IH, _
                                              SpRfurCost_NPP_Ele, SpRfurCost_NPP_Desal, _
                                              SpRfurCost_NPP_DH, SpRfurCost_NPP_IH)
            End If
            ' The store flag is set even when the block estimate is skipped.
            OMCStore_NPP = True


            'Annual Decommissioning costs
            If OptDCC_NPP = 0 Then  'Using Block Estimate
                ' Percentage entered, stored as a fraction, as for O&M.
                If IsNumeric(.FGDetNPP.Item(1, 10).Value) Then SpDCCost_NPP = CSng(.FGDetNPP.Item(1, 10).Value / 100)
                If Not IsNumeric(.FGDetNPP.Item(1, 10).Value) Then SpDCCost_NPP = 0.0
                Calculate_DCCost_BlockEst_NPP(SpDCCost_NPP, SpDCCost_NPP_Ele, SpDCCost_NPP_Desal, SpDCCost_NPP_DH, SpDCCost_NPP_IH)
            End If
            DCStore_NPP = True

        End With 'frmMainPage

    End Sub

    ''' <summary>
    ''' Reads the O&amp;M screen for the hydrogen generation plant and computes its O&amp;M costs by
    ''' block estimate or from annual heads.
    ''' </summary>
    Public Sub Store_OM_H2GP()

        Dim nih2 As Short

        With frmOMCost
            'Annual O&M Costs
            'O&M procedures
            'Opt Period
            NoOpt = True
            ' If several options are checked the last one wins; with none checked only a warning
            ' is shown and OptOMC_H2GP keeps its previous value.
            For nih2 = 0 To .OptOMC.Count - 1
                If .OptOMC(nih2).Checked Then
                    OptOMC_H2GP = nih2
                    NoOpt = False
                End If
            Next nih2
            If NoOpt = True Then Call WarnMessageB("providing O&M data")
            'Opt for energy costs in O&M
            OMECostVal_H2GP = .chkOMECost.CheckState
            'Opt for calculating energy cost for H2 plant
            NoOpt = True
            For nih2 = 0 To .OptECost.Count - 1
                If .OptECost(nih2).Checked Then
                    OptECostCal_H2GP = nih2
                    NoOpt = False
                End If
            Next nih2
            ' With no energy-cost option checked the first option is used.
            If NoOpt = True Then OptECostCal_H2GP = 0

            If OptOMC_H2GP = 0 Then  'Using Block Estimate
                'Specific O&M Costs
                If .TxtOMBlockEst.Text = "" Or IsNothing(.TxtOMBlockEst.Text) Or IsDBNull(.TxtOMBlockEst.Text) Or Not IsNumeric(.TxtOMBlockEst.Text) Then Call WarnMessageA("specifica O&M cost")
                If IsNumeric(.TxtOMBlockEst.Text) Then SpOMCost_H2GP = CSng(Val(.TxtOMBlockEst.Text) / 100)
                If Not IsNumeric(.TxtOMBlockEst.Text) Then SpOMCost_H2GP = 0.0
                'Specific Refurbishment Costses
                If .TxtRefBlockEst.Text = "" Or IsNothing(.TxtRefBlockEst.Text) Or IsDBNull(.TxtRefBlockEst.Text) Or Not IsNumeric(.TxtRefBlockEst.Text) Then Call WarnMessageA("specifica refurbishment cost")
                If IsNumeric(.TxtRefBlockEst.Text) Then SpRfurCost_H2GP = CSng(Val(.TxtRefBlockEst.Text) / 100)
                If Not IsNumeric(.TxtRefBlockEst.Text) Then SpRfurCost_H2GP = 0.0
                'Specific Energey Costs
                If .TxtOMEcost.Text = "" Or IsNothing(.TxtOMEcost.Text) Or IsDBNull(.TxtOMEcost.Text) Or Not IsNumeric(.TxtOMEcost.Text) Then Call WarnMessageA("Operating cost for energy consumption")
                If IsNumeric(.TxtOMEcost.Text) Then OMECost_H2GP = CSng(Val(.TxtOMEcost.Text))
                If Not IsNumeric(.TxtOMEcost.Text) Then OMECost_H2GP = 0.0
                ' A CheckState of 1 means the energy-cost box is checked.
                If OMECostVal_H2GP = 1 Then
                    ' The grids are formatted and filled only while the frame is hidden, so values
                    ' the user edited in a visible frame are not overwritten.
                    If Not .FrameOMH2.Visible Then
                        'Initialize values of energy rates
                        Module1OMCost.Format_FGOMH2GParam()
                        Module1OMCost.Fill_FGOMH2GParam()
                    End If
                    'Store energy rates
                    Store_FGOMH2GParam()
                    'Computes the Energy cost
                    Calculate_OM_H2GCost()
                    If Not .FrameOMH2.Visible Then
                        'Initialize values energy consumption
                        Format_FGOMH2GC()
                        Fill_FGOMH2GC()
                    End If
                    'Stores the Energy cost of Making Hydrogen
                    Store_FGOMH2GC()
                End If
                'Compute operating Cost
                Calculate_OMCost_BlockEst_H2GP(SpOMCost_H2GP, SpRfurCost_H2GP, OMECost_H2GP)
            End If

            ' Every year needs at least one minor head; the year shown is the index plus
            ' Y_OpStart_NPP, so index 0 is the first operating year.
            If OptOMC_H2GP = 1 Then  'Annual O&M Costs
                'Check if all the inputs are given
                If nmhom < 1 Then Call WarnMessageA("annual O&M cost") 'Total no. of major heads
                For nih2 = 0 To nmhom - 1
                    If nshom(nih2) < 1 Then Call WarnMessageA("minor heads for year " & Str(nih2 + Y_OpStart_NPP))
                Next nih2
                Store_OMHeads(Iplant)  'Stores annual O&M costs from the Sheet 'OMDetails'
            End If
        End With 'frmOMCost
        ' Set even after warnings, so later steps treat the O&M data as stored.
        OMCStore_H2GP = True

    End Sub

    ''' <summary>
    ''' Same steps as Store_OM_H2GP but for the hydrogen storage globals; both read the same
    ''' frmOMCost controls.
    ''' </summary>
    Public Sub Store_OM_H2S()

        Dim nih2 As Short

        'Calls  Sub Format_FGOMH2SParam, Fill_FGOMH2SParam, Store_FGOMH2SParam, Calculate_OM_H2SCost
        '       Format_FGOMH2SC, Calculate_OMCost_BlockEst_H2S, Fill_FGOMH2SC, Store_FGOMH2SC
        '       Store_OMHeads

        With frmOMCost
            'Annual O&M Costs
            'O&M procedures
            'Opt Period
            NoOpt = True
            For nih2 = 0 To .OptOMC.Count - 1
                If .OptOMC(nih2).Checked Then
                    OptOMC_H2S = nih2
                    NoOpt = False
                End If
            Next nih2
            If NoOpt = True Then Call WarnMessageB("providing O&M data")
            'Opt for energy costs in O&M
            OMECostVal_H2S = .chkOMECost.CheckState
            'Opt for calculating energy cost
            NoOpt = True
            For nih2 = 0 To .OptECost.Count - 1
                If .OptECost(nih2).Checked Then
                    OptECostCal_H2S = nih2
                    NoOpt = False
                End If
            Next nih2
            If NoOpt = True Then OptECostCal_H2S = 0

            If OptOMC_H2S = 0 Then  'Using Block Estimate
                'Specific O&M Costs
                If .TxtOMBlockEst.Text = "" Or IsNothing(.TxtOMBlockEst.Text) Or IsDBNull(.TxtOMBlockEst.Text) Or Not IsNumeric(.TxtOMBlockEst.Text) Then Call WarnMessageA("specific O&M cost")
                If IsNumeric(.TxtOMBlockEst.Text) Then SpOMCost_H2S = CSng(Val(.TxtOMBlockEst.Text) / 100)
                If Not IsNumeric(.TxtOMBlockEst.Text) Then SpOMCost_H2S = 0.0
                'Specific Refurbishment Costses
                If .TxtRefBlockEst.Text = "" Or IsNothing(.TxtRefBlockEst.Text) Or IsDBNull(.TxtRefBlockEst.Text) Or Not IsNumeric(.TxtRefBlockEst.Text) Then Call WarnMessageA("specific refurbishment cost")
                If IsNumeric(.TxtRefBlockEst.Text) Then SpRfurCost_H2S = CSng(Val(.TxtRefBlockEst.Text) / 100)
                If Not IsNumeric(.TxtRefBlockEst.Text) Then SpRfurCost_H2S = 0.0
                'Specific Energey Costs
                If .TxtOMEcost.Text = "" Or IsNothing(.TxtOMEcost.Text) Or IsDBNull(.TxtOMEcost.Text) Or Not IsNumeric(.TxtOMEcost.Text) Then Call WarnMessageA("Operating cost for energy consumption")
                If IsNumeric(.TxtOMEcost.Text) Then OMECost_H2S = CSng(Val(.TxtOMEcost.Text))
                If Not IsNumeric(.TxtOMEcost.Text) Then OMECost_H2S = 0.0
                If OMECostVal_H2S = 1 Then
                    If Not .FrameOMH2.Visible Then
                        'Initialize values of energy rates
                        Module1OMCost.Format_FGOMH2SParam()
                        Module1OMCost.Fill_FGOMH2SParam()
                    End If
                    'Store energy rates
                    Store_FGOMH2SParam()
                    'Computes the Energy cost
                    Calculate_OM_H2SCost()
                    If Not .FrameOMH2.Visible Then
                        'Initialize values of energy consumption
                        Format_FGOMH2SC()
                        Fill_FGOMH2SC()
                    End If
                    'Stores the Energy cost of Making Hydrogen
                    Store_FGOMH2SC()
                End If
                'Compute operating Cost
                Calculate_OMCost_BlockEst_H2S(SpOMCost_H2S, SpRfurCost_H2S, OMECost_H2S)
            End If

            If OptOMC_H2S = 1 Then  'Annual O&M Costs
                'Check if all the inputs are given
                If nmhom < 1 Then Call WarnMessageA("annual O&M cost") 'Total no. of major heads
                For nih2 = 0 To nmhom - 1
                    If nshom(nih2) < 1 Then Call WarnMessageA("minor heads for year " & Str(nih2 + Y_OpStart_NPP))
                Next nih2
                Store_OMHeads(Iplant)  'Stores annual O&M costs from the Sheet 'OMDetails'
            End If
        End With 'frmOMCost
        OMCStore_H2S = True

    End Sub

End Module
