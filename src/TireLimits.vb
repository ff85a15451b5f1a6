' Shows the vertical load, inclination and slip angle ranges of the chosen tire at each of the
' four corners, read from a four-entry tire array. The second constructor stores the array and one
' item index per corner, builds the controls, then fills them through SetupLimits, which cleans
' each title with FormatTireTitle. The button only closes the window.
Imports GalaSoft.MvvmLight
Imports QUASATOR_Tire_Loader
Imports QUASATOR_Tire_Model
Imports System.Windows.Forms

Public Class TireLimits

    ''' <summary>
    ''' Read by corner in SetupLimits: index 0 feeds the Lf controls, 1 the Rf controls, 2 the Lr
    ''' controls and 3 the Rr controls, so at least four entries are needed.
    ''' </summary>
    Private Tires() As TireDataInfo
    ''' <summary>
    ''' Each of these four corner fields indexes that corner's tObj.Items, not the Tires array.
    ''' </summary>
    Private Lf_tire As Integer
    Private Lr_tire As Integer
    Private Rf_tire As Integer
    Private Rr_tire As Integer

    ''''''''''''''''''''''''''''''''''''''''''''''''
    ' Default Constructor
    ''''''''''''''''''''''''''''''''''''''''''''''''
    Public Sub New()
        InitializeComponent()
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''
    ' Constructor to initialize Tire Limits
    ''''''''''''''''''''''''''''''''''''''''''''''''
    Public Sub New(t() As TireDataInfo, lf As Integer, lr As Integer, rf As Integer, rr As Integer)
        Tires = t
        Lf_tire = lf
        Lr_tire = lr
        Rf_tire = rf
        Rr_tire = rr
        InitializeComponent()
        ' Must come after InitializeComponent, because SetupLimits writes into the controls it
        ' creates; the parameterless constructor skips this step and leaves Tires unset.
        SetupLimits()
    End Sub

    Private Sub SetupLimits()
        If Tires(0).tObj IsNot Nothing Then
            ' Keeps only the text between the first and second apostrophe of the title, so A 'B C'
            ' D gives B C; a title with no apostrophe fails at index 1.
            TireTitleLF.Text = FormatTireTitle(Tires(0).tObj.Items(Lf_tire).Title.Split(New Char() {"'"c})(1))
            MinVertLf.Text = Tires(0).tObj.Items(Lf_tire).Min_Fz
            MaxVertLf.Text = Tires(0).tObj.Items(Lf_tire).Max_Fz
            MinGammaLf.Text = Tires(0).tObj.Items(Lf_tire).Min_Inclination
            MaxGammaLf.Text = Tires(0).tObj.Items(Lf_tire).Max_Inclination
            MinAlphaLf.Text = Tires(0).tObj.Items(Lf_tire).Min_Slip_Angle
            MaxAlphaLf.Text = Tires(0).tObj.Items(Lf_tire).Max_Slip_Angle
        Else
            ' A corner with no tObj only gets this title, and its limit boxes keep their initial
            ' text.
            TireTitleLF.Text = "No Tire Selected"
        End If
        If Tires(2).tObj IsNot Nothing Then
            TireTitleLr.Text = FormatTireTitle(Tires(2).tObj.Items(Lr_tire).Title.Split(New Char() {"'"c})(1))
            MinVertLr.Text = Tires(2).tObj.Items(Lr_tire).Min_Fz
            MaxVertLr.Text = Tires(2).tObj.Items(Lr_tire).Max_Fz
            MinGammaLr.Text = Tires(2).tObj.Items(Lr_tire).Min_Inclination
            MaxGammaLr.Text = Tires(2).tObj.Items(Lr_tire).Max_Inclination
            MinAlphaLr.Text = Tires(2).tObj.Items(Lr_tire).Min_Slip_Angle
            MaxAlphaLr.Text = Tires(2).tObj.Items(Lr_tire).Max_Slip_Angle
        Else
            TireTitleLr.Text = "No Tire Selected"
        End If
        If Tires(1).tObj IsNot Nothing Then
            TireTitleRf.Text = FormatTireTitle(Tires(1).tObj.Items(Rf_tire).Title.Split(New Char() {"'"c})(1))
            MinVertRf.Text = Tires(1).tObj.Items(Rf_tire).Min_Fz
            MaxVertRf.Text = Tires(1).tObj.Items(Rf_tire).Max_Fz
            MinGammaRf.Text = Tires(1).tObj.Items(Rf_tire).Min_Inclination
            MaxGammaRf.Text = Tires(1).tObj.Items(Rf_tire).Max_Inclination
            MinAlphaRf.Text = Tires(1).tObj.Items(Rf_tire).Min_Slip_Angle
            MaxAlphaRf.Text = Tires(1).tObj.Items(Rf_tire).Max_Slip_Angle
        Else
            TireTitleRf.Text = "No Tire Selected"
        End If
        If Tires(3).tObj IsNot Nothing Then

            TireTitleRr.Text = FormatTireTitle(Tires(3).tObj.Items(Rr_tire).Title.Split(New Char() {"'"c})(1))
            MinVertRr.Text = Tires(3).tObj.Items(Rr_tire).Min_Fz
            MaxVertRr.Text = Tires(3).tObj.Items(Rr_tire).Max_Fz
            MinGammaRr.Text = Tires(3).tObj.Items(Rr_tire).Min_Inclination
            MaxGammaRr.Text = Tires(3).tObj.Items(Rr_tire).Max_Inclination

            MinAlphaRr.Text = Tires(3).tObj.Items(Rr_tire).Min_Slip_Angle
            MaxAlphaRr.Text = Tires(3).tObj.Items(Rr_tire).Max_Slip_Angle

        Else
            TireTitleRr.Text = "No Tire Selected"
        End If
    End Sub
    ''' <summary>
    ''' Drops the three listed words wherever they occur and adds a space after every other piece,
    ''' so X Y gives X Y with a trailing space.
    ''' </summary>
    Private Function FormatTireTitle(t As String) As String
        Dim ret As String = ""
        ' Splitting on single spaces yields empty pieces for doubled spaces, and each such piece
        ' adds one more space to the result.
        For Each st As String In t.Split(New [Char]() {" "c})
            If st <> "NASCAR" AndAlso st <> "Dodge" AndAlso st <> "Motorsports" Then
                ret += st & " "
            End If
        Next
        Return ret
    End Function
    Private Sub QuasaTor_Button1_Click(sender As Object, e As EventArgs) Handles QuasaTor_Button1.Click
        ' Closing is the button's only action; no tire data is changed here.
        Me.Close()
    End Sub
End Class
