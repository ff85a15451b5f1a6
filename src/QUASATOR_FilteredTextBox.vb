''' <summary>
''' A text box that runs each keystroke through a pluggable validation delegate before it may change
''' the text, and keeps the parsed result in Value. KeyPress builds the would-be text and calls the
''' validator, which gets _value by reference and stores its result there. Only on success does
''' KeyPress write Text, with suspendUpdate set so TextChanged does not validate a second time. On
''' losing focus the text is rewritten from Value through the optional formatter, so a clamped value
''' replaces what was typed.
''' </summary>
Public Class QUASATOR_FilteredTextBox
    Inherits TextBox

    Public Event ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
    Private suspendUpdate As Boolean = False
    Private _value As Object
    Public ReadOnly Property Value() As Object
        Get
            Return _value
        End Get
    End Property

    Private _validate As fp_Validate = Nothing

    Public Delegate Function fp_Validate(ByVal str As String, ByRef val As Object, ByVal sender As QUASATOR_FilteredTextBox) As Boolean
    Public Function GetValidationFunction() As fp_Validate
        Return _validate
    End Function

    Public Sub SetValidationFunction(ByVal f As fp_Validate)
        _validate = f
        ' Validating the current text at once gives Value a result before the first keystroke.
        If Not _validate Is Nothing Then
            _validate(Text, _value, Me)
        End If
    End Sub


    Private _toString As fp_ValueToString = Nothing
    Public Delegate Function fp_ValueToString(ByVal val As Object) As String
    Public Property ValueToStringFunction() As fp_ValueToString
        Get
            Return _toString
        End Get
        Set(ByVal value As fp_ValueToString)
            _toString = value
        End Set
    End Property

    Private Function GetValueString() As String
        If ValueToStringFunction Is Nothing Then
            ' Only reached from LostFocus, which first checks that _value is not Nothing.
            Return _value.ToString
        Else
            Return ValueToStringFunction(_value)
        End If
    End Function


    Public Shared Function ToString_Double(ByVal val As Object) As String
        If val Is Nothing Then
            Return "0"
        ElseIf TypeOf val Is Double Then
            Dim str As String = CType(val, Double).ToString
            ' Whole numbers gain a decimal part: 5 becomes "5" followed by the current decimal
            ' separator and "0".
            If (str.IndexOf(System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator) = -1) Then
                str = str & System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator & "0"
            End If
            Return str
        Else
            Return val.ToString
        End If
    End Function

    Public Shared Function Validate_Double(ByVal str As String, ByRef val As Object, ByVal sender As QUASATOR_FilteredTextBox) As Boolean
        If val Is Nothing OrElse Not val.GetType Is GetType(Double) Then
            val = New Double
            val = 0
        End If

        Try
            If sender.ValueToStringFunction Is Nothing Then
                ' Installs the matching formatter on first use unless the caller already set one.
                sender.ValueToStringFunction = AddressOf ToString_Double
            End If
            ' Empty or partial entries such as "-" count as 0, so the user can keep typing a
            ' number.
            If str.Length = 0 Then
                str = "0"
            ElseIf str.Equals("-") Then
                str = "0"
            ElseIf str.Equals("-.") Then
                str = "0"
            ElseIf str.Equals(".") Then
                str = "0"
            End If

            val = Double.Parse(str)

            ' Out-of-range input is clamped, not rejected: with a range of 0 to 10, typing "12"
            ' keeps the text "12" but sets the value to 10, which is shown with a decimal part
            ' once focus leaves.
            If CDbl(val) < sender.Range_MinValue Then
                val = sender.Range_MinValue
            End If
            If CDbl(val) > sender.Range_MaxValue Then
                val = sender.Range_MaxValue
            End If
            sender.RaiseValueChanged()

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Sub RaiseValueChanged()
        RaiseEvent ValueChanged(Me, Nothing)
    End Sub

#Region "Event Handlers"
    Private Sub QUASATOR_FilteredTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim newstr As String = "", curIndex As Integer
        ' Control keys other than Backspace and Enter fall through to the text box's default
        ' handling.
        If Char.IsControl(e.KeyChar) Then
            Select Case e.KeyChar
                Case ControlChars.Back
                    If SelectionLength > 0 Then
                        newstr = Text.Substring(0, SelectionStart) + Text.Substring(SelectionStart + SelectionLength)
                        curIndex = SelectionStart
                    Else
                        ' With no selection Backspace deletes the character before the caret; at
                        ' the start of the text nothing is removed.
                        curIndex = Math.Max(SelectionStart - 1, 0)
                        newstr = Text.Substring(0, curIndex) + Text.Substring(SelectionStart + SelectionLength)
                    End If
                    e.Handled = True
                ' Enter re-validates the unchanged text and is not marked handled.
                Case ControlChars.Cr
                    'don't do anything for the moment
                    newstr = Text
                    curIndex = SelectionStart
                Case Else
                    Return
            End Select
        Else
            newstr = Text.Substring(0, SelectionStart) + e.KeyChar + Text.Substring(SelectionStart + SelectionLength)
            curIndex = SelectionStart + 1
            e.Handled = True
        End If

        ' With no validator every keystroke is accepted; a rejected one leaves Text untouched
        ' because e.Handled is already set for printable keys and Backspace.
        If _validate Is Nothing OrElse _validate(newstr, _value, Me) Then
            suspendUpdate = True
            Text = newstr
            SelectionStart = curIndex
            SelectionLength = 0
            suspendUpdate = False
        End If
    End Sub

    Private Sub QUASATOR_FilteredTextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Me.LostFocus
        If Not _value Is Nothing Then
            Text = GetValueString()
        End If
    End Sub

    Private Sub QUASATOR_FilteredTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        ' suspendUpdate is set only while KeyPress writes Text, so text set any other way,
        ' including by LostFocus, is validated here.
        If Not suspendUpdate Then
            If Not _validate Is Nothing Then
                _validate.Invoke(Text, _value, Me)
            End If
        End If
    End Sub
#End Region

#Region "Miscellaneous"
    Public Enum ValidateFunc
        none
        _Double
        Custom
    End Enum

    Private _test As ValidateFunc = ValidateFunc.none
    Public Property ValidateType() As ValidateFunc
        Get
            Return _test
        End Get
        Set(ByVal value As ValidateFunc)
            _test = value
            ' Only _Double installs a validator; choosing none or Custom leaves the current one in
            ' place.
            If _test = ValidateFunc._Double Then
                SetValidationFunction(New fp_Validate(AddressOf Me.Validate_Double))
            End If
        End Set
    End Property


    ''' <summary>
    ''' The infinite defaults mean no clamping happens until a range is set.
    ''' </summary>
    Private _min As Double = Double.NegativeInfinity
    Private _max As Double = Double.PositiveInfinity
    <System.ComponentModel.DefaultValue(Double.NegativeInfinity)> _
    <System.ComponentModel.Browsable(True)> _
    Public Property Range_MinValue() As Double
        Get
            Return Me._min
        End Get
        Set(ByVal value As Double)
            Me._min = value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(Double.PositiveInfinity)> _
    <System.ComponentModel.Browsable(True)> _
    Public Property Range_MaxValue() As Double
        Get
            Return Me._max
        End Get
        Set(ByVal value As Double)
            Me._max = value
        End Set
    End Property

#End Region
End Class
