' Provides an editor for pressure-build data around a shared PressureBuildAnalysis object (PBA),
' which holds the values, fits the curves and draws the graph. There are nine lap rows, each with
' four pressure values in columns labelled LF, RF, LR and RR, plus a 4×4 grid of fit coefficients.
' Load builds the text boxes, seeds them and then runs the refresh sequence: set up points, show
' data, show coefficients, redraw. The same sequence runs whenever CommonData raises its
' data-changed event. Buttons copy the boxes back into PBA, refit or plot from typed coefficients,
' exchange CSV files and print the panels as text.
Imports System.IO

Public Class PressureBuildData
    Inherits QUASATOR_PrintableControl

    ''' <summary>
    ''' Set True only at the end of Load, after every text box exists. Until then it makes the
    ''' data-change and radio-button handlers return at once, and afterwards it stops Load from
    ''' running twice.
    ''' </summary>
    Dim Initialized As Boolean = False
    Dim common As CommonData = Nothing
    Dim PBA As PressureBuildAnalysis

    Sub New(cdata As CommonData, ByRef _PBA As PressureBuildAnalysis)
        ' This call is required by the Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        PBA = _PBA
        common = cdata
        ' The handler is removed again in the Disposed handler, so the shared events object does
        ' not keep calling a disposed control.
        AddHandler common.events.DataChangedEvent, AddressOf Me.DataChange_Handler
    End Sub

    Private Sub PressureBuildData_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        RemoveHandler common.events.DataChangedEvent, AddressOf Me.DataChange_Handler
    End Sub

    Private Sub DataChange_Handler(ByVal sender As CommonData)
        ' The text boxes exist only once Load has run, which sets Initialized.
        If Not Initialized Then Exit Sub
        Initialized = False
        common = sender
        Initialized = True
        ' Same refresh order as the end of Load. The points and fit are set up first, so the
        ' coefficients shown next come from that setup, and the graph is redrawn last.
        PBA.PBA_Setup_Data_Points()
        Format_PB_Data()
        Format_Fit_Coeff()
        PBA.RedrawGraph()
    End Sub

    Private Sub PressureBuildData_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A repeated Load would otherwise add a second set of boxes and a second copy of every
        ' handler.
        If Initialized Then Exit Sub

        Dim ii As Integer

        'Laps
        For i As Integer = 0 To 8
            Dim tb As New TextBox
            tb.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
            tb.Name = "tbox_Lap_" + i.ToString()
            ' The lap column sits at x = 0. Each row is 20 pixels lower, starting at y = 48, so
            ' row 8 is at y = 208.
            tb.Location = New Point(0, 48 + 20 * i)
            tb.Size = New Size(64, 20)
            tb.TextAlign = HorizontalAlignment.Center
            ' Overwrites whatever PBA held with laps 5, 10, … 45: i = 0 gives 5 and i = 8 gives
            ' 45.
            PBA.Lap_Data(i) = 5 * (1 + i)

            tb.Text = PBA.Lap_Data(i).ToString()
            panel_PB_Data.Controls.Add(tb)
            tbox_Lap_Data(i) = tb
        Next

        For i As Integer = 0 To 3
            For j As Integer = 0 To 8
                ' Row j takes PressInc column j + 1, so PressInc column 0 is not used. For
                ' example, row 0 (lap 5) shows PressInc(i, 1). The build-table button writes back
                ' to the same columns.
                PBA.PB_Data(i, j) = PBA.PressInc(i, j + 1)

                Dim tb As New TextBox
                tb.Text = PBA.PB_Data(i, j).ToString("0.0")
                tb.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
                tb.Name = "tbox_PB_Data_" + i.ToString() + "_" + j.ToString()
                ' Tire column i starts at x = 64 + 64·i, to the right of the 64-pixel-wide lap
                ' column.
                tb.Location = New Point(64 + 64 * i, 48 + 20 * j)
                tb.Size = New Size(64, 20)
                tb.TextAlign = HorizontalAlignment.Center
                panel_PB_Data.Controls.Add(tb)
                tbox_PB_Data(i, j) = tb
            Next
        Next

        'Tab index's
        ii = 1
        ' Tab order: the 9 lap boxes take 1–9, the build boxes take 10–45 (all rows of tire 0,
        ' then tire 1, and so on), and the coefficient boxes take 46–61. Lap boxes get no Leave
        ' handler, so they are never reformatted.
        For i As Integer = 0 To 8
            AddHandler tbox_Lap_Data(i).TextChanged, AddressOf tbox_Laps_TextChanged
            tbox_Lap_Data(i).TabIndex = ii
            ii += 1
        Next
        For i As Integer = 0 To 3
            For j As Integer = 0 To 8
                AddHandler tbox_PB_Data(i, j).TextChanged, AddressOf tbox_PB_Data_TextChanged
                AddHandler tbox_PB_Data(i, j).Leave, AddressOf tbox_PB_Data_Leave
                tbox_PB_Data(i, j).TabIndex = ii
                ii += 1
            Next
        Next

        ' The grid is indexed as (tire, power of x): index 3 is the X^3 term and index 0 is the
        ' constant. The tire order matches the CSV columns.
        tbox_Fit_Coeff(0, 3) = tbox_LF_X3
        tbox_Fit_Coeff(1, 3) = tbox_RF_X3
        tbox_Fit_Coeff(2, 3) = tbox_LR_X3
        tbox_Fit_Coeff(3, 3) = tbox_RR_X3
        tbox_Fit_Coeff(0, 2) = tbox_LF_X2
        tbox_Fit_Coeff(1, 2) = tbox_RF_X2
        tbox_Fit_Coeff(2, 2) = tbox_LR_X2
        tbox_Fit_Coeff(3, 2) = tbox_RR_X2
        tbox_Fit_Coeff(0, 1) = tbox_LF_X
        tbox_Fit_Coeff(1, 1) = tbox_RF_X
        tbox_Fit_Coeff(2, 1) = tbox_LR_X
        tbox_Fit_Coeff(3, 1) = tbox_RR_X
        tbox_Fit_Coeff(0, 0) = tbox_LF_C
        tbox_Fit_Coeff(1, 0) = tbox_RF_C
        tbox_Fit_Coeff(2, 0) = tbox_LR_C
        tbox_Fit_Coeff(3, 0) = tbox_RR_C

        For j As Integer = 0 To 3
            ' Within each tire, tabbing goes from X^3 down to C, the same order as the coefficient
            ' columns in the CSV file.
            For i As Integer = 3 To 0 Step -1
                AddHandler tbox_Fit_Coeff(j, i).TextChanged, AddressOf tbox_Fit_Coeff_TextChanged
                AddHandler tbox_Fit_Coeff(j, i).Leave, AddressOf tbox_Fit_Coeff_Leave
                tbox_Fit_Coeff(j, i).TabIndex = ii
                ii += 1
            Next
        Next

        ' Initialized is set only after this first refresh, so events raised while it runs are
        ' ignored.
        PBA.PBA_Setup_Data_Points()
        Format_PB_Data()
        Format_Fit_Coeff()
        PBA.RedrawGraph()
        Initialized = True
    End Sub

#Region "Text Box Handlers"
    ''' <summary>
    ''' Nine lap boxes. Build boxes are indexed (tire, row) and coefficient boxes (tire, power).
    ''' </summary>
    Dim tbox_Lap_Data(8) As TextBox
    Dim tbox_PB_Data(3, 8) As TextBox
    Dim tbox_Fit_Coeff(3, 3) As TextBox

    ''' <summary>
    ''' Only colours the box and never writes to PBA. Empty text keeps its current colour.
    ''' Non-integer or negative text turns red, while zero is accepted because Read_PB_Data uses
    ''' zero to mark the end of the data.
    ''' </summary>
    Private Sub tbox_Laps_TextChanged(sender As Object, e As EventArgs)
        Dim tb As TextBox = sender

        Dim val As String = tb.Text

        If Len(val) = 0 Then Exit Sub
        Try
            Dim d As Integer = Integer.Parse(val)
            If d < 0 Then
                tb.BackColor = Color.Red
            Else
                tb.BackColor = Color.White
            End If
        Catch ex As Exception
            tb.BackColor = Color.Red
        End Try
        Return
    End Sub

    Private Sub tbox_PB_Data_TextChanged(sender As Object, e As EventArgs)
        Dim tb As TextBox = sender

        Dim val As String = tb.Text

        ' Blank text is valid here because Read_PB_Data treats a blank build box as the end of the
        ' data.
        If Len(val) = 0 OrElse Len(Trim(val)) = 0 Then
            tb.BackColor = Color.White
        Else
            Try
                ' Parses in the current culture, unlike the CSV code, which uses the invariant
                ' culture.
                Dim d As Double = Double.Parse(val)
                tb.BackColor = Color.White
            Catch ex As Exception
                tb.BackColor = Color.Red
            End Try
        End If
        Return
    End Sub
    ''' <summary>
    ''' Valid text is reformatted to one decimal when focus leaves, so "12.345" becomes "12.3".
    ''' Setting Text fires TextChanged again, which recolours the box.
    ''' </summary>
    Private Sub tbox_PB_Data_Leave(sender As Object, e As EventArgs)
        Dim tb As TextBox = sender

        Dim val As String = tb.Text

        If Len(val) = 0 OrElse Len(Trim(val)) = 0 Then
            tb.BackColor = Color.White
        Else
            Try
                Dim d As Double = Double.Parse(val)
                tb.Text = d.ToString("0.0")
                tb.BackColor = Color.White
            Catch ex As Exception
                tb.BackColor = Color.Red
            End Try
        End If
        Return
    End Sub

    Private Sub tbox_Fit_Coeff_TextChanged(sender As Object, e As EventArgs)
        Dim tb As TextBox = sender

        Dim val As String = tb.Text

        ' Blank text keeps its current colour here. Read_Fit_Coeff still fails to parse a blank
        ' box and turns it red.
        If Len(val) = 0 OrElse Len(Trim(val)) = 0 Then
            Return
        End If
        Try
            Dim d As Double = Double.Parse(val)
            tb.BackColor = Color.White
        Catch ex As Exception
            tb.BackColor = Color.Red
        End Try
        Return
    End Sub
    Private Sub tbox_Fit_Coeff_Leave(sender As Object, e As EventArgs)
        Dim tb As TextBox = sender

        Dim val As String = tb.Text

        If Len(val) = 0 OrElse Len(Trim(val)) = 0 Then
            Return
        End If
        Try
            Dim d As Double = Double.Parse(val)
            ' Uses the same formatting as Format_Fit_Coeff, so typed coefficients look the same as
            ' computed ones.
            tb.Text = Util.dFormat(d, 5, 0.0000000001)
            tb.BackColor = Color.White
        Catch ex As Exception
            tb.BackColor = Color.Red
        End Try
        Return
    End Sub
#End Region

#Region "Button Click Handlers"
    Private Sub Format_Fit_Coeff()
        For t As Integer = 0 To 3
            For c As Integer = 0 To 3
                ' Each assignment fires tbox_Fit_Coeff_TextChanged, which resets the box colour to
                ' white for parseable text.
                tbox_Fit_Coeff(t, c).Text = Util.dFormat(PBA.Fit_Coeff(t, c), 5, 0.0000000001)
            Next
        Next
    End Sub
    Private Sub btn_Curve_Fit_to_Graph_Click(sender As Object, e As EventArgs) Handles btn_Curve_Fit_to_Graph.Click
        ' If any coefficient box fails to parse, the bad boxes are now red and the graph mode is
        ' left unchanged.
        If Read_Fit_Coeff() Then Exit Sub


        ' From here on, redraws use the typed coefficients, and the order buttons no longer refit
        ' until Generate Graph switches this back to False.
        PBA.Graph_From_Coeff = True
        PBA.RedrawGraph()
    End Sub
    ''' <summary>
    ''' Copies the boxes into PBA row by row and returns True if any box failed to parse. A row
    ''' whose lap box is blank or zero, or any of whose build boxes is blank, ends the data. That
    ''' row and all rows after it are zeroed and greyed. A failed parse does not stop the scan, and
    ''' PBA keeps its old value for that box.
    ''' </summary>
    Private Function Read_PB_Data() As Boolean
        Dim val As String

        Read_PB_Data = False

        Dim found As Integer = -1

        For ProcessRows As Integer = 0 To 8
            val = tbox_Lap_Data(ProcessRows).Text
            If Trim(val) = "" Then
                ' Example: with rows 0–4 filled and row 5's lap box blank, found = 5, and rows 5
                ' to 8 become zero and grey.
                found = ProcessRows
                Exit For
            End If

            Try
                PBA.Lap_Data(ProcessRows) = Integer.Parse(val)
                tbox_Lap_Data(ProcessRows).BackColor = Color.White
                If PBA.Lap_Data(ProcessRows) = 0 Then
                    found = ProcessRows
                    Exit For
                End If
            Catch ex As Exception
                Read_PB_Data = True
                tbox_Lap_Data(ProcessRows).BackColor = Color.Red
            End Try

            For i As Integer = 0 To 3
                val = tbox_PB_Data(i, ProcessRows).Text
                If Trim(val) = "" Then
                    found = ProcessRows
                    ' This leaves only the tire loop. Tires stored earlier in the same row are
                    ' overwritten with zero by the clearing loop below.
                    Exit For
                End If

                Try
                    PBA.PB_Data(i, ProcessRows) = Double.Parse(val)
                    tbox_PB_Data(i, ProcessRows).BackColor = Color.White
                Catch ex As Exception
                    Read_PB_Data = True
                    tbox_PB_Data(i, ProcessRows).BackColor = Color.Red
                End Try
            Next
            ' Stops the row scan once an end row has been found.
            If found >= 0 Then Exit For
        Next

        If found >= 0 Then
            For ProcessRows As Integer = found To 8
                For i As Integer = 0 To 3
                    PBA.Lap_Data(ProcessRows) = 0
                    ' Grey marks rows excluded from the data. Format_PB_Data turns them white
                    ' again.
                    tbox_Lap_Data(ProcessRows).BackColor = Color.LightGray
                    PBA.PB_Data(i, ProcessRows) = 0
                    tbox_PB_Data(i, ProcessRows).BackColor = Color.LightGray
                Next
            Next
        End If
    End Function

    ''' <summary>
    ''' Parses all 16 boxes even after a failure, so every bad box turns red. A blank box counts as
    ''' a failure, and a failed box keeps its previous value in PBA.
    ''' </summary>
    Private Function Read_Fit_Coeff() As Boolean
        Dim val As String

        Read_Fit_Coeff = False

        For t As Integer = 0 To 3
            For c As Integer = 0 To 3
                val = tbox_Fit_Coeff(t, c).Text
                Try
                    PBA.Fit_Coeff(t, c) = Double.Parse(val)
                    tbox_Fit_Coeff(t, c).BackColor = Color.White
                Catch ex As Exception
                    Read_Fit_Coeff = True
                    tbox_Fit_Coeff(t, c).BackColor = Color.Red
                End Try
            Next
        Next
    End Function

    ''' <summary>
    ''' Writes every row to the boxes, including zeroed ones, and resets all colours to white. This
    ''' clears grey and red marks alike.
    ''' </summary>
    Public Sub Format_PB_Data()
        For r As Integer = 0 To 8
            tbox_Lap_Data(r).Text = PBA.Lap_Data(r).ToString()
            tbox_Lap_Data(r).BackColor = Color.White
            For t As Integer = 0 To 3
                tbox_PB_Data(t, r).Text = PBA.PB_Data(t, r).ToString("0.0")
                tbox_PB_Data(t, r).BackColor = Color.White
            Next
        Next
    End Sub

    Private Sub rbut_1st_Order_CheckedChanged(sender As Object, e As EventArgs) Handles rbut_1st_Order.CheckedChanged
        If Not Initialized Then Exit Sub
        ' CheckedChanged also fires on the button being unchecked. Reacting only to the newly
        ' checked one means a single order change runs once.
        If Not rbut_1st_Order.Checked Then Exit Sub

        PBA.Fit_Order = 1

        ' In data mode the curve is refitted at the new order and the new coefficients are shown.
        ' In coefficient mode the graph is only redrawn, using the existing coefficients.
        If Not PBA.Graph_From_Coeff Then
            PBA.PBA_Setup_Data_Points()
            Format_Fit_Coeff()
        End If
        PBA.RedrawGraph()
    End Sub

    Private Sub rbut_2nd_Order_CheckedChanged(sender As Object, e As EventArgs) Handles rbut_2nd_Order.CheckedChanged
        If Not Initialized Then Exit Sub
        If Not rbut_2nd_Order.Checked Then Exit Sub

        ' Same flow as the first-order handler, with order 2.
        PBA.Fit_Order = 2

        If Not PBA.Graph_From_Coeff Then
            PBA.PBA_Setup_Data_Points()
            Format_Fit_Coeff()
        End If
        PBA.RedrawGraph()
    End Sub

    Private Sub rbut_3rd_Order_CheckedChanged(sender As Object, e As EventArgs) Handles rbut_3rd_Order.CheckedChanged
        If Not Initialized Then Exit Sub
        If Not rbut_3rd_Order.Checked Then Exit Sub

        ' Same flow as the first-order handler, with order 3.
        PBA.Fit_Order = 3
        If Not PBA.Graph_From_Coeff Then
            PBA.PBA_Setup_Data_Points()
            Format_Fit_Coeff()
        End If
        PBA.RedrawGraph()
    End Sub

    Private Sub btn_GenerateGraph_Click(sender As Object, e As EventArgs) Handles btn_GenerateGraph.Click
        ' Parse failures leave the bad boxes red and skip the fit entirely.
        If Read_PB_Data() Then Exit Sub

        PBA.Graph_From_Coeff = False

        ' PBA_Setup_Data_Points returns True when the fit could not be made.
        If PBA.PBA_Setup_Data_Points() Then
            MsgBox("Could not fit data, perhaps not enough points")
            Exit Sub
        End If
        ' Coefficients are shown only after a successful fit, then the graph is redrawn.
        Format_Fit_Coeff()
        PBA.RedrawGraph()
    End Sub

    Private Sub btn_ClearData_Click(sender As Object, e As EventArgs) Handles btn_ClearData.Click
        ' Loops up to the bound of PBA.Lap_Data, indexing the nine-element box array with the same
        ' row.
        Dim ub As Integer = UBound(PBA.Lap_Data)
        For row As Integer = 0 To ub
            PBA.Lap_Data(row) = 0
            ' Every lap becomes 0. A later Read_PB_Data therefore ends the data at row 0 and greys
            ' all rows until laps are typed in again.
            tbox_Lap_Data(row).Text = "0"
            tbox_Lap_Data(row).BackColor = Color.White


            For t As Integer = 0 To 3
                PBA.PB_Data(t, row) = 0
                tbox_PB_Data(t, row).Text = "0.0"
                tbox_PB_Data(t, row).BackColor = Color.White
            Next
        Next
        ' Repaints at once. Clearing does not refit or redraw the graph.
        Me.Update()
    End Sub

    Private Sub btn_Curve_Fit_To_Build_Table_Click(sender As Object, e As EventArgs) Handles btn_Curve_Fit_To_Lat_Usage.Click
        ' Evaluates the fit at laps 5, 10, … 45. Row i writes PressInc column i + 1, the same
        ' columns Load seeded the build boxes from.
        Dim lap As Double = 5
        For i As Integer = 0 To 8
            For t As Integer = 0 To 3
                PBA.PressInc(t, i + 1) = PBA.FittedValue(t, lap)
            Next
            lap += 5
        Next
        ' Notifies every subscriber, including this control's own DataChange_Handler, which then
        ' refreshes the boxes and the graph.
        common.events.Raise_DataChangedEvent(common)
    End Sub
    Private Sub btn_Read_from_CSV_File_Click(sender As Object, e As EventArgs) Handles btn_Read_from_CSV_File.Click
        Dim CSVOpenDialog As New OpenFileDialog
        CSVOpenDialog.DefaultExt = "csv"
        CSVOpenDialog.Title = "Pressure Build CSV filename"
        CSVOpenDialog.Filter = "Comma-Delimited (.csv)|*.csv|All files|*.*"
        Dim pathstr As String = String.Copy(My.Settings.ReadData_Path)
        ' An empty setting falls back to the application data folder. The chosen file name is
        ' stored for the next open.
        If "" = pathstr Then
            pathstr = Util.ApplicationData_Dir
        End If
        If Directory.Exists(pathstr) Then CSVOpenDialog.InitialDirectory = pathstr
        Dim ans As DialogResult = CSVOpenDialog.ShowDialog
        If ans <> DialogResult.OK Then Exit Sub
        My.Settings.ReadData_Path = CSVOpenDialog.FileName
        ReadCSV(CSVOpenDialog.FileName)
    End Sub

    ''' <summary>
    ''' Reads the laps, build data, fit order and coefficients of a Pressure Build CSV file.
    ''' </summary>
    Public Sub ReadCSV(ByVal fileName As String)
        Dim str As String = Nothing

        Try
            Dim inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
            Dim strm As New IO.StreamReader(fileName)
            str = strm.ReadLine()
            ' The first line must begin with "Pressure Build," as WriteCSV writes it; otherwise
            ' nothing in PBA is changed.
            If str Is Nothing OrElse Len(str) < 15 OrElse str.Substring(0, 15) <> "Pressure Build," Then
                MsgBox("Could not read Pressure Build CSV: " + fileName)
                strm.Close()
                Exit Sub
            End If
            str = strm.ReadLine()
            ' The second line is either "User Build Data" or another marker such as "[Raw_Data]".
            ' The third line, a column header, is skipped.
            Dim UserBuildData As Boolean = (str = "User Build Data")
            str = strm.ReadLine()
            For i As Integer = 0 To 8
                str = strm.ReadLine()
                ' Each of the nine rows is lap,LF,RF,LR,RR. PBA is filled row by row, so a parse
                ' failure or missing line part way through leaves earlier rows already changed
                ' before the error is shown.
                Dim sa = str.Split(","c)
                PBA.Lap_Data(i) = Integer.Parse(sa(0))
                PBA.PB_Data(0, i) = Double.Parse(sa(1), inv)
                PBA.PB_Data(1, i) = Double.Parse(sa(2), inv)
                PBA.PB_Data(2, i) = Double.Parse(sa(3), inv)
                PBA.PB_Data(3, i) = Double.Parse(sa(4), inv)
            Next
            If Not UserBuildData Then
                ' Skips the extra line that precedes the fit-order line. WriteCSV produces it as
                ' the blank line from its vbCrLf prefix.
                str = strm.ReadLine()
            End If
            str = strm.ReadLine()
            Dim sa2 = str.Split("="c)
            ' And binds tighter than OrElse, so the two prefixes are compared only when the line
            ' has at least 8 characters and contains an '='.
            If Len(str) < 8 OrElse UBound(sa2) < 1 OrElse
                str.Substring(0, 8) <> "[Fitted_" And str.Substring(0, 8) <> "Pressure" Then
                MsgBox("Pressure Build CSV without FitOrder: " + str + ControlChars.CrLf +
                       "File: " + fileName)
                strm.Close()
                Exit Sub
            End If

            ' For "[Fitted_Coefficients],FitOrder = 2" the text after '=' is " 2". Integer.Parse
            ' accepts the leading space and gives 2.
            PBA.Fit_Order = Integer.Parse(sa2(1))
            str = strm.ReadLine()
            For t As Integer = 0 To 3
                str = strm.ReadLine()
                Dim sa = str.Split(","c)
                ' Coefficient lines are tire,X^3,X^2,X,C, so columns 1–4 map to powers 3 down to
                ' 0. The tire name in column 0 is not checked.
                PBA.Fit_Coeff(t, 3) = Double.Parse(sa(1), inv)
                PBA.Fit_Coeff(t, 2) = Double.Parse(sa(2), inv)
                PBA.Fit_Coeff(t, 1) = Double.Parse(sa(3), inv)
                PBA.Fit_Coeff(t, 0) = Double.Parse(sa(4), inv)
            Next
            strm.Close()
            Format_PB_Data()
            Format_Fit_Coeff()
            ' Checking a button that was not already checked fires its handler. In data mode, that
            ' handler re-runs PBA_Setup_Data_Points and reformats the coefficients just read.
            If PBA.Fit_Order = 1 Then rbut_1st_Order.Checked = True
            If PBA.Fit_Order = 2 Then rbut_2nd_Order.Checked = True
            If PBA.Fit_Order = 3 Then rbut_3rd_Order.Checked = True
            PBA.RedrawGraph()
        Catch ex As Exception
            ' Any exception, including a line missing at the end of the file, is reported here.
            Util.ShowError("Could not read Pressure Build CSV file: " + fileName, ex)
        End Try
    End Sub

    Private Sub btn_Save_to_CSV_File_Click(sender As Object, e As EventArgs) Handles btn_Save_to_CSV_File.Click
        Dim CSVSaveDialog As New SaveFileDialog
        CSVSaveDialog.DefaultExt = "csv"
        CSVSaveDialog.Title = "Pressure Build CSV filename"
        CSVSaveDialog.Filter = "Comma-Delimited (.csv)|*.csv|All files|*.*"
        CSVSaveDialog.RestoreDirectory = True
        Dim path As String = My.Settings.SaveData_Path
        If "" = path Then
            path = Util.ApplicationData_Dir
        Else
            ' SaveData_Path holds a full file name. It is split into the starting folder and the
            ' suggested file name.
            path = System.IO.Path.GetDirectoryName(path)
        End If
        If Directory.Exists(path) Then CSVSaveDialog.InitialDirectory = path
        CSVSaveDialog.FileName = System.IO.Path.GetFileName(My.Settings.SaveData_Path)
        Dim ans As DialogResult = CSVSaveDialog.ShowDialog
        If ans <> DialogResult.OK Then Exit Sub
        My.Settings.SaveData_Path = CSVSaveDialog.FileName
        WriteCSV(CSVSaveDialog.FileName)
    End Sub

    ''' <summary>
    ''' Writes the build data, fit and fitted values to a Pressure Build CSV file.
    ''' </summary>
    Public Sub WriteCSV(ByVal fileName As String)
        Try
            Dim inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
            Dim Dt As Double
            Dim strm As New IO.StreamWriter(fileName)
            ' ReadCSV checks this first line for the "Pressure Build," prefix.
            strm.WriteLine("Pressure Build, " & Date.Now.ToString("MM/dd/yyyy"))
            strm.WriteLine("[Raw_Data]")
            strm.WriteLine("Lap,LF,RF,LR,RR")
            For i As Integer = 0 To 8
                ' Numbers are written and parsed in the invariant culture, so a decimal comma
                ' never splits a column.
                strm.WriteLine(PBA.Lap_Data(i).ToString() + "," _
                               + PBA.PB_Data(0, i).ToString(inv) + "," _
                               + PBA.PB_Data(1, i).ToString(inv) + "," _
                               + PBA.PB_Data(2, i).ToString(inv) + "," _
                               + PBA.PB_Data(3, i).ToString(inv))
            Next
            ' The vbCrLf prefix writes a blank line first. ReadCSV skips that line before reading
            ' the fit-order line.
            strm.WriteLine(vbCrLf & "[Fitted_Coefficients],FitOrder = " + PBA.Fit_Order.ToString())
            strm.WriteLine("Tire,X^3,X^2,X,C")
            ' The order here matches the X^3,X^2,X,C header: power 3 is written first and the
            ' constant last.
            For i As Integer = 0 To 3
                strm.WriteLine(TireLine.tireAbbreviations(i) + "," _
                               + PBA.Fit_Coeff(i, 3).ToString(inv) + "," _
                               + PBA.Fit_Coeff(i, 2).ToString(inv) + "," _
                               + PBA.Fit_Coeff(i, 1).ToString(inv) + "," _
                               + PBA.Fit_Coeff(i, 0).ToString(inv))
            Next
            ' ReadCSV stops after the coefficients, so this section and the next are written for
            ' reading only.
            strm.WriteLine(vbCrLf + "[Fitted_Data]")
            strm.WriteLine("Lap,LF,RF,LR,RR")
            For i As Integer = 0 To 8
                ' Evaluates the fit at each row's own lap. Rows zeroed by Read_PB_Data are
                ' evaluated at lap 0.
                Dt = PBA.Lap_Data(i)

                strm.WriteLine(Dt.ToString(inv) + "," _
                               + PBA.FittedValue(0, Dt).ToString(inv) + "," _
                               + PBA.FittedValue(1, Dt).ToString(inv) + "," _
                               + PBA.FittedValue(2, Dt).ToString(inv) + "," _
                               + PBA.FittedValue(3, Dt).ToString(inv))
            Next

            strm.WriteLine(vbCrLf + "[Curve_Fits]")
            strm.WriteLine("Lap,LF,RF,LR,RR")

            ' Fixed laps 5, 10, … 45, the same points the build-table button uses.
            Dt = 5
            For i As Integer = 0 To 8
                strm.WriteLine(Dt.ToString(inv) + "," _
                               + PBA.FittedValue(0, Dt).ToString(inv) + "," _
                               + PBA.FittedValue(1, Dt).ToString(inv) + "," _
                               + PBA.FittedValue(2, Dt).ToString(inv) + "," _
                               + PBA.FittedValue(3, Dt).ToString(inv))
                Dt += 5
            Next

            strm.Close()
        Catch ex As Exception
            Util.ShowError("Could not write Pressure Build CSV file: " + fileName, ex)
        End Try
    End Sub

    Private Sub btn_Dump_Fit_Data_Click(sender As Object, e As EventArgs) Handles btn_Dump_Fit_Data.Click
        ' The dump goes to a fixed file name in the application folder, overwritten on each use,
        ' and is then opened with Util.RunProcess.
        Dim FitDumpFileName = Util.GetAppPath() + "\TA_PBA_Dump.txt"
        Dim strm As New StreamWriter(FitDumpFileName)
        Dim j As Integer = 12
        strm.WriteLine("Pressure Build Dump graph points, " & Date.Now.ToString())
        ' Laps take 8 columns and each tire value 12, so the plain-text columns line up.
        strm.WriteLine("Lap".PadRight(8) + "LF".PadRight(j) + "RF".PadRight(j) + "LR".PadRight(j) + "RR")
        Dim lap As Double
        ' The first table uses the lap values returned by PBA.LapArray; the second uses fixed laps
        ' 5 to 45.
        Dim larr = PBA.LapArray()
        For i As Integer = 0 To UBound(larr)
            lap = larr(i)
            strm.WriteLine(lap.ToString().PadRight(8) +
                           Util.dFormat(PBA.FittedValue(0, lap), 6, 1e-10).PadRight(j) +
                           Util.dFormat(PBA.FittedValue(1, lap), 6, 1e-10).PadRight(j) +
                           Util.dFormat(PBA.FittedValue(2, lap), 6, 1e-10).PadRight(j) +
                           Util.dFormat(PBA.FittedValue(3, lap), 6, 1e-10))
        Next

        strm.WriteLine(vbCrLf + "Pressure Build Dump Curve Fit points")
        strm.WriteLine("Lap".PadRight(8) + "LF".PadRight(j) + "RF".PadRight(j) + "LR".PadRight(j) + "RR")
        lap = 5
        For i As Integer = 0 To 8
            strm.WriteLine(lap.ToString().PadRight(8) +
                           Util.dFormat(PBA.FittedValue(0, lap), 6, 1e-10).PadRight(j) +
                           Util.dFormat(PBA.FittedValue(1, lap), 6, 1e-10).PadRight(j) +
                           Util.dFormat(PBA.FittedValue(2, lap), 6, 1e-10).PadRight(j) +
                           Util.dFormat(PBA.FittedValue(3, lap), 6, 1e-10))
            lap += 5
        Next

        strm.Close()
        Util.RunProcess(FitDumpFileName)
    End Sub

    Public Overrides Sub Print_Draw(ByVal g As System.Drawing.Graphics, ByVal bounds As Rectangle)
        ' Only top-level panels are printed: each gets a grey frame, and its child controls are
        ' drawn by CustomPrintDraw at the panel's offset. Buttons and other top-level controls are
        ' left out.
        For Each c As Control In Me.Controls
            If TypeOf c Is VistaButtons.VistaButton Then Continue For
            If TypeOf c Is Panel Then
                Dim boundstemp As Rectangle = New Rectangle(bounds.X + c.Location.X, bounds.Y + c.Location.Y, c.Width, c.Height)
                g.DrawRectangle(Pens.Gray, boundstemp)
                For Each c2 As Control In c.Controls
                    If CustomPrintDraw(g, boundstemp, c2) Then Continue For
                Next
            End If
        Next
    End Sub
    Protected Overrides Function CustomPrintDraw(ByVal g As System.Drawing.Graphics,
                                                 ByVal bounds As Rectangle,
                                                 ByVal c As Control) As Boolean
        If c Is rbut_1st_Order Or c Is rbut_2nd_Order Or c Is rbut_3rd_Order Then
            ' Only the checked order button is printed, as its text at a fixed x of 156 inside the
            ' panel. Unchecked buttons print nothing but still count as handled.
            If (CType(c, RadioButton).Checked) Then g.DrawString(c.Text, c.Font, Brushes.Black, CSng(156 + bounds.X), CSng(5 + bounds.Y + c.Location.Y))

            Return True
        End If
        If TypeOf c Is Label Then
            Dim boundstemp As New Rectangle(bounds.X + c.Location.X, bounds.Y + c.Location.Y, c.Width, c.Height)
            Dim sf As New StringFormat
            ' Only the horizontal part of the label alignment is used. Vertical alignment is
            ' ignored.
            Select Case CType(c, Label).TextAlign
                Case ContentAlignment.BottomLeft, ContentAlignment.MiddleLeft, ContentAlignment.TopLeft
                    sf.Alignment = StringAlignment.Near
                Case ContentAlignment.BottomCenter, ContentAlignment.MiddleCenter, ContentAlignment.TopCenter
                    sf.Alignment = StringAlignment.Center
                Case ContentAlignment.BottomRight, ContentAlignment.MiddleRight, ContentAlignment.TopRight
                    sf.Alignment = StringAlignment.Far
            End Select

            ' The white fill covers anything drawn earlier under the label.
            g.FillRectangle(Brushes.White, boundstemp)
            g.DrawString(c.Text, c.Font, Brushes.Black, boundstemp, sf)
            Return True
        ElseIf TypeOf c Is TextBox OrElse c.GetType.IsSubclassOf(GetType(TextBox)) Then
            Dim tb As TextBox = c
            ' Prints the border and centred text only, 3 pixels lower. The box background colour,
            ' such as red or grey, is not printed.
            If tb.BorderStyle <> BorderStyle.None Then g.DrawRectangle(Pens.Black, New Rectangle(bounds.X + c.Location.X, bounds.Y + c.Location.Y, c.Size.Width, c.Size.Height))
            Dim sf As New StringFormat
            sf.Alignment = StringAlignment.Center
            Using br As New SolidBrush(tb.ForeColor)
                g.DrawString(tb.Text, tb.Font, br, New RectangleF(bounds.X + c.Location.X, bounds.Y + c.Location.Y + 3, c.Size.Width, c.Size.Height), sf)
            End Using
            sf.Dispose()
            Return True
        Else
            ' Any other control type is left to the base printing.
            Return MyBase.CustomPrintDraw(g, bounds, c)
        End If
    End Function

#End Region
End Class
