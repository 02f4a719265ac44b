''' <summary>
''' Drives the main page's four facility detail grids (FGDetNPP, FGDetH2G, FGDetH2S, FGDetH2T) on
''' frmMainPage, with module-level globals as the shared state between database reading, calculation
''' and display. The Read*_Data routines load the database chosen in LstDBList into those globals.
''' The Calculate_Fill_* routines then run the storage or transport calculations for the selected
''' method or type, and end by calling the matching Format_ routine and then the Fill_ routine.
''' Format_* rebuilds a grid's rows, labels and cell locks, and Fill_* writes the computed values
''' into its value column, so Format must come before Fill. Check_Table_Data turns the filled grids
''' into TableOK, and Calculate_TimePeriod_Details copies one timeline into per-facility year
''' globals.
''' </summary>
Module Module1MainPage
   ''' <summary>
   ''' Runs the storage chain in dependency order: derived parameters and total energy, then
   ''' component capital costs and their total, then the O&amp;M cost, then the grid. Parameters are
   ''' computed only when H2StoreParam is 0. Format_FGDetH2S locks rows 0 to 2 in that same case, so
   ''' those rows then show computed values rather than typed ones.
   ''' </summary>
   Sub Calculate_Fill_StorageParameters()

      ' H2StoreMethod is passed so the derived parameters belong to the same method that the
      ' capital-cost branches below select (0, 1 or 2).
      If H2StoreParam = 0 Then Calculate_H2Store_Parameter_AfterRead(H2StoreMethod) 'H2StoreParameter Calculation
      If H2StoreParam = 0 Then Calculate_H2S_TotalEnergy()
      ' Component capital costs are recomputed only when CapCostVal_H2S is 1 and OptCapCost_H2S is
      ' 0; otherwise TotalCC_H2S keeps its earlier value. Format_FGDetH2S locks the capital-cost
      ' cell exactly when CapCostVal_H2S is 1.
      If CapCostVal_H2S = 1 And OptCapCost_H2S = 0 Then 'H2Storage Capacity cost Calculation
         ' Method 0 adds a compressor cost and a tank cost, method 1 two liquid-storage stages,
         ' and method 2 a single hydride cost. Any other value runs no component routine, yet
         ' Calculate_TotalCC_H2T-style totalling below is still reached through
         ' Calculate_TotalCC_H2S.
         If H2StoreMethod = 0 Then 'H2Storage as Diaphragm Compressor
            Calculate_CapCost_H2StoreComp()
            Calculate_CapCost_H2StoreTank()
         ElseIf H2StoreMethod = 1 Then
            Calculate_CapCost_H2StoreDew()
            Calculate_CapCost_H2StoreLiq()
            ' The warning appears only when the transport facility, Facility(3), is selected and
            ' H2TTy is 0, the pipeline case that the message text names. Reply receives the button
            ' result and is not examined.
            If Facility(3) = 1 Then
               If H2TTy = 0 Then
                  Reply = MsgBox("         ----- WARNING------" + vbCr + "Selected storage type is 'liquid storage'." + vbCr + "Transportation methos is 'pipeline transportation'.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
               End If
            End If
         ElseIf H2StoreMethod = 2 Then 'Metal Hydride
            Calculate_CapCost_HydStore()
            ' This is the same warning test as the liquid branch, with the hydride wording.
            If Facility(3) = 1 Then
               If H2TTy = 0 Then
                  Reply = MsgBox("         ----- WARNING------" + vbCr + "Selected storage type is 'metal hydride storage'." + vbCr + "Transportation methos is 'pipeline transportation'.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
               End If
            End If
         End If
         ' Combines the component costs just computed into TotalCC_H2S, which Fill_FGDetH2S shows
         ' in row 3.
         Call Calculate_TotalCC_H2S()
      End If

      ' The O&M cost does not depend on the capital-cost branch, so a capital cost taken from
      ' elsewhere still gets a calculated O&M cost when OMECostVal_H2S is 1.
      If OMECostVal_H2S = 1 Then Calculate_OM_H2SCost()
      ' Format has to run first: it resets the grid to 7 rows and sets labels and locks for
      ' H2StoreMethod. Fill then writes the values into column 1.
      Format_FGDetH2S()
      Fill_FGDetH2S()
   End Sub
   Sub Calculate_Fill_TransportParameters()

      ' This is the storage warning raised from the transport side. When storage, Facility(2), is
      ' selected and H2TTy is 0, storage methods 1 and 2 each get a message. Because the storage
      ' routine makes the mirror test on Facility(3), running both routines with both facilities
      ' selected shows the message twice.
      If H2TTy = 0 AndAlso Facility(2) = 1 Then
         Dim Answer As Object
         If H2StoreMethod = 1 Then Answer = MsgBox("         ----- WARNING------" + vbCr + "Selected storage type is 'liquid storage'." + vbCr + "Transportation methos is 'pipeline transportation'.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
         If H2StoreMethod = 2 Then Answer = MsgBox("         ----- WARNING------" + vbCr + "Selected storage type is 'metal hydride storage'." + vbCr + "Transportation methos is 'pipeline transportation'.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
      End If

      ' Chooses the flag pair that drives this run. Type 0 copies the _P flags into the active
      ' CapCostVal_H2T and OMECostVal_H2T. Type 1 clears a flag, together with its total, when its
      ' _V counterpart is Nothing, and otherwise leaves the active flags as they were.
      If H2TTy = 0 Then
         CapCostVal_H2T = CapCostVal_H2T_P
         OMECostVal_H2T = OMECostVal_H2T_P
      ElseIf H2TTy = 1 Then
         If IsNothing(CapCostVal_H2T_V) Then
            CapCostVal_H2T = 0
            TotalCC_H2T = 0
         End If
         If IsNothing(OMECostVal_H2T_V) Then
            OMECostVal_H2T = 0
            OMECost_H2T = 0
         End If
      End If

      ' Pressure and pumping power are computed only for pipeline transport with H2PTData 0. Units
      ' are converted on the way in: a pipe diameter of 0.3 is passed as 300, and a distance of
      ' 50000 as 50, the same km figure that Fill_FGDetH2T shows in row 0. H2TransPrDel is also
      ' divided by 1000.
      If H2TTy = 0 And H2PTData = 0 Then
         Call Calculate_H2Transport_PrandPower_A((H2PipeDia * 1000), H2GenCap_Rated, H2TransTemp, H2TransDist / 1000, H2FricFact, (H2TransPrDel / 1000), H2TransPres, H2TranPower)
         Call Calculate_H2T_TotalEnergy()
      End If
      ' Capital cost follows the storage rule: it is computed only with CapCostVal_H2T 1 and
      ' OptCapCost_H2T 0. Pipeline adds a compressor cost and a pipe cost, and type 1 uses a
      ' single vehicle cost. Any other H2TTy reaches Calculate_TotalCC_H2T with no component
      ' routine run.
      If CapCostVal_H2T = 1 And OptCapCost_H2T = 0 Then
         If H2TTy = 0 Then
            Call Calculate_CapCost_H2TPLComp()
            Call Calculate_CapCost_H2Pipe()
         ElseIf H2TTy = 1 Then
            Call Calculate_CapCost_H2TVeh()
         End If
         Call Calculate_TotalCC_H2T()
      End If

      ' Both branches apply the same test, so O&M is recomputed for H2TTy 0 or 1 only when
      ' OMECostVal_H2T is 1 and OptECostCal_H2T is 0. Any other H2TTy skips it.
      If H2TTy = 0 Then
         If OMECostVal_H2T = 1 Then If OptECostCal_H2T = 0 Then Call Calculate_OM_H2TCost()
      ElseIf H2TTy = 1 Then
         If OMECostVal_H2T = 1 Then
            If OptECostCal_H2T = 0 Then Call Calculate_OM_H2TCost()
         End If
      End If
      ' Format comes before Fill, as with storage: Format relabels row 2 for the transport type
      ' and locks cells, and Fill then writes the values.
      Format_FGDetH2T()
      Fill_FGDetH2T()
   End Sub
   ''' <summary>
   ''' Reads construction and operation lengths from the form with Val, so a blank or non-numeric
   ''' box gives 0 and text such as "40 yrs" gives 40. N_Cool, N_Decom, N_SpFuelCool, N_HLWCool and
   ''' Y_ConsStart are not read here, so they must already be set.
   ''' </summary>
   Sub Calculate_TimePeriod_Details()

      With frmMainPage
         N_Const = Val(.TxtTPConst.Text)
         N_Op = Val(.TxtTPOp.Text)
      End With

      ' Every facility receives the same construction and operation lengths; nothing here lets
      ' them differ.
      N_Const_NPP = N_Const
      N_Const_H2GP = N_Const
      N_Const_H2S = N_Const
      N_Const_H2T = N_Const

      N_OP_NPP = N_Op
      N_Op_H2GP = N_Op
      N_Op_H2S = N_Op
      N_Op_H2T = N_Op

      N_SpFuelCool_NPP = N_SpFuelCool
      N_HLWCool_NPP = N_HLWCool

      Y_ConsStart_NPP = Y_ConsStart
      Y_ConsStart_H2T = Y_ConsStart
      Y_ConsStart_H2S = Y_ConsStart
      Y_ConsStart_H2GP = Y_ConsStart

      ' Worked example with Y_ConsStart 10, N_Const 5, N_Op 40, N_Cool 3 and N_Decom 10: operation
      ' starts in 15 and ends in 54, where the -1 makes the end year inclusive so that 15 to 54 is
      ' 40 years. Decommissioning starts in 58 after cooling years 55 to 57, and the site closes
      ' in 67.
      Y_OpStart = Y_ConsStart + N_Const
      Y_OpStart_NPP = Y_OpStart
      Y_OpStart_H2GP = Y_OpStart
      Y_OpStart_H2S = Y_OpStart
      Y_OpStart_H2T = Y_OpStart

      Y_OpEnd = Y_OpStart + N_Op - 1
      Y_OpEnd_NPP = Y_OpEnd
      Y_OpEnd_H2GP = Y_OpEnd
      Y_OpEnd_H2S = Y_OpEnd
      Y_OpEnd_H2T = Y_OpEnd

      Y_DecomStart = Y_OpEnd + N_Cool + 1
      Y_DecomStart_H2T = Y_DecomStart
      Y_DecomStart_H2S = Y_DecomStart
      Y_DecomStart_H2GP = Y_DecomStart
      Y_DecomStart_NPP = Y_DecomStart

      Y_SiteClose = Y_DecomStart + N_Decom - 1
      Y_SiteClose_NPP = Y_SiteClose
      Y_SiteClose_H2GP = Y_SiteClose
      Y_SiteClose_H2S = Y_SiteClose
      Y_SiteClose_H2T = Y_SiteClose

   End Sub
   ''' <summary>
   ''' TableOK ends True when any of Facility(0) to Facility(3) is 1. It is then cleared by any
   ''' empty value cell, or any zero in a required row, in a selected facility's grid. Value &amp;
   ''' "" turns Nothing into an empty string, so an unset cell counts as empty. A text value such as
   ''' "Add.Inp." passes the empty test, but Val reads it as 0.
   ''' </summary>
   Sub Check_Table_Data()
      Dim i, j As Int16
      TableOK = False
      For i = 0 To 3 Step 1
         If Facility(0) = 1 Then TableOK = True
         If Facility(1) = 1 Then TableOK = True
         If Facility(2) = 1 Then TableOK = True
         If Facility(3) = 1 Then TableOK = True
      Next i

      With frmMainPage
         If Facility(0) = 1 Then
            ' Cells are read at i - 1, so every row, 0 to RowCount - 1, is tested.
            For i = 1 To .FGDetNPP.RowCount Step 1
               If .FGDetNPP.Item(1, i - 1).Value & "" = "" Then
                  TableOK = False
                  ' The offending NPP value, which is empty, is copied into TextBox1.
                  .TextBox1.Text = .FGDetNPP.Item(1, i - 1).Value
               End If
               ' Rows 0, 3 and 6 (thermal rating, number of units and capital cost, as labelled by
               ' Format_FGDetNPP) must also be nonzero, so "0" or "abc" makes TableOK False.
               If i = 1 Or i = 4 Or i = 7 Then If Val(.FGDetNPP.Item(1, i - 1).Value & "") = 0 Then TableOK = False
            Next i
         End If
         If Facility(1) = 1 Then
            For j = 1 To .FGDetH2G.RowCount Step 1
               If .FGDetH2G.Item(1, j - 1).Value & "" = "" Then TableOK = False
               ' H2G rows 0 and 3, hydrogen generation and number of units, must be nonzero.
               If j = 1 Or j = 4 Then If Val(.FGDetH2G.Item(1, j - 1).Value & "") = 0 Then TableOK = False
            Next j
         End If
         If Facility(2) = 1 Then
            For j = 1 To .FGDetH2S.RowCount Step 1
               If .FGDetH2S.Item(1, j - 1).Value & "" = "" Then TableOK = False
               ' For storage only row 3, the capital cost, must be nonzero.
               If j = 4 Then If Val(.FGDetH2S.Item(1, j - 1).Value & "") = 0 Then TableOK = False
            Next j
         End If
         If Facility(3) = 1 Then
            For j = 1 To .FGDetH2T.RowCount Step 1
               If .FGDetH2T.Item(1, j - 1).Value & "" = "" Then TableOK = False
               ' For transport only row 1, the capital cost, must be nonzero; a distance of zero
               ' in row 0 is accepted.
               If j = 2 Then If Val(.FGDetH2T.Item(1, j - 1).Value & "") = 0 Then TableOK = False
            Next j
         End If
      End With
   End Sub
   ''' <summary>
   ''' Writes the computed values into column 1 of the 8-row grid built by Format_FGDetH2G, which
   ''' must already have run.
   ''' </summary>
   Sub Fill_FGDetH2G()
      With frmMainPage
         ' When Facility(0) is 0, H2GPLoc is forced to 1 before the radio button at that index is
         ' checked, which overrides any value given to Set_H2GLoc.
         If Facility(0) = 0 Then H2GPLoc = 1
         .OptH2GPLoc(H2GPLoc).Checked = True
         .FGDetH2G.Item(1, 0).Value = Math.Round(H2GenCap_Rated, 2)
         ' This assignment replaces the rounded value above and leaves a string in 0.00E+00 form,
         ' for example 12345678 shown as 1.23E+07.
         .FGDetH2G.Item(1, 0).Value = Format(H2GenCap_Rated, "0.00E+00")
         .FGDetH2G.Item(1, 1).Value = Math.Round(PowerTh_H2GP, 2)
         .FGDetH2G.Item(1, 2).Value = Math.Round(PowerEforH2Gen, 2)
         .FGDetH2G.Item(1, 3).Value = NU_H2GP
         .FGDetH2G.Item(1, 4).Value = Format(TotalCC_H2GP, "0.00E+00")
         ' Row 5 shows the number when OMECostVal_H2GP is 0, or when it is 1 and OptOMC_H2GP is 0.
         ' With OptOMC_H2GP 1 it shows the placeholder "Add.Inp.". Any other OMECostVal_H2GP
         ' leaves the cell unchanged.
         If OMECostVal_H2GP = 0 Then
            .FGDetH2G.Item(1, 5).Value = Format(OMECost_H2GP, "0.00E+00")
         ElseIf OMECostVal_H2GP = 1 Then
            If OptOMC_H2GP = 0 Then .FGDetH2G.Item(1, 5).Value = Format(OMECost_H2GP, "0.00E+00")
            If OptOMC_H2GP = 1 Then .FGDetH2G.Item(1, 5).Value = "Add.Inp."
         End If
         If OptOMC_H2GP = 0 Then
            ' Specific costs are held as fractions and shown as percentages, so 0.025 becomes 2.5.
            .FGDetH2G.Item(1, 6).Value = Math.Round((SpOMCost_H2GP * 100), 2)
         Else
            .FGDetH2G.Item(1, 6).Value = "Add.Inp."
         End If
         If OptDCC_H2GP = 0 Then
            .FGDetH2G.Item(1, 7).Value = Math.Round(SpDCCost_H2GP * 100, 2)
         Else
            .FGDetH2G.Item(1, 7).Value = "Add.Inp"
         End If
      End With
   End Sub
   Sub Fill_FGDetH2S()

      With frmMainPage
         ' H2StoreMethod is used directly as an index into OptH2StoreMethod, so it must be a valid
         ' index there.
         If Not IsNothing(H2StoreMethod) Or H2StoreMethod = 0 Then .OptH2StoreMethod(H2StoreMethod).Checked = True

         .FGDetH2S.Item(1, 0).Value = Format(H2StoreCap, "0.00E+00") 'Storage Capacity
         ' Rows 1 and 2 carry method-specific quantities that match the labels set by
         ' Format_FGDetH2S. Method 0 shows cooling water and compressor power, method 1 cooling
         ' water and liquefaction power, and method 2 heating power and cooling water. Any other
         ' method leaves both cells unchanged.
         If H2StoreMethod = 0 Then .FGDetH2S.Item(1, 1).Value = Format(H2CoolWater, "0.00E+00")
         If H2StoreMethod = 1 Then .FGDetH2S.Item(1, 1).Value = Format(H2CoolWater, "0.00E+00")
         If H2StoreMethod = 2 Then .FGDetH2S.Item(1, 1).Value = Format(HydHeatPower, "0.00E+00")
         If H2StoreMethod = 0 Then .FGDetH2S.Item(1, 2).Value = Format(H2ComPower, "0.00E+00")
         If H2StoreMethod = 1 Then .FGDetH2S.Item(1, 2).Value = Format(H2LiqPower, "0.00E+00")
         If H2StoreMethod = 2 Then .FGDetH2S.Item(1, 2).Value = Format(H2CoolWater, "0.00E+00")

         .FGDetH2S.Item(1, 3).Value = Format(TotalCC_H2S, "0.00E+00")
         ' Row 4 follows the same three-way rule as H2G row 5, keyed on OMECostVal_H2S and
         ' OptOMC_H2S.
         If OMECostVal_H2S = 0 Then
            .FGDetH2S.Item(1, 4).Value = Format(OMECost_H2S, "0.00E+00")
         ElseIf OMECostVal_H2S = 1 Then
            If OptOMC_H2S = 0 Then .FGDetH2S.Item(1, 4).Value = Format(OMECost_H2S, "0.00E+00")
            If OptOMC_H2S = 1 Then .FGDetH2S.Item(1, 4).Value = "Add.Inp."
         End If
         If OptOMC_H2S = 0 Then
            .FGDetH2S.Item(1, 5).Value = Math.Round((SpOMCost_H2S * 100), 2)
         Else
            .FGDetH2S.Item(1, 5).Value = "Add.Inp."
         End If
         If OptDCC_H2S = 0 Then
            ' CStr turns the percentage into a string, so 0.1234 gives "12.34".
            .FGDetH2S.Item(1, 6).Value = CStr(Math.Round(SpDCCost_H2S * 100, 2))
         Else
            .FGDetH2S.Item(1, 6).Value = "Add.Inp"
         End If
      End With
   End Sub
   Sub Fill_FGDetH2T()
      With frmMainPage
         ' H2TTy indexes OptH2TTy directly, so it must be a valid index there.
         .OptH2TTy(H2TTy).Checked = True
         ' H2TransDist is held in units a thousandth of the km shown here, rounded to two places,
         ' so 12340 becomes 12.34.
         .FGDetH2T.Item(1, 0).Value = Math.Round(H2TransDist / 1000.0, 2)
         .FGDetH2T.Item(1, 1).Value = Format(TotalCC_H2T, "0.00E+00")
         ' Row 2 uses the same three-way rule as the other grids, keyed on OMECostVal_H2T and
         ' OptOMC_H2T.
         If OMECostVal_H2T = 0 Then
            .FGDetH2T.Item(1, 2).Value = Format(OMECost_H2T, "0.00E+00")
         ElseIf OMECostVal_H2T = 1 Then
            If OptOMC_H2T = 0 Then .FGDetH2T.Item(1, 2).Value = Format(OMECost_H2T, "0.00E+00")
            If OptOMC_H2T = 1 Then .FGDetH2T.Item(1, 2).Value = "Add.Inp."
         End If
         If OptOMC_H2T = 0 Then
            .FGDetH2T.Item(1, 3).Value = Math.Round(SpOMCost_H2T * 100, 2)
         Else
            .FGDetH2T.Item(1, 3).Value = "Add.Inp."
         End If
         If OptDCC_H2T = 0 Then
            .FGDetH2T.Item(1, 4).Value = CStr(Math.Round(SpDCCost_H2T * 100, 2))
         Else
            .FGDetH2T.Item(1, 4).Value = "Add.Inp"
         End If
      End With
   End Sub
   ''' <summary>
   ''' Fills the 11 value cells. The fuel rows 4 and 5 show the first fuel type's figures only when
   ''' NFT is 1. For NFT above 1 they show "Add.Inp.", and for NFT of 0 or less they are left as
   ''' they were.
   ''' </summary>
   Sub Fill_FGDetNPP()

      With frmMainPage

         .FGDetNPP.Item(1, 0).Value = Math.Round(Power_Th, 2)
         .FGDetNPP.Item(1, 1).Value = Math.Round(PowerThforH2Gen, 2)
         .FGDetNPP.Item(1, 2).Value = Math.Round(Power_E, 2)
         .FGDetNPP.Item(1, 3).Value = NU_NPP
         If NFT = 1 Then .FGDetNPP.Item(1, 4).Value = CStr(FuelWtIni(1))
         If NFT > 1 Then .FGDetNPP.Item(1, 4).Value = "Add.Inp."
         If NFT = 1 Then .FGDetNPP.Item(1, 5).Value = CStr(Math.Round(FuelWtAnn(1), 2))
         If NFT > 1 Then .FGDetNPP.Item(1, 5).Value = "Add.Inp."

         .FGDetNPP.Item(1, 6).Value = Format(TotalCC_NPP, "0.00E+00")
         .FGDetNPP.Item(1, 7).Value = Math.Round(TotalCC_Ele_Per, 2)

         ' Fuel cost shows SHFTC(1,1,1) only for a single fuel type with all three FCProcess(1, k)
         ' entries at 0. More than one fuel type, or any positive entry, gives "Add.Inp.".
         ' Format_FGDetNPP locks this cell when NFT is above 1 or when an entry equals 1.
         If NFT = 1 And FCProcess(1, 1) = 0 And FCProcess(1, 2) = 0 And FCProcess(1, 3) = 0 Then .FGDetNPP.Item(1, 8).Value = SHFTC(1, 1, 1)
         If NFT > 1 Or FCProcess(1, 1) > 0 Or FCProcess(1, 2) > 0 Or FCProcess(1, 3) > 0 Then .FGDetNPP.Item(1, 8).Value = "Add.Inp."
         If OptOMC_NPP = 0 Then
            .FGDetNPP.Item(1, 9).Value = Math.Round(SpOMCost_NPP * 100, 2)
         Else
            .FGDetNPP.Item(1, 9).Value = "Add.Inp."
         End If
         If OptDCC_NPP = 0 Then
            .FGDetNPP.Item(1, 10).Value = Math.Round(SpDCCost_NPP * 100, 2)
         Else
            .FGDetNPP.Item(1, 10).Value = "Add.Inp"
         End If
      End With
   End Sub
   ''' <summary>
   ''' Setting ColumnCount to 2 drops any column past the first two, so the new button column always
   ''' ends up third, even on repeated calls. The width is 3*SFH plus the three column widths,
   ''' 251*SFH in all, which is 251 pixels at SFH 1.
   ''' </summary>
   Sub Format_FGDetH2G()

      Dim bttnCol As New DataGridViewButtonColumn
      Dim i, j As Int16
      With frmMainPage
         With .FGDetH2G
            .ColumnCount = 2

            .Columns(0).Name = "Parameter"
            .Columns(1).Name = "Value"

            .Columns.Add(bttnCol)
            bttnCol.HeaderText = "Add. Data"
            ' With UseColumnTextForButtonValue False, each button shows its own cell value, which
            ' is why every row gets "Edit" further down.
            bttnCol.UseColumnTextForButtonValue = False

            .Columns(0).Width = (164 * SFH)
            .Columns(1).Width = (54 * SFH)
            .Columns(2).Width = (30 * SFH)

            .Width = (3 * SFH)
            For j = 0 To .ColumnCount - 1
               .Width = .Width + .Columns(j).Width
            Next j

            .Columns(0).DefaultCellStyle.WrapMode = DataGridViewTriState.True
            .Columns(0).DefaultCellStyle.BackColor = System.Drawing.SystemColors.ButtonFace
            .Columns(0).ReadOnly = True

            ' The height is the header plus 3*SFV plus the rows: seven rows at 18 and row 7, the
            ' wrapped decommissioning label, at 30. That gives 159*SFV above the header.
            .Height = .ColumnHeadersHeight + (3 * SFV)
            .RowCount = 8
            For j = 0 To .RowCount - 1
               .Rows(j).Height = (18 * SFV)
               If j = 7 Then .Rows(j).Height = (30 * SFV)
               .Height = .Height + .Rows(j).Height
            Next j

         End With

         ' Every value cell is first made editable with the default colour, so locks from an
         ' earlier call do not persist. The flag tests below then lock only the cells whose flag
         ' is set.
         For j = 0 To .FGDetH2G.RowCount - 1
            .FGDetH2G.Item(1, j).ReadOnly = False
            .FGDetH2G.Item(1, j).Style.BackColor = System.Drawing.Color.Empty
         Next j

         .FGDetH2G.Item(0, 0).Value = "H2 generation per unit (kg/yr)"
         .FGDetH2G.Item(1, 0).Style.Format = "0.00E+00"

         .FGDetH2G.Item(0, 1).Value = "Heat consumption (MWth/unit)"
         .FGDetH2G.Item(0, 2).Value = "Electricity required (MWe/unit)"
         ' The electricity cell is locked whenever PowerE_NonProcess is nonzero.
         If PowerE_NonProcess <> 0 Then
            .FGDetH2G.Item(1, 2).ReadOnly = True
            .FGDetH2G.Item(1, 2).Style.BackColor = System.Drawing.SystemColors.ButtonFace
         End If

         .FGDetH2G.Item(0, 3).Value = "Number of units"

         .FGDetH2G.Item(0, 4).Value = "Overnight Capital cost(" + Cur + "/unit)"
         .FGDetH2G.Item(1, 4).Style.Format = "0.00E+00"
         If CapCostVal_H2GP = 1 Then
            .FGDetH2G.Item(1, 4).ReadOnly = True
            .FGDetH2G.Item(1, 4).Style.BackColor = System.Drawing.SystemColors.ButtonFace
         End If

         .FGDetH2G.Item(0, 5).Value = "Energy usage cost# (" + Cur + ")"
         .FGDetH2G.Item(1, 5).Style.Format = "0.00E+00"
         If OMECostVal_H2GP = 1 Then
            .FGDetH2G.Item(1, 5).ReadOnly = True
            .FGDetH2G.Item(1, 5).Style.BackColor = System.Drawing.SystemColors.ButtonFace
         End If

         .FGDetH2G.Item(0, 6).Value = "Other O&M cost(% of capital cost)"
         If OptOMC_H2GP = 1 Then
            .FGDetH2G.Item(1, 6).ReadOnly = True
            .FGDetH2G.Item(1, 6).Style.BackColor = System.Drawing.SystemColors.ButtonFace
         End If

         .FGDetH2G.Item(0, 7).Value = "Decommissioning cost (% of capital cost)"
         If OptDCC_H2GP = 1 Then
            .FGDetH2G.Item(1, 7).ReadOnly = True
            .FGDetH2G.Item(1, 7).Style.BackColor = System.Drawing.SystemColors.ButtonFace
         End If

         ' LblNote is moved into FrameDetails(1) and placed 4 pixels below the grid, using the
         ' height just computed, so these steps must follow the sizing above.
         .LblNote.Parent = .FrameDetails(1)
         .LblNote.Top = .FGDetH2G.Top + .FGDetH2G.Height + 4
         .LblNote.Left = .FGDetH2G.Left + 2
         .LblNote.Width = .FrameDetails(1).Width - .LblNote.Left - 2
         .LblNote.Height = (28 * SFV)
         ' Fonts scale by the smaller of SFH and SFV: 8.25 at scale 1, and 9.9 with SFH 1.2 and
         ' SFV 1.25.
         .LblNote.Font = New Drawing.Font(.LblNote.Font.Name, CSng(8.25 * Math.Min(SFH, SFV)), .LblNote.Font.Style)

         For i = 0 To .FGDetH2G.RowCount - 1
            .FGDetH2G.Item(2, i).Value = "Edit"
         Next i

         ' Sorting is disabled so that rows keep their positions, because the Fill_ routines and
         ' Check_Table_Data address cells by row index.
         For j = 0 To .FGDetH2G.ColumnCount - 1
            .FGDetH2G.Columns(j).SortMode = DataGridViewColumnSortMode.NotSortable
         Next j

         For i = 0 To .FGDetH2G.ColumnCount - 1
            For j = 0 To .FGDetH2G.RowCount - 1
               .FGDetH2G.Item(i, j).Style.Font = New Drawing.Font(.FGDetH2G.Font.Name, CSng(8.25 * Math.Min(SFH, SFV)), .FGDetH2G.Font.Style)
            Next j
         Next i
      End With
   End Sub
   ''' <summary>
   ''' Same layout as the H2G grid, with 7 rows and the last row 30*SFV high, which gives 141*SFV
   ''' plus the header.
   ''' </summary>
   Sub Format_FGDetH2S()

      Dim bttnCol As New DataGridViewButtonColumn
      Dim i, j As Int16

      With frmMainPage
         With .FGDetH2S
            .ColumnCount = 2

            .Columns(0).Name = "Parameter"
            .Columns(1).Name = "Value"

            .Columns.Add(bttnCol)
            bttnCol.HeaderText = "Add. Data"
            bttnCol.UseColumnTextForButtonValue = False

            .Columns(0).Width = (164 * SFH)
            .Columns(1).Width = (54 * SFH)
            .Columns(2).Width = (30 * SFH)

            .Width = (3 * SFH)
            For j = 0 To .ColumnCount - 1
               .Width = .Width + .Columns(j).Width
            Next j

            .Columns(0).DefaultCellStyle.WrapMode = DataGridViewTriState.True
            .Columns(0).DefaultCellStyle.BackColor = System.Drawing.SystemColors.ButtonFace
            .Columns(0).ReadOnly = True

            .Height = .ColumnHeadersHeight + (3 * SFV)
            .RowCount = 7
            For j = 0 To .RowCount - 1
               .Rows(j).Height = (18 * SFV)
               If j = 6 Then .Rows(j).Height = (30 * SFV)
               .Height = .Height + .Rows(j).Height
            Next j

         End With

         For j = 0 To .FGDetH2S.RowCount - 1
            .FGDetH2S.Item(1, j).ReadOnly = False
            .FGDetH2S.Item(1, j).Style.BackColor = System.Drawing.Color.Empty
         Next j

         .FGDetH2S.Item(0, 0).Value = "Storage capacity (kg)"
         ' The labels of rows 1, 2 and 4 change with H2StoreMethod to match what Fill_FGDetH2S
         ' writes. A method outside 0 to 2 keeps the earlier labels.
         If H2StoreMethod = 2 Then .FGDetH2S.Item(0, 1).Value = "Heating requirement (KWth)"
         If H2StoreMethod = 0 Then .FGDetH2S.Item(0, 1).Value = "Compressor cooling water (Lit/hr) "
         If H2StoreMethod = 1 Then .FGDetH2S.Item(0, 1).Value = "Liquefier cooling water (Lit/hr) "
         If H2StoreMethod = 0 Or H2StoreMethod = 1 Then .FGDetH2S.Item(0, 2).Value = "Electricity requirement (KWe)"
         If H2StoreMethod = 2 Then .FGDetH2S.Item(0, 2).Value = "Hydride cooling water (Lit/hr)"
         ' When H2StoreParam is 0, Calculate_Fill_StorageParameters computes the three technical
         ' rows, so they are locked here.
         If H2StoreParam = 0 Then
            For j = 0 To 2 Step 1
               .FGDetH2S.Item(1, j).ReadOnly = True
               .FGDetH2S.Item(1, j).Style.BackColor = System.Drawing.SystemColors.ButtonFace
            Next j
         End If

         .FGDetH2S.Item(0, 3).Value = "Overnight Capital cost (" + Cur + ")"
         If CapCostVal_H2S = 1 Then
            .FGDetH2S.Item(1, 3).ReadOnly = True
            .FGDetH2S.Item(1, 3).Style.BackColor = System.Drawing.SystemColors.ButtonFace
         End If

         If H2StoreMethod = 1 Then .FGDetH2S.Item(0, 4).Value = "Liquefier operating cost (" + Cur + ")"
         If H2StoreMethod = 2 Then .FGDetH2S.Item(0, 4).Value = "Energy usage cost (" + Cur + ")"
         If H2StoreMethod = 0 Then .FGDetH2S.Item(0, 4).Value = "Compressor operating cost (" + Cur + ")"
         If OMECostVal_H2S = 1 Then
            .FGDetH2S.Item(1, 4).ReadOnly = True
            .FGDetH2S.Item(1, 4).Style.BackColor = System.Drawing.SystemColors.ButtonFace
         End If

         .FGDetH2S.Item(0, 5).Value = "Other O&M cost (% of capital cost)"
         If OptOMC_H2S = 1 Then
            .FGDetH2S.Item(1, 5).ReadOnly = True
            .FGDetH2S.Item(1, 5).Style.BackColor = System.Drawing.SystemColors.ButtonFace
         End If

         .FGDetH2S.Item(0, 6).Value = "Decommissioning cost (% of capital cost)"
         If OptDCC_H2S = 1 Then
            .FGDetH2S.Item(1, 6).ReadOnly = True
            .FGDetH2S.Item(1, 6).Style.BackColor = System.Drawing.SystemColors.ButtonFace
         End If

         ' The exponential style applies only to numeric cell values; Fill_FGDetH2S already writes
         ' formatted strings into these rows.
         For j = 0 To 4 Step 1
            .FGDetH2S.Item(1, j).Style.Format = "0.00E+00"
         Next j

         For i = 0 To .FGDetH2S.RowCount - 1
            .FGDetH2S.Item(2, i).Value = "Edit"
         Next i

         For j = 0 To .FGDetH2S.ColumnCount - 1
            .FGDetH2S.Columns(j).SortMode = DataGridViewColumnSortMode.NotSortable
         Next j

         For i = 0 To .FGDetH2S.ColumnCount - 1
            For j = 0 To .FGDetH2S.RowCount - 1
               .FGDetH2S.Item(i, j).Style.Font = New Drawing.Font(.FGDetH2S.Font.Name, CSng(8.25 * Math.Min(SFH, SFV)), .FGDetH2S.Font.Style)
            Next j
         Next i

      End With
   End Sub
   ''' <summary>
   ''' Five rows, with the last at 30*SFV, which gives 105*SFV plus the header.
   ''' </summary>
   Sub Format_FGDetH2T()
      Dim bttnCol As New DataGridViewButtonColumn
      Dim i, j As Int16
      With frmMainPage
         With .FGDetH2T
            .ColumnCount = 2

            .Columns(0).Name = "Parameter"
            .Columns(1).Name = "Value"

            .Columns.Add(bttnCol)
            bttnCol.HeaderText = "Add. Data"
            bttnCol.UseColumnTextForButtonValue = False

            .Columns(0).Width = (164 * SFH)
            .Columns(1).Width = (54 * SFH)
            .Columns(2).Width = (30 * SFH)

            .Width = (3 * SFH)
            For j = 0 To .ColumnCount - 1
               .Width = .Width + .Columns(j).Width
            Next j

            .Columns(0).DefaultCellStyle.WrapMode = DataGridViewTriState.True
            .Columns(0).DefaultCellStyle.BackColor = System.Drawing.SystemColors.ButtonFace
            .Columns(0).ReadOnly = True

            .Height = .ColumnHeadersHeight + (3 * SFV)
            .RowCount = 5
            For j = 0 To .RowCount - 1
               .Rows(j).Height = (18 * SFV)
               If j = 4 Then .Rows(j).Height = (30 * SFV)
               .Height = .Height + .Rows(j).Height
            Next j

         End With

         For j = 0 To .FGDetH2T.RowCount - 1
            .FGDetH2T.Item(1, j).ReadOnly = False
            .FGDetH2T.Item(1, j).Style.BackColor = System.Drawing.Color.Empty
         Next j

         .FGDetH2T.Item(0, 0).Value = "Distance for transport (km)"
         .FGDetH2T.Item(0, 1).Value = "Overnight Capital cost (" + Cur + ")"
         .FGDetH2T.Item(1, 1).Style.Format = "0.00E+00"
         If CapCostVal_H2T = 1 Then
            .FGDetH2T.Item(1, 1).ReadOnly = True
            .FGDetH2T.Item(1, 1).Style.BackColor = System.Drawing.SystemColors.ButtonFace
         End If

         ' This label is overwritten below by the label chosen for H2TTy.
         .FGDetH2T.Item(0, 2).Value = "Electricity charges  (" + Cur + ")"
         .FGDetH2T.Item(1, 2).Style.Format = "0.00E+00"
         If OMECostVal_H2T = 1 Then
            .FGDetH2T.Item(1, 2).ReadOnly = True
            .FGDetH2T.Item(1, 2).Style.BackColor = System.Drawing.SystemColors.ButtonFace
         End If

         .FGDetH2T.Item(0, 3).Value = "Other O&M cost (% of capital cost)"
         If OptOMC_H2T = 1 Then
            .FGDetH2T.Item(1, 3).ReadOnly = True
            .FGDetH2T.Item(1, 3).Style.BackColor = System.Drawing.SystemColors.ButtonFace
         End If

         .FGDetH2T.Item(0, 4).Value = "Decommissioning cost (% of capital cost)"
         If OptDCC_H2T = 1 Then
            .FGDetH2T.Item(1, 4).ReadOnly = True
            .FGDetH2T.Item(1, 4).Style.BackColor = System.Drawing.SystemColors.ButtonFace
         End If

         ' The label follows H2TTy, the same value that Fill_FGDetH2T later uses to set the radio
         ' buttons in Calculate_Fill_TransportParameters.
         If H2TTy = 0 Then
            ' Type 0 repeats the label already set above, and any H2TTy other than 0 or 1 keeps
            ' that label too.
            .FGDetH2T.Item(0, 2).Value = "Electricity charges  (" + Cur + ")"
         ElseIf H2TTy = 1 Then
            .FGDetH2T.Item(0, 2).Value = "Fuel cost & driver's pay (" + Cur + ")"
         End If

         For i = 0 To .FGDetH2T.RowCount - 1
            .FGDetH2T.Item(2, i).Value = "Edit"
         Next i
         For j = 0 To .FGDetH2T.ColumnCount - 1
            .FGDetH2T.Columns(j).SortMode = DataGridViewColumnSortMode.NotSortable
         Next j

         For i = 0 To .FGDetH2T.ColumnCount - 1
            For j = 0 To .FGDetH2T.RowCount - 1
               .FGDetH2T.Item(i, j).Style.Font = New Drawing.Font(.FGDetH2T.Font.Name, CSng(8.25 * Math.Min(SFH, SFV)), .FGDetH2T.Font.Style)
            Next j
         Next i
      End With
   End Sub

   ''' <summary>
   ''' Eleven rows. Rows 7 and 10 carry long labels and are 30*SFV high, which gives 225*SFV plus
   ''' the header.
   ''' </summary>
   Sub Format_FGDetNPP()
      Dim bttnCol As New DataGridViewButtonColumn
      Dim i, j As Int16

      With frmMainPage
         With .FGDetNPP

            .ColumnCount = 2
            .Columns(0).Name = "Parameter"
            .Columns(1).Name = "Value"

            .Columns.Add(bttnCol)
            bttnCol.HeaderText = "Add. Data"
            bttnCol.UseColumnTextForButtonValue = False

            .Columns(0).Width = (164 * SFH)
            .Columns(1).Width = (54 * SFH)
            .Columns(2).Width = (30 * SFH)

            .Width = (3 * SFH)
            For j = 0 To .ColumnCount - 1
               .Width = .Width + .Columns(j).Width
            Next j

            .Columns(0).DefaultCellStyle.WrapMode = DataGridViewTriState.True
            .Columns(0).DefaultCellStyle.BackColor = System.Drawing.SystemColors.ButtonFace
            .Columns(0).ReadOnly = True

            .Height = .ColumnHeadersHeight + (3 * SFV)
            .RowCount = 11
            For j = 0 To .RowCount - 1

               .Rows(j).Height = (18 * SFV)
               If j = 7 Or j = 10 Then .Rows(j).Height = (30 * SFV)
               .Height = .Height + .Rows(j).Height
            Next j
         End With

         For j = 0 To .FGDetNPP.RowCount - 1
            .FGDetNPP.Item(1, j).ReadOnly = False
            .FGDetNPP.Item(1, j).Style.BackColor = System.Drawing.Color.Empty
         Next j

         .FGDetNPP.Item(0, 0).Value = "Thermal rating (MWth/unit)"
         .FGDetNPP.Item(0, 1).Value = "Heat for H2 plant (MWth/unit)"
         .FGDetNPP.Item(0, 2).Value = "Electricity rating (MWe/unit)"
         .FGDetNPP.Item(0, 3).Value = "Number of units"
         .FGDetNPP.Item(0, 4).Value = "Initial fuel load (kg/unit)"
         .FGDetNPP.Item(0, 5).Value = "Annual fuel feed (kg/unit)"
         ' With more than one fuel type the per-unit fuel rows are locked, matching the "Add.Inp."
         ' text that Fill_FGDetNPP writes there.
         If NFT > 1 Then
            For j = 4 To 5
               .FGDetNPP.Item(1, j).ReadOnly = True
               .FGDetNPP.Item(1, j).Style.BackColor = System.Drawing.SystemColors.ButtonFace
            Next j
         End If

         .FGDetNPP.Item(0, 6).Value = "Overnight Capital cost(" + Cur + "/unit)"
         .FGDetNPP.Item(1, 6).Style.Format = "0.00E+00"
         If CapCostVal_NPP = 1 Then
            .FGDetNPP.Item(1, 6).ReadOnly = True
            .FGDetNPP.Item(1, 6).Style.BackColor = System.Drawing.SystemColors.ButtonFace
         End If

         ' Row 7 has no lock test and always stays editable.
         .FGDetNPP.Item(0, 7).Value = "Capital cost fraction- electricity generating infrastructure (%)"

         .FGDetNPP.Item(0, 8).Value = "Fuel cost (" + Cur + "/kg)"
         .FGDetNPP.Item(1, 8).Style.Format = "0.00E+00"
         If NFT > 1 Or FCProcess(1, 1) = 1 Or FCProcess(1, 2) = 1 Or FCProcess(1, 3) = 1 Then
            .FGDetNPP.Item(1, 8).ReadOnly = True
            .FGDetNPP.Item(1, 8).Style.BackColor = System.Drawing.SystemColors.ButtonFace
         End If

         .FGDetNPP.Item(0, 9).Value = "O&M cost (% of capital cost)"
         If OptOMC_NPP = 1 Then
            .FGDetNPP.Item(1, 9).ReadOnly = True
            .FGDetNPP.Item(1, 9).Style.BackColor = System.Drawing.SystemColors.ButtonFace
         End If

         .FGDetNPP.Item(0, 10).Value = "Decommissioning cost (% of capital cost)"
         If OptDCC_NPP = 1 Then
            .FGDetNPP.Item(1, 10).ReadOnly = True
            .FGDetNPP.Item(1, 10).Style.BackColor = System.Drawing.SystemColors.ButtonFace
         End If

         For i = 0 To .FGDetNPP.RowCount - 1
            .FGDetNPP.Item(2, i).Value = "Edit"
         Next i
         For j = 0 To .FGDetNPP.ColumnCount - 1
            .FGDetNPP.Columns(j).SortMode = DataGridViewColumnSortMode.NotSortable
         Next j

         For i = 0 To .FGDetNPP.ColumnCount - 1
            For j = 0 To .FGDetNPP.RowCount - 1
               .FGDetNPP.Item(i, j).Style.Font = New Drawing.Font(.FGDetNPP.Font.Name, CSng(8.25 * Math.Min(SFH, SFV)), .FGDetNPP.Font.Style)
            Next j
         Next i

      End With
   End Sub
   ''' <summary>
   ''' Loads the database named by LstDBList(1) from files of the form &lt;app
   ''' dir&gt;\DataBase\H2GP\&lt;name&gt;\&lt;name&gt;_&lt;suffix&gt;.dbf, such as
   ''' &lt;name&gt;_TDH2GP.dbf. Each file is opened as file number 1, read by its Read_ routine
   ''' while open, and closed before the next, so all the readers share that one number.
   ''' </summary>
   Sub ReadH2G_Data()

      Initiate_H2GP_Data_Status()
      NewDB_H2GP = False
      With frmMainPage
         DBName_H2GP = .LstDBList(1).Text 'Reading Data
         Set_DBName(DBName_H2GP)

         ' Existence is tested first so that FileOpen in Input mode is never tried on an absent
         ' file. A missing file only produces a message, and reading continues with the next file.
         If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath + "\DataBase\H2GP\" + DBName_H2GP + "\" + DBName_H2GP + "_TDH2GP.dbf") Then
            FileOpen(1, My.Application.Info.DirectoryPath + "\DataBase\H2GP\" + DBName_H2GP + "\" + DBName_H2GP + "_TDH2GP.dbf", OpenMode.Input)
            Read_TechDet_H2GP()
            FileClose(1)
         Else
            Reply = MsgBox("File for Technical Details not found.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Information")
         End If
         ' Read_TSH2GP runs with no file opened here, whether or not the technical file existed.
         Read_TSH2GP()

         If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath + "\DataBase\H2GP\" + DBName_H2GP + "\" + DBName_H2GP + "_CCH2GP.dbf") Then
            FileOpen(1, My.Application.Info.DirectoryPath + "\DataBase\H2GP\" + DBName_H2GP + "\" + DBName_H2GP + "_CCH2GP.dbf", OpenMode.Input)
            Read_CapCost_H2GP()
            FileClose(1)
         Else
            Reply = MsgBox("File for Capital Cost Details not found.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Information")
         End If

         If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath + "\DataBase\H2GP\" + DBName_H2GP + "\" + DBName_H2GP + "_CnCH2GP.dbf") Then
            FileOpen(1, My.Application.Info.DirectoryPath + "\DataBase\H2GP\" + DBName_H2GP + "\" + DBName_H2GP + "_CnCH2GP.dbf", OpenMode.Input)
            Read_ConsumCost_H2GP()
            ' ConsCStore_H2GP is set only after the consumable file has been read; when the file
            ' is missing the flag is left as it was.
            ConsCStore_H2GP = True
            FileClose(1)
         Else
            Reply = MsgBox("File for Consumable Cost Details not found.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Information")
         End If

         If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath + "\DataBase\H2GP\" + DBName_H2GP + "\" + DBName_H2GP + "_OMH2GP.dbf") Then
            FileOpen(1, My.Application.Info.DirectoryPath + "\DataBase\H2GP\" + DBName_H2GP + "\" + DBName_H2GP + "_OMH2GP.dbf", OpenMode.Input)
            Read_OMCost_H2GP()
            FileClose(1)
         Else
            Reply = MsgBox("File for O&M Cost Details not found.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Information")
         End If

         If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath + "\DataBase\H2GP\" + DBName_H2GP + "\" + DBName_H2GP + "_DCH2GP.dbf") Then
            FileOpen(1, My.Application.Info.DirectoryPath + "\DataBase\H2GP\" + DBName_H2GP + "\" + DBName_H2GP + "_DCH2GP.dbf", OpenMode.Input)
            Read_DecomCost_H2GP()
            FileClose(1)
         Else
            Reply = MsgBox("File for Decommissioning Cost Details not found.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Information")
         End If

         If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath + "\DataBase\H2GP\" + DBName_H2GP + "\" + DBName_H2GP + "_BPCH2GP.dbf") Then
            FileOpen(1, My.Application.Info.DirectoryPath + "\DataBase\H2GP\" + DBName_H2GP + "\" + DBName_H2GP + "_BPCH2GP.dbf", OpenMode.Input)
            Read_ByProdCost_H2GP()
            ' BPCStore_H2GP likewise marks that the by-product file was found and read.
            BPCStore_H2GP = True
            FileClose(1)
         Else
            Reply = MsgBox("File for By-Products Cost Details not found.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Information")
         End If

      End With
   End Sub
   ''' <summary>
   ''' Follows the ReadH2G_Data pattern for LstDBList(2) under DataBase\H2S, with five cost files
   ''' and no by-product file. ConsCStore_H2S marks a consumable file that was read.
   ''' </summary>
   Sub ReadH2S_Data()
      Initiate_H2S_Data_Status()
      NewDB_H2S = False
      With frmMainPage
         DBName_H2S = .LstDBList(2).Text 'Reading Data
         Set_DBName(DBName_H2S)

         If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath + "\DataBase\H2S\" + DBName_H2S + "\" + DBName_H2S + "_TDH2S.dbf") Then
            FileOpen(1, My.Application.Info.DirectoryPath + "\DataBase\H2S\" + DBName_H2S + "\" + DBName_H2S + "_TDH2S.dbf", OpenMode.Input)
            Read_TechDet_H2S()
            FileClose(1)
         Else
            Reply = MsgBox("File for Technical Details not found.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Information")
         End If
         Read_TSH2S()

         If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath + "\DataBase\H2S\" + DBName_H2S + "\" + DBName_H2S + "_CCH2S.dbf") Then
            FileOpen(1, My.Application.Info.DirectoryPath + "\DataBase\H2S\" + DBName_H2S + "\" + DBName_H2S + "_CCH2S.dbf", OpenMode.Input)
            Read_CapCost_H2S()
            FileClose(1)
         Else
            Reply = MsgBox("File for Capital Cost Details not found.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Information")
         End If


         If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath + "\DataBase\H2S\" + DBName_H2S + "\" + DBName_H2S + "_CnCH2S.dbf") Then
            FileOpen(1, My.Application.Info.DirectoryPath + "\DataBase\H2S\" + DBName_H2S + "\" + DBName_H2S + "_CnCH2S.dbf", OpenMode.Input)
            Read_ConsumCost_H2S()
            ConsCStore_H2S = True
            FileClose(1)
         Else
            Reply = MsgBox("File for Consumable Cost Details not found.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Information")
         End If


         If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath + "\DataBase\H2S\" + DBName_H2S + "\" + DBName_H2S + "_OMH2S.dbf") Then
            FileOpen(1, My.Application.Info.DirectoryPath + "\DataBase\H2S\" + DBName_H2S + "\" + DBName_H2S + "_OMH2S.dbf", OpenMode.Input)
            Read_OMCost_H2S()
            FileClose(1)
         Else
            Reply = MsgBox("File for O&M Cost Details not found.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Information")
         End If

         If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath + "\DataBase\H2S\" + DBName_H2S + "\" + DBName_H2S + "_DCH2S.dbf") Then
            FileOpen(1, My.Application.Info.DirectoryPath + "\DataBase\H2S\" + DBName_H2S + "\" + DBName_H2S + "_DCH2S.dbf", OpenMode.Input)
            Read_DecomCost_H2S()
            FileClose(1)
         Else
            Reply = MsgBox("File for Decommissioning Cost Details not found.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Information")
         End If

      End With
   End Sub
   ''' <summary>
   ''' Follows the same pattern for LstDBList(3) under DataBase\H2T. Unlike the other readers, it
   ''' sets no flag after the consumable file.
   ''' </summary>
   Sub ReadH2T_Data()
      Initiate_H2T_Data_Status()
      NewDB_H2T = False
      With frmMainPage
         DBName_H2T = .LstDBList(3).Text 'Reading Technical data
         Set_DBName(DBName_H2T)

         If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath + "\DataBase\H2T\" + DBName_H2T + "\" + DBName_H2T + "_TDH2T.dbf") Then
            FileOpen(1, My.Application.Info.DirectoryPath + "\DataBase\H2T\" + DBName_H2T + "\" + DBName_H2T + "_TDH2T.dbf", OpenMode.Input)
            Read_TechDet_H2T()
            FileClose(1)
         Else
            Reply = MsgBox("File for Technical Details not found.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Information")
         End If


         Read_TSH2T()

         If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath + "\DataBase\H2T\" + DBName_H2T + "\" + DBName_H2T + "_CCH2T.dbf") Then
            FileOpen(1, My.Application.Info.DirectoryPath + "\DataBase\H2T\" + DBName_H2T + "\" + DBName_H2T + "_CCH2T.dbf", OpenMode.Input)
            Read_CapCost_H2T()
            FileClose(1)
         Else
            Reply = MsgBox("File for Capital Cost Details not found.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Information")
         End If


         If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath + "\DataBase\H2T\" + DBName_H2T + "\" + DBName_H2T + "_CnCH2T.dbf") Then
            FileOpen(1, My.Application.Info.DirectoryPath + "\DataBase\H2T\" + DBName_H2T + "\" + DBName_H2T + "_CnCH2T.dbf", OpenMode.Input)
            Read_ConsumCost_H2T()
            FileClose(1)
         Else
            Reply = MsgBox("File for Consumable Cost Details not found.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Information")
         End If


         If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath + "\DataBase\H2T\" + DBName_H2T + "\" + DBName_H2T + "_OMH2T.dbf") Then
            FileOpen(1, My.Application.Info.DirectoryPath + "\DataBase\H2T\" + DBName_H2T + "\" + DBName_H2T + "_OMH2T.dbf", OpenMode.Input)
            Read_OMCost_H2T()
            FileClose(1)
         Else
            Reply = MsgBox("File for O&M Cost Details not found.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Information")
         End If

         If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath + "\DataBase\H2T\" + DBName_H2T + "\" + DBName_H2T + "_DCH2T.dbf") Then
            FileOpen(1, My.Application.Info.DirectoryPath + "\DataBase\H2T\" + DBName_H2T + "\" + DBName_H2T + "_DCH2T.dbf", OpenMode.Input)
            Read_DecomCost_H2T()
            FileClose(1)
         Else
            Reply = MsgBox("File for Decommissioning Cost Details not found.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Information")
         End If

      End With
   End Sub
   ''' <summary>
   ''' Follows the same pattern for LstDBList(0) under DataBase\NPP. The front-end (_FCFE) and
   ''' back-end (_FCBE) fuel-cycle files are read between the capital and consumable cost files.
   ''' </summary>
   Sub ReadNPP_Data()
      Initiate_NPP_Data_Status()
      NewDB_NPP = False
      With frmMainPage
         DBName_NPP = .LstDBList(0).Text 'Reading Data
         Set_DBName(DBName_NPP)

         If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath + "\DataBase\NPP\" + DBName_NPP + "\" + DBName_NPP + "_TDNPP.dbf") Then
            FileOpen(1, My.Application.Info.DirectoryPath + "\DataBase\NPP\" + DBName_NPP + "\" + DBName_NPP + "_TDNPP.dbf", OpenMode.Input)
            Read_TechDet_NPP()
            FileClose(1)
         Else
            Reply = MsgBox("File for Technical Details not found.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Information")
         End If


         Read_TSNPP()

         If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath + "\DataBase\NPP\" + DBName_NPP + "\" + DBName_NPP + "_CCNPP.dbf") Then
            FileOpen(1, My.Application.Info.DirectoryPath + "\DataBase\NPP\" + DBName_NPP + "\" + DBName_NPP + "_CCNPP.dbf", OpenMode.Input)
            Read_CapCost_NPP()
            FileClose(1)
         Else
            Reply = MsgBox("File for Capital Cost Details not found.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Information")
         End If


         If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath + "\DataBase\NPP\" + DBName_NPP + "\" + DBName_NPP + "_FCFE.dbf") Then
            FileOpen(1, My.Application.Info.DirectoryPath + "\DataBase\NPP\" + DBName_NPP + "\" + DBName_NPP + "_FCFE.dbf", OpenMode.Input)
            Read_FuelCost()
            FileClose(1)
         Else
            Reply = MsgBox("File for Front End Fuel Cycle Cost Details not found.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Information")
         End If

         If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath + "\DataBase\NPP\" + DBName_NPP + "\" + DBName_NPP + "_FCBE.dbf") Then
            FileOpen(1, My.Application.Info.DirectoryPath + "\DataBase\NPP\" + DBName_NPP + "\" + DBName_NPP + "_FCBE.dbf", OpenMode.Input)
            Read_FuelCost_BE()
            FileClose(1)
         Else
            Reply = MsgBox("File for Back End Fuel Cycle Cost Details not found.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Information")
         End If

         If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath + "\DataBase\NPP\" + DBName_NPP + "\" + DBName_NPP + "_CnCNPP.dbf") Then
            FileOpen(1, My.Application.Info.DirectoryPath + "\DataBase\NPP\" + DBName_NPP + "\" + DBName_NPP + "_CnCNPP.dbf", OpenMode.Input)
            Read_ConsumCost_NPP()
            FileClose(1)
         Else
            Reply = MsgBox("File for Consumable Cost Details not found.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Information")
         End If


         If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath + "\DataBase\NPP\" + DBName_NPP + "\" + DBName_NPP + "_OMNPP.dbf") Then
            FileOpen(1, My.Application.Info.DirectoryPath + "\DataBase\NPP\" + DBName_NPP + "\" + DBName_NPP + "_OMNPP.dbf", OpenMode.Input)
            Read_OMCost_NPP()
            FileClose(1)
         Else
            Reply = MsgBox("File for O&M Cost Details not found.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Information")
         End If


         If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath + "\DataBase\NPP\" + DBName_NPP + "\" + DBName_NPP + "_DCNPP.dbf") Then
            FileOpen(1, My.Application.Info.DirectoryPath + "\DataBase\NPP\" + DBName_NPP + "\" + DBName_NPP + "_DCNPP.dbf", OpenMode.Input)
            Read_DecomCost_NPP()
            FileClose(1)
         Else
            Reply = MsgBox("File for Decommissioning Cost Details not found.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Information")
         End If


      End With
   End Sub
   ''' <summary>
   ''' Stores the index that Fill_FGDetH2G later uses to check OptH2GPLoc; i is passed ByRef but
   ''' only read.
   ''' </summary>
   Sub Set_H2GLoc(ByRef i As Int16)
      H2GPLoc = i
   End Sub
   ''' <summary>
   ''' Stores the storage method; 0, 1 and 2 are the values handled by the calculation, label and
   ''' fill routines.
   ''' </summary>
   Sub Set_H2StoreMethod(ByRef i As Int16)
      H2StoreMethod = i
   End Sub
   ''' <summary>
   ''' Stores the transport type. 0 selects the pipeline branches, and 1 the branches that call
   ''' Calculate_CapCost_H2TVeh, in Calculate_Fill_TransportParameters.
   ''' </summary>
   Sub Set_H2TTy(ByRef i As Int16)
      H2TTy = i
   End Sub

End Module
