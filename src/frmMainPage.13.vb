' Draws the hydrogen-production flow diagram as a bitmap and shows it in PicRep, with one block
' per facility checkbox and the energy lines between them. Show_PicRep creates a fresh bitmap and
' Graphics, then moves a shared cursor (BlockX, BlockY) left to right: the plant, the H2 plant,
' storage, then transport. Each Show_* call draws at the cursor and the cursor then advances.
' Drawing goes only to PicRepGraph, so nothing appears until BMP is assigned to PicRep.Image at
' the end. With Option Strict Off, fractional results assigned to Short are rounded silently.
Option Strict Off
Option Explicit On
Partial Public Class frmMainPage
	Inherits System.Windows.Forms.Form
	
	
	'==========================================================================================================================
	'Draw H2 transmission Block and its energy requirements
	'==========================================================================================================================
	Public Sub Show_H2TBlock (ByVal StartPoint_X as short,ByVal Startpoint_Y as Short,ByVal H2TBlock_W as short, ByVal H2TBlock_H as short)
		' Draws the transport symbol for H2TTy 0 or 1, with other values drawing nothing. The
		' passed Y is the symbol's vertical centre, and the width and height are local copies, so
		' resizing here does not affect the caller.
		if H2TTy = 0 then
			H2TBlock_W = 1 * H2TBlock_W
			H2TBlock_H = 0.5 * H2TBlock_W
			Startpoint_Y = Startpoint_Y - CInt(0.5*H2TBlock_H)
			' The ellipse is 0.5*W by H, which is 50 by 50, so it draws a circle.
			PicRepGraph.FillPie(New SolidBrush(System.Drawing.Color.Gray),New Rectangle(StartPoint_X,Startpoint_Y, 0.5*H2TBlock_W, H2TBlock_H), 0,360)
			PicRepGraph.FillRectangle(New SolidBrush(System.Drawing.Color.Gray),StartPoint_X + CInt(0.25 * H2TBlock_W),CInt(Startpoint_Y),CInt(0.4 * H2TBlock_W),CInt(0.25 * H2TBlock_H))
			
			Dim LabH2TEnergyBlock As New System.Windows.Forms.Label
            ' Any earlier label with this name is disposed first, so redrawing the diagram
            ' replaces it instead of stacking duplicates.
            If Me.Controls.ContainsKey("LabH2TEnergyBlock") Then Me.Controls("LabH2TEnergyBlock").Dispose()
            LabH2TEnergyBlock.Name = "LabH2TEnergyBlock"
            Me.Controls.Add(LabH2TEnergyBlock)
            Format_Lable(LabH2TEnergyBlock, "Electricity Demand (MWe)", StartPoint_X - 0.15 * H2TBlock_W, Startpoint_Y + 1.1 * H2TBlock_H, 0.6 * H2TBlock_W, 48, System.Drawing.Color.DeepSkyBlue)

			
			Dim TxtH2TEnergyBlock As New System.Windows.Forms.TextBox
            If Me.Controls.ContainsKey("TxtH2TEnergyBlock") Then Me.Controls("TxtH2TEnergyBlock").Dispose()
            TxtH2TEnergyBlock.Name = "TxtH2TEnergyBlock"
            Me.Controls.Add(TxtH2TEnergyBlock)
            ' Shows H2TranPower divided by 1000 in scientific notation, the same scaling used for
            ' H2TranPower in Show_PicRep's demand test.
            Format_TxtBox(TxtH2TEnergyBlock, Format(H2TranPower/1000,"0.00E+00"), StartPoint_X - 0.15 * H2TBlock_W + H2TBlock_W * 0.6 + 4, Startpoint_Y + 1.1 * H2TBlock_H + 16, 0.6*H2TBlock_W, 18, System.Drawing.Color.DeepSkyBlue)
			
		elseif H2TTy = 1 then
			' With 100, both sides become 75 and Y moves up by CInt(37.5), which is 38.
			H2TBlock_W = 0.75 * H2TBlock_W
			H2TBlock_H = H2TBlock_W
			Startpoint_Y = Startpoint_Y - CInt(0.5*H2TBlock_H)
           
			PicRepGraph.DrawArc(New Pen(System.Drawing.Color.Gray, 12), CInt(StartPoint_X),CInt(Startpoint_Y), CInt(H2TBlock_W),CInt(H2TBlock_H), 0, 360)  'draw the outer round
			
			PicRepGraph.FillPie(New SolidBrush(System.Drawing.Color.Gray), StartPoint_X + CInt(0.35 * H2TBlock_W), Startpoint_Y + CInt(0.35 * H2TBlock_H), CInt(0.3 * H2TBlock_W), CInt(0.3 * H2TBlock_H), 0, 360)  'draw inner block
			
			PicRepGraph.DrawLine(New Pen(System.Drawing.Color.Gray, 8), StartPoint_X + CInt(0.05*H2TBlock_W), Startpoint_Y + CInt(0.5 * H2TBlock_H), StartPoint_X + CInt(0.95*H2TBlock_W), Startpoint_Y + CInt(0.5*H2TBlock_H))
			PicRepGraph.DrawLine(New Pen(System.Drawing.Color.Gray, 8), StartPoint_X + CInt(0.5*H2TBlock_W), Startpoint_Y + CInt(0.5*H2TBlock_H), StartPoint_X + CInt(0.5*H2TBlock_W), Startpoint_Y + 1*H2TBlock_H)
			
			
		end if
		
	End Sub
	
	Public Sub Show_PicRep()
		PicRep.Visible = True
		CmdPicRep.Text = "Close Pictorial Representation"
		CmdPicRep.BringToFront

		'resize the picturebox
		BMP = New Bitmap(CInt(1024 * SFH), CInt(768 * SFV))
		PicRepGraph = System.Drawing.Graphics.FromImage(BMP)
		
		Dim BlockX As Short
		Dim BlockY As Short
		
		'FIGURE 1
		'NPP Block   (need to be revised accordingly, the input info is above 100 MWe, below 60Mwe is too small)
		Dim BlockW As Short = 175
		Dim BlockH As Short = 200
		Dim BlockAddX As Short = BlockW * 0.6
		Dim BlockAddY As Short = BlockH * 0.4
		
		'H2 Plant Block
		Dim BlockBX As Short = 200
		Dim BlockBY As Short = BlockH * 0.75
		
		'H2S LPOT Block
		Dim BlockCX As Short = 350
		Dim BlockCY As Short = 0.25 * BlockCX
		
		'H2 Transport block
		Dim BlockDX As Short = 100    'change the size for testing picture
		Dim BlockDY As Short = BlockDX
		Dim BlockDAddX As Short = 25
		' The starting Y depends on PicRep.Top.
		Dim BlockDAddY As Short = 175 - PicRep.Top
		
		BlockX = BlockDAddX
		BlockY = BlockDAddY
		If ChkFacilities(0).Checked = True Then
			Show_NPPBlock(BlockX, BlockY, BlockW, BlockH, BlockAddX, BlockAddY)
			Show_HeatLines2H2Block(BlockX, BlockY, BlockW, BlockH, BlockAddX, BlockAddY)
			
			If NPPOthUtil(1) = 1 Then
				Show_HeatLines2TurboGen(BlockX, BlockY, BlockW, BlockH, BlockAddX, BlockAddY)
			End If
			
			If NPPOthUtil(1) = 1 Then
				Show_ElectricityLines(BlockX, BlockY, BlockW, BlockH, BlockAddX, BlockAddY)
			End If
		End If
		
		'Since power selling line from turbine generator block to NPP block is only shown when power is sold there to local consumers
		'After the power lines are shown, we can draw a rectangle to group NPP block power generation block and its power lines
		'FOR the case of H2 production plant located inside NPP boundary, the rectangle should to be extended to include
		'  H2 production plant power consumption block and its power lines as well.
		
		If ChkFacilities(1).Checked = True Then
			' The frame has a fixed 610 by 210 size and is placed from the cursor before it moves
			' to the H2 plant.
			PicRepGraph.DrawRectangle(New Pen(System.Drawing.Color.DarkGreen, 4), BlockX + CInt(2.2 * BlockW),BlockY + CInt(0.5 * BlockH), 610, 210)
		End If
		
		'Group Here
		If ChkFacilities(1).Checked = True Then
			' From the start X of 25, 2.3*175+25 is 427.5, which rounds to 428. Y moves down by
			' BlockBY, which is 150.
			BlockX = 2.3 * BlockW + BlockX
			BlockY = BlockY + BlockBY
			Show_H2Plant(BlockX, BlockY, BlockBX, BlockBY)
			If H2GPLoc = 0 Then
				' When H2GPLoc is 0, a supply line is drawn only if the plant's demand times
				' NU_H2GP exceeds Power_E times NU_NPP.
				If ((PowerEforH2Gen + PowerE_NonProcess) * NU_H2GP > (Power_E * NU_NPP)) Then
					Show_ElectricityLines2H2Plant(BlockX, BlockY, BlockBX, BlockBY)
				End If
			End If
			
			If H2GPLoc = 1 Then
				Show_ElectricityLines2H2Plant(BlockX, BlockY, BlockBX, BlockBY)
			End If
			
			If H2GPLoc = 1 Then
				Show_HeatLines2H2Plant(BlockX, BlockY, BlockBX, BlockBY)
			End If
			
		End If
		
		If ChkFacilities(2).Checked = True Then
			' H2 lines are drawn from the H2 plant position before the cursor moves on. Storage
			' then sits 240 to the right and 31 lower, from 0.5*(150-88).
			Show_H2Lines2S(BlockX, BlockY, BlockBX, BlockBY)
			BlockX = 1.2 * BlockBX + BlockX
			BlockY = 0.5 * (BlockBY - BlockCY) + BlockY
			
			Show_H2SBlock(BlockX, BlockY, BlockCX, BlockCY)
			
			If H2StoreMethod = 0 Then 'compression
				If H2SLoc = 0 Then
					' Either inner test leads to the same call, so the line appears whenever total
					' demand, including compression, exceeds the plant's net output.
					If ((PowerEforH2Gen + PowerE_NonProcess) * NU_H2GP + H2ComPower/1000.0 > (Power_E * NU_NPP)) Then
						If ((PowerEforH2Gen + PowerE_NonProcess) * NU_H2GP > (Power_E * NU_NPP)) Then
							Show_ElectricityLines2H2S(BlockX, BlockY, BlockCX, BlockCY)
						end if
						If ((PowerEforH2Gen + PowerE_NonProcess) * NU_H2GP <= (Power_E * NU_NPP)) Then
							Show_ElectricityLines2H2S(BlockX, BlockY, BlockCX, BlockCY)
						end if
					End If
				End If
				
				If H2SLoc = 1 Then ' H2 storage inside NPP boundary, power is purchased
					Show_ElectricityLines2H2S(BlockX, BlockY, BlockCX, BlockCY)
				End If
			ElseIf H2StoreMethod = 1 Then 'liquification
				If H2SLoc = 0 Then
					' Same rule as compression, using the liquefaction power instead.
					If ((PowerEforH2Gen + PowerE_NonProcess) * NU_H2GP + H2LiqPower/1000.0 > (Power_E * NU_NPP)) Then
						If ((PowerEforH2Gen + PowerE_NonProcess) * NU_H2GP > (Power_E * NU_NPP)) Then
							Show_ElectricityLines2H2S(BlockX, BlockY, BlockCX, BlockCY)
						end if
						If ((PowerEforH2Gen + PowerE_NonProcess) * NU_H2GP <= (Power_E * NU_NPP)) Then
							Show_ElectricityLines2H2S(BlockX, BlockY, BlockCX, BlockCY)
						end if
					End If
				End If
				
				If H2SLoc = 1 Then 'H2 storage inside NPP boundary, power is purchased
					Show_ElectricityLines2H2S(BlockX, BlockY, BlockCX, BlockCY)
				End If
			End If
            
			If H2StoreMethod = 2 And H2SLoc = 1 Then
				Show_HeatLines2H2S(BlockX, BlockY, BlockCX, BlockCY)
			End If
			
		End If
		
		If ChkFacilities(3).Checked = True Then
			If ChkFacilities(2).Checked = False Then
				BlockX = 1.2 * BlockBX + BlockX
				BlockY = 0.5 * (BlockBY - BlockCY) + BlockY
			End If
			Show_H2Lines2T(BlockX - 1.2 * BlockBX, BlockY - 0.5 * (BlockBY - BlockCY), BlockBX, BlockBY, BlockCX, BlockCY)
			BlockX = 0.65 * BlockCX + BlockX
			BlockY = 0.5 * BlockCY + BlockY
			
			Show_H2TBlock(BlockX, BlockY, BlockDX, BlockDY)

			' Storage power counts only when storage is shown and the method is 0 or 1. Method 2
			' adds nothing.
			Dim VarH2T As Single = 0.0
			If ChkFacilities(2).Checked = True Then
				If H2StoreMethod = 0 Then
					VarH2T = H2ComPower / 1000.0
				End If
				
				If H2StoreMethod = 1 Then
					VarH2T = H2LiqPower / 1000.0
				End If
			End If
			
			' Supply lines to transport are considered only for H2TTy 0. With H2GPLoc 1 they are
			' always drawn.
			If H2TTy = 0 Then
				If H2GPLoc = 0 Then
					If ((PowerEforH2Gen + PowerE_NonProcess) * NU_H2GP + VarH2T + H2TranPower/1000.0 > (Power_E * NU_NPP)) Then
						If ((PowerEforH2Gen + PowerE_NonProcess) * NU_H2GP + VarH2T > (Power_E * NU_NPP)) Then
							Show_ElectricityLines2H2T(BlockX, BlockY, BlockDX, BlockDY)
						end if
						If ((PowerEforH2Gen + PowerE_NonProcess) * NU_H2GP + VarH2T <= (Power_E * NU_NPP)) Then
							Show_ElectricityLines2H2T(BlockX, BlockY, BlockDX, BlockDY)
						end if
					End If
				End If
				
				If H2GPLoc = 1 Then 'if H2GP away from NPP
					Show_ElectricityLines2H2T(BlockX, BlockY, BlockDX, BlockDY)
				End If
			End If
		End If
		
		' Assigning the bitmap is what makes all the drawing above visible.
		PicRep.Image = BMP
		
	End Sub
	
End Class
