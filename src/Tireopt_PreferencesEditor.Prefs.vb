' Builds the preferences form around one settings object, which the Prefs setter updates and then
' uses to refresh the controls, and turns a font style into readable text.
Imports GalaSoft.MvvmLight.Messaging
Imports System.Drawing
Imports System.ComponentModel
Imports System.Drawing.Printing

Imports NorleLor.Tireopt_Settings
Imports NorleLor.QUASATOR_Tire_Model

Partial Public Class Tireopt_PreferencesEditor
    Inherits System.Windows.Forms.Form

    Private _prefs As New Tireopt_Settings()

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        DrawDemoGraph()
    End Sub

    Private isInitialized As Boolean = False

    Public Property Prefs() As Tireopt_Settings
        Get
            Return _prefs
        End Get
        Set(ByVal value As Tireopt_Settings)
            ' The field is never reassigned; SetTo is called on the existing object before the
            ' controls are refreshed from it.
            _prefs.SetTo(value)


            UpdateGUIFromData()
        End Set
    End Property

    ''' <summary>
    ''' Flags are checked in a fixed order, so Bold plus Italic gives "Bold Italics". Regular, which
    ''' is zero, returns empty early.
    ''' </summary>
    Private Function StyleString(ByVal style As FontStyle) As String
        Dim s As String = ""

        If (style = FontStyle.Regular) Then
            Return s
        End If


        If ((style And FontStyle.Bold) <> 0) Then
            s = s + "Bold "
        End If

        If ((style And FontStyle.Underline) <> 0) Then
            s = s + "Underlined "
        End If

        If ((style And FontStyle.Strikeout) <> 0) Then
            s = s + "Strikeout "
        End If

        If ((style And FontStyle.Italic) <> 0) Then
            s = s + "Italics "
        End If

        ' Trim drops the trailing space left by the last appended word.
        Return s.Trim()
    End Function


End Class
