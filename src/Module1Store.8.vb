' Copies user input from two forms into module-level variables that other code reads.
' Store_FGVTDet reads five transport parameters from column 1 of the FGVTDet grid on
' frmTechDetHEEP. Store_FMH works on fuel slot af + 1: it records which process check boxes on
' frmFuelCost are ticked, then reads per-process costs, advance periods and loss percentages from
' the FGFMH grid. A blank or non-numeric cell only raises a warning and never stops the routine,
' so later fields are still read.
Partial Module Module1Store

    Public Sub Store_FGVTDet()
        With frmTechDetHEEP
            'Distance of Para Trans
            If .FGVTDet.Item(1, 0).Value = Nothing Or Not IsNumeric(.FGVTDet.Item(1, 0).Value) Then
                WarnMessageA("transportation distance")
            End If
            If IsNumeric(.FGVTDet.Item(1, 0).Value) Then
                ' The entry is scaled by 1000, so a cell holding 5 stores 5000.
                H2TransDist = .FGVTDet.Item(1, 0).Value * 1000.0
            End If
            ' Zeroing here means a bad entry never leaves the value from an earlier call in place.
            If Not IsNumeric(.FGVTDet.Item(1, 0).Value) Then
                H2TransDist = 0
            End If

            'Para Vehicle Capacity
            If .FGVTDet.Item(1, 1).Value = Nothing Or Not IsNumeric(.FGVTDet.Item(1, 1).Value) Then
                WarnMessageA("capacity of vehicle")
            End If
            If IsNumeric(.FGVTDet.Item(1, 1).Value) Then
                TransVehCap = .FGVTDet.Item(1, 1).Value
            End If
            If Not IsNumeric(.FGVTDet.Item(1, 1).Value) Then
                TransVehCap = 0
            End If

            'Avg. Speed of Para Vehicle
            If .FGVTDet.Item(1, 2).Value = Nothing Or Not IsNumeric(.FGVTDet.Item(1, 2).Value) Then
                WarnMessageA("avg. speed of vehilce")
            End If
            If IsNumeric(.FGVTDet.Item(1, 2).Value) Then
                TransVehSpeed = .FGVTDet.Item(1, 2).Value
            End If
            If Not IsNumeric(.FGVTDet.Item(1, 2).Value) Then
                TransVehSpeed = 0
            End If

            'Mileage of Para Vehicle
            If .FGVTDet.Item(1, 3).Value = Nothing Or Not IsNumeric(.FGVTDet.Item(1, 3).Value) Then
                WarnMessageA("mileage of vehicle")
            End If
            If IsNumeric(.FGVTDet.Item(1, 3).Value) Then
                TransVehMilage = .FGVTDet.Item(1, 3).Value
            End If
            If Not IsNumeric(.FGVTDet.Item(1, 3).Value) Then
                TransVehMilage = 0
            End If

            'Loading Time per Trip
            If .FGVTDet.Item(1, 4).Value = Nothing Or Not IsNumeric(.FGVTDet.Item(1, 4).Value) Then
                WarnMessageA("load time per trip")
            End If
            If IsNumeric(.FGVTDet.Item(1, 4).Value) Then
                TransVehLoadTime = .FGVTDet.Item(1, 4).Value
            End If
            If Not IsNumeric(.FGVTDet.Item(1, 4).Value) Then
                TransVehLoadTime = 0
            End If
        End With
    End Sub

    ''' <summary>
    ''' af is zero-based, so every array here is indexed at af + 1. It is not changed despite ByRef.
    ''' </summary>
    Public Sub Store_FMH(ByRef af As Int16)
        ' i is an Object, so loop bounds and array indexing through it are late-bound.
        Dim i As Object
        With frmFuelCost
            ' The flag is reset so that it reflects only the check boxes read in this call.
            SelectProcess = False
            For i = 0 To .ChkFCProcess.Count - 1
                ' CheckState is stored as its number. Only 1 (Checked) counts as selected, so an
                ' Indeterminate box (2) is not.
                FCProcess(af + 1, i) = .ChkFCProcess(i).CheckState
                If FCProcess(af + 1, i) = 1 Then
                    SelectProcess = True
                End If
            Next
            If SelectProcess = False Then
                WarnMessageB("to select processes for " & FuelTy(af + 1))
            End If

            'Raw material and Feedstock cost for both grades of HEEP
            NMHFTC(af + 1) = .FGFMH.RowCount
            ' Process checkbox i is checked against grid row i - 1.
            For i = 1 To NMHFTC(af + 1)
                'Hydrogen for Moist Air Heating
                If FCProcess(af + 1, i) = 1 AndAlso (.FGFMH.Item(1, i - 1).Value Is DBNull.Value Or Not IsNumeric(.FGFMH.Item(1, i - 1).Value)) Then
                    WarnMessageA("cost of process")
                End If
                ' A non-numeric cell leaves the MHFTC entry from the previous call, unlike
                ' Store_FGVTDet, which zeroes.
                If IsNumeric(.FGFMH.Item(1, i - 1).Value) Then
                    MHFTC(af + 1, i) = .FGFMH.Item(1, i - 1).Value
                End If
            Next
            ' The first four process slots feed the named cost arrays whether or not those
            ' processes are ticked.
            PurCost(af + 1) = MHFTC(af + 1, 1)
            ConvCost(af + 1) = MHFTC(af + 1, 2)
            EnrichmentCost(af + 1) = MHFTC(af + 1, 3)
            FuelFabCost(af + 1) = MHFTC(af + 1, 4)

            'Advance period of processes for both grades of HEEP
            For i = 1 To NMHFTC(af + 1)
                'Hydrogen for Moist Air Heating
                If FCProcess(af + 1, i) = 1 AndAlso (.FGFMH.Item(2, i - 1).Value Is DBNull.Value Or Not IsNumeric(.FGFMH.Item(2, i - 1).Value)) Then
                    ' Column 2 holds advance periods, but the message still names cost.
                    WarnMessageA("cost of process")
                End If
                If IsNumeric(.FGFMH.Item(2, i - 1).Value) Then
                    AdvPeriod(af + 1, i) = .FGFMH.Item(2, i - 1).Value
                End If
            Next

            'Raw material preparation
            Loss(af + 1, 1) = 0
            ' Loss rows are offset by one: grid row 1 belongs to process 2. Process 1 has no loss
            ' cell, which is why its loss is forced to 0.
            If FCProcess(af + 1, 2) = 1 AndAlso (.FGFMH.Item(3, 1).Value Is DBNull.Value Or Not IsNumeric(.FGFMH.Item(3, 1).Value)) Then
                WarnMessageA("process loss")
            End If
            If IsNumeric(.FGFMH.Item(3, 1).Value) Then
                ' The percentage becomes a fraction: 2.5 is stored as 0.025, and the Loss line
                ' below turns it back into 2.5.
                Lfc(af + 1) = .FGFMH.Item(3, 1).Value / 100
            End If
            ' If the cell was non-numeric, Lfc keeps its earlier value and Loss repeats it.
            Loss(af + 1, 2) = Lfc(af + 1) * 100
            If FCProcess(af + 1, 3) = 1 AndAlso (.FGFMH.Item(3, 2).Value Is DBNull.Value Or Not IsNumeric(.FGFMH.Item(3, 2).Value)) Then
                WarnMessageA("process loss")
            End If
            If IsNumeric(.FGFMH.Item(3, 2).Value) Then
                Lfe(af + 1) = .FGFMH.Item(3, 2).Value / 100
            End If
            Loss(af + 1, 3) = Lfe(af + 1) * 100
            If FCProcess(af + 1, 4) = 1 AndAlso (.FGFMH.Item(3, 3).Value Is DBNull.Value Or Not IsNumeric(.FGFMH.Item(3, 3).Value)) Then
                WarnMessageA("process loss")
            End If
            If IsNumeric(.FGFMH.Item(3, 3).Value) Then
                Lff(af + 1) = .FGFMH.Item(3, 3).Value / 100
            End If
            Loss(af + 1, 4) = Lff(af + 1) * 100
        End With
    End Sub

End Module
