' A user-control panel that shows year, manufacturer, construction and pressure for four tire
' positions (0 left front, 1 right front, 2 left rear, 3 right rear) held by a CommonData object,
' and lets the user change them in a VehicleModeManagement dialog. FillFieldsFromData refills the
' labels on load, on the session-wide update event, and on DataChangedEvent from the attached
' CommonData. The Manage Tires button copies the current tires and mu factors into the dialog. On
' OK it writes the result back into CommonData, raises its change event and refreshes the graphs
' on the parent form. The color pickers write position colors into the shared settings and push
' them to the tire- and vehicle-mode graphs.
Imports System.IO

Public Class VehicleTireSelectionPanel

    Public Sub New()
        InitializeComponent()
        ' Subscribes to the shared session event, so any session update refills the labels
        ' whichever CommonData is attached.
        AddHandler Singletons.UpdateSessionEvent, AddressOf CommonDataChanged
    End Sub

    Private Sub CommonDataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        FillFieldsFromData()
    End Sub

    Private common As CommonData

    Public Property CommonDataObject() As CommonData
        Get
            Return common
        End Get
        Set(ByVal value As CommonData)
            ' The handler is detached from the old object before the swap, so a CommonData no
            ' longer shown cannot refill this panel. Assigning Nothing only detaches. The setter
            ' does not refill the labels itself.
            If (common IsNot Nothing) Then
                RemoveHandler common.events.DataChangedEvent, AddressOf DataChangedHandler
            End If
            common = value
            If (common IsNot Nothing) Then
                AddHandler common.events.DataChangedEvent, AddressOf DataChangedHandler
            End If
        End Set
    End Property

    Private Sub DataChangedHandler(ByVal sender As CommonData)
        ' Refreshes only when the change came from the currently attached object, not from any
        ' other CommonData raising the event.
        If sender Is CommonDataObject Then
            FillFieldsFromData()
        End If
    End Sub

    ''' <summary>
    ''' Backing field for PsiRangeDisplay. False means each label shows a single inflation value
    ''' rather than a range.
    ''' </summary>
    Private _asRange As Boolean = False

    Public Sub btn_Manage_Tires_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Manage_Tires.Click
        ' Precondition: CommonDataObject must be set, or this line throws NullReferenceException.
        Dim tireDB As TireDatabase = common.Tire_Database
        Dim TireSelection As New VehicleModeManagement(tireDB)
        Dim tTires(3) As TireDataInfo, cTires(3) As TireDataInfo

        For i = 0 To 3
            ' A zero per-tire mu is replaced by 1 before scaling, so GlobalMu is never zeroed by
            ' it. This write reaches common even if the dialog is later cancelled.
            If (common.tGlobalMu(i) = 0) Then
                common.tGlobalMu(i) = 1
            End If
            tTires(i).tObj = common.GetTireObject(i)
            tTires(i).presId = common.GetTirePressureIndex(i)
            If (tTires(i).tObj Is Nothing) Then
                ' An empty position is handed to the dialog with a neutral mu of 1.
                tTires(i).tireMu = 1
            Else
                ' presId indexes the tire object's items. That item must be an
                ' QUASATOR_Tire_Model.QUASATOR_Tire or the cast throws.
                tTires(i).tireMu = DirectCast(tTires(i).tObj.Items(tTires(i).presId), QUASATOR_Tire_Model.QUASATOR_Tire).Global_Mu
            End If
            ' For example, tGlobalMu 1.2 and universalMu 0.9 give GlobalMu 1.08.
            common.GlobalMu(i) = common.tGlobalMu(i) * common.universalMu
            tTires(i).globalMu = common.GlobalMu(i)
            cTires(i).tObj = common.GetCompTireObject(i)
            cTires(i).presId = common.GetCompTirePressureIndex(i)
        Next

        Dim labelText As String = Singletons.myMain.tireDB.Have_Model_Types() & " Tire Selection"
        With TireSelection.lbl_Tire_Model_Selection
            Dim g As Graphics = .CreateGraphics
            Dim textSize As SizeF = g.MeasureString(labelText, .Font)
            ' Centers the label in the dialog, leaving 6 pixels of margin. A dialog 400 wide with
            ' text 120 wide gives x = 274 \ 2 = 137.
            .Location = New Point(CInt((TireSelection.Width - 6 - textSize.Width)) \ 2, .Location.Y)
            .Text = labelText
        End With

        TireSelection.SetTires(tTires(0), tTires(1), tTires(2), tTires(3))
        TireSelection.SetCompTires(cTires(0), cTires(1), cTires(2), cTires(3))

        ' The write-back below runs only on OK. On cancel only the mu defaults set in the loop
        ' above remain changed.
        If (TireSelection.ShowDialog = Windows.Forms.DialogResult.OK) Then
            ' While inGains is set, all four contours are flagged as changed, because the tires
            ' may have changed.
            If (Singletons.inGains) Then
                For i = 0 To 3
                    Singletons.contourDataChanged(i) = True
                Next
            End If

            Dim tires() As TireDataInfo = TireSelection.GetTires
            For i = 0 To tires.Length - 1
                If (tires(i).tObj IsNot Nothing) Then
                    ' The dialog's mu becomes the per-tire factor, and the effective GlobalMu is
                    ' that factor times universalMu.
                    common.tGlobalMu(i) = tires(i).tireMu
                    common.GlobalMu(i) = tires(i).tireMu * common.universalMu
                    common.SetTire(i, tires(i).tObj, tires(i).presId)
                Else
                    ' A position left empty in the dialog resets both mu values to 1, unscaled.
                    ' The stored tire itself is not touched here.
                    common.tGlobalMu(i) = 1
                    common.GlobalMu(i) = 1
                End If
            Next

            Dim sTires() As TireDataInfo = TireSelection.GetCompTires
            ' Mu and GlobalMu stay those of the main tires.
            For i = 0 To sTires.Length - 1
                If (sTires(i).tObj IsNot Nothing) Then
                    common.SetCompTire(i, sTires(i).tObj, sTires(i).presId)
                    ' Any comparison tire turns overlay mode on. Having none leaves IsOverlayMode
                    ' as it was.
                    common.IsOverlayMode = True
                End If
            Next
            TireSelection.SetCompTires(sTires(0), sTires(1), sTires(2), sTires(3))
            ' The comparison tires accepted in the dialog are copied into the compTires array,
            ' slot by slot, skipping empty slots.
            cTires = sTires
            For i = 0 To 3
                If (cTires(i).tObj IsNot Nothing) Then
                    common.compTires(i) = cTires(i).tObj
                    CommonDataObject.compTires(i) = cTires(i).tObj
                End If
            Next
            ' Because this panel listens to this object's DataChangedEvent, raising it also
            ' refills the labels here.
            common.RaiseDataChanged()
            ' Precondition: the parent form must be a VehicleModeForm, or the cast throws. Each
            ' results tab whose first control is a TORDENEX_Grid2 is scanned, and every slot
            ' holding a graph visualization is redrawn. The slot loop runs from 0 up to slotLength
            ' inclusive.
            With DirectCast(Me.ParentForm, VehicleModeForm).ResultsTabs
                For Each page As TabPage In .TabPages
                    If (TypeOf (page.Controls(0)) Is TORDENEX_Grid2) Then
                        With (DirectCast(page.Controls(0), TORDENEX_Grid2))
                            For i = 0 To .slotLength
                                If (.Slots(i).Contents IsNot Nothing) Then
                                    If TypeOf (.Slots(i).Contents) Is QUASATOR_GraphVisualization Then
                                        With DirectCast(.Slots(i).Contents, QUASATOR_GraphVisualization)
                                            For l = 0 To 3
                                            Next
                                            .Refresh_Graph()
                                        End With
                                    End If
                                End If
                            Next
                        End With
                    End If
                Next
            End With
            ' Contour graphs are rebuilt here only while inContourGraphs is set. The button
            ' handler at the end rebuilds them unconditionally.
            If (Singletons.inContourGraphs) Then
                QUASATOR_ContourGraph.Update_PageContourGraphs()
            End If
        End If
    End Sub

    ''' <summary>
    ''' For each position, a missing tire blanks all four labels. The check uses GetTire, while the
    ''' text comes from GetTireObject. In single-value mode the GetTire item must be a
    ''' QUASATOR_Tire, or the cast throws.
    ''' </summary>
    Private Sub FillFieldsFromData()

        If (common Is Nothing = False) Then
            '
            ' Left Front
            '
            If (common.GetTire(0) Is Nothing) Then
                lbl_Year_LF.Text = ""
                lbl_Manufacturer_LF.Text = ""
                lbl_Construction_LF.Text = ""
                lbl_Press_LF.Text = ""
            Else
                Dim t As TireObject = common.GetTireObject(0)
                lbl_Year_LF.Text = t.year.ToString
                ' Manufacturer names starting with "QUASATOR" are shown as "Brimera". All others
                ' are shown unchanged.
                If (t.Manufacturer.StartsWith("QUASATOR")) Then
                    lbl_Manufacturer_LF.Text = "Brimera"
                Else
                    lbl_Manufacturer_LF.Text = t.Manufacturer
                End If
                lbl_Construction_LF.Text = t.Construction
                If (PsiRangeDisplay = True) Then
                    ' Range mode shows the first and last entries of the tire's pressure list, for
                    ' example "28-36 psi". With format "##.0" a single inflation of 32.456 shows
                    ' "32.5 psi" and 0.5 shows ".5 psi".
                    lbl_Press_LF.Text = t.Pressure(0) & "-" & t.Pressure(t.PressuresCount - 1) & " psi"
                Else
                    lbl_Press_LF.Text = (DirectCast(common.GetTire(0), QUASATOR_Tire_Model.QUASATOR_Tire).Inflation).ToString("##.0") & " psi"
                End If
            End If
            '
            ' Right Front
            '
            If (common.GetTire(1) Is Nothing) Then
                lbl_Year_RF.Text = ""
                lbl_Manufacturer_RF.Text = ""
                lbl_Construction_RF.Text = ""
                lbl_Press_RF.Text = ""
            Else
                Dim t As TireObject = common.GetTireObject(1)
                lbl_Year_RF.Text = t.year.ToString
                If (t.Manufacturer.StartsWith("QUASATOR")) Then
                    lbl_Manufacturer_RF.Text = "Brimera"
                Else
                    lbl_Manufacturer_RF.Text = t.Manufacturer
                End If
                lbl_Construction_RF.Text = t.Construction
                If (PsiRangeDisplay = True) Then
                    lbl_Press_RF.Text = t.Pressure(0) & "-" & t.Pressure(t.PressuresCount - 1) & " psi"
                Else
                    lbl_Press_RF.Text = (DirectCast(common.GetTire(1), QUASATOR_Tire_Model.QUASATOR_Tire).Inflation).ToString("##.0") & " psi"
                End If
            End If
            '
            ' Left Rear
            '
            If (common.GetTire(2) Is Nothing) Then
                lbl_Year_LR.Text = ""
                lbl_Manufacturer_LR.Text = ""
                lbl_Construction_LR.Text = ""
                lbl_Press_LR.Text = ""
            Else
                Dim t As TireObject = common.GetTireObject(2)
                lbl_Year_LR.Text = t.year.ToString
                If (t.Manufacturer.StartsWith("QUASATOR")) Then
                    lbl_Manufacturer_LR.Text = "Brimera"
                Else
                    lbl_Manufacturer_LR.Text = t.Manufacturer
                End If
                lbl_Construction_LR.Text = t.Construction
                If (PsiRangeDisplay = True) Then
                    lbl_Press_LR.Text = t.Pressure(0) & "-" & t.Pressure(t.PressuresCount - 1) & " psi"
                Else
                    lbl_Press_LR.Text = (DirectCast(common.GetTire(2), QUASATOR_Tire_Model.QUASATOR_Tire).Inflation).ToString("##.0") & " psi"
                End If
            End If

            '
            ' Right Rear
            '
            If (common.GetTire(3) Is Nothing) Then
                lbl_Year_RR.Text = ""
                lbl_Manufacturer_RR.Text = ""
                lbl_Construction_RR.Text = ""
                lbl_Press_RR.Text = ""
            Else
                Dim t As TireObject = common.GetTireObject(3)
                lbl_Year_RR.Text = t.year.ToString
                If (t.Manufacturer.StartsWith("QUASATOR")) Then
                    lbl_Manufacturer_RR.Text = "Brimera"
                Else
                    lbl_Manufacturer_RR.Text = t.Manufacturer
                End If
                lbl_Construction_RR.Text = t.Construction
                If (PsiRangeDisplay = True) Then
                    lbl_Press_RR.Text = t.Pressure(0) & "-" & t.Pressure(t.PressuresCount - 1) & " psi"
                Else
                    lbl_Press_RR.Text = (DirectCast(common.GetTire(3), QUASATOR_Tire_Model.QUASATOR_Tire).Inflation).ToString("##.0") & " psi"
                End If
            End If
        End If

        ' The color pickers are refreshed even when no CommonData is attached, as long as settings
        ' exist.
        If (Singletons.SettingsInstance IsNot Nothing) Then
            With Singletons.SettingsInstance()
                ' Color names are refreshed before each picker gets its color and the whole
                ' position-color array with its own index.
                .UpdateColorNames()
                clrPicker_LF.Color = .veh_positionColor(0)
                clrPicker_RF.Color = .veh_positionColor(1)
                clrPicker_LR.Color = .veh_positionColor(2)
                clrPicker_RR.Color = .veh_positionColor(3)
                clrPicker_LF.Setup(.veh_positionColor, 0)
                clrPicker_RF.Setup(.veh_positionColor, 1)
                clrPicker_LR.Setup(.veh_positionColor, 2)
                clrPicker_RR.Setup(.veh_positionColor, 3)
            End With
        End If

    End Sub

    Private Sub clrPicker_ColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles clrPicker_RR.ColorChanged, clrPicker_RF.ColorChanged, clrPicker_LR.ColorChanged, clrPicker_LF.ColorChanged
        ' Handles all four pickers. Each picker's Tag must hold its position index 0 to 3, which
        ' is used as the color array index.
        Dim clrPicker As TORDENEX_ColorPicker = sender
        Dim pref As Tireopt_Settings = Singletons.SettingsInstance

        Try
            ' If the Tag cannot be converted to an Integer, the error is caught below and reported
            ' through ShowError.
            Dim idx As Integer = clrPicker.Tag

            pref.veh_positionColor(idx) = clrPicker.Color
            pref.UpdateColorNames()
            clrPicker.Setup(pref.veh_positionColor, idx)

            ' The new color is pushed to the graphs of both modes before the update flag is set.
            Singletons.myMain.Update_TireMode_Graphs_FromPreferences()
            Singletons.myMain.Update_VehicleMode_Graphs_FromPreferences()

            ' The flag is set only when the update above completed without an exception.
            VehicleColorsUpdates = True
        Catch ex As Exception
            ShowError("clrPicker_ColorChanged", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Only FillFieldsFromData reads this property, so changing it alters the labels on the next
    ''' refill, not immediately.
    ''' </summary>
    Property PsiRangeDisplay() As Boolean
        Get
            Return _asRange
        End Get
        Set(value As Boolean)
            _asRange = value
        End Set
    End Property

    Private Sub VehicleTireSelectionPanel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fills the labels once the control loads, in case CommonDataObject was set before any
        ' change event was raised.
        FillFieldsFromData()
    End Sub
    Private Sub btnUpdateContour_Click(sender As Object, e As EventArgs) Handles btnUpdateContour.Click
        ' Rebuilds the contour graphs on demand, whether or not inContourGraphs is set.
        QUASATOR_ContourGraph.Update_PageContourGraphs()
    End Sub

End Class
