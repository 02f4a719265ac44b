' Edits consumables cost for one of four facilities, chosen by the shared Iplant value 1 to 4.
' Load copies that facility's 1-based stored arrays into 0-based working arrays, builds grid FGCT
' with Format_ConsumCost and Fill_CosumCost, and hides that facility's menu entry. Adding or
' deleting a row changes nconsum, rebuilds the grid, calls Memorise_ConsumDet and clears the
' facility's stored flag. With the flag cleared, closing calls MessageD and stores if StoreData is
' set, then shows all four menu entries again.
Option Strict Off
Option Explicit On
Partial Public Class frmConsumCost
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Font style and unit arrive as Shorts and are cast to the FontStyle and GraphicsUnit enums,
    ''' so 0 means Regular and 3 means Point.
    ''' </summary>
    Private Sub FormatControl(ByVal Cntrl As System.Windows.Forms.Control, ByVal CntrlLeft As Short, ByVal CntrlWidth As Short, ByVal CntrlTop As Short, ByVal CntrlHeight As Short, ByVal CntrlFont As String, ByVal CntrlFontSize As System.Single, ByVal CntrlFontStyle As Short, ByVal CntrlFontUnit As Short)
		Cntrl.Top	= CntrlTop
		Cntrl.Height	= CntrlHeight
		Cntrl.Width	= CntrlWidth
		Cntrl.Left	= CntrlLeft
		Cntrl.Font	= New System.Drawing.Font(CntrlFont,CntrlFontSize,CType( CntrlFontStyle,System.Drawing.FontStyle)  , CType(CntrlFontUnit, System.Drawing.GraphicsUnit))
	End Sub
    ''' <summary>
    ''' SFH scales widths and left offsets, and SFV scales heights. Fonts use the smaller factor so
    ''' text fits both ways. With SFH 1.2 and SFV 0.8, cmdAdd gets font 9.75*0.8 = 7.8 and width
    ''' 294*1.2 = 352.8, which is implicitly rounded to 353.
    ''' </summary>
    Public Sub Sizing_Control_ConsumCost()
        With cmdAdd
            .Font = New Font(.Font.Name, CSng(9.75 * Math.Min(SFH, SFV)), .Font.Style)
            .Width = 294 * SFH
            .Height = 25 * SFV
        End With

        With lblNCT
            .Font = New Font(.Font.Name, CSng(9.75 * Math.Min(SFH, SFV)), .Font.Style)
            ' The label starts 4 scaled pixels right of cmdAdd, so it must be placed after cmdAdd
            ' is sized.
            .Left = cmdAdd.Left + cmdAdd.Width + CInt(4 * SFH)
            .Width = 176 * SFH
            .Height = 20 * SFV
            ' Centres the label vertically on cmdAdd. With cmdAdd.Top 10, cmdAdd height 25 and
            ' label height 20, the result is 10 + 12.5 - 10 = 12.5, which CInt rounds to even,
            ' giving 12.
            .Top = CInt(cmdAdd.Top + 0.5 * cmdAdd.Height - 0.5 * .Height)
        End With

        ' The text box sits directly after the label and is centred on cmdAdd in the same way. Its
        ' font base is 12 rather than 9.75.
        With TxtNCT
            .Font = New Font(.Font.Name, 12 * Math.Min(SFH, SFV), .Font.Style)
            .Left = lblNCT.Left + lblNCT.Width
            .Width = 34 * SFH
            .Height = 20 * SFV
            .Top = CInt(cmdAdd.Top + 0.5 * cmdAdd.Height - 0.5 * .Height)
        End With

        ' Only the help button's font and size are scaled. Its position stays as designed.
        With cmdHlpConsumCostDet
            .Font = New Font(.Font.Name, 8 * Math.Min(SFH, SFV), .Font.Style)
            .Width = 60 * SFH
            .Height = 22 * SFV
        End With
    End Sub
	
	Private Sub frmConsumCost_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Only the open facility's flag is checked. StoreData is read after MessageD returns, so
        ' whether Store_ConsumCost runs follows that prompt. An Iplant outside 1 to 4 stores
        ' nothing.
        If Iplant = 1 Then
            If Not ConsCStore_NPP Then
                Call MessageD(pt, "Consumable cost")
                If StoreData = True Then Store_ConsumCost(Iplant)
            End If

        ElseIf Iplant = 2 Then
            If Not ConsCStore_H2GP Then
                Call MessageD(pt, "Consumable cost")
                If StoreData = True Then Store_ConsumCost(Iplant)
            End If

        ElseIf Iplant = 3 Then
            If Not ConsCStore_H2T Then
                Call MessageD(pt, "Consumable cost")
                If StoreData = True Then Store_ConsumCost(Iplant)
            End If

        ElseIf Iplant = 4 Then
            If Not ConsCStore_H2S Then
                Call MessageD(pt, "Consumable cost")
                If StoreData = True Then Store_ConsumCost(Iplant)
            End If
        End If
		
        ' All four entries are shown regardless of Iplant, which undoes the single entry hidden in
        ' Load.
        MDIMainHEEP.mnuConsumCNPP.visible	= True
        MDIMainHEEP.mnuConsumCH2GP.visible	= True
        MDIMainHEEP.mnuConsumCH2T.visible	= True
        MDIMainHEEP.mnuConsumCH2S.visible	= True
	End Sub
	
    Private Sub frmConsumCost_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This form is MDI child form.
        Me.mdiparent = MDIMainHEEP
        ' Maximize the MDI Child window.
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized

        Call Sizing_Control_ConsumCost()

        ' While this form is open, the entry for the facility being edited is hidden.
        If Iplant = 1 Then MDIMainHEEP.mnuConsumCNPP.visible = False
        If Iplant = 2 Then MDIMainHEEP.mnuConsumCH2GP.visible = False
        If Iplant = 3 Then MDIMainHEEP.mnuConsumCH2T.visible = False
        If Iplant = 4 Then MDIMainHEEP.mnuConsumCH2S.visible = False

        If Iplant = 1 Then
            Me.Text = "Details of Cost Consumbales for Nuclear Power Plant"
            FrameCTDet.Text = "Details of Consumables for Nuclear Power Plant"
            CmdStore_ConCost.Text = "Store Consumables Cost details of NPP"
            CmdUpDB_ConCost.Text = "Update Database of Consumbales Cost Components of NPP"
        End If
        If Iplant = 2 Then
            Me.Text = "Details of Cost Consumbales for Hydrogen Generation and Storage Plant"
            FrameCTDet.Text = "Details of Consumables for Hydrogen Generation and Storage Plant"
            CmdStore_ConCost.Text = "Store Consumables Cost details of H2GP"
            CmdUpDB_ConCost.Text = "Update Database of Consumbales Cost Components of H2GP"
        End If

        If Iplant = 3 Then
            Me.Text = "Details of Cost Consumbales for  Hydrogen Transportation and Distribution"
            FrameCTDet.Text = "Details of Consumables for Hydrogen Transportation and Distribution"
            CmdStore_ConCost.Text = "Store Consumables Cost details H2T"
            CmdUpDB_ConCost.Text = "Update Database of Consumbales Cost Components of H2T"
        End If

        If Iplant = 4 Then
            Me.Text = "Details of Cost Consumbales for Hydrogen Storage facility"
            FrameCTDet.Text = "Details of Consumables for Hydrogen Storage facility"
            CmdStore_ConCost.Text = "Store Consumables Cost details of H2S"
            CmdUpDB_ConCost.Text = "Update Database of Consumbales Cost Components of H2S"
        End If


        ' The grid keeps its current bounds, which are passed back through CShort. Only its font
        ' changes, to Arial Regular in points.
        Call FormatControl(FGCT, CShort(FGCT.Left), CShort(FGCT.Width), CShort(FGCT.Top), CShort(FGCT.Height), "Arial", 9.75 * Math.Min(SFH, SFV), 0, 3)

        ' If Iplant is outside 1 to 4, nconsum keeps its previous value and the loop copies
        ' nothing.
        If Iplant = 1 Then nconsum = CShort(NConsum_NPP)
        If Iplant = 2 Then nconsum = CShort(NConsum_H2GP)
        If Iplant = 3 Then nconsum = CShort(NConsum_H2T)
        If Iplant = 4 Then nconsum = CShort(NConsum_H2S)
        ' The facility's stored rows are indexed from 1, the working arrays from 0.
        For i As Int16 = 1 To nconsum
            ' With nconsum 3, stored rows 1..3 fill working indexes 0..2. All six arrays are
            ' copied per row.
            If Iplant = 1 Then consumty(i - 1) = ConsumTy_NPP(i) : consumunit(i - 1) = ConsumUnit_NPP(i) : consumiq(i - 1) = ConsumIQ_NPP(i) : consumAF(i - 1) = ConsumAF_NPP(i) : consumRate(i - 1) = ConsumRate_NPP(i) : consumAdvP(i - 1) = ConsumAdvP_NPP(i)
            If Iplant = 2 Then consumty(i - 1) = ConsumTy_H2GP(i) : consumunit(i - 1) = ConsumUnit_H2GP(i) : consumiq(i - 1) = ConsumIQ_H2GP(i) : consumAF(i - 1) = ConsumAF_H2GP(i) : consumRate(i - 1) = ConsumRate_H2GP(i) : consumAdvP(i - 1) = ConsumAdvP_H2GP(i)
            If Iplant = 3 Then consumty(i - 1) = ConsumTy_H2T(i) : consumunit(i - 1) = ConsumUnit_H2T(i) : consumiq(i - 1) = ConsumIQ_H2T(i) : consumAF(i - 1) = ConsumAF_H2T(i) : consumRate(i - 1) = ConsumRate_H2T(i) : consumAdvP(i - 1) = ConsumAdvP_H2T(i)
            If Iplant = 4 Then consumty(i - 1) = ConsumTy_H2S(i) : consumunit(i - 1) = ConsumUnit_H2S(i) : consumiq(i - 1) = ConsumIQ_H2S(i) : consumAF(i - 1) = ConsumAF_H2S(i) : consumRate(i - 1) = ConsumRate_H2S(i) : consumAdvP(i - 1) = ConsumAdvP_H2S(i)
        Next i

        ' The grid is formatted before it is filled, the same order used after adding or deleting
        ' a row.
        Call Format_ConsumCost() 'ProgLevel Programmer
        Call Fill_CosumCost() 'ProgLevel Programmer

        If BuildNewCase Then
            CmdUpDB_ConCost.Visible = True
        End If
        ' ReadCase is tested last, so if both flags are set the update button ends up hidden.
        If ReadCase Then
            CmdUpDB_ConCost.Visible = False
        End If
    End Sub
	
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' The grid is refilled from the working arrays before nconsum changes.
        Call Fill_CosumCost() 'ProgLevel Programmer

        Dim descprn, unitprn, cost, nactivity, qtyload, ann_consum 'ProgLevel Declare

        ' At most six consumables are allowed. At six, no row is added, but the stored flag below
        ' is still cleared.
        If nconsum < 6 Then
            nconsum = nconsum + 1
            Call Format_ConsumCost() 'ProgLevel Programmer

            ' The new row is taken to be the grid's last row. Column 0 gets the new count as its
            ' item number.
            FGCT.Item(0, FGCT.RowCount - 1).Value = nconsum

            ' The inputs are untyped under Option Strict Off and go into the cells as entered
            ' text. Cancelling a prompt leaves an empty string.
            descprn = InputBox("Enter Consumable Description", "Input box to enter sub-head description", "")
            FGCT.Item(1, FGCT.RowCount - 1).Value = descprn

            unitprn = InputBox("Enter 'unit' of measure for consumable" & Chr(13) & "e.g. kg, Cu.m, etc.", "Input box to enter sub-head cost", "")
            FGCT.Item(2, FGCT.RowCount - 1).Value = unitprn

            qtyload = InputBox("Enter initial quantity to be loaded", "Input box to enter sub-head cost", "")
            FGCT.Item(3, FGCT.RowCount - 1).Value = qtyload

            ann_consum = InputBox("Enter annual consumption", "Input box to enter sub-head cost", "")
            FGCT.Item(4, FGCT.RowCount - 1).Value = ann_consum

            ' The currency text Cur is shown in the prompt so the cost is entered per unit.
            cost = InputBox("Enter cost of consumable (" & Cur & "/unit)", "Input box to enter sub-head cost", "")
            FGCT.Item(5, FGCT.RowCount - 1).Value = cost

            nactivity = InputBox("Enter number of years activity should be completed" & Chr(13) & "before actual usage of material in plant", "Input box to enter sub-head cost", "")
            FGCT.Item(6, FGCT.RowCount - 1).Value = nactivity

            ' Memorise_ConsumDet runs only after all seven cells of the new row are set.
            Call Memorise_ConsumDet() 'ProgLevel Programmer
            FGCT.ClearSelection()
			
        End If
        ' The flag is cleared so that closing the form prompts to store the change.
        If Iplant = 1 Then ConsCStore_NPP = False
        If Iplant = 2 Then ConsCStore_H2GP = False
        If Iplant = 3 Then ConsCStore_H2T = False
        If Iplant = 4 Then ConsCStore_H2S = False
	End Sub
	Private Sub CmdGonext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdGoNext.Click
        ' The form closes first and the main page is shown afterwards. Both navigation buttons
        ' behave the same.
        Me.Close()
        frmMainPage.Show()
	End Sub
	
    Private Sub CmdGoNextSymbol_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdGoNextSymbol.Click
        Me.Close()
        frmMainPage.Show()
	End Sub

    Private Sub cmdHlpConsumCostDet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHlpConsumCostDet.Click
        Help.ShowHelp(Me, helpfile, HelpNavigator.TopicId, "432")
    End Sub
    Private Sub CmdStore_ConCost_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdStore_ConCost.Click
        Call Store_ConsumCost(Iplant)
    End Sub
	
    Private Sub CmdUpDB_ConCost_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdUpDB_ConCost.Click
        ' Store_ConsumCost always runs first, followed by the facility's database update. An
        ' Iplant outside 1 to 4 only stores.
        Call Store_ConsumCost(Iplant)
        If Iplant = 1 Then Call Update_NPP_ConCDB()
        If Iplant = 2 Then Call Update_H2GP_ConCDB()
        If Iplant = 3 Then Call Update_H2T_ConCDB()
        If Iplant = 4 Then Call Update_H2S_ConCDB()
	End Sub

    Private Sub FGCT_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGCT.CellContentClick
        ' Header clicks (RowIndex -1) are ignored. Only the last column acts as the delete
        ' control.
        If e.RowIndex < 0 Then Exit Sub
        If e.ColumnIndex = FGCT.ColumnCount - 1 Then
            ' The deleted row's index is passed while nconsum still holds the old count. With 4
            ' rows, a click on index 1 leaves nconsum at 3 before the grid is rebuilt, refilled
            ' and memorised.
            Call Memorise_ConsumDet_Post_ConsumTyDel(e.RowIndex)

            nconsum = nconsum - 1
            Call Format_ConsumCost() 'ProgLevel Programmer
            Call Fill_CosumCost() 'ProgLevel Programmer
            Call Memorise_ConsumDet() 'ProgLevel Programmer
            ' As after an addition, closing the form will then ask to store.
            If Iplant = 1 Then ConsCStore_NPP = False
            If Iplant = 2 Then ConsCStore_H2GP = False
            If Iplant = 3 Then ConsCStore_H2T = False
            If Iplant = 4 Then ConsCStore_H2S = False
        End If
    End Sub
End Class
