''' <summary>
''' Dialog that records whether vehicle suffixes are used and, if so, which kind, by writing the
''' choice into shared Singletons fields when Accept is pressed. The No and Use boxes are kept as an
''' inverse pair, and Letters, Numbers and Custom act like radio buttons by clearing each other when
''' one is checked. Setting another box's Checked raises that box's handler, so the handlers chain
''' until values stop changing.
''' </summary>
Public Class VehicleStateSuffix

    '  Checkbox list to replace radio button series
    Private Sub cbox_No_Suffixes_CheckedChanged(sender As Object, e As EventArgs) Handles cbox_No_Suffixes.CheckedChanged
        ' Clearing Use here runs its handler, which sets No back to True; that causes no further
        ' event because the value is already True.
        If cbox_No_Suffixes.Checked = True Then
            Me.group_Suffixes.Enabled = False
            Me.cbox_Use_Suffixes.Checked = False
            Me.txt_Custom_Suffix.Text = ""
            Me.txt_Custom_Suffix.Font = New Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Else
            Me.group_Suffixes.Enabled = True
            ' Checking Use re-enables the custom group only if Custom is already checked, as
            ' decided in that handler.
            Me.cbox_Use_Suffixes.Checked = True
            Me.txt_Custom_Suffix.Font = New Font("Arial", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        End If
    End Sub

    Private Sub cbox_Use_Suffixes_CheckedChanged(sender As Object, e As EventArgs) Handles cbox_Use_Suffixes.CheckedChanged
        If cbox_Use_Suffixes.Checked = True Then
            Me.group_Suffixes.Enabled = True
            If cbox_Custom.Checked Then
                Me.group_Custom_Suffix.Enabled = True
            Else
                Me.group_Custom_Suffix.Enabled = False
            End If
            Me.cbox_No_Suffixes.Checked = False
        Else
            Me.group_Suffixes.Enabled = False
            Me.group_Custom_Suffix.Enabled = False
            Me.cbox_No_Suffixes.Checked = True
        End If
    End Sub

    Private Sub cbox_Letters_CheckedChanged(sender As Object, e As EventArgs) Handles cbox_Letters.CheckedChanged
        ' Unchecking does nothing, so all three kind boxes can end up unchecked.
        If cbox_Letters.Checked = True Then
            Me.cbox_Numbers.Checked = False
            Me.cbox_Custom.Checked = False
        End If
    End Sub

    Private Sub cbox_Numbers_CheckedChanged(sender As Object, e As EventArgs) Handles cbox_Numbers.CheckedChanged
        If cbox_Numbers.Checked = True Then
            Me.cbox_Letters.Checked = False
            Me.cbox_Custom.Checked = False
        End If
    End Sub

    Private Sub cbox_Custom_CheckedChanged(sender As Object, e As EventArgs) Handles cbox_Custom.CheckedChanged
        If cbox_Custom.Checked = True Then
            Me.group_Custom_Suffix.Enabled = True
            Me.cbox_Letters.Checked = False
            Me.cbox_Numbers.Checked = False
        Else
            Me.group_Custom_Suffix.Enabled = False
        End If
    End Sub
    Private Sub btn_Accept_Click(sender As Object, e As EventArgs) Handles btn_Accept.Click
        If Me.cbox_No_Suffixes.Checked = True Then
            Singletons.isSuffixUsed = False
        Else
            Singletons.isSuffixUsed = True
            ' If no kind box is checked, isSuffixUsed becomes True while typeOfSuffix keeps its
            ' earlier value.
            If Me.cbox_Letters.Checked = True Then
                Singletons.typeOfSuffix = 0
            ElseIf Me.cbox_Numbers.Checked = True Then
                Singletons.typeOfSuffix = 1
            ElseIf Me.cbox_Custom.Checked = True Then
                Singletons.typeOfSuffix = 2
                ' The custom text is copied as typed, and only when Custom (type 2) is chosen.
                Singletons.Custom_Suffix = Me.txt_Custom_Suffix.Text
            End If
        End If
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
    Private Sub btn_Cancel_Click(sender As Object, e As EventArgs) Handles btn_Cancel.Click
        ' Cancel leaves every Singletons field unchanged.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
