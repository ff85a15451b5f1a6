''' <summary>
''' Dialog form that closes with DialogResult OK from btnOK or Cancel from QuasaTor_Button1, letting
''' the caller read which was chosen.
''' </summary>
Public Class VehicleStateCustomBox

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub QuasaTor_Button1_Click(sender As Object, e As EventArgs) Handles QuasaTor_Button1.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub
End Class
