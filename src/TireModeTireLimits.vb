''' <summary>
''' Shows one tire's validity limits (slip angle, vertical load and inclination ranges) as text,
''' copied from the item at the given index of the tire data. Only the two-argument constructor
''' fills the fields. A display title is cut from the tire's Title and reformatted.
''' </summary>
Public Class TireModeTireLimits
    Private PID As Integer
    Private tireD As TireDataInfo

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(t As TireDataInfo, presId As Integer)
        InitializeComponent()
        tireD = t
        PID = presId
        ' SetupLimit reads both stored fields, so it must run after they are assigned.
        SetupLimit()
    End Sub

    Private Sub SetupLimit()
        If Not tireD.tObj Is Nothing Then
            MaxAlphaLf.Text = CType(tireD.tObj.Items(PID), QUASATOR_Tire_Model.QUASATOR_Tire).Max_Slip_Angle
            MinAlphaLf.Text = CType(tireD.tObj.Items(PID), QUASATOR_Tire_Model.QUASATOR_Tire).Min_Slip_Angle
            MinVertLf.Text = CType(tireD.tObj.Items(PID), QUASATOR_Tire_Model.QUASATOR_Tire).Min_FZ
            MaxVertLf.Text = CType(tireD.tObj.Items(PID), QUASATOR_Tire_Model.QUASATOR_Tire).Max_FZ
            MinGammaLf.Text = CType(tireD.tObj.Items(PID), QUASATOR_Tire_Model.QUASATOR_Tire).Min_Inclination
            MaxGammaLf.Text = CType(tireD.tObj.Items(PID), QUASATOR_Tire_Model.QUASATOR_Tire).Max_Inclination

            ' Takes the text between the first and second single quote; a Title without a quote
            ' throws.
            TireTitleLF.Text = FormatTireTitle(CType(tireD.tObj.Items(PID), QUASATOR_Tire_Model.QUASATOR_Tire).Title.Split(CChar("'"))(1))
        Else
            TireTitleLF.Text = "No Tire Selected"
        End If
    End Sub

    Private Function FormatTireTitle(t As String) As String
        Dim Title As String
        Dim s As String()

        ' Each kept token is appended with a trailing space, so "Dodge Foo Bar" becomes "20Foo Bar
        ' ".
        Title = "20"

        s = t.Split(" "c)

        For Each token In s
            If token <> "NASCAR" AndAlso token <> "Dodge" AndAlso token <> "Motorsports" Then
                Title &= token & " "
            End If

        Next
        Return Title

    End Function

    Private Sub TireLimitCloseBtn_Click(sender As Object, e As EventArgs) Handles TireLimitCloseBtn.Click
        Me.Close()

    End Sub
End Class
