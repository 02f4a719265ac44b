' Runs a maximized MDI child form where the user enters front-end and back-end fuel cycle costs.
' Radio buttons and check boxes are built at load time and wired to parameterless handlers. The
' front/back choice shows one set of frames and buttons and moves the shared "go next" buttons
' between FrameProceed and the hidden Framehide. In front-end mode, FGFT lists fuel types: column
' 16 of a row opens its main-head grid FGFMH, and column 4 of that grid opens the sub-head grid
' FGFSH. Edits are written back into shared arrays through Store_FMH/Store_FSH before each
' recalculation, with FTIndex and FTPIndex holding the open rows.
Option Strict Off
Option Explicit On
Public Class frmFuelCost
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Two radio buttons, indices 0 and 1, since VB array bounds give the upper index. Index 0
    ''' selects front end and index 1 back end. They are created in the Load handler, so they are
    ''' Nothing before it runs.
    ''' </summary>
    Public OptFEBE(1) As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Back-end option buttons, with index 0 for direct disposal and 1 for reprocessing. They are
    ''' placed inside FrameBEFCOpt at load time.
    ''' </summary>
    Public OptBEFC(1) As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Four process check boxes, indices 0 to 3. Each one's CheckedChanged is wired to
    ''' ChkFCProcessClick.
    ''' </summary>
    Public ChkFCProcess(3) As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Zero-based FGFT row currently opened. The shared per-fuel-type arrays are read at FTIndex +
    ''' 1, so row 0 maps to array entry 1.
    ''' </summary>
    Public FTIndex As Integer

    ''' <summary>
    ''' Takes no arguments, so it cannot tell which of the four boxes changed; any change simply
    ''' rebuilds the details grid layout.
    ''' </summary>
    Private Sub ChkFCProcessClick()
        Format_FuelCostDet()
    End Sub

    ''' <summary>
    ''' Sets position, size and font in one call. The style and unit shorts are cast to FontStyle
    ''' and GraphicsUnit, so the 0 and 3 that callers pass mean Regular and Point.
    ''' </summary>
    Private Sub FormatControl(ByVal Cntrl As System.Windows.Forms.Control, ByVal CntrlLeft As Short, ByVal CntrlWidth As Short, ByVal CntrlTop As Short, ByVal CntrlHeight As Short, ByVal CntrlFont As String, ByVal CntrlFontSize As Single, ByVal CntrlFontStyle As Short, ByVal CntrlFontUnit As Short)
        Cntrl.Top = CntrlTop
        Cntrl.Height = CntrlHeight
        Cntrl.Width = CntrlWidth
        Cntrl.Left = CntrlLeft
        Cntrl.Font = New System.Drawing.Font(CntrlFont, CntrlFontSize, CType(CntrlFontStyle, System.Drawing.FontStyle), CType(CntrlFontUnit, System.Drawing.GraphicsUnit))
    End Sub
    ''' <summary>
    ''' Hooked to both buttons' CheckedChanged, so one switch raises it twice. It acts only on
    ''' whichever button is checked at that moment. The expenditure grid is rebuilt in both
    ''' branches, while the revenue grid and frame exist only for reprocessing.
    ''' </summary>
    Private Sub OptBEFCClick()
        If (OptBEFC(0).Checked) Then
            Format_FGBEE()
            Fill_FGBEE()
            FrameBERev.Visible = False
            FGBEE.ClearSelection()
        ElseIf (OptBEFC(1).Checked) Then
            Format_FGBEE()
            Fill_FGBEE()
            Format_FGBER()
            Fill_FGBER()
            FrameBERev.Visible = True
            FGBER.ClearSelection()
        End If
    End Sub

    ''' <summary>
    ''' Also raised twice per switch, once per button. The inactive mode's go-next pair is parked in
    ''' Framehide and the active pair is moved into FrameProceed. The bottom row is laid out left to
    ''' right: e.g. with SFH 1, a store button 100 wide and an update button 120 wide, store sits at
    ''' 8, update at 116 and FrameProceed at 244.
    ''' </summary>
    Private Sub OptFEBEClick()
        If (OptFEBE(0).Checked) Then
            ' The update button shows only when building a new case. If BuildNewCase and ReadCase
            ' are both True, ReadCase wins because its line runs second.
            If (BuildNewCase = True) Then CmdUpDB_FuelCost_FE.Visible = True
            If (ReadCase = True) Then CmdUpDB_FuelCost_FE.Visible = False
            FrameFTDet.Visible = True
            CmdStore_FuelCost_FE.Visible = True
            FrameBEFC.Visible = False
            FrameBEFCOpt.Visible = False
            CmdUpDB_FuelCost_BE.Visible = False
            CmdStore_FuelCost_BE.Visible = False
            CmdGoNext_0.Visible = True
            CmdGoNextSymbol_0.Visible = True
            CmdGoNext_1.Visible = False
            CmdGoNextSymbol_1.Visible = False
            CmdGoNext_0.Parent = FrameProceed
            ' Centers the button vertically in FrameProceed. Under Option Strict Off the Double
            ' result is converted implicitly to the Integer Top.
            CmdGoNext_0.Top = (FrameProceed.Height - CmdGoNext_0.Height) * 0.5
            CmdGoNext_0.Left = 4 * SFH
            CmdGoNextSymbol_0.Parent = FrameProceed
            CmdGoNextSymbol_0.Top = 4 * SFV
            CmdGoNextSymbol_0.Left = CmdGoNext_0.Left + CmdGoNext_0.Width
            CmdGoNext_1.Parent = Framehide
            CmdGoNextSymbol_1.Parent = Framehide
            CmdStore_FuelCost_FE.Left = 8 * SFH
            CmdUpDB_FuelCost_FE.Left = CmdStore_FuelCost_FE.Left + CmdStore_FuelCost_FE.Width + CInt(8 * SFH)
            FrameProceed.Left = CmdUpDB_FuelCost_FE.Left + CmdUpDB_FuelCost_FE.Width + CInt(8 * SFH)

        ElseIf (OptFEBE(1).Checked) Then
            ' Same visibility rule as the front-end branch, applied to the back-end update button.
            If (BuildNewCase = True) Then CmdUpDB_FuelCost_BE.Visible = True
            If (ReadCase = True) Then CmdUpDB_FuelCost_BE.Visible = False
            FrameFTDet.Visible = False
            FrameFMH.Visible = False
            FrameFSH.Visible = False
            CmdUpDB_FuelCost_FE.Visible = False
            CmdStore_FuelCost_FE.Visible = False
            FrameBEFC.Visible = True
            FrameBEFCOpt.Visible = True
            ' Puts the back-end option frame directly under FrameOptions. This is the same top
            ' that Sizing_Control_FuelCost gives FrameFTDet, which this branch hides.
            FrameBEFCOpt.Left = FrameOptions.Left
            FrameBEFCOpt.Top = FrameOptions.Top + FrameOptions.Height + CInt(10 * SFV)
            CmdStore_FuelCost_BE.Visible = True
            CmdGoNext_0.Visible = False
            CmdGoNextSymbol_0.Visible = False
            CmdGoNext_1.Visible = True
            CmdGoNextSymbol_1.Visible = True
            CmdGoNext_1.Parent = FrameProceed
            CmdGoNext_1.Top = (FrameProceed.Height - CmdGoNext_1.Height) * 0.5
            CmdGoNext_1.Left = 4 * SFH
            CmdGoNextSymbol_1.Parent = FrameProceed
            CmdGoNextSymbol_1.Top = 4 * SFV
            CmdGoNextSymbol_1.Height = CmdGoNext_1.Height
            CmdGoNextSymbol_1.Left = CmdGoNext_1.Left + CmdGoNext_1.Width
            CmdGoNext_0.Parent = Framehide
            CmdGoNextSymbol_0.Parent = Framehide
            CmdStore_FuelCost_BE.Left = 8 * SFH
            CmdUpDB_FuelCost_BE.Left = CmdStore_FuelCost_BE.Left + CmdStore_FuelCost_BE.Width + CInt(8 * SFH)
            FrameProceed.Left = CmdUpDB_FuelCost_BE.Left + CmdUpDB_FuelCost_BE.Width + CInt(8 * SFH)
            ' Checking the stored option fills the back-end grids through OptBEFCClick.
            OptBEFC(BEFC).Checked = True

        End If
        ' Both branches finish by showing the proceed frame and hiding the frame that holds the
        ' parked buttons.
        FrameProceed.Visible = True
        Framehide.Visible = False
    End Sub

    ''' <summary>
    ''' Scales controls by SFH (horizontal) and SFV (vertical). Fonts use the smaller factor so text
    ''' fits both ways: e.g. SFH 1.2 and SFV 0.9 give a 12 pt font of 10.8 and a width of 310 × 1.2
    ''' = 372. Load calls this before any layout that reads these sizes.
    ''' </summary>
    Public Sub Sizing_Control_FuelCost()
        With lblTip
            .Font = New System.Drawing.Font(.Font.Name, CSng(12 * (Math.Min(SFH, SFV))), .Font.Style)
            .Width = 310 * SFH
            .Height = 25 * SFV
            ' Centers the tip label across the form width.
            .Left = 0.5 * (Me.Width - .Width)
        End With
        With FrameOptions
            .Width = 352 * SFH
            .Height = 50 * SFV
        End With
        With cmdHlpFuelCostDet
            ' Right-aligns the help button inside FrameOptions, leaving a 2 × SFH margin.
            .Left = FrameOptions.Width - .Width - CInt(2 * SFH)
        End With
        With FrameBEFCOpt
            .Font = New System.Drawing.Font(.Font.Name, CSng(12 * (Math.Min(SFH, SFV))), .Font.Style)
            .Width = 352 * SFH
            .Height = 58 * SFV
        End With
        With FrameFTDet
            .Top = FrameOptions.Top + FrameOptions.Height + CInt(10 * SFV)
            .Width = 994 * SFH
            .Height = 230 * SFV
        End With
        With cmdAdd
            .Font = New System.Drawing.Font(.Font.Name, CSng(12 * (Math.Min(SFH, SFV))), .Font.Style)
            .Width = 290 * SFH
            .Height = 26 * SFV
        End With
        With FrameFMH
            .Font = New System.Drawing.Font(.Font.Name, CSng(9.75 * (Math.Min(SFH, SFV))), .Font.Style)
            .Width = 490 * SFH
        End With
        With cmdHideMain
            .Font = New System.Drawing.Font(.Font.Name, CSng(9.75 * (Math.Min(SFH, SFV))), .Font.Style)
            .Width = 336 * SFH
            .Height = 28 * SFV
        End With
        With FrameFuelProcess
            .Font = New System.Drawing.Font(.Font.Name, CSng(9.75 * (Math.Min(SFH, SFV))), .Font.Style)
            .Width = 482 * SFH
            .Height = 44 * SFV
            ' Stacks the process frame 8 × SFV below cmdHideMain, so cmdHideMain must be sized
            ' first.
            .Top = cmdHideMain.Top + cmdHideMain.Height + CInt(8 * SFV)
        End With
        With lblnote
            .Font = New System.Drawing.Font(.Font.Name, CSng(9 * (Math.Min(SFH, SFV))), .Font.Style)
            .Width = 474 * SFH
            .Height = 34 * SFV
        End With
        With FrameFSH
            .Font = New System.Drawing.Font(.Font.Name, CSng(8.25 * (Math.Min(SFH, SFV))), .Font.Style)
            .Width = 330 * SFH
        End With
        With CmdHideSub
            .Font = New System.Drawing.Font(.Font.Name, CSng(9.75 * (Math.Min(SFH, SFV))), .Font.Style)
            .Width = 240 * SFH
            .Height = 32 * SFV
        End With
        With CmdStore_FuelCost_FE
            .Font = New System.Drawing.Font(.Font.Name, CSng(9.75 * (Math.Min(SFH, SFV))), .Font.Style)
            ' Bottom-row controls sit just above 95% of the form height. E.g. a form 800 high, a
            ' button 30 high and SFV 1 give 760 - 30 - 4 = 726.
            .Top = (0.95 * Me.Height - .Height - CInt(4 * SFV))
        End With
        With CmdUpDB_FuelCost_FE
            .Font = New System.Drawing.Font(.Font.Name, CSng(9.75 * (Math.Min(SFH, SFV))), .Font.Style)
            .Top = (0.95 * Me.Height - .Height - CInt(4 * SFV))
        End With
        With CmdStore_FuelCost_BE
            .Font = New System.Drawing.Font(.Font.Name, CSng(9.75 * (Math.Min(SFH, SFV))), .Font.Style)
            .Top = (0.95 * Me.Height - .Height - CInt(4 * SFV))
        End With
        With CmdUpDB_FuelCost_BE
            .Font = New System.Drawing.Font(.Font.Name, CSng(9.75 * (Math.Min(SFH, SFV))), .Font.Style)
            .Top = (0.95 * Me.Height - .Height - CInt(4 * SFV))
        End With
        With FrameProceed
            .Top = (0.95 * Me.Height - .Height - CInt(4 * SFV))
        End With
        With CmdGoNext_0
            .Font = New System.Drawing.Font(.Font.Name, CSng(12 * (Math.Min(SFH, SFV))), .Font.Style)
            .Height = 50 * SFV
        End With
        With CmdGoNext_1
            .Font = New System.Drawing.Font(.Font.Name, CSng(12 * (Math.Min(SFH, SFV))), .Font.Style)
            .Height = 50 * SFV
        End With
        With FrameBEExpend
            .Font = New System.Drawing.Font(.Font.Name, CSng(9.75 * (Math.Min(SFH, SFV))), .Font.Style)
        End With
        With FrameBERev
            .Font = New System.Drawing.Font(.Font.Name, CSng(9.75 * (Math.Min(SFH, SFV))), .Font.Style)
        End With
        With FGBEE
            .Font = New System.Drawing.Font(.Font.Name, CSng(9.75 * (Math.Min(SFH, SFV))), .Font.Style)
        End With
        With FGBER
            .Font = New System.Drawing.Font(.Font.Name, CSng(9.75 * (Math.Min(SFH, SFV))), .Font.Style)
        End With

    End Sub
    ''' <summary>
    ''' For each side whose stored flag is False, MessageD is called and StoreData is read
    ''' immediately after. The store routine runs only when StoreData is True. The front-end menu
    ''' item is re-shown in every case.
    ''' </summary>
    Private Sub frmFuelCost_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If (FEFCStore_NPP = False) Then
            MessageD(pt, "Front end fuel cost")
            If StoreData = True Then Call Store_FuelCost_FE()
        End If
        If (BEFCStore_NPP = False) Then
            MessageD(pt, "Back end fuel cost")
            If StoreData = True Then Call Store_FuelCost_BE()
        End If
        MDIMainHEEP.mnuFEFC.Visible = True
    End Sub

    ''' <summary>
    ''' Order matters here. Sizing runs first, then the dynamic controls are built, then the grids.
    ''' Checking OptFEBE(0) comes last so OptFEBEClick finds every frame and button already placed.
    ''' </summary>
    Private Sub frmFuelCost_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        MdiParent = MDIMainHEEP
        WindowState = System.Windows.Forms.FormWindowState.Maximized
        Sizing_Control_FuelCost()

        Dim i As Short
        For i = 0 To 1
            ' Each button is added to the form and then given a frame as Parent. Setting Parent
            ' moves it into that frame's Controls.
            Me.OptFEBE(i) = New System.Windows.Forms.RadioButton
            Me.Controls.Add(OptFEBE(i))
            OptFEBE(i).Parent = FrameOptions
            OptFEBE(i).ForeColor = System.Drawing.SystemColors.ControlText
            AddHandler OptFEBE(i).CheckedChanged, AddressOf OptFEBEClick
        Next i
        Call FormatControl(OptFEBE(0), 8, CShort(154 * SFH), CShort(20 * SFV), CShort(24 * SFV), "Arial", CSng(9.75 * (Math.Min(SFH, SFV))), 0, 3)
        OptFEBE(0).Text = "Front End Cost"
        Call FormatControl(OptFEBE(1), CShort(184 * SFH), CShort(154 * SFH), CShort(20 * SFV), CShort(24 * SFV), "Arial", CSng(9.75 * (Math.Min(SFH, SFV))), 0, 3)
        OptFEBE(1).Text = "Back End Cost"

        For i = 0 To 1
            Me.OptBEFC(i) = New System.Windows.Forms.RadioButton
            Me.Controls.Add(OptBEFC(i))
            OptBEFC(i).Parent = FrameBEFCOpt
            OptBEFC(i).ForeColor = System.Drawing.SystemColors.ControlText
            AddHandler OptBEFC(i).CheckedChanged, AddressOf OptBEFCClick
        Next i
        Call FormatControl(OptBEFC(0), 8, CShort(154 * SFH), CShort(24 * SFV), CShort(24 * SFV), "Arial", CSng(9.75 * (Math.Min(SFH, SFV))), 0, 3)
        OptBEFC(0).Text = "Direct Disposal"
        Call FormatControl(OptBEFC(1), CShort(184 * SFH), CShort(154 * SFH), CShort(24 * SFV), CShort(24 * SFV), "Arial", CSng(9.75 * (Math.Min(SFH, SFV))), 0, 3)
        OptBEFC(1).Text = "Reprocessing"

        ' Check boxes sit in one row with fixed, unscaled sizes. Index 0 is at left 4 with width
        ' 136, and the others are at 144 + (i - 1) × 110, which gives 144, 254 and 364, each 110
        ' wide.
        For i = 0 To 3
            Me.ChkFCProcess(i) = New System.Windows.Forms.CheckBox
            Me.Controls.Add(ChkFCProcess(i))
            ChkFCProcess(i).Parent = FrameFuelProcess
            If (i = 0) Then ChkFCProcess(i).Text = "Fuel Material Purchase"
            If (i = 1) Then ChkFCProcess(i).Text = "Conversion"
            If (i = 2) Then ChkFCProcess(i).Text = "Enrichment"
            If (i = 3) Then ChkFCProcess(i).Text = "Fuel Fabrication"
            If (i = 0) Then Call FormatControl(ChkFCProcess(i), CShort(4), CShort(136), CShort(18), CShort(20), "Tahoma", CSng(8.25), 0, 3)
            If (i > 0) Then Call FormatControl(ChkFCProcess(i), CShort(144 + (i - 1) * 110), CShort(110), CShort(18), CShort(20), "Tahoma", CSng(8.25), 0, 3)
            ChkFCProcess(i).ForeColor = System.Drawing.SystemColors.ControlText
            AddHandler ChkFCProcess(i).CheckedChanged, AddressOf ChkFCProcessClick
        Next i
        ' The title grid above FGFT is formatted first, then its font is scaled like the data
        ' grids.
        Format_FGFTTit()
        Call FormatControl(FGFTTit, CShort(FGFTTit.Left), CShort(FGFTTit.Width), CShort(FGFTTit.Top), CShort(FGFTTit.Height), "Arial", CSng(8.5 * (Math.Min(SFH, SFV))), 0, 3)
        FGFTTit.ClearSelection()

        Format_FGFT()
        Call FormatControl(FGFT, CShort(FGFT.Left), CShort(FGFT.Width), CShort(FGFT.Top), CShort(FGFT.Height), "Arial", CSng(8.5 * (Math.Min(SFH, SFV))), 0, 3)
        FGFT.ClearSelection()

        Format_FGFT()
        ' Fill_FGFT follows a fresh Format_FGFT, the same pairing used after deleting a row.
        Fill_FGFT()

        ' Both detail frames stay hidden until a fuel-type row is opened.
        FrameFMH.Visible = False : FrameFSH.Visible = False

        OptFEBE(0).Checked = True

    End Sub
    ''' <summary>
    ''' Only column 4 of a data row opens the sub-head panel; header clicks arrive with row -1 and
    ''' are ignored. An open sub-head is saved under the old FTPIndex before FTPIndex changes, or
    ''' its values would be stored against the new process row. The main head is saved before the
    ''' sub grid is built.
    ''' </summary>
    Private Sub FGFMH_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGFMH.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        If e.ColumnIndex <> 4 Then Exit Sub

        If (FrameFSH.Visible = True) Then
            Store_FSH(FTPIndex, FTIndex)
            FrameFSH.Visible = False
        End If

        FTPIndex = e.RowIndex

        Store_FMH(FTIndex)

        Format_FuelCostDet_Sub(FTPIndex)
        Call FormatControl(FGFSH, CShort(FGFSH.Left), CShort(FGFSH.Width), CShort(FGFSH.Top), CShort(FGFSH.Height), "Arial", CSng(8.5 * (Math.Min(SFH, SFV))), 0, 3)
        FGFSH.ClearSelection()

        Fill_FuelCostDet_Sub(FTPIndex, FTIndex)

        FrameFSH.Visible = True

    End Sub

    Private Sub FGFMH_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGFMH.CellEndEdit
        ' Only columns 1 to 3 trigger recalculation. VB Or does not short-circuit, but both tests
        ' are cheap.
        If (e.ColumnIndex <= 0 Or e.ColumnIndex >= 4) Then Exit Sub

        Store_FMH(FTIndex)
        If (FrameFSH.Visible = True) Then Store_FSH(FTPIndex, FTIndex)

        ' Enrichment details are recomputed only when Enrichment, xf and xt are all nonzero and xf
        ' differs from xt. VB And evaluates all four terms. The grids are stored first so the
        ' calculation reads the edited values.
        If (Enrichment(FTIndex + 1) <> 0 And xf(FTIndex + 1) <> 0 And xt(FTIndex + 1) <> 0 And (xf(FTIndex + 1) - xt(FTIndex + 1) <> 0)) Then Calculate_Enrichment_Details(FTIndex)
        Calculate_FuelCost_MH(FTIndex)
        Fill_FuelCostDet(FTIndex)

    End Sub

    Private Sub FGFMH_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles FGFMH.LostFocus
        FGFMH.ClearSelection()
    End Sub

    ''' <summary>
    ''' Only edits in column 1 are processed.
    ''' </summary>
    Private Sub FGFSH_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGFSH.CellEndEdit
        If (e.ColumnIndex <> 1) Then Exit Sub

        Store_FSH(FTPIndex, FTIndex)
        If (Enrichment(FTIndex + 1) <> 0 And xf(FTIndex + 1) <> 0 And xt(FTIndex + 1) <> 0 And (xf(FTIndex + 1) - xt(FTIndex + 1) <> 0)) Then Calculate_Enrichment_Details(FTIndex)

        ' When the sub grid belongs to main-head row 2, row 3 of column 1 is refreshed with the
        ' recomputed SWU. The indexer order is (column, row).
        If (FTPIndex = 2) Then FGFSH(1, 3).Value = SWU(FTIndex + 1)

        Calculate_FuelCost_MH(FTIndex)
        Fill_FuelCostDet(FTIndex)

        FGFSH.ClearSelection()

    End Sub

    Private Sub FGFSH_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles FGFSH.LostFocus
        FGFSH.ClearSelection()
    End Sub

    ''' <summary>
    ''' Any open panels are saved under the old FTIndex and hidden before FTIndex moves to the
    ''' clicked row. Column 16 opens that row's main head and column 17 deletes the row.
    ''' </summary>
    Private Sub FGFT_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGFT.CellContentClick
        Dim i, j, jj, k As Short
        If e.RowIndex < 0 Then Exit Sub

        If (FrameFSH.Visible = True) Then
            Store_FSH(FTPIndex, FTIndex)
            FrameFSH.Visible = False
        End If

        If (FrameFMH.Visible = True) Then
            Store_FMH(FTIndex)
            FrameFMH.Visible = False
        End If

        FTIndex = e.RowIndex

        If (e.ColumnIndex = 16) Then

            ' The whole front-end set is stored before the details grid is built for the selected
            ' type.
            Store_FuelCost_FE()
            Format_FuelCostDet()
            Call FormatControl(FGFMH, CShort(FGFMH.Left), CShort(FGFMH.Width), CShort(FGFMH.Top), CShort(FGFMH.Height), "Arial", CSng(8.5 * (Math.Min(SFH, SFV))), 0, 3)
            FGFMH.ClearSelection()
            Fill_FuelCostDet(FTIndex)
            FrameFMH.Visible = True

            ' Clearing the flag makes the close handler offer to store the front-end data.
            FEFCStore_NPP = False

        End If

        If (e.ColumnIndex = 17) Then

            ' Deletes by shifting. Grid row r is array entry r + 1, and every later entry is
            ' copied down one place. E.g. with NFT 3 and row 0 deleted, entry 1 takes 2, 2 takes
            ' 3, and 3 takes entry 4, one past the last used entry.
            For i = CShort(e.RowIndex) To NFT - 1
                For j = 1 To 4
                    If (j < 4) Then
                        k = 5
                    ElseIf (j = 4) Then
                        k = 1
                    End If
                    ' Copies all five sub-head values for each of the four processes.
                    For jj = 1 To 5
                        SHFTC(i + 1, j, jj) = SHFTC(i + 2, j, jj)
                    Next
                    FCProcess(i + 1, j) = FCProcess(i + 2, j)
                    MHFTC(i + 1, j) = MHFTC(i + 2, j)
                    Loss(i + 1, j) = Loss(i + 2, j)
                    AdvPeriod(i + 1, j) = AdvPeriod(i + 2, j)
                Next
                FuelTy(i + 1) = FuelTy(i + 2)
                Periodfrom(i + 1) = Periodfrom(i + 2)
                Periodto(i + 1) = Periodto(i + 2)
                FuelWtIni(i + 1) = FuelWtIni(i + 2)
                FuelWtAnn(i + 1) = FuelWtAnn(i + 2)
                NatOrLEU_Fresh(i + 1) = NatOrLEU_Fresh(i + 2)
                U233_Fresh(i + 1) = U233_Fresh(i + 2)
                DepU_Fresh(i + 1) = DepU_Fresh(i + 2)
                Pu_Fresh(i + 1) = Pu_Fresh(i + 2)
                Th_Fresh(i + 1) = Th_Fresh(i + 2)
                NatOrLEU_Spent(i + 1) = NatOrLEU_Spent(i + 2)
                U233_Spent(i + 1) = U233_Spent(i + 2)
                DepU_Spent(i + 1) = DepU_Spent(i + 2)
                Pu_Spent(i + 1) = Pu_Spent(i + 2)
                Th_Spent(i + 1) = Th_Spent(i + 2)
            Next
            ' The guard keeps NFT from going below zero.
            If NFT <> 0 Then NFT = NFT - 1
            Format_FGFT()
            Fill_FGFT()

            FEFCStore_NPP = False
        End If
    End Sub

    Private Sub FGFT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles FGFT.LostFocus
        FGFT.ClearSelection()
    End Sub
    ''' <summary>
    ''' Adds rows up to a maximum of four fuel types. The grid is rebuilt from NFT, and the new last
    ''' row is numbered with NFT in column 0; at four rows the click does nothing.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAdd.Click
        Dim f As Integer

        If (NFT < 4) Then
            NFT = NFT + 1
            Format_FGFT()
            f = FGFT.RowCount - 1
            FGFT.Item(0, f).Value = NFT
            FGFT.ClearSelection()
        End If

    End Sub

    Private Sub cmdHlpFuelCostDet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHlpFuelCostDet.Click
        ' Opens the help file at a fixed topic id.
        Call Help.ShowHelp(Me, helpfile, Windows.Forms.HelpNavigator.TopicId, "433")
    End Sub
    Private Sub CmdGoNext_0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdGoNext_0.Click
        ' Closing raises FormClosed, which may prompt to store unsaved data. The symbol buttons
        ' below do the same steps in reverse order.
        Me.Close() : frmMainPage.Show()
    End Sub
    Private Sub CmdGoNext_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdGoNext_1.Click
        Me.Close() : frmMainPage.Show()
    End Sub

    Private Sub CmdGoNextSymbol_0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdGoNextSymbol_0.Click
        frmMainPage.Show() : Me.Close()
    End Sub
    Private Sub CmdGoNextSymbol_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdGoNextSymbol_1.Click
        frmMainPage.Show() : Me.Close()
    End Sub

    Private Sub CmdStore_FuelCost_FE_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdStore_FuelCost_FE.Click
        Call Store_FuelCost_FE()
    End Sub
    Private Sub CmdUpDB_FuelCost_FE_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdUpDB_FuelCost_FE.Click
        ' Stores the front-end arrays first, so the database update receives the current grid
        ' values; the plain store button skips the update.
        Call Store_FuelCost_FE()
        Call Update_NPP_FCFEDB()
    End Sub
    Private Sub CmdStore_FuelCost_BE_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdStore_FuelCost_BE.Click
        Call Store_FuelCost_BE()
    End Sub
    Private Sub CmdUpDB_FuelCost_BE_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdUpDB_FuelCost_BE.Click
        ' Same sequence for the back end: store, then write to the database.
        Call Store_FuelCost_BE()
        Call Update_NPP_FCBEDB()
    End Sub

    Private Sub CmdHideSub_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdHideSub.Click
        ' Saves the sub-head grid before hiding it, so edits are not lost.
        Store_FSH(FTPIndex, FTIndex)
        FrameFSH.Visible = False
    End Sub

    Private Sub cmdHideMain_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHideMain.Click
        ' The sub-head is saved before the main head, matching the order used when switching rows.
        If (FrameFSH.Visible = True) Then
            Store_FSH(FTPIndex, FTIndex)
            FrameFSH.Visible = False
        End If
        Store_FMH(FTIndex)
        FrameFMH.Visible = False
    End Sub
End Class
