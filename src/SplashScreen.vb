''' <summary>
''' Shows a splash dialog for the signed-in user, filling its labels from the AuthenticationVM
''' passed to a constructor and trimming the program version string when the form loads. The
''' FirstTime flag decides what the manual links do. On a first showing they open the PDF at once;
''' otherwise they store its path in the public Manual field and close with OK so the caller can
''' open it. The activate button runs LicenseActivate and closes the dialog with Cancel when that
''' returns False.
''' </summary>
Public NotInheritable Class SplashScreen
    Dim myLicense As QUASATOR.Authentication.ViewModels.AuthenticationVM
    Public Manual As String = String.Empty
    Dim FirstTime As Boolean

    Sub New(ByRef _license As QUASATOR.Authentication.ViewModels.AuthenticationVM)
        ' This call is required by the designer.
        InitializeComponent()
        myLicense = _license
        FirstTime = True
        lbl_User.Text = _license.User.UserName
        lbl_Company.Text = _license.User.Company
        tbLoginDate.Text = CStr(_license.User.GetRoleExpiration("FSAE TireAnalyzer"))
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    ''' <summary>
    ''' Used when the caller sets FirstTime itself; unlike the other constructor it leaves the user
    ''' and company labels unset.
    ''' </summary>
    Sub New(ByRef _license As QUASATOR.Authentication.ViewModels.AuthenticationVM, ByRef FirstTime As Boolean)
        ' This call is required by the designer.
        InitializeComponent()
        myLicense = _license
        ' Me is needed because the parameter hides the field of the same name.
        Me.FirstTime = FirstTime
        tbLoginDate.Text = CStr(_license.User.GetRoleExpiration("FSAE TireAnalyzer"))
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub SplashScreen_Load(sender As Object, e As EventArgs) Handles Me.Load
        '  Version
        If Singletons.ProgramVersionString.LastIndexOf(" "c) < 1 Then
            lbl_Version.Text = Singletons.ProgramVersionString
        Else
            lbl_Version.Text = Singletons.ProgramVersionString.Substring(1 + Singletons.ProgramVersionString.LastIndexOf(" "c))
        End If
    End Sub


    Private Sub btn_Close_Click(sender As Object, e As EventArgs) Handles btn_Close.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub QuickStartLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles QuickStartLink.LinkClicked
        Manual = Util.GetAppPath & "\QUASATOR TireAnalyzer Quick Reference.pdf"
        If FirstTime Then
            Util.ViewManual(Manual)
        Else
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub FullDocLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles FullDocLink.LinkClicked
        Manual = Util.GetAppPath & "\QUASATOR TireAnalyzer Manual.pdf"
        If FirstTime Then
            Util.ViewManual(Manual)
        Else
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub WebLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles WebLinkLabel.LinkClicked
        ' Hands the label's text to Internet Explorer as its command-line argument.
        System.Diagnostics.Process.Start("IEXPLORE.exe", WebLinkLabel.Text)
    End Sub

    Public Function LicenseActivate() As Boolean
        Dim ofd As New OpenFileDialog()
        ofd.Filter = "QUASATOR Registration (.sreg)|*.sreg"
        ofd.RestoreDirectory = True
        ofd.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        ofd.Title = "Open QUASATOR Registration File"
        If ofd.ShowDialog() = DialogResult.OK Then
            Dim Password As String = ""
            myLicense.CheckLicense(Nothing, "")
        End If
        Return False
    End Function

    Public Sub ActivateLicense_Click(sender As Object, e As EventArgs) Handles Button_Activate.Click
        If LicenseActivate() = False Then
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
        End If
    End Sub
End Class
