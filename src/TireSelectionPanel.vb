''' <summary>
''' Shows up to ten tires as rows of year, name and inflation labels, each with a check box that
''' decides whether that tire's lines are active in the result graphs. The panel follows one
''' CommonData object set through CommonDataObject, and refreshes its labels when that object raises
''' DataChangedEvent or when Singletons raises UpdateSessionEvent. Ticking a box writes the choice
''' into the tire's isGraphed flag, sets every graph line's IsActive across the parent form's result
''' tabs, and raises DataChangedEvent. That event comes back to this panel and refreshes the labels.
''' Row i of every array matches the designer controls numbered i+1.
''' </summary>
Public Class TireSelectionPanel
    Public common As CommonData
    Dim lblYear(9) As Label
    Dim lblDNum(9) As Label
    Dim lblPsi(9) As Label
    Dim CheckBoxes(9) As CheckBox

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.common = Nothing
        ' SetupLists must run before the session event is hooked, because FillFieldsFromData
        ' indexes the arrays it fills.
        SetupLists()

        AddHandler Singletons.UpdateSessionEvent, AddressOf CommonDataChanged
    End Sub

    Private Sub SetupLists()
        lblYear(0) = lblYear1
        lblDNum(0) = lblDNum1
        lblPsi(0) = lblPsi1
        CheckBoxes(0) = CheckBox1

        lblYear(1) = lblYear2
        lblDNum(1) = lblDNum2
        lblPsi(1) = lblPsi2
        CheckBoxes(1) = CheckBox2

        lblYear(2) = lblYear3
        lblDNum(2) = lblDNum3
        lblPsi(2) = lblPsi3
        CheckBoxes(2) = CheckBox3

        lblYear(3) = lblYear4
        lblDNum(3) = lblDNum4
        lblPsi(3) = lblPsi4
        CheckBoxes(3) = CheckBox4

        lblYear(4) = lblYear5
        lblDNum(4) = lblDNum5
        lblPsi(4) = lblPsi5
        CheckBoxes(4) = CheckBox5

        lblYear(5) = lblYear6
        lblDNum(5) = lblDNum6
        lblPsi(5) = lblPsi6
        CheckBoxes(5) = CheckBox6

        lblYear(6) = lblYear7
        lblDNum(6) = lblDNum7
        lblPsi(6) = lblPsi7
        CheckBoxes(6) = CheckBox7

        lblYear(7) = lblYear8
        lblDNum(7) = lblDNum8
        lblPsi(7) = lblPsi8
        CheckBoxes(7) = CheckBox8

        lblYear(8) = lblYear9
        lblDNum(8) = lblDNum9
        lblPsi(8) = lblPsi9
        CheckBoxes(8) = CheckBox9

        lblYear(9) = lblYear10
        lblDNum(9) = lblDNum10
        lblPsi(9) = lblPsi10
        CheckBoxes(9) = CheckBox10
    End Sub

    Private Sub CommonDataChanged(sender As Object, e As EventArgs)
        FillFieldsFromData()
    End Sub

    Public Property CommonDataObject As CommonData
        Get
            Return Me.common
        End Get
        Set(value As CommonData)
            ' The handler is detached from the previous object before the swap, so the panel stops
            ' refreshing for a CommonData it no longer shows and never holds two subscriptions.
            If Not (Me.common Is Nothing) Then
                RemoveHandler common.events.DataChangedEvent, AddressOf DataChangedHandler
            End If

            Me.common = value
            If Not (Me.common Is Nothing) Then
                AddHandler common.events.DataChangedEvent, AddressOf DataChangedHandler
            End If
        End Set
    End Property

    Private Sub DataChangedHandler(sender As CommonData)
        ' Events raised by any other CommonData are ignored, and so is anything raised after the
        ' object has been replaced.
        If sender Is Me.CommonDataObject Then
            FillFieldsFromData()
        End If
    End Sub

    ''' <summary>
    ''' An empty slot blanks its three labels, so tires removed from the data do not leave stale
    ''' text.
    ''' </summary>
    Private Sub FillFieldsFromData()
        If Me.common Is Nothing Then Exit Sub
        For i = 0 To 9
            If common.GetTireObject(i) Is Nothing Then
                lblYear(i).Text = ""
                lblDNum(i).Text = ""
                lblPsi(i).Text = ""
            Else
                ' The year label takes the first four characters of DisplayName, so DisplayName
                ' must be at least four characters long.
                lblYear(i).Text = common.GetTireObject(i).DisplayName.Substring(0, 4)
                lblDNum(i).Text = common.GetTireObject(i).toString()
                ' GetTire(i) must be an QUASATOR_Tire for DirectCast to succeed. Inflation is shown
                ' with one decimal, e.g. 32 becomes "32.0".
                lblPsi(i).Text = DirectCast(common.GetTire(i), QUASATOR_Tire_Model.QUASATOR_Tire).Inflation.ToString("0.0")
            End If
        Next
    End Sub

    ''' <summary>
    ''' Unticking a box that was checked fires its CheckedChanged handler, which clears that tire's
    ''' isGraphed flag and redraws the graphs. Boxes that are already unchecked raise no event.
    ''' </summary>
    Public Sub ClearSetTires()
        For i = 0 To 9
            CheckBoxes(i).Checked = False
        Next
    End Sub

    ''' <summary>
    ''' This only ticks boxes and never unticks them, so call ClearSetTires first for an exact
    ''' match. Checks needs at least ten elements.
    ''' </summary>
    Public Sub SetTireCheckboxes(ByRef Checks() As Boolean)
        For i = 0 To 9
            If Checks(i) Then
                CheckBoxes(i).Checked = True
            End If
        Next
    End Sub

    Public Sub SetTiresUsedOnPages()
        Dim use(9) As Boolean
        Dim myparent As TireModeForm
        ' The panel must sit two levels below a TireModeForm. Otherwise the cast fails, and it
        ' runs before the null checks below.
        myparent = CType(Me.Parent.Parent, TireModeForm)

        If common Is Nothing OrElse common.tires Is Nothing Then Exit Sub
        For Each tab As TabPage In myparent.ResultsTabs.TabPages
            For Each cobject As Control In tab.Controls
                If TypeOf (cobject) Is TORDENEX_Grid2 Then
                    Dim grid As TORDENEX_Grid2 = DirectCast(cobject, TORDENEX_Grid2)
                    For ix = 0 To grid.slotLength - 1
                        For Each child In grid(ix).Controls
                            If TypeOf (child) Is QUASATOR_GraphVisualization Then
                                Dim viz As QUASATOR_GraphVisualization = DirectCast(child, QUASATOR_GraphVisualization)
                                For i1 = 0 To viz.graph.LineCount - 1
                                    Dim line As TireLine = viz.graph.Line(i1)
                                    Dim tindex = line.tireIndex

                                    ' Indices past the end of the tires array, or pointing at
                                    ' empty slots, are skipped, so their boxes end up unchecked.
                                    If tindex <= UBound(common.tires) AndAlso common.tires(tindex) IsNot Nothing Then
                                        use(tindex) = True
                                    End If
                                Next
                            End If
                        Next
                    Next
                End If
            Next
        Next

        ' Every box is assigned. Only boxes whose value changes raise CheckedChanged, which in
        ' turn calls checkTheCheckBoxes.
        For i = 0 To 9
            CheckBoxes(i).Checked = use(i)
        Next
    End Sub

    Private Sub checkTheCheckBoxes()
        Dim myparent As TireModeForm
        myparent = CType(Me.Parent.Parent, TireModeForm)

        For Each tab As TabPage In myparent.ResultsTabs.TabPages
            For Each cobject As Control In tab.Controls
                If TypeOf (cobject) Is TORDENEX_Grid2 Then
                    Dim grid As TORDENEX_Grid2 = DirectCast(cobject, TORDENEX_Grid2)
                    ' This walk covers _columns * _rows slots, while SetTiresUsedOnPages uses
                    ' slotLength. Both counts describe the same grid.
                    For ix = 0 To (grid._columns * grid._rows) - 1
                        For Each child In grid(ix).Controls
                            If TypeOf (child) Is QUASATOR_GraphVisualization Then
                                Dim viz As QUASATOR_GraphVisualization = DirectCast(child, QUASATOR_GraphVisualization)
                                For i1 = 0 To viz.graph.LineCount - 1
                                    Dim line As TireLine = viz.graph.Line(i1)
                                    Dim tindex = line.tireIndex
                                    If common.tires(tindex) IsNot Nothing Then
                                        ' Each line copies its tire's isGraphed entry at the
                                        ' line's own tire index, the same index
                                        ' CheckBox_CheckChanged writes.
                                        line.IsActive = common.tires(tindex).isGraphed(tindex)
                                    End If
                                Next

                                viz.Refresh_Graph()
                            End If
                        Next
                    Next
                End If
            Next
        Next

        ' Raising the event last lets every listener, this panel included through
        ' DataChangedHandler, see the already updated flags.
        common.events.Raise_DataChangedEvent(common)
    End Sub

    ''' <summary>
    ''' The guards make a box for a missing tire do nothing. For example, with a tires array whose
    ''' upper bound is 3, box index 5 returns at the UBound check.
    ''' </summary>
    Private Sub CheckBox_CheckChanged(t As Integer)

        If common Is Nothing Then Exit Sub
        If common.tires Is Nothing Then Exit Sub
        If UBound(common.tires) < t Then Exit Sub
        If common.tires(t) Is Nothing Then Exit Sub
        ' The flag is stored at index t inside tire t, so tire 2 keeps its state in isGraphed(2).
        common.tires(t).isGraphed(t) = CheckBoxes(t).Checked
        checkTheCheckBoxes()
    End Sub

    ''' <summary>
    ''' This reapplies every box's current state. It can walk all graphs and raise DataChangedEvent
    ''' up to ten times, once for each tire that exists.
    ''' </summary>
    Public Sub callAllCheckBoxEvents()
        For i = 0 To 9
            CheckBox_CheckChanged(i)
        Next
    End Sub

    ''' <summary>
    ''' Each designer handler passes its box number minus one, so CheckBox1 maps to index 0 and
    ''' CheckBox10 to index 9.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        CheckBox_CheckChanged(0)
    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        CheckBox_CheckChanged(1)
    End Sub

    Private Sub CheckBox3_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox3.CheckedChanged
        CheckBox_CheckChanged(2)
    End Sub

    Private Sub CheckBox4_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox4.CheckedChanged
        CheckBox_CheckChanged(3)
    End Sub

    Private Sub CheckBox5_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox5.CheckedChanged
        CheckBox_CheckChanged(4)
    End Sub

    Private Sub CheckBox6_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox6.CheckedChanged
        CheckBox_CheckChanged(5)
    End Sub

    Private Sub CheckBox7_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox7.CheckedChanged
        CheckBox_CheckChanged(6)
    End Sub

    Private Sub CheckBox8_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox8.CheckedChanged
        CheckBox_CheckChanged(7)
    End Sub

    Private Sub CheckBox9_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox9.CheckedChanged
        CheckBox_CheckChanged(8)
    End Sub

    Private Sub CheckBox10_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox10.CheckedChanged
        CheckBox_CheckChanged(9)
    End Sub
End Class
