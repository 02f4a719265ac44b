' Responds to user actions on the main page's detail grids, legend boxes, pie chart and financing
' text boxes. A column-2 click in a plant grid sets the plant index, stores the page and opens the
' detail form for that row, then closes this form. Ending a cell edit converts some cells to
' numbers with Val, clears the store flags for that cost category, stores the page again and can
' write recalculated costs back into the grids. The paint handlers draw the pie from the
' cumulative angle arrays LA1, LA2, LTA1 and LEA1, and a mouse click maps its angle to a slice to
' drill down. The debt and equity boxes are kept summing to 100.
Imports System.Drawing.Drawing2D
Imports Microsoft.Office.Interop
Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class frmMainPage
    Inherits System.Windows.Forms.Form

#Region "Events on CellContentClick"
    Private Sub FGDetH2T_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGDetH2T.CellContentClick
        ' A header click gives row index -1, so nothing happens.
        If e.RowIndex < 0 Then Exit Sub
        ' Set_Plant_Type receives index 3 before Store_MainPage runs and before any detail form
        ' opens.
        If e.ColumnIndex = 2 Then
            Iplant = 3
            Set_Plant_Type(Iplant)
            Store_MainPage()
            If e.RowIndex = 0 Then My.Forms.frmTechDetHEEP.Show()
            If e.RowIndex = 1 Then My.Forms.frmCapCost.Show()
            If e.RowIndex = 2 Or e.RowIndex = 3 Then My.Forms.frmOMCost.Show()
            If e.RowIndex = 4 Then My.Forms.frmDecomCost.Show()
            ' The form closes after any column-2 click on a data row, even when that row opens no
            ' form (row 5 or higher).
            Me.Close()
        End If
    End Sub
    Private Sub FGDetNPP_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGDetNPP.CellContentClick
        ' Unlike the H2T grid, the row check sits inside this block, so a header click in column 2
        ' still sets the plant type and stores the page.
        If e.ColumnIndex = 2 Then
            Iplant = 1
            Set_Plant_Type(Iplant)
            Store_MainPage()
            If e.RowIndex > -1 Then
                ' Rows map to forms as follows: 0–3 technical detail, 4, 5 and 8 fuel cost, 6–7
                ' capital cost, 9 O&M and 10 decommissioning.
                If e.RowIndex < 4 Then My.Forms.frmTechDetHEEP.Show()
                If e.RowIndex = 4 Or e.RowIndex = 5 Or e.RowIndex = 8 Then My.Forms.frmFuelCost.Show()
                If e.RowIndex = 6 Or e.RowIndex = 7 Then My.Forms.frmCapCost.Show()
                If e.RowIndex = 9 Then My.Forms.frmOMCost.Show()
                If e.RowIndex = 10 Then My.Forms.frmDecomCost.Show()
                Me.Close()
            End If
        End If
    End Sub
#End Region

#Region "Events on CellEndEdit"
    Private Sub FGDetH2S_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGDetH2S.CellEndEdit
        If e.ColumnIndex = 1 Then
            If e.RowIndex < 5 Then
                ' Val keeps the leading number, so "12abc" becomes 12 and "abc" becomes 0. Only
                ' rows 0–4 are converted.
                FGDetH2S.Item(e.ColumnIndex, e.RowIndex).Value = Val(FGDetH2S.Item(e.ColumnIndex, e.RowIndex).Value)
            End If
            ' Rows 0–2 mark technical data unstored, row 3 capital cost, rows 4–5 O&M and row 6
            ' decommissioning.
            If e.RowIndex < 3 Then TDStore_H2S = False
            If e.RowIndex = 3 Then CCStore_H2S = False
            If e.RowIndex = 4 Or e.RowIndex = 5 Then OMCStore_H2S = False
            If e.RowIndex = 6 Then DCStore_H2S = False
            Store_MainPage_H2S()
            ' Rows 2 and 3 feed the O&M estimate. It is recalculated into row 4 only when both
            ' options are 0 and OMECostVal_H2S is 1.
            If e.RowIndex = 2 Or e.RowIndex = 3 Then
                If OptECostCal_H2S = 0 And OptOMC_H2S = 0 And OMECostVal_H2S = 1 Then
                    Calculate_OM_H2SCost()
                    FGDetH2S.Item(1, 4).Value = OMECost_H2S
                End If
            End If
        End If
    End Sub
    Private Sub FGDetH2T_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGDetH2T.CellEndEdit
        If e.ColumnIndex = 1 Then
            ' Only rows 1 and 2 are converted here.
            If e.RowIndex > 0 And e.RowIndex < 3 Then
                FGDetH2T.Item(e.ColumnIndex, e.RowIndex).Value = Val(FGDetH2T.Item(e.ColumnIndex, e.RowIndex).Value)
            End If
        End If
        ' These flags and the store run for edits in any column, not just column 1.
        If e.RowIndex = 0 Then TDStore_H2T = False
        If e.RowIndex = 1 Then CCStore_H2T = False
        If e.RowIndex = 2 Or e.RowIndex = 3 Then OMCStore_H2T = False
        If e.RowIndex = 4 Then DCStore_H2T = False
        Store_MainPage_H2T()
        ' An edit to row 0 can refresh both the capital cost in row 1 and the O&M cost in row 2.
        If e.RowIndex = 0 Then
            If (CapCostVal_H2T = 1 And OptCapCost_H2T = 0) Then
                ' H2TTy 0 adds pipeline compression and pipe costs and 1 adds vehicle cost. Any
                ' other value only re-totals the existing parts.
                If H2TTy = 0 Then
                    Calculate_CapCost_H2TPLComp()
                    Calculate_CapCost_H2Pipe()
                ElseIf H2TTy = 1 Then
                    Calculate_CapCost_H2TVeh()
                End If
                Calculate_TotalCC_H2T()
                FGDetH2T.Item(1, 1).Value = TotalCC_H2T
            End If
            If OptECostCal_H2T = 0 And OptOMC_H2T = 0 And OMECostVal_H2T = 1 Then
                Calculate_OM_H2TCost()
                FGDetH2T.Item(1, 2).Value = OMECost_H2T
            End If
        End If
    End Sub
    Private Sub FGDetNPP_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGDetNPP.CellEndEdit
        If e.ColumnIndex = 1 Then
            ' Only rows 6 and 8 are converted to numbers.
            If e.RowIndex = 6 Or e.RowIndex = 8 Then
                FGDetNPP.Item(e.ColumnIndex, e.RowIndex).Value = Val(FGDetNPP.Item(e.ColumnIndex, e.RowIndex).Value)
            End If
            If e.RowIndex < 3 Then TDStore_NPP = False
            ' Row 3 clears no flag, so editing it leaves every store flag unchanged.
            If e.RowIndex = 8 Or (e.RowIndex > 3 And e.RowIndex < 6) Then FEFCStore_NPP = False
            If e.RowIndex > 5 And e.RowIndex < 8 Then CCStore_NPP = False
            If e.RowIndex = 9 Then OMCStore_NPP = False
            If e.RowIndex = 10 Then DCStore_NPP = False
        End If
        ' The page is stored after an edit in any column.
        Store_MainPage()
        If e.RowIndex = 0 And e.ColumnIndex = 1 Then
            If (CapCostVal_NPP = 1 And OptCapCost_NPP = 0) Then
                ' The total is the specific capital cost times the thermal power. For example,
                ' 2000 × 1000 gives 2,000,000 in row 6.
                TotalCC_NPP = SpCapCost_NPP * Power_Th
                FGDetNPP.Item(1, 6).Value = TotalCC_NPP
            End If
        End If
        ' When Facility(1) is 1, edits to rows 2 or 3 of this grid recalculate the O&M cost shown
        ' in row 5 of the FGDetH2G grid. The column is not checked.
        If Facility(1) = 1 Then
            If e.RowIndex = 2 Or e.RowIndex = 3 Then
                If OptECostCal_H2GP = 0 And OptOMC_H2GP = 0 Then
                    Calculate_OM_H2GCost()
                    FGDetH2G.Item(1, 5).Value = OMECost_H2GP
                End If
            End If
        End If
    End Sub

#End Region

#Region "Events on LostFocus"
    ''' <summary>
    ''' Clearing the selection stops the highlighted cell from staying visible after focus leaves
    ''' the grid.
    ''' </summary>
    Private Sub FGDetH2S_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles FGDetH2S.LostFocus
        FGDetH2S.ClearSelection()
    End Sub
    Private Sub FGDetH2T_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles FGDetH2T.LostFocus
        FGDetH2T.ClearSelection()
    End Sub
    Private Sub FGDetNPP_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles FGDetNPP.LostFocus
        FGDetNPP.ClearSelection()
    End Sub
#End Region

#Region "Events on PictureBox Paint"
    Private Sub PBL1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PBL1.Paint

        Dim myBrush() As SolidBrush
        Dim myColor() As Color
        Dim i As Short
        ReDim myColor(3)
        ReDim myBrush(3)

        myColor(0) = Color.Blue
        myColor(1) = Color.Green
        myColor(2) = Color.Red
        myColor(3) = Color.Magenta

        ' The four swatches use the same colour order as the pie slices. With SFH and SFV equal to
        ' 1, swatch i is an 8×8 square at (4, 4+32i); the 4-pixel top offset is not scaled.
        For i = 0 To 3
            myBrush(i) = New SolidBrush(myColor(i))
            e.Graphics.FillRectangle(myBrush(i), CInt(4 * SFH), CInt(4 + 32 * i * SFV), CInt(8 * SFH), CInt(8 * SFV))
        Next i

    End Sub
    Private Sub PBL2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PBL2.Paint

        Dim myBrush() As SolidBrush
        Dim myColor() As Color
        Dim i As Short

        ReDim myColor(5)
        ReDim myBrush(5)

        myColor(0) = Color.Blue
        myColor(1) = Color.Green
        myColor(2) = Color.Red
        myColor(3) = Color.Magenta
        myColor(4) = Color.Yellow
        myColor(5) = Color.Cyan

        ' There are six swatches spaced 24 units apart, scaled by SFV.
        For i = 0 To 5
            myBrush(i) = New SolidBrush(myColor(i))
            e.Graphics.FillRectangle(myBrush(i), CInt(4 * SFH), CInt(4 + 24 * i * SFV), CInt(8 * SFH), CInt(8 * SFV))
        Next i

    End Sub


    Private Sub PieChart_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PieChart.MouseDown
        Dim X1 As Single

        ' A click exactly on the vertical centre line is ignored, which avoids dividing by zero.
        If Not e.X - PieChart.Width * 0.5 = 0 Then

            ' Screen y grows downward, so the angle runs clockwise from 3 o'clock, matching
            ' FillPie. Offsets (10,10) give 45, (-10,10) give -45+180=135, (-10,-10) give 225 and
            ' (10,-10) give -45+360=315.
            If e.X - PieChart.Width * 0.5 >= 0 And e.Y - PieChart.Height * 0.5 >= 0 Then
                X1 = Math.Atan((e.Y - PieChart.Height * 0.5) / (e.X - PieChart.Width * 0.5)) * 180 / System.Math.PI
            ElseIf e.X - PieChart.Width * 0.5 < 0 And e.Y - PieChart.Height * 0.5 >= 0 Then
                X1 = 180 + Math.Atan((e.Y - PieChart.Height * 0.5) / (e.X - PieChart.Width * 0.5)) * 180 / System.Math.PI
            ElseIf e.X - PieChart.Width * 0.5 < 0 And e.Y - PieChart.Height * 0.5 < 0 Then
                X1 = 180 + Math.Atan((e.Y - PieChart.Height * 0.5) / (e.X - PieChart.Width * 0.5)) * 180 / System.Math.PI
            ElseIf e.X - PieChart.Width * 0.5 >= 0 And e.Y - PieChart.Height * 0.5 < 0 Then
                X1 = 360 + Math.Atan((e.Y - PieChart.Height * 0.5) / (e.X - PieChart.Width * 0.5)) * 180 / System.Math.PI
            End If

            ' X1 is compared with running totals of LA1 to find slice 1 to 4. An angle exactly on
            ' a boundary, or past the fourth slice, leaves L unchanged.
            If System.Math.Abs(X1) < System.Math.Abs(LA1(1)) Then L = 1
            If System.Math.Abs(X1) > System.Math.Abs(LA1(1)) And System.Math.Abs(X1) < System.Math.Abs(LA1(1) + LA1(2)) Then L = 2
            If System.Math.Abs(X1) > System.Math.Abs(LA1(1) + LA1(2)) And System.Math.Abs(X1) < System.Math.Abs(LA1(1) + LA1(2) + LA1(3)) Then L = 3
            If System.Math.Abs(X1) > System.Math.Abs(LA1(1) + LA1(2) + LA1(3)) And System.Math.Abs(X1) < System.Math.Abs(LA1(1) + LA1(2) + LA1(3) + LA1(4)) Then L = 4

            ' A drill-down happens only from level 1 with the first result option checked.
            If ((Level = 1) And OptRes(0).Checked = True) Then PlotLevel2(L)
        End If
    End Sub
    Private Sub PieChart_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PieChart.Paint

        Dim myBrush() As SolidBrush
        Dim myColor() As Color
        Dim X As Integer
        Dim Y As Integer
        Dim i As Short
        Dim topLeft As Point
        Dim enclosingRect As Rectangle
        Dim EncRectSize As Size
        ReDim myColor(5)

        myColor(0) = Color.Blue
        myColor(1) = Color.Green
        myColor(2) = Color.Red
        myColor(3) = Color.Magenta
        myColor(4) = Color.Yellow
        myColor(5) = Color.Cyan

        ' The pie's bounding box is centred at 90% of the control size. For a 200×200 control it
        ' starts at (10,10) and is 180×180.
        topLeft = New Point((PieChart.Width) * 0.5 * 0.1, (PieChart.Height) * 0.5 * 0.1)
        EncRectSize = New Size((PieChart.Width) * 0.9, (PieChart.Height) * 0.9)
        enclosingRect = New Rectangle(topLeft, EncRectSize)
        ReDim myBrush(5)
        ' When L is 0, NL1 top-level slices are drawn from LA1. Otherwise the NL2(L) sub-slices in
        ' row L of LA2 are drawn. Both arrays start at index 1 and slices begin at angle 0. With
        ' only six colours and brushes, more than six slices would go past the array bounds.
        If OptRes(0).Checked = True Then
            X = 0
            If Not L > 0 Then
                For i = 0 To NL1 - 1
                    myBrush(i) = New SolidBrush(myColor(i))
                    e.Graphics.FillPie(myBrush(i), enclosingRect, X, LA1(i + 1))
                    X = X + LA1(i + 1)
                Next i
            ElseIf L > 0 Then
                For i = 0 To NL2(L) - 1
                    myBrush(i) = New SolidBrush(myColor(i))
                    e.Graphics.FillPie(myBrush(i), enclosingRect, X, LA2(L, i + 1))
                    X = X + LA2(L, i + 1)
                Next i
            End If
        End If

        ' The second and third options always draw six slices, from LTA1 and LEA1 respectively.
        If OptRes(1).Checked = True Then
            Y = 0
            For i = 0 To 5
                myBrush(i) = New SolidBrush(myColor(i))
                e.Graphics.FillPie(myBrush(i), enclosingRect, Y, LTA1(i + 1))
                Y = Y + LTA1(i + 1)
            Next i
        End If

        If OptRes(2).Checked = True Then
            Y = 0
            For i = 0 To 5
                myBrush(i) = New SolidBrush(myColor(i))
                e.Graphics.FillPie(myBrush(i), enclosingRect, Y, LEA1(i + 1))
                Y = Y + LEA1(i + 1)
            Next i
        End If

    End Sub
#End Region

#Region "Events on Textbox Enter"
    Private Sub TxtDbt_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDbt.Enter
        ' The focus flags record which box the user is typing in, so only that box's TextChanged
        ' handler updates the other one. Without them, each programmatic update would fire the
        ' other handler and write back.
        EquityFocus = False
        DebtFocus = True
    End Sub
    Private Sub TxtEqt_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtEqt.Enter
        EquityFocus = True
        DebtFocus = False
    End Sub
#End Region

#Region "Events on Textbox Text Changed"
    Private Sub TxtDbt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDbt.TextChanged
        If DebtFocus Then
            ' Typing 30 sets equity to 70. Typing 150 clamps debt to 100, which raises this
            ' handler again and sets equity to 0 through the first branch.
            If Val(TxtDbt.Text) <= 100 Then
                TxtEqt.Text = 100 - Val(TxtDbt.Text)
            ElseIf Val(TxtDbt.Text) > 100 Then
                TxtDbt.Text = 100
                TxtEqt.Text = 0
            End If
        End If
    End Sub
    Private Sub TxtEqt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtEqt.TextChanged
        If EquityFocus Then
            If Val(TxtEqt.Text) <= 100 Then
                ' This mirrors the debt handler, so 40 for equity gives 60 for debt.
                TxtDbt.Text = 100 - Val(TxtEqt.Text)
            ElseIf Val(TxtEqt.Text) > 100 Then
                TxtEqt.Text = 100
                TxtDbt.Text = 0
            End If
        End If
    End Sub

#End Region

End Class
