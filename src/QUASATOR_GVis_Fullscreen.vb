''' <summary>
''' A form that hosts a graph control and lets the user set up the page, print, preview or copy it
''' to the clipboard. One PageSettings object, landscape by default, is edited by the page setup
''' dialog and copied into the print document's defaults before each print or preview. Printing runs
''' through the PrintPage handler, which draws the header and footer and then lets the hosted
''' control draw itself if it implements TORDENEX_Printable, on a single page. Copy draws the
''' visible legend onto the graph's buffer bitmap and puts a copy of that bitmap on the clipboard.
''' </summary>
Public Class QUASATOR_GVis_Fullscreen

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Set before any dialog opens; page setup edits this same object, so user choices carry
        ' over to later prints and previews.
        _pSettings.Landscape = True

    End Sub

#Region "Printing"
    Private WithEvents _pDocument As New System.Drawing.Printing.PrintDocument
    Public ReadOnly Property PrintDocument() As System.Drawing.Printing.PrintDocument
        Get
            Return _pDocument
        End Get
    End Property

    Private _pSettings As New System.Drawing.Printing.PageSettings
    Public Property PageSettings() As System.Drawing.Printing.PageSettings
        Get
            Return _pSettings
        End Get
        Set(ByVal value As System.Drawing.Printing.PageSettings)
            _pSettings = value
        End Set
    End Property

    Private _gvis As Control
    Public Property GraphVisualization() As Control
        Get
            Return _gvis
        End Get
        Set(ByVal value As Control)
            ' The old control is removed before the new one is added, so swapping graphs keeps
            ' only one hosted graph in Controls.
            If _gvis IsNot Nothing Then Me.Controls.Remove(_gvis)
            _gvis = value
            Me.Controls.Add(_gvis)
        End Set
    End Property

    Private Sub mnu_PageSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_PageSetup.Click
        PageSetupDialog1.Document = _pDocument
        ' The dialog edits _pSettings in place; print and preview copy it into the document later,
        ' and any exception from ShowDialog is swallowed.
        PageSetupDialog1.PageSettings = _pSettings

        Try
            Me.PageSetupDialog1.ShowDialog()
        Catch
        End Try
    End Sub

    Private Sub mnu_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Print.Click
        ' Copied on every print so changes made in page setup since the last print take effect.
        _pDocument.DefaultPageSettings = _pSettings
        PrintDialog1.Document = _pDocument
        Try
            Dim rslt As DialogResult = PrintDialog1.ShowDialog()
            If rslt = Windows.Forms.DialogResult.OK Then
                ' Print raises BeginPrint and PrintPage on _pDocument, where the page content is
                ' drawn.
                Me.PrintDialog1.Document.Print()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub mnu_PrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_PrintPreview.Click
        _pDocument.DefaultPageSettings = _pSettings
        PrintPreviewDialog1.Document = _pDocument
        Try
            PrintPreviewDialog1.ShowDialog()
        Catch ex As Exception
        End Try

    End Sub

    Private Sub mnu_copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_copy.Click
        ' Requires GraphVisualization to hold an QUASATOR_GraphVisualization; any other control
        ' fails this conversion.
        Dim _gvis As QUASATOR_GraphVisualization
        _gvis = Me.GraphVisualization

        ' Returns silently when there is no buffer bitmap to copy.
        If _gvis.bufferBmp Is Nothing Then Return
        Dim gs As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(_gvis.bufferBmp)
        ' The legend is painted into the buffer itself at its on-screen location, so the buffer
        ' keeps the legend after the copy.
        If _gvis.legend IsNot Nothing Then
            If _gvis.legend.Visible Then
                Dim p As Point = _gvis.legend.Location
                gs.DrawImage(_gvis.legend.bmp, p)
            End If
        End If
        gs.Dispose()

        ' The clipboard gets a separate bitmap built from the buffer.
        Dim cpyMap As Bitmap = New Bitmap(_gvis.bufferBmp)
        Clipboard.SetDataObject(cpyMap)
        Return

    End Sub


    Private Sub _pDocument_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles _pDocument.BeginPrint

    End Sub

    Private Sub _pDocument_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles _pDocument.Disposed

    End Sub

    Private Sub _pDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles _pDocument.PrintPage


        ' Margins move 21 left and 10 up and widen by 5; e.g. MarginBounds X=100, Y=100, W=900,
        ' H=650 gives X=79, Y=90, W=905, H=650, used as margins for header, footer and graph.
        Dim rect As New Rectangle(e.MarginBounds.X - 21, e.MarginBounds.Y - 10, e.MarginBounds.Width + 5, e.MarginBounds.Height)

        Dim ee As New Printing.PrintPageEventArgs(e.Graphics, rect, e.PageBounds, e.PageSettings)
        QUASATOR_Printing.PrintHeaderFooter(ee)

        If _gvis IsNot Nothing Then
            Dim prt As TORDENEX_Printable
            ' The interface is found by name through reflection; a hosted control without it
            ' prints only the header and footer.
            If _gvis.GetType().GetInterface(GetType(TORDENEX_Printable).Name) IsNot Nothing Then
                prt = _gvis
                prt.Print_Draw(ee.Graphics, ee.MarginBounds)
            End If
        End If

        ' Each print job produces exactly one page.
        e.HasMorePages = False

    End Sub

#End Region


End Class
