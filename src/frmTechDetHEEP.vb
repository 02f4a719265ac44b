Option Strict Off
Option Explicit On

''' <summary>
''' Screen for the technical details of one unit chosen by Iplant: 1 nuclear plant, 2 hydrogen
''' generation, 3 transport, 4 storage. Only the frame of that unit is shown; Fill_TechDet fills
''' the frames of every selected facility, so the energy balance can read the hidden NPP grid.
''' </summary>
Public Class frmTechDetHEEP
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Created at load: box c is NPPOthUtil(c + 1), 0 electricity, 1 desalination, 2 district
	''' heating, 3 industrial heating and 4 hydrogen generation.
	''' </summary>
	Public ChkNPPOU(4) As System.Windows.Forms.CheckBox
	''' <summary>
	''' Created at load: index 0 is co-located with the NPP, 1 is away from it.
	''' </summary>
	Public OptH2GPLoc(1) As System.Windows.Forms.RadioButton
	''' <summary>
	''' Created at load: index 0 is compressed gas, 1 liquefaction, 2 metal hydrides.
	''' </summary>
	Public OptH2StoreMethod(2) As System.Windows.Forms.RadioButton
	''' <summary>
	''' Created at load, for storage and pipeline alike: index 0 is the built-in calculation of the
	''' result rows, 1 is direct entry of them.
	''' </summary>
	Public OptH2StoreParam(1) As System.Windows.Forms.RadioButton
	Public OptPTData(1) As System.Windows.Forms.RadioButton
	''' <summary>
	''' Created at load: index 0 is pipeline, 1 is vehicle.
	''' </summary>
	Public OptH2TTy(1) As System.Windows.Forms.RadioButton
	''' <summary>
	''' Sets position and size, then replaces the font. Style 0 is Regular, 3 Bold Italic, and unit 3
	''' is GraphicsUnit.Point.
	''' </summary>
	Private Sub FormatControl(ByVal Cntrl As System.Windows.Forms.Control, ByVal CntrlLeft As Short, ByVal CntrlWidth As Short, ByVal CntrlTop As Short, ByVal CntrlHeight As Short, ByVal CntrlFont As String, ByVal CntrlFontSize As Single, ByVal CntrlFontStyle As Short, ByVal CntrlFontUnit As Short)
		Cntrl.Top = CntrlTop
		Cntrl.Height = CntrlHeight
		Cntrl.Width = CntrlWidth
		Cntrl.Left = CntrlLeft
		Cntrl.Font = New System.Drawing.Font(CntrlFont, CntrlFontSize, CType(CntrlFontStyle, System.Drawing.FontStyle), CType(CntrlFontUnit, System.Drawing.GraphicsUnit))
	End Sub
	''' <summary>
	''' Creates one run-time option button in Parent, placed in units of a 1024 x 768 layout.
	''' </summary>
	Private Function NewOption(ByVal Parent As System.Windows.Forms.Control, ByVal L As Short, ByVal W As Short, ByVal T As Short, ByVal Txt As String, ByVal Handler As System.EventHandler) As System.Windows.Forms.RadioButton
		NewOption = New System.Windows.Forms.RadioButton
		Me.Controls.Add(NewOption)
		' Radio buttons are exclusive only among siblings of the same container.
		NewOption.Parent = Parent
		NewOption.ForeColor = System.Drawing.SystemColors.ControlText
		FormatControl(NewOption, CInt(L * SFH), CInt(W * SFH), CInt(T * SFV), CInt(20 * SFV), "Arial", 9.75 * Math.Min(SFH, SFV), 0, 3)
		NewOption.Text = Txt
		AddHandler NewOption.CheckedChanged, Handler
	End Function
	Public Sub Sizing_Control_TechDet()
		Dim Frame As System.Windows.Forms.Control
		With lblTip
			.Font = New System.Drawing.Font(.Font.Name, 12.0! * Math.Min(SFH, SFV), .Font.Style)
			.Width = CInt(350 * SFH)
			.Height = CInt(25 * SFV)
			.Left = CInt(0.5 * (Me.Width - .Width))
		End With
		FormatControl(cmdHlpTechDet, Me.Width - CInt(80 * SFH), CInt(65 * SFH), CInt(30 * SFV), CInt(20 * SFV), "Arial", 8.0! * Math.Min(SFH, SFV), 0, 3)
		' The buttons sit at 95% of form height, as on the cost pages; the frames end
		' above them.
		FormatControl(CmdStore_TechDet, CInt(8 * SFH), CInt(154 * SFH), CInt(0.95 * Me.Height - CInt(50 * SFV) - CInt(2 * SFV)), CInt(50 * SFV), "Arial", 9.75 * Math.Min(SFH, SFV), 0, 3)
		' The four unit frames share one place above the buttons; Load shows the one Iplant names.
		For Each Frame In New System.Windows.Forms.Control() {FrameNPP, FrameH2GP, FrameH2S, FrameH2T}
			FormatControl(Frame, CInt(8 * SFH), CInt(992 * SFH), CInt(52 * SFV), CmdStore_TechDet.Top - CInt(56 * SFV), "Arial", 9.75 * Math.Min(SFH, SFV), 3, 3)
		Next Frame
		FormatControl(lblReactorType, CInt(8 * SFH), CInt(140 * SFH), CInt(28 * SFV), CInt(20 * SFV), "Arial", 9.75 * Math.Min(SFH, SFV), 0, 3)
		FormatControl(TxtReactorType, CInt(150 * SFH), CInt(160 * SFH), CInt(26 * SFV), CInt(22 * SFV), "Arial", 9.75 * Math.Min(SFH, SFV), 0, 3)
		FormatControl(lblReactorClass, CInt(8 * SFH), CInt(140 * SFH), CInt(56 * SFV), CInt(20 * SFV), "Arial", 9.75 * Math.Min(SFH, SFV), 0, 3)
		FormatControl(TxtReactorClass, CInt(150 * SFH), CInt(160 * SFH), CInt(54 * SFV), CInt(22 * SFV), "Arial", 9.75 * Math.Min(SFH, SFV), 0, 3)
		FormatControl(lblNU_NPP, CInt(8 * SFH), CInt(140 * SFH), CInt(84 * SFV), CInt(20 * SFV), "Arial", 9.75 * Math.Min(SFH, SFV), 0, 3)
		FormatControl(TxtNU_NPP, CInt(150 * SFH), CInt(60 * SFH), CInt(82 * SFV), CInt(22 * SFV), "Arial", 9.75 * Math.Min(SFH, SFV), 0, 3)
		FormatControl(FrameNPPOU, CInt(8 * SFH), CInt(302 * SFH), CInt(116 * SFV), CInt(150 * SFV), "Arial", 9.75 * Math.Min(SFH, SFV), 3, 3)
		FormatControl(FrameH2GPLoc, CInt(8 * SFH), CInt(334 * SFH), CInt(24 * SFV), CInt(48 * SFV), "Arial", 9.75 * Math.Min(SFH, SFV), 3, 3)
		FormatControl(lblNU_H2GP, CInt(8 * SFH), CInt(260 * SFH), CInt(84 * SFV), CInt(20 * SFV), "Arial", 9.75 * Math.Min(SFH, SFV), 0, 3)
		FormatControl(TxtNU_H2GP, CInt(270 * SFH), CInt(60 * SFH), CInt(82 * SFV), CInt(22 * SFV), "Arial", 9.75 * Math.Min(SFH, SFV), 0, 3)
		FormatControl(FrameH2StoreMethod, CInt(8 * SFH), CInt(480 * SFH), CInt(24 * SFV), CInt(48 * SFV), "Arial", 9.75 * Math.Min(SFH, SFV), 3, 3)
		FormatControl(FrameH2TTy, CInt(8 * SFH), CInt(334 * SFH), CInt(24 * SFV), CInt(48 * SFV), "Arial", 9.75 * Math.Min(SFH, SFV), 3, 3)
		FormatControl(FramePLDet, CInt(8 * SFH), CInt(560 * SFH), CInt(80 * SFV), CInt(260 * SFV), "Arial", 9.75 * Math.Min(SFH, SFV), 3, 3)
		FormatControl(FrameVTDet, CInt(8 * SFH), CInt(290 * SFH), CInt(80 * SFV), CInt(140 * SFV), "Arial", 9.75 * Math.Min(SFH, SFV), 3, 3)
		' Grids get their left, top and font here; the Format_ routines set their widths and heights
		' from the header height this font gives.
		FormatControl(FGTDNPP, CInt(330 * SFH), FGTDNPP.Width, CInt(28 * SFV), FGTDNPP.Height, "Arial", 8.5 * Math.Min(SFH, SFV), 0, 3)
		FormatControl(FGH2GDet, CInt(8 * SFH), FGH2GDet.Width, FGH2GDet.Top, FGH2GDet.Height, "Arial", 8.5 * Math.Min(SFH, SFV), 0, 3)
		FormatControl(FGH2StoreDet, CInt(8 * SFH), FGH2StoreDet.Width, FGH2StoreDet.Top, FGH2StoreDet.Height, "Arial", 8.5 * Math.Min(SFH, SFV), 0, 3)
		FormatControl(FGPLDet, CInt(8 * SFH), FGPLDet.Width, CInt(64 * SFV), FGPLDet.Height, "Arial", 8.5 * Math.Min(SFH, SFV), 0, 3)
		FormatControl(FGVTDet, CInt(8 * SFH), FGVTDet.Width, CInt(22 * SFV), FGVTDet.Height, "Arial", 8.5 * Math.Min(SFH, SFV), 0, 3)
		FormatControl(CmdUpDB_TechDet, CmdStore_TechDet.Left + CmdStore_TechDet.Width + CInt(2 * SFH), CInt(154 * SFH), CmdStore_TechDet.Top, CInt(50 * SFV), "Arial", 9.75 * Math.Min(SFH, SFV), 0, 3)
		With FrameProceed
			.Width = CInt(490 * SFH)
			.Left = CmdUpDB_TechDet.Left + CmdUpDB_TechDet.Width + CInt(2 * SFH)
			.Height = CInt(50 * SFV)
			.Top = CmdStore_TechDet.Top
		End With
		FormatControl(CmdGoNext, CInt(8 * SFH), CInt(450 * SFH), CInt(5 * SFV), CInt(40 * SFV), "Arial", 12.0! * Math.Min(SFH, SFV), 0, 3)
		With CmdGoNextSymbol
			.Width = CInt(25 * SFH)
			.Height = CmdGoNext.Height
			.Top = CmdGoNext.Top
			.Left = CmdGoNext.Left + CmdGoNext.Width
		End With
	End Sub
	Private Sub frmTechDetHEEP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Dim I As Short
		MdiParent = MDIMainHEEP
		WindowState = System.Windows.Forms.FormWindowState.Maximized
		Sizing_Control_TechDet()
		For I = 0 To 4
			ChkNPPOU(I) = New System.Windows.Forms.CheckBox
			Me.Controls.Add(ChkNPPOU(I))
			ChkNPPOU(I).Parent = FrameNPPOU
			ChkNPPOU(I).ForeColor = System.Drawing.SystemColors.ControlText
			FormatControl(ChkNPPOU(I), CInt(8 * SFH), CInt(280 * SFH), CInt((20 + 24 * I) * SFV), CInt(22 * SFV), "Arial", 9.75 * Math.Min(SFH, SFV), 0, 3)
			AddHandler ChkNPPOU(I).CheckStateChanged, AddressOf ChkNPPOUClick
		Next I
		ChkNPPOU(0).Text = "Electricity generation"
		ChkNPPOU(1).Text = "Desalination"
		ChkNPPOU(2).Text = "District heating"
		ChkNPPOU(3).Text = "Industrial heating"
		ChkNPPOU(4).Text = "Hydrogen generation"
		OptH2GPLoc(0) = NewOption(FrameH2GPLoc, 8, 150, 20, "Co-located", AddressOf OptH2GPLocClick)
		OptH2GPLoc(1) = NewOption(FrameH2GPLoc, 170, 150, 20, "Away from NPP", AddressOf OptH2GPLocClick)
		OptH2StoreMethod(0) = NewOption(FrameH2StoreMethod, 8, 150, 20, "Compressed Gas", AddressOf OptH2StoreMethodClick)
		OptH2StoreMethod(1) = NewOption(FrameH2StoreMethod, 170, 140, 20, "Liquefaction", AddressOf OptH2StoreMethodClick)
		OptH2StoreMethod(2) = NewOption(FrameH2StoreMethod, 320, 150, 20, "Metal Hydrides", AddressOf OptH2StoreMethodClick)
		' These sit in FrameH2S itself, so Format_H2StoreDet can place the grid below them.
		OptH2StoreParam(0) = NewOption(FrameH2S, 8, 330, 80, "Calculate storage parameters with built-in programme", AddressOf OptH2StoreParamClick)
		OptH2StoreParam(1) = NewOption(FrameH2S, 360, 300, 80, "Directly enter storage parameters", AddressOf OptH2StoreParamClick)
		OptH2TTy(0) = NewOption(FrameH2TTy, 8, 150, 20, "Pipe", AddressOf OptH2TTyClick)
		OptH2TTy(1) = NewOption(FrameH2TTy, 170, 150, 20, "Vehicle", AddressOf OptH2TTyClick)
		OptPTData(0) = NewOption(FramePLDet, 8, 260, 22, "Calculate inlet pressure and power with built-in programme", AddressOf OptPTDataClick)
		OptPTData(1) = NewOption(FramePLDet, 280, 270, 22, "Directly enter inlet pressure and power", AddressOf OptPTDataClick)
		OptPTData(0).Height = CInt(36 * SFV)
		OptPTData(1).Height = CInt(36 * SFV)
		If Iplant = 1 Then
			Me.Text = "Technical details of Nuclear Power Plant"
			FrameNPP.Visible = True
		ElseIf Iplant = 2 Then
			Me.Text = "Technical details of Hydrogen Generation Plant"
			FrameH2GP.Visible = True
		ElseIf Iplant = 3 Then
			Me.Text = "Technical details of Hydrogen Transportation and Distribution"
			FrameH2T.Visible = True
		ElseIf Iplant = 4 Then
			Me.Text = "Technical details of Hydrogen Storage facility"
			FrameH2S.Visible = True
		End If
		CmdStore_TechDet.Text = "Store technical details for " & pt
		CmdUpDB_TechDet.Text = "Update Database of technical details for " & pt
		' The option handlers run from here, once every array above exists.
		Fill_TechDet()
		FGTDNPP.ClearSelection()
		' If both flags are set, ReadCase wins and the button is hidden.
		If BuildNewCase Then CmdUpDB_TechDet.Visible = True
		If ReadCase Then CmdUpDB_TechDet.Visible = False
	End Sub
	Private Sub frmTechDetHEEP_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		' StoreData is read right after MessageD. Only when it is set is this unit's data stored.
		If Iplant = 1 Then
			If TDStore_NPP = False Then
				MessageD(pt, "Technical")
				If StoreData Then Store_TecDet_NPP()
			End If
		ElseIf Iplant = 2 Then
			If TDStore_H2GP = False Then
				MessageD(pt, "Technical")
				If StoreData Then Store_TecDet_H2GP()
			End If
		ElseIf Iplant = 3 Then
			If TDStore_H2T = False Then
				MessageD(pt, "Technical")
				If StoreData Then Store_TecDet_H2T()
			End If
		ElseIf Iplant = 4 Then
			If TDStore_H2S = False Then
				MessageD(pt, "Technical")
				If StoreData Then Store_TecDet_H2S()
			End If
		End If
	End Sub
	Private Sub ChkNPPOUClick()
		' Format_FGTDNPP hides the efficiency and electricity rows while box 0 is unchecked.
		Format_FGTDNPP()
		TDStore_NPP = False
	End Sub
	Private Sub OptH2GPLocClick()
		TDStore_H2GP = False
	End Sub
	Private Sub OptH2StoreMethodClick(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim J As Short
		' The handler runs for the button that clears as well; only the one that sets acts.
		If Not sender.Checked Then Exit Sub
		For J = 0 To 2
			If OptH2StoreMethod(J).Checked Then Set_H2Store_Method(J)
		Next J
		OptH2StoreParam(0).Visible = True
		OptH2StoreParam(1).Visible = True
		FGH2StoreDet.Visible = True
		' Each method has its own rows, so the grid is filled anew from the stored values.
		Format_H2StoreDet()
		Fill_H2StoreDet()
		Calculate_H2StoreDet()
		TDStore_H2S = False
	End Sub
	Private Sub OptH2StoreParamClick(ByVal sender As Object, ByVal e As System.EventArgs)
		If Not sender.Checked Then Exit Sub
		' The grid keeps its entries; the option changes only the rows shown and who gives the
		' results.
		Format_H2StoreDet()
		Calculate_H2StoreDet()
		TDStore_H2S = False
	End Sub
	''' <summary>
	''' Under the built-in option the result rows of the storage grid are calculated from its inputs.
	''' </summary>
	Private Sub Calculate_H2StoreDet()
		If OptH2StoreParam(0).Checked Then Calculate_H2Store_Parameter(H2StoreMethod)
		FGH2StoreDet.ClearSelection()
	End Sub
	Private Sub OptH2TTyClick(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim J As Short
		If Not sender.Checked Then Exit Sub
		For J = 0 To 1
			If OptH2TTy(J).Checked Then Set_H2TMethod(J)
		Next J
		FramePLDet.Visible = OptH2TTy(0).Checked
		FrameVTDet.Visible = OptH2TTy(1).Checked
		If OptH2TTy(0).Checked Then
			Format_FGPLDet()
			Fill_FGPLDet()
			Calculate_FGPLDet()
		Else
			Format_FGVTDet()
			Fill_FGVTDet()
			FGVTDet.ClearSelection()
		End If
		TDStore_H2T = False
	End Sub
	Private Sub OptPTDataClick(ByVal sender As Object, ByVal e As System.EventArgs)
		If Not sender.Checked Then Exit Sub
		' As for storage, the grid keeps its entries and only its shape and results change.
		Format_FGPLDet()
		Calculate_FGPLDet()
		TDStore_H2T = False
	End Sub
	''' <summary>
	''' Under the built-in option the inlet pressure and compressor power are calculated; the frame
	''' then fits the grid, whose height Format_FGPLDet set.
	''' </summary>
	Private Sub Calculate_FGPLDet()
		If OptPTData(0).Checked Then Calculate_H2PipeTransport_Parameter()
		FramePLDet.Height = FGPLDet.Top + FGPLDet.Height + CInt(8 * SFV)
		FGPLDet.ClearSelection()
	End Sub
	Private Sub FGTDNPP_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGTDNPP.CellEndEdit
		' Recomputes the efficiency and checks the heat for H2 generation against the H2 plant.
		Check_Energy_Balance()
		TDStore_NPP = False
	End Sub
	Private Sub FGH2GDet_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGH2GDet.CellEndEdit
		' Only a co-located plant draws its heat and electricity from the NPP.
		If OptH2GPLoc(0).Checked Then Check_Energy_Balance()
		TDStore_H2GP = False
	End Sub
	Private Sub FGH2StoreDet_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGH2StoreDet.CellEndEdit
		If OptH2StoreParam(0).Checked Then Calculate_H2Store_Parameter(H2StoreMethod)
		TDStore_H2S = False
	End Sub
	Private Sub FGPLDet_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGPLDet.CellEndEdit
		' Under direct entry the inlet pressure and power are typed in, so nothing is recalculated.
		If OptPTData(0).Checked Then Calculate_H2PipeTransport_Parameter()
		TDStore_H2T = False
	End Sub
	Private Sub FGVTDet_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGVTDet.CellEndEdit
		TDStore_H2T = False
	End Sub
	Private Sub CmdStore_TechDet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdStore_TechDet.Click
		If Iplant = 1 Then Store_TecDet_NPP()
		If Iplant = 2 Then Store_TecDet_H2GP()
		If Iplant = 3 Then Store_TecDet_H2T()
		If Iplant = 4 Then Store_TecDet_H2S()
	End Sub
	Private Sub CmdUpDB_TechDet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdUpDB_TechDet.Click
		' Store_TecDet_* always runs before the matching database update.
		If Iplant = 1 Then
			Store_TecDet_NPP()
			Update_NPP_TechDB()
		ElseIf Iplant = 2 Then
			Store_TecDet_H2GP()
			Update_H2GP_TechDB()
		ElseIf Iplant = 3 Then
			Store_TecDet_H2T()
			Update_H2T_TechDB()
		ElseIf Iplant = 4 Then
			Store_TecDet_H2S()
			Update_H2S_TechDB()
		End If
	End Sub
	Private Sub cmdHlpTechDet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHlpTechDet.Click
		Help.ShowHelp(Me, helpfile, HelpNavigator.TopicId, "41")
	End Sub
	Private Sub CmdGonext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdGoNext.Click
		' Close raises FormClosed first, so the store prompt finishes before the main page shows.
		Close()
		frmMainPage.Show()
	End Sub
	Private Sub CmdGoNextSymbol_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdGoNextSymbol.Click
		Close()
		frmMainPage.Show()
	End Sub
End Class
