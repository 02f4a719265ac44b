Imports System.Drawing

' The main page's "View Pictorial Representation" button, with stored energies set after the
' facilities are checked (checking refills some of them).
Public Class PictureTests
    Private Shared Function ShowPicture(ByVal Store As Action, ByRef Colours As HashSet(Of Integer)) As List(Of String)
        Dim Texts As List(Of String) = Nothing, Found As New HashSet(Of Integer)
        Ui.StartProgram()
        Ui.Run(Sub()
                   Dim F = HEEP.My.MyProject.Forms.frmMainPage
                   F.Show()
                   If F.PicRep IsNot Nothing AndAlso F.PicRep.Visible Then F.CmdPicRep.PerformClick()
                   For I = 0 To 3 : F.ChkFacilities(I).Checked = True : Next
                   Store()
                   F.CmdPicRep.PerformClick()
                   Texts = F.PicRep.Controls.Cast(Of Control).Select(Function(C) C.Text).ToList()
                   For X = 0 To F.BMP.Width - 1 Step 3
                       For Y = 0 To F.BMP.Height - 1 Step 3
                           Found.Add(F.BMP.GetPixel(X, Y).ToArgb())
                       Next
                   Next
               End Sub)
        Colours = Found
        Return Texts
    End Function

    <Fact>
    Public Sub PictureDrawsEachBlockWithItsStoredEnergies()
        Dim Colours As HashSet(Of Integer) = Nothing
        Dim Texts = ShowPicture(Sub()
                                    Power_Th = 3000 : PowerThforH2Gen = 500 : Power_E = 1000 : NPPOthUtil(1) = 1
                                    H2GP_TotalEnergy_Th = 450 : H2GP_TotalEnergy_E = 45 : H2GPLoc = 1
                                    H2StoreMethod = 0 : H2SLoc = 1 : H2ComPower = 12000 : H2TTy = 0 : H2TranPower = 3000
                                End Sub, Colours)
        For Each Pair In {({"Thermal (MWth)", "3000"}), ({"Heat for H2 (MWth)", "500"}), ({"Electricity (MWe)", "1000"}),
                          ({"Heat (MWth)", "450"}), ({"Electricity (MWe)", "45"}), ({"Electricity (MWe)", "12"}), ({"Electricity Demand (MWe)", "3"})}
            Assert.Contains(Pair(0), Texts)
            Assert.Contains(Pair(1), Texts)
        Next
        ' The H2 plant away from the NPP takes heat and electricity from the grid, as do storage and the pipeline.
        Assert.Equal(4, Texts.Where(Function(T) T = "Grid").Count())
        For Each C In {Color.SteelBlue, Color.SlateGray, Color.Teal, Color.ForestGreen, Color.Gray, Color.OrangeRed, Color.DeepSkyBlue}
            Assert.Contains(C.ToArgb(), Colours)
        Next
    End Sub

    <Fact>
    Public Sub NPPWithoutElectricityAndCoLocatedPlantDrawNoTurbineNorGridLines()
        Dim Colours As HashSet(Of Integer) = Nothing
        Dim Texts = ShowPicture(Sub()
                                    Power_E = 1000 : NU_NPP = 1 : NPPOthUtil(1) = 0 : H2GPLoc = 0 : PowerEforH2Gen = 40 : PowerE_NonProcess = 5 : NU_H2GP = 1
                                    H2StoreMethod = 2 : H2SLoc = 0 : H2TTy = 1
                                End Sub, Colours)
        Assert.DoesNotContain("Grid", Texts)
        Assert.Single(Texts.Where(Function(T) T = "Electricity (MWe)"))
        Assert.DoesNotContain(Color.SlateGray.ToArgb(), Colours)
    End Sub
End Class
