Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Office.Interop.Excel

Partial Public Class frmMainPage
    Inherits System.Windows.Forms.Form

    Public WithEvents CmdPicRep As System.Windows.Forms.Button
    Public WithEvents CmdSensitivity As System.Windows.Forms.Button

    ' Ok, this is where it gets brute forcish. I don't want to use a datagrid or something since then everything else
    ' will be a datagrid. So rather it's a bunch of unrelated variables, and clumsy code.

    ' Very clumsy code to check sheet exists. It expects SheetName as a string.
    Private Sub Check_Sheet_Exists_CreateIfNot(ByVal SheetName As String)
        ' Check first if the sheet already exists, if not
        ' create it.
        Dim I As Integer
        Dim Found As Boolean
        For I = 1 To xlWorkBook.Worksheets.Count
            ' The comparison ignores case, so "Output" and "OUTPUT" count as the same sheet, as
            ' Excel itself treats sheet names.
            If String.Compare(xlWorkBook.Sheets(I).Name, SheetName, True) = 0 Then
                Found = True
                Exit For
            End If
        Next
        If Found = False Then
            ' Excel sheet indexes start at 1; the new sheet goes after the last one and becomes
            ' the active sheet, which is why the next line can rename it through ActiveSheet.
            xlWorkBook.Worksheets.Add(After:=xlWorkBook.Sheets(xlWorkBook.Sheets.Count))
            xlWorkBook.ActiveSheet.Name = SheetName
        End If
    End Sub
    Private Sub Check_Sheet_Exists_DeleteIfYes(ByVal SheetName As String)
        ' Check first if output already exists, if yes
        ' delete old sheet.
        Dim I As Integer
        Dim Found As Boolean
        For I = 1 To xlWorkBook.Worksheets.Count
            If String.Compare(xlWorkBook.Sheets(I).Name, SheetName, True) = 0 Then
                Found = True
                ' The loop bound was fixed before deleting, and later sheets shift down one index,
                ' so the loop must stop right after the delete.
                xlWorkBook.Sheets(I).Delete()
                Exit For
            End If
        Next
    End Sub
    Private Sub ChkDbUtilClick()
        Dim I As Short, ChkI As Short
        ChkI = -1
        ' The four box arrays share index order 0 to 3; the focused box is the one handled below,
        ' else the highest-numbered checked box.
        For I = 0 To 3
            If ChkDbUtil(I).Focused Or ChkDbUtil(I).Checked Then
                ChkI = I
                If ChkDbUtil(I).Focused Then Exit For
            End If
        Next I
        If ChkI = 0 Then DBUtil_NPP = ChkDbUtil(ChkI).CheckState
        If ChkI = 1 Then DBUtil_H2GP = ChkDbUtil(ChkI).CheckState
        If ChkI = 2 Then DBUtil_H2S = ChkDbUtil(ChkI).CheckState
        If ChkI = 3 Then DBUtil_H2T = ChkDbUtil(ChkI).CheckState

        ' Unchecking hides every library control for this index, while checking shows a library
        ' frame only for the option already selected.
        If ChkDbUtil(ChkI).Checked = True Then
            OptReadLib(ChkI).Visible = True
            OptNewLib(ChkI).Visible = True
            CmdUpDBMain(ChkI).Visible = True
            If OptNewLib(ChkI).Checked = True Then
                FrameNewDB(ChkI).Visible = True
            End If
            If OptReadLib(ChkI).Checked = True Then
                FrameLstDB(ChkI).Visible = True
            End If
        Else
            OptReadLib(ChkI).Visible = False
            OptNewLib(ChkI).Visible = False
            CmdUpDBMain(ChkI).Visible = False
            FrameNewDB(ChkI).Visible = False
            FrameLstDB(ChkI).Visible = False
        End If
    End Sub
    Private Sub ChkFacilitiesClick()
        Dim I As Short, ChkI As Short
        For I = 0 To 3
            If ChkFacilities(I).Checked = True Then
                FrameDetails(I).Visible = True
            Else : FrameDetails(I).Visible = False
            End If
            ' If no box has focus, ChkI stays at its default of 0, so Facility(0) is the entry
            ' refreshed.
            If ChkFacilities(I).Focused Then ChkI = I
        Next I
        Facility(ChkI) = ChkFacilities(ChkI).CheckState
        ' Facilities 2 and 3 depend on facility 1: unchecking 1 also unchecks and disables them,
        ' while an indeterminate state leaves them as they are.
        If ChkFacilities(1).CheckState = System.Windows.Forms.CheckState.Checked Then
            ChkFacilities(2).Enabled = True
            ChkFacilities(3).Enabled = True
        ElseIf ChkFacilities(1).CheckState = System.Windows.Forms.CheckState.Unchecked Then
            ChkFacilities(2).Enabled = False
            ChkFacilities(2).CheckState = System.Windows.Forms.CheckState.Unchecked
            ChkFacilities(3).Enabled = False
            ChkFacilities(3).CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        If Not PicRep Is Nothing Then
            If PicRep.Visible() = True Then
                ' First, have to erase the picture.
                Dim OldBMP As System.Drawing.Image = BMP
                BMP = New System.Drawing.Bitmap(1024, 768)
                PicRep.Image = BMP
                If Not OldBMP Is Nothing Then OldBMP.Dispose()
                ' Now, delete the pic rep, itself because otherwise too many Leave events are called
                ' which messes with the focus on the frames in DisableAllFields etc.

                Controls.Remove(PicRep)
                PicRep.Dispose()
                PicRep = Nothing
                PicRep = New PictureBox
                Controls.Add(PicRep)
                PicRep.BringToFront()
                ' Don't let the size be larger than 1024*768 because the bitmaps have been set at that size
                BMP.Dispose()
                BMP = New System.Drawing.Bitmap(1024, 768)
                If Not PicRepGraph Is Nothing Then PicRepGraph.Dispose()
                PicRepGraph = System.Drawing.Graphics.FromImage(BMP)

                PicRep.Left = 0
                ' The picture sits 2 pixels below the facility selection frame.
                PicRep.Top = FrameFacilitySelection.Top + FrameFacilitySelection.Height + 2
                PicRep.Width = 1024 * SFH
                PicRep.Height = Me.Height - CInt(50 * SFV)
                Show_PicRep()
            End If
        End If
        ' Before the page finishes loading, the stored selections are copied back into the option
        ' buttons, but only for checked facilities.
        If MainPageLoaded = False Then
            If ChkFacilities(2).CheckState = System.Windows.Forms.CheckState.Checked Then
                OptH2StoreMethod(H2StoreMethod).Checked = True
            End If
            If ChkFacilities(3).CheckState = System.Windows.Forms.CheckState.Checked Then
                OptH2TTy(H2TTy).Checked = True
            End If
        End If
    End Sub
End Class
