' A user control that edits one vehicle state held in a shared CommonData, chosen by stateNumber.
' Filtered text boxes inside panels carry Tags of the form "type_index". Their edits are written
' into the state's speed, acceleration, load, camber, slip angle and slip ratio values, and
' UpdateGUIFromData copies the state back into those boxes. The corner and location combo boxes
' together make up the state's turn location name, which is also shown as the parent tab's
' caption. The noChangeEvent and eventBlocking flags stop the refresh from writing values back
' into the state and from raising DataChangedEvent for every field.
Public Partial Class VehicleStateEditor
    ''' <summary>
    ''' Position of the edited state inside common; every handler fetches the state afresh through
    ''' GetState with this number.
    ''' </summary>
    Public stateNumber As Integer
    Private common As CommonData
    ''' <summary>
    ''' While True, the name and value handlers change the state but raise no DataChangedEvent;
    ''' UpdateGUIFromData sets it for the whole refresh.
    ''' </summary>
    Private eventBlocking As Boolean = False
    ''' <summary>
    ''' While True, GeneralizedValueChanged ignores TextChanged, so setting box text during a
    ''' refresh does not write the same values back into the state.
    ''' </summary>
    Public noChangeEvent As Boolean = False
    Public Sub New()

        InitializeComponent()

        ' With common left as Nothing, each GetState call throws, so the handlers and the refresh
        ' exit without doing anything.
        Me.common = Nothing
        Me.stateNumber = 0

    End Sub

    Public Sub New(ByRef data As CommonData, ByVal state As Integer)

        InitializeComponent()

        common = data
        stateNumber = state

        ' Handlers are attached only to boxes whose exact type is QUASATOR_FilteredTextBox and
        ' that sit directly inside a Panel that is itself a direct child of this control;
        ' subclasses and more deeply nested boxes stay unwired.
        For Each ctl As Control In Me.Controls
            If TypeOf (ctl) Is Panel Then
                For Each child As Control In ctl.Controls
                    If child.GetType Is GetType(QUASATOR_FilteredTextBox) Then
                        With CType(child, QUASATOR_FilteredTextBox)
                            AddHandler .TextChanged, AddressOf Me.GeneralizedValueChanged
                            AddHandler .KeyUp, AddressOf TextBox_KeyUp
                        End With
                    End If
                Next
            End If
        Next

    End Sub

    Private Sub GeneralizedValueChanged(ByVal sender As System.Object _
            , ByVal e As System.EventArgs)
        ' Set by UpdateGUIFromData while it fills the boxes, so text it writes itself is not
        ' treated as an edit.
        If noChangeEvent Then Exit Sub

        Dim v_state As StateVariables_Double
        Try
            v_state = common.GetState(stateNumber)
        Catch
            Exit Sub
        End Try
        If v_state Is Nothing Then Exit Sub

        Dim negate As Integer = 1
        ' The Tag has the form "type_index": types 5 to 7 need no index, while types 1 to 4 need
        ' an index from 1 to 4, which selects array element index-1.
        Dim split As String() = CStr(CType(sender, QUASATOR_FilteredTextBox).Tag).Split("_")
        Dim paramType As Integer = Integer.Parse(split(0))
        Dim value As Double = CType(sender, QUASATOR_FilteredTextBox).Value
        Dim index As Integer

        ' If you change any code here, you should also change similar code
        ' in QUASATOR_GraphicalConstraints.
        Select Case paramType
            Case 5
                v_state.speed = value
            Case 6
                v_state.lateralAcceleration = value
            Case 7
                v_state.longitudinalAcceleration = value
            Case Else
                index = Integer.Parse(split(1))
                If index < 1 Or index > 4 Then Exit Sub

                ' Camber for indexes 1 and 3 is stored with the opposite sign to what is shown;
                ' UpdateGUIFromData negates it again on display. For example, typing 2 into box
                ' "2_1" stores camber(0) = -2.
                If index = 1 Or index = 3 Then negate = -1

                Try

                    Select Case paramType
                        Case 1
                            v_state.load(index - 1) = value
                        Case 2
                            v_state.camber(index - 1) = value * negate
                        Case 3
                            v_state.slipAngle(index - 1) = value
                        Case 4
                            v_state.slipRatio(index - 1) = value
                    End Select

                Catch ex As Exception
                    ' Throw away that state.
                    Exit Sub

                End Try
        End Select

        ' In contour-graph mode, only the contour graph for this corner index is refreshed. For
        ' types 5 to 7, index stays 0, so this block is skipped.
        If Singletons.inContourGraphs Then

            If (index > 0 AndAlso index <= 4) AndAlso (Not IsNothing(QUASATOR_ContourGraph.gVisList(index - 1))) Then
                Singletons.contourDataChanged(index - 1) = True
                CType(QUASATOR_ContourGraph.gVisList(index - 1).graph, QUASATOR_ContourGraph).UpdateContourGraph()
            End If

        End If

        ' DataChangedEvent is suppressed both during a refresh and while contour graphs are shown.
        If Not eventBlocking Then
            If Not inContourGraphs Then
                common.events.Raise_DataChangedEvent(common)
            End If

        End If

        Dim vm_form As VehicleModeForm = myMain.vehicleMode
        If Singletons.inContourGraphs Then
            ' The " - (Graphs Not Updated)" marker is appended only once, however many edits are
            ' made in contour mode.
            If vm_form.lbl_OptimizationName.Text.IndexOf("(Graphs Not Updated)") = -1 Then
                vm_form.lbl_OptimizationName.Text &= " - (Graphs Not Updated)"
            End If
        Else
            ' Outside contour mode, the results graphs are redrawn and any marker left from
            ' contour mode is removed from the label.
            Update_VM_Graphs()
            If vm_form.lbl_OptimizationName.Text.IndexOf("(Graphs Not Updated)") <> -1 Then
                vm_form.lbl_OptimizationName.Text = vm_form.lbl_OptimizationName.Text.Remove(vm_form.lbl_OptimizationName.Text.IndexOf(" - (Graphs Not Updated)") _
                        , " - (Graphs Not Updated)".Length)
            End If
        End If
    End Sub

    Private Sub Update_VM_Graphs()
        Dim vm_form As VehicleModeForm = myMain.vehicleMode

        ' Bails out before SuspendLayout when there is no selected tab or the tab is empty, so
        ' every SuspendLayout below is matched by a ResumeLayout.
        If vm_form.ResultsTabs Is Nothing OrElse vm_form.ResultsTabs.SelectedIndex < 0 Then Exit Sub
        If vm_form.ResultsTabs.TabCount = 0 OrElse vm_form.ResultsTabs.SelectedTab.Controls.Count = 0 Then Exit Sub

        vm_form.ResultsTabs.SuspendLayout()
        Dim grid As TORDENEX_Grid2 = CurrentGrid()

        If grid Is Nothing Then vm_form.ResultsTabs.ResumeLayout() : Exit Sub

        For index As Integer = 0 To grid.slotLength - 1 Step 1
            If Not (grid(index).Contents Is Nothing) AndAlso TypeOf grid(index).Contents Is QUASATOR_GraphVisualization Then
                With CType(grid(index).Contents, QUASATOR_GraphVisualization)
                    If TypeOf .graph Is QUASATOR_ContourGraph Then
                        ' Contour graphs are flagged as changed before Refresh_Graph so that they
                        ' recompute their data; other graph types are only redrawn.
                        contourDataChanged(index) = True
                        .Refresh_Graph()
                    Else
                        .RedrawGraph(.graph)
                    End If
                End With
            End If
        Next
        vm_form.ResultsTabs.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Builds "corner location" from the two combo boxes. If either box shows "Custom", a dialog
    ''' asks for a name; an accepted name is added as a new item and "Custom" is moved back to the
    ''' end of the list. If the dialog is cancelled, that part stays an empty string.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim str As String = ""
        Dim corner As String = ""
        Dim location As String = ""

        If CornerBox.Text = "Custom" Then
            Dim custom_box As New VehicleStateCustomBox
            custom_box.Label1.Text = "Enter a custom corner name."
            custom_box.TextBox1.Text = "Custom Corner"
            If custom_box.ShowDialog().Equals(Windows.Forms.DialogResult.OK) Then
                corner = custom_box.TextBox1.Text
                ' "Custom" is removed and added again so that it remains the last item after the
                ' new name is inserted.
                CornerBox.Items.Add(corner)
                CornerBox.Items.Remove("Custom")
                CornerBox.SelectedItem = corner
                CornerBox.Items.Add("Custom")
            End If
        Else
            corner = CornerBox.Text
        End If

        If LocationBox.Text = "Custom" Then
            Dim custom_box As New VehicleStateCustomBox
            custom_box.Label1.Text = "Enter a custom location name."
            custom_box.TextBox1.Text = "Custom Location"
            If custom_box.ShowDialog().Equals(Windows.Forms.DialogResult.OK) Then
                location = custom_box.TextBox1.Text
                LocationBox.Items.Add(location)
                LocationBox.Items.Remove("Custom")
                LocationBox.SelectedItem = location
                LocationBox.Items.Add("Custom")
            End If
        Else
            location = LocationBox.Text
        End If

        str = corner & " " & location

        If Len(str) = 0 Then
            str = "(empty)"
        End If

        Return str
    End Function

    ''' <summary>
    ''' Restores the preset corner list T1 to T15 and the preset locations, each list ending in
    ''' "Custom".
    ''' </summary>
    Public Sub ClearComboBoxes()
        CornerBox.Items.Clear()
        CornerBox.Items.AddRange(New Object() {"T1", "T2", "T3", "T4", "T5", "T6", "T7", "T8", "T9", "T10", "T11", "T12", "T13", "T14", "T15", "Custom"})

        LocationBox.Items.Clear()
        LocationBox.Items.AddRange(New Object() {"Early Entry", "Entry", "Apex", "Exit", "Late Exit", "Custom"})
    End Sub

    ''' <summary>
    ''' This routine updates the VehicleStateEditor to reflect what is
    ''' actually present inside of its CommonData.
    ''' </summary>
    Public Sub UpdateGUIFromData()

        Dim v_state As StateVariables_Double
        Try
            v_state = common.GetState(stateNumber)
        Catch ex As Exception
            ClearComboBoxes()
            Exit Sub
        End Try
        ' With no state available, the combo boxes are reset to their presets and the boxes are
        ' left as they are.
        If v_state Is Nothing Then ClearComboBoxes() : Exit Sub

        ' Both flags must be cleared on every exit path below; the early exit on an index below 1
        ' clears them itself.
        noChangeEvent = True
        eventBlocking = True

        Dim paramType As Integer
        Dim index As Integer
        Dim tag As String
        Dim parameters As String()
        Dim name As String
        If v_state.turnLocationName Is Nothing Then
            name = ""
        Else
            name = String.Copy(common.GetState(stateNumber).turnLocationName)
        End If
        SetTabname(name)
        ' The first space-separated word is taken as the corner. For example, "T3 Late Exit" gives
        ' the corner "T3", and removing its two characters and trimming leaves the location "Late
        ' Exit".
        Dim corner_name As String = name.Split(" ")(0)
        corner_name = Trim(corner_name)
        ' FindString matches the start of an item without regard to case. A name that matches
        ' nothing, or an empty name, is added as an item so that it can be selected, with "Custom"
        ' kept last.
        Dim found As Integer = CornerBox.FindString(corner_name)
        If Len(corner_name) = 0 Or found < 0 Then
            If CornerBox.Items.IndexOf(corner_name) < 0 Then CornerBox.Items.Add(corner_name)
            CornerBox.Items.Remove("Custom")
            ' Changing the selection fires CornerBox_SelectedIndexChanged, which rebuilds the name
            ' through ToString; eventBlocking keeps that from raising DataChangedEvent.
            CornerBox.SelectedItem = corner_name
            CornerBox.Items.Add("Custom")
        Else
            CornerBox.SelectedIndex = found
        End If
        name = name.Remove(0, Len(corner_name))
        name = name.Trim()
        found = LocationBox.FindString(name)
        If Len(name) = 0 Or found < 0 Then
            If LocationBox.Items.IndexOf(name) < 0 Then LocationBox.Items.Add(name)
            LocationBox.Items.Remove("Custom")
            LocationBox.SelectedItem = name
            LocationBox.Items.Add("Custom")
        Else
            LocationBox.SelectedIndex = found
        End If

        For Each ctl As Control In Me.Controls
            If TypeOf (ctl) Is Panel Then
                For Each child As Control In ctl.Controls
                    If child.GetType Is GetType(QUASATOR_FilteredTextBox) Then
                        With CType(child, QUASATOR_FilteredTextBox)

                            tag = CStr(.Tag)
                            ' Boxes without a Tag are skipped, so Integer.Parse below sees only
                            ' tagged boxes.
                            If String.IsNullOrEmpty(tag) OrElse Len(tag) <= 0 Then Continue For
                            parameters = tag.Split("_")
                            paramType = Integer.Parse(parameters(0))

                            Select Case paramType
                                Case 5   ' Speed
                                    .Text = v_state.speed.ToString

                                Case 6   ' Lateral Accel.
                                    .Text = v_state.lateralAcceleration.ToString

                                Case 7   ' Longitudinal Accel.
                                    .Text = v_state.longitudinalAcceleration.ToString

                                Case Else
                                    index = Integer.Parse(parameters(1))
                                    ' An index below 1 ends the whole refresh at once, leaving any
                                    ' later boxes unfilled.
                                    If index < 1 Then
                                        eventBlocking = False
                                        noChangeEvent = False
                                        Exit Sub
                                    End If

                                    Try

                                        Select Case paramType
                                            Case 1
                                                .Text = v_state.load(index - 1).ToString
                                            Case 2
                                                Dim temp As Double = v_state.camber(index - 1)
                                                ' This reverses the sign flip applied on input for
                                                ' indexes 1 and 3, so the box shows the value as it
                                                ' was entered.
                                                If index = 1 Or index = 3 Then temp = -temp
                                                .Text = temp.ToString
                                            Case 3
                                                .Text = v_state.slipAngle(index - 1).ToString
                                            Case 4
                                                .Text = v_state.slipRatio(index - 1).ToString
                                        End Select

                                    Catch ex As Exception
                                        ' Throw away that state.
                                    End Try

                            End Select

                        End With

                    End If
                Next
            End If
        Next

        eventBlocking = False
        ' When allowEvent is set, a single DataChangedEvent covers the whole refresh instead of
        ' one event per field.
        If allowEvent Then
            common.events.Raise_DataChangedEvent(common)
        End If
        noChangeEvent = False

    End Sub

    ''' <summary>
    ''' Stores the name in the state and mirrors it to the parent's caption; it raises
    ''' DataChangedEvent unless a refresh is in progress.
    ''' </summary>
    Private Sub SetTabname(ByVal _str As String)
        Dim v_state As StateVariables_Double
        Try
            v_state = common.GetState(stateNumber)
        Catch ex As Exception
            Exit Sub
        End Try
        If v_state Is Nothing Then Exit Sub

        v_state.turnLocationName = _str
        If Not (Me.Parent Is Nothing) Then
            Me.Parent.Text = _str
        End If

        If Not eventBlocking Then common.events.Raise_DataChangedEvent(common)

        Me.Invalidate()
    End Sub

    Private Sub VehicleStateEditor_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim string_tmp As String = ""
            ' Right-click renames the tab. InputBox returns an empty string on Cancel, so the
            ' length check below ignores it.
            string_tmp = InputBox("Enter new tab name.", "New Tab Name", Me.Name, e.X, e.Y)
            If string_tmp.Length > 0 Then
                SetTabname(string_tmp)
            End If
        End If
    End Sub

    Private Sub LocationBox_SelectedIndexChanged(ByVal sender As System.Object _
            , ByVal e As System.EventArgs) Handles LocationBox.SelectedIndexChanged
        Dim v_state As StateVariables_Double
        Try
            v_state = common.GetState(stateNumber)
        Catch ex As Exception
            Exit Sub
        End Try
        If v_state Is Nothing Then Exit Sub
        ' ToString may open the custom-name dialog when "Custom" is selected.
        v_state.turnLocationName = Me.ToString
        If Not (Me.Parent Is Nothing) Then
            Me.Parent.Text = v_state.turnLocationName
        End If
        If Not eventBlocking Then common.events.Raise_DataChangedEvent(common)
    End Sub

    Private Sub CornerBox_SelectedIndexChanged(ByVal sender As System.Object _
            , ByVal e As System.EventArgs) Handles CornerBox.SelectedIndexChanged
        Dim v_state As StateVariables_Double
        Try
            v_state = common.GetState(stateNumber)
        Catch ex As Exception
            Exit Sub
        End Try
        If v_state Is Nothing Then Exit Sub
        ' Same as the location handler: the full name is rebuilt from both boxes, not only from
        ' the corner.
        v_state.turnLocationName = Me.ToString
        If Not (Me.Parent Is Nothing) Then
            Me.Parent.Text = v_state.turnLocationName
        End If
        If Not eventBlocking Then common.events.Raise_DataChangedEvent(common)
    End Sub

    Private Sub TextBox_KeyUp(ByVal sender As Object _
            , ByVal e As System.Windows.Forms.KeyEventArgs)
        If (e.KeyCode = Keys.Enter) Or (e.KeyCode = Keys.Return) Then
            ' Enter is turned into Tab, so focus moves to the next box and the edit is committed
            ' there.
            System.Windows.Forms.SendKeys.Send(vbTab)
            If Singletons.inContourGraphs Then
            End If
        End If
    End Sub

End Class
