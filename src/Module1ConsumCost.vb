' Six consumable entries are kept in parallel module arrays and mirrored to and from the FGCT grid
' on frmConsumCost. Format_ConsumCost must run first: it sets the row count from nconsum, adds the
' eighth button column and sizes the grid and its frame. Fill_CosumCost then copies array values
' into the rows, and Memorise_ConsumDet reads edited cells back. After a row is deleted,
' Memorise_ConsumDet_Post_ConsumTyDel closes the gap in the arrays.
Imports System.Windows.Forms.MessageBoxIcon
Imports System.Windows.Forms.MessageBoxButtons
Imports System.Windows.Forms.DialogResult
Imports System.IO.File
Imports Microsoft.Office.Interop.Excel
Imports VB = Microsoft.VisualBasic
Imports Forms = System.Windows.Forms
Module Module1ConsumCost
    ''' <summary>
    ''' Declared with upper bound 5, each array holds six slots (0 to 5); slot i across all six
    ''' arrays is one consumable, and only the first nconsum slots are read.
    ''' </summary>
    Public consumty(5) As String
    Public consumunit(5) As String
    Public consumiq(5) As Single
    Public consumAF(5) As Single
    Public consumRate(5) As Single
    Public consumAdvP(5) As Int16
    Public nconsum As Int16
    Public Sub Fill_CosumCost()
        With frmConsumCost
            If .FGCT.RowCount > 0 Then
                ' Empty text and zero numbers are skipped, so those cells stay blank rather than
                ' showing 0; column 0 gets a 1-based serial, so slot 0 shows 1.
                For i As Int16 = 0 To nconsum - 1
                    .FGCT.Item(0, i).Value = i + 1
                    If consumty(i) <> Nothing Then .FGCT.Item(1, i).Value = consumty(i)
                    If consumunit(i) <> Nothing Then .FGCT.Item(2, i).Value = consumunit(i)
                    If consumiq(i) <> 0 Then .FGCT.Item(3, i).Value = consumiq(i)
                    If consumAF(i) <> 0 Then .FGCT.Item(4, i).Value = consumAF(i)
                    If consumRate(i) <> 0 Then .FGCT.Item(5, i).Value = consumRate(i)
                    If consumAdvP(i) <> Nothing Then .FGCT.Item(6, i).Value = consumAdvP(i)
                Next i
            End If
        End With
    End Sub
    Public Sub Format_ConsumCost()
        Dim i As Int16
        Dim grid As System.Windows.Forms.DataGridView
        Dim bc As System.Windows.Forms.DataGridViewButtonColumn
        With frmConsumCost
            grid = .FGCT
            If nconsum > 0 Then
                grid.RowCount = nconsum
            Else
                grid.RowCount = 0
            End If
            If grid.RowCount > 0 Then
                ' Seven data columns are set here; the button column added below becomes index 7.
                grid.ColumnCount = 7
                grid.Columns(0).Width = 28 * SFH
                grid.Columns(1).Width = 240 * SFH
                grid.Columns(2).Width = 64 * SFH
                grid.Columns(3).Width = 96 * SFH
                grid.Columns(4).Width = 96 * SFH
                grid.Columns(5).Width = 112 * SFH
                grid.Columns(6).Width = 112 * SFH
                grid.Columns(0).Name = "TY"
                grid.Columns(1).Name = "Consumable Description"
                grid.Columns(2).Name = "Unit"
                grid.Columns(3).Name = "Initial Quantity"
                grid.Columns(4).Name = "Annual Feed"
                grid.Columns(5).Name = "Cost of Consumable (" & Cur & "/unit)"
                grid.Columns(6).Name = "Advance Period* (Yrs)"
                bc = New System.Windows.Forms.DataGridViewButtonColumn
                grid.Columns.Add(bc)
                bc.UseColumnTextForButtonValue = False
                ' Grid width is a 3*SFH margin plus every column's width, including the button
                ' column.
                grid.Width = 3 * SFH
                For i = 0 To grid.ColumnCount - 1
                    grid.Width = grid.Width + (grid.Columns(i).Width)
                Next i
                For i = 0 To grid.ColumnCount - 1
                    grid.Columns(i).DefaultCellStyle.WrapMode = DataGridViewTriState.True
                Next

                ' Height is the header plus 3*SFV plus 36*SFV per row; with two rows and SFV 1
                ' that is header + 75.
                grid.Height = grid.ColumnHeadersHeight + 3 * SFV
                For i = 0 To grid.RowCount - 1
                    grid.Rows(i).Height = 36 * SFV
                    grid.Height = grid.Height + grid.Rows(i).Height
                Next i
                grid.Visible = True
            Else
                grid.Visible = False
            End If
            For i = 0 To grid.ColumnCount - 1
                grid.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next i
            ' Only the local reference is cleared; the code below works on .FGCT directly.
            grid = Nothing
            If .FGCT.RowCount > 0 Then
                For i = 0 To .FGCT.RowCount - 1
                    ' Column 7 is the button column; since UseColumnTextForButtonValue is False,
                    ' each button shows this cell value.
                    .FGCT.Item(7, i).Value = "Delete Consumable"
                Next
            End If
            ' The frame, note label and help button are positioned from the grid's final size, so
            ' they follow any change in row count.
            .FrameCTDet.Width = .FGCT.Width + 24 * SFH
            .FrameCTDet.Height = .FGCT.Height + .lblnote.Height + 72 * SFV
            .lblnote.Top = .FGCT.Top + .FGCT.Height + 8 * SFV
            .cmdHlpConsumCostDet.Left = .FrameCTDet.Width - .cmdHlpConsumCostDet.Width - 2 * SFH
        End With
    End Sub
    Public Sub Memorise_ConsumDet()
        With frmConsumCost
            ' nconsum comes from the grid, so rows added or removed in the grid change the count.
            nconsum = .FGCT.RowCount
            For i As Int16 = 0 To nconsum - 1
                If .FGCT.Item(1, i).Value <> Nothing Then consumty(i) = .FGCT.Item(1, i).Value
                If .FGCT.Item(2, i).Value <> Nothing Then consumunit(i) = .FGCT.Item(2, i).Value
                ' Empty or non-numeric cells leave the slot's earlier value unchanged.
                If .FGCT.Item(3, i).Value <> Nothing And IsNumeric(.FGCT.Item(3, i).Value) Then consumiq(i) = .FGCT.Item(3, i).Value
                If .FGCT.Item(4, i).Value <> Nothing And IsNumeric(.FGCT.Item(4, i).Value) Then consumAF(i) = .FGCT.Item(4, i).Value
                If .FGCT.Item(5, i).Value <> Nothing And IsNumeric(.FGCT.Item(5, i).Value) Then consumRate(i) = .FGCT.Item(5, i).Value
                If .FGCT.Item(6, i).Value <> Nothing And IsNumeric(.FGCT.Item(6, i).Value) Then consumAdvP(i) = .FGCT.Item(6, i).Value
            Next i
        End With
    End Sub
    Public Sub Memorise_ConsumDet_Post_ConsumTyDel(ByVal rowindDel As Int16)
        ' Each later slot moves down one; with nconsum 4 and rowindDel 1, slots 1 and 2 take 2 and
        ' 3, slot 3 keeps its old values, and nconsum is not changed here. Deleting the last index
        ' runs no iterations.
        For i As Int16 = rowindDel To nconsum - 2
            consumty(i) = consumty(i + 1)
            consumunit(i) = consumunit(i + 1)
            consumiq(i) = consumiq(i + 1)
            consumAF(i) = consumAF(i + 1)
            consumRate(i) = consumRate(i + 1)
            consumAdvP(i) = consumAdvP(i + 1)
        Next i
    End Sub
End Module
