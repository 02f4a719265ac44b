' Builds and fills two grids on frmTimeSchHEEP: FGTP holds seven named phase durations in years,
' and FGTS holds five events with a calendar year for each. The two Format routines create the
' rows, columns, labels and sizes, and size the frame around each grid. The Fill routines write
' into cells those routines create. Fill_TimePeriod copies module-level durations into FGTP.
' Fill_TimeSchedule_CalYrs then reads the first four durations back from FGTP and chains them into
' event years. Format_TimePeriod positions FrameTP from FrameTS's size, so it relies on
' Format_TimeSchedule_CalYrs having run first.
Option Explicit
Imports Microsoft.Office.Interop

Module Module1TimeSch

    Sub Fill_TimeSchedule_CalYrs()

        Dim Z, ConsStartYr, ConsPeriod, OpStartYr, OpPeriod, DecomStartYr, DCurrentEventYr, OpEndYr As Short
        Dim Coolingdtn, Decomdtn As Short

        With frmTimeSchHEEP.FGTS

            'Populate Event ID's
            For Z = 1 To .ColumnCount - 1
                ' Columns 1 to 5 of row 0 get event IDs 1 to 5, while column 0 keeps the "Event
                ' ID" label.
                .Item(Z, 0).Value = Z
            Next

            'time period durations
            ConsPeriod = frmTimeSchHEEP.FGTP.Item(1, 0).Value
            OpPeriod = frmTimeSchHEEP.FGTP.Item(1, 1).Value
            Coolingdtn = frmTimeSchHEEP.FGTP.Item(1, 2).Value
            Decomdtn = frmTimeSchHEEP.FGTP.Item(1, 3).Value


            'populating each event's start date (construction start)
            If Y_ConsStart = 0 Or Y_ConsStart = 0 Then
                .Item(1, 1).Value = CDbl(Today.Year) 'C_Year
            Else
                .Item(1, 1).Value = Y_ConsStart 'C_Year
            End If

            'Calculating year for each event

            'construction start yr
            ConsStartYr = .Item(1, 1).Value
            'opertion start year
            OpStartYr = ConsStartYr + ConsPeriod
            ' Each year builds on the one before it. For example, a start of 2020 with
            ' construction 5, operation 40, cooling 5 and decommissioning 10 gives operation start
            ' 2025.
            .Item(2, 1).Value = OpStartYr
            'operation end year
            OpEndYr = OpStartYr + OpPeriod - 1
            ' The -1 makes the end year inclusive, so 40 years from 2025 ends in 2064.
            .Item(3, 1).Value = OpEndYr
            'de commision start year
            DecomStartYr = OpEndYr + Coolingdtn + 1
            ' The +1 leaves the cooling years strictly between the phases, so 2064 + 5 + 1 gives
            ' 2070.
            .Item(4, 1).Value = DecomStartYr
            'deco commi ends / site closure

            DCurrentEventYr = DecomStartYr + Decomdtn - 1
            ' Site closure is the last inclusive decommissioning year, so 2070 + 10 - 1 gives
            ' 2079.
            .Item(5, 1).Value = DCurrentEventYr


        End With

    End Sub

    Sub Fill_TimePeriod()

        With frmTimeSchHEEP.FGTP

            ' Rows 0 to 6 take the durations in the same order as the labels Format_TimePeriod
            ' writes into column 0.
            .Item(1, 0).Value = N_Const
            .Item(1, 1).Value = N_Op
            .Item(1, 2).Value = N_Cool
            .Item(1, 3).Value = N_Decom
            .Item(1, 4).Value = N_Refur
            .Item(1, 5).Value = N_SpFuelCool
            .Item(1, 6).Value = N_HLWCool

        End With

    End Sub

    Sub Format_TimeSchedule_CalYrs()

        Dim Z As Short

        With frmTimeSchHEEP.FGTS

            .Top = 25

            ' One label column plus one column for each of the five events.
            .ColumnCount = 6
            .Columns(0).Name = "Event"
            .Columns(1).Name = "Start of Const- ruction"
            .Columns(2).Name = "Start of Operation"
            .Columns(3).Name = "End of Operation"
            .Columns(4).Name = "Start of De-commi- ssioning"
            .Columns(5).Name = "Site closure"


            .Columns(0).ReadOnly = True

            .ColumnHeadersDefaultCellStyle.Font = New Font(.Font, FontStyle.Bold)
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' The width starts from a small margin, and the loop then adds each column's width so
            ' the grid fits its columns without scrolling.
            .Width = 3 * SFH

            'Align contents in the columns

            For Z = 0 To .ColumnCount - 1
                .Columns(Z).Width = 85 * SFH
                .Width = .Width + .Columns(Z).Width
                .Columns(Z).DefaultCellStyle.WrapMode = DataGridViewTriState.True
                .Columns(Z).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(Z).DefaultCellStyle.BackColor = SystemColors.ButtonFace


                ' Every column is read-only, because the years are derived and not typed in.
                .Columns(Z).ReadOnly = True
                .Columns(Z).SortMode = DataGridViewColumnSortMode.NotSortable

            Next

            ' Row 0 holds event IDs and row 1 holds years, which matches the cells
            ' Fill_TimeSchedule_CalYrs writes.
            .RowCount = 2
            .Height = .ColumnHeadersHeight + 3 * SFH

            For Z = 0 To .RowCount - 1
                .Rows(Z).Height = 28 * SFH
                .Height = .Height + .Rows(Z).Height
            Next


        End With

        With frmTimeSchHEEP

            ' Sizes the frame to enclose the grid, plus a bottom margin scaled by SFV.
            .FrameTS.Width = .FGTS.Width + .FGTS.Left
            .FrameTS.Height = .FGTS.Height + .FGTS.Top + 5 * SFV

            'Filling up the labels

            .FGTS.Item(0, 0).Value = "Event ID"
            .FGTS.Item(0, 1).Value = "Year"


           
        End With

    End Sub

    Sub Format_TimePeriod()
        Dim Z

        With frmTimeSchHEEP.FGTP

            .Top = 25

            .ColumnCount = 2
            .Columns(0).Name = "Event"
            .Columns(1).Name = "Period (Yrs.)" 'In place of Yrs. either the length or the number of events can be mentioned here.


            .ColumnHeadersDefaultCellStyle.Font = New Font(.Font, FontStyle.Bold)
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' Same summing approach as the schedule grid, but with fixed pixel widths rather than
            ' SFH scaling.
            .Width = 3

            'Aligning contents in columns
            .Columns(0).Width = 342 'Selected by try and error basis
            .Columns(1).Width = 85

            For Z = 0 To .ColumnCount - 1
                .Width = .Width + .Columns(Z).Width
                .Columns(Z).DefaultCellStyle.WrapMode = DataGridViewTriState.True
            Next


            ' Seven rows, one for each duration label written below, and Fill_TimePeriod fills
            ' rows 0 to 6.
            .RowCount = 7 'the actual datavalues entered
            .Columns(0).DefaultCellStyle.BackColor = SystemColors.ButtonFace
            .Columns(0).ReadOnly = True
            .Height = .ColumnHeadersHeight + 3
            For Z = 0 To .RowCount - 1
                .Rows(Z).Height = 24
                .Height = .Height + .Rows(Z).Height
            Next


        End With

        With frmTimeSchHEEP
            For Z = 0 To .FGTP.ColumnCount - 1

                .FGTP.Columns(Z).SortMode = DataGridViewColumnSortMode.NotSortable

            Next

            'Filling up the labels

            .FGTP.Item(0, 0).Value = "Construction"
            .FGTP.Item(0, 1).Value = "Operation"
            .FGTP.Item(0, 2).Value = "Cooling before de-commissioning"
            .FGTP.Item(0, 3).Value = "De-commissioning"
            .FGTP.Item(0, 4).Value = "Refurbishment"
            .FGTP.Item(0, 5).Value = "Spent fuel cooling"
            .FGTP.Item(0, 6).Value = "Waste cooling"

            .FrameTP.Width = .FGTP.Width + .FGTP.Left
            .FrameTP.Height = .FGTP.Height + .FGTP.Top + 5 * SFV
            ' Places FrameTP 50*SFH to the right of FrameTS, so FrameTS must already have its
            ' final width.
            .FrameTP.Left = .FrameTS.Left + .FrameTS.Width + 50 * SFH
        End With

    End Sub

End Module
