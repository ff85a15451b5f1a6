' Lets the user pick a car picture from the image files in one folder and stores the choice in
' SettingsInstance.CarPic_FN. On opening, and after Default or Browse, Update_CarPic_Path chooses
' the folder. Update_CarPicFNs then fills the sorted file list and adds one clickable thumbnail
' per file. Clicking a thumbnail stores its position in index, and OK writes the matching file
' name to the setting. GetImage is shared and loads the chosen picture wherever it is needed.
Imports System.IO

Public Class CarPic

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Update_CarPic_Path()


        If Update_CarPicFNs(CarPicPath) = False Then
            ' should not occur
        End If
    End Sub

    ''' <summary>
    ''' Each pattern is searched separately, so files are grouped by pattern until the combined list
    ''' is sorted.
    ''' </summary>
    Shared ImageFormatExtensions As String() = {"*.png", "*.jpg", "*.gif", "*.bmp"}
    ''' <summary>
    ''' Position in CarPicFNs of the clicked thumbnail, and -1 while nothing has been clicked since
    ''' the last rebuild.
    ''' </summary>
    Public index As Integer = -1


    Private CarPicFNs As String()
    Private CarPicPath As String = ""

    ''' <summary>
    ''' Returns the embedded default picture when the setting is empty, the file no longer exists,
    ''' or loading throws.
    ''' </summary>
    Public Shared Function GetImage() As Image
        Dim DefaultPic As Image = My.Resources.Generic_Black_Stackpole130 'new partial image embedded in resource file 8/16/2020
        If Len(SettingsInstance.CarPic_FN) = 0 Then
            Return DefaultPic
        End If
        If IO.File.Exists(SettingsInstance.CarPic_FN) = False Then
            Return DefaultPic
        End If
        Try
            Return Image.FromFile(SettingsInstance.CarPic_FN)
        Catch e As Exception
            Return DefaultPic
        End Try
    End Function


    ''' <summary>
    ''' Returns False without adding any controls when the folder has no matching files.
    ''' </summary>
    Private Function Update_CarPicFNs(CarPicPath As String) As Boolean

        Dim fileNames As New List(Of String)
        For Each ImgFormat In ImageFormatExtensions
            fileNames.AddRange(Directory.GetFiles(CarPicPath, ImgFormat))
        Next
        If fileNames.Count = 0 Then
            Return False
        End If
        ' Sorting gives a fixed order, so each thumbnail's Tag matches the array position of its
        ' file.
        fileNames.Sort()

        CarPicFNs = fileNames.ToArray()
        Dim LastEntry = UBound(CarPicFNs)
        ' This is the number of 90-pixel columns that fit the form width. For example, a width of
        ' 400 gives 4 columns, so i = 5 lands in column 1, row 1 at (100, 210).
        Dim iMax As Integer = Size.Width \ 90
        Dim p As Point
        For i = 0 To LastEntry
            Dim pic As New PictureBox
            AddHandler pic.Click, AddressOf picClickHandler

            pic.Cursor = Cursors.Hand

            ' define unique name
            pic.Name = "picCar_" & i.ToString
            ' The Tag carries the array position back to picClickHandler.
            pic.Tag = i
            pic.BackColor = Color.Transparent
            pic.BorderStyle = BorderStyle.None
            ' The currently saved picture is highlighted as already selected.
            If CarPicFNs(i) = SettingsInstance.CarPic_FN Then
                pic.BorderStyle = BorderStyle.FixedSingle
                pic.BackColor = Color.Yellow
            End If
            ' add image
            Try
                Using fullImage As Image = Image.FromFile(CarPicFNs(i))
                    ' The thumbnail is copied out so the full image, and its file lock, can be
                    ' released by the Using block.
                    pic.Image = fullImage.GetThumbnailImage(60, 150, Nothing, IntPtr.Zero)
                End Using
            Catch ex As Exception
                ' A file that cannot be loaded still gets an empty box, so positions and Tags stay
                ' aligned with CarPicFNs.
                pic.Image = Nothing
            End Try
            pic.SizeMode = PictureBoxSizeMode.AutoSize
            ' setup location of picturebox

            p = New Point(10 + 90 * (i Mod iMax), 10 + 200 * (i \ iMax))
            pic.Location = p
            Controls.Add(pic)
        Next i
        Return True
    End Function

    ''' <summary>
    ''' Default folder is the application path, replaced by the saved picture's folder if one is
    ''' set, and by the documents folder if the result does not exist.
    ''' </summary>
    Private Sub Update_CarPic_Path()
        CarPicPath = GetAppPath()
        If Len(SettingsInstance.CarPic_FN) > 0 Then
            CarPicPath = System.IO.Path.GetDirectoryName(SettingsInstance.CarPic_FN)
        End If

        If Directory.Exists(CarPicPath) = False Then
            CarPicPath = MyDocuments_Dir
        End If

    End Sub
    Private Sub Reset_Selected()
        For Each Ctrl As Control In Controls
            ' The exact type name is compared, so only plain PictureBox controls are affected.
            If Ctrl.GetType().Name = "PictureBox" Then
                DirectCast(Ctrl, PictureBox).BorderStyle = BorderStyle.None
                DirectCast(Ctrl, PictureBox).BackColor = Color.Transparent
            End If
        Next

    End Sub

    Public Sub picClickHandler(sender As Object, e As EventArgs)

        Reset_Selected()
        DirectCast(sender, PictureBox).BorderStyle = BorderStyle.FixedSingle
        DirectCast(sender, PictureBox).BackColor = Color.Yellow
        index = DirectCast(sender, PictureBox).Tag
    End Sub

    Private Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click

        ' Without a click, index stays -1 and the saved setting is left unchanged.
        If (Not (CarPicFNs Is Nothing)) Then
            If index >= 0 AndAlso index < CarPicFNs.Length Then
                SettingsInstance.CarPic_FN = CarPicFNs(index)
            End If
        End If


        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub



    Private Sub btn_Cancel_Click(sender As Object, e As EventArgs) Handles btn_Cancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub btn_Default_Click(sender As Object, e As EventArgs) Handles btn_Default.Click
        ' Clearing the setting makes Update_CarPic_Path fall back to the application path.
        SettingsInstance.CarPic_FN = ""

        Update_CarPic_Path()
        Delete_PictureBoxes()
        If Update_CarPicFNs(CarPicPath) = False Then
            ' should not occur
        End If

    End Sub
    ''' <summary>
    ''' The chosen file is written to the setting immediately, not on OK, and the grid is rebuilt
    ''' from that file's folder.
    ''' </summary>
    Private Sub btn_Browse_Click(sender As Object, e As EventArgs) Handles btn_Browse.Click
        Using openFileDialog1 As New OpenFileDialog
        openFileDialog1.InitialDirectory = CarPicPath
        openFileDialog1.RestoreDirectory = True
        openFileDialog1.FileName = SettingsInstance.CarPic_FN
        openFileDialog1.Filter = "Png Image|*.png|JPG Image|*.jpg|Gif Image|*.gif|Bitmap Image|*.bmp"
        openFileDialog1.Title = "Select QUASATOR Tire Analyzer Settings file"
        If openFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        SettingsInstance.CarPic_FN = openFileDialog1.FileName
        End Using
        Update_CarPic_Path()
        Delete_PictureBoxes()
        If Update_CarPicFNs(CarPicPath) = False Then
            ' should not occur
        End If


    End Sub

    Private Sub Delete_PictureBoxes()
        index = -1
        ' The control list is copied first because removing controls from the live collection
        ' during enumeration would change it.
        For Each Ctrl As Control In Controls.Cast(Of Control)().ToList()
            If Ctrl.GetType().Name = "PictureBox" Then
                Controls.Remove(Ctrl)
                If DirectCast(Ctrl, PictureBox).Image IsNot Nothing Then
                    ' Thumbnail images are disposed here because removing the control does not
                    ' release them.
                    DirectCast(Ctrl, PictureBox).Image.Dispose()
                End If
                Ctrl.Dispose()
            End If
        Next
    End Sub
End Class
