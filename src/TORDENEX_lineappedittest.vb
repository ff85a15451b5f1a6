''' <summary>
''' A window that holds an appearance editor for one TireGraph: SetGraph passes the graph to the
''' editor and refreshes it, each appearance change asks the graph to redraw, and Accept closes the
''' window.
''' </summary>
Public Class TORDENEX_lineappedittest
    Sub New()
        InitializeComponent()
    End Sub

    Dim graph As TireGraph

    Public Sub SetGraph(ByVal g As TireGraph)
        graph = g
        AppearanceEditor.SetGraph(g)
        AppearanceEditor.UpdateGUI()
    End Sub

    Private Sub AppearanceEditor_ChangedLineAppearance(ByVal line As Tireopt_LineAppearance) Handles AppearanceEditor.ChangedLineAppearance
        If graph IsNot Nothing Then graph.RaiseRedrawGraphEvent()
    End Sub

    Private Sub btn_Accept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Accept.Click
        Me.Close()
    End Sub
End Class
