''' <summary>
''' Closes the dialog with DialogResult set to OK when the Accept button is clicked, or to Cancel
''' when the Cancel button is clicked.
''' </summary>
Public Class PrintAllDialog

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btn_Accept_Click(sender As Object, e As EventArgs) Handles btn_Accept.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
