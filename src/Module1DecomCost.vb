''' <summary>
''' Builds, shows and reads back a year-by-year decommissioning cost schedule on frmDecomCost, with
''' Iplant (1 to 4) choosing which plant's arrays are used. Calculate_DCCost_BlockEst turns
''' percentages from the form into fractions and writes one "Routine Decommissioning" sub-head per
''' year into that plant's 1-based arrays. Format_DecomCostDet and Fill_DecomCostDet lay out and
''' fill the per-year grid FGDecomYW. For a chosen year row, Format_DecomCostDet_Sub must run before
''' Fill_DecomCostDet_Sub, because it sets the FGDecomSH.RowCount that the fill loops use.
''' Memorise_DCSHeads reads edited sub-heads back into this module's 0-based arrays, totals them and
''' writes the total into the year grid.
''' </summary>
Module Module1DecomCost
    Public hdccost(20) As Single
    Public hdcd(20) As String
    ''' <summary>
    ''' Not read or written by any method in this module.
    ''' </summary>
    Public nhdc As Short
    ''' <summary>
    ''' Number of sub-heads for each year row, 0-based by year; Memorise_DCSHeads sets it from the
    ''' grid and Format_DecomCostDet_Sub uses it as the detail grid's row count.
    ''' </summary>
    Public nshdc(20) As Short
    ''' <summary>
    ''' Row count of FGDecomYW at the last Memorise_DCMHeads call; it bounds the valid entries of
    ''' mhdccost.
    ''' </summary>
    Public nmhdc As Short
    ''' <summary>
    ''' Per-year total cost, 0-based by year row, copied from column 1 of FGDecomYW.
    ''' </summary>
    Public mhdccost(20) As Single
    ''' <summary>
    ''' Sub-head costs indexed (year row, sub-head), both 0-based, unlike the 1-based per-plant
    ''' arrays they are copied from.
    ''' </summary>
    Public shdccost(20, 20) As Single
    Public mhdccost_ele(100) As Single
    Public mhdccost_desal(100) As Single
    Public mhdccost_dh(100) As Single
    Public mhdccost_ih(100) As Single
    ''' <summary>
    ''' Per-utility sub-head costs, indexed like shdccost; they are only filled and summed for
    ''' utilities whose NPPOthUtil flag is 1.
    ''' </summary>
    Public shdccost_ele(100, 20) As Single
    Public shdccost_desal(100, 20) As Single
    Public shdccost_dh(100, 20) As Single
    Public shdccost_ih(100, 20) As Single
    Public sum_dcmh As Single
    Public sum_dcmh_ele As Single
    Public sum_dcmh_desal As Single
    Public sum_dcmh_dh As Single
    Public sum_dcmh_ih As Single
    ''' <summary>
    ''' Per-year sums of the sub-head costs, recomputed from zero on each Memorise_DCSHeads call.
    ''' </summary>
    Public sum_dcsh(20) As Single
    Public sum_dcsh_ele(100) As Single
    Public sum_dcsh_desal(100) As Single
    Public sum_dcsh_dh(100) As Single
    Public sum_dcsh_ih(100) As Single
    Public DCYWIndex As Short
    Public DCYWIndexDel As Short
    Public mhdcd(20) As String
    Public shdcd(20, 20) As String

    ''' <summary>
    ''' Entry point for the block estimate, which applies the same fraction of total capital cost to
    ''' every decommissioning year.
    ''' </summary>
    Public Sub Calculate_DCCost_BlockEst()
        Dim SpDCCost As Single
        Dim SpDCCost_Ele, SpDCCost_Desal, SpDCCost_DH, SpDCCost_IH As Single
        Dim frmDecomCost_definst As frmDecomCost = frmDecomCost
        ' Val reads only a leading number, so blank or non-numeric text gives 0; dividing by 100
        ' turns a percentage such as 10 into the fraction 0.1.
        SpDCCost = Val(frmDecomCost_definst.TxtDecomBlockEst.Text) / 100
        ' Only plant type 1 has the four extra utilities; the other types use the single fraction
        ' alone.
        If Iplant = 1 Then
            ' FGDCOU is indexed (column, row): column 1, rows 0 to 3 hold the percentages for
            ' utilities 1 to 4, in NPPOthUtil order.
            If NPPOthUtil(1) = 1 Then SpDCCost_Ele = frmDecomCost_definst.FGDCOU(1, 0).Value / 100
            ' A disabled utility gets a fraction of 0, so every cost written for it below rounds
            ' to 0.
            If NPPOthUtil(1) = 0 Then SpDCCost_Ele = 0
            If NPPOthUtil(2) = 1 Then SpDCCost_Desal = frmDecomCost_definst.FGDCOU(1, 1).Value / 100
            If NPPOthUtil(2) = 0 Then SpDCCost_Desal = 0
            If NPPOthUtil(3) = 1 Then SpDCCost_DH = frmDecomCost_definst.FGDCOU(1, 2).Value / 100
            If NPPOthUtil(3) = 0 Then SpDCCost_DH = 0
            If NPPOthUtil(4) = 1 Then SpDCCost_IH = frmDecomCost_definst.FGDCOU(1, 3).Value / 100
            If NPPOthUtil(4) = 0 Then SpDCCost_IH = 0
            Calculate_DCCost_BlockEst_NPP(SpDCCost, SpDCCost_Ele, SpDCCost_Desal, SpDCCost_DH, SpDCCost_IH)
        ElseIf Iplant = 2 Then
            Calculate_DCCost_BlockEst_H2GP(SpDCCost)
        ElseIf Iplant = 3 Then
            Calculate_DCCost_BlockEst_H2T(SpDCCost)
        ElseIf Iplant = 4 Then
            Calculate_DCCost_BlockEst_H2S(SpDCCost)
        End If
        frmDecomCost_definst = Nothing
    End Sub

    ''' <summary>
    ''' For each year from Y_DecomStart_H2GP through Y_SiteClose_H2GP, writes exactly one sub-head
    ''' and makes the year total equal to it. For example, a fraction of 0.1 and a TotalCC_H2GP of
    ''' 5000 give 500.00 each year, and a start of 2040 with a close of 2045 gives 6 years.
    ''' </summary>
    Public Sub Calculate_DCCost_BlockEst_H2GP(ByRef SpDCCost)
        Dim J1 As Object
        ' Index 1 is the start year; any sub-heads a year held at index 2 and above are left in
        ' place and not cleared.
        For J1 = 1 To Y_SiteClose_H2GP - Y_DecomStart_H2GP + 1
            NSHDC_H2GP(J1) = 1
            SHDCD_H2GP(J1, 1) = "Routine Decommissioning"
            SHDCCost_H2GP(J1, 1) = Math.Round(SpDCCost * TotalCC_H2GP, 2)
            MHDCCost_H2GP(J1) = SHDCCost_H2GP(J1, 1)
        Next J1
    End Sub

    ''' <summary>
    ''' Same scheme as the H2GP version, applied to the H2S arrays and total capital cost.
    ''' </summary>
    Public Sub Calculate_DCCost_BlockEst_H2S(ByRef SpDCCost)
        Dim J1 As Object
        For J1 = 1 To Y_SiteClose_H2S - Y_DecomStart_H2S + 1
            NSHDC_H2S(J1) = 1
            SHDCD_H2S(J1, 1) = "Routine Decommissioning"
            SHDCCost_H2S(J1, 1) = Math.Round(SpDCCost * TotalCC_H2S, 2)
            MHDCCost_H2S(J1) = SHDCCost_H2S(J1, 1)
        Next J1
    End Sub

    ''' <summary>
    ''' Same scheme as the H2GP version, applied to the H2T arrays and total capital cost.
    ''' </summary>
    Public Sub Calculate_DCCost_BlockEst_H2T(ByRef SpDCCost)
        Dim J1 As Object
        For J1 = 1 To Y_SiteClose_H2T - Y_DecomStart_H2T + 1
            NSHDC_H2T(J1) = 1
            SHDCD_H2T(J1, 1) = "Routine Decommissioning"
            SHDCCost_H2T(J1, 1) = Math.Round(SpDCCost * TotalCC_H2T, 2)
            MHDCCost_H2T(J1) = SHDCCost_H2T(J1, 1)
        Next J1
    End Sub

    ''' <summary>
    ''' Same as the single-fraction versions, but each of the four utility fractions is also applied
    ''' to its own total capital cost, in parallel arrays that share the same year index.
    ''' </summary>
    Public Sub Calculate_DCCost_BlockEst_NPP(ByRef SpDCCost, ByRef SpDCCost_Ele, ByRef SpDCCost_Desal, ByRef SpDCCost_DH, ByRef SpDCCost_IH)
        Dim J1 As Short
        For J1 = 1 To Y_SiteClose_NPP - Y_DecomStart_NPP + 1
            NSHDC_NPP(J1) = 1
            SHDCD_NPP(J1, 1) = "Routine Decommissioning"
            SHDCCost_NPP(J1, 1) = Math.Round(SpDCCost * TotalCC_NPP, 2)
            SHDCCost_NPP_Ele(J1, 1) = Math.Round(SpDCCost_Ele * TotalCC_Ele, 2)
            SHDCCost_NPP_Desal(J1, 1) = Math.Round(SpDCCost_Desal * TotalCC_Desal, 2)
            SHDCCost_NPP_DH(J1, 1) = Math.Round(SpDCCost_DH * TotalCC_DH, 2)
            SHDCCost_NPP_IH(J1, 1) = Math.Round(SpDCCost_IH * TotalCC_IH, 2)
            ' Each year total equals its single sub-head, because the block estimate creates only
            ' one sub-head per year.
            MHDCCost_NPP(J1) = SHDCCost_NPP(J1, 1)
            MHDCCost_NPP_Ele(J1) = SHDCCost_NPP_Ele(J1, 1)
            MHDCCost_NPP_Desal(J1) = SHDCCost_NPP_Desal(J1, 1)
            MHDCCost_NPP_DH(J1) = SHDCCost_NPP_DH(J1, 1)
            MHDCCost_NPP_IH(J1) = SHDCCost_NPP_IH(J1, 1)
        Next J1
    End Sub

    ''' <summary>
    ''' Copies the per-plant year totals into FGDecomYW, so Format_DecomCostDet must already have
    ''' set the row and column counts.
    ''' </summary>
    Public Sub Fill_DecomCostDet()
        Dim J1 As Short
        Dim frmDecomCost_definst As frmDecomCost = frmDecomCost
        If Iplant = 1 Then
            ' Grid row J1 is year Y_DecomStart_NPP + J1 and reads the 1-based array at J1 + 1; row
            ' 0 shows the start year's cost at index 1.
            For J1 = 0 To frmDecomCost_definst.FGDecomYW.RowCount - 1
                frmDecomCost_definst.FGDecomYW(0, J1).Value = Y_DecomStart_NPP + J1
                ' Rounding to 2 decimals is for display only; the arrays keep their unrounded
                ' Single values.
                frmDecomCost_definst.FGDecomYW(1, J1).Value = Math.Round(MHDCCost_NPP(J1 + 1), 2)
                frmDecomCost_definst.FGDecomYW(2, J1).Value = Math.Round(MHDCCost_NPP_Ele(J1 + 1), 2)
                frmDecomCost_definst.FGDecomYW(3, J1).Value = Math.Round(MHDCCost_NPP_Desal(J1 + 1), 2)
                frmDecomCost_definst.FGDecomYW(4, J1).Value = Math.Round(MHDCCost_NPP_DH(J1 + 1), 2)
                frmDecomCost_definst.FGDecomYW(5, J1).Value = Math.Round(MHDCCost_NPP_IH(J1 + 1), 2)

            Next J1
        ElseIf Iplant = 2 Then
            ' Plant types 2 to 4 have no utility columns, so only the year and total columns are
            ' written.
            For J1 = 0 To frmDecomCost_definst.FGDecomYW.RowCount - 1
                frmDecomCost_definst.FGDecomYW(0, J1).Value = Y_DecomStart_H2GP + J1
                frmDecomCost_definst.FGDecomYW(1, J1).Value = Math.Round(MHDCCost_H2GP(J1 + 1), 2)
            Next J1
        ElseIf Iplant = 3 Then
            For J1 = 0 To frmDecomCost_definst.FGDecomYW.RowCount - 1
                frmDecomCost_definst.FGDecomYW(0, J1).Value = Y_DecomStart_H2T + J1
                frmDecomCost_definst.FGDecomYW(1, J1).Value = Math.Round(MHDCCost_H2T(J1 + 1), 2)
            Next J1
        ElseIf Iplant = 4 Then
            For J1 = 0 To frmDecomCost_definst.FGDecomYW.RowCount - 1
                frmDecomCost_definst.FGDecomYW(0, J1).Value = Y_DecomStart_H2S + J1
                frmDecomCost_definst.FGDecomYW(1, J1).Value = Math.Round(MHDCCost_H2S(J1 + 1), 2)
            Next J1
        End If
        frmDecomCost_definst = Nothing
    End Sub

    ''' <summary>
    ''' Loads the sub-heads of one year row (0-based rowind) from the 1-based per-plant arrays into
    ''' this module's 0-based arrays, then shows them in FGDecomSH. The loop count comes from the
    ''' grid's RowCount, so Format_DecomCostDet_Sub must run first.
    ''' </summary>
    Public Sub Fill_DecomCostDet_Sub(ByRef rowind)
        Dim J1 As Short
        Dim frmDecomCost_definst As frmDecomCost = frmDecomCost
        If Iplant = 1 Then
            For J1 = 0 To frmDecomCost_definst.FGDecomSH.RowCount - 1
                ' Both indices shift by one: grid year row rowind and sub-head J1 map to (rowind +
                ' 1, J1 + 1) in the plant arrays.
                shdcd(rowind, J1) = SHDCD_NPP(rowind + 1, J1 + 1)
                shdccost(rowind, J1) = SHDCCost_NPP(rowind + 1, J1 + 1)
                ' Utility arrays for disabled utilities are not overwritten, so they keep whatever
                ' values they already held.
                If NPPOthUtil(1) = 1 Then shdccost_ele(rowind, J1) = SHDCCost_NPP_Ele(rowind + 1, J1 + 1)
                If NPPOthUtil(2) = 1 Then shdccost_desal(rowind, J1) = SHDCCost_NPP_Desal(rowind + 1, J1 + 1)
                If NPPOthUtil(3) = 1 Then shdccost_dh(rowind, J1) = SHDCCost_NPP_DH(rowind + 1, J1 + 1)
                If NPPOthUtil(4) = 1 Then shdccost_ih(rowind, J1) = SHDCCost_NPP_IH(rowind + 1, J1 + 1)
            Next J1
        End If
        If Iplant = 2 Then
            For J1 = 0 To frmDecomCost_definst.FGDecomSH.RowCount - 1
                shdcd(rowind, J1) = SHDCD_H2GP(rowind + 1, J1 + 1)
                shdccost(rowind, J1) = SHDCCost_H2GP(rowind + 1, J1 + 1)
            Next J1
        End If
        If Iplant = 3 Then
            For J1 = 0 To frmDecomCost_definst.FGDecomSH.RowCount - 1
                shdcd(rowind, J1) = SHDCD_H2T(rowind + 1, J1 + 1)
                shdccost(rowind, J1) = SHDCCost_H2T(rowind + 1, J1 + 1)
            Next J1
        End If
        If Iplant = 4 Then
            For J1 = 0 To frmDecomCost_definst.FGDecomSH.RowCount - 1
                shdcd(rowind, J1) = SHDCD_H2S(rowind + 1, J1 + 1)
                shdccost(rowind, J1) = SHDCCost_H2S(rowind + 1, J1 + 1)
            Next J1
        End If
        ' This second pass writes to the grid from the module arrays, whichever plant branch
        ' filled them above.
        For J1 = 0 To frmDecomCost_definst.FGDecomSH.RowCount - 1
            frmDecomCost_definst.FGDecomSH(0, J1).Value = shdcd(rowind, J1)
            frmDecomCost_definst.FGDecomSH(1, J1).Value = Math.Round(shdccost(rowind, J1), 2)
            If Iplant = 1 Then
                ' Utility columns 2 to 5 match NPPOthUtil 1 to 4 and are only written when
                ' enabled; Format_DecomCostDet_Sub hides the others.
                If NPPOthUtil(1) = 1 Then frmDecomCost_definst.FGDecomSH(2, J1).Value = Math.Round(shdccost_ele(rowind, J1), 2)
                If NPPOthUtil(2) = 1 Then frmDecomCost_definst.FGDecomSH(3, J1).Value = Math.Round(shdccost_desal(rowind, J1), 2)
                If NPPOthUtil(3) = 1 Then frmDecomCost_definst.FGDecomSH(4, J1).Value = Math.Round(shdccost_dh(rowind, J1), 2)
                If NPPOthUtil(4) = 1 Then frmDecomCost_definst.FGDecomSH(5, J1).Value = Math.Round(shdccost_ih(rowind, J1), 2)
            End If
        Next J1
        frmDecomCost_definst = Nothing
    End Sub

    ''' <summary>
    ''' Shows the stored utility fractions as percentages, the inverse of the division by 100 in
    ''' Calculate_DCCost_BlockEst; for example, 0.05 is shown as 5.
    ''' </summary>
    Public Sub Fill_FGDCOU()
        Dim frmDecomCost_definst As frmDecomCost = frmDecomCost
        frmDecomCost_definst.FGDCOU(1, 0).Value = Math.Round(SpDCCost_NPP_Ele * 100, 2)
        frmDecomCost_definst.FGDCOU(1, 1).Value = Math.Round(SpDCCost_NPP_Desal * 100, 2)
        frmDecomCost_definst.FGDCOU(1, 2).Value = Math.Round(SpDCCost_NPP_DH * 100, 2)
        frmDecomCost_definst.FGDCOU(1, 3).Value = Math.Round(SpDCCost_NPP_IH * 100, 2)
        frmDecomCost_definst = Nothing
    End Sub


    ''' <summary>
    ''' Sizes and labels FGDecomYW and its frame: one row per decommissioning year, a year column, a
    ''' total column, four utility columns for plant type 1, and a trailing button column.
    ''' </summary>
    Public Sub Format_DecomCostDet()
        Dim J1 As Short
        Dim frmDecomCost_definst As frmDecomCost = frmDecomCost
        With frmDecomCost_definst.FGDecomYW
            If Iplant = 1 Then .ColumnCount = 6
            ' Adding the button column below raises ColumnCount by one, to 7 for plant type 1 and
            ' 3 otherwise.
            If Iplant <> 1 Then .ColumnCount = 2
            .Columns(0).Name = "Year"
            .Columns(1).Name = "Total Decommi- ssioning Cost" & vbCr & "(" & Cur & ")"
            If Iplant = 1 Then
                .Columns(2).Name = "Decommi- ssioning cost of utility for electricity generation" & vbCr & "(" & Cur & ")"
                .Columns(3).Name = "Decommi- ssioning cost of utility for Desali- nation" & vbCr & "(" & Cur & ")"
                .Columns(4).Name = "Decommi- ssioning cost of utility for District Heating" & vbCr & "(" & Cur & ")"
                .Columns(5).Name = "Decommi- ssioning cost of utility for Industrial Heating" & vbCr & "(" & Cur & ")"
            End If
            Dim colDet As New DataGridViewButtonColumn()
            .Columns.Add(colDet)
            colDet.UseColumnTextForButtonValue = False
            ' The grid width starts at a small margin and grows by each column's width. For plant
            ' type 1 this gives 3 + 36 + 5 × 72 + 120, each scaled by SFH.
            .Width = 3 * SFH
            For J1 = 0 To .ColumnCount - 1
                .Columns(J1).ReadOnly = True
                .Columns(J1).DefaultCellStyle.WrapMode = DataGridViewTriState.True
                .Columns(J1).DefaultCellStyle.BackColor = SystemColors.Control
                .Columns(J1).Width = 72 * SFH
                If J1 = 0 Then .Columns(J1).Width = 36 * SFH
                ' The last column is the button column, so the width set here for it replaces the
                ' default 72.
                If J1 = .ColumnCount - 1 Then .Columns(J1).Width = 120 * SFH
                .Width = .Width + .Columns(J1).Width
            Next J1
            ' This runs over the utility columns only: with 7 columns it covers 2 to 5, and column
            ' J1 maps to flag J1 − 1. With 3 columns the range is empty, so plant types 2 to 4
            ' hide nothing.
            For J1 = 2 To .ColumnCount - 2
                If NPPOthUtil(J1 - 1) = 0 Then
                    .Columns(J1).Visible = False
                    ' Hidden columns are taken off the grid width so the frame sized below fits
                    ' only the visible columns.
                    .Width = .Width - .Columns(J1).Width
                End If
            Next J1
            ' The row count is the year span plus one; a start of 2040 and a close of 2045 give 7
            ' rows.
            If Iplant = 1 Then .RowCount = Y_SiteClose_NPP - Y_DecomStart_NPP + 1 + 1
            If Iplant = 2 Then .RowCount = Y_SiteClose_H2GP - Y_DecomStart_H2GP + 1 + 1
            If Iplant = 3 Then .RowCount = Y_SiteClose_H2T - Y_DecomStart_H2T + 1 + 1
            If Iplant = 4 Then .RowCount = Y_SiteClose_H2S - Y_DecomStart_H2S + 1 + 1
            ' The height below covers at most five rows, so with more rows the width grows by 17
            ' to leave room beside the rows that need scrolling.
            If .RowCount > 5 Then
                .Width = .Width + 17
            End If
            .ColumnHeadersHeight = 54 * SFV
            ' Utility headers have longer wrapped text, so they get a taller header row.
            If Iplant = 1 And (NPPOthUtil(1) = 1 Or NPPOthUtil(2) = 1 Or NPPOthUtil(3) = 1 Or NPPOthUtil(4) = 1) Then
                .ColumnHeadersHeight = 96 * SFV
            End If
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .Height = .ColumnHeadersHeight + CInt(3 * SFV)
            For J1 = 0 To .RowCount - 1
                .Rows(J1).Height = 24 * SFV
            Next J1
            For J1 = 0 To .RowCount - 1
                ' Only the first five rows add to the height, which caps the visible part of the
                ' grid at five rows.
                If J1 < 5 Then .Height = .Height + .Rows(J1).Height

            Next J1
            For J1 = 0 To .ColumnCount - 1
                .Columns(J1).SortMode = DataGridViewColumnSortMode.NotSortable
            Next J1
        End With
        For J1 = 0 To frmDecomCost_definst.FGDecomYW.RowCount - 1
            ' Every row's button shows the same text, because UseColumnTextForButtonValue is False
            ' and each cell carries its own value.
            frmDecomCost_definst.FGDecomYW.Item(frmDecomCost_definst.FGDecomYW.ColumnCount - 1, J1).Value = "Show/Edit Details"
        Next J1
        frmDecomCost_definst.FrameDecomYW.Left = 20
        ' The frame width keeps the same margin on both sides of the grid, using the grid's left
        ' offset inside the frame.
        frmDecomCost_definst.FrameDecomYW.Width = 2 * frmDecomCost_definst.FGDecomYW.Left + frmDecomCost_definst.FGDecomYW.Width
        ' The frame is placed just below FrameOptforDecomCDet, so that frame must be sized first,
        ' as Format_FGDCOU does.
        frmDecomCost_definst.FrameDecomYW.Top = frmDecomCost_definst.FrameOptforDecomCDet.Top + frmDecomCost_definst.FrameOptforDecomCDet.Height + CInt(4 * SFV)
        frmDecomCost_definst.FrameDecomYW.Height = frmDecomCost_definst.FGDecomYW.Top + frmDecomCost_definst.FGDecomYW.Height + CInt(8 * SFV)
        frmDecomCost_definst = Nothing
    End Sub

    ''' <summary>
    ''' Lays out FGDecomSH for one year row (0-based rowind): its row count is that year's stored
    ''' sub-head count, and its frame sits to the right of the year grid.
    ''' </summary>
    Public Sub Format_DecomCostDet_Sub(ByRef rowind)
        Dim J1 As Short
        Dim GotExt As Boolean
        Dim frmDecomCost_definst As frmDecomCost = frmDecomCost
        frmDecomCost_definst.FrameDecomIYD.Left = frmDecomCost_definst.FrameDecomYW.Left + frmDecomCost_definst.FrameDecomYW.Width + CInt(4 * SFH)
        frmDecomCost_definst.FrameDecomIYD.Top = frmDecomCost_definst.FrameDecomYW.Top
        ' The row count comes from nshdc, so Memorise_DCSHeads or another step that sets nshdc for
        ' this year must have run, or the count may be zero.
        frmDecomCost_definst.FGDecomSH.RowCount = nshdc(rowind)
        With frmDecomCost_definst.FGDecomSH
            If Iplant = 1 Then .ColumnCount = 6
            If Iplant <> 1 Then .ColumnCount = 2
            If Iplant = 1 Then
                ' The header shows the calendar year, the start year plus the 0-based row index.
                .Columns(0).Name = "Decommissioning cost details for the year " & Str(Y_DecomStart_NPP + rowind)
                .Columns(1).Name = "Total Cost" & " (" & Cur & ")"
                .Columns(2).Name = "Cost for electricity generation" & " (" & Cur & ")"
                .Columns(3).Name = "Cost for Desalination" & " (" & Cur & ")"
                .Columns(4).Name = "Cost for District Heating" & " (" & Cur & ")"
                .Columns(5).Name = "Cost for Industrial Heating" & " (" & Cur & ")"
            End If
            If Iplant = 2 Then .Columns(0).Name = "Decommissioning cost details for the year " & Str(Y_DecomStart_H2GP + rowind)
            If Iplant = 3 Then .Columns(0).Name = "Decommissioning cost details for the year " & Str(Y_DecomStart_H2T + rowind)
            If Iplant = 4 Then .Columns(0).Name = "Decommissioning cost details for the year " & Str(Y_DecomStart_H2S + rowind)
            Dim colDet As New DataGridViewButtonColumn()
            .Columns.Add(colDet)
            colDet.UseColumnTextForButtonValue = False
            ' Above 8 rows the grid scrolls, because the height loop below stops at 8 rows, so 17
            ' is added to the width.
            If .RowCount <= 8 Then
                .Width = 3 * SFH
            End If
            If .RowCount > 8 Then
                .Width = CInt(3 * SFH) + 17
            End If
            For J1 = 0 To .ColumnCount - 1
                .Columns(J1).Width = 64 * SFH
                If J1 > 0 Then
                    ' Cost columns use scientific notation with two decimals; 1234.5 is shown as
                    ' 1.23E+03.
                    .Columns(J1).DefaultCellStyle.Format = "0.00E+00"
                End If
                If J1 = 0 Then
                    .Columns(J1).Width = 144 * SFH
                End If
                .Width = .Width + .Columns(J1).Width
            Next J1
            ' Utility columns 2 to 5 map to NPPOthUtil 1 to 4, as in the year grid; with 3 columns
            ' this loop does not run.
            For J1 = 2 To .ColumnCount - 2
                If NPPOthUtil(J1 - 1) = 0 Then
                    .Columns(J1).Visible = False
                    .Width = .Width - .Columns(J1).Width
                End If
            Next J1
            .Columns(0).DefaultCellStyle.WrapMode = DataGridViewTriState.True
            .Columns(0).DefaultCellStyle.BackColor = SystemColors.ButtonFace
            .Columns(0).ReadOnly = True
            .ColumnHeadersHeight = 48 * SFV
            GotExt = False
            If Iplant = 1 Then
                ' The taller header is used only when at least one utility column is visible.
                For J1 = 1 To 4
                    If NPPOthUtil(J1) = 1 Then GotExt = True
                Next J1
            End If
            If GotExt Then .ColumnHeadersHeight = 72 * SFV
            .Height = .ColumnHeadersHeight + CInt(3 * SFV)
            For J1 = 0 To .RowCount - 1
                .Rows(J1).Height = 32 * SFV
            Next J1
            For J1 = 0 To .RowCount - 1
                .Height = .Height + .Rows(J1).Height
                ' Setting the loop variable to the last index after row 7 ends the loop, so at
                ' most 8 rows add to the height.
                If J1 = 7 Then J1 = .RowCount - 1
            Next J1
            For J1 = 0 To .ColumnCount - 1
                .Columns(J1).SortMode = DataGridViewColumnSortMode.NotSortable
            Next J1
        End With
        For J1 = 0 To frmDecomCost_definst.FGDecomSH.RowCount - 1
            ' The last column is the per-row delete button.
            frmDecomCost_definst.FGDecomSH.Item(frmDecomCost_definst.FGDecomSH.ColumnCount - 1, J1).Value = "Delete"
        Next J1
        ' When the first option button is checked, every column except the button column is locked
        ' and shaded as read-only.
        If frmDecomCost_definst.OptDecomC(0).Checked Then
            For J1 = 0 To frmDecomCost_definst.FGDecomSH.ColumnCount - 2
                frmDecomCost_definst.FGDecomSH.Columns(J1).ReadOnly = True
                frmDecomCost_definst.FGDecomSH.Columns(J1).DefaultCellStyle.BackColor = SystemColors.ButtonFace
            Next J1
        End If
        frmDecomCost_definst.FrameDecomIYD.Width = frmDecomCost_definst.FGDecomSH.Width + CInt(16 * SFV)
        ' The frame width is kept to at least 400 × SFH, however narrow the grid is.
        If frmDecomCost_definst.FrameDecomIYD.Width < CInt(400 * SFH) Then
            frmDecomCost_definst.FrameDecomIYD.Width = 400 * SFH
        End If
        frmDecomCost_definst.CmdCopyDetails.Left = frmDecomCost_definst.FrameDecomIYD.Width - frmDecomCost_definst.CmdCopyDetails.Width - 8
        ' CmdHideSub is centred in the gap between the right edge of CmdAddDecomHead and the left
        ' edge of CmdCopyDetails.
        frmDecomCost_definst.CmdHideSub.Left = 0.5 * (frmDecomCost_definst.CmdAddDecomHead.Left + frmDecomCost_definst.CmdAddDecomHead.Width + frmDecomCost_definst.CmdCopyDetails.Left - frmDecomCost_definst.CmdHideSub.Width)
        frmDecomCost_definst = Nothing
    End Sub

    ''' <summary>
    ''' Lays out the four-row utility percentage grid and then resizes the nested frames;
    ''' FrameOptforDecomCDet's height found here is what Format_DecomCostDet uses to place the year
    ''' frame.
    ''' </summary>
    Public Sub Format_FGDCOU()
        Dim J1 As Short
        Dim frmDecomCost_definst As frmDecomCost = frmDecomCost
        With frmDecomCost_definst.FGDCOU
            .ColumnCount = 2
            .Columns(0).Width = 110 * SFH
            .Columns(1).Width = 150 * SFH
            .Columns(0).ReadOnly = True
            .Columns(0).Name = "Other utilities of NPP"
            .Columns(1).Name = "Decommissioning cost in terms of % of total capital cost for the utility"
            .Width = 3 * SFH
            For J1 = 0 To .ColumnCount - 1
                .Width = .Width + .Columns(J1).Width
            Next J1
            .RowCount = 4
            .ColumnHeadersHeight = 60 * SFV
            .Columns(0).DefaultCellStyle.WrapMode = DataGridViewTriState.True
            .Columns(0).DefaultCellStyle.BackColor = SystemColors.ButtonFace
            .Columns(0).ReadOnly = True
            .Height = .ColumnHeadersHeight + CInt(3 * SFV)
            For J1 = 0 To .RowCount - 1
                .Rows(J1).Height = 32 * SFV
                .Height = .Height + .Rows(J1).Height
                ' Row J1 matches flag NPPOthUtil(J1 + 1); a disabled utility's row is hidden and
                ' its height taken back off.
                If NPPOthUtil(J1 + 1) = 0 Then
                    .Rows(J1).Visible = False
                    .Height = .Height - .Rows(J1).Height
                End If
            Next J1
            For J1 = 0 To .ColumnCount - 1
                .Columns(J1).SortMode = DataGridViewColumnSortMode.NotSortable
            Next J1
        End With
        ' The row labels follow the order that Calculate_DCCost_BlockEst and Fill_FGDCOU use for
        ' rows 0 to 3.
        frmDecomCost_definst.FGDCOU(0, 0).Value = "Electricity"
        frmDecomCost_definst.FGDCOU(0, 1).Value = "Desalination"
        frmDecomCost_definst.FGDCOU(0, 2).Value = "District Heating"
        frmDecomCost_definst.FGDCOU(0, 3).Value = "Industrial Heating"
        frmDecomCost_definst.FrameBlockEst_OU.Width = frmDecomCost_definst.FGDCOU.Width + CInt(24 * SFH)
        If frmDecomCost_definst.FrameBlockEst_OU.Width < CInt(300 * SFH) Then
            frmDecomCost_definst.FrameBlockEst_OU.Width = 300 * SFH
        End If
        frmDecomCost_definst.FrameBlockEst_OU.Height = frmDecomCost_definst.FGDCOU.Height + CInt(30 * SFV)

        ' Each outer frame is sized from the inner one, so this order of steps matters.
        frmDecomCost_definst.FrameBlockEst.Height = frmDecomCost_definst.FrameBlockEst_OU.Height + CInt(66 * SFV)
        frmDecomCost_definst.FrameOptforDecomCDet.Height = frmDecomCost_definst.FrameBlockEst.Height + CInt(70 * SFV)
        frmDecomCost_definst = Nothing
    End Sub

    ''' <summary>
    ''' Reads the year totals back from column 1 of FGDecomYW; a non-numeric cell leaves the earlier
    ''' stored value in place.
    ''' </summary>
    Public Sub Memorise_DCMHeads()
        Dim J1 As Short
        nmhdc = frmDecomCost.FGDecomYW.RowCount
        For J1 = 0 To nmhdc - 1
            If IsNumeric(frmDecomCost.FGDecomYW(1, J1).Value) = True Then
                mhdccost(J1) = frmDecomCost.FGDecomYW(1, J1).Value
            End If
        Next J1
    End Sub

    ''' <summary>
    ''' Closes the gap left by deleting sub-head rowindDel by moving each later entry down one
    ''' place. The count nshdc is not changed here, and the utility cost arrays are not shifted.
    ''' </summary>
    Public Sub Memorise_DCHeads_Post_SHDel(ByVal DCYWIndex As Short, ByVal rowindDel As Short)
        Dim J1 As Short
        For J1 = rowindDel To nshdc(DCYWIndex) - 1
            shdcd(DCYWIndex, J1) = shdcd(DCYWIndex, J1 + 1)
            shdccost(DCYWIndex, J1) = shdccost(DCYWIndex, J1 + 1)
        Next J1
    End Sub

    ''' <summary>
    ''' Reads one year's edited sub-heads back from FGDecomSH, recomputes that year's sums from
    ''' zero, and writes the total into the year grid.
    ''' </summary>
    Public Sub Memorise_DCSHeads(ByVal DCYWIndex As Short)
        Dim J1 As Short
        nshdc(DCYWIndex) = frmDecomCost.FGDecomSH.RowCount
        sum_dcsh(DCYWIndex) = 0
        sum_dcsh_ele(DCYWIndex) = 0
        sum_dcsh_desal(DCYWIndex) = 0
        sum_dcsh_dh(DCYWIndex) = 0
        sum_dcsh_ih(DCYWIndex) = 0
        For J1 = 0 To nshdc(DCYWIndex) - 1
            shdcd(DCYWIndex, J1) = frmDecomCost.FGDecomSH(0, J1).Value

            ' A non-numeric cost cell keeps the previously stored value, and that older value is
            ' still added to the sum below.
            If IsNumeric(frmDecomCost.FGDecomSH(1, J1).Value) = True Then shdccost(DCYWIndex, J1) = frmDecomCost.FGDecomSH(1, J1).Value
            sum_dcsh(DCYWIndex) = sum_dcsh(DCYWIndex) + shdccost(DCYWIndex, J1)
            ' Utility columns are read only for plant type 1 and only for enabled utilities; the
            ' other utility sums stay at 0.
            If Iplant = 1 Then
                If NPPOthUtil(1) = 1 Then
                    If IsNumeric(frmDecomCost.FGDecomSH(2, J1).Value) = True Then shdccost_ele(DCYWIndex, J1) = frmDecomCost.FGDecomSH(2, J1).Value
                    sum_dcsh_ele(DCYWIndex) = sum_dcsh_ele(DCYWIndex) + shdccost_ele(DCYWIndex, J1)
                End If
                If NPPOthUtil(2) = 1 Then
                    If IsNumeric(frmDecomCost.FGDecomSH(3, J1).Value) = True Then shdccost_desal(DCYWIndex, J1) = frmDecomCost.FGDecomSH(3, J1).Value
                    sum_dcsh_desal(DCYWIndex) = sum_dcsh_desal(DCYWIndex) + shdccost_desal(DCYWIndex, J1)
                End If
                If NPPOthUtil(3) = 1 Then
                    If IsNumeric(frmDecomCost.FGDecomSH(4, J1).Value) = True Then shdccost_dh(DCYWIndex, J1) = frmDecomCost.FGDecomSH(4, J1).Value
                    sum_dcsh_dh(DCYWIndex) = sum_dcsh_dh(DCYWIndex) + shdccost_dh(DCYWIndex, J1)
                End If
                If NPPOthUtil(4) = 1 Then
                    If IsNumeric(frmDecomCost.FGDecomSH(5, J1).Value) = True Then shdccost_ih(DCYWIndex, J1) = frmDecomCost.FGDecomSH(5, J1).Value
                    sum_dcsh_ih(DCYWIndex) = sum_dcsh_ih(DCYWIndex) + shdccost_ih(DCYWIndex, J1)
                End If
            End If
        Next J1
        ' Only the total column of the year grid is updated; the utility columns there are left as
        ' they were.
        frmDecomCost.FGDecomYW(1, DCYWIndex).Value = sum_dcsh(DCYWIndex)
        ' Re-reading the year grid copies the new total into mhdccost, so the two stay in step.
        Call Memorise_DCMHeads()
    End Sub

End Module
