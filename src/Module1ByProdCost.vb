Module Module1ByProdCost
    ''' <summary>
    ''' Rows of the by-product grid FGBP, at indexes 0 to 5, so nByProd must stay at 6 or below.
    ''' Store_ByProdCost copies them into the _H2GP arrays, which are indexed from 1.
    ''' </summary>
    Public BPty(5) As String
    Public BPunit(5) As String
    Public BPAF(5) As Single
    Public BPRate(5) As Single
    Public nByProd As Int16
    Public Sub Fill_ByProdCost()
        With frmByProdCost
            If .FGBP.RowCount > 0 Then
                For i As Int16 = 0 To nByProd - 1
                    .FGBP.Item(0, i).Value = i + 1
                    If BPty(i) <> Nothing Then .FGBP.Item(1, i).Value = BPty(i)
                    If BPunit(i) <> Nothing Then .FGBP.Item(2, i).Value = BPunit(i)
                    ' A zero quantity or rate leaves the cell blank.
                    If BPAF(i) <> 0 Then .FGBP.Item(3, i).Value = BPAF(i)
                    If BPRate(i) <> 0 Then .FGBP.Item(4, i).Value = BPRate(i)
                Next i
            End If
        End With
    End Sub
    Public Sub Format_ByProdCost()
        Dim i As Int16
        Dim grid As System.Windows.Forms.DataGridView
        Dim bc As System.Windows.Forms.DataGridViewButtonColumn
        With frmByProdCost
            grid = .FGBP
            If nByProd > 0 Then
                grid.RowCount = nByProd
            Else
                grid.RowCount = 0
            End If
            If grid.RowCount > 0 Then
                ' Setting ColumnCount to 5 first drops the button column added by any earlier
                ' call, so exactly one button column sits at index 5.
                grid.ColumnCount = 5
                grid.Columns(0).Width = 28 * SFH
                grid.Columns(1).Width = 240 * SFH
                grid.Columns(2).Width = 64 * SFH
                grid.Columns(3).Width = 112 * SFH
                grid.Columns(4).Width = 112 * SFH
                grid.Columns(0).Name = "TY"
                grid.Columns(1).Name = "By-Product Description"
                grid.Columns(2).Name = "Unit"
                grid.Columns(3).Name = "Annual Production"
                grid.Columns(4).Name = "Cost of By-Product (" & Cur & "/unit)"
                bc = New System.Windows.Forms.DataGridViewButtonColumn
                grid.Columns.Add(bc)
                ' Each button shows its own cell Value, which is set below.
                bc.UseColumnTextForButtonValue = False
                grid.Width = 3 * SFH
                For i = 0 To grid.ColumnCount - 1
                    grid.Width = grid.Width + (grid.Columns(i).Width)
                Next i
                For i = 0 To grid.ColumnCount - 1
                    grid.Columns(i).DefaultCellStyle.WrapMode = DataGridViewTriState.True
                Next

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
            grid = Nothing
            If .FGBP.RowCount > 0 Then
                For i = 0 To .FGBP.RowCount - 1
                    .FGBP.Item(5, i).Value = "Delete By-Product"
                Next
            End If
            ' The frame is sized from the grid, so the grid must be sized first.
            .FrameBPDet.Width = .FGBP.Width + 24 * SFH
            .FrameBPDet.Height = .FGBP.Top + .FGBP.Height + 12 * SFV
            .cmdHlpByProdCostDet.Left = .FrameBPDet.Width - .cmdHlpByProdCostDet.Width - 2 * SFH
        End With
    End Sub
    Public Sub Memorise_ByProdDet()
        With frmByProdCost
            nByProd = .FGBP.RowCount
            For i As Int16 = 0 To nByProd - 1
                ' A blank or non-numeric cell keeps the value already stored for that row.
                If .FGBP.Item(1, i).Value <> Nothing Then BPty(i) = .FGBP.Item(1, i).Value
                If .FGBP.Item(2, i).Value <> Nothing Then BPunit(i) = .FGBP.Item(2, i).Value
                If .FGBP.Item(3, i).Value <> Nothing And IsNumeric(.FGBP.Item(3, i).Value) Then BPAF(i) = .FGBP.Item(3, i).Value
                If .FGBP.Item(4, i).Value <> Nothing And IsNumeric(.FGBP.Item(4, i).Value) Then BPRate(i) = .FGBP.Item(4, i).Value
            Next i
        End With
    End Sub
    ''' <summary>
    ''' Shifts the entries after rowindDel up by one. It does not change nByProd, and the last slot
    ''' keeps a copy of its old values.
    ''' </summary>
    Public Sub Memorise_ByProdDet_Post_ByProdTyDel(ByVal rowindDel As Int16)
        For i As Int16 = rowindDel To nByProd - 2
            BPty(i) = BPty(i + 1)
            BPunit(i) = BPunit(i + 1)
            BPAF(i) = BPAF(i + 1)
            BPRate(i) = BPRate(i + 1)
        Next i
    End Sub
End Module
