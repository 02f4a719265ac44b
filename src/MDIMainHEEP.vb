Option Strict Off
Option Explicit On

''' <summary>
''' Main window in which every page opens. Its 'Go to' menu reaches each cost page for one unit:
''' Iplant 1 nuclear plant, 2 hydrogen generation, 3 transport, 4 storage.
''' </summary>
Public Class MDIMainHEEP
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Closes the page open in the window while Iplant is still the unit it was opened for, so
    ''' that its FormClosed store prompt applies to that unit, and then sets the new unit.
    ''' </summary>
    Private Sub Go_To_Plant(ByVal I As Integer)
        Dim Page As System.Windows.Forms.Form
        For Each Page In Me.MdiChildren
            Page.Close()
        Next Page
        Iplant = I
        Set_Plant_Type(Iplant)
    End Sub
    ''' <summary>
    ''' A page's FormClosed handler stores its details from the page (MessageD). Mono disposes an
    ''' MDI child as its older Closed event fires, before FormClosed, so the page would be gone by
    ''' then; this moves that disposal after the page's FormClosed handlers, as Windows has it. It
    ''' finds nothing to move on Windows.
    ''' </summary>
    Private Sub MDIMainHEEP_MdiChildActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MdiChildActivate
        Dim Page As System.Windows.Forms.Form = Me.ActiveMdiChild
        Dim Key As System.Reflection.FieldInfo = GetType(System.Windows.Forms.Form).GetField("ClosedEvent", System.Reflection.BindingFlags.Static Or System.Reflection.BindingFlags.NonPublic)
        If Page Is Nothing Or Key Is Nothing Then Exit Sub
        Dim Events As System.ComponentModel.EventHandlerList = GetType(System.ComponentModel.Component).GetProperty("Events", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic).GetValue(Page)
        Dim Handlers As System.EventHandler = Events(Key.GetValue(Nothing))
        If Handlers Is Nothing Then Exit Sub
        For Each Handler As System.EventHandler In Handlers.GetInvocationList()
            If Handler.Target IsNot Nothing AndAlso Handler.Target.GetType().Name = "MdiWindowManager" Then
                RemoveHandler Page.Closed, Handler
                AddHandler Page.FormClosed, Sub(s, a) Handler(s, a)
            End If
        Next
    End Sub
    ''' <summary>
    ''' The modules read some pages through their default instances without showing them, which
    ''' leaves them hidden among the window's pages. Windows raises no close events on such a page
    ''' when the window closes; Mono does, so its store prompt would ask again about a page
    ''' already closed. They are disposed first, with no events, as on Windows.
    ''' </summary>
    Private Sub MDIMainHEEP_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        For Each Page As System.Windows.Forms.Form In Me.MdiChildren
            If Not Page.IsHandleCreated Then Page.Dispose()
        Next
    End Sub
    Private Sub mnuCCNPP_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCCNPP.Click
        Go_To_Plant(1)
        frmCapCost.Show()
    End Sub
    Private Sub mnuCCH2GP_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCCH2GP.Click
        Go_To_Plant(2)
        frmCapCost.Show()
    End Sub
    Private Sub mnuCCH2T_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCCH2T.Click
        Go_To_Plant(3)
        frmCapCost.Show()
    End Sub
    Private Sub mnuCCH2S_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCCH2S.Click
        Go_To_Plant(4)
        frmCapCost.Show()
    End Sub
    Private Sub mnuConsumCNPP_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuConsumCNPP.Click
        Go_To_Plant(1)
        frmConsumCost.Show()
    End Sub
    Private Sub mnuConsumCH2GP_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuConsumCH2GP.Click
        Go_To_Plant(2)
        frmConsumCost.Show()
    End Sub
    Private Sub mnuConsumCH2T_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuConsumCH2T.Click
        Go_To_Plant(3)
        frmConsumCost.Show()
    End Sub
    Private Sub mnuConsumCH2S_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuConsumCH2S.Click
        Go_To_Plant(4)
        frmConsumCost.Show()
    End Sub
    Private Sub mnuOMCNPP_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOMCNPP.Click
        Go_To_Plant(1)
        frmOMCost.Show()
    End Sub
    Private Sub mnuOMCH2GP_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOMCH2GP.Click
        Go_To_Plant(2)
        frmOMCost.Show()
    End Sub
    Private Sub mnuOMCH2T_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOMCH2T.Click
        Go_To_Plant(3)
        frmOMCost.Show()
    End Sub
    Private Sub mnuOMCH2S_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOMCH2S.Click
        Go_To_Plant(4)
        frmOMCost.Show()
    End Sub
    Private Sub mnuDCNPP_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDCNPP.Click
        Go_To_Plant(1)
        frmDecomCost.Show()
    End Sub
    Private Sub mnuDCH2GP_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDCH2GP.Click
        Go_To_Plant(2)
        frmDecomCost.Show()
    End Sub
    Private Sub mnuDCH2T_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDCH2T.Click
        Go_To_Plant(3)
        frmDecomCost.Show()
    End Sub
    Private Sub mnuDCH2S_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDCH2S.Click
        Go_To_Plant(4)
        frmDecomCost.Show()
    End Sub
    Private Sub mnuFEFC_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFEFC.Click
        Go_To_Plant(1)
        frmFuelCost.Show()
    End Sub
    Private Sub mnuBPDetailsH2GP_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBPDetailsH2GP.Click
        Go_To_Plant(2)
        frmByProdCost.Show()
    End Sub
End Class
