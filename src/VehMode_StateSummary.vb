''' <summary>
''' A user control that shows each tire's load, slip angle, slip ratio and camber for one evaluated
''' state held in a CommonData object. CommonDataObject holds the data source and StateNumber picks
''' which state GetState returns. Assigning the data source refreshes the labels and subscribes to
''' that object's DataChangedEvent, and a session update from Singletons also refreshes against the
''' current object. Both subscriptions are removed when the control is disposed. StateNumber should
''' be set before CommonDataObject, because only the data-source assignment triggers a refresh.
''' </summary>
Public Class VehMode_StateSummary

    Public setSA As Boolean = False
    Public setCamber As Boolean = False

    Dim common As CommonData
    ''' <summary>
    ''' Index passed to GetState; it stays -1 until StateNumber is assigned.
    ''' </summary>
    Dim state As Integer = -1

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        CommonNew()

    End Sub
    Public Sub New(ByVal data As CommonData)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        CommonNew()

        CommonDataObject = data

    End Sub


    Public Sub New(ByVal data As CommonData, ByVal state As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        CommonNew()

        ' Assigned before the data object so that the refresh caused by the next line already uses
        ' this state index.
        StateNumber = state
        CommonDataObject = data



    End Sub
    Private Sub CommonNew()
        ' Every constructor subscribes here, so a session update re-reads whatever object common
        ' holds at that moment.
        AddHandler Singletons.UpdateSessionEvent, AddressOf CommonDataChanged
        AddHandler Me.Disposed, AddressOf ControlDisposed
    End Sub
    Private Sub ControlDisposed(sender As Object, e As System.EventArgs)
        RemoveHandler Singletons.UpdateSessionEvent, AddressOf CommonDataChanged
        ' Detaches from the current data object as well, so later data changes no longer call into
        ' the disposed control.
        If common IsNot Nothing Then RemoveHandler common.events.DataChangedEvent, AddressOf DataChangedHandler
    End Sub
    Private Sub CommonDataChanged(sender As Object, e As System.EventArgs)
        DataChangedHandler(common)
    End Sub

    Public Property CommonDataObject() As CommonData
        Get
            Return common
        End Get
        Set(value As CommonData)
            ' Unsubscribes from the old object first, so a replaced object stops updating this
            ' control. The refresh below still runs when value is Nothing, but it returns early
            ' and leaves the labels as they were.
            If common IsNot Nothing Then RemoveHandler common.events.DataChangedEvent, AddressOf DataChangedHandler
            common = value
            DataChangedHandler(common)
            If common IsNot Nothing Then AddHandler common.events.DataChangedEvent, AddressOf DataChangedHandler
        End Set
    End Property
    Public Property StateNumber() As Integer
        Get
            Return state
        End Get
        Set(value As Integer)
            ' No refresh happens here, so a new index only shows after the next data change,
            ' session update or data-object assignment.
            state = value
        End Set
    End Property

    Private Function FormatDouble(ByVal val As Double) As String
        Return val.ToString

    End Function

    ''' <summary>
    ''' The sender argument is ignored and the current common field is read instead. Array indices 0
    ''' to 3 map to LF, RF, LR and RR.
    ''' </summary>
    Private Sub DataChangedHandler(sender As NorleLor.CommonData)

        If common Is Nothing Then Return

        Dim tSVD As StateVariables_Double = common.GetState(state)

        If tSVD IsNot Nothing Then

            lbl_Title.Text = "Evaluated Tire States - " & tSVD.turnLocationName
            load_LF.Text = FormatDouble(tSVD.load(0))
            load_RF.Text = FormatDouble(tSVD.load(1))
            load_LR.Text = FormatDouble(tSVD.load(2))
            load_RR.Text = FormatDouble(tSVD.load(3))
            angle_LF.Text = FormatDouble(tSVD.slipAngle(0))
            angle_RF.Text = FormatDouble(tSVD.slipAngle(1))
            angle_LR.Text = FormatDouble(tSVD.slipAngle(2))
            angle_RR.Text = FormatDouble(tSVD.slipAngle(3))
            ratio_LF.Text = FormatDouble(tSVD.slipRatio(0))
            ratio_RF.Text = FormatDouble(tSVD.slipRatio(1))
            ratio_LR.Text = FormatDouble(tSVD.slipRatio(2))
            ratio_RR.Text = FormatDouble(tSVD.slipRatio(3))
            ' Only indices 0 and 2 are negated, so a stored 1.5 on the left front shows as -1.5.
            camber_LF.Text = FormatDouble(-tSVD.camber(0)) 'Left camber is negative
            camber_RF.Text = FormatDouble(tSVD.camber(1))
            camber_LR.Text = FormatDouble(-tSVD.camber(2))
            camber_RR.Text = FormatDouble(tSVD.camber(3))

        Else

            ' The title is not cleared, so it keeps the last turn location name shown.
            load_LF.Text = ""
            load_RF.Text = ""
            load_LR.Text = ""
            load_RR.Text = ""
            angle_LF.Text = ""
            angle_RF.Text = ""
            angle_LR.Text = ""
            angle_RR.Text = ""
            ratio_LF.Text = ""
            ratio_RF.Text = ""
            ratio_LR.Text = ""
            ratio_RR.Text = ""
            camber_LF.Text = ""
            camber_RF.Text = ""
            camber_LR.Text = ""
            camber_RR.Text = ""

        End If

        ' Applied after both branches, so these columns read "Various" even when no state exists.
        If setSA = True Then

            angle_LF.Text = "Various"
            angle_RF.Text = "Various"
            angle_LR.Text = "Various"
            angle_RR.Text = "Various"

        End If

        If setCamber = True Then

            camber_LF.Text = "Various"
            camber_RF.Text = "Various"
            camber_LR.Text = "Various"
            camber_RR.Text = "Various"

        End If

    End Sub

    Public Overrides Sub Print_Draw(g As System.Drawing.Graphics, bounds As System.Drawing.Rectangle)
        MyBase.Print_Draw(g, bounds)

    End Sub


End Class
