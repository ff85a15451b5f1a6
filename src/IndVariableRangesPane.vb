Option Explicit On
Option Strict On
Option Infer Off

Imports TireModel

Public Class IndVariableRangesPane
    Private ranges As TirePlotRanges
    Public Property RangesObject() As TirePlotRanges
        Get
            RangesObject = ranges
        End Get
        Set(ByVal Value As TirePlotRanges)
            ranges = Value
            ' The setter refreshes every text box from the new object.
            UpdateGUIFromObject()
        End Set
    End Property

    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Do any initialization after the InitializeComponent() call.
        'Add event handlers to all of the text boxes
        For Each c As Control In Controls
            ' The exact type is compared, so subclasses of the box get no handlers.
            If c.GetType Is GetType(QUASATOR_FilteredTextBox) Then
                If (c.Tag IsNot Nothing) Then
                    AddHandler c.Enter, AddressOf GeneralizedEnterHandler
                    AddHandler DirectCast(c, QUASATOR_FilteredTextBox).ValueChanged, AddressOf GeneralizedTextChangeHandler
                End If
            End If
        Next
    End Sub
    Private Sub UpdateGUIFromObject()
        If ranges Is Nothing Then
            Exit Sub
        End If
        'Update the inclination angle labels:
        Camber_Min.Text = ranges.Camber.Min.ToString
        Camber_Max.Text = ranges.Camber.Max.ToString
        Camber_Delta.Text = ranges.Camber.Delta.ToString
        'Update the vertical load labels:
        Fz_Min.Text = ranges.Load.Min.ToString
        Fz_Max.Text = ranges.Load.Max.ToString
        Fz_Delta.Text = ranges.Load.Delta.ToString
        'Update the slip angle labels:
        SlipAngle_Min.Text = ranges.SlipAngle.Min.ToString
        SlipAngle_Max.Text = ranges.SlipAngle.Max.ToString
        SlipAngle_Delta.Text = ranges.SlipAngle.Delta.ToString
        'Update the slip ratio labels:
        SlipRatio_Min.Text = ranges.SlipRatio.Min.ToString
        SlipRatio_Max.Text = ranges.SlipRatio.Max.ToString
        SlipRatio_Delta.Text = ranges.SlipRatio.Delta.ToString
        'Update the speed labels:
        Speed_Min.Text = ranges.Speed.Min.ToString
        Speed_Max.Text = ranges.Speed.Max.ToString
        Speed_Delta.Text = ranges.Speed.Delta.ToString

    End Sub
    Private Sub GeneralizedEnterHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        'Select all text in GUI textbox when entered:
        DirectCast(sender, TextBox).SelectAll()
    End Sub
    Private Sub GeneralizedTextChangeHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        Const allowedChars As String = "+-.0123456789"
        Dim GUItextbox As QUASATOR_FilteredTextBox = DirectCast(sender, QUASATOR_FilteredTextBox)
        Dim OutText As String
        'Remove unsupported characters from the text in the GUI text box:
        OutText = GUItextbox.Text
        Dim Value As Double
        Try
            Value = Double.Parse(OutText)
        Catch ex As Exception
            Dim n As Integer = 0
            While (n < OutText.Length)
                If allowedChars.IndexOf(OutText(n)) < 0 Then
                    ' n is not advanced after a removal, because the next character shifts into
                    ' position n. For example, "1a2" becomes "12".
                    OutText = OutText.Remove(n, 1)
                Else
                    n += 1
                End If
            End While
            GUItextbox.Text = OutText
            Try
                Value = Double.Parse(OutText)
            Catch exBad As Exception
                Value = 0
                ' The text is still not a number after stripping, such as "" or "+-". Ranges is
                ' left unchanged.
                Exit Sub
            End Try
        End Try
        ' The parses above only decide whether the text is numeric. The stored number comes from
        ' the text box's own Value.
        Value = CType(GUItextbox.Value, Double)
        'Update the display object whenever the screen value is modified:
        If ranges Is Nothing Then
            Exit Sub
        End If
        If GUItextbox.Tag Is Nothing Then
            Exit Sub
        End If
        ' Tag is "MMD_Axis". The first part picks Min (1), Max (2) or Delta (3); the second picks
        ' Camber (1), Load (2), SlipAngle (3), SlipRatio (4) or Speed (5). For example, "2_3" sets
        ' SlipAngle.Max.
        Dim tags() As String = CType(GUItextbox.Tag, String).Split("_"c)
        Dim MMD As Integer = Integer.Parse(tags(0))
        Dim Axis As Integer = Integer.Parse(tags(1))
        Dim r As QUASATOR_Range
        'Convert the tag to a range object we can modify:
        Select Case Axis
            Case 1
                r = ranges.Camber
            Case 2
                r = ranges.Load
            Case 3
                r = ranges.SlipAngle
            Case 4
                r = ranges.SlipRatio
            Case 5
                r = ranges.Speed
        End Select
        Select Case MMD
            Case 1
                r.Min = Value
            Case 2
                r.Max = Value
            Case 3
                r.Delta = Value
        End Select
        'Update the ranges:
        Select Case Axis
            Case 1
                ranges.Camber = r
            Case 2
                ranges.Load = r
            Case 3
                ranges.SlipAngle = r
            Case 4
                ranges.SlipRatio = r
            Case 5
                ranges.Speed = r
        End Select
    End Sub
End Class
