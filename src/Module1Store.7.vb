Imports Microsoft.Office.Interop
Partial Module Module1Store
    ''' <summary>
    ''' Copies the O&amp;M and refurbishment costs for each utility from grid FGOMOU on frmOMCost
    ''' into module variables. Row 1 holds O&amp;M costs and row 2 holds refurbishment costs.
    ''' Columns 0 to 3 match the flags NPPOthUtil(1) to NPPOthUtil(4): electricity, desalination,
    ''' district heating and industrial heating. A flag of 1 reads the cell, a flag of 0 forces the
    ''' cost to zero, and any other flag value leaves the variable as it was.
    ''' </summary>
    Public Sub Store_FGOMOU()
        With frmOMCost
            Dim err As String
            If NPPOthUtil(1) = 1 Then
                If IsNumeric(.FGOMOU(1, 0).Value) Then
                    ' Cells are typed as percentages and stored as fractions, so 2.5 in the grid
                    ' becomes 0.025.
                    SpOMCost_NPP_Ele = .FGOMOU(1, 0).Value / 100.0
                ElseIf IsNothing(.FGOMOU(1, 0).Value) Or IsDBNull(.FGOMOU(1, 0).Value) Or Not IsNumeric(.FGOMOU(1, 0).Value) Then
                    err = "specific O&M cost for electricity generating utility"
                    WarnMessageA(err)
                    SpOMCost_NPP_Ele = 0
                End If
            End If
            ' A disabled utility always gets zero cost, even if its grid cell still holds an
            ' earlier value.
            If NPPOthUtil(1) = 0 Then SpOMCost_NPP_Ele = 0
            If NPPOthUtil(2) = 1 Then
                If IsNumeric(.FGOMOU(1, 1).Value) Then
                    SpOMCost_NPP_Desal = .FGOMOU(1, 1).Value / 100.0
                ElseIf IsNothing(.FGOMOU(1, 1).Value) Or IsDBNull(.FGOMOU(1, 1).Value) Or Not IsNumeric(.FGOMOU(1, 1).Value) Then
                    err = "specific O&M cost for desalination utility"
                    WarnMessageA(err)
                    SpOMCost_NPP_Desal = 0
                End If
            End If
            If NPPOthUtil(2) = 0 Then SpOMCost_NPP_Desal = 0
            If NPPOthUtil(3) = 1 Then
                If IsNumeric(.FGOMOU(1, 2).Value) Then
                    SpOMCost_NPP_DH = .FGOMOU(1, 2).Value / 100.0
                ElseIf IsNothing(.FGOMOU(1, 2).Value) Or IsDBNull(.FGOMOU(1, 2).Value) Or Not IsNumeric(.FGOMOU(1, 2).Value) Then
                    err = "specific O&M cost for district heating utility"
                    WarnMessageA(err)
                    SpOMCost_NPP_DH = 0
                End If
            End If
            If NPPOthUtil(3) = 0 Then SpOMCost_NPP_DH = 0
            If NPPOthUtil(4) = 1 Then
                If IsNumeric(.FGOMOU(1, 3).Value) Then
                    SpOMCost_NPP_IH = .FGOMOU(1, 3).Value / 100.0
                ElseIf IsNothing(.FGOMOU(1, 3).Value) Or IsDBNull(.FGOMOU(1, 3).Value) Or Not IsNumeric(.FGOMOU(1, 3).Value) Then
                    err = "specific O&M cost for industrial heating utility"
                    WarnMessageA(err)
                    SpOMCost_NPP_IH = 0
                End If
            End If
            If NPPOthUtil(4) = 0 Then SpOMCost_NPP_IH = 0
            ' Refurbishment costs use the same flag-to-column mapping as the O&M costs above, one
            ' grid row lower, and the same percent-to-fraction scaling.
            If NPPOthUtil(1) = 1 Then
                If IsNumeric(.FGOMOU(2, 0).Value) Then
                    SpRfurCost_NPP_Ele = .FGOMOU(2, 0).Value / 100.0
                ElseIf IsNothing(.FGOMOU(2, 0).Value) Or IsDBNull(.FGOMOU(2, 0).Value) Or Not IsNumeric(.FGOMOU(2, 0).Value) Then
                    err = "specific refurbishment cost for electricity generating utility"
                    WarnMessageA(err)
                    SpRfurCost_NPP_Ele = 0
                End If
            End If
            If NPPOthUtil(1) = 0 Then SpRfurCost_NPP_Ele = 0
            If NPPOthUtil(2) = 1 Then
                If IsNumeric(.FGOMOU(2, 1).Value) Then
                    SpRfurCost_NPP_Desal = .FGOMOU(2, 1).Value / 100.0
                ElseIf IsNothing(.FGOMOU(2, 1).Value) Or IsDBNull(.FGOMOU(2, 1).Value) Or Not IsNumeric(.FGOMOU(2, 1).Value) Then
                    err = "specific refurbishment cost for desalination utility"
                    WarnMessageA(err)
                    SpRfurCost_NPP_Desal = 0
                End If
            End If
            If NPPOthUtil(2) = 0 Then SpRfurCost_NPP_Desal = 0
            If NPPOthUtil(3) = 1 Then
                If IsNumeric(.FGOMOU(2, 2).Value) Then
                    SpRfurCost_NPP_DH = .FGOMOU(2, 2).Value / 100.0
                ElseIf IsNothing(.FGOMOU(2, 2).Value) Or IsDBNull(.FGOMOU(2, 2).Value) Or Not IsNumeric(.FGOMOU(2, 2).Value) Then
                    err = "specific refurbishment cost for district heating utility"
                    WarnMessageA(err)
                    SpRfurCost_NPP_DH = 0
                End If
            End If
            If NPPOthUtil(3) = 0 Then SpRfurCost_NPP_DH = 0
            If NPPOthUtil(4) = 1 Then
                If IsNumeric(.FGOMOU(2, 3).Value) Then
                    SpRfurCost_NPP_IH = .FGOMOU(2, 3).Value / 100.0
                ElseIf IsNothing(.FGOMOU(2, 3).Value) Or IsDBNull(.FGOMOU(2, 3).Value) Or Not IsNumeric(.FGOMOU(2, 3).Value) Then
                    err = "specific refurbishment cost for industrial heating utility"
                    WarnMessageA(err)
                    SpRfurCost_NPP_IH = 0
                End If
            End If
            If NPPOthUtil(4) = 0 Then SpRfurCost_NPP_IH = 0
        End With
    End Sub
    ''' <summary>
    ''' Reads hydrogen transport data from frmTechDetHEEP: which OptPTData button is chosen, and the
    ''' values in column 1 of grid FGPLDet. Each field is first checked and warned about, then
    ''' stored in a separate step. A bad cell therefore both warns and leaves the variable at zero,
    ''' and storing does not stop at the first warning.
    ''' </summary>
    Public Sub Store_FGPLDet()
        Dim i As Int16
        Dim err As String
        With (frmTechDetHEEP)
            ' NoOpt starts True and stays True only if no button is checked. If several are
            ' checked, H2PTData keeps the highest checked index because the loop overwrites it.
            NoOpt = True
            For i = 0 To .OptPTData.Count - 1
                If .OptPTData(i).Checked Then
                    H2PTData = i
                    NoOpt = False
                End If
            Next
            If NoOpt = True Then
                err = "calculating transportation parameters"
                ' A missing transport choice is reported through WarnMessageB, not WarnMessageA as
                ' the field values are.
                WarnMessageB(err)
            End If
            If .FGPLDet(1, 0).Value = Nothing Or Not IsNumeric(.FGPLDet(1, 0).Value) Then
                err = "distance for transportation"
                WarnMessageA(err)
            End If
            ' Distance is scaled by 1000, so 150 in the grid gives 150000. CSng narrows the Double
            ' product to Single for H2TransDist.
            If IsNumeric(.FGPLDet(1, 0).Value) Then H2TransDist = CSng(.FGPLDet(1, 0).Value * 1000.0)
            If Not IsNumeric(.FGPLDet(1, 0).Value) Then H2TransDist = 0
            ' Pipe diameter, friction factor, transport temperature, delivery pressure and inlet
            ' pressure are warned about only when option 0 is checked. Their values are still
            ' stored whatever option is chosen, and are zero when the cell is not numeric.
            If .OptPTData(0).Checked Then
                If .FGPLDet(1, 1).Value = Nothing Or Not IsNumeric(.FGPLDet(1, 1).Value) Then
                    err = "pipe diameter"
                    WarnMessageA(err)
                End If
            End If
            If IsNumeric(.FGPLDet(1, 1).Value) Then H2PipeDia = .FGPLDet(1, 1).Value
            If Not IsNumeric(.FGPLDet(1, 1).Value) Then H2PipeDia = 0
            If .OptPTData(0).Checked Then
                If .FGPLDet(1, 2).Value = Nothing Or Not IsNumeric(.FGPLDet(1, 2).Value) Then
                    err = "friction factor"
                    WarnMessageA(err)
                End If
            End If
            If IsNumeric(.FGPLDet(1, 2).Value) Then H2FricFact = .FGPLDet(1, 2).Value
            If Not IsNumeric(.FGPLDet(1, 2).Value) Then H2FricFact = 0
            If .OptPTData(0).Checked Then
                If .FGPLDet(1, 3).Value = Nothing Or Not IsNumeric(.FGPLDet(1, 3).Value) Then
                    err = "temperature during transportation"
                    WarnMessageA(err)
                End If
            End If
            If IsNumeric(.FGPLDet(1, 3).Value) Then H2TransTemp = .FGPLDet(1, 3).Value
            If Not IsNumeric(.FGPLDet(1, 3).Value) Then H2TransTemp = 0
            If .OptPTData(0).Checked Then
                If .FGPLDet(1, 4).Value = Nothing Or Not IsNumeric(.FGPLDet(1, 4).Value) Then
                    err = "delivery pressure"
                    WarnMessageA(err)
                End If
            End If
            ' Both pressures are scaled by 1000000, so 7 in the grid gives 7000000 before the CSng
            ' narrowing.
            If IsNumeric(.FGPLDet(1, 4).Value) Then H2TransPrDel = CSng(.FGPLDet(1, 4).Value * 1000000.0)
            If Not IsNumeric(.FGPLDet(1, 4).Value) Then H2TransPrDel = 0
            If .OptPTData(0).Checked Then
                If .FGPLDet(1, 5).Value = Nothing Or Not IsNumeric(.FGPLDet(1, 5).Value) Then
                    err = "inlet pressure for transportation"
                    WarnMessageA(err)
                End If
            End If
            If IsNumeric(.FGPLDet(1, 5).Value) Then H2TransPres = CSng(.FGPLDet(1, 5).Value * 1000000.0)
            If Not IsNumeric(.FGPLDet(1, 5).Value) Then H2TransPres = 0
            ' Compressor power is checked whichever transport option is selected, unlike the
            ' pipe-related fields above.
            If .FGPLDet(1, 6).Value = Nothing Or Not IsNumeric(.FGPLDet(1, 6).Value) Then
                err = "transportation compressor power"
                WarnMessageA(err)
            End If
            If IsNumeric(.FGPLDet(1, 6).Value) Then H2TranPower = .FGPLDet(1, 6).Value
            If Not IsNumeric(.FGPLDet(1, 6).Value) Then H2TranPower = 0
        End With
    End Sub
    ''' <summary>
    ''' Reads NPP technical data from column 1 of grid FGTDNPP on frmTechDetHEEP. Unlike the other
    ''' store routines in this module, a missing or non-numeric cell only raises a warning. The
    ''' target variable keeps whatever value it held before, instead of being reset to zero.
    ''' </summary>
    Public Sub Store_FGTDNPP()
        Dim err As String
        With (frmTechDetHEEP)
            If .FGTDNPP(1, 0).Value = Nothing Or Not IsNumeric(.FGTDNPP(1, 0).Value) Then
                err = "installed power of NPP"
                WarnMessageA(err)
            Else
                ' Inside the Else branch the cell has already passed the numeric test, so the
                ' value is stored as typed.
                If IsNumeric(.FGTDNPP(1, 0).Value) Then Power_Th = .FGTDNPP(1, 0).Value
                If Not IsNumeric(.FGTDNPP(1, 0).Value) Then Power_Th = 0
            End If
            If .FGTDNPP(1, 1).Value = Nothing Or Not IsNumeric(.FGTDNPP(1, 1).Value) Then
                err = "thermal efficiency of NPP"
                WarnMessageA(err)
            Else
                ' Efficiency, capacity factor and availability factor are typed as percentages and
                ' divided by 100, so 33 becomes 0.33.
                If IsNumeric(.FGTDNPP(1, 1).Value) Then Efficiency_NPP = .FGTDNPP(1, 1).Value / 100
                If Not IsNumeric(.FGTDNPP(1, 1).Value) Then Efficiency_NPP = 0
            End If
            ' Electrical power is taken straight from the cell, with no numeric check and no
            ' warning, unlike the neighbouring rows.
            Power_E = .FGTDNPP(1, 2).Value
            If .FGTDNPP(1, 3).Value = Nothing Or Not IsNumeric(.FGTDNPP(1, 3).Value) Then
                err = "capacity factor of NPP"
                WarnMessageA(err)
            Else
                If IsNumeric(.FGTDNPP(1, 3).Value) Then CapFactor_NPP = .FGTDNPP(1, 3).Value / 100
                If Not IsNumeric(.FGTDNPP(1, 3).Value) Then CapFactor_NPP = 0
            End If
            If .FGTDNPP(1, 4).Value = Nothing Or Not IsNumeric(.FGTDNPP(1, 4).Value) Then
                err = "availability factor of NPP"
                WarnMessageA(err)
            Else
                If IsNumeric(.FGTDNPP(1, 4).Value) Then AvailFactor_NPP = .FGTDNPP(1, 4).Value / 100
                If Not IsNumeric(.FGTDNPP(1, 4).Value) Then AvailFactor_NPP = 0
            End If
            ' Only IsNumeric is tested for the thermal power for H2 generation, with no separate
            ' comparison to Nothing as in the rows above. A valid value is stored unscaled.
            If Not IsNumeric(.FGTDNPP(1, 5).Value) Then
                err = "thermal power for H2 generation"
                WarnMessageA(err)
            Else
                If IsNumeric(.FGTDNPP(1, 5).Value) Then PowerThforH2Gen = .FGTDNPP(1, 5).Value
                If Not IsNumeric(.FGTDNPP(1, 5).Value) Then PowerThforH2Gen = 0
            End If
        End With
    End Sub
End Module
