''' <summary>
''' Lets the user pick which recorded pressures of each of four tire positions to keep, as one
''' Boolean flag per pressure, with every flag starting True. The constructor sizes the four flag
''' arrays from each TireObject's PressuresCount, fills the position combo box and selects the
''' requested position. Selecting a position rebuilds the group box with one checkbox per pressure,
''' each tagged with its pressure index. The flags are written back from the checkboxes when the
''' shown position changes, before same-tire copying, and when the form closes, so after ShowDialog
''' the caller reads the arrays and checks DialogResult to tell Accept from Cancel.
''' </summary>
Public Class PressureSelectionForm
    ''' <summary>
    ''' Flags by pressure index for the left front tire, True meaning selected; the next three
    ''' arrays do the same for right front, left rear and right rear.
    ''' </summary>
    Public lfChecks() As Boolean
    Public rfChecks() As Boolean
    Public lrChecks() As Boolean
    Public rrChecks() As Boolean


    ''' <summary>
    ''' Holds the four flag arrays in combo box order (0 left front, 1 right front, 2 left rear, 3
    ''' right rear); the constructor stores the same array objects here, so in-place writes through
    ''' either name are seen by both.
    ''' </summary>
    Public TirePressureSelections As Boolean()() = New Boolean(3)() {}

    ''' <summary>
    ''' Position whose checkboxes are currently in the group box; -1 until the first selection, so
    ''' there is nothing to save back yet.
    ''' </summary>
    Private shownTireInd As Integer = -1

    ''' <summary>
    ''' Shallow copy of the caller's array: a new array holding the same TireObject references, with
    ''' Nothing for empty positions.
    ''' </summary>
    Public tires() As TireObject

    ''' <summary>
    ''' tObj must have at least four entries, any of which may be Nothing; tireInd becomes the combo
    ''' box's SelectedIndex, which raises SelectedIndexChanged and builds the first checkbox list.
    ''' </summary>
    Sub New(ByVal tObj() As TireObject, ByVal tireInd As Integer)
        InitializeComponent()

        If tires Is Nothing Then
            tires = DirectCast(tObj.Clone(), TireObject())

            If tObj(0) Is Nothing Then
                ' An empty position still gets a one-element array, so the loops and copies
                ' elsewhere never meet a Nothing array.
                ReDim lfChecks(0)
            Else
                ReDim lfChecks(tObj(0).PressuresCount - 1)

            End If

            setToTrue(lfChecks)

            If tObj(1) Is Nothing Then
                ReDim rfChecks(0)
            Else
                ReDim rfChecks(tObj(1).PressuresCount - 1)

            End If

            setToTrue(rfChecks)

            If tObj(2) Is Nothing Then
                ReDim lrChecks(0)
            Else
                ReDim lrChecks(tObj(2).PressuresCount - 1)


            End If

            setToTrue(lrChecks)

            If tObj(3) Is Nothing Then
                ReDim rrChecks(0)
            Else
                ReDim rrChecks(tObj(3).PressuresCount - 1)

            End If

            setToTrue(rrChecks)
        End If

        ' Assigned after sizing, so the jagged array and the named fields point at the same
        ' arrays.
        TirePressureSelections(0) = lfChecks
        TirePressureSelections(1) = rfChecks
        TirePressureSelections(2) = lrChecks
        TirePressureSelections(3) = rrChecks

        If Not tObj(0) Is Nothing Then
            If Not tires(0).DisplayName = tObj(0).DisplayName Then
                ReDim lfChecks(tObj(0).PressuresCount)
                setToTrue(lfChecks)
            End If
        End If

        If Not tObj(1) Is Nothing Then
            If Not tires(1).DisplayName = tObj(1).DisplayName Then
                ReDim rfChecks(tObj(1).PressuresCount)
                setToTrue(rfChecks)
            End If
        End If

        If Not tObj(2) Is Nothing Then
            If Not tires(2).DisplayName = tObj(2).DisplayName Then
                ReDim lrChecks(tObj(2).PressuresCount)
                setToTrue(lrChecks)
            End If
        End If

        If Not tObj(3) Is Nothing Then
            If Not tires(3).DisplayName = tObj(3).DisplayName Then
                ReDim rrChecks(tObj(3).PressuresCount)
                setToTrue(rrChecks)
            End If
        End If


        tires = DirectCast(tObj.Clone(), TireObject())

        If Not tObj(0) Is Nothing Then
            ' Items are added in position order, so the item index is the position index used by
            ' every Select Case in this form.
            ComboBoxTirePosition.Items.Add("Left Front - " & tires(0).DisplayName)
        Else
            ComboBoxTirePosition.Items.Add("Left Front - ")
        End If

        If Not tObj(1) Is Nothing Then
            ComboBoxTirePosition.Items.Add("Right Front - " & tires(1).DisplayName)
        Else
            ComboBoxTirePosition.Items.Add("Right Front - ")
        End If

        If Not tObj(2) Is Nothing Then
            ComboBoxTirePosition.Items.Add("Left Rear - " & tires(2).DisplayName)
        Else
            ComboBoxTirePosition.Items.Add("Left Rear - ")
        End If

        If Not tObj(3) Is Nothing Then
            ComboBoxTirePosition.Items.Add("Right Rear - " & tires(3).DisplayName)
        Else
            ComboBoxTirePosition.Items.Add("Right Rear - ")
        End If

        ComboBoxTirePosition.SelectedIndex = tireInd

    End Sub

    ''' <summary>
    ''' Overwrites every element in place; an empty array is left as it is.
    ''' </summary>
    Private Sub setToTrue(ByRef arr As Boolean())
        For i As Integer = 0 To arr.Length - 1
            arr(i) = True
        Next
    End Sub

    Private Sub ComboBoxTirePosition_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBoxTirePosition.SelectedIndexChanged
        ' Before switching, saves the old position's checkbox states by their Tag index; the
        ' length guard skips any tag beyond that position's array.
        If shownTireInd >= 0 Then
            For Each ctrlShown As Control In GroupBoxTirePressures.Controls
                Dim cbShown As CheckBox = TryCast(ctrlShown, CheckBox)
                If cbShown IsNot Nothing AndAlso CInt(cbShown.Tag) < TirePressureSelections(shownTireInd).Length Then
                    TirePressureSelections(shownTireInd)(CInt(cbShown.Tag)) = cbShown.Checked
                End If
            Next
        End If
        shownTireInd = ComboBoxTirePosition.SelectedIndex
        GroupBoxTirePressures.Controls.Clear()
        Me.CheckBoxSameTire.Enabled = False


        Select Case ComboBoxTirePosition.SelectedIndex
            Case 0
                ' Base sizes are reset and then grown per checkbox: with checkboxes 24 pixels tall
                ' and three pressures, rows land at y 15, 40 and 65, the group box grows to 25 +
                ' 72 = 97 and the form to 244 + 75 = 319.
                Me.Height = 244
                Me.GroupBoxTirePressures.Height = 25
                GroupBoxTirePressures.Text = "Left Front Tire Pressures"

                If Not tires(0) Is Nothing Then
                    For i As Integer = 0 To tires(0).PressuresCount - 1
                        Dim cb As New CheckBox
                        cb.Text = tires(0).Pressure(i).ToString & " psi"
                        cb.Tag = i
                        ' Reads the flags by pressure index, so the array must hold at least
                        ' PressuresCount entries.
                        cb.Checked = lfChecks(i)
                        GroupBoxTirePressures.Height += cb.Height
                        Me.Height += cb.Height + 1

                        GroupBoxTirePressures.Controls.Add(cb)
                        cb.Location = New Point(8, (1 + cb.Height) * i + 15)
                    Next

                    ' Each position is paired with the tire on the same side at the other axle, 0
                    ' with 2 and 1 with 3, in both directions.
                    CheckBoxSameTire.Text = "Apply pressures to the Left Rear tire"
                    'for pressures to be applied
                    'right tire must have the same name as the tire
                    If Not tires(2) Is Nothing Then
                        ' When either tire is Nothing, Enabled stays False.
                        If tires(0).DisplayName = tires(2).DisplayName Then
                            Me.CheckBoxSameTire.Enabled = True
                        Else
                            Me.CheckBoxSameTire.Enabled = False
                        End If
                    End If
                End If
            Case 1
                Me.Height = 244
                Me.GroupBoxTirePressures.Height = 25
                GroupBoxTirePressures.Text = "Right Front Tire Pressures"

                If Not tires(1) Is Nothing Then
                    For i As Integer = 0 To tires(1).PressuresCount - 1
                        Dim cb As New CheckBox
                        cb.Text = tires(1).Pressure(i).ToString & " psi"
                        cb.Tag = i
                        cb.Checked = rfChecks(i)
                        GroupBoxTirePressures.Height += cb.Height
                        Me.Height += cb.Height + 1

                        GroupBoxTirePressures.Controls.Add(cb)
                        cb.Location = New Point(8, (1 + cb.Height) * i + 15)
                    Next

                    CheckBoxSameTire.Text = "Apply pressures to the Right Rear tire"
                    'for pressures to be applied
                    'right tire must have the same name as the tire
                    If Not tires(3) Is Nothing Then
                        If tires(1).DisplayName = tires(3).DisplayName Then
                            Me.CheckBoxSameTire.Enabled = True
                        Else
                            Me.CheckBoxSameTire.Enabled = False
                        End If
                    End If
                End If
            Case 2
                Me.Height = 244
                Me.GroupBoxTirePressures.Height = 25
                GroupBoxTirePressures.Text = "Left Rear Tire Pressures"

                If Not tires(2) Is Nothing Then
                    For i As Integer = 0 To tires(2).PressuresCount - 1
                        Dim cb As New CheckBox
                        cb.Text = tires(2).Pressure(i).ToString & " psi"
                        cb.Tag = i
                        cb.Checked = lrChecks(i)
                        GroupBoxTirePressures.Height += cb.Height
                        Me.Height += cb.Height + 1

                        GroupBoxTirePressures.Controls.Add(cb)
                        cb.Location = New Point(8, (1 + cb.Height) * i + 15)
                    Next

                    CheckBoxSameTire.Text = "Apply pressures to the Left Front tire"
                    'for pressures to be applied
                    'right tire must have the same name as the tire
                    If Not tires(0) Is Nothing Then
                        If tires(2).DisplayName = tires(0).DisplayName Then
                            Me.CheckBoxSameTire.Enabled = True
                        Else
                            Me.CheckBoxSameTire.Enabled = False
                        End If
                    End If
                End If
            Case 3
                Me.Height = 244
                Me.GroupBoxTirePressures.Height = 25
                GroupBoxTirePressures.Text = "Right Rear Tire Pressures"

                If Not tires(3) Is Nothing Then
                    For i As Integer = 0 To tires(3).PressuresCount - 1
                        Dim cb As New CheckBox
                        cb.Text = tires(3).Pressure(i).ToString & " psi"
                        cb.Tag = i
                        cb.Checked = rrChecks(i)
                        GroupBoxTirePressures.Height += cb.Height
                        Me.Height += cb.Height + 1

                        GroupBoxTirePressures.Controls.Add(cb)
                        cb.Location = New Point(8, (1 + cb.Height) * i + 15)
                    Next

                    CheckBoxSameTire.Text = "Apply pressures to the Right Front tire"
                    'for pressures to be applied
                    'right tire must have the same name as the tire
                    If Not tires(1) Is Nothing Then
                        If tires(3).DisplayName = tires(1).DisplayName Then
                            Me.CheckBoxSameTire.Enabled = True
                        Else
                            Me.CheckBoxSameTire.Enabled = False
                        End If
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Copies the shown checkboxes into the selected position's flag array, matching each
    ''' checkbox's Tag to the array index; indices with no checkbox keep their value. Closing and
    ''' CheckBoxSameTire also call it directly with a Nothing event argument, which it never reads.
    ''' DirectCast expects every control in the group box to be a CheckBox, as the ones added in
    ''' SelectedIndexChanged are.
    ''' </summary>
    Public Sub ComboBoxTirePosition_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ComboBoxTirePosition.MouseDown
        Select Case ComboBoxTirePosition.SelectedIndex
            Case 0
                For i As Integer = 0 To lfChecks.Length - 1
                    For k = 0 To GroupBoxTirePressures.Controls.Count - 1
                        If CInt(GroupBoxTirePressures.Controls.Item(k).Tag) = i Then
                            lfChecks(i) = DirectCast(GroupBoxTirePressures.Controls.Item(k), CheckBox).Checked
                        End If
                    Next
                Next
            Case 1
                For i As Integer = 0 To rfChecks.Length - 1
                    For k = 0 To GroupBoxTirePressures.Controls.Count - 1
                        If CInt(GroupBoxTirePressures.Controls.Item(k).Tag) = i Then
                            rfChecks(i) = DirectCast(GroupBoxTirePressures.Controls.Item(k), CheckBox).Checked
                        End If
                    Next
                Next
            Case 2
                For i As Integer = 0 To lrChecks.Length - 1
                    For k = 0 To GroupBoxTirePressures.Controls.Count - 1
                        If CInt(GroupBoxTirePressures.Controls.Item(k).Tag) = i Then
                            lrChecks(i) = DirectCast(GroupBoxTirePressures.Controls.Item(k), CheckBox).Checked
                        End If
                    Next
                Next
            Case 3
                For i As Integer = 0 To rrChecks.Length - 1
                    For k = 0 To GroupBoxTirePressures.Controls.Count - 1
                        If CInt(GroupBoxTirePressures.Controls.Item(k).Tag) = i Then
                            rrChecks(i) = DirectCast(GroupBoxTirePressures.Controls.Item(k), CheckBox).Checked
                        End If
                    Next
                Next

        End Select
    End Sub

    Private Sub pressureSelectionForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Runs on both Accept and Cancel, so the flags always reflect the last shown checkboxes;
        ' the caller decides by DialogResult whether to use them.
        ComboBoxTirePosition_MouseDown(Me, Nothing)
    End Sub

    Private Sub btn_ResetTires_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ResetTires.Click
        ' Only the shown checkboxes need updating on screen; other positions pick up the True
        ' flags when they are next displayed.
        For Each ctrl As Control In GroupBoxTirePressures.Controls
            If TypeOf ctrl Is CheckBox Then
                DirectCast(ctrl, CheckBox).Checked = True
            End If
        Next

        ' Written element by element rather than reallocated, so TirePressureSelections keeps
        ' pointing at the same arrays.
        For i As Integer = 0 To lfChecks.Length - 1
            lfChecks(i) = True

        Next

        For i As Integer = 0 To rfChecks.Length - 1
            rfChecks(i) = True

        Next

        For i As Integer = 0 To lrChecks.Length - 1
            lrChecks(i) = True

        Next

        For i As Integer = 0 To rrChecks.Length - 1
            rrChecks(i) = True

        Next


    End Sub

    Private Sub CheckBoxSameTire_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxSameTire.CheckedChanged
        ' Saves the shown states first so the copy below uses what is on screen; unchecking copies
        ' nothing and leaves the target tire's flags as they are.
        ComboBoxTirePosition_MouseDown(Me, Nothing)

        If CheckBoxSameTire.Checked Then
            Select Case ComboBoxTirePosition.SelectedIndex
                Case 0
                    ' Copying the elements keeps each tire on its own array, so later edits on one
                    ' side do not reach the other.
                    Array.Copy(lfChecks, lrChecks, lfChecks.Length)
                Case 1
                    ' Each copy writes as many elements as the source holds, so the target array
                    ' must be at least that long; the copied flags appear when the user switches
                    ' to the target tire.
                    Array.Copy(rfChecks, rrChecks, rfChecks.Length)
                Case 2
                    Array.Copy(lrChecks, lfChecks, lrChecks.Length)
                Case 3
                    Array.Copy(rrChecks, rfChecks, rrChecks.Length)
            End Select
        End If

    End Sub

    Private Sub btn_Accept_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Accept.Click
        ' Setting DialogResult before Close gives ShowDialog its return value; Closing then saves
        ' the shown checkboxes.
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub btn_Cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        ' The flags are still saved on close here; Cancel is signalled only through DialogResult.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

End Class
