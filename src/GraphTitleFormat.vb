''' <summary>
''' A dialog that turns a set of checkboxes into a title-format string made of backslash tokens, and
''' back again. Setting FormatString checks the box for each token it finds, and the custom-text
''' token's brace contents go into TextBox1. The stored string is rebuilt from the boxes only when
''' Accept or Cancel is clicked. So reading FormatString returns what the boxes showed at close, not
''' the value that was set.
''' </summary>
Public Class GraphTitleFormat

#Region "User Variables"

    ''' <summary>
    ''' Assigned only by UpdateFormatString, so FormatString returns Nothing until one of the two
    ''' buttons has been clicked.
    ''' </summary>
    Dim titleFormat As String

#End Region

#Region "User Controls"


    Private Sub chkCustom_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCustom.CheckedChanged
        ' The custom text box is editable only while its checkbox is ticked, and
        ' UpdateFormatString reads the text only in that case.
        Me.TextBox1.Enabled = (CType(sender, CheckBox)).Checked
    End Sub

#End Region

#Region "User Functions"

    Public Property FormatString() As String
        Get
            Return Me.titleFormat
        End Get
        Set(ByVal value As String)
            FillDataFromString(value)
        End Set
    End Property

    ''' <summary>
    ''' Appends tokens in a fixed order whatever order the input had; for example, X axis plus
    ''' pressure gives "\xaxis\psi".
    ''' </summary>
    Private Sub UpdateFormatString()
        Me.titleFormat = ""
        If Me.chkXAxis.Checked Then
            Me.titleFormat += "\xaxis"
        End If
        If Me.chkYAxis.Checked Then
            Me.titleFormat += "\yaxis"
        End If

        If Me.chkCamber.Checked Then
            Me.titleFormat += "\cam"
        End If
        If Me.chkLoad.Checked Then
            Me.titleFormat += "\fz"
        End If
        If Me.chkSlipA.Checked Then
            Me.titleFormat += "\angle"
        End If
        If Me.chkSlipR.Checked Then
            Me.titleFormat += "\ratio"
        End If
        If Me.chkSpeed.Checked Then
            Me.titleFormat += "\speed"
        End If
        If Me.chkDelta.Checked Then
            Me.titleFormat += "\delta"
        End If

        If Me.chkYear.Checked Then
            Me.titleFormat += "\year"
        End If
        If Me.chkConstruction.Checked Then
            Me.titleFormat += "\dnum"
        End If
        If Me.chkPress.Checked Then
            Me.titleFormat += "\psi"
        End If
        If Me.chkVerbose.Checked Then
            Me.titleFormat += "\verbose"
        End If
        If Me.chkCustom.Checked Then
            ' Wraps the custom text in braces; for example, "run 1" gives "\{run 1}".
            Me.titleFormat += "\{" + Me.TextBox1.Text + "}"
        End If

    End Sub

    ''' <summary>
    ''' Uses a plain substring test for each token and only ever sets boxes to checked, so a box
    ''' already ticked before the call stays ticked.
    ''' </summary>
    Private Sub FillDataFromString(ByVal format As String)
        If format Is Nothing Then format = ""
        If format.IndexOf("\xaxis") >= 0 Then
            Me.chkXAxis.Checked = True
        End If
        If format.IndexOf("\yaxis") >= 0 Then
            Me.chkYAxis.Checked = True
        End If
        If format.IndexOf("\cam") >= 0 Then
            Me.chkCamber.Checked = True
        End If
        If format.IndexOf("\fz") >= 0 Then
            Me.chkLoad.Checked = True
        End If
        If format.IndexOf("\angle") >= 0 Then
            Me.chkSlipA.Checked = True
        End If
        If format.IndexOf("\ratio") >= 0 Then
            Me.chkSlipR.Checked = True
        End If
        If format.IndexOf("\speed") >= 0 Then
            Me.chkSpeed.Checked = True
        End If
        If format.IndexOf("\delta") >= 0 Then
            Me.chkDelta.Checked = True
        End If
        If format.IndexOf("\year") >= 0 Then
            Me.chkYear.Checked = True
        End If
        If format.IndexOf("\dnum") >= 0 Then
            Me.chkConstruction.Checked = True
        End If
        If format.IndexOf("\psi") >= 0 Then
            Me.chkPress.Checked = True
        End If
        If format.IndexOf("\verbose") >= 0 Then
            Me.chkVerbose.Checked = True
        End If
        If format.IndexOf("\{") >= 0 Then
            Me.chkCustom.Checked = True
            ' Starts at 1 to count the opening brace that "\{" already consumed.
            Dim i As Integer = 1    'Brace count
            Dim j As Integer = 0    'Out index
            'Now find the closing brace
            Dim startIndex As Integer = format.IndexOf("\{") + 2
            ' Stops once the braces balance or the string ends, leaving j one past the matching
            ' closing brace.
            While i <> 0 AndAlso startIndex + j < format.Length
                Select Case format(startIndex + j)
                    Case "}"c
                        i -= 1
                    Case "{"c
                        i += 1
                End Select
                j += 1
            End While
            ' For "\{a{b}c}", the counter goes 1,2,1,0 and j ends at 6, so the five characters
            ' "a{b}c" are taken.
            Me.TextBox1.Text = format.Substring(startIndex, j - 1)
        End If
    End Sub

#End Region

#Region "Form Controls"

    Private Sub btn_Accept_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Accept.Click
        ' Both buttons rebuild the string before closing, so the caller must check DialogResult to
        ' tell Accept from Cancel.
        Call UpdateFormatString()
        Me.DialogResult = Windows.Forms.DialogResult.OK

        Me.Close()
    End Sub

    Private Sub btn_Cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        Call UpdateFormatString()
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

        Me.Close()
    End Sub

#End Region

End Class
