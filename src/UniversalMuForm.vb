''' <summary>
''' Edits the universal friction multiplier of whichever mode's CommonData is active, opening at a
''' caller-given point with the current value shown. Pressing Enter with parsable text applies a
''' value at once, and Accept applies whatever parses, so the change takes effect while the dialog
''' is still open. Every apply goes through Set_Universal_Mu. It rescales the ten GlobalMu entries
''' and raises the data-changed event. Cancel reapplies the value captured at construction, and
''' TextChanged only colours the box red when its text cannot be parsed.
''' </summary>
Public Class UniversalMuForm

#Region "Variables"
    Private common As CommonData
    ''' <summary>
    ''' Value at opening, reapplied on Cancel.
    ''' </summary>
    Private Old_Mu As Double
#End Region

#Region "Initialization"
    Public Sub New(ByVal MsgLoc As Point)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.Location = New Point(MsgLoc.X, MsgLoc.Y)
        If inTireMode Then
            common = myMain.tireMode.CommonDataObject
        Else
            common = myMain.vehicleMode.CommonDataObject
        End If
        Old_Mu = common.universalMu

        txt_Input.Text = Old_Mu.ToString("0.00")
        Size = New Size(152, 115)
    End Sub
#End Region

#Region "Buttons"
    Private Sub btn_Cancel_Click(sender As Object, e As EventArgs) Handles btn_Cancel.Click
        Set_Universal_Mu(Old_Mu)
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btn_Accept_Click(sender As Object, e As EventArgs) Handles btn_Accept.Click
        Dim Mu As Double
        ' Unparsable text leaves the current value as is, but the dialog still returns OK.
        If Double.TryParse(txt_Input.Text, Mu) Then
            Set_Universal_Mu(Mu)
        End If

        Me.DialogResult = DialogResult.OK

    End Sub
#End Region

#Region "Validation"
    Private Sub txt_Input_KeyUp(sender As Object, e As KeyEventArgs) Handles txt_Input.KeyUp

        If e.KeyCode = Keys.Enter Then
            Dim txtBox As TextBox = sender
            Dim currText As String = txtBox.Text
            ' Len is used as a Boolean here, so empty or all-blank text is ignored.
            If Len(currText) Then
                If Len(Trim(currText)) = 0 Then
                    Exit Sub
                End If
            Else
                Exit Sub
            End If

            Dim Mu As Double
            If Double.TryParse(currText, Mu) Then

                Set_Universal_Mu(Mu)
                e.Handled = True

            End If

        End If

    End Sub

#End Region

    Private Sub Set_Universal_Mu(Mu As Double)
        Dim Wc As Integer = 9

        ' The active mode's data object is looked up again here rather than reusing the field.
        If inTireMode Then
            common = myMain.tireMode.CommonDataObject
        Else
            common = myMain.vehicleMode.CommonDataObject
        End If
        common.universalMu = Mu

        For i As Integer = 0 To Wc
            ' Each entry is the new multiplier times the object's indexed value; for example, Mu
            ' 0.9 with common(3) = 1.1 gives GlobalMu(3) = 0.99.
            common.GlobalMu(i) = common.universalMu * common(i)
        Next

        common.RaiseDataChanged()

    End Sub

    Private Sub txt_Input_TextChanged(sender As Object, e As EventArgs) Handles txt_Input.TextChanged
        Dim txtBox As TextBox = sender
        Dim currText As String = txtBox.Text
        If Len(currText) Then
            If Len(Trim(currText)) = 0 Then
                Exit Sub
            End If
        Else
            Exit Sub

        End If

        Try
            ' Parse follows the current culture, and any exception marks the text red; empty or
            ' blank text keeps the previous colour.
            Dim d As Double = Double.Parse(currText)
            txtBox.BackColor = Color.White
        Catch ex As Exception
            txtBox.BackColor = Color.Red
        End Try


    End Sub

End Class
