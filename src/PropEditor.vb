' Edits whatever objects are passed to SelectionChangedHandler in a property grid and redraws them
' as values change. Controls among the selected objects are invalidated, and graph visualizations
' also get Refresh_Graph. Accept, or a close by the user, hides the form instead of closing it.
' Both then refresh every graph held directly in each slot of the active grid, and then repaint
' that grid.
Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Drawing.Design

Public Class PropEditor
    Public Sub SelectionChangedHandler(sender As Object, selection() As Object)
        Me.PropGrid1.SelectedObjects = selection
    End Sub

    ''' <summary>
    ''' Cancelling the close keeps this instance alive for reuse; a user close hides it and
    ''' refreshes graphs just like Accept. Other close reasons are let through.
    ''' </summary>
    Private Sub PropEditor_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim fe As System.Windows.Forms.FormClosingEventArgs = TryCast(e, System.Windows.Forms.FormClosingEventArgs)
        ' If the args are not FormClosingEventArgs, TryCast yields Nothing and the close is
        ' cancelled as if the user had closed the form.
        If fe IsNot Nothing AndAlso fe.CloseReason <> System.Windows.Forms.CloseReason.UserClosing Then Return
        e.Cancel = True
        Me.Visible = False
        UpdateGraphsAndLegends()
    End Sub


    Private Sub PropertyGrid1_PropertyValueChanged(s As Object, e As System.Windows.Forms.PropertyValueChangedEventArgs) Handles PropGrid1.PropertyValueChanged
        ' Refreshing first shows the new values in the grid, including other properties that
        ' changed as a result of the edit.
        Me.PropGrid1.Refresh()

        For Each obj As Object In Me.PropGrid1.SelectedObjects
            If TypeOf (obj) Is Control Then
                Dim ctrl As Control = CType(obj, Control)
                ctrl.Invalidate()
                ' A graph is only redrawn from its data by Refresh_Graph; Invalidate alone
                ' repaints it as it was.
                If TypeOf (obj) Is QUASATOR_GraphVisualization Then Dim graph = DirectCast(obj, QUASATOR_GraphVisualization) : graph.Refresh_Graph()

            End If
        Next
    End Sub


    Private Sub btn_Accept_Click(sender As Object, e As EventArgs) Handles btn_Accept.Click
        For Each obj As Object In Me.PropGrid1.SelectedObjects
            If TypeOf (obj) Is Control Then
                Dim ctrl As Control = CType(obj, Control)
                ctrl.Invalidate()
                If TypeOf (obj) Is QUASATOR_GraphVisualization Then Dim graph = DirectCast(obj, QUASATOR_GraphVisualization) : graph.Refresh_Graph()
            End If
        Next
        ' The form is hidden rather than closed, so the same instance and its selection stay
        ' available.
        Me.Visible = False
        UpdateGraphsAndLegends()
    End Sub
    Private Sub UpdateGraphsAndLegends()
        Dim W As TORDENEX_Grid2
        W = Singletons.ActiveGrid2
        Dim idx As Integer
        ' Slots run from 0 to slotLength - 1 through the grid's default indexer. Only direct
        ' children of each slot are checked, so a nested graph is skipped.
        For idx = 0 To W.slotLength - 1
            For Each child As Control In W(idx).Controls

                If TypeOf child Is QUASATOR_GraphVisualization Then

                    Dim f As QUASATOR_GraphVisualization = DirectCast(child, QUASATOR_GraphVisualization)
                    f.Refresh_Graph()
                End If

            Next
        Next
        Singletons.ActiveGrid2.Invalidate()

    End Sub
End Class
