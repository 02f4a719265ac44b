''' <summary>
''' Sizes the power plant, hydrogen generation, storage and transport stages and lays out the
''' DataGridViews on frmTechDetHEEP where their figures are entered and shown. The Format_ routines
''' fix each grid's rows, labels and height, and they must run first because every other routine
''' addresses cells by fixed row number in column 1. The Fill_ routines copy module-level globals
''' into column 1. The grid-based Calculate_ routines read those cells back and write results into
''' the result rows. Calculate_H2Store_Parameter_AfterRead repeats the storage sums on the globals
''' alone, setting H2ComPower, H2LiqPower and HydHeatPower, which Calculate_H2S_TotalEnergy then
''' totals, so it has to run first.
''' </summary>
Module Module1TechDet

    Sub Calculate_H2GP_TotalEnergy()
        ' Both totals are cleared and then rebuilt from the stored plant figures, so repeated
        ' calls never accumulate.
        H2GP_TotalEnergy_Th = 0
        H2GP_TotalEnergy_E = 0
        Dim eff As Single
        H2GP_TotalEnergy_Th = PowerTh_H2GP
        H2GP_TotalEnergy_E = PowerEforH2Gen + PowerE_NonProcess
        ' Electricity is turned into a thermal equivalent by dividing it by eff: 0.3 when
        ' NPPOthUtil(1) is 0, or the plant's own Efficiency_NPP when it is 1.
        If NPPOthUtil(1) = 0 Then
            eff = 0.3
        ElseIf NPPOthUtil(1) = 1 Then
            eff = Efficiency_NPP
        End If
        ' Yearly figures use 8760 hours and a factor of 1000; the ratio is rounded to two places
        ' and then divided by 100. Example: Th = 10, E = 2, eff = 0.3, capacity 1,000,000 gives
        ' 3.94e9 / (87.6e6 + 58.4e6) = 26.986, rounded to 26.99 and stored as 0.2699.
        Efficiency_H2GP = System.Math.Round(3940 * H2GenCap_Rated / (H2GP_TotalEnergy_Th * 8760 * 1000 + H2GP_TotalEnergy_E * 8760 * 1000 / eff), 2) / 100
    End Sub

    ''' <summary>
    ''' Exactly one storage method adds to the totals. Method 2 (hydride heating) is thermal, and
    ''' methods 0 (compression) and 1 (liquefaction) are electrical. Each figure is divided by 1000,
    ''' from the kW of the storage grid labels to the MW of the plant rows. The inputs come from
    ''' Calculate_H2Store_Parameter_AfterRead.
    ''' </summary>
    Sub Calculate_H2S_TotalEnergy()
        H2S_TotalEnergy_Th = 0
        H2S_TotalEnergy_E = 0

        If H2StoreMethod = 2 Then
            H2S_TotalEnergy_Th = H2S_TotalEnergy_Th + HydHeatPower / 1000
        End If

        If H2StoreMethod = 0 Then
            H2S_TotalEnergy_E = H2S_TotalEnergy_E + H2ComPower / 1000
        End If
        If H2StoreMethod = 1 Then
            H2S_TotalEnergy_E = H2S_TotalEnergy_E + H2LiqPower / 1000
        End If
    End Sub

    ''' <summary>
    ''' Only transport type 0 contributes, adding the pipeline compressor power H2TranPower scaled
    ''' by 1/1000. Any other type leaves both totals at zero.
    ''' </summary>
    Sub Calculate_H2T_TotalEnergy()
        H2T_TotalEnergy_Th = 0
        H2T_TotalEnergy_E = 0
        If H2TTy = 0 Then
            H2T_TotalEnergy_E = H2T_TotalEnergy_E + H2TranPower / 1000
        End If
    End Sub

    ''' <summary>
    ''' Reads the pipeline inputs from column 1 of FGPLDet, runs the pressure and power model, and
    ''' writes the inlet pressure (row 5) and compressor power (row 6) back as greyed computed
    ''' cells.
    ''' </summary>
    Sub Calculate_H2PipeTransport_Parameter()

        Dim Dia, GenCap, Temp, Dist, FF, PrDel, Pr, Power As Single
        With frmTechDetHEEP

            ' Row 0 holds the distance in km, because Fill_FGPLDet divides the stored metres by
            ' 1000.
            Dist = .FGPLDet(1, 0).Value
            Dia = .FGPLDet(1, 1).Value
            ' A zero diameter stops here, before the model call, so rows 5 and 6 keep their
            ' previous values.
            If Dia = 0 Or Dia = 0 Then
                Reply = MsgBox("You have to enter pipe diameter." & Chr(13) & "Please enter all parameters", MsgBoxStyle.Information, "Enter all parameters")
                Exit Sub
            End If
            FF = .FGPLDet(1, 2).Value
            Temp = .FGPLDet(1, 3).Value

            ' The delivery pressure is entered in MPa and is converted to Pa here. It is then
            ' handed over divided by 1000, so the model receives kPa.
            PrDel = .FGPLDet(1, 4).Value * 1000000#
            ' Dia * 1000 and PrDel / 1000 are expressions, so the ByRef call cannot write back
            ' into them. Pr (Pa) and Power (kW) are plain locals, and the call fills them. The
            ' rated annual generation comes from the H2GenCap_Rated global, not from the grid.
            Call Calculate_H2Transport_PrandPower_A(Dia * 1000, H2GenCap_Rated, Temp, Dist, FF, PrDel / 1000, Pr, Power)
            ' Pr comes back in Pa and is shown in MPa to two decimals.
            .FGPLDet(1, 5).Value = System.Math.Round(Pr / 1000000.0, 2)
            .FGPLDet(1, 5).Style.BackColor = System.Drawing.SystemColors.ButtonFace
            .FGPLDet(1, 6).Value = System.Math.Round(Power, 2)
            .FGPLDet(1, 5).Style.BackColor = System.Drawing.SystemColors.ButtonFace
        End With
    End Sub

    ''' <summary>
    ''' Estimates the pipeline inlet pressure from flow, diameter, temperature, distance, friction
    ''' and delivery pressure, then the compressor power needed to reach it. Results are returned
    ''' through the ByRef Pr (Pa) and Power (kW). Every parameter is ByRef, but only Pr and Power
    ''' are assigned.
    ''' </summary>
    Sub Calculate_H2Transport_PrandPower_A(ByRef Dia As Single, ByRef GenCap As Single, ByRef Temp As Single, ByRef Dist As Single, ByRef FF As Single, ByRef PrDel As Single, ByRef Pr As Single, ByRef Power As Single)
        '''   PRESSURE
        Dim cap_fac, H2rate, H2Flow, KC, CD, S1, S2, S3, S4, X1, X2, P1, P2, K, CP, P0 As Single
        Dim S As Short

        ' When the diameter is zero the routine leaves Pr and Power untouched, which keeps Dia ^
        ' S2 in P1 from being zero.
        If Dia = 0 Or Dia = 0 Then
            Reply = MsgBox("You have to enter pipe diameter." & Chr(13) & "Please enter all parameters", MsgBoxStyle.Information, "Enter all parameters")
            Exit Sub
        End If
        KC = 0.08376
        H2rate = 0.0696
        cap_fac = 0.85
        ' H2Flow divides the annual generation by 365 * KC. P1 applies the flow and diameter
        ' terms, and P2 applies temperature, distance, the fixed 0.85 factor and friction.
        H2Flow = GenCap / (365 * KC)
        CD = 0.01002
        S1 = 1.02
        S2 = 2.53
        S4 = 0.51
        S3 = 0.961
        X1 = 101.35
        X2 = 293
        P1 = H2Flow * (X1 / X2) ^ S1 / (CD * Dia ^ S2)
        P2 = H2rate ^ S3 * Temp * Dist * cap_fac * FF
        ' PrDel arrives in kPa, so the square root is in kPa and * 1000 gives Pa. Example: if P2 *
        ' P1 ^ (1 / S4) were 0, PrDel = 3000 gives Pr = 3,000,000 Pa, i.e. 3 MPa.
        Pr = Math.Sqrt(PrDel ^ 2 + P2 * P1 ^ (1 / S4)) * 1000
        ' Check pressure for high, medium or low pressure
        If Pr / 1000000.0! > 5 Then
            S = 3
        ElseIf (Pr / 1000000.0!) <= 5 And (Pr / 1000000.0!) > 0.5 Then
            S = 2
        ElseIf (Pr / 1000000.0!) <= 0.5 Then
            S = 1
        End If
        K = 1.4
        CP = 4124
        P0 = 100000
        ' 31536000 is 365 × 24 × 3600, so GenCap becomes a per-second rate. The pressure ratio to
        ' P0 (Pa) is raised to (K - 1) / (S * K), about 0.2857 / S. Example: Pr = 3 MPa gives a
        ' ratio of 30 and S = 2, so 30 ^ 0.1429 ≈ 1.626 and the bracket is ≈ 0.626. The product is
        ' then converted to kW and rounded.
        Power = GenCap / 31536000.0 * S * (K / (K - 1)) * CP * Temp * ((Pr / P0) ^ ((K - 1) / (S * K)) - 1)
        Power = System.Math.Round(Power / 1000, 2)
    End Sub

    ''' <summary>
    ''' Grid-driven storage sizing. The ByRef H2StoreMethod argument shadows the global of the same
    ''' name, so the caller chooses which method's rows are read and written. The row layout used
    ''' must match the one Format_H2StoreDet built for that method.
    ''' </summary>
    Sub Calculate_H2Store_Parameter(ByRef H2StoreMethod As Object)
        Dim Tim, Dist, GenCap, AvaFac, El, H2rate, Pr, Power, K, CP, P0, StoTim, StoCap, BOR, CoefQ, LiqEne, LiqPw, CWR, CW, H2CoolWaterR, H2CoolWater, HydHeatEne, HydHeat As Single
        Dim S As Short

        With frmTechDetHEEP

            GenCap = .FGH2GDet(1, 0).Value
            Dist = .FGH2GDet(1, 3).Value
            AvaFac = .FGH2GDet(1, 2).Value

            ' El is the hourly generation (annual / 8760) and H2rate the per-second rate (El /
            ' 3600). The power results use the per-second rate, and the capacity and water results
            ' use the hourly rate.
            El = GenCap / 8760
            H2rate = El / 3600
            If H2StoreMethod = 0 Then
                ' Method 0, compression: row 1 is the pressure in MPa, converted to Pa.
                Pr = .FGH2StoreDet(1, 1).Value * 1000000.0
                If Pr / 1000000.0! > 5 Then
                    S = 3
                ElseIf (Pr / 1000000.0!) <= 5 And (Pr / 1000000.0!) > 0.5 Then
                    S = 2
                ElseIf (Pr / 1000000.0!) <= 0.5 Then
                    S = 1
                End If
                K = 1.4
                CP = 4124
                Tim = 290
                P0 = 100000.0
                ' A pressure at or below P0 is raised to P0, so the bracket in the power formula
                ' becomes 0 and the power is 0, never negative.
                If Pr / P0 <= 1 Then
                    Pr = P0
                End If
                Power = H2rate * S * ((K / (K - 1)) * CP * Tim * ((Pr / P0) ^ (((K - 1) / (S * K))) - 1))
                Power = System.Math.Round(Power / 1000, 2)
                .FGH2StoreDet(1, 3).Value = Power
                .FGH2StoreDet(1, 3).Style.BackColor = System.Drawing.SystemColors.ButtonFace
                StoTim = .FGH2StoreDet(1, 0).Value
                ' The storage capacity is the hourly generation times the storage period in hours.
                StoCap = System.Math.Round(El * StoTim, 2)
                .FGH2StoreDet(1, 2).Value = StoCap
                .FGH2StoreDet(1, 2).Style.BackColor = System.Drawing.SystemColors.ButtonFace
                ' Compressor cooling water is the computed kW power scaled by 50 / 2.2.
                .FGH2StoreDet(1, 4).Value = System.Math.Round(Power * 50 / 2.2, 2)
                .FGH2StoreDet(1, 4).Style.BackColor = System.Drawing.SystemColors.ButtonFace
            ElseIf H2StoreMethod = 1 Then
                StoTim = .FGH2StoreDet(1, 0).Value
                ' Row 3 is the boil-off in %/day. Dividing by 2400 (100 × 24) gives a fraction per
                ' hour, to match StoTim in hours.
                BOR = .FGH2StoreDet(1, 3).Value / 2400
                ' CoefQ is 1 plus the fraction lost over the storage period, so it lies between 1
                ' and 2. Example: 1 %/day for 48 h gives BOR × 48 = 0.02, exp(-0.02) = 0.980 and
                ' CoefQ ≈ 1.0198. The capacity, liquefaction power and cooling water all scale by
                ' it.
                CoefQ = 1 + (1 - System.Math.Exp(-BOR * StoTim))
                StoCap = System.Math.Round(El * StoTim * CoefQ, 2)
                .FGH2StoreDet(1, 4).Value = StoCap
                .FGH2StoreDet(1, 4).Style.BackColor = System.Drawing.SystemColors.ButtonFace
                LiqEne = .FGH2StoreDet(1, 1).Value
                ' Liquefaction energy per kg times the hourly flow gives the power in kW, matching
                ' the kWh/kg and kWe labels.
                LiqPw = System.Math.Round(LiqEne * El * CoefQ, 2)
                .FGH2StoreDet(1, 5).Value = LiqPw
                .FGH2StoreDet(1, 5).Style.BackColor = System.Drawing.SystemColors.ButtonFace
                CWR = .FGH2StoreDet(1, 2).Value
                CW = System.Math.Round(CWR * El * CoefQ, 2)
                .FGH2StoreDet(1, 6).Value = CW
                .FGH2StoreDet(1, 6).Style.BackColor = System.Drawing.SystemColors.ButtonFace
            ElseIf H2StoreMethod = 2 Then
                ' Method 2, hydride: capacity and cooling water use the hourly flow, without a
                ' boil-off factor.
                StoTim = .FGH2StoreDet(1, 0).Value
                StoCap = System.Math.Round(El * StoTim, 2)
                .FGH2StoreDet(1, 3).Value = StoCap
                .FGH2StoreDet(1, 3).Style.BackColor = System.Drawing.SystemColors.ButtonFace
                H2CoolWaterR = .FGH2StoreDet(1, 1).Value
                H2CoolWater = System.Math.Round(H2CoolWaterR * El, 2)
                .FGH2StoreDet(1, 4).Value = H2CoolWater
                .FGH2StoreDet(1, 4).Style.BackColor = System.Drawing.SystemColors.ButtonFace
                HydHeatEne = .FGH2StoreDet(1, 2).Value
                ' Heating energy per kg (kJ/kg) times the per-second flow gives kW of heat,
                ' matching the kWth label.
                HydHeat = System.Math.Round(HydHeatEne * H2rate, 2)
                .FGH2StoreDet(1, 5).Value = HydHeat
                .FGH2StoreDet(1, 5).Style.BackColor = System.Drawing.SystemColors.ButtonFace
            End If

        End With
    End Sub

    ''' <summary>
    ''' Repeats the storage sizing from globals alone, with no grid, and writes the results into the
    ''' storage globals used by Calculate_H2S_TotalEnergy and Fill_H2StoreDet. Here H2rate holds the
    ''' hourly flow and RatePerHour the per-second flow, which are the El and H2rate of the grid
    ''' routine.
    ''' </summary>
    Sub Calculate_H2Store_Parameter_AfterRead(ByRef H2StoreMethod As Object)
        Dim S As Short
        Dim Tim, BOR, CoefQ, FactorT0, Power, H2rate, RatePerHour, K, CP, P0 As Single

        H2rate = H2GenCap_Rated / 8760
        RatePerHour = H2rate / 3600
        ' A cooling-water rate that is Nothing takes the method's default global: H2CoolWaterR_L
        ' for method 1, H2CoolWaterR_H for method 2. Method 0 does not use it.
        If IsNothing(H2CoolWaterR) And H2StoreMethod = 1 Then H2CoolWaterR = H2CoolWaterR_L
        If IsNothing(H2CoolWaterR) And H2StoreMethod = 2 Then H2CoolWaterR = H2CoolWaterR_H
        ' With no storage location set, storage is placed at the generation plant location.
        If IsNothing(H2SLoc) Then H2SLoc = H2GPLoc

        If H2StoreMethod = 0 Then
            ' The stages are picked from the stored pressure before the P0 clamp below. The clamp
            ' only affects pressures of 0.1 MPa or less, where S is already 1.
            If H2ComPr / 1000000.0! > 5 Then
                S = 3
            ElseIf (H2ComPr / 1000000.0!) <= 5 And (H2ComPr / 1000000.0!) > 0.5 Then
                S = 2
            ElseIf (H2ComPr / 1000000.0!) <= 0.5 Then
                S = 1
            End If
            K = 1.4
            CP = 4124
            Tim = 290
            P0 = 100000.0
            ' This overwrites the global H2ComPr itself, so later reads and Fill_H2StoreDet see at
            ' least P0 (0.1 MPa).
            If H2ComPr / P0 <= 1 Then H2ComPr = P0
            H2ComPower = RatePerHour * S * ((K / (K - 1)) * CP * Tim * ((H2ComPr / P0) ^ (((K - 1) / (S * K))) - 1))
            H2ComPower = System.Math.Round(H2ComPower / 1000, 2)
            H2StoreCap = System.Math.Round(H2rate * H2StoreTime, 2)
            ' Cooling water follows the compressor power with the same 50 / 2.2 factor as the grid
            ' routine.
            H2CoolWater = System.Math.Round(H2ComPower * 50 / 2.2, 2)
        ElseIf H2StoreMethod = 1 Then
            ' H2BOR is stored per day, so dividing by 24 gives the per-hour rate of the grid-based
            ' routine.
            FactorT0 = 1 + (1 - Math.Exp(-H2BOR / 24 * H2StoreTime))
            ' FactorT0 plays the same role as CoefQ in the grid routine and scales capacity,
            ' liquefaction power and cooling water alike.
            H2StoreCap = System.Math.Round(H2rate * H2StoreTime * FactorT0, 2)
            H2LiqPower = System.Math.Round(H2LiqEnergy * H2rate * FactorT0, 2)
            H2CoolWater = System.Math.Round(H2CoolWaterR * H2rate * FactorT0, 2)
        ElseIf H2StoreMethod = 2 Then
            H2StoreCap = System.Math.Round(H2rate * H2StoreTime, 2)
            H2CoolWater = System.Math.Round(H2CoolWaterR * H2rate, 2)
            ' Heating energy times the per-second flow gives the hydride heating power in kW.
            HydHeatPower = System.Math.Round(HydHeatEne * RatePerHour, 2)
        End If

    End Sub

    ''' <summary>
    ''' Checks that the NPP can supply the generation plant across all units. A thermal shortfall
    ''' resets the plant's per-unit thermal demand in the grid. An electricity shortfall only
    ''' produces an informational message.
    ''' </summary>
    Sub Check_Energy_Balance()
        Dim EffNPP, ThPowNPP, ElePowNPP, CapFactNPP, AvailFactorNPP, H2RequiredthEnergy, CapFactH2GP, AvailFactorH2GP, H2AvailablethEnergy, H2RequiredElec As Single
        Dim NU_H2GP, NU_NPP As Short

        With frmTechDetHEEP
            ' Unit counts come from text boxes through Val and are narrowed to Short.
            NU_NPP = Val(.TxtNU_NPP.Text)
            NU_H2GP = Val(.TxtNU_H2GP.Text)

            ThPowNPP = .FGTDNPP(1, 0).Value
            ElePowNPP = .FGTDNPP(1, 2).Value
            ' Capacity and availability factors are entered in percent and are used as fractions.
            CapFactNPP = .FGTDNPP(1, 3).Value / 100.0
            AvailFactorNPP = .FGTDNPP(1, 4).Value / 100.0
            H2RequiredthEnergy = .FGTDNPP(1, 5).Value
            ' Only when Facility(0) is 1 is the thermal share for hydrogen clamped to the rated
            ' power and the efficiency computed. Otherwise EffNPP stays 0 and row 1 shows 0. A
            ' reset of electricity to 0 lands in ElePowNPP and feeds the electricity comparison
            ' below.
            If Facility(0) = 1 Then Call Check_Energy_Balance_NPP(ThPowNPP, H2RequiredthEnergy, ElePowNPP, EffNPP)
            .FGTDNPP(1, 5).Value = H2RequiredthEnergy
            .FGTDNPP(1, 1).Value = EffNPP * 100
            ' The efficiency is read back from the grid, so EffNPP now holds a percent rather than
            ' a fraction.
            EffNPP = .FGTDNPP(1, 1).Value
            CapFactH2GP = CSng(.FGH2GDet(1, 2).Value) / 100
            AvailFactorH2GP = CSng(.FGH2GDet(1, 3).Value) / 100
            H2AvailablethEnergy = .FGH2GDet(1, 4).Value

            ' Both sides are totals over all units, per-unit power × capacity factor ×
            ' availability factor × unit count. Row 4 of FGH2GDet holds the plant's thermal
            ' demand, despite the variable name.
            If H2AvailablethEnergy * CapFactH2GP * AvailFactorH2GP * NU_H2GP > H2RequiredthEnergy * CapFactNPP * AvailFactorNPP * NU_NPP Then
                Reply = MsgBox("Maximum thermal energy available from all units of NPP is less than" & Chr(13) & "maximum thermal energy required by all units of hydrogen generation plant" & Chr(13) & "Maximum thermal energy will be reset", MsgBoxStyle.Critical, "Warning message")
                ' The demand is scaled so that both totals match. Example: NPP 500 × 0.9 × 0.9 × 2
                ' = 810 against plant 300 × 0.9 × 0.9 × 4 = 972 resets the demand to 810 / (0.81 ×
                ' 4) = 250.
                H2AvailablethEnergy = H2RequiredthEnergy * CapFactNPP * AvailFactorNPP * NU_NPP / (CapFactH2GP * AvailFactorH2GP * NU_H2GP)
                .FGH2GDet(1, 4).Value = System.Math.Round(H2AvailablethEnergy, 0)
            End If

            H2RequiredElec = .FGH2GDet(1, 5).Value
            ' Electricity is compared the same way, but nothing is changed.
            If H2RequiredElec * CapFactH2GP * AvailFactorH2GP * NU_H2GP > ElePowNPP * CapFactNPP * AvailFactorNPP * NU_NPP Then
                Reply = MsgBox("Maximum electricity available from all units of NPP is less than" & Chr(13) & "maximum electricity required by all units of hydrogen generation plant" & Chr(13) & "It will be considered that balance electricity is obtained from commercial grid.", MsgBoxStyle.Information, "Information message")
            End If

        End With
    End Sub

    ''' <summary>
    ''' Splits the rated thermal power tot between hydrogen (toh2p) and electricity (ele) and
    ''' returns the conversion efficiency through eff. toh2p, ele and eff are all written back
    ''' ByRef.
    ''' </summary>
    Sub Check_Energy_Balance_NPP(ByRef tot As Single, ByRef toh2p As Single, ByRef ele As Single, ByRef eff As Single)
        ' The thermal share for hydrogen can never exceed the rated power. After this clamp, tot
        ' is either larger than it or equal to it.
        If toh2p > tot Then toh2p = tot
        If tot > toh2p Then
            ' The efficiency is electricity over the thermal power left after hydrogen, rounded to
            ' two decimals of a percent. Example: tot 3000, toh2p 1000, ele 1000 gives 1000 / 2000
            ' = 0.5.
            eff = ele / (tot - toh2p)
            eff = System.Math.Round(eff * 100, 2) / 100
        Else
            If ele <> 0 Then
                Dim Answer As MsgBoxResult = MsgBox("Thermal rating of plant is insufficient for electricity generation." & Chr(13) & Chr(13) & "Electricity rating will be reset to '0'.", MsgBoxStyle.Information)
            End If
            ele = 0
            eff = 0
        End If
    End Sub

    ''' <summary>
    ''' Copies the stored pipeline globals into the value column of FGPLDet, using the row order set
    ''' by Format_FGPLDet.
    ''' </summary>
    Sub Fill_FGPLDet()
        With frmTechDetHEEP

            ' The distance is stored in metres and shown in km.
            .FGPLDet(1, 0).Value = H2TransDist / 1000
            .FGPLDet(1, 1).Value = H2PipeDia
            .FGPLDet(1, 2).Value = H2FricFact
            .FGPLDet(1, 3).Value = H2TransTemp
            ' The delivery pressure is an input under both options. Under option 0, rows 5 and 6
            ' keep their current value and are only greyed. Otherwise they show the stored
            ' results, with pressures converted from Pa to MPa.
            .FGPLDet(1, 4).Value = H2TransPrDel / 1000000.0!
            .FGPLDet(1, 4).Style.BackColor = System.Drawing.SystemColors.HighlightText
            If .OptPTData(0).Checked Then
                .FGPLDet(1, 5).Style.BackColor = System.Drawing.SystemColors.ButtonFace
            Else
                .FGPLDet(1, 5).Value = H2TransPres / 1000000.0!
                .FGPLDet(1, 5).Style.BackColor = System.Drawing.SystemColors.HighlightText
            End If
            If .OptPTData(0).Checked Then
                .FGPLDet(1, 6).Style.BackColor = System.Drawing.SystemColors.ButtonFace
            Else
                .FGPLDet(1, 6).Value = H2TranPower
                .FGPLDet(1, 6).Style.BackColor = System.Drawing.SystemColors.HighlightText
            End If
        End With
    End Sub

    ''' <summary>
    ''' Shows the stored NPP figures in FGTDNPP. Efficiency and the two factors are held as
    ''' fractions and shown as percentages.
    ''' </summary>
    Sub Fill_FGTDNPP()
        With frmTechDetHEEP
            .FGTDNPP(1, 0).Value = Power_Th
            .FGTDNPP(1, 1).Value = Efficiency_NPP * 100
            ' The efficiency cell is read-only and greyed, because Check_Energy_Balance_NPP
            ' computes it.
            .FGTDNPP(1, 1).ReadOnly = True
            .FGTDNPP(1, 1).Style.BackColor = System.Drawing.SystemColors.ButtonFace
            .FGTDNPP(1, 2).Value = Power_E
            .FGTDNPP(1, 3).Value = CapFactor_NPP * 100
            .FGTDNPP(1, 4).Value = AvailFactor_NPP * 100
            ' Row 5 is the per-unit thermal power for hydrogen that Check_Energy_Balance compares
            ' and may clamp.
            .FGTDNPP(1, 5).Value = PowerThforH2Gen
        End With
    End Sub

    ''' <summary>
    ''' Fills the vehicle transport grid, showing the distance in km as for the pipeline grid.
    ''' </summary>
    Sub Fill_FGVTDet()
        With frmTechDetHEEP
            .FGVTDet(1, 0).Value = H2TransDist / 1000
            .FGVTDet(1, 1).Value = TransVehCap
            .FGVTDet(1, 2).Value = TransVehSpeed
            .FGVTDet(1, 3).Value = TransVehMilage
            .FGVTDet(1, 4).Value = TransVehLoadTime
        End With
    End Sub

    ''' <summary>
    ''' Row 1 is not filled, and Format_H2GDet hides it. The two factors are written unscaled,
    ''' unlike the NPP factors, and Check_Energy_Balance divides these cells by 100, so the globals
    ''' hold percentages.
    ''' </summary>
    Sub Fill_H2GDet()
        With frmTechDetHEEP
            .FGH2GDet(1, 0).Value = H2GenCap_Rated
            .FGH2GDet(1, 2).Value = CapFactor_H2GP
            .FGH2GDet(1, 3).Value = AvailFactor_H2GP
            .FGH2GDet(1, 4).Value = PowerTh_H2GP
            .FGH2GDet(1, 5).Value = PowerEforH2Gen
        End With
    End Sub

    ''' <summary>
    ''' Fills FGH2StoreDet in the row layout Format_H2StoreDet built for the current global
    ''' H2StoreMethod. Under OptH2StoreParam(0) the result rows keep their current value and are
    ''' only greyed. Otherwise they show the stored results.
    ''' </summary>
    Sub Fill_H2StoreDet()
        With frmTechDetHEEP
            If H2StoreMethod = 0 Then
                .FGH2StoreDet(1, 0).Value = H2StoreTime
                ' The compression pressure is stored in Pa and shown in MPa.
                .FGH2StoreDet(1, 1).Value = H2ComPr / 1000000.0!
                If .OptH2StoreParam(0).Checked Then
                    .FGH2StoreDet(1, 2).Style.BackColor = System.Drawing.SystemColors.ButtonFace
                Else
                    .FGH2StoreDet(1, 2).Value = H2StoreCap
                    .FGH2StoreDet(1, 2).Style.BackColor = System.Drawing.SystemColors.HighlightText
                End If
                If .OptH2StoreParam(0).Checked Then
                    .FGH2StoreDet(1, 3).Style.BackColor = System.Drawing.SystemColors.ButtonFace
                Else
                    .FGH2StoreDet(1, 3).Value = H2ComPower
                    .FGH2StoreDet(1, 3).Style.BackColor = System.Drawing.SystemColors.HighlightText
                End If
                If .OptH2StoreParam(0).Checked Then
                    .FGH2StoreDet(1, 4).Style.BackColor = System.Drawing.SystemColors.ButtonFace
                Else
                    .FGH2StoreDet(1, 4).Value = H2CoolWater
                    .FGH2StoreDet(1, 4).Style.BackColor = System.Drawing.SystemColors.HighlightText
                End If
            ElseIf H2StoreMethod = 1 Then
                .FGH2StoreDet(1, 0).Value = H2StoreTime
                ' Inputs whose global is Nothing are shown with fixed defaults, so the grid
                ' routine always has a value to read.
                If IsNothing(H2LiqEnergy) Then
                    .FGH2StoreDet(1, 1).Value = 9.9
                Else
                    .FGH2StoreDet(1, 1).Value = H2LiqEnergy
                End If
                If IsNothing(H2CoolWaterR) Then
                    .FGH2StoreDet(1, 2).Value = 626
                Else
                    .FGH2StoreDet(1, 2).Value = H2CoolWaterR
                End If
                If IsNothing(H2BOR) Then
                    .FGH2StoreDet(1, 3).Value = 1
                Else
                    ' H2BOR is stored as a fraction per day and shown in %/day. The default of 1
                    ' is already in percent.
                    .FGH2StoreDet(1, 3).Value = H2BOR * 100
                End If
                If .OptH2StoreParam(0).Checked Then
                    .FGH2StoreDet(1, 4).Style.BackColor = System.Drawing.SystemColors.ButtonFace
                Else
                    .FGH2StoreDet(1, 4).Value = H2StoreCap
                    .FGH2StoreDet(1, 4).Style.BackColor = System.Drawing.SystemColors.HighlightText
                End If
                If .OptH2StoreParam(0).Checked Then
                    .FGH2StoreDet(1, 5).Style.BackColor = System.Drawing.SystemColors.ButtonFace
                Else
                    .FGH2StoreDet(1, 5).Value = H2LiqPower
                    .FGH2StoreDet(1, 5).Style.BackColor = System.Drawing.SystemColors.HighlightText
                End If
                If .OptH2StoreParam(0).Checked Then
                    .FGH2StoreDet(1, 6).Style.BackColor = System.Drawing.SystemColors.ButtonFace
                Else
                    .FGH2StoreDet(1, 6).Value = H2CoolWater
                    .FGH2StoreDet(1, 6).Style.BackColor = System.Drawing.SystemColors.HighlightText
                End If
            ElseIf H2StoreMethod = 2 Then
                .FGH2StoreDet(1, 0).Value = H2StoreTime
                If IsNothing(H2CoolWaterR) Then
                    .FGH2StoreDet(1, 1).Value = 209
                Else
                    .FGH2StoreDet(1, 1).Value = H2CoolWaterR
                End If
                If IsNothing(HydHeatEne) Then
                    .FGH2StoreDet(1, 2).Value = 23260
                Else
                    .FGH2StoreDet(1, 2).Value = HydHeatEne
                End If
                If .OptH2StoreParam(0).Checked Then
                    .FGH2StoreDet(1, 3).Style.BackColor = System.Drawing.SystemColors.ButtonFace
                Else
                    .FGH2StoreDet(1, 3).Value = H2StoreCap
                    .FGH2StoreDet(1, 3).Style.BackColor = System.Drawing.SystemColors.HighlightText
                End If
                If .OptH2StoreParam(0).Checked Then
                    .FGH2StoreDet(1, 4).Style.BackColor = System.Drawing.SystemColors.ButtonFace
                Else
                    .FGH2StoreDet(1, 4).Value = H2CoolWater
                    .FGH2StoreDet(1, 4).Style.BackColor = System.Drawing.SystemColors.HighlightText
                End If
                If .OptH2StoreParam(0).Checked Then
                    .FGH2StoreDet(1, 5).Style.BackColor = System.Drawing.SystemColors.ButtonFace
                Else
                    .FGH2StoreDet(1, 5).Value = HydHeatPower
                    .FGH2StoreDet(1, 5).Style.BackColor = System.Drawing.SystemColors.HighlightText
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Builds the two-column pipeline grid with seven fixed rows. Fill_FGPLDet and
    ''' Calculate_H2PipeTransport_Parameter rely on this row order.
    ''' </summary>
    Sub Format_FGPLDet()
        Dim It As Short
        With frmTechDetHEEP
            With .FGPLDet
                .ColumnCount = 2
                .Columns(0).Name = "Parameter Description"
                .Columns(1).Name = "Value"
                ' The widths are scaled by the SFH and SFV multipliers. The grid width is their
                ' sum plus 3, so no horizontal scrollbar appears.
                .Columns(0).Width = 208 * SFH
                .Columns(1).Width = 60 * SFV
                .Width = 3
                For It = 0 To .ColumnCount - 1
                    .Width = .Width + .Columns(It).Width
                Next It
                .RowCount = 7
                .Columns(0).DefaultCellStyle.WrapMode = DataGridViewTriState.True
                .Columns(0).DefaultCellStyle.BackColor = System.Drawing.SystemColors.ButtonFace
                .Columns(0).ReadOnly = True
                ' The height is the header plus a margin plus the sum of the row heights, so every
                ' row shows without scrolling. Hiding a row therefore also has to subtract its
                ' height.
                .Height = .ColumnHeadersHeight + 3 * SFV
                For It = 0 To .RowCount - 1
                    .Rows(It).Height = 18 * SFV
                    .Rows(It).Visible = True
                    .Height = .Height + .Rows(It).Height
                Next It
            End With


            .FGPLDet(0, 0).Value = "Transport distance (km)"
            .FGPLDet(0, 1).Value = "Equivalent diameter of Pipe (m)"
            .FGPLDet(0, 2).Value = "Friction factor"
            .FGPLDet(0, 3).Value = "Temperature of H2 (K)"
            .FGPLDet(0, 4).Value = "Delivery Pressure (MPa)"
            .FGPLDet(0, 5).Value = "Inlet pressure (MPa)"
            .FGPLDet(0, 6).Value = "Compressor Power (kWe)"

            ' Under OptPTData(1), rows 1 to 4 (diameter, friction, temperature, delivery pressure)
            ' are hidden and only the distance and the two results stay visible.
            If .OptPTData(1).Checked Then
                For It = 1 To 4
                    .FGPLDet.Rows(It).Visible = False
                    .FGPLDet.Height = .FGPLDet.Height - .FGPLDet.Rows(It).Height
                Next It
            End If
            ' Result rows 5 and 6 are greyed when they are computed (option 0) and shown as normal
            ' editable cells when they are given directly (option 1).
            For It = 5 To .FGPLDet.RowCount - 1
                If .OptPTData(0).Checked Then
                    .FGPLDet(1, It).Style.BackColor = System.Drawing.SystemColors.ButtonFace
                ElseIf .OptPTData(1).Checked Then
                    .FGPLDet(1, It).Style.BackColor = System.Drawing.SystemColors.Window
                End If
            Next It
            For It = 0 To .FGPLDet.ColumnCount - 1
                ' Sorting is switched off so the fixed row order that the other routines index
                ' into cannot be rearranged.
                .FGPLDet.Columns(It).SortMode = DataGridViewColumnSortMode.NotSortable
            Next It
        End With
    End Sub

    ''' <summary>
    ''' Builds the six-row NPP grid. Rows 2 and 5 get double height for their long wrapped labels.
    ''' </summary>
    Sub Format_FGTDNPP()
        Dim It As Short
        With frmTechDetHEEP
            With .FGTDNPP
                .ColumnCount = 2
                .Columns(0).Name = "Parameter Description"
                .Columns(1).Name = "Value"
                .Columns(0).Width = 208 * SFH
                .Columns(1).Width = 60 * SFH
                .Width = 3 * SFH
                For It = 0 To .ColumnCount - 1
                    .Width = .Width + .Columns(It).Width
                Next It
                .RowCount = 6
            End With

            .FGTDNPP(0, 0).Value = "Rated Thermal Power (MWth/unit)"
            .FGTDNPP(0, 1).Value = "Thermal Efficiency (%)"
            .FGTDNPP(0, 2).Value = "Maximum Electricity generation (MWe/unit)"
            .FGTDNPP(0, 3).Value = "Capacity factor (%)"
            .FGTDNPP(0, 4).Value = "Availability factor (%)"
            .FGTDNPP(0, 5).Value = "Thermal Power for H2 gen. (MWth/unit)"
            For It = 0 To .FGTDNPP.RowCount - 1
                .FGTDNPP.Rows(It).Height = 18 * SFV
                If It = 2 Or It = 5 Then .FGTDNPP.Rows(It).Height = 36 * SFV
            Next It

            .FGTDNPP.Columns(0).DefaultCellStyle.WrapMode = DataGridViewTriState.True
            .FGTDNPP.Columns(0).DefaultCellStyle.BackColor = System.Drawing.SystemColors.ButtonFace
            .FGTDNPP.Columns(0).ReadOnly = True

            .FGTDNPP.Height = .FGTDNPP.ColumnHeadersHeight + 3 * SFV
            For It = 0 To .FGTDNPP.RowCount - 1
                .FGTDNPP.Height = .FGTDNPP.Height + .FGTDNPP.Rows(It).Height
            Next It
            For It = 0 To .FGTDNPP.ColumnCount - 1
                .FGTDNPP.Columns(It).SortMode = DataGridViewColumnSortMode.NotSortable
            Next It
            ' With ChkNPPOU(0) unchecked, the efficiency and electricity rows are hidden and their
            ' heights removed from the grid height. Checked, the height already counts them,
            ' because it was summed over all rows above.
            If .ChkNPPOU(0).CheckState = CheckState.Unchecked Then
                .FGTDNPP.Rows(1).Visible = False
                .FGTDNPP.Rows(2).Visible = False
                .FGTDNPP.Height = .FGTDNPP.Height - .FGTDNPP.Rows(1).Height - .FGTDNPP.Rows(2).Height
            Else
                .FGTDNPP.Rows(1).Visible = True
                .FGTDNPP.Rows(2).Visible = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' Builds the five-row vehicle transport grid and resizes its frame to the grid height plus 30
    ''' so the grid fits inside.
    ''' </summary>
    Sub Format_FGVTDet()
        Dim It As Short
        With frmTechDetHEEP
            With .FGVTDet
                .ColumnCount = 2
                .Columns(0).Name = "Parameter Description"
                .Columns(1).Name = "Value"
                .Columns(0).Width = 208 * SFH
                .Columns(1).Width = 60 * SFH
                .Width = 3
                For It = 0 To .ColumnCount - 1
                    .Width = .Width + .Columns(It).Width
                Next It
                .RowCount = 5
                .Columns(0).DefaultCellStyle.WrapMode = DataGridViewTriState.True
                .Columns(0).DefaultCellStyle.BackColor = System.Drawing.SystemColors.ButtonFace
                .Columns(0).ReadOnly = True
                .Height = .ColumnHeadersHeight + 3 * SFV
                For It = 0 To .RowCount - 1
                    .Rows(It).Height = 18 * SFV
                    .Rows(It).Visible = True
                    .Height = .Height + .Rows(It).Height
                Next It
            End With

            .FGVTDet(0, 0).Value = "Transport distance (km)"
            .FGVTDet(0, 1).Value = "Capacity of vehicle (kg of H2)"
            .FGVTDet(0, 2).Value = "Average Speed of vehicle (km/hr)"
            .FGVTDet(0, 3).Value = "Milage of vehicle (km/Lit)"
            .FGVTDet(0, 4).Value = "Loading Time per vehicle trip (hrs)"
            .FrameVTDet.Height = .FGVTDet.Height + 30
            For It = 0 To .FGVTDet.ColumnCount - 1
                .FGVTDet.Columns(It).SortMode = DataGridViewColumnSortMode.NotSortable
            Next It
        End With
    End Sub

    ''' <summary>
    ''' Builds the generation plant grid under the unit-count label. Rows 4 and 5 get double height
    ''' for their long labels.
    ''' </summary>
    Sub Format_H2GDet()
        Dim It As Object
        With frmTechDetHEEP
            .FGH2GDet.Top = .lblNU_H2GP.Top + .lblNU_H2GP.Height + 6 * SFV
            With .FGH2GDet
                .ColumnCount = 2
                .Columns(0).Name = "Parameter Description"
                .Columns(1).Name = "Value"
                .Columns(0).Width = 266 * SFH
                .Columns(1).Width = 64 * SFH
                .Width = 3
                For It = 0 To .ColumnCount - 1
                    .Width = .Width + .Columns(It).Width
                Next It
                .RowCount = 6
            End With

            .FGH2GDet(0, 4).Value = "Maximum process thermal energy required (MWth/unit)"
            .FGH2GDet(0, 5).Value = "Maximum process electricity required  (MWe/unit)"
            .FGH2GDet(0, 2).Value = "Unit capacity factor (%)"
            .FGH2GDet(0, 3).Value = "Unit availability factor (%)"
            .FGH2GDet(0, 0).Value = "Rated annual hydrogen generation (kg/unit)"

            .FGH2GDet.Columns(0).DefaultCellStyle.WrapMode = DataGridViewTriState.True
            .FGH2GDet.Columns(0).DefaultCellStyle.BackColor = System.Drawing.SystemColors.ButtonFace
            .FGH2GDet.Columns(0).ReadOnly = True

            .FGH2GDet.Height = .FGH2GDet.ColumnHeadersHeight + 3 * SFV
            For It = 0 To .FGH2GDet.RowCount - 1
                .FGH2GDet.Rows(It).Height = 18 * SFV
                If It > 3 Then .FGH2GDet.Rows(It).Height = 36 * SFV

                .FGH2GDet.Height = .FGH2GDet.Height + .FGH2GDet.Rows(It).Height
            Next It
            For It = 0 To .FGH2GDet.ColumnCount - 1
                .FGH2GDet.Columns(It).SortMode = DataGridViewColumnSortMode.NotSortable
            Next It
            ' Row 1 has no label and is hidden. Its height is taken off the total computed above.
            .FGH2GDet.Rows(1).Visible = False
            .FGH2GDet.Height = .FGH2GDet.Height - .FGH2GDet.Rows(1).Height

        End With
    End Sub

    ''' <summary>
    ''' Rebuilds FGH2StoreDet for the current global H2StoreMethod. Methods 0, 1 and 2 get 5, 7 and
    ''' 6 rows, in the order that the fill and calculate routines index.
    ''' </summary>
    Sub Format_H2StoreDet()
        Dim It, Nrows As Short

        With frmTechDetHEEP
            .FGH2StoreDet.Top = .OptH2StoreParam(0).Top + .OptH2StoreParam(0).Height + 2 * SFV

            With .FGH2StoreDet
                .ColumnCount = 2
                .Columns(0).Name = "Parameter Description"
                .Columns(1).Name = "Value"
                .Columns(0).Width = 266 * SFH
                .Columns(1).Width = 64 * SFH
                .Width = 3
                For It = 0 To .ColumnCount - 1
                    .Width = .Width + .Columns(It).Width
                Next It

                .Columns(0).DefaultCellStyle.WrapMode = DataGridViewTriState.True
                .Columns(0).DefaultCellStyle.BackColor = System.Drawing.SystemColors.ButtonFace
                .Columns(0).ReadOnly = True

            End With

            ' Under OptH2StoreParam(1), each layout hides its leading input rows: 2, 4 and 3 of
            ' them for methods 0, 1 and 2. Only the result rows remain.
            If H2StoreMethod = 0 Then
                .FGH2StoreDet.RowCount = 5
                .FGH2StoreDet(0, 0).Value = "H2 Storage period (Hrs)"
                .FGH2StoreDet(0, 1).Value = "H2 compression pr. (MPa)"
                .FGH2StoreDet(0, 2).Value = "H2 Storage capacity (kg)"
                .FGH2StoreDet(0, 3).Value = "H2 compressor power (kWe)"
                .FGH2StoreDet(0, 4).Value = "Cooling water for compressor (Lit/hr)"
                .FGH2StoreDet.Height = .FGH2StoreDet.ColumnHeadersHeight + 3 * SFV
                For It = 0 To .FGH2StoreDet.RowCount - 1
                    .FGH2StoreDet.Rows(It).Visible = True
                    .FGH2StoreDet.Rows(It).Height = 18 * SFV
                    .FGH2StoreDet.Height = .FGH2StoreDet.Height + .FGH2StoreDet.Rows(It).Height
                Next It
                If .OptH2StoreParam(1).Checked Then
                    For It = 0 To 1
                        .FGH2StoreDet.Rows(It).Visible = False
                        .FGH2StoreDet.Height = .FGH2StoreDet.Height - .FGH2StoreDet.Rows(It).Height
                    Next It
                End If
            ElseIf H2StoreMethod = 1 Then
                .FGH2StoreDet.RowCount = 7
                .FGH2StoreDet(0, 0).Value = "H2 Storage period (Hrs)"
                .FGH2StoreDet(0, 1).Value = "H2 liquifaction energy (kWh/kg of H2)"
                .FGH2StoreDet(0, 2).Value = "Cooling water flow rate (L/kg of H2)"
                .FGH2StoreDet(0, 3).Value = "Boil-off rate (%/day)"
                .FGH2StoreDet(0, 4).Value = "H2 Storage capacity (kg)"
                .FGH2StoreDet(0, 5).Value = "H2 liquification power (kWe)"
                .FGH2StoreDet(0, 6).Value = "Cooling water for liquifaction (Lit/hr)"
                .FGH2StoreDet.Height = .FGH2StoreDet.ColumnHeadersHeight + 3 * SFV
                For It = 0 To .FGH2StoreDet.RowCount - 1
                    .FGH2StoreDet.Rows(It).Visible = True
                    .FGH2StoreDet.Rows(It).Height = 18 * SFV
                    .FGH2StoreDet.Height = .FGH2StoreDet.Height + .FGH2StoreDet.Rows(It).Height
                Next It
                If .OptH2StoreParam(1).Checked Then
                    For It = 0 To 3
                        .FGH2StoreDet.Rows(It).Visible = False
                        .FGH2StoreDet.Height = .FGH2StoreDet.Height - .FGH2StoreDet.Rows(It).Height
                    Next It
                End If
            ElseIf H2StoreMethod = 2 Then
                .FGH2StoreDet.RowCount = 6
                .FGH2StoreDet(0, 0).Value = "Hydride Storage period (Hrs)"
                .FGH2StoreDet(0, 1).Value = "Hydride Cooling (Lit/kg of H2)"
                .FGH2StoreDet(0, 2).Value = "Hydride heating (kJ/kg of H2)"
                .FGH2StoreDet(0, 3).Value = "Hydride Storage capacity (kg)"
                .FGH2StoreDet(0, 4).Value = "Hydride storage cooling water(Lit/hr)"
                .FGH2StoreDet(0, 5).Value = "Hydride storage heating power(kWth)"
                .FGH2StoreDet.Height = .FGH2StoreDet.ColumnHeadersHeight + 3 * SFV
                For It = 0 To .FGH2StoreDet.RowCount - 1
                    .FGH2StoreDet.Rows(It).Visible = True
                    .FGH2StoreDet.Rows(It).Height = 18 * SFV
                    .FGH2StoreDet.Height = .FGH2StoreDet.Height + .FGH2StoreDet.Rows(It).Height
                Next It
                If .OptH2StoreParam(1).Checked Then
                    For It = 0 To 2
                        .FGH2StoreDet.Rows(It).Visible = False
                        .FGH2StoreDet.Height = .FGH2StoreDet.Height - .FGH2StoreDet.Rows(It).Height
                    Next It
                End If

            End If

            For It = 0 To .FGH2StoreDet.ColumnCount - 1
                .FGH2StoreDet.Columns(It).SortMode = DataGridViewColumnSortMode.NotSortable
            Next It

            ' Nrows is the index of the first result row for each method. For a method other than
            ' 0 to 2, Nrows stays 0 and every existing row is recoloured.
            If H2StoreMethod = 0 Then
                Nrows = 2
            End If
            If H2StoreMethod = 1 Then
                Nrows = 4
            End If
            If H2StoreMethod = 2 Then
                Nrows = 3
            End If
            For It = Nrows To .FGH2StoreDet.RowCount - 1
                ' Result rows are greyed when they are computed from inputs (option 0) and left as
                ' normal cells when they are given directly (option 1).
                If .OptH2StoreParam(0).Checked Then
                    .FGH2StoreDet(1, It).Style.BackColor = System.Drawing.SystemColors.ButtonFace
                ElseIf .OptH2StoreParam(1).Checked Then
                    .FGH2StoreDet(1, It).Style.BackColor = System.Drawing.SystemColors.Window
                End If
            Next It
        End With
    End Sub

    ''' <summary>
    ''' The parameter shares the global's name, so the module-qualified name is what reaches the
    ''' shared storage method.
    ''' </summary>
    Sub Set_H2Store_Method(ByRef H2StoreMethod As Short)
        Module1Declarations.H2StoreMethod = H2StoreMethod
    End Sub

    ''' <summary>
    ''' H2TTy is qualified the same way. It is the transport type that Calculate_H2T_TotalEnergy
    ''' tests.
    ''' </summary>
    Sub Set_H2TMethod(ByVal H2TTy As Short)
        Module1Declarations.H2TTy = H2TTy
    End Sub
End Module
