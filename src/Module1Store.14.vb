' Copies the user's choices and values from the O&M cost form (frmOMCost) and the technical
' details form (frmTechDetHEEP) into module-level variables for each part of the system: the
' nuclear plant, the H2 generation plant, H2 storage and H2 transport. Most routines first scan an
' option-button array for the checked index, warn if none is checked, then read text boxes or
' grids, call calculation routines and set a stored flag. Store_OMHeads moves the shared
' zero-based working arrays of annual O&M heads into one-based arrays for the part selected by its
' argument. NoOpt is reused as a scratch "nothing checked" marker by every scan. H2TTy, set by
' Store_TecDet_H2T, is read by Store_OM_H2T.
Partial Module Module1Store

    ''' <summary>
    ''' For H2 transport, option 0 takes block estimates from the text boxes and grids and computes
    ''' the cost. Option 1 checks the annual head counts and stores them through Store_OMHeads.
    ''' </summary>
    Public Sub Store_OM_H2T()
        ' The stored flag is cleared first and set again only at the very end, so it is true only
        ' after the whole routine has run.
        OMCStore_H2T = False                  'Clear O&M cost storage flag
        OMC_H2TVeh_Cal = True                 'Set H2T vehicle O&M cost calculation flag
        Dim kom As Short

        With frmOMCost

            'Check O&M cost option
            NoOpt = True
            ' The loop keeps the highest checked index. If nothing is checked, OptOMC_H2T keeps
            ' whatever value it held before, and the branches below act on that value.
            For kom = 0 To .OptOMC.Count - 1
                If .OptOMC(kom).Checked Then
                    OptOMC_H2T = kom
                    NoOpt = False
                End If
            Next kom
            If NoOpt = True Then WarnMessageB("providing O&M data")

            'Store economic cost check state
            OMECostVal_H2T = .chkOMECost.CheckState
            ' Besides the common value, the check state is kept in a separate copy for each
            ' transport type, so type 0 and type 1 each remember their own setting.
            If H2TTy = 0 Then OMECostVal_H2T_P = .chkOMECost.CheckState
            If H2TTy = 1 Then OMECostVal_H2T_V = .chkOMECost.CheckState

            'Check economic cost option
            NoOpt = True
            For kom = 0 To .OptECost.Count - 1
                If .OptECost(kom).Checked Then
                    OptECostCal_H2T = kom
                    NoOpt = False
                End If
            Next kom
            If NoOpt = True Then OptECostCal_H2T = 0    'assume 0 if unchecked, under the assumption that the computation is reciprocal

            'Process input if block estimate is chosen
            If OptOMC_H2T = 0 Then

                'Check for existence of input
                If .TxtOMBlockEst.Text = "" Or IsNothing(.TxtOMBlockEst.Text) Or IsDBNull(.TxtOMBlockEst.Text) Or Not IsNumeric(.TxtOMBlockEst.Text) Then _
                              WarnMessageA("specifica O&M cost")
                ' The entry is stored divided by 100, so typing 3 gives 0.03.
                If IsNumeric(.TxtOMBlockEst.Text) Then SpOMCost_H2T = Val(.TxtOMBlockEst.Text) / 100
                ' Non-numeric text leaves a zero here after the warning above.
                If Not IsNumeric(.TxtOMBlockEst.Text) Then SpOMCost_H2T = 0

                'Check for existence of input
                If .TxtRefBlockEst.Text = "" Or IsNothing(.TxtRefBlockEst.Text) Or IsDBNull(.TxtRefBlockEst.Text) Or Not IsNumeric(.TxtRefBlockEst.Text) Then _
                              WarnMessageA("specifica refurbishment cost")
                If IsNumeric(.TxtRefBlockEst.Text) Then SpRfurCost_H2T = Val(.TxtRefBlockEst.Text) / 100
                If Not IsNumeric(.TxtRefBlockEst.Text) Then SpRfurCost_H2T = 0

                'Format and fill grid if empty
                If Not .FrameOMH2.Visible Then
                    Format_FGOMH2TParam()
                    Fill_FGOMH2TParam()
                End If
                Store_FGOMH2TParam()

                'Format and fill grid if empty
                If Not .FrameOMH2.Visible Then
                    ' Calculate_OM_H2TCost fills the freshly formatted cost grid before
                    ' Store_FGOMH2TC reads it back.
                    Format_FGOMH2TC()
                    Calculate_OM_H2TCost()
                End If
                Store_FGOMH2TC()
                ' With the built-in feature unticked, the cost typed on the page is used, as for
                ' the H2 plant and storage.
                If OMECostVal_H2T = 0 Then OMECost_H2T = Val(.TxtOMEcost.Text)

                'Calculate O&M cost
                Calculate_OMCost_BlockEst_H2T(SpOMCost_H2T, SpRfurCost_H2T, OMECost_H2T)

            End If

            'Process input if annual estimates are chosen
            If OptOMC_H2T = 1 Then

                'Check for existence of input
                If nmhom < 1 Then WarnMessageA("annual O&M cost")
                ' Every annual main head must have at least one minor head. The warning names the
                ' year as kom plus Y_OpStart_NPP, so the first head carries Y_OpStart_NPP itself.
                For kom = 0 To nmhom - 1
                    If nshom(kom) < 1 Then WarnMessageA("minor heads for year " & Str(kom + Y_OpStart_NPP))
                Next kom

                'Store data
                Store_OMHeads(Iplant)

            End If
        End With

        If OMC_H2TVeh_Cal = True Then OMCStore_H2T = True   'Set flag

    End Sub
    ''' <summary>
    ''' Works like the H2 transport version without the economic cost step. It uses the
    ''' other-utilisation grid, and its stored flag is set unconditionally.
    ''' </summary>
    Public Sub Store_OM_NPP()
        Dim kom As Short

        With frmOMCost

            'Check O&M cost option
            NoOpt = True
            For kom = 0 To .OptOMC.Count - 1
                If .OptOMC(kom).Checked Then
                    OptOMC_NPP = kom
                    NoOpt = False
                End If
            Next kom
            If NoOpt = True Then WarnMessageB("providing O&M data")

            'Process input if block estimate is chosen
            If OptOMC_NPP = 0 Then

                'Check for existence of input
                If .TxtOMBlockEst.Text = "" Or IsNothing(.TxtOMBlockEst.Text) Or IsDBNull(.TxtOMBlockEst.Text) Or Not IsNumeric(.TxtOMBlockEst.Text) Then _
                              WarnMessageA("specifica O&M cost")
                If IsNumeric(.TxtOMBlockEst.Text) Then SpOMCost_NPP = Val(.TxtOMBlockEst.Text) / 100
                If Not IsNumeric(.TxtOMBlockEst.Text) Then SpOMCost_NPP = 0

                'Check for existence of input
                If .TxtRefBlockEst.Text = "" Or IsNothing(.TxtRefBlockEst.Text) Or IsDBNull(.TxtRefBlockEst.Text) Or Not IsNumeric(.TxtRefBlockEst.Text) Then _
                              WarnMessageA("specifica refurbishment cost")
                If IsNumeric(.TxtRefBlockEst.Text) Then SpRfurCost_NPP = Val(.TxtRefBlockEst.Text) / 100
                If Not IsNumeric(.TxtRefBlockEst.Text) Then SpRfurCost_NPP = 0

                'Format and fill grid if empty
                If Not .FrameBlockEst_OU.Visible Then
                    Format_FGOMOU()
                    Fill_FGOMOU()
                End If
                Store_FGOMOU()

                'Calculate O&M cost
                Calculate_OMCost_BlockEst()

            End If

            'Process input if annual estimates are chosen
            If OptOMC_NPP = 1 Then

                'Check for existence of input
                If nmhom < 1 Then WarnMessageA("annual O&M cost")
                For kom = 0 To nmhom - 1
                    If nshom(kom) < 1 Then WarnMessageA("minor heads for year " & Str(kom + Y_OpStart_NPP))
                Next kom

                'Store data
                Store_OMHeads(Iplant)

            End If

        End With

        OMCStore_NPP = True
    End Sub

    ''' <summary>
    ''' ip selects the destination: 1 the nuclear plant, 2 the H2 generation plant, 3 H2 transport,
    ''' 4 H2 storage. Any other value copies nothing.
    ''' </summary>
    Public Sub Store_OMHeads(ByVal ip As Short)
        Dim kom As Short, kmh As Short


        'Store data displayed in grids O&M cost input form
        With frmOMCost
            ' Edits still shown in the year and sub-head grids are first memorised into the
            ' working arrays, so the copy below sees them. The sub-head grid belongs to the year
            ' at OMYWIndex.
            If .FGOMYW.Visible = True Then
                If .FGOMSH.Visible = True Then Memorise_OMSHeads(OMYWIndex)
                Memorise_OMMHeads()
            End If
        End With

        'NPP/SE
        If ip = 1 Then
            ' The working arrays start at 0 and the stored arrays start at 1. For example,
            ' mhomcost(0) goes to MHOMCost_NPP(1), and shomd(2, 0) goes to SHOMD_NPP(3, 1).
            NMHOM_NPP = nmhom
            For kom = 0 To nmhom - 1
                MHOMCost_NPP(kom + 1) = mhomcost(kom)
                NSHOM_NPP(kom + 1) = nshom(kom)
                For kmh = 0 To nshom(kom) - 1
                    SHOMD_NPP(kom + 1, kmh + 1) = shomd(kom, kmh)
                    SHOMCost_NPP(kom + 1, kmh + 1) = shomcost(kom, kmh)
                    ' Each per-utilisation cost array is copied only when the matching NPPOthUtil
                    ' slot equals 1. Store_TecDet_NPP sets those slots from the checkbox states,
                    ' where Checked is 1.
                    If NPPOthUtil(1) = 1 Then _
                        SHOMCost_NPP_Ele(kom + 1, kmh + 1) = shomcost_ele(kom, kmh)
                    If NPPOthUtil(2) = 1 Then _
                        SHOMCost_NPP_Desal(kom + 1, kmh + 1) = shomcost_desal(kom, kmh)
                    If NPPOthUtil(3) = 1 Then _
                        SHOMCost_NPP_DH(kom + 1, kmh + 1) = shomcost_dh(kom, kmh)
                    If NPPOthUtil(4) = 1 Then _
                        SHOMCost_NPP_IH(kom + 1, kmh + 1) = shomcost_ih(kom, kmh)
                Next kmh
            Next kom
        End If

        'H2GP
        If ip = 2 Then
            NMHOM_H2GP = nmhom
            For kom = 0 To nmhom - 1
                MHOMCost_H2GP(kom + 1) = mhomcost(kom)
                NSHOM_H2GP(kom + 1) = nshom(kom)
                For kmh = 0 To nshom(kom) - 1
                    SHOMD_H2GP(kom + 1, kmh + 1) = shomd(kom, kmh)
                    SHOMCost_H2GP(kom + 1, kmh + 1) = shomcost(kom, kmh)
                Next kmh
            Next kom
        End If

        'H2T
        If ip = 3 Then
            NMHOM_H2T = nmhom
            For kom = 0 To nmhom - 1
                MHOMCost_H2T(kom + 1) = mhomcost(kom)
                NSHOM_H2T(kom + 1) = nshom(kom)
                For kmh = 0 To nshom(kom) - 1
                    SHOMD_H2T(kom + 1, kmh + 1) = shomd(kom, kmh)
                    SHOMCost_H2T(kom + 1, kmh + 1) = shomcost(kom, kmh)
                Next kmh
            Next kom
        End If

        'H2S
        If ip = 4 Then
            NMHOM_H2S = nmhom
            For kom = 0 To nmhom - 1
                MHOMCost_H2S(kom + 1) = mhomcost(kom)
                NSHOM_H2S(kom + 1) = nshom(kom)
                For kmh = 0 To nshom(kom) - 1
                    SHOMD_H2S(kom + 1, kmh + 1) = shomd(kom, kmh)
                    SHOMCost_H2S(kom + 1, kmh + 1) = shomcost(kom, kmh)
                Next kmh
            Next kom
        End If

    End Sub
    Public Sub Store_TecDet_H2GP()

        Dim kh2gp As Short

        With frmTechDetHEEP
            NoOpt = True
            For kh2gp = 0 To .OptH2GPLoc.Count - 1
                If .OptH2GPLoc(kh2gp).Checked Then
                    H2GPLoc = kh2gp
                    ' The storage location is made the same as the generation plant location.
                    H2SLoc = H2GPLoc
                    NoOpt = False
                End If
            Next kh2gp
            If NoOpt = True Then WarnMessageB("location of H2GP")
        End With

        ' Details are stored and total energy is computed even when no location was checked.
        Store_H2GDet()
        Calculate_H2GP_TotalEnergy()

        'Set the flag
        TDStore_H2GP = True

    End Sub
    ''' <summary>
    ''' Reads the storage method and the parameter option. Details and energy are stored only for
    ''' methods 0 to 2, but the flag is set in every case.
    ''' </summary>
    Public Sub Store_TecDet_H2S()
        Dim kh2s As Short

        With frmTechDetHEEP
            NoOpt = True
            For kh2s = 0 To .OptH2StoreMethod.Count - 1
                If .OptH2StoreMethod(kh2s).Checked Then
                    H2StoreMethod = kh2s
                    NoOpt = False
                End If
            Next kh2s
            If NoOpt = True Then WarnMessageB("H2 storage method")

            NoOpt = True
            For kh2s = 0 To .OptH2StoreParam.Count - 1
                If .OptH2StoreParam(kh2s).Checked Then
                    H2StoreParam = kh2s
                    NoOpt = False
                End If
            Next kh2s
            If NoOpt = True Then WarnMessageB("option for calculating H2 storage parameters")
        End With


        With frmTechDetHEEP
            ' A method with index 3 or higher skips detail storage and the energy step.
            If .OptH2StoreMethod(0).Checked Or .OptH2StoreMethod(1).Checked Or .OptH2StoreMethod(2).Checked Then
                Store_H2SDet()
                Calculate_H2S_TotalEnergy()
            End If
        End With

        'Set the flag
        TDStore_H2S = True

    End Sub
    Public Sub Store_TecDet_H2T()
        Dim kh2t As Short

        With frmTechDetHEEP
            NoOpt = True
            For kh2t = 0 To .OptH2TTy.Count - 1
                If .OptH2TTy(kh2t).Checked Then
                    H2TTy = kh2t
                    NoOpt = False
                End If
            Next kh2t
            If NoOpt = True Then WarnMessageB("trasportation type")


            ' The detail grid matching the chosen type is stored only when a type is checked. The
            ' energy step below still runs either way.
            If NoOpt = False Then
                If H2TTy = 0 Then Store_FGPLDet()
                If H2TTy = 1 Then Store_FGVTDet()
            End If

        End With

        Calculate_H2T_TotalEnergy()

        'Set the flag
        TDStore_H2T = True

    End Sub
    Public Sub Store_TecDet_NPP()
        Dim kmat As Short

        'Technical details - NPP choice

        With frmTechDetHEEP

            'Reactor type
            If .TxtReactorType.Text = "" Or .TxtReactorType.Text Is DBNull.Value Then
                WarnMessageA("reactor type")
            Else
                ReactorType = .TxtReactorType.Text
            End If

            'Reactor class
            If .TxtReactorClass.Text = "" Or .TxtReactorClass.Text Is DBNull.Value Then
                WarnMessageA("reactor class")
            Else
                ReactorClass = .TxtReactorClass.Text
            End If

            'Number of units
            If .TxtNU_NPP.Text = "" Or .TxtNU_NPP.Text Is DBNull.Value Or Not IsNumeric(.TxtNU_NPP.Text) Then
                WarnMessageA("number of nuclear power generating units")
                ' A missing or non-numeric count defaults to one unit.
                NU_NPP = 1
            Else
                ' Val reads the number and CInt rounds it, so "2.6" becomes 3.
                NU_NPP = CInt(Val(.TxtNU_NPP.Text))
            End If

            'Other utilisation option for NPP
            For kmat = 0 To .ChkNPPOU.Count - 1
                ' Checkbox kmat fills slot kmat + 1, so the first four boxes fill the slots 1 to 4
                ' that Store_OMHeads tests. An indeterminate box stores 2, which those tests do
                ' not treat as selected.
                NPPOthUtil(kmat + 1) = .ChkNPPOU(kmat).CheckState
            Next kmat

        End With

        'Store minor head costs
        Store_FGTDNPP()

        'Set storage flag
        TDStore_NPP = True
    End Sub

End Module
