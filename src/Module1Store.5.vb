' Copies user-entered reference values and costs from the capital-cost form's grids into
' module-level Single variables, then runs the matching capital-cost calculations. The storage and
' transmission parameter routines use H2StoreMethod or H2TTy to pick a row layout. They read the
' parameter grid only when its row count matches that layout. Every cell read from column 1 goes
' through the same check: a numeric value is converted with CSng, and anything else triggers a
' WarnMessageA call and stores 0. Where a routine calls Calculate_CapCost routines, it calls them
' after its reads, so they run on the refreshed shared variables.
Option Strict Off
Option Explicit On

Partial Module Module1Store

    

    '*****************************************************************************
    Public Sub Store_FGCCH2SParam()


        ' Everything inside reads the FGCCParam grid of frmCapCost, with values in column 1 and
        ' the row index selecting the parameter, so the grid's row order must match the order read
        ' here.
        With frmCapCost
            'for compressed gas storage
            If H2StoreMethod = 0 Then
                ' Compressed gas expects exactly ten rows, 0 to 9. With any other count, no value
                ' is read and the variables keep what they held before, yet the compressor and
                ' tank calculations below still run.
                If .FGCCParam.RowCount = 10 Then

                    'Store the references//////////////////////////////////////////
                    'Compressor and tank
                    'capacity or size of reference compressor
                    If IsNumeric(.FGCCParam(1, 0).Value) Then
                        ' IsNumeric also accepts numeric text, so a cell holding the string "250"
                        ' becomes 250. A numeric string beyond the Single range passes IsNumeric
                        ' but makes CSng raise an OverflowException.
                        H2SRefCompSize = CSng(.FGCCParam(1, 0).Value)
                    ElseIf IsNothing(.FGCCParam(1, 0).Value) Or IsDBNull(.FGCCParam(1, 0).Value) _
                        Or Not IsNumeric(.FGCCParam(1, 0).Value) Then
                        ' The ElseIf includes Not IsNumeric, so every value that failed the first
                        ' test lands here, including Nothing and DBNull. Each bad cell gets its
                        ' own warning, so ten blank rows give ten messages.
                        Call WarnMessageA("capacity or size of reference compressor")
                        ' Zero replaces the bad entry instead of keeping the previous value, so
                        ' later calculations see 0 for this parameter.
                        H2SRefCompSize = 0
                    End If
                    'cost of reference compressor
                    If IsNumeric(.FGCCParam(1, 1).Value) Then
                        H2SRefCompCost = CSng(.FGCCParam(1, 1).Value)
                    ElseIf IsNothing(.FGCCParam(1, 1).Value) Or IsDBNull(.FGCCParam(1, 1).Value) _
                        Or Not IsNumeric(.FGCCParam(1, 1).Value) Then
                        Call WarnMessageA("cost of reference compressor")
                        H2SRefCompCost = 0
                    End If
                    'reference compressor pressure
                    If IsNumeric(.FGCCParam(1, 2).Value) Then
                        ' A cell containing text such as "high" fails IsNumeric, gives one warning
                        ' and leaves H2SRefComPr at 0.
                        H2SRefComPr = CSng(.FGCCParam(1, 2).Value)
                    ElseIf IsNothing(.FGCCParam(1, 2).Value) Or IsDBNull(.FGCCParam(1, 2).Value) _
                        Or Not IsNumeric(.FGCCParam(1, 2).Value) Then
                        Call WarnMessageA("reference compressor pressure")
                        H2SRefComPr = 0
                    End If
                    'exponent for compressor size adjustment
                    If IsNumeric(.FGCCParam(1, 3).Value) Then
                        ' Rows 3 and 4 are two different exponents. If their grid rows were
                        ' swapped, both would still pass IsNumeric, so the exponents would be
                        ' exchanged without any warning.
                        H2SCompSizeExp = CSng(.FGCCParam(1, 3).Value)
                    ElseIf IsNothing(.FGCCParam(1, 3).Value) Or IsDBNull(.FGCCParam(1, 3).Value) _
                        Or Not IsNumeric(.FGCCParam(1, 3).Value) Then
                        Call WarnMessageA("exponent for compressor size adjustment")
                        H2SCompSizeExp = 0
                    End If
                    'exponent for compressor pressure adjustment
                    If IsNumeric(.FGCCParam(1, 4).Value) Then
                        H2SComPrExp = CSng(.FGCCParam(1, 4).Value)
                    ElseIf IsNothing(.FGCCParam(1, 4).Value) Or IsDBNull(.FGCCParam(1, 4).Value) _
                        Or Not IsNumeric(.FGCCParam(1, 4).Value) Then
                        Call WarnMessageA("exponent for compressor pressure adjustment")
                        H2SComPrExp = 0
                    End If
                    'capacity or size of reference storage tank
                    If IsNumeric(.FGCCParam(1, 5).Value) Then
                        ' Tank parameters start at row 5, directly after the five compressor rows
                        ' 0 to 4.
                        H2SRefTankSize = CSng(.FGCCParam(1, 5).Value)
                    ElseIf IsNothing(.FGCCParam(1, 5).Value) Or IsDBNull(.FGCCParam(1, 5).Value) _
                        Or Not IsNumeric(.FGCCParam(1, 5).Value) Then
                        Call WarnMessageA("capacity or size of reference storage tank")
                        H2SRefTankSize = 0
                    End If
                    'cost of reference storage tank
                    If IsNumeric(.FGCCParam(1, 6).Value) Then
                        H2SRefTankCost = CSng(.FGCCParam(1, 6).Value)
                    ElseIf IsNothing(.FGCCParam(1, 6).Value) Or IsDBNull(.FGCCParam(1, 6).Value) _
                        Or Not IsNumeric(.FGCCParam(1, 6).Value) Then
                        Call WarnMessageA("cost of reference storage tank")
                        H2SRefTankCost = 0
                    End If
                    'reference storage tank pressure
                    If IsNumeric(.FGCCParam(1, 7).Value) Then
                        H2SRefTankPr = CSng(.FGCCParam(1, 7).Value)
                    ElseIf IsNothing(.FGCCParam(1, 7).Value) Or IsDBNull(.FGCCParam(1, 7).Value) _
                        Or Not IsNumeric(.FGCCParam(1, 7).Value) Then
                        Call WarnMessageA("reference storage tank pressure")
                        H2SRefTankPr = 0
                    End If
                    'exponent for tank size adjustment
                    If IsNumeric(.FGCCParam(1, 8).Value) Then
                        H2STankSizeExp = CSng(.FGCCParam(1, 8).Value)
                    ElseIf IsNothing(.FGCCParam(1, 8).Value) Or IsDBNull(.FGCCParam(1, 8).Value) _
                        Or Not IsNumeric(.FGCCParam(1, 8).Value) Then
                        Call WarnMessageA("exponent for tank size adjustment")
                        H2STankSizeExp = 0
                    End If
                    'exponent for tank pressure adjustment
                    If IsNumeric(.FGCCParam(1, 9).Value) Then
                        ' Row 9 is the last of the ten rows guaranteed by the RowCount test above.
                        H2STankPrExp = CSng(.FGCCParam(1, 9).Value)
                    ElseIf IsNothing(.FGCCParam(1, 9).Value) Or IsDBNull(.FGCCParam(1, 9).Value) _
                        Or Not IsNumeric(.FGCCParam(1, 9).Value) Then
                        Call WarnMessageA("exponent for tank pressure adjustment")
                        H2STankPrExp = 0
                    End If

                End If
                ' Called after the row block and outside the RowCount check, so a grid with the
                ' wrong row count still triggers both calculations on previously stored values.
                ' The compressor is calculated before the tank.
                Call Calculate_CapCost_H2StoreComp()
                Call Calculate_CapCost_H2StoreTank()
                'for liquid
            ElseIf H2StoreMethod = 1 Then
                ' Liquid storage uses a six-row layout: rows 0 to 2 for the liquifier and rows 3
                ' to 5 for the Dewar.
                If .FGCCParam.RowCount = 6 Then
                    'Store the references//////////////////////////////////////////
                    'Liquifier and Dewar
                    'capacity or size of reference liquifier
                    If IsNumeric(.FGCCParam(1, 0).Value) Then
                        H2SRefLiqSize = CSng(.FGCCParam(1, 0).Value)
                    ElseIf IsNothing(.FGCCParam(1, 0).Value) Or IsDBNull(.FGCCParam(1, 0).Value) _
                        Or Not IsNumeric(.FGCCParam(1, 0).Value) Then
                        Call WarnMessageA("capacity or size of reference liquifier")
                        H2SRefLiqSize = 0
                    End If
                    'cost of reference liquifier
                    If IsNumeric(.FGCCParam(1, 1).Value) Then
                        H2SRefLiqCost = CSng(.FGCCParam(1, 1).Value)
                    ElseIf IsNothing(.FGCCParam(1, 1).Value) Or IsDBNull(.FGCCParam(1, 1).Value) _
                        Or Not IsNumeric(.FGCCParam(1, 1).Value) Then
                        Call WarnMessageA("cost of reference liquifier")
                        H2SRefLiqCost = 0
                    End If
                    'exponent for liquifier size adjustment
                    If IsNumeric(.FGCCParam(1, 2).Value) Then
                        H2SLiqSizeExp = CSng(.FGCCParam(1, 2).Value)
                    ElseIf IsNothing(.FGCCParam(1, 2).Value) Or IsDBNull(.FGCCParam(1, 2).Value) _
                        Or Not IsNumeric(.FGCCParam(1, 2).Value) Then
                        Call WarnMessageA("exponent for liquifier size adjustment")
                        H2SLiqSizeExp = 0
                    End If
                    'capacity or size of reference Dewar
                    If IsNumeric(.FGCCParam(1, 3).Value) Then
                        ' Dewar values start at row 3. For liquid storage that row holds a size,
                        ' while in the compressed gas layout the same row holds the compressor
                        ' size exponent.
                        H2SRefDewSize = CSng(.FGCCParam(1, 3).Value)
                    ElseIf IsNothing(.FGCCParam(1, 3).Value) Or IsDBNull(.FGCCParam(1, 3).Value) _
                        Or Not IsNumeric(.FGCCParam(1, 3).Value) Then
                        Call WarnMessageA("capacity or size of reference Dewar")
                        H2SRefDewSize = 0
                    End If
                    'cost of reference Dewar
                    If IsNumeric(.FGCCParam(1, 4).Value) Then
                        H2SRefDewCost = CSng(.FGCCParam(1, 4).Value)
                    ElseIf IsNothing(.FGCCParam(1, 4).Value) Or IsDBNull(.FGCCParam(1, 4).Value) _
                        Or Not IsNumeric(.FGCCParam(1, 4).Value) Then
                        Call WarnMessageA("cost of reference Dewar")
                        H2SRefDewCost = 0
                    End If
                    'exponent for dewar size adjustment
                    If IsNumeric(.FGCCParam(1, 5).Value) Then
                        H2SDewSizeExp = CSng(.FGCCParam(1, 5).Value)
                    ElseIf IsNothing(.FGCCParam(1, 5).Value) Or IsDBNull(.FGCCParam(1, 5).Value) _
                        Or Not IsNumeric(.FGCCParam(1, 5).Value) Then
                        Call WarnMessageA("exponent for dewar size adjustment")
                        H2SDewSizeExp = 0
                    End If

                End If
                ' As with compressed gas, these run whether or not the six-row layout matched.
                Call Calculate_CapCost_H2StoreLiq()
                Call Calculate_CapCost_H2StoreDew()
                'for Hydride
            ElseIf H2StoreMethod = 2 Then
                'for Hydride
                If .FGCCParam.RowCount = 1 Then
                    'rate for storage of hydrides
                    If IsNumeric(.FGCCParam(1, 0).Value) Then
                        ' A single row, row 0, holds the hydride storage rate.
                        H2HydStoreRate = CSng(.FGCCParam(1, 0).Value)
                    ElseIf IsNothing(.FGCCParam(1, 0).Value) Or IsDBNull(.FGCCParam(1, 0).Value) _
                        Or Not IsNumeric(.FGCCParam(1, 0).Value) Then
                        Call WarnMessageA("rate for storage of hydrides")
                        H2HydStoreRate = 0
                    End If

                    ' Unlike the gas and liquid branches, the hydride calculation sits inside the
                    ' RowCount check, so it is skipped unless the grid has exactly one row. An
                    ' H2StoreMethod other than 0, 1 or 2 reads nothing and calculates nothing.
                    Call Calculate_CapCost_HydStore()
                End If
            End If
        End With

    End Sub

    '*****************************************************************************
    Public Sub Store_FGCCH2TC()


        ' Reads the FGCCC cost grid rather than the parameter grid. It checks no row count and
        ' calls no calculation, so it only refreshes the stored cost variables.
        With frmCapCost
            ' H2TTy 0 reads pipeline costs from rows 0 and 1, and H2TTy 1 reads one vehicle cost
            ' from row 0. Any other value leaves every variable unchanged.
            If H2TTy = 0 Then
                'for compressed gas pipeline
                ''''''''Store the cost information
                'compressor
                If IsNumeric(.FGCCC(1, 0).Value) Then
                    H2TCompCost = CSng(.FGCCC(1, 0).Value)
                ElseIf IsNothing(.FGCCC(1, 0).Value) Or IsDBNull(.FGCCC(1, 0).Value) _
                    Or Not IsNumeric(.FGCCC(1, 0).Value) Then
                    Call WarnMessageA("compressor cost")
                    ' The same warn-and-zero rule as in the storage routine applies, so a blank
                    ' compressor cost leaves H2TCompCost at 0.
                    H2TCompCost = 0

                End If
                'pipeline
                If IsNumeric(.FGCCC(1, 1).Value) Then
                    H2TPLCost = CSng(.FGCCC(1, 1).Value)
                ElseIf IsNothing(.FGCCC(1, 1).Value) Or IsDBNull(.FGCCC(1, 1).Value) _
                    Or Not IsNumeric(.FGCCC(1, 1).Value) Then
                    Call WarnMessageA("pipe line cost")
                    H2TPLCost = 0
                End If
            ElseIf H2TTy = 1 Then
                'trnasmission vehicle
                '*************************
                'cost of required number of vehicles
                If IsNumeric(.FGCCC(1, 0).Value) Then
                    ' Row 0 of this grid holds the compressor cost in the pipeline case but the
                    ' vehicle cost here, so a row's meaning depends on H2TTy at the time of the
                    ' call.
                    TransVehCost = CSng(.FGCCC(1, 0).Value)
                ElseIf IsNothing(.FGCCC(1, 0).Value) Or IsDBNull(.FGCCC(1, 0).Value) _
                    Or Not IsNumeric(.FGCCC(1, 0).Value) Then
                    Call WarnMessageA("cost of required number of vehicles")
                    TransVehCost = 0
                End If
            End If
        End With

    End Sub

    '*****************************************************************************
    Public Sub Store_FGCCH2TParam()

        ' Mirrors the storage routine: parameters come from column 1 of FGCCParam, and the row
        ' count must fit the transmission type before any value is read.
        With frmCapCost
            'for compressed gas pipeline
            If H2TTy = 0 Then
                ' Six rows for the pipeline: rows 0 to 4 describe the reference compressor and row
                ' 5 the pipeline rate.
                If .FGCCParam.RowCount = 6 Then

                    'Store the references//////////////////////////////////////////
                    'Compressor
                    If IsNumeric(.FGCCParam(1, 0).Value) Then
                        H2TRefCompSize = CSng(.FGCCParam(1, 0).Value)
                    ElseIf IsNothing(.FGCCParam(1, 0).Value) Or IsDBNull(.FGCCParam(1, 0).Value) _
                        Or Not IsNumeric(.FGCCParam(1, 0).Value) Then
                        Call WarnMessageA("capacity or size of reference compressor")
                        H2TRefCompSize = 0
                    End If
                    'cost
                    If IsNumeric(.FGCCParam(1, 1).Value) Then
                        H2TRefCompCost = CSng(.FGCCParam(1, 1).Value)
                    ElseIf IsNothing(.FGCCParam(1, 1).Value) Or IsDBNull(.FGCCParam(1, 1).Value) _
                        Or Not IsNumeric(.FGCCParam(1, 1).Value) Then
                        Call WarnMessageA("cost of reference compressor")
                        H2TRefCompCost = 0
                    End If
                    'reference pressure
                    If IsNumeric(.FGCCParam(1, 2).Value) Then
                        H2TRefComPr = CSng(.FGCCParam(1, 2).Value)
                    ElseIf IsNothing(.FGCCParam(1, 2).Value) Or IsDBNull(.FGCCParam(1, 2).Value) _
                        Or Not IsNumeric(.FGCCParam(1, 2).Value) Then
                        Call WarnMessageA("reference compressor pressure")
                        H2TRefComPr = 0
                    End If
                    'exponent for size adjustment
                    If IsNumeric(.FGCCParam(1, 3).Value) Then
                        H2TCompSizeExp = CSng(.FGCCParam(1, 3).Value)
                    ElseIf IsNothing(.FGCCParam(1, 3).Value) Or IsDBNull(.FGCCParam(1, 3).Value) _
                        Or Not IsNumeric(.FGCCParam(1, 3).Value) Then
                        Call WarnMessageA("exponent for size adjustment")
                        H2TCompSizeExp = 0
                    End If
                    'exponent for pressure adjustment
                    If IsNumeric(.FGCCParam(1, 4).Value) Then
                        H2TComPrExp = CSng(.FGCCParam(1, 4).Value)
                    ElseIf IsNothing(.FGCCParam(1, 4).Value) Or IsDBNull(.FGCCParam(1, 4).Value) _
                        Or Not IsNumeric(.FGCCParam(1, 4).Value) Then
                        Call WarnMessageA("exponent for pressure adjustment")
                        H2TComPrExp = 0
                    End If
                    'pipeline
                    If IsNumeric(.FGCCParam(1, 5).Value) Then
                        ' Row 5 is stored in H2TPLPrice. This is a separate variable from
                        ' H2TPLCost, which Store_FGCCH2TC fills from the cost grid.
                        H2TPLPrice = CSng(.FGCCParam(1, 5).Value)
                    ElseIf IsNothing(.FGCCParam(1, 5).Value) Or IsDBNull(.FGCCParam(1, 5).Value) _
                        Or Not IsNumeric(.FGCCParam(1, 5).Value) Then
                        Call WarnMessageA("rate of pipe line")
                        H2TPLPrice = 0
                    End If

                End If
                ' The pipe is calculated before the pipeline compressor. Both calls run even when
                ' the row count did not match.
                Call Calculate_CapCost_H2Pipe()
                Call Calculate_CapCost_H2TPLComp()
                '*************************
                'trnasmission vehicle
            ElseIf H2TTy = 1 Then
                If .FGCCParam.RowCount = 1 Then
                    'Store the references//////////////////////////////////////////
                    'Vehicle
                    If IsNumeric(.FGCCParam(1, 0).Value) Then
                        TransVehPrice = CSng(.FGCCParam(1, 0).Value)
                    ElseIf IsNothing(.FGCCParam(1, 0).Value) Or IsDBNull(.FGCCParam(1, 0).Value) _
                        Or Not IsNumeric(.FGCCParam(1, 0).Value) Then
                        ' The warning names the price of one vehicle, which is kept apart from
                        ' TransVehCost, the cost of the required number of vehicles read by
                        ' Store_FGCCH2TC.
                        Call WarnMessageA("cost of one vehicle")
                        TransVehPrice = 0
                    End If

                End If
                ' Runs after the one-row check whatever its outcome, like the pipeline branch and
                ' unlike the hydride storage branch.
                Call Calculate_CapCost_H2TVeh()
            End If
        End With

    End Sub


End Module
