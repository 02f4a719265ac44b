' Turns cost components held in shared module-level arrays into pie-slice angles, fills the
' facility cost grid on frmMainPage, and sets the pie legend labels. The Assign_* routines copy
' component costs into value arrays (LE1, LT1, L2/L1), sum them into the shared Total, and scale
' each to degrees out of 360. The Plot* routines read those angles back as percentages for the
' legends, and Fill_FGFacilityCost writes the raw values into a grid whose shape
' Format_FGFacilityCost sets from the checked OptRes option, so Format must run first.
' Initialise_Output_NPP_0 sums the per-facility NPP_* values, so the three facility initialisers
' must run before it.
Option Strict Off
Option Explicit On
Module Module1Post
    ''' <summary>
    ''' Bounding rectangle position and size used by every FillPie in DrawPieChart and
    ''' DrawPieChart_0; both must be set before drawing.
    ''' </summary>
    Public location As Point
    Public piesize As Size

    ''' <summary>
    ''' Indexed 0 to 3 by the drawing routines, so it needs at least four entries before they are
    ''' called.
    ''' </summary>
    Public colors() As Color
    ''' <summary>
    ''' Shared drawing surface for DrawPieChart and DrawPieChart_0; it is neither created nor
    ''' disposed in this module.
    ''' </summary>
    Public graphics As Graphics

    ''' <summary>
    ''' Builds six electricity cost components, with refurbishment folded into slot 3 alongside
    ''' O&amp;M, and converts each to a slice angle. For example, components 1, 1, 2, 0, 0, 0 give
    ''' Total 4, so slice 3 becomes 360 * 2 / 4 = 180 degrees.
    ''' </summary>
    Public Sub Assign_Ele_Pie_Param()
        Dim L As Short

        LE1(1) = LUEC_Dt_NPP
        LE1(2) = LUEC_Eq_NPP
        LE1(3) = LUEC_OM_NPP + LUEC_Refur_NPP
        LE1(4) = LUEC_Con_NPP
        LE1(5) = LUEC_DC_NPP
        LE1(6) = LUEC_Fuel_NPP

        ' Total is shared with the other Assign routines, so it must be reset here before summing.
        Total = 0
        For L = 1 To 6
            Total = Total + LE1(L)
        Next L
        LEA1(0) = 0
        For L = 1 To 6
            ' Guards against dividing by zero; with a zero total every slice takes LEA1(0), which
            ' is set to 0 just above.
            If Total <> 0 Then
                LEA1(L) = 360 * LE1(L) / Total
            Else
                LEA1(L) = LEA1(0)
            End If
        Next L


    End Sub

    ''' <summary>
    ''' Fills the facility-by-component matrix L2: row 1 from the NPP values, row 2 from H2GP, row 3
    ''' from H2T and row 4 from H2S. It then derives each facility's share of the grand total (LA1)
    ''' and each component's share of its own facility (LA2).
    ''' </summary>
    Public Sub Assign_Pie_Param()
        Dim L, j As Short

        ' Clearing all cells first means a facility whose flag is not 1 contributes zero. Column 6
        ' of rows 2 to 4 is never assigned afterwards, so it stays 0.
        For L = 1 To 4
            For j = 1 To 6
                L2(L, j) = 0
            Next j
        Next L
        If Facility(0) = 1 Then
            L2(1, 1) = Dt_NPP
            L2(1, 2) = Eq_NPP
            L2(1, 3) = OM_NPP + Ref_NPP
            L2(1, 4) = Con_NPP
            L2(1, 5) = DC_NPP
            L2(1, 6) = Fuel_NPP
        End If


        If (Facility(1) = 1) Then
            L2(2, 1) = Dt_H2GP
            L2(2, 2) = Eq_H2GP
            L2(2, 3) = OM_H2GP + Ref_H2GP
            L2(2, 4) = Con_H2GP
            L2(2, 5) = DC_H2GP
        End If

        ' Facility(3) feeds row 3 and Facility(2) feeds row 4; the grid and legend routines rely
        ' on this row order.
        If (Facility(3) = 1) Then
            L2(3, 1) = Dt_H2T
            L2(3, 2) = Eq_H2T
            L2(3, 3) = OM_H2T + Ref_H2T
            L2(3, 4) = Con_H2T
            L2(3, 5) = DC_H2T
        End If

        If (Facility(2) = 1) Then
            L2(4, 1) = Dt_H2S
            L2(4, 2) = Eq_H2S
            L2(4, 3) = OM_H2S + Ref_H2S
            L2(4, 4) = Con_H2S
            L2(4, 5) = DC_H2S

        End If

        Total = 0
        NL1 = 4

        ' NL2 holds the column count per row: 6 for the nuclear row, which includes fuel, and 5
        ' for the hydrogen rows.
        For L = 1 To NL1
            If L = 1 Then NL2(L) = 6
            If L > 1 Then NL2(L) = 5
        Next L


        ' L1(L) is the facility's row sum and Total is the grand sum. For example, row sums 2, 1,
        ' 1, 0 give Total 4 and LA1 values of 180, 90, 90 and 0.
        For L = 1 To NL1
            L1(L) = 0
            For j = 1 To NL2(L)
                L1(L) = L1(L) + L2(L, j)
            Next j
            Total = Total + L1(L)
        Next L

        LA1(0) = 0

        For L = 1 To NL1
            ' When a single facility holds the whole total its slice is set to exactly 360 rather
            ' than computed. A zero total takes the computed branch, so every slice then gets
            ' LA1(0).
            If L1(L) <> Total Or Total = 0 Then
                If Total <> 0 Then
                    LA1(L) = 360 * L1(L) / Total
                Else
                    LA1(L) = LA1(0)
                End If

            Else
                LA1(L) = 360
            End If


            ' LA2 angles are relative to the facility's own total. For example, a row of 1, 1, 2,
            ' 0, 0 gives L1 = 4 and angles of 90, 90, 180, 0 and 0.
            LA2(L, 0) = 0

            For j = 1 To NL2(L)
                If L1(L) <> 0 Then
                    LA2(L, j) = 360 * L2(L, j) / L1(L)
                Else
                    LA2(L, j) = LA2(L, 0)
                End If
            Next j
        Next L



    End Sub

    ''' <summary>
    ''' Mirrors Assign_Ele_Pie_Param for the LTEC values, producing LT1 and LTA1. After
    ''' Initialise_Output_NPP_0 all LTEC inputs are 0, so Total is 0 and every slice takes LTA1(0).
    ''' </summary>
    Public Sub Assign_Th_Pie_Param()
        Dim L As Short


        LT1(1) = LTEC_Dt_NPP
        LT1(2) = LTEC_Eq_NPP
        LT1(3) = LTEC_OM_NPP + LTEC_Refur_NPP
        LT1(4) = LTEC_Con_NPP
        LT1(5) = LTEC_DC_NPP
        LT1(6) = LTEC_Fuel_NPP

        Total = 0
        For L = 1 To 6
            Total = Total + LT1(L)
        Next L
        LTA1(0) = 0
        For L = 1 To 6
            If Total <> 0 Then
                LTA1(L) = 360 * LT1(L) / Total
            Else
                LTA1(L) = LTA1(0)
            End If
        Next L


    End Sub

    ''' <summary>
    ''' percents is read at indexes 1 to 4 and used directly as sweep angles in degrees, so it
    ''' expects angle arrays such as LA1 rather than percentages. position carries each slice's
    ''' start to where the previous one ended: 180, 90, 90, 0 start at 0, 180, 270 and 360.
    ''' </summary>
    Public Sub DrawPieChart_0(ByVal percents() As Single)
        Dim position As Single
        Dim slice As Single
        Dim k As Short

        ' Draw each slice.
        position = 0
        For k = 0 To 3
            slice = percents(k + 1)
            ' Using disposes each brush once its slice is filled.
            Using brush As New SolidBrush(colors(k))
                graphics.FillPie( _
                    brush, _
                    New Rectangle(location, piesize), _
                    position, slice)
            End Using
            position = position + slice
        Next k
    End Sub

    ''' <summary>
    ''' Same drawing as DrawPieChart_0, with input read at indexes 1 to 4 as degrees.
    ''' </summary>
    Public Sub DrawPieChart(ByVal percents() As Single)
        Dim position As Single
        Dim slice As Single
        Dim k As Short

        ' Draw each slice.
        position = 0
        For k = 0 To 3
            slice = percents(k + 1)

            Using brush As New SolidBrush(colors(k))
                graphics.FillPie( _
                    brush, _
                    New Rectangle(location, piesize), _
                    position, slice)
            End Using
            position = position + slice

        Next k

    End Sub
    ''' <summary>
    ''' Takes integer percents at indexes 0 to 3 and converts them to degrees at each call. position
    ''' accumulates in percent units, so 50, 25, 25, 0 start at 0, 180 and 270 degrees.
    ''' </summary>
    Public Sub DrawPieChart_OLD(ByVal percents() As Integer, ByVal colors() As _
    Color, ByVal surface As Graphics, ByVal location As Point, ByVal piesize As Size)
        Dim position As Single
        Dim k As Short

        ' Draw each slice.
        position = 0
        For k = 0 To 3

            surface.FillPie( _
                New SolidBrush(colors(k)), _
                New Rectangle(location, piesize), _
                CType(position * 360 / 100, Single), _
                CType(percents(k) * 360 / 100, Single))
            position = position + percents(k)

        Next k
    End Sub

    ''' <summary>
    ''' Sizes the grid to the result mode: 5 rows (four facilities plus a total row) for OptRes(0),
    ''' and 1 row otherwise. If no option is checked, RowCount keeps its previous value.
    ''' </summary>
    Public Sub Format_FGFacilityCost()
        Dim C, R As Short

        With frmMainPage

            If .OptRes(0).Checked Then .FGFacilityCost.RowCount = 5
            If .OptRes(1).Checked Then .FGFacilityCost.RowCount = 1
            If .OptRes(2).Checked Then .FGFacilityCost.RowCount = 1

            With .FGFacilityCost
                ' Column 0 holds row names, columns 1 to 6 the cost components, 7 the facility
                ' total and 8 the by-product.
                .ColumnCount = 9

                .Columns(1).Name = "Capital Cost (Debt)"

                .Columns(2).Name = "Capital Cost (Equity)"

                .Columns(3).Name = "O&M + Refurb- ishment"

                .Columns(4).Name = "Consum- able Cost"

                .Columns(5).Name = "Decommi- ssioning Cost"

                .Columns(6).Name = "Fuel Cost"

                .Columns(7).Name = "Facility Total"

                .Columns(8).Name = "Less By- Product"

                .Columns(0).Width = 160
                ' Columns 1 to 8 are scaled by SFH, while column 0 keeps a fixed 160.
                For C = 1 To .ColumnCount - 1
                    If C = 1 Then .Columns(C).Width = 54 * SFH
                    If C = 2 Then .Columns(C).Width = 55 * SFH
                    If C = 3 Then .Columns(C).Width = 60 * SFH
                    If C = 4 Then .Columns(C).Width = 62 * SFH
                    If C = 5 Then .Columns(C).Width = 76 * SFH
                    If C = 6 Then .Columns(C).Width = 40 * SFH
                    If C = 7 Then .Columns(C).Width = 54 * SFH
                    If C = 8 Then .Columns(C).Width = 58 * SFH


                Next C

                ' The control is sized to hold every column and row: 3 plus the column widths
                ' across, and the header height plus 3 plus 20 per row down.
                .Width = 3
                For C = 0 To .ColumnCount - 1
                    .Width = .Width + .Columns(C).Width
                Next C
                .Height = .ColumnHeadersHeight + 3
                For R = 0 To .RowCount - 1
                    .Rows(R).Height = 20
                    .Height = .Height + .Rows(R).Height
                Next R

            End With

            .FGFacilityCost.Item(0, 0).Value = "Nuclear Power Plant"
            If .OptRes(0).Checked = True Then
                .FGFacilityCost.Item(0, 1).Value = "Hydrogen Generation Plant"
                ' Row 2 is storage and row 3 is transportation; Fill_FGFacilityCost maps these
                ' rows to L2 rows 4 and 3 respectively.
                .FGFacilityCost.Item(0, 2).Value = "Hydrogen storage"
                .FGFacilityCost.Item(0, 3).Value = "Hydrogen Transportation"
                .FGFacilityCost.Item(0, 4).Value = "Total of all facilities"
            End If

            For C = 1 To .FGFacilityCost.ColumnCount - 1
                For R = 0 To .FGFacilityCost.RowCount - 1
                    .FGFacilityCost.Item(C, R).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                Next R
            Next C

        End With

    End Sub

    ''' <summary>
    ''' Writes values into the grid laid out by Format_FGFacilityCost, which must have run with the
    ''' same OptRes choice so the row and column counts match.
    ''' </summary>
    Public Sub Fill_FGFacilityCost()
        Dim C, R As Short

        With frmMainPage

            If .OptRes(0).Checked Then

                ' RowCount - 2 stops before the total row, and ColumnCount - 3 covers component
                ' columns 1 to 6.
                For R = 0 To .FGFacilityCost.RowCount - 2

                    For C = 1 To .FGFacilityCost.ColumnCount - 3
                        If R = 0 Or R = 1 Then
                            .FGFacilityCost.Item(C, R).Value = Math.Round((L2(R + 1, C)), 2)
                        End If
                        If R = 2 Then
                            .FGFacilityCost.Item(C, R).Value = Math.Round((L2(4, C)), 2)
                        End If

                        If R = 3 Then
                            .FGFacilityCost.Item(C, R).Value = Math.Round((L2(3, C)), 2)
                        End If
                    Next C

                Next R



                ' Only the hydrogen generation row carries a by-product value; every other
                ' facility row gets 0. The total row's by-product cell is not written.
                For R = 0 To .FGFacilityCost.RowCount - 2
                    If R = 1 Then .FGFacilityCost.Item(.FGFacilityCost.ColumnCount - 1, R).Value = Math.Round((ByProd_H2GP), 2)
                    If R <> 1 Then .FGFacilityCost.Item(.FGFacilityCost.ColumnCount - 1, R).Value = 0
                Next R


                For R = 0 To .FGFacilityCost.RowCount - 2
                    ' Facility totals come from L1 using the same row mapping as the components
                    ' (grid row 2 to L1(4), grid row 3 to L1(3)).
                    If R = 0 Or R = 1 Then .FGFacilityCost.Item(.FGFacilityCost.ColumnCount - 2, R).Value = Math.Round(L1(R + 1), 2)
                    If R = 2 Then .FGFacilityCost.Item(.FGFacilityCost.ColumnCount - 2, R).Value = Math.Round(L1(4), 2)
                    If R = 3 Then .FGFacilityCost.Item(.FGFacilityCost.ColumnCount - 2, R).Value = Math.Round(L1(3), 2)
                Next R

                ' The total row holds each component summed over all four facilities, rounded to 2
                ' places.
                For C = 1 To .FGFacilityCost.ColumnCount - 3
                    .FGFacilityCost.Item(C, .FGFacilityCost.RowCount - 1).Value = Math.Round(Val(L2(1, C) + L2(2, C) + L2(3, C) + L2(4, C)), 2)
                Next C

                .FGFacilityCost.Item(.FGFacilityCost.ColumnCount - 2, .FGFacilityCost.RowCount - 1).Value = Math.Round(Val(L1(1) + L1(2) + L1(3) + L1(4)), 2)

            ElseIf .OptRes(1).Checked Then

                ' Single-row modes round to 3 places. Because RowCount is 1, the total at RowCount
                ' - 1 lands in row 0.
                For C = 1 To .FGFacilityCost.ColumnCount - 3
                    .FGFacilityCost.Item(C, 0).Value = Math.Round(LT1(C), 3)

                Next C

                .FGFacilityCost.Item(.FGFacilityCost.ColumnCount - 2, .FGFacilityCost.RowCount - 1).Value = Math.Round(Val(LT1(1) + LT1(2) + LT1(3) + LT1(4) + LT1(5) + LT1(6)), 3)

            ElseIf .OptRes(2).Checked Then

                For C = 1 To .FGFacilityCost.ColumnCount - 3
                    .FGFacilityCost.Item(C, 0).Value = Math.Round(LE1(C), 3)

                Next C

                .FGFacilityCost.Item(.FGFacilityCost.ColumnCount - 2, .FGFacilityCost.RowCount - 1).Value = Math.Round(Val(LE1(1) + LE1(2) + LE1(3) + LE1(4) + LE1(5) + LE1(6)), 3)
            End If

        End With
    End Sub

    ''' <summary>
    ''' Resets the electricity pie state and the shared geometry; Nothing gives each element its
    ''' type's default value.
    ''' </summary>
    Public Sub Initiate_Ele_Pie_Param()
        Dim L As Short

        Radius = 0
        CX = 0
        CY = 0


        LE1(1) = Nothing
        LE1(2) = Nothing
        LE1(3) = Nothing
        LE1(4) = Nothing
        LE1(5) = Nothing
        LE1(6) = Nothing
        Total = 0
        LEA1(0) = Nothing

        For L = 1 To 6
            LEA1(L) = Nothing

        Next L


    End Sub

    ''' <summary>
    ''' Clears only rows 1 to 3 of L2, L1, LA1, LA2 and NL2. Assign_Pie_Param clears all four L2
    ''' rows and recomputes NL2, L1 and LA1 for all four itself before use.
    ''' </summary>
    Public Sub Initiate_Pie_Param()
        Dim L, j As Short

        Radius = 0

        CX = 0

        CY = 0

        L2(1, 1) = 0
        L2(1, 2) = 0
        L2(1, 3) = 0
        L2(1, 4) = 0
        L2(1, 5) = 0
        L2(1, 6) = 0
        L2(2, 1) = 0
        L2(2, 2) = 0
        L2(2, 3) = 0
        L2(2, 4) = 0
        L2(2, 5) = 0
        L2(3, 1) = 0
        L2(3, 2) = 0
        L2(3, 3) = 0
        L2(3, 4) = 0
        L2(3, 5) = 0
        For L = 1 To 3
            NL2(L) = 0
        Next L

        L1(0) = 0

        LA1(0) = 0

        For L = 1 To 3
            L1(L) = 0
            LA1(L) = 0
            LA2(L, 0) = 0
            For j = 1 To 6
                LA2(L, j) = 0
            Next j

        Next L

        Total = 0
        NL1 = 0

    End Sub

    ''' <summary>
    ''' Resets the thermal pie state in the same way as Initiate_Ele_Pie_Param.
    ''' </summary>
    Public Sub Initiate_Th_Pie_Param()
        Dim L As Short

        Radius = 0
        CX = 0
        CY = 0

        LT1(1) = Nothing
        LT1(2) = Nothing
        LT1(3) = Nothing
        LT1(4) = Nothing
        LT1(5) = Nothing
        LT1(6) = Nothing
        Total = 0
        LTA1(0) = Nothing

        For L = 1 To 6
            LTA1(L) = Nothing

        Next L

    End Sub

    ''' <summary>
    ''' Loads fixed component values for the hydrogen generation facility and its NPP_* share. It
    ''' must run before Initialise_Output_NPP_0, which sums those shares.
    ''' </summary>
    Public Sub Initialise_Output_H2GP_0()


        OM_H2GP = 0.167
        DC_H2GP = 0.0277
        Eq_H2GP = 0.1657
        Dt_H2GP = 0.1273
        Ref_H2GP = 0
        Con_H2GP = 0


        NPP_Fuel_H2GP = 0.184
        NPP_OM_H2GP = 0.5169
        NPP_DC_H2GP = 0.0731
        NPP_Eq_H2GP = 1.29695
        NPP_Dt_H2GP = 0.9965
        NPP_Refur_H2GP = 0
        NPP_Con_H2GP = 0
        NPP_H2GP = 3.0675


    End Sub

    ''' <summary>
    ''' Loads fixed values for the storage facility; its NPP_* values also feed
    ''' Initialise_Output_NPP_0.
    ''' </summary>
    Public Sub Initialise_Output_H2S_0()


        OM_H2S = 0.0729
        DC_H2S = 0.00189
        Eq_H2S = 0.0512
        Dt_H2S = 0.0889
        Ref_H2S = 0
        Con_H2S = 0

        NPP_Fuel_H2S = 0.0084
        NPP_OM_H2S = 0.0236
        NPP_DC_H2S = 0.00334
        NPP_Eq_H2S = 0.0592
        NPP_Dt_H2S = 0.0455
        NPP_Refur_H2S = 0
        NPP_Con_H2S = 0
        NPP_H2S = 0.14

    End Sub

    ''' <summary>
    ''' Loads fixed values for the transportation facility; its NPP_* values also feed
    ''' Initialise_Output_NPP_0.
    ''' </summary>
    Public Sub Initialise_Output_H2T_0()

        OM_H2T = 0.137
        DC_H2T = 0
        Eq_H2T = 0.0827
        Dt_H2T = 0.0636
        Ref_H2T = 0
        Con_H2T = 0

        NPP_Fuel_H2T = 0.00496
        NPP_OM_H2T = 0.0137
        NPP_DC_H2T = 0.00198
        NPP_Eq_H2T = 0.0351
        NPP_Dt_H2T = 0.027
        NPP_Refur_H2T = 0
        NPP_Con_H2T = 0
        NPP_H2T = 0.0826


    End Sub

    ''' <summary>
    ''' Each NPP component is the sum of its three facility shares, so the three facility
    ''' initialisers must have run first. The LUEC values are fixed and every LTEC value is zero.
    ''' </summary>
    Public Sub Initialise_Output_NPP_0()

        Dt_NPP = NPP_Dt_H2GP + NPP_Dt_H2S + NPP_Dt_H2T
        Eq_NPP = NPP_Eq_H2GP + NPP_Eq_H2S + NPP_Eq_H2T
        OM_NPP = NPP_OM_H2GP + NPP_OM_H2S + NPP_OM_H2T
        DC_NPP = NPP_DC_H2GP + NPP_DC_H2S + NPP_DC_H2T
        Fuel_NPP = NPP_Fuel_H2GP + NPP_Fuel_H2S + NPP_Fuel_H2T
        Ref_NPP = NPP_Refur_H2GP + NPP_Refur_H2S + NPP_Refur_H2T
        Con_NPP = NPP_Con_H2GP + NPP_Con_H2S + NPP_Con_H2T

        LUEC_Fuel_NPP = 0.00369
        LUEC_OM_NPP = 0.0104
        LUEC_DC_NPP = 0.00146
        LUEC_Eq_NPP = 0.026
        LUEC_Dt_NPP = 0.02
        LUEC_Refur_NPP = 0
        LUEC_Con_NPP = 0


        LTEC_Fuel_NPP = 0
        LTEC_OM_NPP = 0
        LTEC_DC_NPP = 0
        LTEC_Eq_NPP = 0
        LTEC_Dt_NPP = 0
        LTEC_Refur_NPP = 0
        LTEC_Con_NPP = 0

        LUEC_NPP = 0.0614
        LTEC_NPP = 0

    End Sub

    ''' <summary>
    ''' Hiding and then showing PieChart and PBL2 puts them through a hide-and-show cycle even when
    ''' they are already visible. The six-component level-2 legend is used here, with Level still
    ''' set to 1.
    ''' </summary>
    Public Sub PlotEleLevel1()

        If frmMainPage.PieChart.Visible Then frmMainPage.PieChart.Visible = False

        frmMainPage.PieChart.Visible = True

        If frmMainPage.PBL2.Visible Then frmMainPage.PBL2.Visible = False

        frmMainPage.PBL2.Visible = True

        With frmMainPage
            Level = 1

            .FrameL1Legend.Visible = False
            .FrameL2Legend.Visible = True

            .lblH2Cost.Visible = False

            ' Each angle is turned back into a percentage: 90 degrees becomes 90 * 100 / 360 =
            ' 25%. Str prefixes a space for non-negative numbers, and the doubled && below shows
            ' one & in label text.
            .Lbl2(0).Text = "Debt [" & Str(Math.Round(Math.Abs(Val(CStr(LEA1(1) * 100 / 360))), 2)) & "%]"
            .Lbl2(1).Text = "Equity [" & Str(Math.Round(Math.Abs(Val(CStr(LEA1(2) * 100 / 360))), 2)) & "%]"
            .Lbl2(2).Text = "O&&M [" & Str(Math.Round(Math.Abs(Val(CStr(LEA1(3) * 100 / 360))), 2)) & "%]"
            .Lbl2(3).Text = "Consumables [" & Str(Math.Round(Math.Abs(Val(CStr(LEA1(4) * 100 / 360))), 2)) & "%]"
            .Lbl2(4).Text = "Decommissioning [" & Str(Math.Round(Math.Abs(Val(CStr(LEA1(5) * 100 / 360))), 2)) & "%]"
            .Lbl2(5).Text = "Fuel [" & Str(Math.Round(Math.Abs(Val(CStr(LEA1(6) * 100 / 360))), 2)) & "%]"

        End With
    End Sub
    ''' <summary>
    ''' Shows the four-facility pie with its own legend, moved to where the level-2 legend sits. L
    ''' here is a module-level variable, not a local.
    ''' </summary>
    Public Sub PlotLevel1()

        L = 0

        If frmMainPage.PieChart.Visible Then frmMainPage.PieChart.Visible = False

        frmMainPage.PieChart.Visible = True

        If frmMainPage.PBL1.Visible Then frmMainPage.PBL1.Visible = False

        frmMainPage.PBL1.Visible = True

        Level = 1

        With frmMainPage

            .FrameL1Legend.Left = .FrameL2Legend.Left
            .FrameL1Legend.Top = .FrameL2Legend.Top
            .FrameL1Legend.Visible = True
            .FrameL2Legend.Visible = False
            .Lbl1(0).Text = "Nuclear power : [" & Str(Math.Round(Math.Abs(LA1(1) * 100 / 360), 2)) & "%]"
            .Lbl1(1).Text = "Hydrogen generation : [" & Str(Math.Round(Math.Abs(LA1(2) * 100 / 360), 2)) & "%]"
            ' LA1(3) is labelled transportation and LA1(4) storage, matching the row order in
            ' Assign_Pie_Param.
            .Lbl1(2).Text = "Hydrogen transportation : [" & Str(Math.Round(Math.Abs(LA1(3) * 100 / 360), 2)) & "%]"
            .Lbl1(3).Text = "Hydrogen storage : [" & Str(Math.Round(Math.Abs(LA1(4) * 100 / 360), 2)) & "%]"

            ' The total cost is the sum of the four facility totals, followed by Cur.
            .lblH2Cost.Text = "Total H2 Cost= " & Str(Math.Round(Val(L1(1) + L1(2) + L1(3) + L1(4)), 2)) & " " & Cur

            .lblH2Cost.Visible = True


        End With
    End Sub

    ''' <summary>
    ''' L picks the facility row 1 to 4 in LA2. It is untyped, which Option Strict Off allows, and
    ''' it also selects the legend title.
    ''' </summary>
    Public Sub PlotLevel2(ByVal L)

        If frmMainPage.PieChart.Visible Then frmMainPage.PieChart.Visible = False

        frmMainPage.PieChart.Visible = True

        If frmMainPage.PBL2.Visible Then frmMainPage.PBL2.Visible = False

        frmMainPage.PBL2.Visible = True


        With frmMainPage

            Level = 2
            .FrameL1Legend.Visible = False

            .FrameL2Legend.Visible = True

            If L = 1 Then .FrameL2Legend.Text = "Nuclear plant cost break-up"

            If L = 2 Then .FrameL2Legend.Text = "Hydrogen plant cost break-up"

            If L = 3 Then .FrameL2Legend.Text = "Hydrogen transport cost break-up"

            If L = 4 Then .FrameL2Legend.Text = "Hydrogen storage cost break-up"

            .Lbl2(0).Text = "Debt [" & Str(Math.Round(Math.Abs(Val(CStr(LA2(L, 1) * 100 / 360))), 2)) & "%]"
            .Lbl2(1).Text = "Equity [" & Str(Math.Round(Math.Abs(Val(CStr(LA2(L, 2) * 100 / 360))), 2)) & "%]"
            .Lbl2(2).Text = "O&&M [" & Str(Math.Round(Math.Abs(Val(CStr(LA2(L, 3) * 100 / 360))), 2)) & "%]"
            .Lbl2(3).Text = "Consumables [" & Str(Math.Round(Math.Abs(Val(CStr(LA2(L, 4) * 100 / 360))), 2)) & "%]"
            .Lbl2(4).Text = "Decommissioning [" & Str(Math.Round(Math.Abs(Val(CStr(LA2(L, 5) * 100 / 360))), 2)) & "%]"
            .Lbl2(5).Text = "Fuel [" & Str(Math.Round(Math.Abs(Val(CStr(LA2(L, 6) * 100 / 360))), 2)) & "%]"

        End With

    End Sub

    ''' <summary>
    ''' Same legend layout as PlotEleLevel1, but read from the thermal angles in LTA1.
    ''' </summary>
    Public Sub PlotThLevel1()

        If frmMainPage.PieChart.Visible Then frmMainPage.PieChart.Visible = False

        frmMainPage.PieChart.Visible = True


        If frmMainPage.PBL2.Visible Then frmMainPage.PBL2.Visible = False

        frmMainPage.PBL2.Visible = True

        With frmMainPage
            Level = 1

            .FrameL1Legend.Visible = False
            .FrameL2Legend.Visible = True
            .lblH2Cost.Visible = False

            .Lbl2(0).Text = "Debt [" & Str(Math.Round(Math.Abs(Val(CStr(LTA1(1) * 100 / 360))), 2)) & "%]"
            .Lbl2(1).Text = "Equity [" & Str(Math.Round(Math.Abs(Val(CStr(LTA1(2) * 100 / 360))), 2)) & "%]"
            .Lbl2(2).Text = "O&&M [" & Str(Math.Round(Math.Abs(Val(CStr(LTA1(3) * 100 / 360))), 2)) & "%]"
            .Lbl2(3).Text = "Consumables [" & Str(Math.Round(Math.Abs(Val(CStr(LTA1(4) * 100 / 360))), 2)) & "%]"
            .Lbl2(4).Text = "Decommissioning [" & Str(Math.Round(Math.Abs(Val(CStr(LTA1(5) * 100 / 360))), 2)) & "%]"
            .Lbl2(5).Text = "Fuel [" & Str(Math.Round(Math.Abs(Val(CStr(LTA1(6) * 100 / 360))), 2)) & "%]"

        End With
    End Sub

End Module
