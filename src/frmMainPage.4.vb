' Handles help-button clicks, refreshes the stored databases for the four facility kinds (NPP,
' H2GP, H2S, H2T), draws Excel bar and pie charts through Office interop, and lays out the
' sensitivity results grid, its chart and the report controls. Handlers shared by a control array
' find which button has focus and branch on its index. Each chart helper adds a chart object at a
' given position, binds it to a plot range, then labels the first series from a category range.
' Format_Lable and Format_TxtBox place a control on PicRep and pass position and font to
' FormatControl.
Imports Microsoft.Office.Interop

Partial Public Class frmMainPage
    Inherits System.Windows.Forms.Form

    'Sensitivity analysis

    Private Sub CmdHlpSAClick()
        Help.ShowHelp(Me, helpfile, HelpNavigator.TopicId, "9")
    End Sub


    'Facility data 

    Private Sub CmdHlpFacilityClick()
        ' chosen_button starts at 0, so if no button in the array has focus, the first button's
        ' topic (3111) is shown.
        Dim i As Short, chosen_button As Short

        ' Scans the whole control array; indices above 3 match no branch below, so no help opens
        ' for them.
        For i = 0 To CmdHlpFacility.Count - 1
            If CmdHlpFacility(i).Focused = True Then chosen_button = i
        Next

        If chosen_button = 0 Then
            Help.ShowHelp(Me, helpfile, HelpNavigator.TopicId, "3111")
        End If

        If chosen_button = 1 Then
            Help.ShowHelp(Me, helpfile, HelpNavigator.TopicId, "3112")
        End If

        If chosen_button = 2 Then
            Help.ShowHelp(Me, helpfile, HelpNavigator.TopicId, "3113")
        End If

        If chosen_button = 3 Then
            Help.ShowHelp(Me, helpfile, HelpNavigator.TopicId, "3114")
        End If

    End Sub

    Private Sub CmdUpDBMainClick()
        Dim i As Short, chosen_button As Short

        ' Scans exactly four buttons, one for each facility branch below; with none focused, index
        ' 0 (NPP) is used.
        For i = 0 To 3
            If CmdUpDBMain(i).Focused = True Then chosen_button = i
        Next

        If chosen_button = 0 Then
            ' The page is stored first, and DBName_NPP is read only after that, when the folder
            ' path is built. The folder under the application directory is created only if it is
            ' absent, so repeated clicks reuse it.
            Call Store_MainPage_NPP()
            If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\DataBase\NPP\" & DBName_NPP) = False Then My.Computer.FileSystem.CreateDirectory(My.Application.Info.DirectoryPath & "\DataBase\NPP\" & DBName_NPP)
            Call Update_NPP_TechDB()
            Call Update_NPP_CCDB()
            Call Update_NPP_FCFEDB()
            Call Update_NPP_FCBEDB()
            Call Update_NPP_ConCDB()
            Call Update_NPP_OMDB()
            Call Update_NPP_DCDB()
        ElseIf chosen_button = 1 Then
            Call Store_MainPage_H2GP()
            If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\DataBase\H2GP\" & DBName_H2GP) = False Then My.Computer.FileSystem.CreateDirectory(My.Application.Info.DirectoryPath & "\DataBase\H2GP\" & DBName_H2GP)
            Call Update_H2GP_TechDB()
            Call Update_H2GP_CCDB()
            Call Update_H2GP_ConCDB()
            Call Update_H2GP_OMDB()
            Call Update_H2GP_DCDB()
        ElseIf chosen_button = 2 Then
            Call Store_MainPage_H2S()
            If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\DataBase\H2S\" & DBName_H2S) = False Then My.Computer.FileSystem.CreateDirectory(My.Application.Info.DirectoryPath & "\DataBase\H2S\" & DBName_H2S)
            Call Update_H2S_TechDB()
            Call Update_H2S_CCDB()
            Call Update_H2S_ConCDB()
            Call Update_H2S_OMDB()
            Call Update_H2S_DCDB()
        ElseIf chosen_button = 3 Then
            Call Store_MainPage_H2T()
            If My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\DataBase\H2T\" & DBName_H2T) = False Then My.Computer.FileSystem.CreateDirectory(My.Application.Info.DirectoryPath & "\DataBase\H2T\" & DBName_H2T)
            Call Update_H2T_TechDB()
            Call Update_H2T_CCDB()
            Call Update_H2T_ConCDB()
            Call Update_H2T_OMDB()
            Call Update_H2T_DCDB()
        End If

    End Sub


    'This subroutine draws the bar chart
    Private Sub Draw_Excel_BarChart(ByVal xlWorksheet As Excel.Worksheet, ByVal chartleft As Short, ByVal charttop As Short, ByVal chartwidth As Short, ByVal chartheight As Short, ByVal PlotRng As String, ByVal SeriesRng As String, ByVal charttitle As String)

        Dim xlChartobjects As Excel.ChartObjects
        Dim xlChartobject As Excel.ChartObject
        Dim xlChart As Excel.Chart
        Dim xlPlotRange As Excel.Range
        Dim xlSeries As Excel.Series

        xlChartobjects = xlWorksheet.ChartObjects()
        ' ChartObjects.Add takes left, top, width and height in points, relative to the worksheet.
        xlChartobject = xlChartobjects.Add(chartleft, charttop, chartwidth, chartheight)

        xlPlotRange = xlWorksheet.Range(PlotRng)

        xlChart = xlChartobject.Chart

        With xlChart
            ' The source range is bound before the type and title are set, so the styling applies
            ' to the series it creates.
            .SetSourceData(xlPlotRange)
            .ChartType = Excel.XlChartType.xlBarClustered
            .HasTitle = True
            .ChartTitle.Caption = charttitle
            .ChartTitle.Font.Size = 14
            .HasLegend = True
            .Legend.Position = Excel.Constants.xlBottom
            .Legend.Font.Size = 11

        End With

        ' SeriesCollection is 1-based. Only the first series gets data labels and category labels.
        xlSeries = xlChart.SeriesCollection(1)
        xlSeries.HasDataLabels = True
        ' Category labels come from SeriesRng, separately from the plotted PlotRng.
        xlSeries.XValues = xlWorksheet.Range(SeriesRng)

    End Sub

    'This subroutine draws the Pie chart
    Private Sub Draw_Excel_PieChart(ByVal xlWorksheet As Excel.Worksheet, ByVal chartleft As Short, ByVal charttop As Short, ByVal chartwidth As Short, ByVal chartheight As Short, ByVal PlotRng As String, ByVal SeriesRng As String, ByVal charttitle As String)

        Dim xlChartobjects As Excel.ChartObjects
        Dim xlChartobject As Excel.ChartObject
        Dim xlChart As Excel.Chart
        Dim xlPlotRange As Excel.Range
        Dim xlSeries As Excel.Series

        xlChartobjects = xlWorksheet.ChartObjects()
        xlChartobject = xlChartobjects.Add(chartleft, charttop, chartwidth, chartheight)

        xlPlotRange = xlWorksheet.Range(PlotRng)

        xlChart = xlChartobject.Chart

        With xlChart
            .SetSourceData(xlPlotRange)
            ' This is the only difference from the bar chart. A pie shows just the first series of
            ' the source range.
            .ChartType = Excel.XlChartType.xlPie
            .HasTitle = True
            .ChartTitle.Caption = charttitle
            .ChartTitle.Font.Size = 14
            .HasLegend = True
            .Legend.Position = Excel.Constants.xlBottom
            .Legend.Font.Size = 11

        End With

        xlSeries = xlChart.SeriesCollection(1)
        xlSeries.HasDataLabels = True
        xlSeries.XValues = xlWorksheet.Range(SeriesRng)


    End Sub

    Public Sub Draw_Sensitivity_Chart()

        ' Places the chart 8 pixels to the right of the results grid.
        SensitivityChart.Left = FGSensitivityResults.Left + FGSensitivityResults.Width + 8
        ' The adjustments cancel out, so the chart's top lines up with the bottom of the grid's
        ' header row and the bars sit beside the data rows.
        SensitivityChart.Top = FGSensitivityResults.Top + FGSensitivityResults.ColumnHeadersHeight + 3 - 3

        ' Stretches the chart to the frame's width, leaving an 8-pixel margin after the chart's
        ' left offset.
        SensitivityChart.Width = FrameSensitivityParameters.Width - SensitivityChart.Left - 8
        ' Height equals the grid's rows area. With an 84 header and 11 rows of 24, the grid is 351
        ' high and the chart is 267.
        SensitivityChart.Height = FGSensitivityResults.Height - FGSensitivityResults.ColumnHeadersHeight
        SensitivityChart.Visible = True

    End Sub

    Public Sub Format_FGSensitivityResults()
        Dim i As Short

        With FGSensitivityResults

            ' Header visual styles must be off, or the custom header back and fore colours are
            ' ignored.
            .EnableHeadersVisualStyles = False

            With .ColumnHeadersDefaultCellStyle
                .BackColor = System.Drawing.SystemColors.Highlight
                .ForeColor = System.Drawing.SystemColors.HighlightText
                .Font = New Font(.Font, FontStyle.Bold)
            End With

            .ColumnCount = 3

            .RowHeadersVisible = False
            ' Column 0 takes the selected parameter's text as its name. The three
            ' electricity-for-H2 entries get shortened names, and any other text leaves the name
            ' unchanged.
            If LstParameters.Text = "Discount Rate" Then .Columns(0).Name = "Discount Rate"
            If LstParameters.Text = "Borrowing Interest Rate" Then .Columns(0).Name = "Borrowing Interest Rate"
            If LstParameters.Text = "Equity" Then .Columns(0).Name = "Equity"
            If LstParameters.Text = "Construction Period" Then .Columns(0).Name = "Construction Period"

            If LstParameters.Text = "Construction Period" Then .Columns(0).Name = "Construction Period"
            If LstParameters.Text = "Overnight Capital Cost of NPP" Then .Columns(0).Name = "Overnight Capital Cost of NPP"
            If LstParameters.Text = "Rate of purchase of electricity" Then .Columns(0).Name = "Rate of purchase of electricity"

            If LstParameters.Text = "Rate of purchase of electricity for H2 generation" Then .Columns(0).Name = "Electricity purchase rate for H2 generation"
            If LstParameters.Text = "Rate of purchase of electricity for H2 storage" Then .Columns(0).Name = "Electricity purchase rate for H2 storage"
            If LstParameters.Text = "Rate of purchase of electricity for H2 transport" Then .Columns(0).Name = "Electricity purchase rate for H2 transport"

            .Columns(1).Name = "H2 Cost (" & Cur & "/kg)"
            .Columns(2).Name = "% diff. w.r.t. reference case"

            .Columns(0).Width = 100
            .Columns(1).Width = 72
            .Columns(2).Width = 78

            ' Starts at 3 and adds each column width: 3 + 100 + 72 + 78 = 253.
            .Width = 3
            For i = 0 To .ColumnCount - 1
                .Width = .Width + .Columns(i).Width
            Next

            .Columns(0).DefaultCellStyle.WrapMode = DataGridViewTriState.True
            .Columns(0).DefaultCellStyle.BackColor = SystemColors.ButtonFace
            .Columns(0).ReadOnly = True

            .ColumnHeadersHeight = 84
            ' Height starts as header plus 3, and each row then adds 24.
            .Height = .ColumnHeadersHeight + 3

            ' Turned off before RowCount is set, so the empty new-row line is not counted in the
            ' height loop.
            .AllowUserToAddRows = False
            ' One row for each step above and below, plus one more. With 5 and 5 that gives 11
            ' rows. Non-numeric text in either box makes CDbl throw.
            .RowCount = CInt(CDbl(TxtNStepsMax.Text) + 1 + CDbl(TxtNStepsMin.Text))

            For i = 0 To .RowCount - 1
                .Rows(i).Height = 24
                .Height = .Height + .Rows(i).Height
            Next

        End With

    End Sub

    Public Sub Format_Lable(ByVal lbl As Label, ByVal Param As String, ByVal lbl_L As Integer, ByVal lbl_T As Integer, ByVal lbl_W As Integer, ByVal lbl_H As Integer, ByVal lbl_Color As System.Drawing.Color)

        lbl.Parent = PicRep
        lbl.Text = Param

        ' FormatControl takes left, width, top, height in that order, unlike this method's
        ' parameter order. Style 0 is Regular and unit 3 is GraphicsUnit.Point.
        Call FormatControl(lbl, lbl_L, lbl_W, lbl_T, lbl_H, "Arial", 8.5, 0, 3)

        lbl.TextAlign = ContentAlignment.TopCenter

        lbl.BackColor = lbl_Color

    End Sub

    Public Sub Format_TxtBox(ByVal TxtBox As TextBox, ByVal Param As Single, ByVal TxtBox_L As Integer, ByVal TxtBox_T As Integer, ByVal TxtBox_W As Integer, ByVal TxtBox_H As Integer, ByVal TxtBox_Color As System.Drawing.Color)

        TxtBox.Parent = PicRep
        ' CStr formats the Single with the current culture, so the decimal separator follows
        ' regional settings.
        TxtBox.Text = CStr(Param)

        Call FormatControl(TxtBox, TxtBox_L, TxtBox_W, TxtBox_T, TxtBox_H, "Arial", 8.5, 0, 3)

        TxtBox.TextAlign = HorizontalAlignment.Center

        TxtBox.BackColor = TxtBox_Color

    End Sub

    ''' <summary>
    ''' Integer arguments from the callers narrow to Short here, so a position or size above 32767
    ''' throws an overflow exception.
    ''' </summary>
    Private Sub FormatControl(ByVal Cntrl As Control, ByVal CntrlLeft As Short, ByVal CntrlWidth As Short, ByVal CntrlTop As Short, ByVal CntrlHeight As Short, ByVal CntrlFont As String, ByVal CntrlFontSize As Single, ByVal CntrlFontStyle As Short, ByVal CntrlFontUnit As Short)
        Cntrl.Top = CntrlTop
        Cntrl.Height = CntrlHeight
        Cntrl.Width = CntrlWidth
        Cntrl.Left = CntrlLeft
        ' A new Font is built on every call and replaces the control's current font.
        Cntrl.Font = New System.Drawing.Font(CntrlFont, CntrlFontSize, CType(CntrlFontStyle, System.Drawing.FontStyle), CType(CntrlFontUnit, System.Drawing.GraphicsUnit))
    End Sub

End Class
