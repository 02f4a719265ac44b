' Copies fuel-type and hydrogen-generation inputs from form grids and text boxes into module-level
' arrays and variables, and warns through WarnMessageA about each blank or non-numeric entry.
' Store_FuelCost_FE reads each row of the fuel-type grid into arrays indexed from 1. It then
' replays the cost-detail frames for each fuel type so that Store_FSH and Store_FMH save every sub
' row and main row, and finally sets FEFCStore_NPP. Store_H2GDet reads the unit count and one grid
' column of process values, then derives the effective annual H2 capacity from the rated capacity
' and two percentage factors.
Option Strict Off
Option Explicit On

Imports System.Math
Imports Microsoft.Office.Interop

Partial Module Module1Store

    ''' <summary>
    ''' Grid rows are zero-based and the arrays start at 1, so grid row NFC - 1 fills array index
    ''' NFC throughout this routine.
    ''' </summary>
    Public Sub Store_FuelCost_FE()
        Dim NFC As Short
        Dim l As Object
        Dim J As Short

        With frmFuelCost
            NFT = .FGFT.RowCount
            ' An empty grid only produces a warning; the loops below then run no times, but
            ' FEFCStore_NPP is still set at the end.
            If NFT = 0 Then WarnMessageA("number of fuel types")
            For NFC = 1 To NFT
                ' A blank description is written back into the grid before FuelTy reads it. Str
                ' puts a leading space before positive numbers, so row 1 becomes "Fuel Type_ 1".
                If .FGFT.Item(1, NFC - 1).Value Is DBNull.Value OrElse .FGFT.Item(1, NFC - 1).Value = "" Then
                    WarnMessageA("description fuel type " & Str(NFC))
                    .FGFT.Item(1, NFC - 1).Value = "Fuel Type_" & Str(NFC)
                End If
                FuelTy(NFC) = .FGFT.Item(1, NFC - 1).Value
                ' The warning and the store are separate tests, so a non-numeric cell warns and
                ' leaves Periodfrom(NFC) holding whatever it held before.
                If (.FGFT.Item(2, NFC - 1).Value Is DBNull.Value) Or Not IsNumeric(.FGFT.Item(2, NFC - 1).Value) Then WarnMessageA("year of starting usage of fuel")
                If IsNumeric(.FGFT.Item(2, NFC - 1).Value) Then
                    ' A start year above N_Op is only reported and not stored. For example, with
                    ' N_Op = 40 a value of 45 shows the message and Periodfrom keeps its earlier
                    ' value.
                    If .FGFT.Item(2, NFC - 1).Value <= N_Op Then
                        Periodfrom(NFC) = .FGFT.Item(2, NFC - 1).Value
                    ElseIf .FGFT.Item(2, NFC - 1).Value > N_Op Then
                        l = MsgBox("Start time of using fuel type is grater than" & Chr(13) & "operating period of the reactor." & vbCr & vbCr & _
                            "Please change the start period.")
                    End If
                End If
                If (.FGFT.Item(3, NFC - 1).Value Is DBNull.Value) Or Not IsNumeric(.FGFT.Item(3, NFC - 1).Value) Then WarnMessageA("year of ending usage of fuel")
                If IsNumeric(.FGFT.Item(3, NFC - 1).Value) Then
                    ' End years follow the same rule: a value within N_Op is stored, and a larger
                    ' one only shows a message.
                    If .FGFT.Item(3, NFC - 1).Value <= N_Op Then
                        Periodto(NFC) = .FGFT.Item(3, NFC - 1).Value
                    ElseIf .FGFT.Item(3, NFC - 1).Value > N_Op Then
                        l = MsgBox("End time of using fuel type is greater than" & Chr(13) & "operating period of the reactor." & vbCr & vbCr & _
                            "Please change the end period.")
                    End If
                End If
                If (.FGFT.Item(4, NFC - 1).Value Is DBNull.Value) Or Not IsNumeric(.FGFT.Item(4, NFC - 1).Value) Then WarnMessageA("intial weight of fuel load")
                If IsNumeric(.FGFT.Item(4, NFC - 1).Value) Then FuelWtIni(NFC) = .FGFT.Item(4, NFC - 1).Value
                If (.FGFT.Item(5, NFC - 1).Value Is DBNull.Value) Or Not IsNumeric(.FGFT.Item(5, NFC - 1).Value) Then WarnMessageA("annual feed of fuel")
                If IsNumeric(.FGFT.Item(5, NFC - 1).Value) Then FuelWtAnn(NFC) = .FGFT.Item(5, NFC - 1).Value
                If (.FGFT.Item(6, NFC - 1).Value Is DBNull.Value) Or Not IsNumeric(.FGFT.Item(6, NFC - 1).Value) Then WarnMessageA("weight farction of nat. U or LEU in fresh fuel")
                ' Composition cells hold percentages and are stored as fractions, so 3.5 becomes
                ' 0.035.
                If IsNumeric(.FGFT.Item(6, NFC - 1).Value) Then NatOrLEU_Fresh(NFC) = .FGFT.Item(6, NFC - 1).Value / 100
                If (.FGFT.Item(7, NFC - 1).Value Is DBNull.Value) Or Not IsNumeric(.FGFT.Item(7, NFC - 1).Value) Then WarnMessageA("weight farction of U233 in fresh fuel")
                If IsNumeric(.FGFT.Item(7, NFC - 1).Value) Then U233_Fresh(NFC) = .FGFT.Item(7, NFC - 1).Value / 100
                If (.FGFT.Item(8, NFC - 1).Value Is DBNull.Value) Or Not IsNumeric(.FGFT.Item(8, NFC - 1).Value) Then WarnMessageA("weight farction of Dep. U in fresh fuel")
                If IsNumeric(.FGFT.Item(8, NFC - 1).Value) Then DepU_Fresh(NFC) = .FGFT.Item(8, NFC - 1).Value / 100
                If (.FGFT.Item(9, NFC - 1).Value Is DBNull.Value) Or Not IsNumeric(.FGFT.Item(9, NFC - 1).Value) Then WarnMessageA("weight farction of Pu in fresh fuel")
                If IsNumeric(.FGFT.Item(9, NFC - 1).Value) Then Pu_Fresh(NFC) = .FGFT.Item(9, NFC - 1).Value / 100
                If (.FGFT.Item(10, NFC - 1).Value Is DBNull.Value) Or Not IsNumeric(.FGFT.Item(10, NFC - 1).Value) Then WarnMessageA("weight farction of Th in fresh fuel")
                If IsNumeric(.FGFT.Item(10, NFC - 1).Value) Then Th_Fresh(NFC) = .FGFT.Item(10, NFC - 1).Value / 100
                If (.FGFT.Item(11, NFC - 1).Value Is DBNull.Value) Or Not IsNumeric(.FGFT.Item(11, NFC - 1).Value) Then WarnMessageA("weight farction of nat. U or LEU in spent fuel")
                If IsNumeric(.FGFT.Item(11, NFC - 1).Value) Then NatOrLEU_Spent(NFC) = .FGFT.Item(11, NFC - 1).Value / 100
                If (.FGFT.Item(12, NFC - 1).Value Is DBNull.Value) Or Not IsNumeric(.FGFT.Item(12, NFC - 1).Value) Then WarnMessageA("weight farction of U233 in spent fuel")
                If IsNumeric(.FGFT.Item(12, NFC - 1).Value) Then U233_Spent(NFC) = .FGFT.Item(12, NFC - 1).Value / 100
                If (.FGFT.Item(13, NFC - 1).Value Is DBNull.Value) Or Not IsNumeric(.FGFT.Item(13, NFC - 1).Value) Then WarnMessageA("weight farction of Dep. U in spent fuel")
                If IsNumeric(.FGFT.Item(13, NFC - 1).Value) Then DepU_Spent(NFC) = .FGFT.Item(13, NFC - 1).Value / 100
                If (.FGFT.Item(14, NFC - 1).Value Is DBNull.Value) Or Not IsNumeric(.FGFT.Item(14, NFC - 1).Value) Then WarnMessageA("weight farction of Pu in spent fuel")
                If IsNumeric(.FGFT.Item(14, NFC - 1).Value) Then Pu_Spent(NFC) = .FGFT.Item(14, NFC - 1).Value / 100
                If (.FGFT.Item(15, NFC - 1).Value Is DBNull.Value) Or Not IsNumeric(.FGFT.Item(15, NFC - 1).Value) Then WarnMessageA("weight farction of Th in spent fuel")
                If IsNumeric(.FGFT.Item(15, NFC - 1).Value) Then Th_Spent(NFC) = .FGFT.Item(15, NFC - 1).Value / 100
            Next NFC
            If Not NFT = 0 Or Not IsNothing(NFT) Then
                For NFC = 1 To NFT
                    ' A fuel type with no cost-detail count gets a warning and a count of 0, so
                    ' the per-type J loop below skips its sub rows.
                    If IsNothing(NMHFTC(NFC)) Then
                        WarnMessageA("details of cost for fuel type " & FuelTy(NFC))
                        NMHFTC(NFC) = 0
                    End If
                Next NFC
            End If
            ' A frame left open is saved with the current FTPIndex and FTIndex and then hidden
            ' before the frames are reused for every fuel type. The sub frame is saved before the
            ' main frame.
            If .FrameFSH.Visible = True Then
                Call Store_FSH(FTPIndex, FTIndex)
                .FrameFSH.Visible = False
            End If
            If .FrameFMH.Visible = True Then
                Call Store_FMH(FTIndex)
                .FrameFMH.Visible = False
            End If
            ' For each fuel type the main frame is filled, formatted, then each sub row is
            ' formatted, filled and stored before the main frame itself is stored.
            For NFC = 1 To NFT
                .FrameFMH.Visible = True
                Call Fill_FuelCostDet(NFC - 1)
                Call Format_FuelCostDet()
                ' When NMHFTC(NFC) is 0, J runs from 0 to -1 and the loop body never runs, so only
                ' the main frame of that type is stored.
                For J = 0 To NMHFTC(NFC) - 1
                    .FrameFSH.Visible = True
                    Call Format_FuelCostDet_Sub(J)
                    Call Fill_FuelCostDet_Sub(J, NFC - 1)
                    ' Store_FSH takes the zero-based sub row J and the zero-based fuel-type row,
                    ' matching the indices used for Fill_FuelCostDet_Sub.
                    Call Store_FSH(J, NFC - 1)
                    .FrameFSH.Visible = False
                Next J
                Call Store_FMH(NFC - 1)
                .FrameFMH.Visible = False
            Next NFC
        End With
        ' The flag is set whether or not any warnings were shown.
        FEFCStore_NPP = True
    End Sub

    ''' <summary>
    ''' Column 1 of FGH2GDet holds, by row, rated capacity (0), efficiency (1), capacity factor (2),
    ''' availability factor (3), thermal power (4) and electricity (5).
    ''' </summary>
    Public Sub Store_H2GDet()

        With frmTechDetHEEP
            ' A blank or non-numeric unit count warns and falls back to one unit; otherwise Val
            ' parses the text.
            If .TxtNU_H2GP.Text = "" Or .TxtNU_H2GP.Text Is DBNull.Value Or Not IsNumeric(.TxtNU_H2GP.Text) Then
                WarnMessageA("number of H2 generating units")
                NU_H2GP = 1
            Else
                NU_H2GP = Val(.TxtNU_H2GP.Text)
            End If
            If .FGH2GDet(1, 4).Value = Nothing Or Not IsNumeric(.FGH2GDet(1, 4).Value) Then WarnMessageA("maximum process thermal power required for H2 generation")
            If IsNumeric(.FGH2GDet(1, 4).Value) Then PowerTh_H2GP = .FGH2GDet(1, 4).Value
            ' Unlike the fuel grid, a non-numeric cell here resets the value to 0, so no earlier
            ' value survives.
            If Not IsNumeric(.FGH2GDet(1, 4).Value) Then PowerTh_H2GP = 0
            ' The division runs only when Power_Th is nonzero, so the fraction keeps its previous
            ' value when there is no thermal power.
            If Not Power_Th = 0 Or Not Power_Th = 0 Then
                H2GPowerFraction_Th = PowerThforH2Gen / Power_Th
            End If
            If .FGH2GDet(1, 5).Value = Nothing Or Not IsNumeric(.FGH2GDet(1, 5).Value) Then WarnMessageA("`maximum process electricity required for H2 generation")
            If IsNumeric(.FGH2GDet(1, 5).Value) Then PowerEforH2Gen = .FGH2GDet(1, 5).Value
            If Not IsNumeric(.FGH2GDet(1, 5).Value) Then PowerEforH2Gen = 0
            If .FGH2GDet(1, 2).Value = Nothing Or Not IsNumeric(.FGH2GDet(1, 2).Value) Then WarnMessageA("capacity factor of H2GP")
            If IsNumeric(.FGH2GDet(1, 2).Value) Then CapFactor_H2GP = .FGH2GDet(1, 2).Value
            If Not IsNumeric(.FGH2GDet(1, 2).Value) Then CapFactor_H2GP = 0
            ' Efficiency has no warning; a missing or non-numeric value is silently set to 0.
            If IsNumeric(.FGH2GDet(1, 1).Value) Then Efficiency_H2GP = .FGH2GDet(1, 1).Value
            If Not IsNumeric(.FGH2GDet(1, 1).Value) Then Efficiency_H2GP = 0
            If .FGH2GDet(1, 3).Value = Nothing Or Not IsNumeric(.FGH2GDet(1, 3).Value) Then WarnMessageA("availability factor of H2GP")
            If IsNumeric(.FGH2GDet(1, 3).Value) Then AvailFactor_H2GP = .FGH2GDet(1, 3).Value
            If Not IsNumeric(.FGH2GDet(1, 3).Value) Then AvailFactor_H2GP = 0
            If .FGH2GDet(1, 0).Value = Nothing Or Not IsNumeric(.FGH2GDet(1, 0).Value) Then WarnMessageA("rated annual H2 generation capacity")
            If IsNumeric(.FGH2GDet(1, 0).Value) Then H2GenCap_Rated = .FGH2GDet(1, 0).Value
            If Not IsNumeric(.FGH2GDet(1, 0).Value) Then H2GenCap_Rated = 0
            ' Both factors are entered as percentages, which is why there are two 0.01
            ' multipliers. For example, rated 1000 with capacity factor 90 and availability 95
            ' gives 1000 × 0.9 × 0.95 = 855.
            H2GenCap = H2GenCap_Rated * CapFactor_H2GP * AvailFactor_H2GP * 0.01 * 0.01
        End With
    End Sub


End Module
