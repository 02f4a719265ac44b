Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class frmMainPage
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes a twelve-row block of plant inputs from StartRow: captions in column 1, values in
    ''' column 2. StartRow is ByRef and comes back moved past the block, so the caller can write the
    ''' next section straight below it.
    ''' </summary>
    Private Sub Report_NPP_MainPage(ByVal xlWorksheet As Excel.Worksheet, ByRef StartRow As Int16)
        xlWorksheet.Cells.Item(StartRow, 1) = "Details of Nuclear Power Plant"
        xlWorksheet.Cells.Item(StartRow + 1, 1) = "Thermal rating (MWth/unit)"
        xlWorksheet.Cells.Item(StartRow + 2, 1) = "Heat for H2 plant (MWth/unit)"
        xlWorksheet.Cells.Item(StartRow + 3, 1) = "Electricity rating (MWe/unit)"
        xlWorksheet.Cells.Item(StartRow + 4, 1) = "Number of units"
        xlWorksheet.Cells.Item(StartRow + 5, 1) = "Initial fuel load (kg/unit)"
        xlWorksheet.Cells.Item(StartRow + 6, 1) = "Annual fuel feed (kg/unit)"
        xlWorksheet.Cells.Item(StartRow + 7, 1) = "Overnight Capital cost(" + cur + "/unit)"
        xlWorksheet.Cells.Item(StartRow + 8, 1) = "Capital cost fraction- electricity generating infrastructure (%)"
        xlWorksheet.Cells.Item(StartRow + 9, 1) = "Fuel cost (" + cur + "/kg)"
        xlWorksheet.Cells.Item(StartRow + 10, 1) = "O&M cost (% of capital cost)"
        xlWorksheet.Cells.Item(StartRow + 11, 1) = "Decommissioning cost (% of capital cost)"
        xlWorksheet.Cells.Item(StartRow + 1, 2) = Math.Round(Power_Th, 2)
        xlWorksheet.Cells.Item(StartRow + 2, 2) = Math.Round(PowerThforH2Gen, 2)
        xlWorksheet.Cells.Item(StartRow + 3, 2) = Math.Round(Power_E, 2)
        xlWorksheet.Cells.Item(StartRow + 4, 2) = NU_NPP
        ' A value is shown only for a single fuel type (NFT = 1), using index 1. When NFT > 1 the
        ' cell reads "Add. Inp." instead. If NFT is 0 or less, neither line writes and the cell
        ' stays blank.
        If NFT = 1 Then xlWorksheet.Cells.Item(StartRow + 5, 2) = Math.Round(FuelWtIni(1), 2)
        If NFT > 1 Then xlWorksheet.Cells.Item(StartRow + 5, 2) = "Add. Inp."
        If NFT = 1 Then xlWorksheet.Cells.Item(StartRow + 6, 2) = Math.Round(FuelWtAnn(1), 2)
        If NFT > 1 Then xlWorksheet.Cells.Item(StartRow + 6, 2) = "Add. Inp."
        ' Written as a text string in scientific notation; for example, 1234567 becomes
        ' "1.23E+06".
        xlWorksheet.Cells.Item(StartRow + 7, 2) = Format(TotalCC_NPP, "0.00E+00")
        xlWorksheet.Cells.Item(StartRow + 8, 2) = Math.Round(TotalCC_Ele_Per, 2)
        ' The fuel cost is shown only for one fuel type whose three FCProcess entries are all
        ' zero. Any further fuel type or positive FCProcess entry gives "Add. Inp." instead.
        If NFT = 1 And FCProcess(1, 1) = 0 And FCProcess(1, 2) = 0 And FCProcess(1, 3) = 0 Then xlWorksheet.Cells.Item(StartRow + 9, 2) = SHFTC(1, 1, 1)
        If NFT > 1 Or FCProcess(1, 1) > 0 Or FCProcess(1, 2) > 0 Or FCProcess(1, 3) > 0 Then xlWorksheet.Cells.Item(StartRow + 9, 2) = "Add. Inp."
        ' The stored fraction is shown as a percent: 0.025 becomes 2.5. A nonzero option flag
        ' replaces the number with "Add. Inp.".
        If OptOMC_NPP = 0 Then xlWorksheet.Cells.Item(StartRow + 10, 2) = Math.Round(SpOMCost_NPP * 100, 2)
        If OptOMC_NPP <> 0 Then xlWorksheet.Cells.Item(StartRow + 10, 2) = "Add. Inp."
        If OptDCC_NPP = 0 Then xlWorksheet.Cells.Item(StartRow + 11, 2) = Math.Round(SpDCCost_NPP * 100, 2)
        If OptDCC_NPP <> 0 Then xlWorksheet.Cells.Item(StartRow + 11, 2) = "Add. Inp."
        ' Thirteen rows: the twelve written (StartRow to StartRow + 11) plus one blank separator
        ' row.
        StartRow = StartRow + 13
    End Sub

    ''' <summary>
    ''' Builds the cost summary sheet. Hydrogen costs per facility go in fixed rows 3 to 9 across
    ''' columns 1 to 8. The energy supply block goes below, and its position depends on SAKey.
    ''' </summary>
    Private Sub Report_Results(ByVal xlWorksheet As Excel.Worksheet)

        xlWorksheet.Cells.Item(3, 1) = "Hydrogen Cost Details"
        xlWorksheet.Cells.Item(4, 2) = "Capital Cost (Debt)"
        xlWorksheet.Cells.Item(4, 3) = "Capital Cost (Equity)"
        xlWorksheet.Cells.Item(4, 4) = "O&M and Refurb- ishment"
        xlWorksheet.Cells.Item(4, 5) = "Consum- able Cost"
        xlWorksheet.Cells.Item(4, 6) = "Decommi- ssioning Cost"
        xlWorksheet.Cells.Item(4, 7) = "Fuel Cost"
        xlWorksheet.Cells.Item(4, 8) = "Facility Total"
        xlWorksheet.Cells.Item(5, 1) = "Nuclear Power Plant"
        xlWorksheet.Cells.Item(6, 1) = "Hydrogen Generation Plant"
        xlWorksheet.Cells.Item(7, 1) = "Hydrogen storage"
        xlWorksheet.Cells.Item(8, 1) = "Hydrogen Transportation"
        xlWorksheet.Cells.Item(9, 1) = "Total of all facilities"
        Dim StartRow As Int16
        ' With SAKey set, the energy block starts at row 11, right under the hydrogen table.
        ' Otherwise it starts at row 32.
        If SAKey = False Then StartRow = 32
        If SAKey = True Then StartRow = 11
        xlWorksheet.Cells.Item(StartRow, 1) = "Energy supply cost elements"
        xlWorksheet.Cells.Item(StartRow + 1, 2) = "Capital Cost (Debt)"
        xlWorksheet.Cells.Item(StartRow + 1, 3) = "Capital Cost (Equity)"
        xlWorksheet.Cells.Item(StartRow + 1, 4) = "O&M and Refurb- ishment"
        xlWorksheet.Cells.Item(StartRow + 1, 5) = "Consum- able Cost"
        xlWorksheet.Cells.Item(StartRow + 1, 6) = "Decommi- ssioning Cost"
        xlWorksheet.Cells.Item(StartRow + 1, 7) = "Fuel Cost"
        xlWorksheet.Cells.Item(StartRow + 1, 8) = "Facility Total"
        xlWorksheet.Cells.Item(StartRow + 2, 1) = "Thermal energy Cost Details"
        xlWorksheet.Cells.Item(StartRow + 3, 1) = "Electricity Cost Details"
        ' Rows 3 to 38 cover both possible header rows (12 or 33). Wrapping is applied only to row
        ' 4 and to StartRow + 1, so the hyphenated captions can break inside their cells.
        For i As Int16 = 3 To 38
            For j As Int16 = 1 To 8
                If i = 4 Or i = StartRow + 1 Then
                    xlWorksheet.Cells.Item(i, j).WrapText = True
                End If
            Next
        Next

        ' Assign_Pie_Param runs before L1 and L2 are read, so the table shows whatever it leaves
        ' in them.
        Assign_Pie_Param()
        ' Sheet columns 2 to 7 map to L2 element indices 1 to 6. Facility rows do not follow L2's
        ' order: rows 5 and 6 use indices 1 and 2, row 7 (storage) uses 4, and row 8
        ' (transportation) uses 3. For example, cell (7,3) gets L2(4,2).
        For j As Int16 = 5 To 8
            For i As Int16 = 2 To 7
                If j = 5 Or j = 6 Then xlWorksheet.Cells.Item(j, i) = Math.Round(L2(j - 4, i - 1), 2)
                If j = 7 Then xlWorksheet.Cells.Item(j, i) = Math.Round(L2(4, i - 1), 2)
                If j = 8 Then xlWorksheet.Cells.Item(j, i) = Math.Round(L2(3, i - 1), 2)
            Next
        Next

        For i As Int16 = 5 To 8
            ' The facility total in column 8 follows the same row-to-index mapping, using L1.
            If i = 5 Or i = 6 Then xlWorksheet.Cells.Item(i, 8) = Math.Round(L1(i - 4), 2)
            If i = 7 Then xlWorksheet.Cells.Item(i, 8) = Math.Round(L1(4), 2)
            If i = 8 Then xlWorksheet.Cells.Item(i, 8) = Math.Round(L1(3), 2)
        Next

        For i As Int16 = 2 To 7
            ' Totals are rounded after summing unrounded values. They can therefore differ from
            ' the sum of the shown cells: two values of 0.004 each display 0.00, but their total
            ' displays 0.01.
            xlWorksheet.Cells.Item(9, i) = Math.Round(Val(L2(1, i - 1) + L2(2, i - 1) + L2(3, i - 1) + L2(4, i - 1)), 2)
        Next
        xlWorksheet.Cells.Item(9, 8) = Math.Round(Val(L1(1) + L1(2) + L1(3) + L1(4)), 2)

        ' The thermal row uses LT1, rounded to three places. Its total sums all six elements.
        Assign_Th_Pie_Param()
        For i As Int16 = 2 To 7
            xlWorksheet.Cells.Item(StartRow + 2, i) = Math.Round(LT1(i - 1), 3)
        Next
        xlWorksheet.Cells.Item(StartRow + 2, 8) = Math.Round(Val(LT1(1) + LT1(2) + LT1(3) + LT1(4) + LT1(5) + LT1(6)), 3)

        ' The electricity row fills the same way from LE1, after Assign_Ele_Pie_Param.
        Assign_Ele_Pie_Param()
        For i As Int16 = 2 To 7
            xlWorksheet.Cells.Item(StartRow + 3, i) = Math.Round(LE1(i - 1), 3)
        Next
        xlWorksheet.Cells.Item(StartRow + 3, 8) = Math.Round(Val(LE1(1) + LE1(2) + LE1(3) + LE1(4) + LE1(5) + LE1(6)), 3)

    End Sub

    ''' <summary>
    ''' StartRow is ByVal here, so unlike Report_NPP_MainPage this does not move the caller's row
    ''' on.
    ''' </summary>
    Private Sub Report_TimeSchedule_Details(ByVal xlWorksheet As Excel.Worksheet, ByVal StartRow As Int16)
        xlWorksheet.Cells.Item(StartRow, 1) = "Time schedules"
        xlWorksheet.Cells.Item(StartRow + 1, 1) = "Construction Period (Years)"
        xlWorksheet.Cells.Item(StartRow + 2, 1) = "Operating Period (Years)"
        xlWorksheet.Cells.Item(StartRow + 1, 2) = N_Const
        xlWorksheet.Cells.Item(StartRow + 2, 2) = N_Op
    End Sub

    Private Sub RunPostProcessing()

        FrameResults.Visible = True
        ' The hydrogen label is reset to the left edge first. It moves to 5 px right of the NPP
        ' label only when that label is shown.
        lblEffH2GP.Left = 8
        lblEffNPP.Visible = False
        If NPPOthUtil(1) = 1 Then
            ' The efficiency is a fraction shown times 100 with no rounding; for example, 0.45
            ' gives "45%".
            lblEffNPP.Text = "NPP Thermal efficiency: " & Efficiency_NPP * 100 & "%"
            lblEffNPP.Visible = True
            lblEffH2GP.Left = lblEffNPP.Left + lblEffNPP.Width + 5
        End If
        lblEffH2GP.Text = "Hydrogen plant efficiency: " & Efficiency_H2GP * 100 & "%"

        ' Both options are cleared first. If Facility(1) is neither 0 nor 1, both stay unchecked.
        For i As Int16 = 0 To 1
            OptRes(i).Checked = False
        Next
        If Facility(1) = 1 Then OptRes(0).Checked = True
        If Facility(1) = 0 Then OptRes(1).Checked = True

    End Sub

    ''' <summary>
    ''' Draws a tornado-style chart beside the sensitivity grid. There is one red bar per grid row,
    ''' starting at the centre line and extending right or left by cost(i+1) - RefCost. Bars are
    ''' scaled so the largest deviation spans Width_Chart, which is 47.5% of the width and leaves a
    ''' margin on each side.
    ''' </summary>
    Public Sub SensitivityChartPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim Pen As New Pen(Color.Black, 1)
        ' Bar thickness is 60% of the height of grid row 1.
        Dim Pen1 As New Pen(Color.Red, 0.6 * FGSensitivityResults.Rows(1).Height)
        e.Graphics.DrawLine(Pen, CInt(SensitivityChart.Width * 0.5), 0, CInt(SensitivityChart.Width * 0.5), SensitivityChart.Height)
        ' Indices 0 to 10 hold deviations for up to eleven grid rows.
        Dim DiffValue(10) As Single
        Dim LenRefLine As Single
        Dim Width_Chart As Single
        Dim LenBarAll As Single
        Dim i, j As Int16

        Width_Chart = 0.475 * SensitivityChart.Width
        LenRefLine = 0
        For i = 0 To FGSensitivityResults.RowCount - 1
            If Parameter(i + 1) = Parameter(1 + Val(TxtNStepsMin.Text)) Then
                j = i
            End If
        Next
        For i = 0 To FGSensitivityResults.RowCount - 1
            DiffValue(i) = cost(i + 1) - RefCost
            If Math.Abs(DiffValue(i)) > LenRefLine Then LenRefLine = Math.Abs(DiffValue(i))
        Next
        ' If every cost equals RefCost, the scale would be zero; using 1 avoids dividing by zero
        ' and draws zero-length bars.
        If LenRefLine = 0 Then LenRefLine = 1
        For i = 0 To FGSensitivityResults.RowCount - 1
            Dim x1 As Single = 0.5 * SensitivityChart.Width
            ' Example: width 400 gives Width_Chart 190. With a largest deviation of 10, a
            ' deviation of -5 ends at 200 - 95 = 105.
            Dim x2 As Single = 0.5 * SensitivityChart.Width + (DiffValue(i)) * Width_Chart / LenRefLine
            Dim y1, y2 As Single

            ' y1 has no initializer, so VB keeps its value across loop passes and it works as a
            ' running row centre. With row heights 20 and 20, the centres are 10 and then 10 + 10
            ' + 10 = 30.
            If i = 0 Then
                y1 = 0.5 * FGSensitivityResults.Rows.Item(i).Height
            End If
            If i > 0 Then
                y1 = y1 + 0.5 * FGSensitivityResults.Rows.Item(i - 1).Height + 0.5 * FGSensitivityResults.Rows.Item(i).Height
            End If
            y2 = y1

            e.Graphics.DrawLine(Pen1, x1, y1, x2, y2)

            ' Separator lines sit on row boundaries (y3 adds up row heights) and start at x 0. No
            ' separator is drawn below the last row.
            If i < FGSensitivityResults.RowCount - 1 Then
                Dim x3 As Single = 0
                Dim x4 As Single = SensitivityChart.Width * Me.Width + Width_Chart
                Dim y3, y4 As Single
                If i = 0 Then
                    y3 = FGSensitivityResults.Rows.Item(i).Height
                End If
                If i > 0 Then
                    y3 = y3 + FGSensitivityResults.Rows.Item(i - 1).Height
                End If
                y4 = y3
                e.Graphics.DrawLine(Pen, x3, y3, x4, y4)
            End If
        Next
        Pen1.Dispose()
        Pen.Dispose()

    End Sub

    ''' <summary>
    ''' Returns the text of list item ic through the ByRef DBF.
    ''' </summary>
    Private Sub SetDB(ByRef DBF As String, ByVal ic As Int16)
        DBF = LstDBList(ic).Text
    End Sub


    ''' <summary>
    ''' Draws a capsule on PicRepGraph: a left half-ellipse, a rectangle and a right half-ellipse,
    ''' each 0.25 × W wide. Centres sit at X + 0.125W and X + 0.375W, so the shape spans X to X +
    ''' 0.5W; W = 200 gives X to X + 100.
    ''' </summary>
    Public Sub Show_H2SBlock(ByVal StartPoint_X As Int16, ByVal Startpoint_Y As Int16, ByVal H2SBlock_W As Int16, ByVal H2SBlock_H As Int16)

        PicRepGraph.FillPie(New SolidBrush(Color.ForestGreen), New Rectangle(StartPoint_X, Startpoint_Y, CInt(0.25 * H2SBlock_W), H2SBlock_H), 90, 180)
        PicRepGraph.FillRectangle(New SolidBrush(Color.ForestGreen), StartPoint_X + CInt(0.125 * H2SBlock_W), CInt(Startpoint_Y), CInt(0.25 * H2SBlock_W), CInt(H2SBlock_H))
        PicRepGraph.FillPie(New SolidBrush(Color.ForestGreen), New Rectangle(StartPoint_X + CInt(0.25 * H2SBlock_W), Startpoint_Y, CInt(0.25 * H2SBlock_W), H2SBlock_H), 270, 180)
        ' Each call adds new labels and text boxes to the form's Controls; nothing here removes
        ' the earlier ones.
        Dim lbl_EnergyDemands As New Label
        Controls.Add(lbl_EnergyDemands)
        Format_Lable(lbl_EnergyDemands, "Energy Demands", StartPoint_X + CInt(0.125 * H2SBlock_W) - 8, Startpoint_Y + 16, H2SBlock_W * 0.25 + 16, 16, Color.ForestGreen)

        ' H2StoreMethod 2 shows a heat box; 0 or 1 shows an electricity box. Any other value adds
        ' only the caption. Powers are divided by 1000 before display, so 2500 shows as
        ' "2.50E+00".
        If H2StoreMethod = 2 Then
            Dim lblheat As New Label
            Controls.Add(lblheat)
            Format_Lable(lblheat, "Heat (MWth)", StartPoint_X + 4, Startpoint_Y + 12 + 16 + 6, H2SBlock_W * 0.25 - 14, 16, Color.OrangeRed)
            Dim FGheat As New TextBox
            Controls.Add(FGheat)
            Format_TxtBox(FGheat, Format(HydHeatPower / 1000, "0.00E+00"), StartPoint_X + 10, Startpoint_Y + 12 + 24 + 6 + 10, H2SBlock_W * 0.25 - 20, 18, Color.OrangeRed)
        End If

        If H2StoreMethod = 0 Or H2StoreMethod = 1 Then
            Dim Lblelectricity As New Label
            Controls.Add(Lblelectricity)
            Format_Lable(Lblelectricity, "Electricity (MWe)", StartPoint_X + CInt(0.25 * H2SBlock_W) - 10, Startpoint_Y + 12 + 16 + 6, H2SBlock_W * 0.25 + 8, 16, Color.DeepSkyBlue)

            Dim FGelectricity As New TextBox
            Controls.Add(FGelectricity)
            Dim ElePower As Single
            If H2StoreMethod = 0 Then ElePower = H2ComPower / 1000
            If H2StoreMethod = 1 Then ElePower = H2LiqPower / 1000
            Format_TxtBox(FGelectricity, Format(ElePower, "0.00E+00"), StartPoint_X + CInt(0.25 * H2SBlock_W), Startpoint_Y + 12 + 24 + 6 + 10, H2SBlock_W * 0.25 - 20, 18, Color.DeepSkyBlue)
        End If

    End Sub

End Class
