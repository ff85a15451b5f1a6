''' <summary>
''' Printable page holding the wide summary panel. Graphs registered here follow the panel's
''' combined setting.
''' </summary>
Public Class Gains_SummaryPage
    Inherits QUASATOR_PrintableControl

#Region "Initialization"
    Dim common As CommonData = Nothing
    Dim suspendUpdating As Boolean = False
    ''' <summary>
    ''' This is a graph registered with the panel only as a signal source. Its RedrawGraphEvent
    ''' drives the sync of the Combined flag. WithEvents is required for the Handles clause below.
    ''' </summary>
    Private WithEvents controlled As New TireGraph
    Dim controlledGraphs As New ArrayList()

    Sub New(ByVal common As CommonData)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Try
            ' A failure here is shown to the user and not rethrown, so construction carries on.
            LateralOpt_SummaryPanel_wide1.CommonDataObject = common
        Catch ex As Exception
            Util.ShowError("Gains_SummaryPage", ex)
        End Try
        LateralOpt_SummaryPanel_wide1.AddControlledGraph(Me.controlled)

        Me.CommonDataObject = common

    End Sub

    Public Property CommonDataObject() As CommonData
        Get
            Return common
        End Get
        Set(ByVal Value As CommonData)
            If common IsNot Nothing Then RemoveHandler common.events.DataChangedEvent, AddressOf UpdateHandler
            common = Value
            UpdateDisplay()
            ' Each assignment moves the UpdateHandler subscription to the new data, so the page
            ' refreshes whenever the current data raises DataChangedEvent.
            If common IsNot Nothing Then AddHandler common.events.DataChangedEvent, AddressOf UpdateHandler
        End Set
    End Property

    Sub UpdateHandler(ByVal sender As CommonData)
        UpdateDisplay()
    End Sub

    Sub UpdateDisplay()
        If common Is Nothing Then Exit Sub

    End Sub
#End Region

#Region "Events"


    ''' <summary>
    ''' Copies the panel's combined flag onto every registered graph.
    ''' </summary>
    Private Sub controlled_RedrawGraphEvent(sender As QUASATOR_GraphInterface) Handles controlled.RedrawGraphEvent
        ' The cast holds because AddControlledGraph accepts only Gains_PeratoGraph.
        For Each g As Gains_PeratoGraph In controlledGraphs
            g.Combined = controlled.combined
        Next
    End Sub

    Public Sub AddControlledGraph(ByVal g As Gains_PeratoGraph)
        controlledGraphs.Add(g)
    End Sub

#End Region

End Class
