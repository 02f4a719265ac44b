''' <summary>
''' Computes fuel cycle costs for each fuel type and lays out and fills the DataGridView controls on
''' the frmFuelCost default instance that show them. Calculate_Enrichment_Details derives the
''' feed-to-product ratio RR and the separative work SWU from the assays. Calculate_FuelCost_MH
''' reads RR and SWU, so it has to run after it, and stores purchase, conversion, enrichment and
''' fabrication costs in MHFTC columns 1 to 4. Those four columns, the four FGFMH rows and the first
''' four ChkFCProcess boxes share one order. The Format_ routines create the rows and size the grids
''' and frames from the SFH and SFV scale factors, so they need to run before the matching Fill_
''' routines; callers pass a fuel index af and the shared arrays are read at af + 1.
''' </summary>
Module Module1FuelCost

    Public FTIndex As Short
    ''' <summary>
    ''' The parameter of Format_FuelCostDet_Sub has the same name and hides this field inside that
    ''' routine.
    ''' </summary>
    Public FTPIndex As Short
    Public FTPSIndex As Short


    ''' <summary>
    ''' Works on fuel type af + 1 and writes RR and SWU into the shared arrays, where
    ''' Calculate_FuelCost_MH later reads them. Assays are mass fractions, and each must lie
    ''' strictly between 0 and 1, because the logarithms below divide by both x and 1 - x.
    ''' </summary>
    Sub Calculate_Enrichment_Details(ByVal af As Short)

        Dim StWtIn, StWtOut, Tail As Single
        ' Gives kg of feed per kg of enriched product from the uranium mass balance. With product
        ' 0.03, feed 0.00711 and tail 0.0025, RR = 0.0275 / 0.00461 ≈ 5.965. The feed assay must
        ' differ from the tail assay. A product assay equal to the tail gives RR = 0, which
        ' selects the second branch in Calculate_FuelCost_MH.
        RR(af + 1) = (Enrichment(af + 1) - xt(af + 1)) / (xf(af + 1) - xt(af + 1))
        ' Applies the value function V(x) = (1 - 2x) ln((1 - x) / x) to the product assay; the
        ' next two lines apply it to feed and tail. For the example, V(0.03) ≈ 3.268, V(0.00711) ≈
        ' 4.869 and V(0.0025) ≈ 5.959.
        StWtOut = (1 - 2 * Enrichment(af + 1)) * Math.Log(((1 - Enrichment(af + 1)) / Enrichment(af + 1)))
        StWtIn = (1 - 2 * xf(af + 1)) * Math.Log(((1 - xf(af + 1)) / xf(af + 1)))
        Tail = (1 - 2 * xt(af + 1)) * Math.Log(((1 - xt(af + 1)) / xt(af + 1)))
        ' Separative work per kg of product is (RR - 1) V(tail) + V(product) - RR V(feed).
        ' Example: 4.965 × 5.959 + 3.268 - 5.965 × 4.869 ≈ 3.81, stored rounded to two places.
        SWU(af + 1) = Math.Round(((RR(af + 1) - 1) * Tail) + StWtOut - (RR(af + 1) * StWtIn), 2)

    End Sub


    ''' <summary>
    ''' Prices fuel type af + 1 through the four front-end steps and copies each result into MHFTC
    ''' columns 1 to 4. RR and SWU must already be set by Calculate_Enrichment_Details. Each of the
    ''' loss fractions Lff, Lfc and Lfe divides as 1 - loss, so each must stay below 1.
    ''' </summary>
    Sub Calculate_FuelCost_MH(ByVal af As Short)


        ' A nonzero RR scales purchase and conversion by the feed needed per kg of enriched
        ' product and by the loss Lfe. With RR = 0 those factors are left out and only Lff and Lfc
        ' apply.
        If RR(af + 1) <> 0 Then

            PurCost(af + 1) = 0
            ' Weighted sum of the fresh-fuel composition fractions times their purchase rates;
            ' these are the same fractions that Fill_FGFT shows multiplied by 100.
            PurCost(af + 1) = PurCost(af + 1) + NatOrLEU_Fresh(af + 1) * PurRate_NatOrLEU(af + 1)
            PurCost(af + 1) = PurCost(af + 1) + U233_Fresh(af + 1) * PurRate_U233(af + 1)
            PurCost(af + 1) = PurCost(af + 1) + DepU_Fresh(af + 1) * PurRate_DepU(af + 1)
            PurCost(af + 1) = PurCost(af + 1) + Pu_Fresh(af + 1) * PurRate_Pu(af + 1)
            PurCost(af + 1) = PurCost(af + 1) + Th_Fresh(af + 1) * PurRate_Th(af + 1)
            ' Example: all NatOrLEU at 100 per kg, with Lff = 0.01, Lfc = 0.005, Lfe = 0 and RR =
            ' 5.965, gives 100 × 1.0101 × 1.0050 × 5.965 ≈ 605.55.
            PurCost(af + 1) = PurCost(af + 1) * (1 / (1 - Lff(af + 1))) * (1 / (1 - Lfc(af + 1))) * (RR(af + 1) / (1 - Lfe(af + 1)))
            PurCost(af + 1) = Math.Round(PurCost(af + 1), 2)

            ConvCost(af + 1) = 0
            ConvCost(af + 1) = ConvCost(af + 1) + NatOrLEU_Fresh(af + 1) * ConvRate_NatOrLEU(af + 1)
            ConvCost(af + 1) = ConvCost(af + 1) + U233_Fresh(af + 1) * ConvRate_U233(af + 1)
            ConvCost(af + 1) = ConvCost(af + 1) + DepU_Fresh(af + 1) * ConvRate_DepU(af + 1)
            ConvCost(af + 1) = ConvCost(af + 1) + Pu_Fresh(af + 1) * ConvRate_Pu(af + 1)
            ConvCost(af + 1) = ConvCost(af + 1) + Th_Fresh(af + 1) * ConvRate_Th(af + 1)
            ' Scaled by exactly the same loss and RR factors as the purchase cost above.
            ConvCost(af + 1) = ConvCost(af + 1) * (1 / (1 - Lff(af + 1))) * (1 / (1 - Lfc(af + 1))) * (RR(af + 1) / (1 - Lfe(af + 1)))
            ConvCost(af + 1) = Math.Round(ConvCost(af + 1), 2)

        ElseIf RR(af + 1) = 0 Then

            PurCost(af + 1) = 0
            PurCost(af + 1) = PurCost(af + 1) + NatOrLEU_Fresh(af + 1) * PurRate_NatOrLEU(af + 1)
            PurCost(af + 1) = PurCost(af + 1) + U233_Fresh(af + 1) * PurRate_U233(af + 1)
            PurCost(af + 1) = PurCost(af + 1) + DepU_Fresh(af + 1) * PurRate_DepU(af + 1)
            PurCost(af + 1) = PurCost(af + 1) + Pu_Fresh(af + 1) * PurRate_Pu(af + 1)
            PurCost(af + 1) = PurCost(af + 1) + Th_Fresh(af + 1) * PurRate_Th(af + 1)
            ' Without RR, only the Lff and Lfc losses inflate the sum: 100 × 1.0101 × 1.0050 ≈
            ' 101.52 for the example mix.
            PurCost(af + 1) = PurCost(af + 1) * (1 / (1 - Lff(af + 1))) * (1 / (1 - Lfc(af + 1)))
            PurCost(af + 1) = Math.Round(PurCost(af + 1), 2)

            ConvCost(af + 1) = 0
            ConvCost(af + 1) = ConvCost(af + 1) + NatOrLEU_Fresh(af + 1) * ConvRate_NatOrLEU(af + 1)
            ConvCost(af + 1) = ConvCost(af + 1) + U233_Fresh(af + 1) * ConvRate_U233(af + 1)
            ConvCost(af + 1) = ConvCost(af + 1) + DepU_Fresh(af + 1) * ConvRate_DepU(af + 1)
            ConvCost(af + 1) = ConvCost(af + 1) + Pu_Fresh(af + 1) * ConvRate_Pu(af + 1)
            ConvCost(af + 1) = ConvCost(af + 1) + Th_Fresh(af + 1) * ConvRate_Th(af + 1)
            ConvCost(af + 1) = ConvCost(af + 1) * (1 / (1 - Lff(af + 1))) * (1 / (1 - Lfc(af + 1)))
            ConvCost(af + 1) = Math.Round(ConvCost(af + 1), 2)

        End If

        ' Row af + 1 of MHFTC holds the four step costs; Fill_FuelCostDet copies column cl into
        ' FGFMH row cl - 1.
        MHFTC(af + 1, 1) = PurCost(af + 1)
        MHFTC(af + 1, 2) = ConvCost(af + 1)


        ' Enrichment cost is the SWU per kg times the SWU rate, inflated only by Lff. SWU = 3.81
        ' at a rate of 120 with Lff = 0.01 gives 3.81 × 120 / 0.99 ≈ 461.82.
        EnrichmentCost(af + 1) = Math.Round((1 / (1 - Lff(af + 1))) * SWU(af + 1) * SWU_Rate(af + 1), 2)
        MHFTC(af + 1, 3) = EnrichmentCost(af + 1)

        ' Fabrication cost is the rate itself, with no loss or RR factor.
        FuelFabCost(af + 1) = FuelFabRate(af + 1)
        MHFTC(af + 1, 4) = FuelFabCost(af + 1)

    End Sub


    ''' <summary>
    ''' Totals the cost column of the break-up grid FGFSH into main-grid row afm - 1. That makes afm
    ''' one-based here, unlike the zero-based afm of Fill_FuelCostDet_Sub.
    ''' </summary>
    Sub Calculate_FuelCost_SH(ByVal afm As Short, ByVal af As Short)

        Dim cl As Short
        Dim temp, Tempannual, Annual As Single
        Dim nor, row As Short
        ' frmFuelCost here is the form's default instance, so every routine in this module that
        ' takes fm works on the same open form. Setting fm to Nothing at the end clears only this
        ' local reference.
        Dim fm As frmFuelCost = frmFuelCost

        row = fm.FGFSH.RowCount
        temp = 0
        ' This sums every row of column 1. A non-numeric cell throws InvalidCastException on
        ' conversion to Single.
        For cl = 1 To row
            Tempannual = fm.FGFSH(1, cl - 1).Value
            temp = temp + Tempannual
        Next
        fm.FGFMH.Text = temp
        fm.FGFMH(1, afm - 1).Value = temp

        Annual = 0
        nor = fm.FGFMH.RowCount
        For cl = 1 To nor
            temp = fm.FGFMH(1, cl - 1).Value
            Annual = Annual + temp
        Next

        fm = Nothing
    End Sub


    ''' <summary>
    ''' Writes the three back-end expense figures into the Cost column, in the row order of the
    ''' labels that Format_FGBEE writes. That routine must have created the three rows first.
    ''' </summary>
    Sub Fill_FGBEE()

        Dim fm As frmFuelCost = frmFuelCost
        fm.FGBEE(1, 0).Value = SpFuelTransport
        fm.FGBEE(1, 1).Value = SpFuelRepro
        fm.FGBEE(1, 2).Value = HLWDispose
        fm = Nothing

    End Sub


    ''' <summary>
    ''' Fills the recovered-material rates only when BEFC is 1; for any other value the Cost cells
    ''' keep whatever they held.
    ''' </summary>
    Sub Fill_FGBER()

        Dim fm As frmFuelCost = frmFuelCost
        If BEFC = 1 Then
            fm.FGBER(1, 0).Value = ReU_Rate
            fm.FGBER(1, 1).Value = RePu_Rate
            fm.FGBER(1, 2).Value = ReTh_Rate
        End If
        fm = Nothing

    End Sub


    ''' <summary>
    ''' Writes one row per fuel type (row cl - 1 for type cl) into the 16 text columns laid out by
    ''' Format_FGFT, which must already have set RowCount to NFT. The button columns 16 and 17 are
    ''' left untouched.
    ''' </summary>
    Sub Fill_FGFT()

        Dim cl As Short
        Dim fm As frmFuelCost = frmFuelCost

        For cl = 1 To NFT
            fm.FGFT(0, cl - 1).Value = cl
            fm.FGFT(1, cl - 1).Value = FuelTy(cl)
            fm.FGFT(2, cl - 1).Value = Periodfrom(cl)
            fm.FGFT(3, cl - 1).Value = Periodto(cl)
            fm.FGFT(4, cl - 1).Value = FuelWtIni(cl)
            fm.FGFT(5, cl - 1).Value = FuelWtAnn(cl)
            ' Composition fractions are shown as weight percent, so 0.0071 appears as 0.71.
            fm.FGFT(6, cl - 1).Value = NatOrLEU_Fresh(cl) * 100
            fm.FGFT(7, cl - 1).Value = U233_Fresh(cl) * 100
            fm.FGFT(8, cl - 1).Value = DepU_Fresh(cl) * 100
            fm.FGFT(9, cl - 1).Value = Pu_Fresh(cl) * 100
            fm.FGFT(10, cl - 1).Value = Th_Fresh(cl) * 100
            fm.FGFT(11, cl - 1).Value = NatOrLEU_Spent(cl) * 100
            fm.FGFT(12, cl - 1).Value = U233_Spent(cl) * 100
            fm.FGFT(13, cl - 1).Value = DepU_Spent(cl) * 100
            fm.FGFT(14, cl - 1).Value = Pu_Spent(cl) * 100
            fm.FGFT(15, cl - 1).Value = Th_Spent(cl) * 100
        Next

        fm = Nothing

    End Sub


    ''' <summary>
    ''' Loads fuel type af + 1 into the main cost grid: check box cl takes FCProcess(af + 1, cl),
    ''' and FGFMH row cl - 1 takes cost, advance period and loss entry cl.
    ''' </summary>
    Sub Fill_FuelCostDet(ByRef af As Short)

        Dim cl As Short
        Dim fm As frmFuelCost = frmFuelCost

        For cl = 0 To fm.ChkFCProcess.Count - 1
            ' The stored number is converted to CheckState, so 0 clears the box and 1 checks it.
            ' Format_FuelCostDet hides rows based on these same boxes, so its layout matches this
            ' fuel type only when it runs after this.
            fm.ChkFCProcess(cl).CheckState = FCProcess(af + 1, cl)
        Next

        For cl = 1 To fm.FGFMH.RowCount
            fm.FGFMH(1, cl - 1).Value = MHFTC(af + 1, cl)
            fm.FGFMH(2, cl - 1).Value = AdvPeriod(af + 1, cl)
            ' Losses are written as text, unlike the cost and the advance period.
            fm.FGFMH(3, cl - 1).Value = CStr(Loss(af + 1, cl))
        Next

        fm.FrameFMH.Text = "Cost Details of Fuel Cycle for " & FuelTy(af + 1)
        fm = Nothing

    End Sub


    ''' <summary>
    ''' SHFTC is read as (fuel type, process, entry), all one-based, with afm as the zero-based
    ''' process index.
    ''' </summary>
    Sub Fill_FuelCostDet_Sub(ByRef afm As Object, ByRef af As Object)

        Dim cl As Short
        Dim fm As frmFuelCost = frmFuelCost

        For cl = 1 To fm.FGFSH.RowCount
            ' Row cl - 1 shows SHFTC entry cl of process afm + 1, and afm is also the zero-based
            ' index of the check box named in the frame title. Shown as text, like the losses, so
            ' a rate cleared in the cell is stored as blank and warned of.
            fm.FGFSH(1, cl - 1).Value = CStr(SHFTC(af + 1, afm + 1, cl))
        Next

        ' The title uses the caption of check box afm, which shares its index with the FGFMH row
        ' of the same process.
        fm.FrameFSH.Text = "Cost Break-up for " & fm.ChkFCProcess(afm).Text & " of " & FuelTy(af + 1)
        fm = Nothing

    End Sub


    ''' <summary>
    ''' Lays out the 3 by 3 back-end expense grid and sizes the surrounding frames to it. Widths
    ''' scale with SFH and heights with SFV.
    ''' </summary>
    Sub Format_FGBEE()

        Dim cl As Object
        Dim fm As frmFuelCost = frmFuelCost

        With fm.FGBEE
            .RowCount = 3
            .ColumnCount = 3
            If .RowCount <> 0 Then

                .Columns(0).Name = "Description"
                .Columns(1).Name = "Cost"
                .Columns(2).Name = "Unit"
                .Columns(0).Width = 240 * SFH
                .Columns(1).Width = 84 * SFH
                .Columns(2).Width = 60 * SFH

                ' Grid width is the sum of the column widths plus a 3 * SFH margin; with SFH = 1
                ' that is 3 + 240 + 84 + 60 = 387.
                .Width = 3 * SFH

                For cl = 0 To .ColumnCount - 1
                    .Width = .Width + .Columns(cl).Width
                Next

                For cl = 0 To .RowCount - 1
                    .Rows(cl).Height = 24 * SFV
                    .Rows(cl).Visible = True
                    .Rows(cl).DefaultCellStyle.WrapMode = DataGridViewTriState.True
                Next
            End If

            For cl = 0 To .ColumnCount - 1
                .Columns(cl).SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            .Columns(0).DefaultCellStyle.WrapMode = DataGridViewTriState.True
            .Columns(0).DefaultCellStyle.BackColor = SystemColors.ButtonFace
            .Columns(0).ReadOnly = True

        End With

        With fm
            ' Height is rebuilt from the header and row heights. When OptBEFC(0) is checked, row 1
            ' (the re-processing charges) is hidden and its height taken back off, so with SFV = 1
            ' the rows add 48 instead of 72.
            .FGBEE.Height = .FGBEE.ColumnHeadersHeight + CInt(3 * SFV)
            For cl = 0 To .FGBEE.RowCount - 1
                .FGBEE.Height = .FGBEE.Height + .FGBEE.Rows(cl).Height
                If (.OptBEFC(0).Checked And cl = 1) Then
                    .FGBEE.Rows(cl).Visible = False
                    .FGBEE.Height = .FGBEE.Height - .FGBEE.Rows(cl).Height
                End If
            Next
            ' Each frame is the child's size plus twice its left or top offset, which gives equal
            ' margins on both sides. Format_FGBER later widens FrameBEFC again, so it has to run
            ' after this.
            .FrameBEExpend.Width = (2 * .FGBEE.Left) + .FGBEE.Width
            .FrameBEExpend.Height = (2 * .FGBEE.Top) + .FGBEE.Height
            .FrameBEFC.Width = .FrameBEExpend.Left + .FrameBEExpend.Width + .FrameBEExpend.Left
            .FrameBEFC.Height = (2 * .FrameBEExpend.Top) + .FrameBEExpend.Height

            .FGBEE(0, 0).Value = "Spent Fuel Transportation Charges"
            .FGBEE(0, 1).Value = "Spent Fuel Re-processing Charges"
            .FGBEE(0, 2).Value = "Waste Disposal Charges"
            .FGBEE(2, 0).Value = (Cur & "/kg")
            .FGBEE(2, 1).Value = (Cur & "/kg")
            .FGBEE(2, 2).Value = (Cur & "/kg")

        End With

        fm = Nothing

    End Sub


    ''' <summary>
    ''' Lays out the recovered-material grid the same way as Format_FGBEE and places its frame to
    ''' the right of FrameBEExpend.
    ''' </summary>
    Sub Format_FGBER()

        Dim cl As Short
        Dim fm As frmFuelCost = frmFuelCost

        With fm.FGBER
            .RowCount = 3
            .ColumnCount = 3
            If .RowCount <> 0 Then

                .Columns(0).Name = "Description"
                .Columns(1).Name = "Cost"
                .Columns(2).Name = "Unit"
                .Columns(0).Width = 240 * SFH
                .Columns(1).Width = 84 * SFH
                .Columns(2).Width = 60 * SFH

                .Width = 3 * SFH
                For cl = 0 To .ColumnCount - 1
                    .Width = .Width + .Columns(cl).Width
                Next
                .Columns(0).DefaultCellStyle.WrapMode = DataGridViewTriState.True
                .Columns(0).DefaultCellStyle.BackColor = SystemColors.ButtonFace
                .Columns(0).ReadOnly = True

                .Height = .ColumnHeadersHeight + CInt(3 * SFV)
                For cl = 0 To .RowCount - 1
                    .Rows(cl).Height = 24 * SFV
                    .Rows(cl).Visible = True
                    .Rows(cl).DefaultCellStyle.WrapMode = DataGridViewTriState.True
                    .Height = .Height + .Rows(cl).Height
                Next
            End If
            For cl = 0 To .ColumnCount - 1
                .Columns(cl).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        End With

        With fm
            .FrameBERev.Width = 2 * .FGBER.Left + .FGBER.Width
            .FrameBERev.Height = 2 * .FGBER.Top + .FGBER.Height
            ' Placement depends on the final width of FrameBEExpend, set in Format_FGBEE, plus a
            ' 24 * SFH gap.
            .FrameBERev.Left = .FrameBEExpend.Left + .FrameBEExpend.Width + CInt(24 * SFH)
            .FrameBEFC.Width = .FrameBERev.Left + .FrameBERev.Width + .FrameBEExpend.Left
            ' Overwrites the FrameBEFC height set by Format_FGBEE, this time measuring from
            ' FrameBERev.
            .FrameBEFC.Height = 2 * .FrameBERev.Top + .FrameBERev.Height

            .FGBER(0, 0).Value = "Cost of Reprocessed Uranium"
            .FGBER(0, 1).Value = "Cost of recovered Pu"
            .FGBER(0, 2).Value = "Cost of recovered Thorium"
            .FGBER(2, 0).Value = (Cur & "/kg")
            .FGBER(2, 1).Value = (Cur & "/kg")
            .FGBER(2, 2).Value = (Cur & "/kg")

        End With

        fm = Nothing
    End Sub


    ''' <summary>
    ''' Builds the fuel-type grid with 16 text columns plus two button columns and one row per fuel
    ''' type. Its column widths line up under the column groups of the FGFTTit header grid.
    ''' </summary>
    Sub Format_FGFT()

        Dim cl, rw, ab As Short
        Dim coli(1) As DataGridViewButtonColumn
        Dim fm As frmFuelCost = frmFuelCost

        If NFT > 0 Then
            fm.FGFT.RowCount = NFT
        Else
            fm.FGFT.RowCount = 0
        End If

        If fm.FGFT.RowCount > 0 Then
            With fm.FGFT
                ' Setting ColumnCount to 16 drops any button columns left from an earlier call, so
                ' repeated calls still end with 18 columns, indices 0 to 17.
                .ColumnCount = 16
                .Columns(0).Width = 24 * SFH
                .Columns(1).Width = 125 * SFH

                coli(0) = New DataGridViewButtonColumn()
                .Columns.Add(coli(0))
                ' With UseColumnTextForButtonValue off, each button shows its own cell value,
                ' which is set per row below.
                coli(0).UseColumnTextForButtonValue = False

                coli(1) = New DataGridViewButtonColumn()
                .Columns.Add(coli(1))
                coli(1).UseColumnTextForButtonValue = False

                For cl = 2 To 3
                    .Columns(cl).Width = 38 * SFH
                Next
                For cl = 4 To 5
                    .Columns(cl).Width = 58 * SFH
                Next
                For cl = 6 To 15
                    .Columns(cl).Width = 42 * SFH
                Next

                .Columns(16).Width = 116 * SFH
                .Columns(17).Width = 84 * SFH

                .Columns(0).Name = "TY"
                .Columns(1).Name = "Fuel Description"
                .Columns(2).Name = "From Year"
                .Columns(3).Name = "To Year"
                .Columns(4).Name = "Initial"
                .Columns(5).Name = "Annual"
                .Columns(6).Name = "NU/ LEU"
                .Columns(7).Name = "U233"
                .Columns(8).Name = "DepU"
                .Columns(9).Name = "Pu"
                .Columns(10).Name = "Th"
                .Columns(11).Name = "NU/ LEU"
                .Columns(12).Name = "U233"
                .Columns(13).Name = "DepU"
                .Columns(14).Name = "Pu"
                .Columns(15).Name = "Th"

                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ColumnHeadersDefaultCellStyle.BackColor = SystemColors.ControlDark
                .Width = 3 * SFH
                For cl = 0 To .ColumnCount - 1
                    .Width = .Width + .Columns(cl).Width
                Next
                For cl = 0 To .ColumnCount - 1
                    .Columns(cl).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                Next

                .Columns(0).DefaultCellStyle.WrapMode = DataGridViewTriState.True
                .Columns(0).DefaultCellStyle.BackColor = SystemColors.ButtonFace
                .Columns(0).ReadOnly = True

                .Columns(1).DefaultCellStyle.WrapMode = DataGridViewTriState.True
                .Columns(1).DefaultCellStyle.BackColor = SystemColors.ButtonFace
                .Columns(1).ReadOnly = True

                .Height = .ColumnHeadersHeight + CInt(3 * SFV)
                For rw = 0 To .RowCount - 1
                    .Rows(rw).Height = 24 * SFV
                Next

                For rw = 0 To .RowCount - 1
                    .Height = .Height + .Rows(rw).Height
                Next

                For cl = 0 To .ColumnCount - 1
                    .Columns(cl).SortMode = DataGridViewColumnSortMode.NotSortable
                Next
            End With

            For ab = 0 To NFT - 1
                fm.FGFT(16, ab).Value = "Show/Edit Details"
                fm.FGFT(17, ab).Value = "Delete Type"
            Next

            fm.FGFT.Visible = True

            ' The grid starts 6 * SFV above the bottom edge of FGFTTit, so it overlaps the title
            ' grid's header.
            fm.FGFT.Top = fm.FGFTTit.Top + fm.FGFTTit.Height - CInt(6 * SFV)
        Else
            fm.FGFT.Visible = False
        End If

        fm = Nothing

    End Sub


    ''' <summary>
    ''' Builds the header-only grid that sits above FGFT, whose eight columns group FGFT's eighteen.
    ''' The widths are 76 = 2 × 38 for the years, 116 = 2 × 58 for the feed weights, 210 = 5 × 42
    ''' for each composition block, and 116 and 84 over the two button columns.
    ''' </summary>
    Sub Format_FGFTTit()

        Dim cl As Short
        Dim coli(1) As DataGridViewButtonColumn
        Dim fm As frmFuelCost = frmFuelCost


        ' FGFT is emptied here, so Format_FGFT must run after this to rebuild its rows.
        fm.FGFT.RowCount = 0
        fm.FGFTTit.Top = fm.cmdAdd.Top + fm.cmdAdd.Height + CInt(4 * SFV)

        With fm.FGFTTit
            .ColumnCount = 6
            .Columns(0).Width = 24 * SFH
            .Columns(1).Width = 125 * SFH

            coli(0) = New DataGridViewButtonColumn()
            .Columns.Add(coli(0))
            coli(0).UseColumnTextForButtonValue = False

            coli(1) = New DataGridViewButtonColumn()
            .Columns.Add(coli(1))
            coli(1).UseColumnTextForButtonValue = False

            .Columns(2).Width = 76 * SFH
            .Columns(3).Width = 116 * SFH

            For cl = 4 To 5
                .Columns(cl).Width = 210 * SFH
            Next
            .Columns(6).Width = 116 * SFH
            .Columns(7).Width = 84 * SFH

            .Columns(0).Name = ""
            .Columns(1).Name = ""
            .Columns(2).Name = "Usage Period"
            .Columns(3).Name = "Feed in (kg)"
            .Columns(4).Name = "Fresh fuel composition" & Chr(13) & "(weight %)"
            .Columns(5).Name = "Spent fuel composition" & Chr(13) & "(weight %)"

            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Width = 3 * SFH
            For cl = 0 To .ColumnCount - 1
                .Width = .Width + .Columns(cl).Width
            Next

            .Columns(0).DefaultCellStyle.WrapMode = DataGridViewTriState.True
            .Columns(0).DefaultCellStyle.BackColor = SystemColors.ButtonFace
            .Columns(0).ReadOnly = True

            ' Height covers only the header row, because this grid has no data rows.
            .Height = .ColumnHeadersHeight

            For cl = 0 To .ColumnCount - 1
                .Columns(cl).SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        End With

        fm = Nothing

    End Sub


    ''' <summary>
    ''' Lays out the main cost grid with one row per process in MHFTC column order and adds a
    ''' Show/Edit Details button column. It hides rows whose process check box is cleared, then
    ''' stacks the controls of FrameFMH from top to bottom.
    ''' </summary>
    Sub Format_FuelCostDet()

        Dim coli As DataGridViewButtonColumn
        Dim cl As Short
        Dim fm As frmFuelCost = frmFuelCost

        fm.FGFMH.Visible = True

        With fm.FGFMH
            .RowCount = 4
            .ColumnCount = 4
            .Columns(0).Name = "Process"
            .Columns(1).Name = "Cost in " & Cur & "/kg (**)"
            .Columns(2).Name = "Advance Period (*)"
            .Columns(3).Name = "Losses during Process (%)"

            coli = New DataGridViewButtonColumn()
            .Columns.Add(coli)
            coli.UseColumnTextForButtonValue = False

            .Columns(0).DefaultCellStyle.BackColor = SystemColors.ButtonFace
            .Columns(0).ReadOnly = True

            .Columns(0).Width = 160 * SFH
            .Columns(1).Width = 64 * SFH
            .Columns(2).Width = 64 * SFH
            .Columns(3).Width = 64 * SFH
            .Columns(4).Width = 120 * SFH

            .Width = 3 * SFH
            For cl = 0 To .ColumnCount - 1
                .Width = .Width + .Columns(cl).Width
            Next

            .Height = .ColumnHeadersHeight + CInt(3 * SFV)
            For cl = 0 To .RowCount - 1
                ' Row 1 is taller so that its longer conversion label can wrap.
                If cl = 1 Then
                    .Rows(cl).Height = 36 * SFV
                End If
                If cl <> 1 Then
                    .Rows(cl).Height = 24 * SFV
                End If
                .Rows(cl).Visible = True
                .Rows(cl).DefaultCellStyle.WrapMode = DataGridViewTriState.True
                .Height = .Height + .Rows(cl).Height
            Next
        End With

        fm.FGFMH(0, 0).Value = "Purchase of fuel material"
        fm.FGFMH(0, 1).Value = "Conversion to suitable chemical form"
        fm.FGFMH(0, 2).Value = "Uranium enrichment"
        fm.FGFMH(0, 3).Value = "Fuel fabrication"

        For cl = 0 To fm.FGFMH.RowCount - 1
            fm.FGFMH(4, cl).Value = "Show/Edit Details"
            ' Row cl follows check box cl, so ChkFCProcess needs at least four entries; the height
            ' of each hidden row comes back off the grid.
            If fm.ChkFCProcess(cl).CheckState = CheckState.Unchecked Then
                fm.FGFMH.Rows(cl).Visible = False
                fm.FGFMH.Height = fm.FGFMH.Height - fm.FGFMH.Rows(cl).Height
            End If

            ' The height falls back to the header plus 3 * SFV only when all four rows are hidden,
            ' and in that case the whole grid is hidden.
            If fm.FGFMH.Height = fm.FGFMH.ColumnHeadersHeight + CInt(3 * SFV) Then fm.FGFMH.Visible = False
        Next
        ' The enrichment cost cell is read-only because Calculate_FuelCost_MH derives it from SWU
        ' and the SWU rate.
        fm.FGFMH(1, 2).ReadOnly = True
        fm.FGFMH(1, 2).Style.BackColor = SystemColors.ButtonFace

        ' Builds a vertical stack in which each control starts 4 * SFV below the one above, and
        ' FrameFMH grows to end 4 * SFV under lblnote.
        fm.cmdHideMain.Top = 20 * SFV
        fm.FrameFuelProcess.Top = (CInt(20 * SFV) + fm.cmdHideMain.Height) + CInt(4 * SFV)
        fm.FGFMH.Top = fm.FrameFuelProcess.Height + fm.FrameFuelProcess.Top + CInt(4 * SFV)
        fm.FGFMH.BringToFront()
        fm.lblnote.Top = fm.FGFMH.Top + fm.FGFMH.Height + CInt(4 * SFV)
        fm.FrameFMH.Top = fm.FrameFTDet.Top + fm.FrameFTDet.Height + CInt(4 * SFV)
        fm.FrameFMH.Height = fm.lblnote.Top + fm.lblnote.Height + CInt(4 * SFV)

        fm = Nothing

    End Sub


    ''' <summary>
    ''' Sizes and labels the break-up grid for one process: 0 is purchase, 1 conversion, 2
    ''' enrichment and 3 fabrication, the same order as the FGFMH rows.
    ''' </summary>
    Sub Format_FuelCostDet_Sub(ByVal FTPIndex As Short)

        Dim cl As Short
        Dim fm As frmFuelCost = frmFuelCost

        fm.FrameFSH.Left = fm.FrameFMH.Left + fm.FrameFMH.Width + CInt(6 * SFH)
        fm.FrameFSH.Top = fm.FrameFMH.Top

        With fm.FGFSH
            ' Fabrication has a single rate row. Every other index gets five rows, and an index
            ' outside 0 to 3 leaves those rows unlabeled.
            If FTPIndex <> 3 Then
                .RowCount = 5
            End If
            If FTPIndex = 3 Then
                .RowCount = 1
            End If
            .ColumnCount = 2
            .Columns(0).Name = "Parameter description"
            .Columns(1).Name = "Cost"
            .Columns(0).DefaultCellStyle.BackColor = SystemColors.ButtonFace
            .Columns(0).ReadOnly = True
            .Columns(0).Width = 200 * SFH
            .Columns(1).Width = 114 * SFH

            .Width = 4 * SFH
            For cl = 0 To .ColumnCount - 1
                .Width = .Width + .Columns(cl).Width
                .Columns(cl).DefaultCellStyle.WrapMode = DataGridViewTriState.True
            Next
            .Height = .ColumnHeadersHeight + CInt(3 * SFV)
            For cl = 0 To .RowCount - 1
                .Rows(cl).Height = 36 * SFV
                .Height = .Height + .Rows(cl).Height
            Next
        End With


        If FTPIndex = 0 Then
            fm.FGFSH(0, 0).Value = "Rate of NatOrLEU Purchase (" & Cur & "/kg)"
            fm.FGFSH(0, 1).Value = "Rate of U233 Purchase (" & Cur & "/kg)"
            fm.FGFSH(0, 2).Value = "Rate of DepU Purchase (" & Cur & "/kg)"
            fm.FGFSH(0, 3).Value = "Rate of Pu Purchase (" & Cur & "/kg)"
            fm.FGFSH(0, 4).Value = "Rate of Th Purchase (" & Cur & "/kg)"
        ElseIf FTPIndex = 1 Then
            fm.FGFSH(0, 0).Value = "Rate of Chemical conversion for NatOrLEU (" & Cur & "/kg)"
            fm.FGFSH(0, 1).Value = "Rate of Chemical conversion for U233 (" & Cur & "/kg)"
            fm.FGFSH(0, 2).Value = "Rate of Chemical conversion for DepU (" & Cur & "/kg)"
            fm.FGFSH(0, 3).Value = "Rate of Chemical conversion for Pu (" & Cur & "/kg)"
            fm.FGFSH(0, 4).Value = "Rate of Chemical conversion for Th (" & Cur & "/kg)"
        ElseIf FTPIndex = 2 Then
            ' The enrichment rows hold the assays shown as percent, the SWU per kg and the SWU
            ' rate, while Calculate_Enrichment_Details works on fractions.
            fm.FGFSH(0, 0).Value = "Feed Assay- mass fraction (%)"
            fm.FGFSH(0, 1).Value = "Tail Assay- mass fraction (%)"
            fm.FGFSH(0, 2).Value = "Enrichment- mass fraction (%)"
            fm.FGFSH(0, 3).Value = "Seperative Works Units" & Chr(10) & "(SWU/kg of Enriched U)"
            fm.FGFSH(0, 4).Value = "Rate of SWUs" & " (" & Cur & "/SWU)"
        ElseIf FTPIndex = 3 Then
            fm.FGFSH(0, 0).Value = "Rate of fabrication of fuel" & " (" & Cur & "/kg)"
        End If

        ' FrameFSH ends 4 * SFV below the grid, whose height depends on the row count chosen
        ' above.
        fm.FrameFSH.Height = fm.FGFSH.Top + fm.FGFSH.Height + CInt(4 * SFV)
        fm = Nothing

    End Sub

End Module
