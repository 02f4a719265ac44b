Option Strict Off
Option Explicit On
Partial Public Class frmMainPage
	Inherits System.Windows.Forms.Form
	
	'==========================================================================================================================
	'Draw NPP Block with its turbine generator part, the lines leaving it and the H2 plant block with its supply lines.
	'The H2 plant lies at X + 2.3 W and Y + 0.75 H of the NPP block, 0.75 H high: it takes electricity at its upper third
	'(Y + H) and heat at its lower third (Y + 1.25 H). Supply lines from the grid come down onto the top of a block.
	'==========================================================================================================================
	Public Sub Show_NPPBlock(ByVal StartPoint_X As Short, ByVal Startpoint_Y As Short, ByVal NPPBlock_W As Short, ByVal NPPBlock_H As Short, ByVal NPPBlock_AddX As Short, ByVal NPPBlock_AddY As Short)
		' Reactor building: a dome over a body, 0.5 W wide.
		PicRepGraph.FillPie(New SolidBrush(Color.SteelBlue), StartPoint_X, Startpoint_Y, CInt(0.5 * NPPBlock_W), CInt(0.5 * NPPBlock_W), 180, 180)
		PicRepGraph.FillRectangle(New SolidBrush(Color.SteelBlue), StartPoint_X, Startpoint_Y + CInt(0.25 * NPPBlock_W), CInt(0.5 * NPPBlock_W), NPPBlock_H - CInt(0.25 * NPPBlock_W))
		Show_EnergyBox("Thermal (MWth)", Power_Th, StartPoint_X, Startpoint_Y + CInt(0.25 * NPPBlock_W) + 8, CInt(0.5 * NPPBlock_W), Color.SteelBlue)
		
		' Turbine generator part at AddX, AddY: a turbine (trapezoid) and a generator (circle), each (W - AddX)/2 wide.
		If NPPOthUtil(1) = 1 Then
			Dim TG_X As Integer = StartPoint_X + NPPBlock_AddX
			Dim TG_W As Integer = (NPPBlock_W - NPPBlock_AddX) \ 2
			PolyPts = New Point() {New Point(TG_X, Startpoint_Y + NPPBlock_AddY + 10), New Point(TG_X + TG_W, Startpoint_Y + NPPBlock_AddY), New Point(TG_X + TG_W, Startpoint_Y + NPPBlock_AddY + CInt(0.2 * NPPBlock_H)), New Point(TG_X, Startpoint_Y + NPPBlock_AddY + CInt(0.2 * NPPBlock_H) - 10)}
			PicRepGraph.FillPolygon(New SolidBrush(Color.SlateGray), PolyPts)
			PicRepGraph.FillPie(New SolidBrush(Color.SlateGray), TG_X + TG_W, Startpoint_Y + NPPBlock_AddY + CInt(0.1 * NPPBlock_H) - TG_W \ 2, TG_W, TG_W, 0, 360)
		End If
	End Sub
	
	Public Sub Show_HeatLines2H2Block(ByVal StartPoint_X As Short, ByVal Startpoint_Y As Short, ByVal NPPBlock_W As Short, ByVal NPPBlock_H As Short, ByVal NPPBlock_AddX As Short, ByVal NPPBlock_AddY As Short)
		Dim Line_Y As Integer = Startpoint_Y + CInt(0.9 * NPPBlock_H)
		Draw_PicRepLine(Color.OrangeRed, New Point(StartPoint_X + CInt(0.5 * NPPBlock_W), Line_Y), New Point(StartPoint_X + CInt(1.9 * NPPBlock_W), Line_Y), New Point(StartPoint_X + CInt(1.9 * NPPBlock_W), Startpoint_Y + CInt(1.25 * NPPBlock_H)), New Point(StartPoint_X + CInt(2.3 * NPPBlock_W), Startpoint_Y + CInt(1.25 * NPPBlock_H)))
		Show_EnergyBox("Heat for H2 (MWth)", PowerThforH2Gen, StartPoint_X + CInt(1.1 * NPPBlock_W), Line_Y - 40, CInt(0.7 * NPPBlock_W), Color.OrangeRed)
	End Sub
	
	Public Sub Show_HeatLines2TurboGen(ByVal StartPoint_X As Short, ByVal Startpoint_Y As Short, ByVal NPPBlock_W As Short, ByVal NPPBlock_H As Short, ByVal NPPBlock_AddX As Short, ByVal NPPBlock_AddY As Short)
		Dim Line_Y As Integer = Startpoint_Y + NPPBlock_AddY + CInt(0.1 * NPPBlock_H)
		Draw_PicRepLine(Color.OrangeRed, New Point(StartPoint_X + CInt(0.5 * NPPBlock_W), Line_Y), New Point(StartPoint_X + NPPBlock_AddX, Line_Y))
	End Sub
	
	Public Sub Show_ElectricityLines(ByVal StartPoint_X As Short, ByVal Startpoint_Y As Short, ByVal NPPBlock_W As Short, ByVal NPPBlock_H As Short, ByVal NPPBlock_AddX As Short, ByVal NPPBlock_AddY As Short)
		Dim Line_Y As Integer = Startpoint_Y + NPPBlock_AddY + CInt(0.1 * NPPBlock_H)
		Draw_PicRepLine(Color.DeepSkyBlue, New Point(StartPoint_X + NPPBlock_W, Line_Y), New Point(StartPoint_X + CInt(2.1 * NPPBlock_W), Line_Y), New Point(StartPoint_X + CInt(2.1 * NPPBlock_W), Startpoint_Y + NPPBlock_H), New Point(StartPoint_X + CInt(2.3 * NPPBlock_W), Startpoint_Y + NPPBlock_H))
		Show_EnergyBox("Electricity (MWe)", Power_E, StartPoint_X + CInt(1.1 * NPPBlock_W), Line_Y - 40, CInt(0.7 * NPPBlock_W), Color.DeepSkyBlue)
	End Sub
	
	Public Sub Show_H2Plant(ByVal StartPoint_X As Short, ByVal Startpoint_Y As Short, ByVal H2GPBlock_W As Short, ByVal H2GPBlock_H As Short)
		' A factory: a body under a roof of four saw teeth 0.2 H high.
		Dim Roof_Y As Integer = Startpoint_Y + CInt(0.2 * H2GPBlock_H)
		PicRepGraph.FillRectangle(New SolidBrush(Color.Teal), StartPoint_X, Roof_Y, H2GPBlock_W, H2GPBlock_H - CInt(0.2 * H2GPBlock_H))
		For i As Short = 0 To 3
			Pt(0) = New Point(StartPoint_X + CInt(0.25 * i * H2GPBlock_W), Roof_Y)
			Pt(1) = New Point(StartPoint_X + CInt(0.25 * (i + 1) * H2GPBlock_W), Startpoint_Y)
			Pt(2) = New Point(Pt(1).X, Roof_Y)
			PicRepGraph.FillPolygon(New SolidBrush(Color.Teal), New Point() {Pt(0), Pt(1), Pt(2)})
		Next
		Dim lbl_EnergyDemands As New Label
		Controls.Add(lbl_EnergyDemands)
		Format_Lable(lbl_EnergyDemands, "Energy Demands", StartPoint_X + CInt(0.25 * H2GPBlock_W), Roof_Y + 8, CInt(0.5 * H2GPBlock_W), 16, Color.Teal)
		Show_EnergyBox("Heat (MWth)", H2GP_TotalEnergy_Th, StartPoint_X + 4, Roof_Y + 34, CInt(0.5 * H2GPBlock_W) - 8, Color.OrangeRed)
		Show_EnergyBox("Electricity (MWe)", H2GP_TotalEnergy_E, StartPoint_X + CInt(0.5 * H2GPBlock_W) + 4, Roof_Y + 34, CInt(0.5 * H2GPBlock_W) - 8, Color.DeepSkyBlue)
	End Sub
	
	Public Sub Show_ElectricityLines2H2Plant(ByVal StartPoint_X As Short, ByVal Startpoint_Y As Short, ByVal H2GPBlock_W As Short, ByVal H2GPBlock_H As Short)
		Show_GridLine(Color.DeepSkyBlue, StartPoint_X + CInt(0.75 * H2GPBlock_W), Startpoint_Y)
	End Sub
	
	Public Sub Show_HeatLines2H2Plant(ByVal StartPoint_X As Short, ByVal Startpoint_Y As Short, ByVal H2GPBlock_W As Short, ByVal H2GPBlock_H As Short)
		Show_GridLine(Color.OrangeRed, StartPoint_X + CInt(0.25 * H2GPBlock_W), Startpoint_Y)
	End Sub
	
	'==========================================================================================================================
	'Lines to the H2 storage and H2 transport blocks, placed as Show_PicRep places those blocks
	'==========================================================================================================================
	Public Sub Show_H2Lines2S(ByVal StartPoint_X As Short, ByVal Startpoint_Y As Short, ByVal H2GPBlock_W As Short, ByVal H2GPBlock_H As Short)
		Dim Line_Y As Integer = Startpoint_Y + CInt(0.5 * H2GPBlock_H)
		Draw_PicRepLine(Color.ForestGreen, New Point(StartPoint_X + H2GPBlock_W, Line_Y), New Point(StartPoint_X + CInt(1.2 * H2GPBlock_W), Line_Y))
	End Sub
	
	Public Sub Show_ElectricityLines2H2S(ByVal StartPoint_X As Short, ByVal Startpoint_Y As Short, ByVal H2SBlock_W As Short, ByVal H2SBlock_H As Short)
		Show_GridLine(Color.DeepSkyBlue, StartPoint_X + CInt(0.375 * H2SBlock_W), Startpoint_Y)
	End Sub
	
	Public Sub Show_HeatLines2H2S(ByVal StartPoint_X As Short, ByVal Startpoint_Y As Short, ByVal H2SBlock_W As Short, ByVal H2SBlock_H As Short)
		Show_GridLine(Color.OrangeRed, StartPoint_X + CInt(0.125 * H2SBlock_W), Startpoint_Y)
	End Sub
	
	' Takes the H2 plant block and the storage size: the line leaves the storage capsule (0.5 W wide), or the H2 plant when
	' storage is not shown, and ends at the transport block, 0.65 W of the storage block from its start.
	Public Sub Show_H2Lines2T(ByVal StartPoint_X As Short, ByVal Startpoint_Y As Short, ByVal H2GPBlock_W As Short, ByVal H2GPBlock_H As Short, ByVal H2SBlock_W As Short, ByVal H2SBlock_H As Short)
		Dim Line_X As Integer = StartPoint_X + H2GPBlock_W
		If ChkFacilities(2).Checked = True Then Line_X = StartPoint_X + CInt(1.2 * H2GPBlock_W) + CInt(0.5 * H2SBlock_W)
		Dim Line_Y As Integer = Startpoint_Y + CInt(0.5 * H2GPBlock_H)
		Draw_PicRepLine(Color.ForestGreen, New Point(Line_X, Line_Y), New Point(StartPoint_X + CInt(1.2 * H2GPBlock_W) + CInt(0.65 * H2SBlock_W), Line_Y))
	End Sub
	
	' Pipeline block only (H2TTy = 0): its circle is 0.5 W across, centred on Y.
	Public Sub Show_ElectricityLines2H2T(ByVal StartPoint_X As Short, ByVal Startpoint_Y As Short, ByVal H2TBlock_W As Short, ByVal H2TBlock_H As Short)
		Show_GridLine(Color.DeepSkyBlue, StartPoint_X + CInt(0.25 * H2TBlock_W), Startpoint_Y - CInt(0.25 * H2TBlock_W))
	End Sub
	
	'==========================================================================================================================
	'Shared pieces: an arrowed line, an energy label with its value, a supply line from the grid
	'==========================================================================================================================
	Private Sub Draw_PicRepLine(ByVal LineColor As Color, ByVal ParamArray LinePts() As Point)
		Dim LinePen As New Pen(LineColor, 4)
		LinePen.EndCap = Drawing2D.LineCap.ArrowAnchor
		PicRepGraph.DrawLines(LinePen, LinePts)
	End Sub
	
	Private Sub Show_EnergyBox(ByVal Param As String, ByVal Energy As Single, ByVal lbl_L As Integer, ByVal lbl_T As Integer, ByVal lbl_W As Integer, ByVal lbl_Color As Color)
		Dim LblEnergy As New Label
		Controls.Add(LblEnergy)
		Format_Lable(LblEnergy, Param, lbl_L, lbl_T, lbl_W, 16, lbl_Color)
		Dim TxtEnergy As New TextBox
		Controls.Add(TxtEnergy)
		Format_TxtBox(TxtEnergy, Format(Energy, "0.00E+00"), lbl_L + 6, lbl_T + 18, lbl_W - 12, 18, lbl_Color)
	End Sub
	
	' A 60 px line coming down onto (X, Y) under a "Grid" label.
	Private Sub Show_GridLine(ByVal LineColor As Color, ByVal Line_X As Integer, ByVal Line_Y As Integer)
		Draw_PicRepLine(LineColor, New Point(Line_X, Line_Y - 60), New Point(Line_X, Line_Y))
		Dim LblGrid As New Label
		Controls.Add(LblGrid)
		Format_Lable(LblGrid, "Grid", Line_X - 20, Line_Y - 76, 40, 16, LineColor)
	End Sub
	
End Class
