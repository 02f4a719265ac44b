''' <summary>
''' Lets the user list up to six by-products for the plant chosen by the global Iplant and shows
''' them in the grid FGBP with a number, description, unit, annual quantity and cost per unit. The
''' form reads and writes shared module state. nByProd holds the row count, and for Iplant 2 the
''' load step copies rows from the ByProd*_H2GP arrays into BPty, BPunit, BPAF and BPRate. Adding or
''' deleting a row clears the BPCStore_H2GP flag, so closing the form for Iplant 2 offers to store
''' the details. Control sizes and fonts scale with the SFH and SFV factors.
''' </summary>
Public Class frmByProdCost

    Public Sub New()
        InitializeComponent()
        ' Set before the page's window exists; set later, Mono recreates it and loads the page twice.
        MdiParent = MDIMainHEEP
    End Sub

    ''' <summary>
    ''' Adds one row only while fewer than six exist. Fill_ByProdCost runs first, while the count is
    ''' still old. Format_ByProdCost then runs with the new count, and each answer is written into
    ''' the last grid row, columns 0 to 4 in order.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Call Fill_ByProdCost()
        If nByProd < 6 Then
            nByProd = nByProd + 1
            Call Format_ByProdCost()

            FGBP.Item(0, FGBP.RowCount - 1).Value = nByProd

            Dim ByProdDescr As Object
            ByProdDescr = InputBox("Enter By-Product Description", "Input box to enter sub-head description")
            FGBP.Item(1, FGBP.RowCount - 1).Value = ByProdDescr
            Dim ByProdUnit As Object
            ByProdUnit = InputBox("Enter 'unit' of measure for By-Product" & Chr(13) & "e.g. kg, Cu.m, etc.", "Input box to enter sub-head cost")
            FGBP.Item(2, FGBP.RowCount - 1).Value = ByProdUnit

            ' The match is exact and case-sensitive, so only these three spellings get the
            ' computed quantity. Any other text, including "OXYGEN", asks for the quantity
            ' instead.
            If ByProdDescr = "Oxygen" Or ByProdDescr = "O2" Or ByProdDescr = "oxygen" Then
                ' The same product is computed again in the Yes branch; for example, inputs 1000,
                ' 90, 95 and 70 give 1000*90*95*70*0.0001*7.993106, about 478,387 kg.
                Reply = MsgBox("Programme is considering annual production of oxygen as " & Format(H2GenCap_Rated * CapFactor_H2GP * AvailFactor_H2GP * NU_H2GP * 0.01 * 0.01 * 7.993106, "0.00E+00") & " (kg)" & Chr(13) & Chr(13) & "Do you want to proceed with this value?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Information message")
                If Reply = MsgBoxResult.No Then
                    Dim ByProdQ As Single
                    ' A cancelled or non-numeric entry makes TryParse return False, so the
                    ' quantity is stored as 0.
                    If Not Single.TryParse(InputBox("Enter annual By-Product prouction", "Input box to enter sub-head cost"), ByProdQ) Then ByProdQ = 0
                    FGBP.Item(3, FGBP.RowCount - 1).Value = ByProdQ
                ElseIf Reply = MsgBoxResult.Yes Then
                    Dim ByProdQ As Single
                    ByProdQ = H2GenCap_Rated * CapFactor_H2GP * AvailFactor_H2GP * NU_H2GP * 0.01 * 0.01 * 7.993106
                    FGBP.Item(3, FGBP.RowCount - 1).Value = ByProdQ
                End If
            Else
                Dim ByProdQ As Single
                If Not Single.TryParse(InputBox("Enter annual By-Product prouction", "Input box to enter sub-head cost"), ByProdQ) Then ByProdQ = 0
                FGBP.Item(3, FGBP.RowCount - 1).Value = ByProdQ
            End If

            Dim ByProdCost As Object
            ByProdCost = InputBox("Enter cost of By-Product (" & Cur & "/unit)", "Input box to enter sub-head cost")
            FGBP.Item(4, FGBP.RowCount - 1).Value = ByProdCost

            ' This is called after all five cells are set, so the new row is included.
            Call Memorise_ByProdDet()
            FGBP.ClearSelection()
        End If

        ' This runs on every click, even when six rows already exist and nothing was added, so the
        ' H2GP by-product data is marked as unsaved.
        If Iplant = 2 Then BPCStore_H2GP = False

    End Sub

    Private Sub CmdGonext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdGoNext.Click
        ' Close raises FormClosed first, so for Iplant 2 the store prompt appears before the main
        ' page is shown.
        Call Me.Close()
        Call frmMainPage.Show()
    End Sub

    Private Sub CmdGoNextSymbol_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdGoNextSymbol.Click
        Call Me.Close()
        Call frmMainPage.Show()
    End Sub

    Private Sub cmdHlpByProdCostDet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHlpByProdCostDet.Click

    End Sub

    Private Sub CmdStore_BPCost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdStore_BPCost.Click
        ' This only stores. The database button below stores the same way and then, for Iplant 2
        ' only, also updates the database.
        Call Store_ByProdCost(CShort(Iplant))
    End Sub

    Private Sub CmdUpDB_ConCost_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdUpDB_BPCost.Click

        Call Store_ByProdCost(CShort(Iplant))
        If Iplant = 2 Then Call Update_H2GP_BPCDB()

    End Sub

    Private Sub FGBP_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGBP.CellContentClick
        ' Clicks on the header row give a negative row index.
        If e.RowIndex < 0 Then Exit Sub
        ' The last column acts as the delete control for its row. The row index goes to
        ' Memorise_ByProdDet_Post_ByProdTyDel before the count drops. The grid is then formatted
        ' for the smaller count, refilled and memorised again.
        If e.ColumnIndex = FGBP.ColumnCount - 1 Then

            Call Memorise_ByProdDet_Post_ByProdTyDel(CShort(e.RowIndex))
            nByProd = nByProd - 1
            Call Format_ByProdCost()
            Call Fill_ByProdCost()
            Call Memorise_ByProdDet()
            If Iplant = 2 Then BPCStore_H2GP = False

        End If
    End Sub


    ''' <summary>
    ''' Only Iplant 2 checks for unsaved changes: when BPCStore_H2GP is False, MessageD is called,
    ''' and the details are stored if StoreData is then True. The menu item is made visible again
    ''' for every plant.
    ''' </summary>
    Private Sub frmByProdCost_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        If Iplant = 2 Then

            If BPCStore_H2GP = False Then
                Call MessageD(pt, "Consumable cost")
                If StoreData = True Then
                    Call Store_ByProdCost(CShort(Iplant))
                End If
            End If

        End If

        MDIMainHEEP.mnuBPDetailsH2GP.Visible = True

    End Sub

    Private Sub frmByProdCost_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.MdiParent = MDIMainHEEP
        Me.WindowState = FormWindowState.Maximized

        Call Sizing_Control_ByProdicts()

        ' The menu item stays hidden while this form is open and is restored in FormClosed.
        If Iplant = 2 Then
            MDIMainHEEP.mnuBPDetailsH2GP.Visible = False
        End If

        If Iplant = 1 Then
            Me.Text = "Details of Cost By-Products for Nuclear Power Plant"
            FrameBPDet.Text = "Details of By-Products for Nuclear Power Plant"
            CmdStore_BPCost.Text = "Store By-Products Cost details of NPP"
            CmdUpDB_BPCost.Text = "Update Database of By-Products Cost Components of NPP"
        ElseIf Iplant = 2 Then
            Me.Text = "Details of Cost By-Products for Hydrogen Generation and Storage Plant"
            FrameBPDet.Text = "Details of By-Products for Hydrogen Generation and Storage Plant"
            CmdStore_BPCost.Text = "Store By-Products Cost details of H2GP"
            CmdUpDB_BPCost.Text = "Update Database of By-Products Cost Components of H2GP"
        ElseIf Iplant = 3 Then
            Me.Text = "Details of Cost By-Products for  Hydrogen Transportation and Distribution"
            FrameBPDet.Text = "Details of By-Products for Hydrogen Transportation and Distribution"
            CmdStore_BPCost.Text = "Store By-Products Cost details H2T"
            CmdUpDB_BPCost.Text = "Update Database of By-Products Cost Components of H2T"
        ElseIf Iplant = 4 Then
            Me.Text = "Details of Cost Consumbales for Hydrogen Storage facility"
            FrameBPDet.Text = "Details of Consumables for Hydrogen Storage facility"
            CmdStore_BPCost.Text = "Store Consumables Cost details of H2S"
            CmdUpDB_BPCost.Text = "Update Database of Consumbales Cost Components of H2S"
        End If

        ' The font uses the smaller scale factor, so SFH 1.2 and SFV 0.8 give 7.8. Style 0 is
        ' Regular and unit 3 is Point.
        Call FormatControl(FGBP, CShort(FGBP.Left), CShort(FGBP.Width), CShort(FGBP.Top), CShort(FGBP.Height), "Arial", 9.75 * Math.Min(SFH, SFV), 0, 3)

        ' Only H2GP reloads its count and rows. Other plants keep whatever nByProd already holds.
        If Iplant = 2 Then nByProd = NByProd_H2GP
        For i As Int16 = 1 To nByProd
            ' The H2GP arrays are read from index 1, while BPty and the other arrays are filled
            ' from index 0, so source item 1 lands in slot 0. For other plants the loop runs but
            ' assigns nothing.
            If Iplant = 2 Then BPty(i - 1) = ByProdTy_H2GP(i) : BPunit(i - 1) = ByProdUnit_H2GP(i) : BPAF(i - 1) = ByProdAF_H2GP(i) : BPRate(i - 1) = ByProdRate_H2GP(i)
        Next i

        Call Format_ByProdCost()
        Call Fill_ByProdCost()

        If BuildNewCase = True Then
            CmdUpDB_BPCost.Visible = True
        End If

        ' This check runs after the BuildNewCase one, so when both flags are True the button ends
        ' up hidden.
        If ReadCase = True Then
            CmdUpDB_BPCost.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' The font style and unit arrive as Short and are converted to FontStyle and GraphicsUnit.
    ''' </summary>
    Private Sub FormatControl(ByVal Cntrl As Control, ByVal CntrlLeft As Short, ByVal CntrlWidth As Short, ByVal CntrlTop As Short, ByVal CntrlHeight As Short, ByVal CntrlFont As String, ByVal CntrlFontSize As Single, ByVal CntrlFontStyle As Short, ByVal CntrlFontUnit As Short)
        Cntrl.Top = CntrlTop
        Cntrl.Height = CntrlHeight
        Cntrl.Width = CntrlWidth
        Cntrl.Left = CntrlLeft
        Cntrl.Font = New System.Drawing.Font(CntrlFont, CntrlFontSize, CntrlFontStyle, CntrlFontUnit)
    End Sub

    ''' <summary>
    ''' Sizes the add button, the count label, the count text box and the help button by SFH and
    ''' SFV. The label and text box are placed to the right of cmdAdd and centred vertically on it.
    ''' </summary>
    Public Sub Sizing_Control_ByProdicts()

        'Command button '-------------------------
        With cmdAdd
            .Font = New Font(.Font.Name, CSng(9.75 * Math.Min(SFH, SFV)), .Font.Style)
            .Width = CInt(294 * SFH)
            .Height = CInt(25 * SFV)
        End With
        '------------------------------------------

        'Label'-----------------------------------
        With lblNBPT
            .Font = New Font(.Font.Name, CSng(9.75 * Math.Min(SFH, SFV)), .Font.Style)
            .Left = cmdAdd.Left + cmdAdd.Width + CInt(4 * SFH)
            .Width = CInt(176 * SFH)
            .Height = CInt(20 * SFV)
            ' For example, with cmdAdd at Top 10 and Height 25 and a label height of 20, Top is 10
            ' + 12.5 - 10 = 12.5, which CInt rounds to the even value 12.
            .Top = CInt(cmdAdd.Top + 0.5 * cmdAdd.Height - 0.5 * .Height)
        End With
        '------------------------------------------

        'Textbox'---------------------------------
        With TxtNBPT
            ' This control starts from 12 points instead of 9.75, and the scaled size is passed
            ' without CSng or rounding.
            .Font = New Font(.Font.Name, 12 * Math.Min(SFH, SFV), .Font.Style)
            .Left = lblNBPT.Left + lblNBPT.Width
            .Width = CInt(34 * SFH)
            .Height = CInt(20 * SFV)
            .Top = CInt(cmdAdd.Top + 0.5 * cmdAdd.Height - 0.5 * .Height)
        End With
        '------------------------------------------

        'Help Button'-----------------------------
        With cmdHlpByProdCostDet
            .Font = New Font(.Font.Name, 8 * Math.Min(SFH, SFV), .Font.Style)
            .Width = CInt(60 * SFH)
            .Height = CInt(22 * SFV)
        End With
        '------------------------------------------

    End Sub

End Class
