Public Class SaveGraphProperties

    Public gVis As QUASATOR_GraphVisualization
    Public SaveGraph_Dir As String = "" 'We need this to see if anything changed from when we opened it on the form
  
    Public Sub New(ByRef gVis As QUASATOR_GraphVisualization, ByVal Title As String)

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        Me.gVis = gVis

        ' A Nothing or empty title also gives the generated name.
        If Len(Title) = 0 Then
            Me.Text = "Properties for " & GraphNamed(gVis)
        Else
            Me.Text = Title
        End If

    End Sub

    Private Sub SaveGraphProperties_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        'Starting values - used to find out if the user actually made changes
        txt_Graph_Height.Text = gVis.SaveGraph_Height.ToString()
        txt_Graph_Width.Text = gVis.SaveGraph_Width.ToString()

        ' The index must be 0 to 4 to match the five combo items, or setting SelectedIndex throws.
        cBox_Graph_Format.SelectedIndex = QUASATOR_GraphVisualization.SaveGraphImageFormat

        If Len(SaveGraph_Dir) = 0 Then SaveGraph_Dir = QUASATOR_GraphVisualization.SaveGraph_Dir
        Compact_Filename_to_Label(lbl_Save_Graph_Folder, QUASATOR_GraphVisualization.SaveGraph_Dir)

    End Sub

    ''' <summary>
    ''' Builds a default title from the selected tab's text with dots removed plus the 1-based count
    ''' of graphs up to this one, e.g. tab "Run 1.2" and the third graph gives "Run 123".
    ''' </summary>
    Private Function GraphNamed(ByRef gVis As QUASATOR_GraphVisualization) As String

        Dim iGraph As Integer = 0
        Dim TabName As String 'used for the Default
        Dim myGrid As TORDENEX_Grid2

        If inTireMode Then
            myGrid = myMain.TireMode.ResultsTabs.SelectedTab.Controls.Item(0)
            TabName = myMain.TireMode.ResultsTabs.SelectedTab.Text
        Else
            myGrid = myMain.VehicleMode.ResultsTabs.SelectedTab.Controls.Item(0)
            TabName = myMain.VehicleMode.ResultsTabs.SelectedTab.Text
        End If
        TabName = TabName.Replace(".", "")

        If myGrid Is Nothing Then Return "" 'Just a failsafe in case something went wrong above - we shouldn't hit this since this won't be available if
        'there is not a grid on the tab page
        For iRow = 0 To myGrid.slotLength - 1

            For Each ctrl As Control In myGrid(iRow).Controls
                If TypeOf ctrl Is QUASATOR_GraphVisualization Then
                    iGraph += 1
                    Dim Vis As QUASATOR_GraphVisualization = DirectCast(ctrl, QUASATOR_GraphVisualization) 'assume that if the control name is a Graph3D, that must be what it is - This is what we will cechk against the one passed in
                    If Vis Is gVis Then Return TabName & iGraph.ToString() 'if we found the correct graph, exit the procedure
                End If
            Next

        Next

        ' The graph was not found in the grid, so the title is the tab name with no number.
        Return TabName 'Backup,, we should never hit this, but this the the default of the IF statement above
    End Function

    Private Sub btn_Save_Graph_Folder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save_Graph_Folder.Click
        Using Fol As New FolderBrowserDialog

        Fol.Description = "Select a folder to save graph image files"
        Fol.RootFolder = System.Environment.SpecialFolder.Desktop
        Fol.ShowNewFolderButton = True
        Fol.SelectedPath = QUASATOR_GraphVisualization.SaveGraph_Dir
        ' Cancelling the folder browser keeps the folder chosen earlier.
        If Fol.ShowDialog <> DialogResult.OK Then Exit Sub

        SaveGraph_Dir = Fol.SelectedPath
        Compact_Filename_to_Label(lbl_Save_Graph_Folder, Fol.SelectedPath)
        End Using

    End Sub


    Private Sub btn_Accept_Click(sender As Object, e As EventArgs) Handles btn_Accept.Click
        gVis.SaveGraph_Height = txt_Graph_Height.Value
        gVis.SaveGraph_Width = txt_Graph_Width.Value

        QUASATOR_GraphVisualization.LastSaveGraph_Height = txt_Graph_Height.Value
        QUASATOR_GraphVisualization.LastSaveGraph_Width = txt_Graph_Width.Value
        ' The shared folder changes only on Accept, so Cancel leaves it as it was.
        QUASATOR_GraphVisualization.SaveGraph_Dir = SaveGraph_Dir
        ' Index 0 is "<Not Specified>", so choosing it keeps the previous format.
        If cBox_Graph_Format.SelectedIndex > 0 Then QUASATOR_GraphVisualization.SaveGraphImageFormat = cBox_Graph_Format.SelectedIndex
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub btn_Cancel_Click(sender As Object, e As EventArgs) Handles btn_Cancel.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    Public Sub Compact_Filename_to_Label(ByRef Lbl As Label, ByVal FileName As String)

        Dim g As Graphics = Lbl.CreateGraphics
        Dim lblLen = Lbl.Size.Width - Lbl.Margin.Left - Lbl.Margin.Right
        ' ModifyString lets MeasureText write the shortened path into the string it is given, so
        ' work on a copy and leave the caller's string, such as the shared folder, unchanged.
        Dim ModString As String = String.Copy(FileName)
        ' "\My Documents" is exactly 13 characters, so any path ending in that folder is shown as
        ' "<My Documents>".
        If ("\My Documents" = Strings.Right(ModString, 13)) Then ModString = "<My Documents>"

        Dim StringSize = g.MeasureString(ModString, Lbl.Font)
        g.Dispose()

        ' Shorten only when the text is wider than the label minus its margins; PathEllipsis keeps
        ' the start and end of the path and puts "..." in the middle.
        If CInt(StringSize.Width) > lblLen Then
            TextRenderer.MeasureText(ModString, Lbl.Font, New Size(lblLen, 0),
           TextFormatFlags.ModifyString Or TextFormatFlags.PathEllipsis)
        End If
        Lbl.Text = ModString
    End Sub

    Private Sub btn_Set_All_Click(sender As Object, e As EventArgs) Handles btn_Set_All.Click

        'For now this is set to get the height and width from here to all the Graph3D objects

        Dim h As Integer = txt_Graph_Height.Value
        Dim w As Integer = txt_Graph_Width.Value

        ' With a zero or negative size no graph is changed and the user is not asked.
        If h <= 0 Or w <= 0 Then Exit Sub 'Just in case I forgot about the validated textbox function.

        If DialogResult.Yes <> MessageBox.Show("Set all save graph height and width" & vbCrLf _
                                        & "on all result tab pages?", "Set all graphs",
                                        MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then Exit Sub

        Dim MyTabbie As TabcontrolADV

        If inTireMode Then
            MyTabbie = myMain.TireMode.ResultsTabs
        Else
            MyTabbie = myMain.VehicleMode.ResultsTabs
        End If

        ' Only grids placed directly on a tab page are searched.
        For Each MyPage As TabPage In MyTabbie.TabPages
            For Each ctrl As Control In MyPage.Controls
                Dim TabName = MyPage.Text
                TabName = TabName.Replace(".", "")
                If TypeOf ctrl Is TORDENEX_Grid2 Then
                    Dim myGrid As TORDENEX_Grid2 = DirectCast(ctrl, TORDENEX_Grid2) 'assume that if the control is a wjg_grid2  

                    For iRow = 0 To myGrid.slotLength - 1 'go through the grid row actuators until we find the graph
                        For Each ctrl2 As Control In myGrid.Slots(iRow).Controls
                            If TypeOf ctrl2 Is QUASATOR_GraphVisualization Then
                                Dim Vis As QUASATOR_GraphVisualization = DirectCast(ctrl2, QUASATOR_GraphVisualization) 'assume that if the control name is a Graph3D, that must be what it is - This is what we will cechk against the one passed in
                                Vis.SaveGraph_Height = h
                                Vis.SaveGraph_Width = w
                            End If
                        Next
                    Next
                End If
            Next
        Next
    End Sub
End Class
