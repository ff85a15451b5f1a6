' Shows a four-row summary in which each row index v (0 to 3) lines up with common.tires(v), laid
' out as three label tables: input variables, calculated responses and tire identity. The panel
' binds to a CommonData object, subscribes to its DataChangedEvent while it holds it, and
' unsubscribes when the object is replaced or the panel is disposed. InitializeComponent has to
' create the labels before SetupLists copies them into the tables, and SetupLists has to run
' before a data object is set, because the property setter calls UpdateDisplay. resizeMyself
' widens the layout by finding group boxes by their caption text.
Imports QUASATOR_Tire_Model
Imports System.Collections.Generic

Partial Public Class LateralOpt_SummaryPanel_wide

    Inherits QUASATOR_PrintableControl

#Region "Controls"

#End Region

#Region "Properties (1)" 

    ''' <summary>
    ''' Swapping the data object moves the event subscription from the old object to the new one, so
    ''' only the current object can trigger UpdateHandler on this panel.
    ''' </summary>
    Public Property CommonDataObject As CommonData
        Get
            Return common
        End Get
        Set(ByVal value As CommonData)
            ' The old handler is removed before the field is overwritten; after the assignment the
            ' old object could no longer be reached to detach it, and its event would keep calling
            ' this panel.
            If common IsNot Nothing Then
                RemoveHandler common.events.DataChangedEvent, AddressOf UpdateHandler
            End If
            common = value
            ' This runs with the new value already stored and before the handler is attached, and
            ' it also runs when value is Nothing.
            UpdateDisplay()
            If common IsNot Nothing Then
                AddHandler common.events.DataChangedEvent, AddressOf UpdateHandler
            End If
        End Set
    End Property

#End Region

#Region "Fields (8)" 

    ''' <summary>
    ''' These are jagged arrays with a VB upper bound of 4, so each has five outer slots; SetupLists
    ''' fills only slots 0 to 3, each with a four-label row.
    ''' </summary>
    Dim variableDisplay(4)() As Label
    ''' <summary>
    ''' Position k here matches column k of variableDisplay: Load→VerticalLoad, Angle→SlipAngle,
    ''' Camber→Camber, Ratio→SlipRatio.
    ''' </summary>
    Dim variableType() As QUASATOR_RangeType = {QUASATOR_RangeType.VerticalLoad, QUASATOR_RangeType.SlipAngle, QUASATOR_RangeType.Camber, QUASATOR_RangeType.SlipRatio}
    Dim calculationDisplay(4)() As Label
    Dim tireDisplay(3)() As Label
    ''' <summary>
    ''' Position k matches column k of calculationDisplay: Fy→Lateral, Fx→Longitudinal,
    ''' CS→CorneringStiffness, SR→SpringRate.
    ''' </summary>
    Dim calculationType() As QUASATOR_YAxisType = {QUASATOR_YAxisType.Lateral, QUASATOR_YAxisType.Longitudinal, QUASATOR_YAxisType.CorneringStiffness, QUASATOR_YAxisType.SpringRate}

    Dim combined As Boolean = False
    Dim deltaFz As Double = 10.0
    Dim suspendUpdating As Boolean = False


#End Region

#Region "Constructor and Disposing (2)" 

    ''' <summary>
    ''' No data object is attached and no event is subscribed until CommonDataObject is assigned.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

        common = Nothing
        SetupLists()
    End Sub

    Public Sub New(ByVal cdata As CommonData)

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        SetupLists()

        ' Assigning through the property rather than the field both subscribes to the event and
        ' triggers the first UpdateDisplay, after the label tables already exist.
        CommonDataObject = cdata

    End Sub

    Private Sub LateralOpt_SummaryPanel_wide_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' Detaching here stops the data object's event from holding a reference to the disposed
        ' panel and calling it.
        If common IsNot Nothing Then
            RemoveHandler common.events.DataChangedEvent, AddressOf UpdateHandler
        End If
    End Sub


#End Region

#Region "Methods (5)" 

    ''' <summary>
    ''' Widens the layout by sizeIncrease (s) per step: each top-level control is matched by
    ''' caption, and each match moves or widens it by a multiple of s. For s = 10, a "Left" group
    ''' moves 20 and widens 20, and a "Right" group moves 50 and widens 10.
    ''' </summary>
    Public Sub resizeMyself(ByVal sizeIncrease As Integer)
        For Each c As Control In Me.Controls
            If c.Text = "Vehicle Inputs" Then
                c.Size = New Size(c.Size.Width + 2 * sizeIncrease, c.Size.Height)
            End If
            If c.Text = "Responses" Then
                c.Size = New Size(c.Size.Width + 2 * sizeIncrease, c.Size.Height)
            End If
            ' These are separate If tests rather than ElseIf, so a control whose text matches
            ' several tests receives every matching adjustment; IndexOf matches "Left" or "Right"
            ' anywhere in the caption.
            If c.Text.IndexOf("Left") <> -1 Then
                c.Size = New Size(c.Size.Width + 2 * sizeIncrease, c.Size.Height)
                c.Location = New Point(c.Location.X + 2 * sizeIncrease, c.Location.Y)
            End If
            If c.Text.IndexOf("Right") <> -1 Then
                c.Size = New Size(c.Size.Width + sizeIncrease, c.Size.Height)
                c.Location = New Point(c.Location.X + 5 * sizeIncrease, c.Location.Y)
            End If
            If c.Text = "Front Totals" Then
                c.Location = New Point(c.Location.X + 2 * sizeIncrease, c.Location.Y)
                c.Size = New Size(c.Size.Width + 4 * sizeIncrease, c.Size.Height)
            End If
            If c.Text = "Rear Totals" Then
                c.Location = New Point(c.Location.X + 2 * sizeIncrease, c.Location.Y)
                c.Size = New Size(c.Size.Width + 4 * sizeIncrease, c.Size.Height)
            End If
            If c.Text = "Type" Or c.Text = "Calc Type" Then
                c.Location = New Point(c.Location.X + 2 * sizeIncrease, c.Location.Y)
            End If
            ' This one control is found by its Name rather than by its Text.
            If c.Name = "LocationLabel" Then
                c.Location = New Point(c.Location.X + 4 * sizeIncrease, c.Location.Y)
            End If
            If c.Text = "Vehicle State" Then
                c.Size = New Size(c.Size.Width + 2 * sizeIncrease, c.Size.Height)
            End If
            If c.Text = "Tire Data" Then
                c.Location = New Point(c.Location.X + 2 * sizeIncrease, c.Location.Y)
            End If

            ' Second pass: inside each matched group box, the moves and widenings given to the
            ' children add up to the growth the group itself received above.
            If TypeOf c Is GroupBox Then
                For Each d As Control In c.Controls
                    If c.Text = "Vehicle Inputs" Then
                        If TypeOf d Is QUASATOR_FilteredTextBox Then
                            d.Location = New Point(d.Location.X + sizeIncrease, d.Location.Y)
                            d.Size = New Size(d.Size.Width + sizeIncrease, d.Size.Height)
                        Else
                            d.Size = New Size(d.Size.Width + sizeIncrease, d.Size.Height)
                        End If
                    End If

                    If c.Text = "Responses" Then
                        ' Children with a white background are moved by s and widened by s; the
                        ' other children are only widened. With the group widened by 2s, both
                        ' kinds keep their right-hand margin.
                        If d.BackColor.ToString = Color.White.ToString Then
                            d.Location = New Point(d.Location.X + sizeIncrease, d.Location.Y)
                            d.Size = New Size(d.Size.Width + sizeIncrease, d.Size.Height)
                        Else
                            d.Size = New Size(d.Size.Width + sizeIncrease, d.Size.Height)
                        End If
                    End If

                    If c.Text.IndexOf("Left") <> -1 Then
                        If d.BackColor.ToString = Color.White.ToString Then
                            d.Location = New Point(d.Location.X + sizeIncrease, d.Location.Y)
                            d.Size = New Size(d.Size.Width + sizeIncrease, d.Size.Height)
                        Else
                            d.Size = New Size(d.Size.Width + sizeIncrease, d.Size.Height)
                        End If
                    End If
                    ' In "Right" groups only the white-background children widen, and none of them
                    ' move.
                    If c.Text.IndexOf("Right") <> -1 Then
                        If d.BackColor.ToString = Color.White.ToString Then
                            d.Size = New Size(d.Size.Width + sizeIncrease, d.Size.Height)
                        End If
                    End If
                    If c.Text = "Front Totals" Or c.Text = "Rear Totals" Then
                        ' The four Tag columns each widen by s and move by s times the number of
                        ' columns to their left (0, 1, 2, 3), which together use the 4s added to
                        ' the Totals group. Children with any other Tag are left unchanged.
                        If d.Tag Is "farleft" Then
                            d.Size = New Size(d.Size.Width + sizeIncrease, d.Size.Height)
                        ElseIf d.Tag Is "left" Then
                            d.Location = New Point(d.Location.X + sizeIncrease, d.Location.Y)
                            d.Size = New Size(d.Size.Width + sizeIncrease, d.Size.Height)
                        ElseIf d.Tag Is "right" Then
                            d.Location = New Point(d.Location.X + 2 * sizeIncrease, d.Location.Y)
                            d.Size = New Size(d.Size.Width + sizeIncrease, d.Size.Height)
                        ElseIf d.Tag Is "farright" Then
                            d.Location = New Point(d.Location.X + 3 * sizeIncrease, d.Location.Y)
                            d.Size = New Size(d.Size.Width + sizeIncrease, d.Size.Height)
                        End If
                    End If
                    ' "left" widens, "center" only moves, and every other Tag both moves and
                    ' widens, which together use the 2s added to this group.
                    If c.Text = "Vehicle State" Then
                        If d.Tag Is "left" Then
                            d.Size = New Size(d.Size.Width + sizeIncrease, d.Size.Height)
                        ElseIf d.Tag Is "center" Then
                            d.Location = New Point(d.Location.X + sizeIncrease, d.Location.Y)
                        Else
                            d.Location = New Point(d.Location.X + sizeIncrease, d.Location.Y)
                            d.Size = New Size(d.Size.Width + sizeIncrease, d.Size.Height)
                        End If
                    End If
                Next
            End If
        Next

    End Sub

    ''' <summary>
    ''' Builds the three 4×4 label tables, where the row is the tire index (label suffix 1 to 4 maps
    ''' to row 0 to 3) and the column is the quantity. The labels must already exist, so this runs
    ''' after InitializeComponent.
    ''' </summary>
    Private Sub SetupLists()

        ' now set up list of table numbers
        Dim v As Integer
        For v = 0 To 3
            ' New Label(3) {} gives four elements, indices 0 to 3.
            calculationDisplay(v) = New Label(3) {}
        Next

        Dim W As Integer = Screen.PrimaryScreen.Bounds.Width
        Dim H As Integer = Screen.PrimaryScreen.Bounds.Height

        calculationDisplay(0)(0) = FyDisplay1
        calculationDisplay(0)(1) = FxDisplay1
        calculationDisplay(0)(2) = CSDisplay1
        calculationDisplay(0)(3) = SRdisplay1

        calculationDisplay(1)(0) = FyDisplay2
        calculationDisplay(1)(1) = FxDisplay2
        calculationDisplay(1)(2) = CSDisplay2
        calculationDisplay(1)(3) = SRdisplay2

        calculationDisplay(2)(0) = FyDisplay3
        calculationDisplay(2)(1) = FxDisplay3
        calculationDisplay(2)(2) = CSDisplay3
        calculationDisplay(2)(3) = SRdisplay3

        calculationDisplay(3)(0) = FyDisplay4
        calculationDisplay(3)(1) = FxDisplay4
        calculationDisplay(3)(2) = CSDisplay4
        calculationDisplay(3)(3) = SRdisplay4

        ' Only the response labels are reset to "0"; the variable and tire labels keep their
        ' designer text.
        For v = 0 To 3
            Dim vv As Integer
            For vv = 0 To 3
                calculationDisplay(v)(vv).Text = "0"
            Next
        Next

        For v = 0 To 3
            variableDisplay(v) = New Label(3) {}
        Next

        variableDisplay(0)(0) = Load1
        variableDisplay(0)(1) = Angle1
        variableDisplay(0)(2) = Camber1
        variableDisplay(0)(3) = Ratio1

        variableDisplay(1)(0) = Load2
        variableDisplay(1)(1) = Angle2
        variableDisplay(1)(2) = Camber2
        variableDisplay(1)(3) = Ratio2

        variableDisplay(2)(0) = Load3
        variableDisplay(2)(1) = Angle3
        variableDisplay(2)(2) = Camber3
        variableDisplay(2)(3) = Ratio3

        variableDisplay(3)(0) = Load4
        variableDisplay(3)(1) = Angle4
        variableDisplay(3)(2) = Camber4
        variableDisplay(3)(3) = Ratio4

        ' similar for the tires
        For v = 0 To 3
            tireDisplay(v) = New Label(3) {}
        Next

        ' Columns are year, construction, inflation and manufacturer, in the same order that
        ' updateTireDisplay writes them.
        tireDisplay(0)(0) = TYDisplay1
        tireDisplay(0)(1) = DNumDisplay1
        tireDisplay(0)(2) = PSIDisplay1
        tireDisplay(0)(3) = ManuDisplay1

        tireDisplay(1)(0) = TYDisplay2
        tireDisplay(1)(1) = DNumDisplay2
        tireDisplay(1)(2) = PSIDisplay2
        tireDisplay(1)(3) = ManuDisplay2

        tireDisplay(2)(0) = TYDisplay3
        tireDisplay(2)(1) = DNumDisplay3
        tireDisplay(2)(2) = PSIDisplay3
        tireDisplay(2)(3) = ManuDisplay3

        tireDisplay(3)(0) = TYDisplay4
        tireDisplay(3)(1) = DNumDisplay4
        tireDisplay(3)(2) = PSIDisplay4
        tireDisplay(3)(3) = ManuDisplay4

    End Sub

    ''' <summary>
    ''' common must be set, because it is dereferenced without a check. A null tires list or a null
    ''' entry leaves that row's labels showing their previous text.
    ''' </summary>
    Private Sub updateTireDisplay()
        For v As Integer = 0 To 3
            If common.tires IsNot Nothing AndAlso common.tires(v) IsNot Nothing Then
                tireDisplay(v)(0).Text = common.tires(v).YearValue.ToString
                tireDisplay(v)(1).Text = common.tires(v).Construction
                ' Inflation is read through GetTire and cast, which throws if the returned object
                ' is not a QUASATOR_Tire. "##.0" always keeps one decimal: 32 → "32.0 psi" and 0.5
                ' → ".5 psi".
                tireDisplay(v)(2).Text = CType(common.GetTire(v), QUASATOR_Tire).Inflation.ToString("##.0") & " psi"
                tireDisplay(v)(3).Text = common.tires(v).Manufacturer
            End If
        Next
    End Sub

    ''' <summary>
    ''' Formats a value with at most two decimals and no trailing zeros: 3.14159 → "3.14" and 2.0 →
    ''' "2".
    ''' </summary>
    Private Function FormatString(v As Double) As String
        ' NaN returns this fixed text rather than going through ToString, which would use the
        ' current culture's NaN symbol.
        If Double.IsNaN(v) Then
            Return "NaN"
        End If

        Return v.ToString("0.##")
    End Function

#End Region

End Class
