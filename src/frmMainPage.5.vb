' Drives the sensitivity-study setup, several radio-button groups and the Excel fiscal report for
' the main form. Choosing a sensitivity parameter reads its current value from shared module-level
' variables, derives a default range and step counts, and reveals the execute button. Hydrogen
' generation location, storage method and transport type handlers pass the index of the checked
' button to a setter, and the storage and transport handlers then recompute their dependent
' parameters. The result-view handler rebuilds pie data for the chosen view but skips plotting and
' grid filling while SAKey is set.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System
Imports System.GC
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel

Partial Public Class frmMainPage
    Inherits System.Windows.Forms.Form

    ''for sensitivity studies

    ''for sensitivity parameters list
    Private Sub LstParametersClick()
        LblParameterRange.Visible = True
        LblParameterRange.Text = "Range of " & LstParameters.Text & " for Sensitivity Study"
        LblParameterRange.Visible = True
        LblParameterMin.Visible = True
        LblParameterRef.Visible = True
        LblParameterMax.Visible = True
        TxtParameterMin.Visible = True
        TxtParameterRef.Visible = True
        TxtParameterMax.Visible = True
        LblNStepsMin.Visible = True
        LblNStepsMax.Visible = True
        TxtNStepsMin.Visible = True
        TxtNStepsMax.Visible = True

        ' Each test compares the list text exactly. Rates held as fractions are multiplied by 100
        ' so the box shows percent. If no label matches, the reference box keeps its previous
        ' text.
        If LstParameters.Text = "Discount Rate" Then
            TxtParameterRef.Text = DiscR_R * 100
        End If
        If LstParameters.Text = "Borrowing Interest Rate" Then
            TxtParameterRef.Text = BorrowInt * 100
        End If
        If LstParameters.Text = "Equity" Then
            TxtParameterRef.Text = Eqt * 100
        End If
        If LstParameters.Text = "Construction Period" Then
            TxtParameterRef.Text = N_Const
        End If
        If LstParameters.Text = "Heat required for H2 Generation" Then
            TxtParameterRef.Text = PowerTh_H2GP
        End If
        If LstParameters.Text = "Electricity required for H2 Generation" Then
            TxtParameterRef.Text = PowerEforH2Gen
        End If
        If LstParameters.Text = "Overnight Capital Cost of NPP" Then
            TxtParameterRef.Text = TotalCC_NPP
        End If
        If LstParameters.Text = "Overnight Capital Cost of H2GP" Then
            TxtParameterRef.Text = TotalCC_H2GP
        End If
        If LstParameters.Text = "Overnight Capital Cost of H2S" Then
            TxtParameterRef.Text = TotalCC_H2S
        End If
        If LstParameters.Text = "Overnight Capital Cost of H2T" Then
            TxtParameterRef.Text = TotalCC_H2T
        End If
        If LstParameters.Text = "Annual fuel feed of NPP" Then
            TxtParameterRef.Text = FuelWtAnn(1)
        End If
        If LstParameters.Text = "Fuel cost of NPP" Then
            TxtParameterRef.Text = SHFTC(1, 1, 1)
        End If
        ' The general electricity rate and the H2 generation rate both read the same variable,
        ' H2GOMEleR.
        If LstParameters.Text = "Rate of purchase of electricity" Then
            TxtParameterRef.Text = H2GOMEleR
        End If
        If LstParameters.Text = "Rate of purchase of electricity for H2 generation" Then
            TxtParameterRef.Text = H2GOMEleR
        End If
        If LstParameters.Text = "Rate of purchase of electricity for H2 storage" Then
            TxtParameterRef.Text = H2SOMEleR
        End If
        If LstParameters.Text = "Rate of purchase of electricity for H2 transport" Then
            TxtParameterRef.Text = H2TOMEleR
        End If

        ' The default range is the reference plus or minus 20 percent, rounded to whole numbers;
        ' reference 8 gives 6.4 and 9.6, shown as 6 and 10. Val turns non-numeric text into 0,
        ' which makes both bounds 0.
        TxtParameterMin.Text = Math.Round(Val(TxtParameterRef.Text) * 0.8)
        TxtParameterMax.Text = Math.Round(Val(TxtParameterRef.Text) * 1.2)

        ' Electricity rates are small, so they are rounded to two decimals instead; reference 0.05
        ' gives 0.04 and 0.06, where whole-number rounding would give 0 for both.
        If LstParameters.Text = "Rate of purchase of electricity" Or LstParameters.Text = "Rate of purchase of electricity for H2 generation" Or LstParameters.Text = "Rate of purchase of electricity for H2 storage" Or LstParameters.Text = "Rate of purchase of electricity for H2 transport" Then
            TxtParameterMin.Text = Math.Round(Val(TxtParameterRef.Text) * 0.8, 2)
            TxtParameterMax.Text = Math.Round(Val(TxtParameterRef.Text) * 1.2, 2)
        End If

        ' Two steps on each side of the reference is the default for every parameter except
        ' construction period, which overrides it below.
        TxtNStepsMin.Text = 2
        TxtNStepsMax.Text = 2

        ' Construction period gets a wider range of plus or minus 40 percent and one step per
        ' whole unit. Reference 5 gives min 3 and max 7, so there are 2 steps below and 2 above.
        If LstParameters.Text = "Construction Period" Then
            TxtParameterMin.Text = Math.Round(Val(TxtParameterRef.Text) * 0.6)
            TxtParameterMax.Text = Math.Round(Val(TxtParameterRef.Text) * 1.4)
            TxtNStepsMin.Text = Val(TxtParameterRef.Text) - Val(TxtParameterMin.Text)
            TxtNStepsMax.Text = Val(TxtParameterMax.Text) - Val(TxtParameterRef.Text)
        End If

        ' Capital costs replace the rounded bounds with scientific notation at two decimals; a
        ' reference of 2.5E9 gives 2.00E+09 and 3.00E+09.
        If LstParameters.Text = "Overnight Capital Cost of NPP" Or LstParameters.Text = "Overnight Capital Cost of H2GP" Or LstParameters.Text = "Overnight Capital Cost of H2S" Or LstParameters.Text = "Overnight Capital Cost of H2T" Then
            TxtParameterMin.Text = Format(Val(TxtParameterRef.Text) * 0.8, "0.00E+00")
            TxtParameterMax.Text = Format(Val(TxtParameterRef.Text) * 1.2, "0.00E+00")
        End If

        CmdExecuteSA.Text = "Show Sensitivity of " & LstParameters.Text
        CmdExecuteSA.Visible = True
    End Sub
    ''' <summary>
    ''' The setter receives the zero-based index of the checked button, and TDStore_H2GP is reset to
    ''' False whenever a location is selected.
    ''' </summary>
    Private Sub OptH2GPLocCheckedChanged()
        Dim i As Short
        For i = 0 To OptH2GPLoc.Count - 1
            If OptH2GPLoc(i).Checked Then
                Set_H2GLoc(i)
                TDStore_H2GP = False
            End If
        Next i
    End Sub

    ''' <summary>
    ''' This handler is Public, unlike the other handlers here. Storage parameters are recalculated
    ''' after the loop even when no button is checked.
    ''' </summary>
    Public Sub OptH2StoreMethodCheckedChanged()
        Dim i As Short
        For i = 0 To OptH2StoreMethod.Count - 1
            If OptH2StoreMethod(i).Checked Then
                Set_H2StoreMethod(i)
            End If
        Next i
        Calculate_Fill_StorageParameters()
    End Sub

    Private Sub OptH2TTyCheckedChanged()
        Dim i As Short

        For i = 0 To OptH2TTy.Count - 1
            If OptH2TTy(i).Checked Then
                Set_H2TTy(i)
            End If
        Next i
        ' Transport parameters are refreshed only after the setter has applied the newly checked
        ' type.
        Calculate_Fill_TransportParameters()
    End Sub

    ''' <summary>
    ''' The loops are fixed to four options, 0 to 3, each paired with the FrameNewDB entry of the
    ''' same index.
    ''' </summary>
    Private Sub OptNewLibClick()
        Dim i As Short
        For i = 0 To 3
            If OptNewLib(i).Checked Then
                FrameNewDB(i).Visible = True
            Else
                If Not OptNewLib(i).Checked Then
                    FrameNewDB(i).Visible = False
                End If
            End If
        Next i

        ' Only the focused button updates its flag. The flag array is offset by one, so option 0
        ' maps to NewLib(1) and option 3 to NewLib(4).
        For i = 0 To 3
            If OptNewLib(i).Focused Then
                If OptNewLib(i).Checked Then
                    NewLib(i + 1) = 1
                Else
                    If Not OptNewLib(i).Checked Then
                        NewLib(i + 1) = 0
                    End If
                End If
            End If
        Next i

    End Sub
    ''' <summary>
    ''' For each checked option, the matching frame is shown and LstDBList at the same index
    ''' receives that facility's database name, NPP, H2GP, H2S or H2T in index order.
    ''' </summary>
    Private Sub OptReadLibClick()
        Dim i, j As Short
        For i = 0 To 3
            If OptReadLib(i).Checked Then
                FrameLstDB(i).Visible = True
                For j = 0 To LstDBList.Count
                    If i = 0 Then LstDBList(i).Text = DBName_NPP
                    If i = 1 Then LstDBList(i).Text = DBName_H2GP
                    If i = 2 Then LstDBList(i).Text = DBName_H2S
                    If i = 3 Then LstDBList(i).Text = DBName_H2T
                Next j
            Else
                If Not OptReadLib(i).Checked Then
                    FrameLstDB(i).Visible = False
                End If
            End If
        Next i

        ' Only the focused button updates its flag, using the same offset by one as NewLib, so
        ' ReadLib(1) to ReadLib(4) follow options 0 to 3.
        For i = 0 To 3
            If OptReadLib(i).Focused Then
                If OptReadLib(i).Checked Then
                    ReadLib(i + 1) = 1
                Else
                    If Not OptReadLib(i).Checked Then
                        ReadLib(i + 1) = 0
                    End If
                End If
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Each view initializes and then assigns its pie parameters, in that order, before plotting.
    ''' Index 0 is the overall view, 1 the Th view and 2 the Ele view.
    ''' </summary>
    Private Sub OptResClick()
        If OptRes(0).Checked Then
            Initiate_Pie_Param()
            Assign_Pie_Param()
            If Not SAKey Then
                PlotLevel1()
            End If
        End If
        If OptRes(1).Checked Then
            Initiate_Th_Pie_Param()
            Assign_Th_Pie_Param()
            If Not SAKey Then
                PlotThLevel1()
            End If
        End If
        If OptRes(2).Checked Then
            Initiate_Ele_Pie_Param()
            Assign_Ele_Pie_Param()
            If Not SAKey Then
                PlotEleLevel1()
            End If
        End If

        ' The facility cost grid is made visible in every case, but it is formatted and filled
        ' only when SAKey is False.
        FGFacilityCost.Visible = True
        If Not SAKey Then
            Format_FGFacilityCost()
            Fill_FGFacilityCost()
        End If

    End Sub

    ''' <summary>
    ''' Any exception from ReleaseComObject is caught and discarded, and GC.Collect runs in the
    ''' Finally block whether or not the release succeeded.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub

#Region "ResultsSheet"
    ''' <summary>
    ''' Writes seven rows starting at StartRow: a heading, then labels in column 1 and values in
    ''' column 2. With StartRow 10, the values occupy rows 11 to 16.
    ''' </summary>
    Private Sub Report_Fiscal_Details(ByVal xlWorksheet As Microsoft.Office.Interop.Excel.Worksheet, ByVal StartRow As Short)

        xlWorksheet.Cells(StartRow, 1) = "Fiscal Details"

        xlWorksheet.Cells(StartRow + 1, 1) = "Discount Rate (%)"
        xlWorksheet.Cells(StartRow + 2, 1) = "Inflation Rate (%)"
        xlWorksheet.Cells(StartRow + 3, 1) = "Equity (%)"
        xlWorksheet.Cells(StartRow + 4, 1) = "Tax Rate (%)"
        xlWorksheet.Cells(StartRow + 5, 1) = "Rate of interest on Borrowings (%)"
        xlWorksheet.Cells(StartRow + 6, 1) = "Depreciation period (Years)"

        ' Stored fractions are scaled by 100 to match the percent labels, while N_Dep is written
        ' as a count of years without scaling.
        xlWorksheet.Cells(StartRow + 1, 2) = DiscR_R * 100
        xlWorksheet.Cells(StartRow + 2, 2) = InflR * 100
        xlWorksheet.Cells(StartRow + 3, 2) = Eqt * 100
        xlWorksheet.Cells(StartRow + 4, 2) = TaxR * 100
        xlWorksheet.Cells(StartRow + 5, 2) = BorrowInt * 100
        xlWorksheet.Cells(StartRow + 6, 2) = N_Dep

    End Sub
#End Region


End Class
