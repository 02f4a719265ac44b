Option Strict Off
Option Explicit On

Imports Microsoft.Office.Interop
Imports VB = Microsoft.VisualBasic
Imports System.Math
Partial Module Module1Store


#Region "FinancialData"
    ''' <summary>
    ''' The NPPOthUtil flags 1 to 4 select electricity, desalination, district heating and
    ''' industrial heating in turn.
    ''' </summary>
    Public Sub Store_FGDCOU()
        '---------------------------------------------------------------------------------------------------------------
        'Purpose  : Store the values from the frmDecomCost flexigrid into variables
        'Called by: cmdNext_Click
        'Calls    : WarnMessageA
        'Inputs   : 18 variables
        'Outputs  : 18 variables
        '---------------------------------------------------------------------------------------------------------------
        Dim Message As String
        With frmDecomCost
            If NPPOthUtil(1) = 1 Then
                'Specific Decommissioning cost of NPP /kWh(e) produced
                If IsNumeric(.FGDCOU(1, 0).Value) Then
                    ' The grid entry is divided by 100 before storing, so an entry of 2.5 stores
                    ' 0.025; the same scaling is used for all four utilities.
                    SpDCCost_NPP_Ele = .FGDCOU(1, 0).Value / 100
                ElseIf IsNothing(.FGDCOU(1, 0).Value) Or (IsDBNull(.FGDCOU(1, 0).Value)) Or Not IsNumeric(.FGDCOU(1, 0).Value) Then
                    Message = "specific O&M cost for electricity generating utility"
                    WarnMessageA(Message)
                    SpDCCost_NPP_Ele = 0
                End If
            End If
            ' A cleared utility flag forces the cost to zero so a value from an earlier pass is
            ' not carried over; flag values other than 0 or 1 leave the variable unchanged.
            If NPPOthUtil(1) = 0 Then SpDCCost_NPP_Ele = 0

            ' Each utility is checked on its own flag, so any mix of the four can be active in one
            ' pass.
            If NPPOthUtil(2) = 1 Then
                'Specific Decommissioning Cost of NPP /m3 of desalinated water produced
                If IsNumeric(.FGDCOU(1, 1).Value) Then
                    SpDCCost_NPP_Desal = .FGDCOU(1, 1).Value / 100
                ElseIf IsNothing(.FGDCOU(1, 1).Value) Or (IsDBNull(.FGDCOU(1, 1).Value)) Or Not IsNumeric(.FGDCOU(1, 1).Value) Then
                    Message = "specific O&M cost for desalination utility"
                    WarnMessageA(Message)
                    SpDCCost_NPP_Desal = 0
                End If
            End If
            If NPPOthUtil(2) = 0 Then SpDCCost_NPP_Desal = 0

            If NPPOthUtil(3) = 1 Then
                'Specific Decommissioning Cost of NPP /GJ = 0.0036 /kWh(th) produced
                If IsNumeric(.FGDCOU(1, 2).Value) Then
                    SpDCCost_NPP_DH = .FGDCOU(1, 2).Value / 100
                ElseIf IsNothing(.FGDCOU(1, 2).Value) Or (IsDBNull(.FGDCOU(1, 2).Value)) Or Not IsNumeric(.FGDCOU(1, 2).Value) Then
                    Message = "specific O&M cost for district heating utility"
                    WarnMessageA(Message)
                    SpDCCost_NPP_DH = 0
                End If
            End If
            If NPPOthUtil(3) = 0 Then SpDCCost_NPP_DH = 0

            If NPPOthUtil(4) = 1 Then
                'Specific Decommissioning Cost of NPP /GJ = 0.0036 /kWh(th) produced
                If IsNumeric(.FGDCOU(1, 3).Value) Then
                    SpDCCost_NPP_IH = .FGDCOU(1, 3).Value / 100
                ElseIf IsNothing(.FGDCOU(1, 3).Value) Or (IsDBNull(.FGDCOU(1, 3).Value)) Or Not IsNumeric(.FGDCOU(1, 3).Value) Then
                    Message = "specific O&M cost for industrial heating utility"
                    WarnMessageA(Message)
                    SpDCCost_NPP_IH = 0
                End If
            End If
            If NPPOthUtil(4) = 0 Then SpDCCost_NPP_IH = 0
        End With

    End Sub
#End Region

#Region "OperationMaintenanceCosts"
    ''' <summary>
    ''' The cells are copied as they stand and summed. Unlike the Param routines, this routine makes
    ''' no numeric check and gives no warning.
    ''' </summary>
    Public Sub Store_FGOMH2GC()
        '---------------------------------------------------------------------------------------------------------------
        'Purpose  : Store the values from the frmOMCost flexigrid into variables, for the H2G process. Since they are 
        '           the same for liquid and gas storage and transfer, store them together.
        'Called by: cmdNext_Click
        'Calls    : WarnMessageA
        'Inputs   : 2 variables
        'Outputs  : 2 variables
        '---------------------------------------------------------------------------------------------------------------
        Dim Message As String
        With frmOMCost
            'Other O&M costs for all types
            H2GOMTheCost = .FGOMH2C(1, 0).Value
            H2GOMEleCost = .FGOMH2C(1, 1).Value
            OMECost_H2GP = H2GOMTheCost + H2GOMEleCost
        End With

    End Sub
    Public Sub Store_FGOMH2GParam()
        '---------------------------------------------------------------------------------------------------------------
        'Purpose  : Store the values from the frmOMCost flexigrid into variables, for the H2G process. Since they are 
        '           the same for liquid and gas storage and transfer, store them together.
        'Called by: cmdNext_Click
        'Calls    : WarnMessageA
        'Inputs   : 2 variables
        'Outputs  : 2 variables
        '---------------------------------------------------------------------------------------------------------------
        Dim Message As String
        With frmOMCost

            ' With H2GPLoc = 0 no thermal energy is bought, so the thermal rate is zero and its
            ' cell is not read.
            If H2GPLoc = 0 Then H2GOMThER = 0

            If H2GPLoc = 1 Then
                'Rate of Purchase of Thermal Energy
                If IsNumeric(.FGOMH2Param(1, 0).Value) Then
                    H2GOMThER = .FGOMH2Param(1, 0).Value
                ElseIf IsNothing(.FGOMH2Param(1, 0).Value) Or (IsDBNull(.FGOMH2Param(1, 0).Value)) Or Not IsNumeric(.FGOMH2Param(1, 0).Value) Then
                    Message = "rate of purchase of thermal energy"
                    WarnMessageA(Message)
                    H2GOMThER = 0
                End If
            End If

            If H2GPLoc = 0 Then
                ' Electricity is priced only when the hydrogen plant's demand, scaled by NU_H2GP,
                ' exceeds the nuclear plant's output scaled by NU_NPP. For example, 100 x 0.9 = 90
                ' against 80 x 1 = 80 means purchase, so the rate is read.
                If (H2GP_TotalEnergy_E * NU_H2GP) > (Power_E * NU_NPP) Then
                    'Rate of Purchase of Electricity
                    If IsNumeric(.FGOMH2Param(1, 1).Value) Then
                        H2GOMEleR = .FGOMH2Param(1, 1).Value
                    ElseIf IsNothing(.FGOMH2Param(1, 1).Value) Or (IsDBNull(.FGOMH2Param(1, 1).Value)) Or Not IsNumeric(.FGOMH2Param(1, 1).Value) Then
                        Message = "rate of purchase of electricity"
                        WarnMessageA(Message)
                        H2GOMEleR = 0
                    End If
                End If
                ' This uses <= against the > above, so exactly one of the two runs; equal totals
                ' count as no purchase and store zero.
                If (H2GP_TotalEnergy_E * NU_H2GP) <= (Power_E * NU_NPP) Then H2GOMEleR = 0
            End If

            ' With H2GPLoc = 1 the electricity rate is always read, whatever the energy balance.
            If H2GPLoc = 1 Then
                'Rate of Purchase of Electricity
                If IsNumeric(.FGOMH2Param(1, 1).Value) Then
                    H2GOMEleR = .FGOMH2Param(1, 1).Value
                ElseIf IsNothing(.FGOMH2Param(1, 1).Value) Or (IsDBNull(.FGOMH2Param(1, 1).Value)) Or Not IsNumeric(.FGOMH2Param(1, 1).Value) Then
                    Message = "rate of purchase of electricity"
                    WarnMessageA(Message)
                    H2GOMEleR = 0
                End If
            End If
        End With

    End Sub

    Public Sub Store_FGOMH2SC()
        '---------------------------------------------------------------------------------------------------------------
        'Purpose  : Store the values from the frmOMCost flexigrid into variables, for the H2S process. 
        'Called by: cmdNext_Click
        'Calls    : WarnMessageA
        'Inputs   : 2 variables
        'Outputs  : 2 variables
        '---------------------------------------------------------------------------------------------------------------
        Dim Message As String
        With frmOMCost
            ' Methods 0 and 1 read the same three cells and sum them; other method values leave
            ' all storage costs unchanged.
            If H2StoreMethod = 0 Then
                ' The values are copied unchecked, so the sum relies on every cell holding a
                ' number.
                H2SOMTheCost = .FGOMH2C(1, 0).Value
                H2SOMEleCost = .FGOMH2C(1, 1).Value
                H2SOMCWCost = .FGOMH2C(1, 2).Value
                ' The total is the plain sum of the three costs. For example, 10 + 5 + 2 = 17.
                OMECost_H2S = H2SOMTheCost + H2SOMEleCost + H2SOMCWCost
            ElseIf H2StoreMethod = 1 Then
                H2SOMTheCost = .FGOMH2C(1, 0).Value
                H2SOMEleCost = .FGOMH2C(1, 1).Value
                H2SOMCWCost = .FGOMH2C(1, 2).Value
                OMECost_H2S = H2SOMTheCost + H2SOMEleCost + H2SOMCWCost
            ElseIf H2StoreMethod = 2 Then
                ' The hydride heating cost is taken only when H2GPLoc = 1, but the cooling cost is
                ' always taken, so the total can hold cooling alone.
                If H2GPLoc = 0 Then H2SHydHeatCost = 0
                If H2GPLoc = 1 Then H2SHydHeatCost = .FGOMH2C(1, 0).Value
                H2SHydCoolCost = .FGOMH2C(1, 1).Value
                OMECost_H2S = H2SHydHeatCost + H2SHydCoolCost
            End If
        End With

    End Sub
    Public Sub Store_FGOMH2SParam()
        '---------------------------------------------------------------------------------------------------------------
        'Purpose  : Store the values from the frmOMCost flexigrid into variables, for the H2S process. 
        'Called by: cmdNext_Click
        'Calls    : WarnMessageA
        'Inputs   : 2 variables
        'Outputs  : 2 variables
        '---------------------------------------------------------------------------------------------------------------
        Dim Message As String
        With frmOMCost

            ' Methods 0 and 1 share cell positions 0 to 2. Method 2 reuses positions 0 and 1 for
            ' hydride heating and cooling, so the meaning of a cell depends on the storage method.
            If H2StoreMethod = 0 Or H2StoreMethod = 1 Then
                If H2GPLoc = 0 Then H2SOMThER = 0

                If H2GPLoc = 1 Then
                    'Rate of Purchase of Thermal Energy
                    If IsNumeric(.FGOMH2Param(1, 0).Value) Then
                        H2SOMThER = .FGOMH2Param(1, 0).Value
                    ElseIf IsNothing(.FGOMH2Param(1, 0).Value) Or (IsDBNull(.FGOMH2Param(1, 0).Value)) Or Not IsNumeric(.FGOMH2Param(1, 0).Value) Then
                        Message = "rate of purchase of thermal energy"
                        WarnMessageA(Message)
                        H2SOMThER = 0
                    End If
                End If

                If H2GPLoc = 0 Then
                    ' Storage demand is added unscaled to the scaled generation demand. For
                    ' example, 100 x 0.9 + 15 = 105 against 100 x 1 = 100 means purchase.
                    If (H2GP_TotalEnergy_E * NU_H2GP + H2S_TotalEnergy_E) > (Power_E * NU_NPP) Then
                        'Rate of Purchase of Electricity
                        If IsNumeric(.FGOMH2Param(1, 1).Value) Then
                            H2SOMEleR = .FGOMH2Param(1, 1).Value
                        ElseIf IsNothing(.FGOMH2Param(1, 1).Value) Or (IsDBNull(.FGOMH2Param(1, 1).Value)) Or Not IsNumeric(.FGOMH2Param(1, 1).Value) Then
                            Message = "rate of purchase of electricity"
                            WarnMessageA(Message)
                            H2SOMEleR = 0
                        End If
                    End If
                    ' This is the complement of the test above, so every H2GPLoc = 0 pass sets
                    ' H2SOMEleR.
                    If (H2GP_TotalEnergy_E * NU_H2GP + H2S_TotalEnergy_E) <= (Power_E * NU_NPP) Then H2SOMEleR = 0
                End If

                If H2GPLoc = 1 Then
                    'Rate of Purchase of Electricity
                    If IsNumeric(.FGOMH2Param(1, 1).Value) Then
                        H2SOMEleR = .FGOMH2Param(1, 1).Value
                    ElseIf IsNothing(.FGOMH2Param(1, 1).Value) Or (IsDBNull(.FGOMH2Param(1, 1).Value)) Or Not IsNumeric(.FGOMH2Param(1, 1).Value) Then
                        Message = "rate of purchase of electricity"
                        WarnMessageA(Message)
                        H2SOMEleR = 0
                    End If
                End If

                'Rate of Purchase of Cooling Water
                If IsNumeric(.FGOMH2Param(1, 2).Value) Then
                    ' The cooling water rate is read for methods 0 and 1 whatever H2GPLoc is.
                    H2SOMCWR = .FGOMH2Param(1, 2).Value
                ElseIf IsNothing(.FGOMH2Param(1, 2).Value) Or (IsDBNull(.FGOMH2Param(1, 2).Value)) Or Not IsNumeric(.FGOMH2Param(1, 2).Value) Then
                    Message = "rate of purchase of cooling water"
                    WarnMessageA(Message)
                    H2SOMCWR = 0
                End If

            ElseIf H2StoreMethod = 2 Then

                ' Hydride heating is only bought when H2GPLoc = 1; otherwise its rate is zero.
                If H2GPLoc = 0 Then H2HydHeatR = 0

                If H2GPLoc = 1 Then
                    'Rate of Purchase of Thermal Energy
                    If IsNumeric(.FGOMH2Param(1, 0).Value) Then
                        H2HydHeatR = .FGOMH2Param(1, 0).Value
                    ElseIf IsNothing(.FGOMH2Param(1, 0).Value) Or (IsDBNull(.FGOMH2Param(1, 0).Value)) Or Not IsNumeric(.FGOMH2Param(1, 0).Value) Then
                        Message = "rate of purchase of thermal energy for hydride heating"
                        WarnMessageA(Message)
                        H2HydHeatR = 0
                    End If
                End If

                'Rate of Purchase of Cooling Water
                If IsNumeric(.FGOMH2Param(1, 1).Value) Then
                    H2HydCoolR = .FGOMH2Param(1, 1).Value
                ElseIf IsNothing(.FGOMH2Param(1, 1).Value) Or (IsDBNull(.FGOMH2Param(1, 1).Value)) Or Not IsNumeric(.FGOMH2Param(1, 1).Value) Then
                    Message = "rate of purchase of cooling water for hydride cooling"
                    WarnMessageA(Message)
                    H2HydCoolR = 0
                End If
            End If
        End With

    End Sub
    Public Sub Store_FGOMH2TC()
        '---------------------------------------------------------------------------------------------------------------
        'Purpose  : Store the values from the frmOMCost flexigrid into variables, for the H2T process. 
        'Called by: cmdNext_Click
        'Calls    : WarnMessageA
        'Inputs   : 2 variables
        'Outputs  : 2 variables
        '---------------------------------------------------------------------------------------------------------------
        Dim Message As String
        With frmOMCost
            ' Pipeline transport (0) uses one cell for electricity and vehicle transport (1) uses
            ' two cells, so position 0 changes meaning with H2TTy.
            If H2TTy = 0 Then
                H2TOMEleCost = .FGOMH2C(1, 0).Value
            ElseIf H2TTy = 1 Then
                TransVehDriverCost = .FGOMH2C(1, 0).Value
                TransVehFuelCost = .FGOMH2C(1, 1).Value
            End If
        End With

    End Sub
    Public Sub Store_FGOMH2TParam()
        '---------------------------------------------------------------------------------------------------------------
        'Purpose  : Store the values from the frmOMCost flexigrid into variables, for the H2T process. 
        'Called by: cmdNext_Click
        'Calls    : WarnMessageA
        'Inputs   : 2 variables
        'Outputs  : 2 variables
        '---------------------------------------------------------------------------------------------------------------
        Dim Message As String
        With frmOMCost

            If H2TTy = 0 Then
                If H2GPLoc = 0 Then
                    ' The transport energy is added unscaled to the scaled generation demand, as
                    ' in the storage test. For example, 100 x 0.9 + 20 = 110 against 100 means
                    ' purchase.
                    If (H2GP_TotalEnergy_E * NU_H2GP + H2T_TotalEnergy_E) > (Power_E * NU_NPP) Then
                        'Rate of Purchase of Electricity
                        If IsNumeric(.FGOMH2Param(1, 0).Value) Then
                            H2TOMEleR = .FGOMH2Param(1, 0).Value
                        ElseIf IsNothing(.FGOMH2Param(1, 0).Value) Or (IsDBNull(.FGOMH2Param(1, 0).Value)) Or Not IsNumeric(.FGOMH2Param(1, 0).Value) Then
                            Message = "rate of purchase of electricity"
                            WarnMessageA(Message)
                            H2TOMEleR = 0
                        End If
                    End If
                    ' This is the complement of the test above, so H2TOMEleR is always set when
                    ' H2GPLoc = 0.
                    If (H2GP_TotalEnergy_E * NU_H2GP + H2T_TotalEnergy_E) <= (Power_E * NU_NPP) Then H2TOMEleR = 0
                End If
                ' With H2GPLoc = 1 the transport electricity rate is always read from cell 0.
                If H2GPLoc = 1 Then
                    'Rate of Purchase of Electricity
                    If IsNumeric(.FGOMH2Param(1, 0).Value) Then
                        H2TOMEleR = .FGOMH2Param(1, 0).Value
                    ElseIf IsNothing(.FGOMH2Param(1, 0).Value) Or (IsDBNull(.FGOMH2Param(1, 0).Value)) Or Not IsNumeric(.FGOMH2Param(1, 0).Value) Then
                        Message = "rate of purchase of electricity"
                        WarnMessageA(Message)
                        H2TOMEleR = 0
                    End If
                End If

            ElseIf H2TTy = 1 Then

                'Rate of Hiring a Vehicle Driver
                If IsNumeric(.FGOMH2Param(1, 0).Value) Then
                    TransVehDriverR = .FGOMH2Param(1, 0).Value
                ElseIf IsNothing(.FGOMH2Param(1, 0).Value) Or (IsDBNull(.FGOMH2Param(1, 0).Value)) Or Not IsNumeric(.FGOMH2Param(1, 0).Value) Then
                    Message = "rate of hiring a vehicle driver"
                    WarnMessageA(Message)
                    TransVehDriverR = 0
                End If

                'Rate of Purchase of Vehicle Fuel
                If IsNumeric(.FGOMH2Param(1, 1).Value) Then
                    TransVehFuelR = .FGOMH2Param(1, 1).Value
                ElseIf IsNothing(.FGOMH2Param(1, 1).Value) Or (IsDBNull(.FGOMH2Param(1, 1).Value)) Or Not IsNumeric(.FGOMH2Param(1, 1).Value) Then
                    Message = "rate of purchase of vehicle fuel"
                    WarnMessageA(Message)
                    TransVehFuelR = 0
                End If
            End If
        End With

    End Sub

#End Region


End Module
