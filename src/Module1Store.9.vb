Option Strict Off
Option Explicit On
Partial Module Module1Store
	
	''' <summary>
	''' Copies one fuel-cycle step's inputs from the FGFSH grid into the globals for fuel index af.
	''' Both arguments are zero-based and shifted by one for the arrays, so afm=2, af=0 fills
	''' NSHFTC(1,3) and SHFTC(1,3,1..5). Each branch reads row 1, columns 0 to 4, into a per-step
	''' global and mirrors it into SHFTC slots 1 to 5.
	''' </summary>
	Public Sub Store_FSH(ByRef afm As Short, ByRef af As Short)
		
		With frmFuelCost
			
			Dim tmpstr As String
			' Only afm values 0 to 3 have a branch. Any other value stores nothing, not even the
			' row count.
			If afm + 1 = 1 Then
				
				' Every row of the grid is counted. Only this purchase step warns when the count is 0.
				NSHFTC(af + 1, afm + 1) = .FGFSH.RowCount
				If NSHFTC(af + 1, afm + 1) = 0 Then
					tmpstr = "number of sub process"
					Call WarnMessageA(tmpstr)
				End If
				
				' A warning is raised only when FCProcess marks this step as 1 and the cell is
				' null or non-numeric. If the step is not marked, a bad cell is skipped silently.
				If (FCProcess(af + 1, afm + 1) = 1) AndAlso ((.FGFSH(1, 0).Value Is System.DBNull.Value) Or (Not IsNumeric(.FGFSH(1, 0).Value))) Then
					tmpstr = "purchace rate of nat. U or LEU"
					Call WarnMessageA(tmpstr)
				ElseIf IsNumeric(.FGFSH(1, 0).Value) Then 
					' The global changes only for a numeric cell. After a warning or a skipped
					' cell it keeps the value from an earlier call.
					PurRate_NatOrLEU(af + 1) = .FGFSH(1, 0).Value
				End If
				' This runs even after a warning, so SHFTC always receives whatever
				' PurRate_NatOrLEU currently holds, including a stale value.
				SHFTC(af + 1, afm + 1, 1) = PurRate_NatOrLEU(af + 1)
				
				If (FCProcess(af + 1, afm + 1) = 1) AndAlso ((.FGFSH(1, 1).Value Is System.DBNull.Value) Or (Not IsNumeric(.FGFSH(1, 1).Value))) Then
					tmpstr = "purchace rate of U233"
					Call WarnMessageA(tmpstr)
				ElseIf IsNumeric(.FGFSH(1, 1).Value) Then 
					PurRate_U233(af + 1) = .FGFSH(1, 1).Value
				End If
				SHFTC(af + 1, afm + 1, 2) = PurRate_U233(af + 1)
				
				If (FCProcess(af + 1, afm + 1) = 1) AndAlso ((.FGFSH(1, 2).Value Is System.DBNull.Value) Or (Not IsNumeric(.FGFSH(1, 2).Value))) Then
					tmpstr = "purchace rate of DepU"
					Call WarnMessageA(tmpstr)
				ElseIf IsNumeric(.FGFSH(1, 2).Value) Then 
					PurRate_DepU(af + 1) = .FGFSH(1, 2).Value
				End If
				SHFTC(af + 1, afm + 1, 3) = PurRate_DepU(af + 1)
				
				If (FCProcess(af + 1, afm + 1) = 1) AndAlso ((.FGFSH(1, 3).Value Is System.DBNull.Value) Or (Not IsNumeric(.FGFSH(1, 3).Value))) Then
					tmpstr = "purchace rate of Pu"
					Call WarnMessageA(tmpstr)
				ElseIf IsNumeric(.FGFSH(1, 3).Value) Then 
					PurRate_Pu(af + 1) = .FGFSH(1, 3).Value
				End If
				SHFTC(af + 1, afm + 1, 4) = PurRate_Pu(af + 1)
				
				If (FCProcess(af + 1, afm + 1) = 1) AndAlso ((.FGFSH(1, 4).Value Is System.DBNull.Value) Or (Not IsNumeric(.FGFSH(1, 4).Value))) Then
					tmpstr = "purchace rate of Th"
					Call WarnMessageA(tmpstr)
				ElseIf IsNumeric(.FGFSH(1, 4).Value) Then 
					PurRate_Th(af + 1) = .FGFSH(1, 4).Value
				End If
				SHFTC(af + 1, afm + 1, 5) = PurRate_Th(af + 1)
				
				
			ElseIf afm + 1 = 2 Then 
				
				' Unlike the purchase step, a row count of 0 gives no warning here.
				NSHFTC(af + 1, afm + 1) = .FGFSH.RowCount
				If (FCProcess(af + 1, afm + 1) = 1) AndAlso ((.FGFSH(1, 0).Value Is System.DBNull.Value) Or (Not IsNumeric(.FGFSH(1, 0).Value))) Then
					tmpstr = "conversion rate of NatU or LEU"
					Call WarnMessageA(tmpstr)
				ElseIf IsNumeric(.FGFSH(1, 0).Value) Then 
					ConvRate_NatOrLEU(af + 1) = .FGFSH(1, 0).Value
				End If
				SHFTC(af + 1, afm + 1, 1) = ConvRate_NatOrLEU(af + 1)
				
				If (FCProcess(af + 1, afm + 1) = 1) AndAlso ((.FGFSH(1, 1).Value Is System.DBNull.Value) Or (Not IsNumeric(.FGFSH(1, 1).Value))) Then
					tmpstr = "conversion rate of U233"
					Call WarnMessageA(tmpstr)
				ElseIf IsNumeric(.FGFSH(1, 1).Value) Then 
					ConvRate_U233(af + 1) = .FGFSH(1, 1).Value
				End If
				SHFTC(af + 1, afm + 1, 2) = ConvRate_U233(af + 1)
				
				If (FCProcess(af + 1, afm + 1) = 1) AndAlso ((.FGFSH(1, 2).Value Is System.DBNull.Value) Or (Not IsNumeric(.FGFSH(1, 2).Value))) Then
					tmpstr = "conversion rate of DepU"
					Call WarnMessageA(tmpstr)
				ElseIf IsNumeric(.FGFSH(1, 2).Value) Then 
					ConvRate_DepU(af + 1) = .FGFSH(1, 2).Value
				End If
				SHFTC(af + 1, afm + 1, 3) = ConvRate_DepU(af + 1)
				
				If (FCProcess(af + 1, afm + 1) = 1) AndAlso ((.FGFSH(1, 3).Value Is System.DBNull.Value) Or (Not IsNumeric(.FGFSH(1, 3).Value))) Then
					tmpstr = "conversion rate of Pu"
					Call WarnMessageA(tmpstr)
				ElseIf IsNumeric(.FGFSH(1, 3).Value) Then 
					ConvRate_Pu(af + 1) = .FGFSH(1, 3).Value
				End If
				SHFTC(af + 1, afm + 1, 4) = ConvRate_Pu(af + 1)
				
				If (FCProcess(af + 1, afm + 1) = 1) AndAlso ((.FGFSH(1, 4).Value Is System.DBNull.Value) Or (Not IsNumeric(.FGFSH(1, 4).Value))) Then
					tmpstr = "conversion rate of Th"
					Call WarnMessageA(tmpstr)
				ElseIf IsNumeric(.FGFSH(1, 4).Value) Then 
					ConvRate_Th(af + 1) = .FGFSH(1, 4).Value
				End If
				SHFTC(af + 1, afm + 1, 5) = ConvRate_Th(af + 1)
				
			ElseIf afm + 1 = 3 Then 
				
				NSHFTC(af + 1, afm + 1) = .FGFSH.RowCount
				If (FCProcess(af + 1, afm + 1) = 1) AndAlso ((.FGFSH(1, 0).Value Is System.DBNull.Value) Or (Not IsNumeric(.FGFSH(1, 0).Value))) Then
					tmpstr = "feed concentration"
					Call WarnMessageA(tmpstr)
				ElseIf IsNumeric(.FGFSH(1, 0).Value) Then 
					' Concentrations are entered as percentages and stored as fractions. For
					' example, 0.711 becomes xf = 0.00711.
					xf(af + 1) = .FGFSH(1, 0).Value / 100
				End If
				' Multiplying by 100 turns the fraction back into the percentage the user typed,
				' so SHFTC keeps the grid's units. For example, xf 0.00711 is stored as 0.711.
				SHFTC(af + 1, afm + 1, 1) = xf(af + 1) * 100
				
				If (FCProcess(af + 1, afm + 1) = 1) AndAlso ((.FGFSH(1, 1).Value Is System.DBNull.Value) Or (Not IsNumeric(.FGFSH(1, 1).Value))) Then
					tmpstr = "tail concentration"
					Call WarnMessageA(tmpstr)
				ElseIf IsNumeric(.FGFSH(1, 1).Value) Then 
					xt(af + 1) = .FGFSH(1, 1).Value / 100
				End If
				SHFTC(af + 1, afm + 1, 2) = xt(af + 1) * 100
				
				If (FCProcess(af + 1, afm + 1) = 1) AndAlso ((.FGFSH(1, 2).Value Is System.DBNull.Value) Or (Not IsNumeric(.FGFSH(1, 2).Value))) Then
					tmpstr = "enrichment level"
					Call WarnMessageA(tmpstr)
				ElseIf IsNumeric(.FGFSH(1, 2).Value) Then 
					Enrichment(af + 1) = .FGFSH(1, 2).Value / 100
				End If
				SHFTC(af + 1, afm + 1, 3) = Enrichment(af + 1) * 100
				
				If (FCProcess(af + 1, afm + 1) = 1) AndAlso ((.FGFSH(1, 3).Value Is System.DBNull.Value) Or (Not IsNumeric(.FGFSH(1, 3).Value))) Then
					tmpstr = "SWU"
					Call WarnMessageA(tmpstr)
				ElseIf IsNumeric(.FGFSH(1, 3).Value) Then 
					' Unlike the three concentrations, SWU and the SWU rate are stored unscaled.
					SWU(af + 1) = .FGFSH(1, 3).Value
				End If
				SHFTC(af + 1, afm + 1, 4) = SWU(af + 1)
				
				If (FCProcess(af + 1, afm + 1) = 1) AndAlso ((.FGFSH(1, 4).Value Is System.DBNull.Value) Or (Not IsNumeric(.FGFSH(1, 4).Value))) Then
					tmpstr = "SWU rate"
					Call WarnMessageA(tmpstr)
				ElseIf IsNumeric(.FGFSH(1, 4).Value) Then 
					SWU_Rate(af + 1) = .FGFSH(1, 4).Value
				End If
				SHFTC(af + 1, afm + 1, 5) = SWU_Rate(af + 1)
				
			ElseIf afm + 1 = 4 Then 
				' This step reads only column 0, so SHFTC slots 2 to 5 for it are left unchanged.
				NSHFTC(af + 1, afm + 1) = .FGFSH.RowCount
				If (FCProcess(af + 1, afm + 1) = 1) AndAlso ((.FGFSH(1, 0).Value Is System.DBNull.Value) Or (Not IsNumeric(.FGFSH(1, 0).Value))) Then
					tmpstr = "rate fuel fabrication"
					Call WarnMessageA(tmpstr)
				ElseIf IsNumeric(.FGFSH(1, 0).Value) Then 
					FuelFabRate(af + 1) = .FGFSH(1, 0).Value
				End If
				SHFTC(af + 1, afm + 1, 1) = FuelFabRate(af + 1)
				
			End If
			
		End With
		
		
	End Sub

	''' <summary>
	''' Reads the back-end option and costs from frmFuelCost into module globals. Reprocessing-only
	''' inputs are validated only when BEFC is 1.
	''' </summary>
	Public Sub Store_FuelCost_BE()
		Dim ii As Short
		
		With frmFuelCost
			'check if selected
            NoOpt = True
            ' Every button is scanned without stopping, so if several are checked the highest
            ' index becomes BEFC. If none is checked, BEFC keeps its previous value.
            For ii = 0 To .OptBEFC.Count - 1
				If .OptBEFC(ii).Checked = True Then
					BEFC = ii
                    NoOpt = False
                End If
			Next ii
			
			Dim tmpstr As String
            If NoOpt = True Then
                tmpstr = "waste disposal"
				Call WarnMessageB(tmpstr)
			End If
            ' Concatenating with "" turns Nothing into an empty string, so a cell that was never
            ' filled fails this test too.
            If (.FGBEE(1, 0).Value & "" = "") Or (.FGBEE(1, 0).Value Is System.DBNull.Value) Or (Not IsNumeric(.FGBEE(1, 0).Value)) Then
				tmpstr = "spent fuel tranportation cost"
				Call WarnMessageA(tmpstr)
			End If
            If IsNumeric(.FGBEE(1, 0).Value) Then
                SpFuelTransport = .FGBEE(1, 0).Value 'cost per tHM
            End If

            ' The reprocessing cost is required only for option 1. It is still stored below
            ' whenever it is numeric, whatever option is chosen.
            If BEFC = 1 Then
                If (.FGBEE(1, 1).Value & "" = "") Or (.FGBEE(1, 1).Value Is System.DBNull.Value) Or (Not IsNumeric(.FGBEE(1, 1).Value)) Then
                    tmpstr = "spent fuel reprocessing cost"
                    Call WarnMessageA(tmpstr)
                End If
            End If

            ' A leftover numeric value in this cell updates SpFuelRepro even when reprocessing is
            ' not selected.
            If IsNumeric(.FGBEE(1, 1).Value) Then
                SpFuelRepro = .FGBEE(1, 1).Value 'cost per tHM
            End If
			
            ' The disposal cost is checked for every option, unlike the reprocessing cost.
            If (.FGBEE(1, 2).Value & "" = "") Or (.FGBEE(1, 2).Value Is System.DBNull.Value) Or (Not IsNumeric(.FGBEE(1, 2).Value)) Then
				tmpstr = "waste disposal cost"
				Call WarnMessageA(tmpstr)
			End If
            If IsNumeric(.FGBEE(1, 2).Value) Then
                HLWDispose = .FGBEE(1, 2).Value 'cost per tHM
            End If

            'BEFC=1, reprocessing
            If BEFC = 1 Then
				'u
                If (.FGBER(1, 0).Value & "" = "") Or (.FGBER(1, 0).Value Is System.DBNull.Value) Or (Not IsNumeric(.FGBER(1, 0).Value)) Then
                    ' The recovered U, Pu and Th values come from the separate FGBER grid and are
                    ' read only when BEFC is 1. Otherwise ReU_Rate, RePu_Rate and ReTh_Rate keep
                    ' their earlier values.
                    tmpstr = "cost or recovered U"
					Call WarnMessageA(tmpstr)
				End If
                If IsNumeric(.FGBER(1, 0).Value) Then
                    ReU_Rate = .FGBER(1, 0).Value
                End If


                'Pu
                If (.FGBER(1, 1).Value & "" = "") Or (.FGBER(1, 1).Value Is System.DBNull.Value) Or (Not IsNumeric(.FGBER(1, 1).Value)) Then
                    tmpstr = "cost or recovered Pu"
					Call WarnMessageA(tmpstr)
				End If
                If IsNumeric(.FGBER(1, 1).Value) Then
                    RePu_Rate = .FGBER(1, 1).Value
                End If

                'Th
                If (.FGBER(1, 2).Value & "" = "") Or (.FGBER(1, 2).Value Is System.DBNull.Value) Or (Not IsNumeric(.FGBER(1, 2).Value)) Then
                    tmpstr = "cost or recovered Th"
					Call WarnMessageA(tmpstr)
				End If
                If IsNumeric(.FGBER(1, 2).Value) Then
                    ReTh_Rate = .FGBER(1, 2).Value
                End If
            End If

        End With
        ' The flag is set on every call, including calls that raised warnings or found no option
        ' checked.
        BEFCStore_NPP = True
    End Sub
	
End Module
