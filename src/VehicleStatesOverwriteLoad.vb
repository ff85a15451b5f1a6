Public Class VehicleStatesOverwriteLoad
    'Parameter used when calling the dlg.
    'LoadFlag = 0 - Called from Save() function.
    'LoadFlag = 1 - Called from Load() function, Overwrite means Load from Clipboard.
    Public LoadFlag As Integer


    Public Sub New(ByVal LoadFlag As Integer)
        Me.LoadFlag = LoadFlag
        ' This call is required by the designer.
        InitializeComponent()


        ' Label and button texts can only be changed after InitializeComponent creates them. Any
        ' LoadFlag other than 1 keeps the save wording.
        If LoadFlag = 1 Then
            lbl_Question.Text = "Load Vehicle States from States file " & _
                " or " & _
                " Load Vehicle States from Clipboard"

            btn_Add.ButtonText = "from File"
            btn_Overwrite.ButtonText = "from Clipboard"
            Me.Text = "Load Vehicle States from States file or from Clipboard"
        ElseIf LoadFlag = 0 Then

        End If

    End Sub


    ' Add returns correct results depending on the LoadFlag.
    Private Sub btn_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Add.Click

        'Available from Load()
        If LoadFlag = 1 Then
            ' Yes here means load from file.
            Me.DialogResult = Windows.Forms.DialogResult.Yes

        Else
            'Available from Save()
            Dim VStateSuffix As New VehicleStateSuffix()
            Dim dlg As DialogResult

            dlg = VStateSuffix.ShowDialog()
            VStateSuffix.Dispose()
            If DialogResult.OK = dlg Then
                ' Yes tells the caller to add. A cancelled suffix dialog returns Cancel, the same
                ' result as the Cancel button.
                Me.DialogResult = Windows.Forms.DialogResult.Yes
            Else
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            End If


        End If

        Me.Close()


    End Sub

    Private Sub btn_Overwrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Overwrite.Click
        ' No means overwrite when saving, and load from clipboard when LoadFlag is 1.
        Me.DialogResult = Windows.Forms.DialogResult.No

        Me.Close()
    End Sub

    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
