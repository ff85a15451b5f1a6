' A TextBox that checks its text against a chosen DataType and shows NullText as a grey
' placeholder while empty and unfocused. It turns the background red while the text fails to parse
' and draws an extra edge over the whole window. isValid treats the placeholder, blank text and
' the String type as valid. Value turns fractions into a decimal string, while GetValue only maps
' the placeholder to "". The focus handlers swap the placeholder in and out. TextChanged remembers
' the last non-red background so it can be restored once the text parses again.
Imports System.Runtime.InteropServices
Public Class TextBoxAdvanced

    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        ' NullText is still unset here, and VB compares Nothing as equal to "", so this only sets
        ' black text.
        AutoChangeForeColor()
    End Sub

    Enum DataType
        _String
        _Double
        _Fraction
        _Single
        _Integer
    End Enum

    Private _ParseFractions As Boolean = True
    Private _type As DataType = DataType._String
    Private _redOnParseError As Boolean = True
    ''' <summary>
    ''' Last background color that was not red; TextChanged restores it once the text is valid
    ''' again.
    ''' </summary>
    Private backgroundColor As Color
    Public Property RedOnParseErrors As Boolean
        Set(ByVal value As Boolean)
            _redOnParseError = value
        End Set
        Get
            Return _redOnParseError
        End Get
    End Property

    Public Property Type() As DataType
        Get
            Return _type
        End Get
        Set(ByVal Value As DataType)
            _type = Value
        End Set
    End Property


    ''' <summary>
    ''' Gives "" for invalid text; for fractions the decimal form, e.g. "1 1/2" gives "1.5". Blank
    ''' text, or a placeholder that does not parse, gives "0"; the other types return the text
    ''' unchanged.
    ''' </summary>
    Public ReadOnly Property Value() As String
        Get
            If Not isValid Then
                Return ""
            End If
            Select Case _type
                Case DataType._Fraction
                    Dim val As Double = Nothing
                    tryParseFraction(Me.Text, val)
                    Return val.ToString()
                Case DataType._Double
                    Return Me.Text
                Case DataType._Single
                    Return Me.Text
                Case DataType._Integer
                    Return Me.Text
                Case DataType._String
                    Return Me.Text
            End Select
            Return ""
        End Get
    End Property

    Public ReadOnly Property isValid() As Boolean
        Get
            ' Checks run in order: placeholder, then blank or whitespace text, then a parse by
            ' type using the current culture.
            If Not NullText = "" Then
                If Me.Text = NullText Then Return True
            End If
            If Trim(Me.Text).Length = 0 Then Return True
            Select Case _type
                Case DataType._Fraction
                    Return tryParseFraction(Me.Text, Nothing)
                Case DataType._Double
                    Dim val As Double
                    Return Double.TryParse(Me.Text, val)
                Case DataType._Single
                    Dim val As Single
                    Return Single.TryParse(Me.Text, val)
                Case DataType._Integer
                    Dim val As Integer
                    Return Integer.TryParse(Me.Text, val)
                Case DataType._String
                    Return True
            End Select
            Return False
        End Get
    End Property

    Private _NullText As String
    Public Property NullText() As String
        Get
            Return _NullText
        End Get
        Set(ByVal Value As String)
            _NullText = Value
        End Set
    End Property

    ''' <summary>
    ''' Does no validation: it returns the raw text, with only the placeholder turned into "".
    ''' </summary>
    Public Function GetValue() As String
        If Me.Text = _NullText Then
            Return ""
        End If
        Return Me.Text
    End Function

    ''' <summary>
    ''' Accepts a plain number, "a/b", or a whole part and a fraction separated by the first space.
    ''' It rejects parts that are not integers and a zero denominator, setting value to 0 on every
    ''' failure. A third "/" part such as "1/2/3" is ignored, giving 0.5.
    ''' </summary>
    Function tryParseFraction(ByVal fraction As String, ByRef value As Double) As Boolean

        fraction = Trim(fraction)

        If Len(fraction) = 0 Then
            value = 0
            Return True
        End If

        If fraction.IndexOf("/") = -1 Then
            Return Double.TryParse(fraction, value)
        End If

        Dim big As Integer = 0

        If fraction.IndexOf(" "c) > -1 Then
            If Not Integer.TryParse(fraction.Substring(0, fraction.IndexOf(" ")), big) Then
                value = 0
                Return False
            Else
                fraction = fraction.Substring(fraction.IndexOf(" ") + 1)
            End If
        End If

        Dim parts As String() = Split(fraction, "/")

        If UBound(parts) < 1 Then
            value = 0
            Return False
        End If

        Dim numerator As Integer
        Dim denominator As Integer

        If Not Integer.TryParse(parts(0), numerator) Then
            value = 0
            Return False
        End If

        If Not Integer.TryParse(parts(1), denominator) Then
            value = 0
            Return False
        End If

        If denominator = 0 Then
            value = 0
            Return False
        End If

        ' A negative whole part pulls the fraction the same way: "-2 1/4" gives -2 - 0.25 = -2.25,
        ' while "3/4" gives 0.75.
        value = If(big < 0, big - numerator / denominator, big + numerator / denominator)

        Return True
    End Function

    Private Sub TextBoxAdvanced_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Me.GotFocus
        ForeColor = Color.Black
        If Me.Text = NullText Then Me.Text = ""
    End Sub
    ''' <summary>
    ''' Setting Text to the placeholder fires TextChanged first, which sets DarkGray; the Gray set
    ''' here then wins.
    ''' </summary>
    Public Sub AutoChangeForeColor()
        If Me.Text = "" And Not NullText = "" Then
            Me.Text = NullText
            ForeColor = Color.Gray
        Else
            ForeColor = Color.Black
        End If
    End Sub
    Private Sub TextBoxAdvanced_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        AutoChangeForeColor()
    End Sub
    Public Sub RefreshNullTextIfNull()
        ' The color is left to TextChanged, which turns the placeholder DarkGray.
        If Me.Text = "" Then Me.Text = _NullText
    End Sub
    Private Sub TextBoxAdvanced_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.TextChanged
        If Not Me.BackColor = Color.Red Then
            backgroundColor = Me.BackColor
        End If
        ' Red only when the option is on, the text fails isValid and is not the placeholder;
        ' otherwise the foreground marks placeholder versus real text.
        If RedOnParseErrors And Not isValid And Not Me.Text = NullText Then
            Me.BackColor = Color.Red
        Else

            If Not Me.Text = NullText Then
                Me.ForeColor = Color.Black
            Else
                Me.ForeColor = Color.DarkGray
            End If
            Me.BackColor = backgroundColor
        End If
    End Sub

    <DllImport("user32.dll")> _
    Friend Shared Function ReleaseDC(ByVal hWnd As IntPtr, ByVal hDC As IntPtr) As Integer
    End Function

    <DllImport("User32.dll")> _
    Friend Shared Function GetWindowDC(ByVal hWnd As System.IntPtr) As IntPtr
    End Function

    <DllImport("user32.dll")> _
    Friend Shared Function DrawEdge(ByVal hdc As IntPtr, ByRef qrc As Rectangle, ByVal edge As UInteger, ByVal grfFlags As UInteger) As Boolean
    End Function

    Friend Enum WindowsMessages
        WM_PAINT = 15
        WM_CONTEXTMENU = 123
    End Enum
    Private Shared BF_ADJUST As Integer = 8192
    ''' <summary>
    ''' WM_CONTEXTMENU never reaches base handling, so right-clicking shows no default text-box
    ''' menu.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        If Not m.Msg = WindowsMessages.WM_CONTEXTMENU Then
            MyBase.WndProc(m)
        End If
        ' After the normal paint, draw an edge over the whole window, including the non-client
        ' border, through the window DC. That needs user32, which only Windows has.
        If m.Msg = WindowsMessages.WM_PAINT AndAlso Environment.OSVersion.Platform = PlatformID.Win32NT Then
            MyBase.WndProc(m)
            Dim hDC As IntPtr
            hDC = GetWindowDC(Me.Handle)
            Try
                Using g As Graphics = Graphics.FromHdc(hDC)
                    Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
                    ' The edge is drawn into an off-screen bitmap the size of the whole window;
                    ' pixels in SystemColors.Control are then made transparent, so only the other
                    ' pixels cover the window.
                    Using outerB As New Bitmap(Width, Height)
                        Using gr As Graphics = Graphics.FromImage(outerB)
                            DrawEdge(gr.GetHdc, rect, &H8, &H80F Or BF_ADJUST)
                            ' The bitmap's HDC is released straight away, before the Graphics that
                            ' owns it is disposed.
                            gr.ReleaseHdc()
                        End Using
                        outerB.MakeTransparent(SystemColors.Control)
                        g.DrawImage(outerB, 0, 0)
                    End Using
                End Using
            Finally
                ' Runs even if drawing throws, so the window DC taken by GetWindowDC is always
                ' handed back.
                ReleaseDC(Me.Handle, hDC)
            End Try
        End If
    End Sub

End Class
