''' <summary>
''' A sidebar that hands one CommonData object to its tire selection panel and state editor, toggles
''' its own visibility, shows a help dialog and runs the tire management dialog. Managing tires
''' copies ten tire slots out of the panel's common data, gives them to the dialog, and on OK writes
''' each returned slot back and marks the slots whose tire name changed. Both data-changed
''' notifications are raised after the dialog closes, whether or not it was accepted.
''' </summary>
Public Class TireModeSideBar
    Public expanded As Boolean = False
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Public Sub New(ByRef data As CommonData)

        ' This call is required by the designer.
        InitializeComponent()

        ' Both child controls share the same CommonData reference.
        Me.TireSelectionPanel1.CommonDataObject = data
        Me.TireModeStateEditor1.SetCommonData(data)

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public WriteOnly Property CommonDataObject As CommonData
        Set(ByVal value As CommonData)
            TireSelectionPanel1.CommonDataObject = value
            TireModeStateEditor1.SetCommonData(value)
        End Set
    End Property

    Public Sub SidebarToggle_Click(sender As System.Object, e As System.EventArgs)
        ' Records visibility before the flip, so after a click expanded is the opposite of the new
        ' Visible.
        expanded = Me.Visible
        Visible = Not Visible
    End Sub
    Private Sub btn_Help_Click(sender As Object, e As EventArgs) Handles btn_Help.Click
        Dim TireModeInfo As New TireModeInfo
        TireModeInfo.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        TireModeInfo.Dispose()

    End Sub
    Public Sub btn_ManageTires_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ManageTires.Click
        ''invokes the dialog to add/remove tire model links
        Dim Tire_Selection_Dialog As New TireModeManagement(TireSelectionPanel1.common.Tire_Database)
        Dim DialogResult As DialogResult
        Dim Title As New String(Singletons.myMain.tireDB.Have_Model_Types & " Tire Selection")
        Dim OldTireArray(9) As TireDataInfo
        Dim OldTireNames(9) As String


        For i = 0 To 9

            OldTireArray(i).globalMu = TireSelectionPanel1.common.GlobalMu(i)
            OldTireArray(i).tObj = TireSelectionPanel1.common.GetTireObject(i)
            OldTireArray(i).presId = TireSelectionPanel1.common.GetTirePressureIndex(i)
            ' An empty slot gets mu 1.0 and a blank name, so any named tire placed there later
            ' counts as changed.
            If OldTireArray(i).tObj Is Nothing Then
                OldTireArray(i).tireMu = 1.0

                OldTireNames(i) = ""
            Else
                OldTireArray(i).tireMu = DirectCast(OldTireArray(i).tObj.Items(OldTireArray(i).presId), QUASATOR_Tire_Model.QUASATOR_Tire).Global_Mu
                OldTireNames(i) = OldTireArray(i).tObj.DisplayName(OldTireArray(i).presId)
            End If


        Next


        Dim proposedTitle As String = String.Concat(Singletons.myMain.tireDB.Have_Model_Types, " Tire Selection")

        With Tire_Selection_Dialog.lbl_Tire_Model_Selection
            Dim g As Graphics = .CreateGraphics
            Dim proposedSize As SizeF = g.MeasureString(proposedTitle, .Font)
            g.Dispose()
            ' Centers the label using the measured title width, e.g. dialog width 406 and text
            ' width 100 give x = (406 - 6 - 100) \ 2 = 150.
            .Location = New Point((Tire_Selection_Dialog.Width - 6 - proposedSize.Width) \ 2, .Location.Y)
            .Text = Title
        End With
        Tire_Selection_Dialog.SetTires(OldTireArray)
        DialogResult = Tire_Selection_Dialog.ShowDialog(Me)

        If DialogResult = DialogResult.OK Then
            Dim NewTires() As TireDataInfo = Tire_Selection_Dialog.GetTires()
            Dim TireChanged(9) As Boolean

            For i = 0 To 9
                TireChanged(i) = 0

                ' If the dialog returns fewer than ten slots, the slots past the end keep their
                ' old tires and stay unmarked.
                If i <= UBound(NewTires) Then

                    If Not NewTires(i).tObj Is Nothing Then


                        Dim NewName = NewTires(i).tObj.DisplayName(NewTires(i).presId)


                        ' The tire's own mu is kept in tGlobalMu, which Global Mu and session load
                        ' scale by the universal mu.
                        TireSelectionPanel1.common(i) = NewTires(i).tireMu
                        ' For example, universal mu 0.9 and tire mu 1.1 give global mu 0.99.
                        TireSelectionPanel1.common.GlobalMu(i) = TireSelectionPanel1.common.universalMu * NewTires(i).tireMu
                        TireSelectionPanel1.common.SetTire(i, NewTires(i).tObj, NewTires(i).presId)


                        ' Only the display name decides a change, so the same tire with only a new
                        ' mu is not marked.
                        TireChanged(i) = OldTireNames(i) <> NewName


                        ' Stores the mu on the model item so the next snapshot reads it back.
                        DirectCast(NewTires(i).tObj.Items(NewTires(i).presId), QUASATOR_Tire_Model.QUASATOR_Tire).Global_Mu = NewTires(i).tireMu
                    Else
                        ' A cleared slot is reset with pressure index 0 and is not marked as
                        ' changed.
                        TireSelectionPanel1.common.SetTire(i, Nothing, 0)
                    End If
                End If

            Next
            TireSelectionPanel1.SetTireCheckboxes(TireChanged)

        End If
        Tire_Selection_Dialog.Dispose()
        ' Runs even when the dialog was cancelled.
        TireSelectionPanel1.common.RaiseDataChanged()

        TireSelectionPanel1.common.events.Raise_DataChangedEvent(TireSelectionPanel1.common)

    End Sub

End Class
