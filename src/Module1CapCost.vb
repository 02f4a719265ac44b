' Keeps the capital-cost data for four plant types, chosen by Iplant or ip values 1 to 4, and
' moves it between shared module arrays and the grids and text boxes of frmCapCost. Major and sub
' cost heads are copied in by Apply_CCMH and then Apply_CCSH, shown by the Format_ and Fill_
' routines, and read back after edits by the Memorise_ routines, which re-add the totals. For
' hydrogen storage and transport, the Calculate_CapCost routines scale the cost of a reference
' unit by size and pressure ratios and store the results in shared cost variables. Each of these
' routines clears its CC_..._Cal flag on entry and sets it again only on success. Separate
' routines spread each plant's capital cost percentage over its construction years and keep the
' year rows consistent with a 100% total.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing
Imports System.Windows.Forms

Module Module1CapCost

    Public hcccost(20) As Single 'stores capital cost of head
    Public hccd(20) As String 'stores description of head
    Public nhcc As Short 'stores number of heads

    ''' <summary>
    ''' Indexed by the zero-based major head position. The same index is used by mhccd, mhcccost and
    ''' the first index of shccd and shcccost.
    ''' </summary>
    Public nshcc(20) As Short 'stores number of sub-heads
    Public nmhcc As Short 'stores number of major heads
    Public mhcccost(20) As Single 'stores cost of major head
    ''' <summary>
    ''' The first index is the major head and the second the sub-head, both zero-based as Apply_CCSH
    ''' fills them. The declared bound of 20 gives 21 entries in each dimension.
    ''' </summary>
    Public shcccost(20, 20) As Single 'stores costs of sub-heads
    ''' <summary>
    ''' Memorise_CCMHeads rebuilds this from the major head grid, and Fill_CapCostDet shows it in
    ''' TxtTotalCC.
    ''' </summary>
    Public sum_ccmh As Single 'stores total cost in major heads
    ''' <summary>
    ''' For each major head, the sum of its sub-head costs. Memorise_CCSHeads writes this sum back
    ''' as that head's cost in the major head grid.
    ''' </summary>
    Public sum_ccsh(20) As Single 'stores total cost in sub-heads
    Public mhccd(20) As String 'stores description of major heads
    Public shccd(20, 20) As String 'stores description of sub-heads
    ''' <summary>
    ''' Fill_FGCCParam sets this when any value cell of the parameter grid is empty. That triggers
    ''' the offer to load default storage parameters.
    ''' </summary>
    Public H2ParamBlank As Boolean 'true if one of the inputs for h2 parameters are null
    ''' <summary>
    ''' The parameters of Memorise_CCHeads_Post_SHDel and Memorise_CCSHeads have the same name, so
    ''' this field is hidden inside those two methods.
    ''' </summary>
    Public MHIndex As Short 'stores index of major head to be deleted
    Public MHIndexDel As Short 'intermittent variable for index of major head to be deleted
    Public SHIndexDel As Short 'intermittent variable for index of sub head to be deleted

    ''' <summary>
    ''' Copies the major head count, descriptions and costs for the plant chosen by ip (1 to 4) into
    ''' nmhcc, mhccd and mhcccost. For any other ip, nmhcc keeps its earlier value and nothing is
    ''' copied. Apply_CCSH relies on the nmhcc set here.
    ''' </summary>
    Public Sub Apply_CCMH(ByVal ip As Short)
        If ip = 1 Then
            nmhcc = NMHCC_NPP
        End If
        If ip = 2 Then
            nmhcc = NMHCC_H2GP
        End If
        If ip = 3 Then
            nmhcc = NMHCC_H2T
        End If
        If ip = 4 Then
            nmhcc = NMHCC_H2S
        End If

        ' The source arrays are read from index 1, but the module arrays are written from 0. For
        ' example, with three heads, source entries 1 to 3 fill positions 0 to 2.
        For i As Short = 1 To nmhcc
            If ip = 1 Then
                mhccd(i - 1) = MHCCD_NPP(i)
            End If
            If ip = 2 Then
                mhccd(i - 1) = MHCCD_H2GP(i)
            End If
            If ip = 3 Then
                mhccd(i - 1) = MHCCD_H2T(i)
            End If
            If ip = 4 Then
                mhccd(i - 1) = MHCCD_H2S(i)
            End If
            If ip = 1 Then
                mhcccost(i - 1) = MHCCCost_NPP(i)
            End If
            If ip = 2 Then
                mhcccost(i - 1) = MHCCCost_H2GP(i)
            End If
            If ip = 3 Then
                mhcccost(i - 1) = MHCCCost_H2T(i)
            End If
            If ip = 4 Then
                mhcccost(i - 1) = MHCCCost_H2S(i)
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Copies the sub-head counts, descriptions and costs for plant ip into nshcc, shccd and
    ''' shcccost for each of the nmhcc major heads. It must run after Apply_CCMH so that nmhcc
    ''' matches the same plant.
    ''' </summary>
    Public Sub Apply_CCSH(ByVal ip As Short)
        For i As Short = 1 To nmhcc
            If ip = 1 Then
                nshcc(i - 1) = NSHCC_NPP(i)
            End If
            If ip = 2 Then
                nshcc(i - 1) = NSHCC_H2GP(i)
            End If
            If ip = 3 Then
                nshcc(i - 1) = NSHCC_H2T(i)
            End If
            If ip = 4 Then
                nshcc(i - 1) = NSHCC_H2S(i)
            End If

            ' When a major head has no sub-heads, this loop runs zero times. The earlier entries
            ' in that head's row of shccd and shcccost stay as they were.
            For j As Short = 1 To nshcc(i - 1)
                If ip = 1 Then
                    shccd(i - 1, j - 1) = SHCCD_NPP(i, j)
                End If
                If ip = 2 Then
                    shccd(i - 1, j - 1) = SHCCD_H2GP(i, j)
                End If
                If ip = 3 Then
                    shccd(i - 1, j - 1) = SHCCD_H2T(i, j)
                End If
                If ip = 4 Then
                    shccd(i - 1, j - 1) = SHCCD_H2S(i, j)
                End If
                If ip = 1 Then
                    shcccost(i - 1, j - 1) = SHCCCost_NPP(i, j)
                End If
                If ip = 2 Then
                    shcccost(i - 1, j - 1) = SHCCCost_H2GP(i, j)
                End If
                If ip = 3 Then
                    shcccost(i - 1, j - 1) = SHCCCost_H2T(i, j)
                End If
                If ip = 4 Then
                    shcccost(i - 1, j - 1) = SHCCCost_H2S(i, j)
                End If
            Next j
        Next i
    End Sub

    ''' <summary>
    ''' Pipeline capital cost is the price per unit length times the transport distance. No input is
    ''' checked, so a zero price or distance just gives zero.
    ''' </summary>
    Public Sub Calculate_CapCost_H2Pipe()
        ' The flag is cleared first so it is true only after a finished calculation. The other
        ' Calculate_CapCost routines use the same pattern and leave their flag false when they
        ' exit early on bad input.
        CC_H2TPipe_Cal = False

        H2TPLCost = H2TPLPrice * H2TransDist

        CC_H2TPipe_Cal = True
    End Sub

    ''' <summary>
    ''' Scales a reference compressor to the required power and pressure: cost = RefSize × RefCost ×
    ''' (power/RefSize)^SizeExp × (pressure/RefPr)^PrExp. For example, RefSize 4000 at cost 1000 per
    ''' unit, power 2000, pressure 40 against RefPr 20, and exponents 0.8 and 0.18 give 4,000,000 ×
    ''' 0.574 × 1.133 ≈ 2,603,000.
    ''' </summary>
    Public Sub Calculate_CapCost_H2StoreComp()
        CC_H2SComp_Cal = False

        ' Both reference values are divisors below. A zero reference size or pressure shows a
        ' message and exits with CC_H2SComp_Cal still false.
        If H2SRefCompSize = 0 Or IsNothing(H2SRefCompSize) Then
            MsgBox("Capacity of reference compressor" & Chr(13) & "for calculating capital cost of" & Chr(13) & "storage compressor should be non-zero." & Chr(13) & "Enter valid parameters", MsgBoxStyle.Information, "Invalid parameters")
            Exit Sub
        End If

        If H2SRefComPr = 0 Or IsNothing(H2SRefComPr) Then
            MsgBox("Pressure of reference compressor" & Chr(13) & "for calculating capital cost of" & Chr(13) & "storage compressor should be non-zero." & Chr(13) & "Enter valid parameters", MsgBoxStyle.Information, "Invalid parameters")
            Exit Sub
        End If

        Dim ltemp As Single
        ltemp = H2SRefCompSize * H2SRefCompCost

        Dim m As Single
        ' The size factor is below 1 when the needed compressor power is smaller than the
        ' reference. With an exponent under 1, halving the size cuts cost by less than half.
        m = CDbl((H2ComPower / H2SRefCompSize) ^ H2SCompSizeExp)

        Dim n As Single
        ' The pressure factor compares the storage compression pressure with the reference
        ' compressor's pressure.
        n = CDbl((H2ComPr / H2SRefComPr) ^ H2SComPrExp)

        H2SCompCost = ltemp * m * n
        ' The stored cost is rounded to two decimals before the success flag is set.
        H2SCompCost = CSng((Math.Round(H2SCompCost, 2)))

        CC_H2SComp_Cal = True
    End Sub

    ''' <summary>
    ''' Dewar cost scales the reference Dewar by the storage capacity ratio only: RefSize × RefCost
    ''' × (H2StoreCap/RefSize)^DewSizeExp. For example, a capacity of 90 against a reference of 45
    ''' with exponent 0.7 gives a factor of 2^0.7 ≈ 1.62.
    ''' </summary>
    Public Sub Calculate_CapCost_H2StoreDew()
        CC_H2SDeW_Cal = False

        ' The reference size is the divisor in the size factor, so zero is rejected with a message
        ' and the flag stays false.
        If H2SRefDewSize = 0 Or IsNothing(H2SRefDewSize) Then
            MsgBox("Capacity of reference Dewar" & Chr(13) & "for calculating capital cost of" & Chr(13) & "Dewar should be non-zero." & Chr(13) & "Enter valid parameters", MsgBoxStyle.Information, "Invalid parameters")
            Exit Sub
        End If

        Dim ltemp As Single
        ltemp = H2SRefDewSize * H2SRefDewCost

        Dim m As Single
        m = CDbl((H2StoreCap / H2SRefDewSize) ^ H2SDewSizeExp)

        H2DewarCost = ltemp * m
        H2DewarCost = CSng((Math.Round(H2DewarCost, 2)))

        CC_H2SDeW_Cal = True
    End Sub

    ''' <summary>
    ''' Liquifier cost scales a reference liquifier to an hourly throughput derived from the rated
    ''' generation capacity, enlarged to cover boil-off.
    ''' </summary>
    Public Sub Calculate_CapCost_H2StoreLiq()
        CC_H2SLiq_Cal = False

        If H2SRefLiqSize = 0 Or IsNothing(H2SRefLiqSize) Then
            MsgBox("Capacity of reference liquifier" & Chr(13) & "for calculating capital cost of" & Chr(13) & "liquifier should be non-zero." & Chr(13) & "Enter valid parameters", MsgBoxStyle.Information, "Invalid parameters")
            Exit Sub
        End If

        Dim m1 As Single
        ' H2BOR is per day and H2StoreTime in hours, hence the 24. When the product is not
        ' negative, this factor lies between 1 and 2. It grows the throughput to cover boil-off
        ' loss over the storage time; for example, BOR×time = 0.1 gives 1 + (1 - e^-0.1) ≈ 1.095.
        m1 = (1 + (1 - Math.Exp(-H2BOR / 24 * H2StoreTime)))
        Dim m2 As Single
        ' Dividing by 8760, the hours in a 365-day year, turns an annual figure into an hourly
        ' rate. This matches the per-hour reference capacity the parameter grid asks for.
        m2 = H2GenCap_Rated * m1 / 8760

        Dim ltemp As Single
        ltemp = H2SRefLiqSize * H2SRefLiqCost

        Dim m As Single
        ' The reference size must be non-zero, which is checked above. The resulting cost is
        ' rounded to two decimals.
        m = CDbl((m2 / H2SRefLiqSize) ^ H2SLiqSizeExp)

        H2LiquifierCost = ltemp * m
        H2LiquifierCost = CSng((Math.Round(H2LiquifierCost, 2)))

        CC_H2SLiq_Cal = True

    End Sub

    ''' <summary>
    ''' Tank cost scales a reference tank by an effective storage size and by pressure: RefSize ×
    ''' RefCost × (size factor) × (H2ComPr/RefPr)^PrExp. A zero reference size or pressure shows a
    ''' message and exits with the flag false.
    ''' </summary>
    Public Sub Calculate_CapCost_H2StoreTank()
        CC_H2STank_Cal = False

        If H2SRefTankSize = 0 Or IsNothing(H2SRefTankSize) Then
            MsgBox("Capacity of reference tank" & Chr(13) & "for calculating capital cost of" & Chr(13) & "storage tank should be non-zero." & Chr(13) & "Enter valid parameters", MsgBoxStyle.Information, "Invalid parameters")
            Exit Sub
        End If

        If H2SRefTankPr = 0 Or IsNothing(H2SRefTankPr) Then
            Reply = MsgBox("Pressure of reference tank" & Chr(13) & "for calculating capital cost of" & Chr(13) & "storage tank should be non-zero." & Chr(13) & "Enter valid parameters", MsgBoxStyle.Information, "Invalid parameters")
            Exit Sub
        End If

        Dim H2GenCap_HPY As Single
        H2GenCap_HPY = H2GenCap_Rated / 8760

        Dim ltemp As Single
        ltemp = H2SRefTankSize * H2SRefTankCost

        Dim m As Single
        ' A zero storage pressure would divide by zero in the size factor. It is set to 0 instead,
        ' which makes the whole tank cost 0.
        If H2ComPr = 0 Then m = 0
        ' Capacity is scaled by RefPr/H2ComPr before comparing with the reference tank. For
        ' example, 454 at 40 against a 20 reference gives 227, and against RefSize 227 the factor
        ' is 1.
        If H2ComPr <> 0 Then m = CDbl((H2StoreCap * (H2SRefTankPr / H2ComPr) / H2SRefTankSize) ^ H2STankSizeExp)

        Dim n As Single
        ' Unlike the size factor, this ratio has no zero guard for H2ComPr. With a zero pressure,
        ' the product is still 0 because m is 0.
        n = CDbl((H2ComPr / H2SRefTankPr) ^ H2STankPrExp)

        H2STankCost = ltemp * m * n
        H2STankCost = CSng((Math.Round(H2STankCost, 2)))

        CC_H2STank_Cal = True
    End Sub

    ''' <summary>
    ''' Hydride storage cost is a plain rate: the hourly generation rate, times the storage time,
    ''' times the specific cost. For example, 87600 per year is 10 per hour, and 24 hours of storage
    ''' gives 240 × H2HydStoreRate.
    ''' </summary>
    Public Sub Calculate_CapCost_HydStore()
        CC_H2SHyd_Cal = False

        Dim H2GenCap_HPY As Single
        H2GenCap_HPY = H2GenCap_Rated / 8760

        ' No input is checked here, so any zero input gives a zero cost. The flag is still set to
        ' true.
        H2HydStoreCost = H2GenCap_HPY * H2StoreTime * H2HydStoreRate
        H2HydStoreCost = CSng((Math.Round(H2HydStoreCost, 2)))

        CC_H2SHyd_Cal = True
    End Sub


    ''' <summary>
    ''' Transport compressor cost uses the same reference-scaling formula as the storage compressor,
    ''' with transport power and pressure and the H2T reference parameters. Zero reference size or
    ''' pressure is rejected before the division.
    ''' </summary>
    Public Sub Calculate_CapCost_H2TPLComp()
        CC_H2TComp_Cal = False

        If H2TRefCompSize = 0 Or IsNothing(H2TRefCompSize) Then
            MsgBox("Capacity of reference compressor" & Chr(13) & "for calculating capital cost of" & Chr(13) & "transport compressor should be non-zero." & Chr(13) & "Enter valid parameters", MsgBoxStyle.Information, "Invalid parameters")
            Exit Sub
        End If

        If H2TRefComPr = 0 Or IsNothing(H2TRefComPr) Then
            MsgBox("Pressure of reference compressor" & Chr(13) & "for calculating capital cost of" & Chr(13) & "transport compressor should be non-zero." & Chr(13) & "Enter valid parameters", MsgBoxStyle.Information, "Invalid parameters")
            Exit Sub
        End If

        Dim ltemp As Single
        ltemp = H2TRefCompSize * H2TRefCompCost

        Dim m As Single
        m = CDbl((H2TranPower / H2TRefCompSize) ^ H2TCompSizeExp)

        Dim n As Single
        n = CDbl((H2TransPres / H2TRefComPr) ^ H2TComPrExp)

        H2TCompCost = ltemp * m * n
        H2TCompCost = CSng((Math.Round(H2TCompCost, 2)))

        CC_H2TComp_Cal = True
    End Sub

    ''' <summary>
    ''' Estimates the number of vehicles needed in a year from the loads to carry, round-trip time
    ''' and loading time. It then prices them as whole vehicles.
    ''' </summary>
    Public Sub Calculate_CapCost_H2TVeh()
        CC_H2TVeh_Cal = False

        ' Zero capacity or speed would divide by zero below, so either one ends the routine with
        ' CC_H2TVeh_Cal false.
        If TransVehCap = 0 Or TransVehCap = 0 Or TransVehCap = 0 Or TransVehSpeed = 0 Or TransVehSpeed = 0 Or TransVehSpeed = 0 Then
            MsgBox("You have either not entered capacity and/or speed of transport vehicle" & Chr(13) & "or entered zero values" & Chr(13) & "Capacity and speed of transport vehicle should be non-zero!", MsgBoxStyle.Information, "Invalid parameters entered")
            Exit Sub
        End If

        Dim TransPathLen As Single
        TransPathLen = H2TransDist

        Dim VehNo As Single
        ' This is the number of loads: the rated capacity divided by one vehicle's capacity, kept
        ' as a Single so a part load counts as a fraction.
        VehNo = H2GenCap_Rated / TransVehCap
        Dim VehYr As Single
        Dim VehDayTransTime As Single
        Dim VehDayLoadTime As Single
        Dim VehTotTime As Single

        ' The factor 2 counts the return leg. The 0.001 rescales H2TransDist, the same distance
        ' the pipeline routine prices per metre, before dividing by the speed.
        VehDayTransTime = (2 * TransPathLen * 0.001) / TransVehSpeed
        Dim VehTransTime As Single
        VehTransTime = VehNo * VehDayTransTime
        ' Loading time is charged once per load, in addition to the travel time of all loads.
        VehDayLoadTime = VehNo * TransVehLoadTime
        VehTotTime = VehTransTime + VehDayLoadTime
        ' Any part of a year's hours needs a whole vehicle. For example, 1000 loads × (2 h trip +
        ' 1 h load) = 3000 h gives Ceiling(0.34) = 1.
        VehYr = Math.Ceiling(VehTotTime / 8760)

        ' Cost is rounded to whole currency units, since VehYr is already a whole number of
        ' vehicles.
        TransVehCost = CSng(Math.Round((TransVehPrice * VehYr), 0))

        CC_H2TVeh_Cal = True
    End Sub

    ''' <summary>
    ''' Adds the component costs that belong to the chosen storage method: compressor and tank (0),
    ''' liquifier and Dewar (1), or hydride (2). Any other method value leaves TotalCC_H2S
    ''' unchanged.
    ''' </summary>
    Public Sub Calculate_TotalCC_H2S()
        If H2StoreMethod = 0 Then
            TotalCC_H2S = H2SCompCost + H2STankCost
        ElseIf H2StoreMethod = 1 Then
            TotalCC_H2S = H2LiquifierCost + H2DewarCost
        ElseIf H2StoreMethod = 2 Then
            TotalCC_H2S = H2HydStoreCost
        End If
    End Sub

    ''' <summary>
    ''' Picks pipeline transport (compressor plus pipeline, H2TTy 0) or vehicle transport (H2TTy 1).
    ''' Any other value leaves TotalCC_H2T unchanged.
    ''' </summary>
    Public Sub Calculate_TotalCC_H2T()
        If H2TTy = 0 Then
            TotalCC_H2T = H2TCompCost + H2TPLCost
        ElseIf H2TTy = 1 Then
            TotalCC_H2T = TransVehCost
        End If
    End Sub

    ''' <summary>
    ''' Sums each utility column of FGBCCF, from column 2 on, over the year rows and writes the sum
    ''' into the last (total) row.
    ''' </summary>
    Public Sub Calculate_UtilCost_Fraction()
        'code to autocalculate percentage of total capital cost for utilities

        Dim i, j As Short
        Dim tot As Single
        With frmCapCost
            For i = 2 To CShort(.FGBCCF.ColumnCount - 1)
                tot = 0
                ' Rows 0 to RowCount-2 are years, and the last row is the total. Excluding it
                ' keeps an old total from being added into the new one.
                For j = 0 To CShort(.FGBCCF.RowCount - 2)
                    tot = tot + .FGBCCF(i, j).Value
                Next j
                .FGBCCF(i, .FGBCCF.RowCount - 1).Value = tot
                'if utility is electricity, put the values in the textbox in basic tab
                If i = 2 Then
                    .TxtCCFractionEle.Text = CStr(tot)
                End If
            Next i
        End With

    End Sub

    ''' <summary>
    ''' Checks each year row of FGBCCF: the utility fractions in columns 2 onward must not add up to
    ''' more than the plant fraction in column 1. The caller passes the edited cell as column b0,
    ''' row a0. t0 is not read.
    ''' </summary>
    Public Sub Check_Util_CF(ByRef t0 As Single, ByRef a0 As Short, ByRef b0 As Short)
        'code to check fractions of total capital cost of utilities
        Dim i, j As Short
        Dim tot, t1 As Single
        With frmCapCost
            For i = 0 To CShort(.FGBCCF.RowCount - 2)
                tot = 0
                t1 = .FGBCCF(1, i).Value
                For j = 2 To CShort(.FGBCCF.ColumnCount - 1)
                    tot = tot + .FGBCCF(j, i).Value
                Next j
                ' When a row fails, the message is shown and the edited cell is reset. The check
                ' goes on for the remaining rows, so several failing rows can show several
                ' messages.
                If tot > t1 Then
                    Reply = MsgBox("Please check all the entries." & Chr(10) _
                    & Chr(10) & Chr(13) & "Sum of all fractions of cost requirement " _
                    & Chr(13) & "for all the utilities should be less than " _
                    & Chr(13) & "the fraction of the total capital cost " _
                    & Chr(13) & "required during that year.", MsgBoxStyle.Information)
                    ' The edited cell is set to the row's plant fraction, not to the value it had
                    ' before the edit. This happens whichever row failed.
                    .FGBCCF(b0, a0).Value = t1
                End If
            Next i
        End With

    End Sub

    ''' <summary>
    ''' Loads built-in reference values for the current storage method, scaling the cost values by
    ''' CurExR, and writes them into the parameter grid. Method 0 sets compressor and tank values, 1
    ''' sets liquifier and Dewar values, and 2 sets the hydride rate.
    ''' </summary>
    Public Sub Default_H2SParam()
        If H2StoreMethod = 0 Then
            'if the vehicle is compressed H2 vehicle
            H2SRefCompSize = 4000 'assumed
            H2SRefCompCost = 1000 * CurExR '1000$ for 1971
            H2SRefComPr = 20 'assumed
            H2SCompSizeExp = 0.8
            H2SComPrExp = 0.18
            H2SRefTankSize = 227
            H2SRefTankCost = 1323 * CurExR
            H2SRefTankPr = 20
            H2STankSizeExp = 0.75
            H2STankPrExp = 0.44
        ElseIf H2StoreMethod = 1 Then
            'if the vehicle is liq H2 vehicle
            H2SRefLiqSize = 454
            H2SRefLiqCost = 44100 * CurExR
            H2SLiqSizeExp = 0.65
            H2SRefDewSize = 45 'assumed
            H2SRefDewCost = 441 * CurExR
            H2SDewSizeExp = 0.7
        ElseIf H2StoreMethod = 2 Then
            H2HydStoreRate = 2200 * CurExR 'in 2008
        End If

        ' The rows written here follow the same order as Fill_FGCCParam and the labels set by
        ' Format_FGCCParam. Format_FGCCParam must have set the row count first, or these cells do
        ' not exist.
        With frmCapCost
            If H2StoreMethod = 0 Then
                .FGCCParam(1, 0).Value = H2SRefCompSize
                .FGCCParam(1, 1).Value = H2SRefCompCost
                .FGCCParam(1, 2).Value = H2SRefComPr
                .FGCCParam(1, 3).Value = H2SCompSizeExp
                .FGCCParam(1, 4).Value = H2SComPrExp
                .FGCCParam(1, 5).Value = H2SRefTankSize
                .FGCCParam(1, 6).Value = H2SRefTankCost
                .FGCCParam(1, 7).Value = H2SRefTankPr
                .FGCCParam(1, 8).Value = H2STankSizeExp
                .FGCCParam(1, 9).Value = H2STankPrExp
            ElseIf H2StoreMethod = 1 Then
                .FGCCParam(1, 0).Value = H2SRefLiqSize
                .FGCCParam(1, 1).Value = H2SRefLiqCost
                .FGCCParam(1, 2).Value = H2SLiqSizeExp
                .FGCCParam(1, 3).Value = H2SRefDewSize
                .FGCCParam(1, 4).Value = H2SRefDewCost
                .FGCCParam(1, 5).Value = H2SDewSizeExp
            ElseIf H2StoreMethod = 2 Then
                .FGCCParam(1, 0).Value = H2HydStoreRate
            End If
        End With
    End Sub

    ''' <summary>
    ''' Puts year labels, per-year capital cost percentages and their running totals into FGBCCF for
    ''' the plant chosen by Iplant. The grid's row count must already be set by Format_BCCFDet.
    ''' </summary>
    Public Sub Fill_BCCFDet()
        'fills the grid with data
        'when this grid has a row deleted
        'total row cannot be deleted since
        'this is anyway filled automatically
        'when other row is deleted

        'this needs i) plant type ii) name of pfk file
        'iii) n total levels iv) n const levels v) n opt levels
        'vi) CapCostVal

        'set total cap cost for plant
        'set cap cost for each level of pfk file
        'into total as well as components arrays

        If Iplant = 1 Then
            ' The per-year percentages are normalised first, so the grid shows values that add up
            ' to 100 when the stored ones did not.
            Call Reset_TotalCC_per_NPP()
        End If
        If Iplant = 2 Then
            Call Reset_TotalCC_per_H2GP()
        End If
        If Iplant = 3 Then
            Call Reset_TotalCC_per_H2T()
        End If
        If Iplant = 4 Then
            Call Reset_TotalCC_per_H2S()
        End If

        Dim i As Short
        Dim TotalTotalCC_Per_Plant As Single
        Dim sum_ccele, sum_ccdesal, sum_ccdh, sum_ccih As Single

        With frmCapCost
            ' Each year row is labelled with the construction start year plus its offset. For
            ' example, a start year of 10 and three year rows give 10, 11 and 12. The H2S case (4)
            ' uses the H2GP start year.
            For i = 1 To CShort(.FGBCCF.RowCount - 1)
                If Iplant = 1 Then .FGBCCF(0, i - 1).Value = CStr(Y_ConsStart_NPP + i - 1)
                If Iplant = 2 Then .FGBCCF(0, i - 1).Value = CStr(Y_ConsStart_H2GP + i - 1)
                If Iplant = 3 Then .FGBCCF(0, i - 1).Value = CStr(Y_ConsStart_H2T + i - 1)
                If Iplant = 4 Then .FGBCCF(0, i - 1).Value = CStr(Y_ConsStart_H2GP + i - 1)
            Next i
            .FGBCCF(0, .FGBCCF.RowCount - 1).Value = "Total"

            TotalTotalCC_Per_Plant = 0
            sum_ccele = 0
            sum_ccdesal = 0
            sum_ccdh = 0
            sum_ccih = 0

            ' The percentage arrays are 1-based, so array entry i fills grid row i − 1. Only the
            ' NPP case fills the four utility columns, 2 to 5.
            For i = 1 To CShort(.FGBCCF.RowCount - 1)
                'put values in the array
                If Iplant = 1 Then
                    .FGBCCF(1, i - 1).Value = CStr(TotalCC_Per_NPP(i))
                    TotalTotalCC_Per_Plant = TotalTotalCC_Per_Plant + TotalCC_Per_NPP(i)

                    .FGBCCF(2, i - 1).Value = CStr(CC_Ele_Per(i))
                    sum_ccele = sum_ccele + CC_Ele_Per(i)

                    .FGBCCF(3, i - 1).Value = CStr(CC_Desal_Per(i))
                    sum_ccdesal = sum_ccdesal + CC_Desal_Per(i)

                    .FGBCCF(4, i - 1).Value = CStr(CC_DH_Per(i))
                    sum_ccdh = sum_ccdh + CC_DH_Per(i)

                    .FGBCCF(5, i - 1).Value = CStr(CC_IH_Per(i))
                    sum_ccih = sum_ccih + CC_IH_Per(i)

                    .FGBCCF(1, .FGBCCF.RowCount - 1).Value = TotalTotalCC_Per_Plant
                    .FGBCCF(2, .FGBCCF.RowCount - 1).Value = sum_ccele
                    .FGBCCF(3, .FGBCCF.RowCount - 1).Value = sum_ccdesal
                    .FGBCCF(4, .FGBCCF.RowCount - 1).Value = sum_ccdh
                    .FGBCCF(5, .FGBCCF.RowCount - 1).Value = sum_ccih

                ElseIf Iplant = 2 Then
                    .FGBCCF(1, i - 1).Value = CStr(TotalCC_Per_H2GP(i))
                    TotalTotalCC_Per_Plant = TotalTotalCC_Per_Plant + TotalCC_Per_H2GP(i)
                    .FGBCCF(1, .FGBCCF.RowCount - 1).Value = TotalTotalCC_Per_Plant

                ElseIf Iplant = 3 Then
                    .FGBCCF(1, i - 1).Value = CStr(TotalCC_Per_H2T(i))
                    TotalTotalCC_Per_Plant = TotalTotalCC_Per_Plant + TotalCC_Per_H2T(i)
                    .FGBCCF(1, .FGBCCF.RowCount - 1).Value = TotalTotalCC_Per_Plant

                ElseIf Iplant = 4 Then
                    .FGBCCF(1, i - 1).Value = CStr(TotalCC_Per_H2S(i))
                    TotalTotalCC_Per_Plant = TotalTotalCC_Per_Plant + TotalCC_Per_H2S(i)
                    .FGBCCF(1, .FGBCCF.RowCount - 1).Value = TotalTotalCC_Per_Plant

                End If
            Next i

            ' Writes the final sums into the total row once the loop has finished, so the total
            ' row ends up with the full sums in every case.
            If Iplant = 1 Then
                .FGBCCF(1, .FGBCCF.RowCount - 1).Value = TotalTotalCC_Per_Plant
                .FGBCCF(2, .FGBCCF.RowCount - 1).Value = sum_ccele
                .FGBCCF(3, .FGBCCF.RowCount - 1).Value = sum_ccdesal
                .FGBCCF(4, .FGBCCF.RowCount - 1).Value = sum_ccdh
                .FGBCCF(5, .FGBCCF.RowCount - 1).Value = sum_ccih
            ElseIf Iplant = 2 Then
                .FGBCCF(1, .FGBCCF.RowCount - 1).Value = TotalTotalCC_Per_Plant
            ElseIf Iplant = 3 Then
                .FGBCCF(1, .FGBCCF.RowCount - 1).Value = TotalTotalCC_Per_Plant
            ElseIf Iplant = 4 Then
                .FGBCCF(1, .FGBCCF.RowCount - 1).Value = TotalTotalCC_Per_Plant
            End If
        End With
    End Sub

    ''' <summary>
    ''' Shows the total capital cost and one row per major head from the module arrays.
    ''' Format_CapCostDet must already have given FGCCMH nmhcc rows.
    ''' </summary>
    Public Sub Fill_CapCostDet()
        'this subroutine fills up the
        'costs formed earlier

        Dim j As Short
        With frmCapCost
            .TxtTotalCC.Text = CStr(sum_ccmh)
            For j = 0 To CShort(nmhcc - 1)
                .FGCCMH(0, j).Value = mhccd(j)
                .FGCCMH(1, j).Value = mhcccost(j)
            Next j
        End With
    End Sub

    ''' <summary>
    ''' Shows the sub-heads of the zero-based major head rowind in FGCCSH. Its rows are expected to
    ''' come from Format_CapCostDet_Sub for the same rowind.
    ''' </summary>
    Public Sub Fill_CapCostDet_Sub(ByVal rowind As Short)
        'this subroutine fills up the
        'costs formed earlier

        Dim j As Short
        With frmCapCost
            For j = 0 To nshcc(rowind) - 1
                .FGCCSH(0, j).Value = shccd(rowind, j)
                .FGCCSH(1, j).Value = shcccost(rowind, j)
            Next j
        End With
    End Sub

    ''' <summary>
    ''' Shows the calculated component costs in the value column of FGCCC. The row layout matches
    ''' Format_FGCCC: two rows for compressed, liquid and pipeline cases, and one row for hydride
    ''' and vehicles.
    ''' </summary>
    Public Sub Fill_FGCCC()
        'this fills grid for calculated capital costs of components
        'for H2S plant or H2T plant

        With frmCapCost
            If Iplant = 4 Then
                If H2StoreMethod = 0 Then
                    .FGCCC(1, 0).Value = H2SCompCost
                    .FGCCC(1, 1).Value = H2STankCost
                ElseIf H2StoreMethod = 1 Then
                    .FGCCC(1, 0).Value = H2LiquifierCost
                    .FGCCC(1, 1).Value = H2DewarCost
                ElseIf H2StoreMethod = 2 Then
                    .FGCCC(1, 0).Value = H2HydStoreCost
                End If
            ElseIf Iplant = 3 Then
                If H2TTy = 0 Then
                    .FGCCC(1, 0).Value = H2TCompCost
                    .FGCCC(1, 1).Value = H2TPLCost
                ElseIf H2TTy = 1 Then
                    .FGCCC(1, 0).Value = TransVehCost
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Writes the current cost parameters into the value column of FGCCParam for the selected
    ''' storage method or transport type. For storage (Iplant 4), it also checks for blank values
    ''' and offers defaults.
    ''' </summary>
    Public Sub Fill_FGCCParam()
        'This subroutine fills in
        'defaults

        Dim i As Object
        With frmCapCost
            If Iplant = 4 Then
                If H2StoreMethod = 0 Then
                    .FGCCParam(1, 0).Value = H2SRefCompSize
                    .FGCCParam(1, 1).Value = H2SRefCompCost
                    .FGCCParam(1, 2).Value = H2SRefComPr
                    .FGCCParam(1, 3).Value = H2SCompSizeExp
                    .FGCCParam(1, 4).Value = H2SComPrExp
                    .FGCCParam(1, 5).Value = H2SRefTankSize
                    .FGCCParam(1, 6).Value = H2SRefTankCost
                    .FGCCParam(1, 7).Value = H2SRefTankPr
                    .FGCCParam(1, 8).Value = H2STankSizeExp
                    .FGCCParam(1, 9).Value = H2STankPrExp
                ElseIf H2StoreMethod = 1 Then
                    .FGCCParam(1, 0).Value = H2SRefLiqSize
                    .FGCCParam(1, 1).Value = H2SRefLiqCost
                    .FGCCParam(1, 2).Value = H2SLiqSizeExp
                    .FGCCParam(1, 3).Value = H2SRefDewSize
                    .FGCCParam(1, 4).Value = H2SRefDewCost
                    .FGCCParam(1, 5).Value = H2SDewSizeExp
                ElseIf H2StoreMethod = 2 Then
                    .FGCCParam(1, 0).Value = H2HydStoreRate
                End If
                H2ParamBlank = False
                ' Any empty value cell marks the parameters as incomplete. The check runs only for
                ' storage, not for transport.
                For i = 0 To CInt(.FGCCParam.RowCount - 1)
                    If .FGCCParam(1, i).Value = vbNullString Then H2ParamBlank = True
                Next i

                If H2ParamBlank = True Then
                    Dim rep As Object = MsgBox("Do you want to use defult parameters" & _
                        "to calculate cost of storage components?", MsgBoxStyle.YesNo Or _
                        MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxHelp, _
                        "Information on use of default parameters")
                    ' Only a Yes answer overwrites the module parameters and grid with defaults.
                    ' Any other answer leaves the blanks in place.
                    If rep = MsgBoxResult.Yes Then
                        Call Default_H2SParam()
                    End If
                End If
            ElseIf Iplant = 3 Then
                If H2TTy = 0 Then
                    .FGCCParam(1, 0).Value = H2TRefCompSize
                    .FGCCParam(1, 1).Value = H2TRefCompCost
                    .FGCCParam(1, 2).Value = H2TRefComPr
                    .FGCCParam(1, 3).Value = H2TCompSizeExp
                    .FGCCParam(1, 4).Value = H2TComPrExp
                    .FGCCParam(1, 5).Value = H2TPLPrice
                ElseIf H2TTy = 1 Then
                    .FGCCParam(1, 0).Value = TransVehPrice
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Sizes FGBCCF to one row per construction year plus a total row, names its columns for the
    ''' current plant, and then resizes the grid and its frame to fit the visible columns and rows.
    ''' </summary>
    Public Sub Format_BCCFDet()
        'formats different components
        'of the frmCapCost which depend in
        'pfk (i.e. basic capital cost fraction
        'file)

        Dim j As Short
        With frmCapCost
            Dim FG As DataGridView
            FG = .FGBCCF

            If Iplant = 1 Then
                ' For example, a construction start 5 years before operation start gives 6 rows: 5
                ' year rows plus the total row, which Fill_BCCFDet labels "Total".
                FG.RowCount = Y_OpStart_NPP - Y_ConsStart_NPP + 1
            End If
            If Iplant = 2 Then
                FG.RowCount = Y_OpStart_H2GP - Y_ConsStart_H2GP + 1
            End If
            If Iplant = 3 Then
                FG.RowCount = Y_OpStart_H2T - Y_ConsStart_H2T + 1
            End If
            If Iplant = 4 Then
                FG.RowCount = Y_OpStart_H2GP - Y_ConsStart_H2GP + 1
            End If


            ' Only NPP gets the four utility columns, 2 to 5. The other plants have just year and
            ' total-fraction columns.
            If Iplant = 1 Then FG.ColumnCount = 6
            If Iplant = 2 Then FG.ColumnCount = 2
            If Iplant = 3 Then FG.ColumnCount = 2
            If Iplant = 4 Then FG.ColumnCount = 2

            FG.Columns(0).Name = "Year"
            If Iplant = 1 Then FG.Columns(1).Name = "Fraction of total Capital Cost required during the year for NPP including all cost for all utilities (%)"
            If Iplant = 2 Then FG.Columns(1).Name = "Fraction of total Capital Cost required during the year for H2GP (%)"
            If Iplant = 3 Then FG.Columns(1).Name = "Fraction of total Capital Cost required during the year for H2T (%)"
            If Iplant = 4 Then FG.Columns(1).Name = "Fraction of total Capital Cost required during the year for H2S (%)"

            If Iplant = 1 Then FG.Columns(2).Name = "Fraction of total Capital Cost required during the year for NPP components generating electricitty (%)"
            If Iplant = 1 Then FG.Columns(3).Name = "Fraction of total Capital Cost required during the year for NPP components for desalination (%)"
            If Iplant = 1 Then FG.Columns(4).Name = "Fraction of total Capital Cost required during the year for NPP components for District Heating (%)"
            If Iplant = 1 Then FG.Columns(5).Name = "Fraction of total Capital Cost required during the year for NPP components for Industrial Heating (%)"


            ' The width starts from a small margin. The loop below adds only visible columns, so
            ' hidden utility columns do not widen the grid.
            FG.Width = CInt(3 * SFH)
            'display table properly
            For j = 0 To CShort(FG.ColumnCount - 1)
                If j = 0 Then FG.Columns(j).Width = CInt(40 * SFH)
                If j = 1 Then FG.Columns(j).Width = CInt(80 * SFH)
                If j > 1 Then
                    FG.Columns(j).Width = CInt(80 * SFH)
                    ' Column j is tied to the utility flag NPPOthUtil(j − 1), so columns 2 to 5
                    ' follow flags 1 to 4. A flag of 1 shows the column and 0 hides it.
                    If NPPOthUtil(j - 1) = 1 Then
                        FG.Columns(j).Visible = True
                    ElseIf NPPOthUtil(j - 1) = 0 Then
                        FG.Columns(j).Visible = False
                    End If
                End If
                If FG.Columns(j).Visible = True Then FG.Width = FG.Width + FG.Columns(j).Width
                FG.Columns(j).DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            Next j
            FG.Columns(0).DefaultCellStyle.WrapMode = Windows.Forms.DataGridViewTriState.True
            FG.Columns(0).DefaultCellStyle.BackColor = System.Drawing.SystemColors.ButtonFace
            FG.Columns(0).ReadOnly = True
            FG.ColumnHeadersHeight = CInt(120 * SFV)

            ' The height is the header plus each row's height, so all year rows show without a
            ' vertical scrollbar.
            FG.Height = FG.ColumnHeadersHeight + CInt(3 * SFV)
            For j = 0 To CShort(FG.RowCount - 1)
                FG.Rows(j).Height = CInt(18 * SFV)
                FG.Height = FG.Height + FG.Rows(j).Height
            Next j

            For j = 0 To FG.ColumnCount - 1
                FG.Columns(j).SortMode = DataGridViewColumnSortMode.NotSortable
            Next j

            FG = Nothing

            ' The frame sits below FrameOptforBCDet, with the help button kept at its right edge.
            ' The frame is held to a minimum width so a narrow grid does not shrink it too far.
            .FrameBCCF.Top = .FrameOptforBCDet.Top + .FrameOptforBCDet.Height + CInt(6 * SFV)
            .FGBCCF.Top = CInt(36 * SFV)
            .FrameBCCF.Width = .FGBCCF.Left + .FGBCCF.Width + CInt(16 * SFH)
            If .FrameBCCF.Width < CInt(220 * SFV) Then
                .FrameBCCF.Width = CInt(220 * SFH)
            End If
            .FrameBCCF.Height = .FGBCCF.Height + CInt(40 * SFV)

            .CmdHlpBCCF.Left = .FrameBCCF.Width - .CmdHlpBCCF.Width - CInt(2 * SFH)
        End With
    End Sub

    ''' <summary>
    ''' Lays out FGCCMH with one row per major head. It shows the description and cost, plus an
    ''' "Edit Details" and a "Delete Head" button column. The grid is hidden when there are no major
    ''' heads.
    ''' </summary>
    Public Sub Format_CapCostDet()
        Dim FBTN(1) As DataGridViewButtonColumn
        With frmCapCost
            'this subroutine lays out grid FGCCMH

            If nmhcc > 0 Then
                .FGCCMH.RowCount = nmhcc
            Else
                .FGCCMH.RowCount = 0
            End If

            If .FGCCMH.RowCount > 0 Then
                With .FGCCMH
                    ' Setting ColumnCount to 2 drops any button columns added by an earlier call.
                    ' Without it, each call would add two more button columns.
                    .ColumnCount = 2
                    .Columns(0).Name = "Major Head"
                    .Columns(1).Name = "Cost"

                    FBTN(0) = New DataGridViewButtonColumn
                    .Columns.Add(FBTN(0))
                    FBTN(0).UseColumnTextForButtonValue = False

                    FBTN(1) = New DataGridViewButtonColumn
                    .Columns.Add(FBTN(1))
                    FBTN(1).UseColumnTextForButtonValue = False

                    .Columns(0).Width = CInt(270 * SFH)
                    .Columns(1).Width = CInt(125 * SFH)
                    ' The cost column is read-only. Memorise_CCSHeads sets it to the sum of the
                    ' sub-heads.
                    .Columns(1).ReadOnly = True
                    .Columns(2).Width = CInt(52 * SFH)
                    .Columns(3).Width = CInt(52 * SFH)
                    ' With more than 8 rows, the grid shows a vertical scrollbar, so 17 pixels are
                    ' added to the width to make room for it.
                    If .RowCount <= 8 Then .Width = CInt(3 * SFH)
                    If .RowCount > 8 Then .Width = CInt(3 * SFH) + 17
                    For j As Short = 0 To CShort(.ColumnCount - 1)
                        .Width = .Width + .Columns(j).Width
                    Next j
                    For j As Short = 0 To CShort(.ColumnCount - 1)
                        .Columns(j).DefaultCellStyle.WrapMode = DataGridViewTriState.True
                    Next j
                    .Height = .ColumnHeadersHeight + CInt(3 * SFV)
                    For j As Short = 0 To CShort(.RowCount - 1)
                        .Rows(j).Height = CInt(36 * SFV)
                    Next j
                    ' Only the first 8 rows are added to the height. At j = 7, j jumps to the last
                    ' index, so the Next ends the loop. For example, 12 heads give a height of the
                    ' header plus 8 rows.
                    For j As Short = 0 To CShort(.RowCount - 1)
                        .Height = .Height + .Rows(j).Height
                        If j = 7 Then j = CShort(.RowCount - 1)
                    Next j
                    For j As Short = 0 To CShort(.ColumnCount - 1)
                        .Columns(j).SortMode = DataGridViewColumnSortMode.NotSortable
                    Next j
                End With

                For j As Short = 0 To CShort(.FGCCMH.RowCount - 1)
                    .FGCCMH(1, j).Style.BackColor = System.Drawing.SystemColors.InactiveCaption
                    ' Button text is set per cell, because UseColumnTextForButtonValue is False on
                    ' the button columns.
                    .FGCCMH(2, j).Value = "Edit Details"
                    .FGCCMH(3, j).Value = "Delete Head"
                Next j

                .FGCCMH.Visible = True
            Else
                .FGCCMH.Visible = False
            End If
        End With
    End Sub

    ''' <summary>
    ''' Lays out FGCCSH for the sub-heads of the zero-based major head rowind, with a single "Delete
    ''' Head" button column. It uses the same 8-row height limit and scrollbar width as the major
    ''' head grid.
    ''' </summary>
    Public Sub Format_CapCostDet_Sub(ByVal rowind As Short)
        Dim FBTN As DataGridViewButtonColumn
        With frmCapCost
            'this subroutine lays out grid FGCCSH

            If nshcc(rowind) > 0 Then
                .FGCCSH.RowCount = nshcc(rowind)
            Else
                .FGCCSH.RowCount = 0
            End If

            If .FGCCSH.RowCount > 0 Then
                Dim a1 As String
                ' The column header reads the major head name from FGCCMH, so that grid must
                ' already be filled for row rowind.
                a1 = .FGCCMH(0, rowind).Value
                With .FGCCSH
                    .ColumnCount = 2
                    .Columns(0).Name = "Sub Heads for " & a1
                    .Columns(1).Name = "Cost"

                    FBTN = New DataGridViewButtonColumn
                    .Columns.Add(FBTN)
                    FBTN.UseColumnTextForButtonValue = False

                    .Columns(0).Width = CInt(250 * SFH)
                    .Columns(1).Width = CInt(125 * SFH)
                    .Columns(2).Width = CInt(52 * SFH)
                    If .RowCount <= 8 Then .Width = CInt(3 * SFH)
                    If .RowCount > 8 Then .Width = CInt(3 * SFH) + 17
                    For j As Short = 0 To CShort(.ColumnCount - 1)
                        .Width = .Width + .Columns(j).Width
                    Next j
                    For j As Short = 0 To CShort(.ColumnCount - 1)
                        .Columns(j).DefaultCellStyle.WrapMode = DataGridViewTriState.True
                    Next j
                    .Height = .ColumnHeadersHeight + CInt(3 * SFV)
                    For j As Short = 0 To CShort(.RowCount - 1)
                        .Rows(j).Height = CInt(36 * SFV)
                    Next j
                    For j As Short = 0 To CShort(.RowCount - 1)
                        .Height = .Height + .Rows(j).Height
                        If j = 7 Then j = CShort(.RowCount - 1)
                    Next j
                    For j As Short = 0 To CShort(.ColumnCount - 1)
                        .Columns(j).SortMode = DataGridViewColumnSortMode.NotSortable
                    Next j
                End With

                For j As Short = 0 To CShort(.FGCCSH.RowCount - 1)
                    .FGCCSH(2, j).Value = "Delete Head"
                Next j

                .FGCCSH.Visible = True
            Else
                .FGCCSH.Visible = False
            End If
        End With
    End Sub

    ''' <summary>
    ''' Sizes FGCCC for the result rows of the chosen storage method or transport type and writes
    ''' their labels with the currency text Cur. It then places FrameCCC below the parameter frame
    ''' and enlarges and centres FrameCC.
    ''' </summary>
    Public Sub Format_FGCCC()

        'This subroutine lays out data grid FGCCC

        With frmCapCost

            With .FGCCC
                .Left = CInt(4 * SFH)
                .ColumnCount = 2
                .Columns(0).Name = "Parameter Description"
                .Columns(0).ReadOnly = True
                .Columns(1).Name = "Value"
                .Columns(0).Width = CInt(288 * SFH)
                .Columns(1).Width = CInt(88 * SFH)
                .Width = .Columns(0).Width + .Columns(1).Width + CInt(3 * SFH)

                .Columns(0).DefaultCellStyle.WrapMode = Windows.Forms.DataGridViewTriState.True
                .Columns(0).DefaultCellStyle.BackColor = System.Drawing.SystemColors.ButtonFace
                .Columns(0).ReadOnly = True
                .Height = CInt(.ColumnHeadersHeight + CInt(3 * SFV))

                ' The row counts here must match the cells Fill_FGCCC writes: 2 for compressed or
                ' liquid storage and pipeline transport, 1 for hydride and vehicles.
                If Iplant = 4 Then
                    If H2StoreMethod = 0 Then
                        .RowCount = 2
                    End If
                    If H2StoreMethod = 1 Then
                        .RowCount = 2
                    End If
                    If H2StoreMethod = 2 Then
                        .RowCount = 1
                    End If
                ElseIf Iplant = 3 Then
                    If H2TTy = 0 Then
                        .RowCount = 2
                    End If
                    If H2TTy = 1 Then .RowCount = 1
                End If
                For k As Short = 0 To CShort(.RowCount - 1)
                    .Rows(k).Height = CInt(24 * SFV)
                    .Height = .Height + .Rows(k).Height
                Next k
                For j As Short = 0 To CShort(.ColumnCount - 1)
                    .Columns(j).SortMode = DataGridViewColumnSortMode.NotSortable
                Next j
            End With

            If Iplant = 4 Then
                If H2StoreMethod = 0 Then
                    .FGCCC(0, 0).Value = "Cost of H2 storage compressor (" & Cur & ")"
                    .FGCCC(0, 1).Value = "Cost of H2 storage tank (" & Cur & ")"
                ElseIf H2StoreMethod = 1 Then
                    .FGCCC(0, 0).Value = "Cost of H2 Liquifier (" & Cur & ")"
                    .FGCCC(0, 1).Value = "Cost of H2 Dewar (" & Cur & ")"
                ElseIf H2StoreMethod = 2 Then
                    .FGCCC(0, 0).Value = "Cost of Hydride storage (" & Cur & ")"
                End If
            ElseIf Iplant = 3 Then
                If H2TTy = 0 Then
                    .FGCCC(0, 0).Value = "Cost of compressor for H2 transport(" & Cur & ")"
                    .FGCCC(0, 1).Value = "Cost of pipe line for H2 transport (" & Cur & ")"
                ElseIf H2TTy = 1 Then
                    .FGCCC(0, 0).Value = "Capital cost of total vehicles"
                End If
            End If

            ' The frames only ever grow here, so a layout already made larger by Format_FGCCParam
            ' is kept. FrameCC is centred horizontally under cmdParam.
            .FrameCCC.Left = CInt(4 * SFH)
            .FrameCCC.Width = .FGCCC.Width + (2 * .FGCCC.Left)
            If .FrameCCC.Top < .FrameParam.Top + .FrameParam.Height + CInt(6 * SFV) Then
                .FrameCCC.Top = .FrameParam.Top + .FrameParam.Height + CInt(6 * SFV)
            End If

            If .FrameCC.Width < .FrameCCC.Width + (2 * .FrameCCC.Left) Then
                .FrameCC.Width = .FrameCCC.Width + (2 * .FrameCCC.Left)
            End If
            If .FrameCC.Height < .FrameCCC.Top + .FrameCCC.Height + CInt(8 * SFV) Then
                .FrameCC.Height = .FrameCCC.Top + .FrameCCC.Height + CInt(8 * SFV)
            End If

            .FrameCC.Left = .FrameOptforBCDet.Left + .cmdParam.Left + (0.5 * .cmdParam.Width) - (0.5 * .FrameCC.Width)
            .FrameCC.Top = .FrameOptforBCDet.Top + .FrameOptforBCDet.Height + CInt(6 * SFV)
        End With

    End Sub

    ''' <summary>
    ''' Sizes FGCCParam for the parameters of the chosen storage method or transport type and writes
    ''' their labels. It then sizes FrameParam and pushes FrameCCC and FrameCC so they do not
    ''' overlap it.
    ''' </summary>
    Public Sub Format_FGCCParam()

        'This subroutine lays out data grid named FGCCParam
        Dim ind As Object
        With frmCapCost
            With .FGCCParam
                .Left = CInt(12 * SFH)

                .ColumnCount = 2
                .Columns(0).Name = "Parameter Description"
                .Columns(0).ReadOnly = True
                .Columns(1).Name = "Value"
                .Columns(0).Width = CInt(288 * SFH)
                .Columns(1).Width = CInt(72 * SFH)
                ' The row counts of 10, 6, 1, 6 and 1 match the rows that Fill_FGCCParam and
                ' Default_H2SParam write for each case.
                If Iplant = 4 Then
                    If H2StoreMethod = 0 Then
                        .RowCount = 10
                    ElseIf H2StoreMethod = 1 Then
                        .RowCount = 6
                    ElseIf H2StoreMethod = 2 Then
                        .RowCount = 1
                    End If
                ElseIf Iplant = 3 Then
                    If H2TTy = 0 Then
                        .RowCount = 6
                    ElseIf H2TTy = 1 Then
                        .RowCount = 1
                    End If
                End If
                For ind = 0 To CInt(.RowCount - 1)
                    .Rows(ind).Height = CInt(24 * SFV)
                    .Rows(ind).Visible = True
                Next ind

                ' Only 6 rows are made visible by height. Larger grids, such as the 10
                ' compressed-storage parameters, get 17 extra pixels of width for the vertical
                ' scrollbar.
                If .RowCount <= 6 Then
                    .Width = .Columns(0).Width + .Columns(1).Width + CInt(3 * SFH)
                End If
                If .RowCount > 6 Then
                    .Width = .Columns(0).Width + .Columns(1).Width + CInt(3 * SFH) + 17
                End If
                .Columns(0).DefaultCellStyle.WrapMode = Windows.Forms.DataGridViewTriState.True
                .Columns(0).DefaultCellStyle.BackColor = System.Drawing.SystemColors.ButtonFace
                .Columns(0).ReadOnly = True
                .Height = CInt(.ColumnHeadersHeight + CInt(3 * SFV))
                ' The height is limited to 6 rows, so the other rows are reached by scrolling.
                If .RowCount > 6 Then
                    For ind = 0 To 5
                        .Height = .Height + .Rows(ind).Height
                    Next ind
                Else
                    For ind = 0 To CInt(.RowCount - 1)
                        .Height = .Height + .Rows(ind).Height
                    Next ind
                End If

                For ind = 0 To CInt(.ColumnCount - 1)
                    .Columns.Item(ind).SortMode = DataGridViewColumnSortMode.NotSortable
                Next ind
            End With

            If Iplant = 4 Then
                If H2StoreMethod = 0 Then
                    .FGCCParam(0, 0).Value = "Capacity of a reference compressor (kWe)"
                    .FGCCParam(0, 1).Value = "Price of a reference compressor (" & Cur & "/kWe)"
                    .FGCCParam(0, 2).Value = "Pressure of reference compressor (MPa)"
                    .FGCCParam(0, 3).Value = "Exponent for compressor size adjustment"
                    .FGCCParam(0, 4).Value = "Exponent for compressor pressure adjustment"
                    .FGCCParam(0, 5).Value = "Capacity of a reference tank (kg)"
                    .FGCCParam(0, 6).Value = "Price of a reference tank (" & Cur & "/kg)"
                    .FGCCParam(0, 7).Value = "Pressure of reference tank (MPa)"
                    .FGCCParam(0, 8).Value = "Exponent for tank size adjustment"
                    .FGCCParam(0, 9).Value = "Exponent for tank pressure adjustment"
                ElseIf H2StoreMethod = 1 Then
                    .FGCCParam(0, 0).Value = "Capacity of a reference Liquifier (kg/hr)"
                    .FGCCParam(0, 1).Value = "Price of a reference Liquifier (" & Cur & "/kg/hr)"
                    .FGCCParam(0, 2).Value = "Exponent for Liquifier size adjustment"
                    .FGCCParam(0, 3).Value = "Storage capacity of referennce Dewar (kg)"
                    .FGCCParam(0, 4).Value = "Price of reference Dewar (" & Cur & "/kg)"
                    .FGCCParam(0, 5).Value = "Exponent for Dewar size adjustment"
                ElseIf H2StoreMethod = 2 Then
                    .FGCCParam(0, 0).Value = "Specific cost of hydride storage (" & Cur & "/kg)"
                End If
            ElseIf Iplant = 3 Then
                If H2TTy = 0 Then
                    .FGCCParam(0, 0).Value = "Capacity of a reference compressor (kWe)"
                    .FGCCParam(0, 1).Value = "Price of a reference compressor (" & Cur & "/kWe)"
                    .FGCCParam(0, 2).Value = "Pressure of reference compressor (MPa)"
                    .FGCCParam(0, 3).Value = "Exponent for compressor size adjustment"
                    .FGCCParam(0, 4).Value = "Exponent for compressor pressure adjustment"
                    .FGCCParam(0, 5).Value = "Specific cost of pipe line (" & Cur & "/m)"
                ElseIf H2TTy = 1 Then
                    .FGCCParam(0, 0).Value = "Cost of one vehicle (" & Cur & ")"
                End If
            End If

            ' Frame height includes 1.5 times the grid's top offset as a margin. FrameCCC is moved
            ' down only when it would overlap the parameter frame.
            .FrameParam.Left = CInt(4 * SFH)
            .FrameParam.Width = .FGCCParam.Width + (2 * .FGCCParam.Left)
            .FrameParam.Height = .FGCCParam.Height + (1.5 * .FGCCParam.Top)

            If .FrameCCC.Top < .FrameParam.Top + .FrameParam.Height + CInt(6 * SFV) Then
                .FrameCCC.Top = .FrameParam.Top + .FrameParam.Height + CInt(6 * SFV)
            End If

            If .FrameCC.Width < .FrameParam.Width + (2 * .FrameParam.Left) Then
                .FrameCC.Width = .FrameParam.Width + (2 * .FrameParam.Left)
            End If
            If .FrameCC.Height < .FrameCCC.Top + .FrameCCC.Height + CInt(8 * SFV) Then
                .FrameCC.Height = .FrameCCC.Top + .FrameCCC.Height + CInt(8 * SFV)
            End If

            .FrameCC.Left = .FrameOptforBCDet.Left + .cmdParam.Left + (0.5 * .cmdParam.Width) - (0.5 * .FrameCC.Width)
            .FrameCC.Top = .FrameOptforBCDet.Top + .FrameOptforBCDet.Height + CInt(6 * SFV)
        End With

    End Sub

    ''' <summary>
    ''' Closes the gap left by deleting the zero-based major head rowindDel by moving every later
    ''' head, with its sub-heads, one place up. nmhcc is not changed here. Memorise_CCMHeads later
    ''' takes the count from the grid's row count.
    ''' </summary>
    Public Sub Memorise_CCHeads_Post_MHDel(ByVal rowindDel As Short)
        'this subroutine memorises CC heads after a major head is deleted

        Dim i, j As Short
        ' Each step copies entry i + 1 into i. For example, deleting head 1 of 4 moves heads 2 and
        ' 3 into positions 1 and 2.
        For i = rowindDel To CShort(nmhcc - 1)
            For j = 0 To CShort(nshcc(i + 1) - 1)
                shccd(i, j) = shccd(i + 1, j)
                shcccost(i, j) = shcccost(i + 1, j)
            Next j
            nshcc(i) = nshcc(i + 1)
            mhccd(i) = mhccd(i + 1)
            mhcccost(i) = mhcccost(i + 1)
        Next i
    End Sub

    ''' <summary>
    ''' Reads the major head descriptions and costs back from FGCCMH and sets nmhcc to its row
    ''' count. It then re-adds the total and shows it in both total text boxes.
    ''' </summary>
    Public Sub Memorise_CCMHeads()
        'this subroutine memorises CC heads after a sub head is deleted or edited

        Dim i As Short

        nmhcc = CShort(frmCapCost.FGCCMH.RowCount)

        sum_ccmh = 0
        For i = 0 To CShort(nmhcc - 1)
            mhccd(i) = frmCapCost.FGCCMH(0, i).Value
            ' A cost cell that is not numeric is skipped, and the old value in mhcccost(i) is both
            ' kept and added to the total.
            If IsNumeric(frmCapCost.FGCCMH(1, i).Value) Then mhcccost(i) = frmCapCost.FGCCMH(1, i).Value
            sum_ccmh = sum_ccmh + mhcccost(i)
        Next i

        frmCapCost.TxtTotalCC.Text = CStr(sum_ccmh)

        ' The "#,#.####" format groups thousands and shows up to four decimals. For example,
        ' 1234567.5 is shown as "1,234,567.5".
        frmCapCost.TxtTCC.Text = sum_ccmh.ToString("#,#.####")

    End Sub

    ''' <summary>
    ''' Like Memorise_CCMHeads, but it stores heads from index 1 instead of 0 and does not skip
    ''' non-numeric cost cells. That indexing differs from the zero-based layout used by Apply_CCMH
    ''' and Fill_CapCostDet.
    ''' </summary>
    Public Sub Memorise_CCMHeads_Old()
        'this subroutine memorises CC heads after a sub head is deleted or edited

        Dim i As Short

        nmhcc = CShort(frmCapCost.FGCCMH.RowCount)

        sum_ccmh = 0
        For i = 1 To nmhcc
            mhccd(i) = frmCapCost.FGCCMH(0, i - 1).Value
            mhcccost(i) = frmCapCost.FGCCMH(1, i - 1).Value
            sum_ccmh = sum_ccmh + mhcccost(i)
        Next i

        frmCapCost.TxtTotalCC.Text = CStr(sum_ccmh)

        frmCapCost.TxtTCC.Text = sum_ccmh.ToString("#,#.####")


    End Sub

    ''' <summary>
    ''' Closes the gap left by deleting sub-head rowindDel within major head MHIndex, moving each
    ''' later sub-head one place up. The sub-head count is not reduced here. Memorise_CCSHeads takes
    ''' it from the sub-head grid.
    ''' </summary>
    Public Sub Memorise_CCHeads_Post_SHDel(ByVal MHIndex As Short, ByVal rowindDel As Short)
        'this subroutine memorises CC heads after a sub head is deleted

        Dim i As Short
        For i = rowindDel To CShort(nshcc(MHIndex) - 1)
            shccd(MHIndex, i) = shccd(MHIndex, i + 1)
            shcccost(MHIndex, i) = shcccost(MHIndex, i + 1)
        Next i
    End Sub

    ''' <summary>
    ''' Reads the sub-heads of major head MHIndex back from FGCCSH and sums their costs into
    ''' sum_ccsh. It writes that sum as the head's cost in FGCCMH, then refreshes all major-head
    ''' totals.
    ''' </summary>
    Public Sub Memorise_CCSHeads(ByVal MHIndex As Short)
        'this subroutine memorises CC heads after a sub head is deleted or edited

        Dim i As Short

        nshcc(MHIndex) = CShort(frmCapCost.FGCCSH.RowCount)

        sum_ccsh(MHIndex) = 0
        For i = 0 To CShort(nshcc(MHIndex) - 1)
            shccd(MHIndex, i) = frmCapCost.FGCCSH(0, i).Value
            ' As with major heads, a cost cell that is not numeric keeps its previous stored
            ' value, and that value still counts toward the sum.
            If IsNumeric(frmCapCost.FGCCSH(1, i).Value) Then shcccost(MHIndex, i) = frmCapCost.FGCCSH(1, i).Value
            sum_ccsh(MHIndex) = sum_ccsh(MHIndex) + shcccost(MHIndex, i)
        Next i
        ' This must come before the call below. Memorise_CCMHeads reads this cell, so the new
        ' sub-head sum reaches the major-head total and sum_ccmh.
        frmCapCost.FGCCMH(1, MHIndex).Value = sum_ccsh(MHIndex)

        Call Memorise_CCMHeads()

    End Sub

    ''' <summary>
    ''' Like Memorise_CCSHeads, but it stores sub-heads from index 1 and converts every cost cell
    ''' without an IsNumeric check.
    ''' </summary>
    Public Sub Memorise_CCSHeads_Old(ByVal MHIndex As Short)
        'this subroutine memorises CC heads after a sub head is deleted or edited

        Dim i As Short

        nshcc(MHIndex) = CShort(frmCapCost.FGCCSH.RowCount)

        sum_ccsh(MHIndex) = 0
        For i = 1 To nshcc(MHIndex)
            shccd(MHIndex, i) = frmCapCost.FGCCSH(0, i - 1).Value
            shcccost(MHIndex, i) = frmCapCost.FGCCSH(1, i - 1).Value
            sum_ccsh(MHIndex) = sum_ccsh(MHIndex) + shcccost(MHIndex, i)
        Next i
        frmCapCost.FGCCMH(1, MHIndex).Value = sum_ccsh(MHIndex)

        Call Memorise_CCMHeads()

    End Sub

    ''' <summary>
    ''' After a user enters a percentage in year row rowind, the years up to and including it are
    ''' kept. The remaining percentage is spread over the later year rows, and the last year row
    ''' takes whatever is left so the year rows add up to 100.
    ''' </summary>
    Public Sub Reset_CF(ByVal rowind As Short)
        'this subroutine resets CF after input of value at one of the years

        Dim i As Short
        Dim tot, y As Single
        With frmCapCost
            'add total
            tot = 0
            For i = 0 To rowind
                tot = tot + .FGBCCF(1, i).Value
            Next i
            If rowind < CShort(.FGBCCF.RowCount - 2) Then
                ' Example: 6 rows (5 years plus total), rowind 1, and rows 0 and 1 totalling 50. y
                ' = round(50/3) = 17, rows 2 and 3 get 17, and row 4 gets 100 − 84 = 16, so the
                ' total is 100. When rowind is the last year row, nothing is spread and the total
                ' row just shows the sum.
                y = Math.Round(((100 - tot) / (.FGBCCF.RowCount - 2 - rowind)), 0)
                For i = CShort(rowind + 1) To CShort(.FGBCCF.RowCount - 3)
                    .FGBCCF(1, i).Value = y
                    tot = tot + .FGBCCF(1, i).Value
                Next i
                .FGBCCF(1, .FGBCCF.RowCount - 2).Value = Math.Round(100 - tot, 2)
                tot = tot + .FGBCCF(1, .FGBCCF.RowCount - 2).Value
            End If
            'put total fraction of cost in total row
            .FGBCCF(1, .FGBCCF.RowCount - 1).Value = tot
        End With
    End Sub

    ''' <summary>
    ''' Turns the H2GP yearly percentages into fractions in TotalCC_Per_H2GP_LCHG. When the
    ''' percentages do not add up to exactly 100, it replaces them with an even split over the
    ''' N_Const_H2GP construction years.
    ''' </summary>
    Public Sub Reset_TotalCC_per_H2GP()
        Dim i As Short
        Dim tot_cc As Single
        Dim FF As Single

        tot_cc = 0
        'change numbers to fraction
        For i = 1 To CShort(N_Const_H2GP)
            tot_cc = tot_cc + TotalCC_Per_H2GP(i)
            TotalCC_Per_H2GP_LCHG(i) = TotalCC_Per_H2GP(i) / 100
        Next
        ' Every year but the last gets round(100/N). The last year gets the remainder, so the sum
        ' is 100. Math.Round rounds halves to even, so N = 8 gives 12 for seven years and 16 for
        ' the last.
        If tot_cc <> 100 Then
            'if percentage of cost in any year is greater than total percentage
            FF = 0
            For i = 1 To CShort(N_Const_H2GP)
                If i < N_Const_H2GP Then
                    FF = FF + Math.Round(100 / N_Const_H2GP, 0)
                    TotalCC_Per_H2GP_LCHG(i) = Math.Round(100 / N_Const_H2GP, 0) / 100
                    TotalCC_Per_H2GP(i) = TotalCC_Per_H2GP_LCHG(i) * 100
                ElseIf i = N_Const_H2GP Then
                    TotalCC_Per_H2GP_LCHG(i) = (100 - FF) / 100
                    TotalCC_Per_H2GP(i) = TotalCC_Per_H2GP_LCHG(i) * 100
                End If
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Same normalisation as for H2GP, using N_Const_H2S and the H2S arrays. For example, N = 3
    ''' gives 33, 33 and 34 percent, or fractions of 0.33, 0.33 and 0.34.
    ''' </summary>
    Public Sub Reset_TotalCC_per_H2S()
        Dim i As Short
        Dim tot_cc As Single
        Dim FF As Single

        tot_cc = 0
        'change numbers to fraction
        For i = 1 To CShort(N_Const_H2S)
            tot_cc = tot_cc + TotalCC_Per_H2S(i)
            TotalCC_Per_H2S_LCHG(i) = TotalCC_Per_H2S(i) / 100
        Next
        If tot_cc <> 100 Then
            'if percentage of cost in any year is greater than total percentage
            FF = 0
            For i = 1 To CShort(N_Const_H2S)
                If i < N_Const_H2S Then
                    FF = FF + Math.Round(100 / N_Const_H2S, 0)
                    TotalCC_Per_H2S_LCHG(i) = Math.Round(100 / N_Const_H2S, 0) / 100
                    TotalCC_Per_H2S(i) = TotalCC_Per_H2S_LCHG(i) * 100
                ElseIf i = N_Const_H2S Then
                    TotalCC_Per_H2S_LCHG(i) = (100 - FF) / 100
                    TotalCC_Per_H2S(i) = TotalCC_Per_H2S_LCHG(i) * 100
                End If
            Next i
        End If

    End Sub

    ''' <summary>
    ''' Same normalisation for H2T. The fractions are first computed in their own loop and then
    ''' again in the summing loop, so the results match the other plant types.
    ''' </summary>
    Public Sub Reset_TotalCC_per_H2T()

        Dim i As Short
        Dim tot_cc As Single
        Dim FF As Single

        For i = 1 To CShort(N_Const_H2T)
            TotalCC_Per_H2T_LCHG(i) = TotalCC_Per_H2T(i) / 100
        Next i

        tot_cc = 0
        'change numbers to fraction
        For i = 1 To CShort(N_Const_H2T)
            tot_cc = tot_cc + TotalCC_Per_H2T(i)
            TotalCC_Per_H2T_LCHG(i) = TotalCC_Per_H2T(i) / 100
        Next
        If tot_cc <> 100 Then
            'if percentage of cost in any year is greater than total percentage
            FF = 0
            For i = 1 To CShort(N_Const_H2T)
                If i < N_Const_H2T Then
                    FF = FF + Math.Round(100 / N_Const_H2T, 0)
                    TotalCC_Per_H2T_LCHG(i) = Math.Round(100 / N_Const_H2T, 0) / 100
                    TotalCC_Per_H2T(i) = TotalCC_Per_H2T_LCHG(i) * 100
                ElseIf i = N_Const_H2T Then
                    TotalCC_Per_H2T_LCHG(i) = (100 - FF) / 100
                    TotalCC_Per_H2T(i) = TotalCC_Per_H2T_LCHG(i) * 100
                End If
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Same normalisation for NPP, into TotalCC_Per_NPP_LUEC. It also turns the electricity share
    ''' into the fraction array CC_Ele_Per_LUEC. That share is converted as entered and is not
    ''' rescaled when the totals are evened out.
    ''' </summary>
    Public Sub Reset_TotalCC_per_NPP()
        Dim i As Short
        Dim tot_cc As Single
        Dim FF As Single

        tot_cc = 0
        'change numbers to fraction
        For i = 1 To CShort(N_Const_NPP)
            tot_cc = tot_cc + TotalCC_Per_NPP(i)
            TotalCC_Per_NPP_LUEC(i) = TotalCC_Per_NPP(i) / 100
            CC_Ele_Per_LUEC(i) = CC_Ele_Per(i) / 100
        Next
        If tot_cc <> 100 Then
            'if percentage of cost in any year is greater than total percentage
            FF = 0
            For i = 1 To CShort(N_Const_NPP)
                If i < N_Const_NPP Then
                    FF = FF + Math.Round(100 / N_Const_NPP, 0)
                    TotalCC_Per_NPP_LUEC(i) = Math.Round(100 / N_Const_NPP, 0) / 100
                    TotalCC_Per_NPP(i) = TotalCC_Per_NPP_LUEC(i) * 100
                ElseIf i = N_Const_NPP Then
                    TotalCC_Per_NPP_LUEC(i) = (100 - FF) / 100
                    TotalCC_Per_NPP(i) = TotalCC_Per_NPP_LUEC(i) * 100
                End If
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Stores Val_Renamed as the capital cost value for the plant chosen by n (1 NPP, 2 H2GP, 3
    ''' H2T, 4 H2S). Any other n changes nothing.
    ''' </summary>
    Public Sub Set_CapCostVal(ByRef n As Short, ByRef Val_Renamed As Short)
        'n = Iplant (1=NPP, 2=H2GP, 3 = H2T, 4 = H2S)
        'Val_Renamed = CapCostVal for NPP, H2GP, H2T, H2S
        'CapCostVal_NPP = CapCostVal for NPP
        If n = 1 Then CapCostVal_NPP = Val_Renamed
        'CapCostVal_H2GP = CapCostVal for H2GP
        If n = 2 Then CapCostVal_H2GP = Val_Renamed
        'CapCostVal_H2S = CapCostVal for H2S
        If n = 4 Then CapCostVal_H2S = Val_Renamed
        'CapCostVal_H2T = CapCostVal for H2T
        If n = 3 Then CapCostVal_H2T = Val_Renamed
    End Sub

    ''' <summary>
    ''' Stores the option i for the plant chosen by n, using the same 1 to 4 plant numbering as
    ''' Set_CapCostVal. Any other n changes nothing.
    ''' </summary>
    Public Sub Set_OptCapCostCal(ByRef n As Short, ByRef i As Short)
        'n = Iplant (1=NPP, 2=H2GP, 3 = H2T, 4 = H2S)
        'OptCapCost_NPP = OptCapCost for NPP
        If n = 1 Then OptCapCost_NPP = i
        'OptCapCost_H2GP = OptCapCost for H2GP
        If n = 2 Then OptCapCost_H2GP = i
        If n = 3 Then OptCapCost_H2T = i
        If n = 4 Then OptCapCost_H2S = i
    End Sub


End Module
