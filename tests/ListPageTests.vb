' The consumables and by-product list pages: rows entered, deleted, stored, and shown on opening.
Public Class ListPageTests
    ' Opens the by-product page for H2GP after its stored rows are set as a case read sets them.
    Private Function OpenByProd(ByVal ParamArray Rows()() As Object) As frmByProdCost
        ' Sets the globals a case read leaves. Iplant 2 selects H2GP, and BPCStore_H2GP marks the
        ' rows as stored, so the page takes its rows from these arrays when it loads.
        SFH = 1 : SFV = 1 : Iplant = 2 : BPCStore_H2GP = True
        NByProd_H2GP = Rows.Length
        ' The arrays are 1-based: the first given row goes to index 1, so three rows fill indices
        ' 1 to 3. Each row is {type, unit, AF, rate}.
        For i = 1 To Rows.Length
            ByProdTy_H2GP(i) = Rows(i - 1)(0) : ByProdUnit_H2GP(i) = Rows(i - 1)(1)
            ByProdAF_H2GP(i) = Rows(i - 1)(2) : ByProdRate_H2GP(i) = Rows(i - 1)(3)
        Next
        ' ShowPage shows the main window first, so the page loads as a child with the globals
        ' above already set.
        Return Ui.ShowPage(Global.HEEP.My.MyProject.Forms.frmByProdCost)
    End Function

    ''' <summary>
    ''' The values of column C of every grid row, in row order. Column 0 holds the row number and
    ''' columns 1 to 4 hold type, unit, AF and rate.
    ''' </summary>
    Private Function Column(ByVal Grid As DataGridView, ByVal C As Integer) As Object()
        Return Grid.Rows.Cast(Of DataGridViewRow).Select(Function(R) R.Cells(C).Value).ToArray()
    End Function

    <Fact>
    Public Sub ByProductsEnteredOnPageAreStoredForH2GP()
        Ui.Run(Sub()
                   Dim F = OpenByProd()
                   ' Each Add raises four input boxes, answered in order with type, unit, AF and
                   ' rate.
                   Answer(F.cmdAdd, "Heat", "GJ", "20", "3")
                   Answer(F.cmdAdd, "Argon", "kg", "5", "1.5")
                   Assert.Equal({1, 2}, Column(F.FGBP, 0).Select(Function(V) CInt(V)))
                   F.CmdStore_BPCost.PerformClick()
                   F.Close()
                   Assert.Equal(2, NByProd_H2GP)
                   ' Skip(1) passes over the unused index 0. AF and rate come back as Single,
                   ' hence the F suffixes.
                   Assert.Equal({"Heat", "Argon"}, ByProdTy_H2GP.Skip(1).Take(2))
                   Assert.Equal({"GJ", "kg"}, ByProdUnit_H2GP.Skip(1).Take(2))
                   Assert.Equal({20.0F, 5.0F}, ByProdAF_H2GP.Skip(1).Take(2))
                   Assert.Equal({3.0F, 1.5F}, ByProdRate_H2GP.Skip(1).Take(2))
               End Sub)
    End Sub

    <Fact>
    Public Sub DeletingByProductMovesLaterRowsUp()
        Ui.Run(Sub()
                   Dim F = OpenByProd({"Oxygen", "kg", 100.0F, 0.2F}, {"Heat", "GJ", 20.0F, 3.0F}, {"Argon", "kg", 5.0F, 1.5F})
                   ' The delete button of the first row, clicked as the grid raises it.
                   ClickCell(F.FGBP, F.FGBP.ColumnCount - 1, 0)
                   Assert.Equal({"Heat", "Argon"}, Column(F.FGBP, 1))
                   Assert.Equal({1, 2}, Column(F.FGBP, 0).Select(Function(V) CInt(V)))
                   F.CmdStore_BPCost.PerformClick()
                   F.Close()
                   Assert.Equal(2, NByProd_H2GP)
                   Assert.Equal({"Heat", "Argon"}, ByProdTy_H2GP.Skip(1).Take(2))
                   Assert.Equal({3.0F, 1.5F}, ByProdRate_H2GP.Skip(1).Take(2))
                   ' A row deleted after storing is offered for storing on closing.
                   F = Ui.ShowPage(Global.HEEP.My.MyProject.Forms.frmByProdCost)
                   ClickCell(F.FGBP, F.FGBP.ColumnCount - 1, 0)
                   ' The store prompt on closing is answered Yes by Run, so the arrays are
                   ' rewritten. NByProd_H2GP drops to 1, and Take(NByProd_H2GP) reads only the
                   ' stored count, so any entries beyond it are ignored.
                   F.Close()
                   Assert.Equal({"Argon"}, ByProdTy_H2GP.Skip(1).Take(NByProd_H2GP))
               End Sub, DialogResult.Yes)
    End Sub

    ' Each page opened for a facility shows that facility's stored rows, H2T being Iplant 3 and
    ' H2S Iplant 4.
    <Fact>
    Public Sub PagesOpenWithFacilityStoredRows()
        Ui.Run(Sub()
                   Dim B = OpenByProd({"Oxygen", "kg", 100.0F, 0.2F}, {"Heat", "GJ", 20.0F, 3.0F})
                   Assert.Equal({"Oxygen", "Heat"}, Column(B.FGBP, 1))
                   Assert.Equal({"kg", "GJ"}, Column(B.FGBP, 2))
                   Assert.Equal({100.0F, 20.0F}, Column(B.FGBP, 3).Cast(Of Single))
                   Assert.Equal({0.2F, 3.0F}, Column(B.FGBP, 4).Cast(Of Single))
                   B.Close()

                   ' H2T gets one consumable with all six fields, while H2S gets only two types.
                   ' Both are marked stored so each page loads them on opening.
                   NConsum_H2T = 1 : ConsumTy_H2T(1) = "Diesel" : ConsumUnit_H2T(1) = "l" : ConsumIQ_H2T(1) = 10 : ConsumAF_H2T(1) = 400 : ConsumRate_H2T(1) = 1.2 : ConsumAdvP_H2T(1) = 1
                   NConsum_H2S = 2 : ConsumTy_H2S(1) = "Nitrogen" : ConsumTy_H2S(2) = "Water"
                   ConsCStore_H2T = True : ConsCStore_H2S = True
                   For Each Plant In {3, 4}
                       ' Iplant must be set before the page is shown, because the page loads the
                       ' arrays of that facility. After Close, My.Forms hands out a new default
                       ' instance on the next pass.
                       Iplant = Plant
                       Dim C = Ui.ShowPage(Global.HEEP.My.MyProject.Forms.frmConsumCost)
                       If Plant = 3 Then
                           Assert.Equal({"Diesel"}, Column(C.FGCT, 1))
                           ' Columns 2 to 6 of the first row hold unit, IQ, AF, rate and the last
                           ' flag. The flag comes back as a Short, the others as Single.
                           Assert.Equal(New Object() {"l", 10.0F, 400.0F, 1.2F, CShort(1)}, Enumerable.Range(2, 5).Select(Function(I) C.FGCT.Item(I, 0).Value).ToArray())
                       Else
                           Assert.Equal({"Nitrogen", "Water"}, Column(C.FGCT, 1))
                           ' A row deleted after storing is offered for storing on closing.
                           ClickCell(C.FGCT, C.FGCT.ColumnCount - 1, 0)
                       End If
                       C.Close()
                   Next
                   ' Answering Yes on closing stored H2S without Nitrogen, which leaves a count of
                   ' 1.
                   Assert.Equal({"Water"}, ConsumTy_H2S.Skip(1).Take(NConsum_H2S))
               End Sub, DialogResult.Yes)
    End Sub
End Class
