' Shows a grid of tire pressures and pressure increments per five-lap column for two scenarios,
' lets the user edit them, and pushes each valid edit into the shared PressureBuildAnalysis before
' refreshing the usage labels and the graph. Slots 0 to 3 of the analysis arrays belong to
' scenario 1 and slots 4 to 7 to scenario 2, and both are filled from the same four tire objects.
' PressInc is indexed only by wheel and column, so both scenarios share one set of increments.
' Setup_Form loads the pressure tables, builds the spline, writes the text boxes and binds the
' index arrays. It must finish before Initialized turns True, because the edit and check box
' handlers ignore events until then. Data change events rerun the setup, and the copy button
' raises one itself, while Print_Draw renders panels and labels into a scaled rectangle.
Partial Public Class PressureBuild_SummaryPanel
    Inherits QUASATOR_PrintableControl
    Dim combined As Boolean = True ' assume scenario1 and scenario2 data are combined

    ''' <summary>
    ''' Stores the shared analysis and data and subscribes to data changes; the Disposed handler
    ''' removes the same handler, so the event source stops holding and calling a disposed panel.
    ''' </summary>
    Public Sub New(ByVal cdata As CommonData, ByRef _PBA As PressureBuildAnalysis)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        PBA = _PBA
        common = cdata
        AddHandler common.events.DataChangedEvent, AddressOf DataChange_Handler
    End Sub

    Private Sub PressureBuild_SummaryPanel_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        RemoveHandler common.events.DataChangedEvent, AddressOf DataChange_Handler
    End Sub


    ''' <summary>
    ''' Stays False until Setup_Form has run, so TextChanged events from filling the boxes and early
    ''' check box events do not write back into the analysis; Load also uses it to skip a second
    ''' setup after a data change already did one.
    ''' </summary>
    Dim Initialized As Boolean = False

    ''' <summary>
    ''' Clears Initialized first so the box writes inside Setup_Form are ignored, and passes False
    ''' so the user's starting pressures in initPress survive; when the tire database lacks multiple
    ''' pressures the panel stays uninitialized and its edit handlers do nothing.
    ''' </summary>
    Private Sub DataChange_Handler(ByVal sender As CommonData)

        Initialized = False
        common = sender
        If Not common.Tire_Database.Multiple_PSIs Then Exit Sub
        Setup_Form(False)
        Initialized = True
    End Sub

    ''' <summary>
    ''' Runs setup only if no data change has done it yet, and passes True so each starting pressure
    ''' is seeded from the first entry of that slot's pressure table.
    ''' </summary>
    Private Sub PressureBuild_SummaryPanel_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Initialized Then Exit Sub
        If Not common.Tire_Database.Multiple_PSIs Then Exit Sub
        Setup_Form(True)
        Initialized = True
    End Sub



    ''' <summary>
    ''' Copies each tire's pressure list into PBA.tirePress and rebuilds the spline over them. Both
    ''' callers enter with Initialized False, so it then fills the starting pressure and increment
    ''' boxes and binds the index arrays before refreshing all columns.
    ''' </summary>
    Private Sub Setup_Form(ByVal SetInitPress As Boolean)

        Dim Ti As Integer
        For Ti = 0 To 7
            ' Ti 0 to 3 is scenario 1 and 4 to 7 is scenario 2; Mod 4 makes both read tire objects
            ' 0 to 3, e.g. Ti 6 reads tire 2, the LR wheel.
            Dim T As Integer = Ti Mod 4
            ' load pressures from tire data, assuming all tires have same # 
            Dim TRO As TireObject
            TRO = common.GetTireObject(T)
            If TRO Is Nothing Then
                ' Without a tire object the row is cut to one element, keeping any value already
                ' in slot 0 if the row existed, so later reads of index 0 and UBound still work.
                ReDim Preserve PBA.tirePress(Ti)(0)
            Else
                Dim L As Integer = TRO.PressuresCount
                ' A PressuresCount of N allocates indices 0 to N-1; a count of zero gives an empty
                ' array, and the read of element 0 below needs at least one pressure.
                Dim p(L - 1) As Double
                Dim I As Integer
                For I = 0 To L - 1
                    p(I) = TRO(I)
                Next

                ' The row is resized to exactly the tire's count, so UBound gives the last table
                ' entry that Update_FormData uses as its upper limit.
                ReDim Preserve PBA.tirePress(Ti)(UBound(p))
                For I = 0 To UBound(p)
                    PBA.tirePress(Ti)(I) = p(I)
                Next
            End If

            ' Only the Load path overwrites starting pressures; a data change keeps what the user
            ' typed.
            If SetInitPress Then PBA.initPress(Ti) = PBA.tirePress(Ti)(0)
        Next
        ' Called after all eight rows are filled, so the spline sees the new tables.
        PBA.Setup_Cubic_Spline()


        If Not Initialized Then
            ' Setting Text here fires TextChanged, which returns at once because Initialized is
            ' still False.
            tb_LF_00_press.Text = PBA.initPress(0).ToString("0.0")
            tb_RF_00_press.Text = PBA.initPress(1).ToString("0.0")
            tb_LR_00_press.Text = PBA.initPress(2).ToString("0.0")
            tb_RR_00_press.Text = PBA.initPress(3).ToString("0.0")

            tb2_LF_00_press.Text = PBA.initPress(4).ToString("0.0")
            tb2_RF_00_press.Text = PBA.initPress(5).ToString("0.0")
            tb2_LR_00_press.Text = PBA.initPress(6).ToString("0.0")
            tb2_RR_00_press.Text = PBA.initPress(7).ToString("0.0")

            ' Increment boxes sit at 4*(column-1)+wheel for columns 05 to 45, so 36 of the 40
            ' slots are bound and slots 36 to 39 stay Nothing; delta labels sit at 4*column+wheel
            ' for columns 00 to 45.
            tbox_PB_inc(0) = tb_LF_05_inc
            tbox_PB_inc(1) = tb_RF_05_inc
            tbox_PB_inc(2) = tb_LR_05_inc
            tbox_PB_inc(3) = tb_RR_05_inc
            tbox_PB_inc(4) = tb_LF_10_inc
            tbox_PB_inc(5) = tb_RF_10_inc
            tbox_PB_inc(6) = tb_LR_10_inc
            tbox_PB_inc(7) = tb_RR_10_inc
            tbox_PB_inc(8) = tb_LF_15_inc
            tbox_PB_inc(9) = tb_RF_15_inc
            tbox_PB_inc(10) = tb_LR_15_inc
            tbox_PB_inc(11) = tb_RR_15_inc
            tbox_PB_inc(12) = tb_LF_20_inc
            tbox_PB_inc(13) = tb_RF_20_inc
            tbox_PB_inc(14) = tb_LR_20_inc
            tbox_PB_inc(15) = tb_RR_20_inc
            tbox_PB_inc(16) = tb_LF_25_inc
            tbox_PB_inc(17) = tb_RF_25_inc
            tbox_PB_inc(18) = tb_LR_25_inc
            tbox_PB_inc(19) = tb_RR_25_inc
            tbox_PB_inc(20) = tb_LF_30_inc
            tbox_PB_inc(21) = tb_RF_30_inc
            tbox_PB_inc(22) = tb_LR_30_inc
            tbox_PB_inc(23) = tb_RR_30_inc
            tbox_PB_inc(24) = tb_LF_35_inc
            tbox_PB_inc(25) = tb_RF_35_inc
            tbox_PB_inc(26) = tb_LR_35_inc
            tbox_PB_inc(27) = tb_RR_35_inc
            tbox_PB_inc(28) = tb_LF_40_inc
            tbox_PB_inc(29) = tb_RF_40_inc
            tbox_PB_inc(30) = tb_LR_40_inc
            tbox_PB_inc(31) = tb_RR_40_inc
            tbox_PB_inc(32) = tb_LF_45_inc
            tbox_PB_inc(33) = tb_RF_45_inc
            tbox_PB_inc(34) = tb_LR_45_inc
            tbox_PB_inc(35) = tb_RR_45_inc
            label_Delta(0) = lbl_LF_00_delta
            label_Delta(1) = lbl_RF_00_delta
            label_Delta(2) = lbl_LR_00_delta
            label_Delta(3) = lbl_RR_00_delta
            label_Delta(4) = lbl_LF_05_delta
            label_Delta(5) = lbl_RF_05_delta
            label_Delta(6) = lbl_LR_05_delta
            label_Delta(7) = lbl_RR_05_delta
            label_Delta(8) = lbl_LF_10_delta
            label_Delta(9) = lbl_RF_10_delta
            label_Delta(10) = lbl_LR_10_delta
            label_Delta(11) = lbl_RR_10_delta
            label_Delta(12) = lbl_LF_15_delta
            label_Delta(13) = lbl_RF_15_delta
            label_Delta(14) = lbl_LR_15_delta
            label_Delta(15) = lbl_RR_15_delta
            label_Delta(16) = lbl_LF_20_delta
            label_Delta(17) = lbl_RF_20_delta
            label_Delta(18) = lbl_LR_20_delta
            label_Delta(19) = lbl_RR_20_delta
            label_Delta(20) = lbl_LF_25_delta
            label_Delta(21) = lbl_RF_25_delta
            label_Delta(22) = lbl_LR_25_delta
            label_Delta(23) = lbl_RR_25_delta
            label_Delta(24) = lbl_LF_30_delta
            label_Delta(25) = lbl_RF_30_delta
            label_Delta(26) = lbl_LR_30_delta
            label_Delta(27) = lbl_RR_30_delta
            label_Delta(28) = lbl_LF_35_delta
            label_Delta(29) = lbl_RF_35_delta
            label_Delta(30) = lbl_LR_35_delta
            label_Delta(31) = lbl_RR_35_delta
            label_Delta(32) = lbl_LF_40_delta
            label_Delta(33) = lbl_RF_40_delta
            label_Delta(34) = lbl_LR_40_delta
            label_Delta(35) = lbl_RR_40_delta
            label_Delta(36) = lbl_LF_45_delta
            label_Delta(37) = lbl_RF_45_delta
            label_Delta(38) = lbl_LR_45_delta
            label_Delta(39) = lbl_RR_45_delta
            Dim V As Integer
            Dim T As Integer
            For V = 1 To 9
                For T = 0 To 3
                    ' Column V, wheel T goes to slot 4V+T-4, e.g. V 3 and T 2 fill slot 10,
                    ' tb_LR_15_inc, with PressInc(2, 3); column 0 has no box, so PressInc(T, 0) is
                    ' not shown.
                    tbox_PB_inc(4 * V + T - 4).Text = PBA.PressInc(T, V).ToString("0.0")

                Next
            Next
        End If

        Update_Form_Cols()
    End Sub

    ''' <summary>
    ''' In this class it is used only to write increments out in Setup_Form; edits are routed by box
    ''' name in TextChanged instead.
    ''' </summary>
    Public tbox_PB_inc(39) As TextBox ' 10 pressures * 4 tires
    ''' <summary>
    ''' Indexed like PBA.DeltaLateral, so slot i shows DeltaLateral(i) in Update_Form_Cols.
    ''' </summary>
    Public label_Delta(39) As Label

    ''' <summary>
    ''' Recomputes the lateral usage from the pressures and increments, then shows it in every lap
    ''' column of both scenarios, with the scenario 2 minus scenario 1 deltas.
    ''' </summary>
    Public Sub Update_Form_Cols()
        PBA.Set_Points()
        Dim wheels() As String = {"LF", "RF", "LR", "RR"}
        For V As Integer = 0 To LAP_COLS
            For Each prefix As String In {"lbl_", "lb2_"}
                Dim l(3) As Label
                For T As Integer = 0 To 3
                    ' Labels are found by name through nested controls, e.g. V 3, prefix lb2_ and
                    ' wheel RF look up lb2_RF_15_ratio; a missing name leaves an empty result and
                    ' indexing it throws, so each column up to LAP_COLS needs four labels for each
                    ' prefix.
                    l(T) = CType(Controls.Find(prefix & wheels(T) & "_" & (5 * V).ToString("00") & "_ratio", True)(0), Label)
                Next
                ' Offset 0 selects the scenario 1 slots and 4 the scenario 2 slots in the PBA
                ' arrays.
                Update_FormData(If(prefix = "lbl_", 0, 4), V, l(0), l(1), l(2), l(3))
            Next
        Next
        For i As Integer = 0 To 39
            ' Skips any slot not yet bound, so the method can run before Setup_Form fills
            ' label_Delta.
            If label_Delta(i) IsNot Nothing Then label_Delta(i).Text = PBA.DeltaLateral(i).ToString("0.00") + "%"
        Next
    End Sub
    ''' <summary>
    ''' Fills one scenario's four ratio labels for lap column VCol. Each wheel's pressure is its
    ''' starting pressure plus the increments of columns 0 through VCol. The label shows
    ''' PBA.currUsage for that slot and column, turns pink when the pressure leaves the range of the
    ''' tire's pressure table, and carries the pressure as a tooltip.
    ''' </summary>
    Public Sub Update_FormData(ByVal iT As Integer,
                        ByVal VCol As Integer,
                        ByRef lbl_LF_ratio As Label,
                        ByRef lbl_RF_ratio As Label,
                        ByRef lbl_LR_ratio As Label,
                        ByRef lbl_RR_ratio As Label)

        Dim ratio_label(3) As Label

        Dim Press(3) As Double

        Dim T As Integer
        ratio_label(0) = lbl_LF_ratio
        ratio_label(1) = lbl_RF_ratio
        ratio_label(2) = lbl_LR_ratio
        ratio_label(3) = lbl_RR_ratio

        ' ti picks the PBA slot of the scenario and T the wheel and label; e.g. iT 4 gives ti 4 to
        ' 7 and T 0 to 3.
        For ti = iT To iT + 3
            T = ti Mod 4

            ' Elements 0 and tp of the tire's pressure table bound the range that stays gray.
            Dim tp As Integer = UBound(PBA.tirePress(ti))
            ' set initial press to maximum pressure
            Press(T) = PBA.initPress(ti)

            ' update usage for new col
            Dim V As Integer
            For V = 0 To VCol
                ' Running sum: a starting pressure of 30.0 with increments 0.0, 0.5 and 0.5 for
                ' columns 0 to 2 ends column 2 at 31.0 psi.
                Press(T) += PBA.PressInc(T, V)

                ' Mark cells  with too low or too high pressure
                If Press(T) < PBA.tirePress(ti)(0) Or Press(T) > PBA.tirePress(ti)(tp) Then
                    ' Color, text and tooltip are rewritten on each pass, so only the values for V
                    ' equal to VCol remain; e.g. a table from 28.0 to 34.0 keeps 31.0 gray and
                    ' turns 34.5 pink.
                    ratio_label(T).BackColor = System.Drawing.Color.Pink
                Else
                    ratio_label(T).BackColor = Drawing.Color.LightGray
                End If


                ' Because V ends at VCol, the label is left showing the usage stored for its own
                ' column.
                ratio_label(T).Text = PBA.currUsage(ti)(V).ToString("0.00") + "%"
                TT.SetToolTip(ratio_label(T), Press(T).ToString("0.0") & "psi")

            Next
        Next
    End Sub

    ''' <summary>
    ''' Reads a box as a Double into V and marks it white on success or red when parsing throws; an
    ''' empty box returns False with V and its color untouched. Double.Parse follows the current
    ''' culture's number format.
    ''' </summary>
    Private Function TryParse(ByRef tbox As TextBox, ByRef V As Double) As Boolean

        Try
            Dim v1 As String = tbox.Text

            If Len(v1) = 0 Then
                Return False
            End If

            ' V is assigned only when parsing succeeds, so a bad entry leaves the PBA value at its
            ' last valid number.
            V = Double.Parse(v1)
            tbox.BackColor = System.Drawing.Color.White
            Return True
        Catch ex As Exception
            tbox.BackColor = System.Drawing.Color.Red
            Return False
        End Try
    End Function

    ' when textbox changes, check that value is valid
    Private Sub TextBox_TextChanged(sender As Object, e As EventArgs) _
        Handles tb_LF_00_press.TextChanged,
                    tb_RF_00_press.TextChanged,
                    tb_LR_00_press.TextChanged,
                    tb_RR_00_press.TextChanged,
                    tb2_LF_00_press.TextChanged,
                    tb2_RF_00_press.TextChanged,
                    tb2_LR_00_press.TextChanged,
                    tb2_RR_00_press.TextChanged,
                    tb_LF_05_inc.TextChanged,
                    tb_RF_05_inc.TextChanged,
                    tb_LR_05_inc.TextChanged,
                    tb_RR_05_inc.TextChanged,
                    tb_LF_10_inc.TextChanged,
                    tb_RF_10_inc.TextChanged,
                    tb_LR_10_inc.TextChanged,
                    tb_RR_10_inc.TextChanged,
                    tb_LF_15_inc.TextChanged,
                    tb_RF_15_inc.TextChanged,
                    tb_LR_15_inc.TextChanged,
                    tb_RR_15_inc.TextChanged,
                    tb_LF_20_inc.TextChanged,
                    tb_RF_20_inc.TextChanged,
                    tb_LR_20_inc.TextChanged,
                    tb_RR_20_inc.TextChanged,
                    tb_LF_25_inc.TextChanged,
                    tb_RF_25_inc.TextChanged,
                    tb_LR_25_inc.TextChanged,
                    tb_RR_25_inc.TextChanged,
                    tb_LF_30_inc.TextChanged,
                    tb_RF_30_inc.TextChanged,
                    tb_LR_30_inc.TextChanged,
                    tb_RR_30_inc.TextChanged,
                    tb_LF_35_inc.TextChanged,
                    tb_RF_35_inc.TextChanged,
                    tb_LR_35_inc.TextChanged,
                    tb_RR_35_inc.TextChanged,
                    tb_LF_40_inc.TextChanged,
                    tb_RF_40_inc.TextChanged,
                    tb_LR_40_inc.TextChanged,
                    tb_RR_40_inc.TextChanged,
                    tb_LF_45_inc.TextChanged,
                    tb_RF_45_inc.TextChanged,
                    tb_LR_45_inc.TextChanged,
                    tb_RR_45_inc.TextChanged

        ' Ignores changes made while Setup_Form fills the boxes, so loading values neither writes
        ' back nor redraws.
        If Not Initialized Then Exit Sub
        Dim redrawGraph As Boolean = False
        Dim tbox As TextBox = CType(sender, TextBox)

        ' Each box maps to one PBA element: the 00 press boxes to initPress 0 to 7, and a box for
        ' lap column NN to PressInc(wheel, NN/5), e.g. tb_RR_30_inc to PressInc(3, 6).
        If tbox.Name = "tb_LF_00_press" Then If TryParse(tb_LF_00_press, PBA.initPress(0)) Then redrawGraph = True
        If tbox.Name = "tb_RF_00_press" Then If TryParse(tb_RF_00_press, PBA.initPress(1)) Then redrawGraph = True
        If tbox.Name = "tb_LR_00_press" Then If TryParse(tb_LR_00_press, PBA.initPress(2)) Then redrawGraph = True
        If tbox.Name = "tb_RR_00_press" Then If TryParse(tb_RR_00_press, PBA.initPress(3)) Then redrawGraph = True

        If tbox.Name = "tb2_LF_00_press" Then If TryParse(tb2_LF_00_press, PBA.initPress(4)) Then redrawGraph = True
        If tbox.Name = "tb2_RF_00_press" Then If TryParse(tb2_RF_00_press, PBA.initPress(5)) Then redrawGraph = True
        If tbox.Name = "tb2_LR_00_press" Then If TryParse(tb2_LR_00_press, PBA.initPress(6)) Then redrawGraph = True
        If tbox.Name = "tb2_RR_00_press" Then If TryParse(tb2_RR_00_press, PBA.initPress(7)) Then redrawGraph = True

        ' Increment boxes exist only with the tb_ prefix, so one edit changes the increment used
        ' by both scenarios.
        If tbox.Name = "tb_LF_05_inc" Then If TryParse(tb_LF_05_inc, PBA.PressInc(0, 1)) Then redrawGraph = True
        If tbox.Name = "tb_RF_05_inc" Then If TryParse(tb_RF_05_inc, PBA.PressInc(1, 1)) Then redrawGraph = True
        If tbox.Name = "tb_LR_05_inc" Then If TryParse(tb_LR_05_inc, PBA.PressInc(2, 1)) Then redrawGraph = True
        If tbox.Name = "tb_RR_05_inc" Then If TryParse(tb_RR_05_inc, PBA.PressInc(3, 1)) Then redrawGraph = True

        If tbox.Name = "tb_LF_10_inc" Then If TryParse(tb_LF_10_inc, PBA.PressInc(0, 2)) Then redrawGraph = True
        If tbox.Name = "tb_RF_10_inc" Then If TryParse(tb_RF_10_inc, PBA.PressInc(1, 2)) Then redrawGraph = True
        If tbox.Name = "tb_LR_10_inc" Then If TryParse(tb_LR_10_inc, PBA.PressInc(2, 2)) Then redrawGraph = True
        If tbox.Name = "tb_RR_10_inc" Then If TryParse(tb_RR_10_inc, PBA.PressInc(3, 2)) Then redrawGraph = True

        If tbox.Name = "tb_LF_15_inc" Then If TryParse(tb_LF_15_inc, PBA.PressInc(0, 3)) Then redrawGraph = True
        If tbox.Name = "tb_RF_15_inc" Then If TryParse(tb_RF_15_inc, PBA.PressInc(1, 3)) Then redrawGraph = True
        If tbox.Name = "tb_LR_15_inc" Then If TryParse(tb_LR_15_inc, PBA.PressInc(2, 3)) Then redrawGraph = True
        If tbox.Name = "tb_RR_15_inc" Then If TryParse(tb_RR_15_inc, PBA.PressInc(3, 3)) Then redrawGraph = True

        If tbox.Name = "tb_LF_20_inc" Then If TryParse(tb_LF_20_inc, PBA.PressInc(0, 4)) Then redrawGraph = True
        If tbox.Name = "tb_RF_20_inc" Then If TryParse(tb_RF_20_inc, PBA.PressInc(1, 4)) Then redrawGraph = True
        If tbox.Name = "tb_LR_20_inc" Then If TryParse(tb_LR_20_inc, PBA.PressInc(2, 4)) Then redrawGraph = True
        If tbox.Name = "tb_RR_20_inc" Then If TryParse(tb_RR_20_inc, PBA.PressInc(3, 4)) Then redrawGraph = True

        If tbox.Name = "tb_LF_25_inc" Then If TryParse(tb_LF_25_inc, PBA.PressInc(0, 5)) Then redrawGraph = True
        If tbox.Name = "tb_RF_25_inc" Then If TryParse(tb_RF_25_inc, PBA.PressInc(1, 5)) Then redrawGraph = True
        If tbox.Name = "tb_LR_25_inc" Then If TryParse(tb_LR_25_inc, PBA.PressInc(2, 5)) Then redrawGraph = True
        If tbox.Name = "tb_RR_25_inc" Then If TryParse(tb_RR_25_inc, PBA.PressInc(3, 5)) Then redrawGraph = True

        If tbox.Name = "tb_LF_30_inc" Then If TryParse(tb_LF_30_inc, PBA.PressInc(0, 6)) Then redrawGraph = True
        If tbox.Name = "tb_RF_30_inc" Then If TryParse(tb_RF_30_inc, PBA.PressInc(1, 6)) Then redrawGraph = True
        If tbox.Name = "tb_LR_30_inc" Then If TryParse(tb_LR_30_inc, PBA.PressInc(2, 6)) Then redrawGraph = True
        If tbox.Name = "tb_RR_30_inc" Then If TryParse(tb_RR_30_inc, PBA.PressInc(3, 6)) Then redrawGraph = True

        If tbox.Name = "tb_LF_35_inc" Then If TryParse(tb_LF_35_inc, PBA.PressInc(0, 7)) Then redrawGraph = True
        If tbox.Name = "tb_RF_35_inc" Then If TryParse(tb_RF_35_inc, PBA.PressInc(1, 7)) Then redrawGraph = True
        If tbox.Name = "tb_LR_35_inc" Then If TryParse(tb_LR_35_inc, PBA.PressInc(2, 7)) Then redrawGraph = True
        If tbox.Name = "tb_RR_35_inc" Then If TryParse(tb_RR_35_inc, PBA.PressInc(3, 7)) Then redrawGraph = True

        If tbox.Name = "tb_LF_40_inc" Then If TryParse(tb_LF_40_inc, PBA.PressInc(0, 8)) Then redrawGraph = True
        If tbox.Name = "tb_RF_40_inc" Then If TryParse(tb_RF_40_inc, PBA.PressInc(1, 8)) Then redrawGraph = True
        If tbox.Name = "tb_LR_40_inc" Then If TryParse(tb_LR_40_inc, PBA.PressInc(2, 8)) Then redrawGraph = True
        If tbox.Name = "tb_RR_40_inc" Then If TryParse(tb_RR_40_inc, PBA.PressInc(3, 8)) Then redrawGraph = True

        If tbox.Name = "tb_LF_45_inc" Then If TryParse(tb_LF_45_inc, PBA.PressInc(0, 9)) Then redrawGraph = True
        If tbox.Name = "tb_RF_45_inc" Then If TryParse(tb_RF_45_inc, PBA.PressInc(1, 9)) Then redrawGraph = True
        If tbox.Name = "tb_LR_45_inc" Then If TryParse(tb_LR_45_inc, PBA.PressInc(2, 9)) Then redrawGraph = True
        If tbox.Name = "tb_RR_45_inc" Then If TryParse(tb_RR_45_inc, PBA.PressInc(3, 9)) Then redrawGraph = True

        tbox = Nothing

        ' Labels are refreshed before the graph redraw; an empty or failed parse skips both, and
        ' the display keeps the last valid values.
        If redrawGraph Then
            Update_Form_Cols()
            PBA.RedrawGraph()
        End If
    End Sub

    ' when leaving text box, print text with 1 decimal places
    Private Sub TextBox_Leave(sender As Object, e As EventArgs) _
        Handles tb_LF_00_press.Leave,
                    tb_RF_00_press.Leave,
                    tb_LR_00_press.Leave,
                    tb_RR_00_press.Leave,
                    tb2_LF_00_press.Leave,
                    tb2_RF_00_press.Leave,
                    tb2_LR_00_press.Leave,
                    tb2_RR_00_press.Leave,
                    tb_LF_05_inc.Leave,
                    tb_RF_05_inc.Leave,
                    tb_LR_05_inc.Leave,
                    tb_RR_05_inc.Leave,
                    tb_LF_10_inc.Leave,
                    tb_RF_10_inc.Leave,
                    tb_LR_10_inc.Leave,
                    tb_RR_10_inc.Leave,
                    tb_LF_15_inc.Leave,
                    tb_RF_15_inc.Leave,
                    tb_LR_15_inc.Leave,
                    tb_RR_15_inc.Leave,
                    tb_LF_20_inc.Leave,
                    tb_RF_20_inc.Leave,
                    tb_LR_20_inc.Leave,
                    tb_RR_20_inc.Leave,
                    tb_LF_25_inc.Leave,
                    tb_RF_25_inc.Leave,
                    tb_LR_25_inc.Leave,
                    tb_RR_25_inc.Leave,
                    tb_LF_30_inc.Leave,
                    tb_RF_30_inc.Leave,
                    tb_LR_30_inc.Leave,
                    tb_RR_30_inc.Leave,
                    tb_LF_35_inc.Leave,
                    tb_RF_35_inc.Leave,
                    tb_LR_35_inc.Leave,
                    tb_RR_35_inc.Leave,
                    tb_LF_40_inc.Leave,
                    tb_RF_40_inc.Leave,
                    tb_LR_40_inc.Leave,
                    tb_RR_40_inc.Leave,
                    tb_LF_45_inc.Leave,
                    tb_RF_45_inc.Leave,
                    tb_LR_45_inc.Leave,
                    tb_RR_45_inc.Leave

        ' Empty or unparsable text is left as typed.
        Dim V1 As String = CType(sender, TextBox).Text

        If Len(V1) = 0 Then
            Exit Sub
        End If

        Try
            Dim V As Double
            V = Double.Parse(V1)
            ' Changing Text fires TextChanged, which stores the rounded value, e.g. 31.27 becomes
            ' 31.3 in both the box and PBA.
            CType(sender, TextBox).Text = V.ToString("0.0")
        Catch ex As Exception
        End Try
    End Sub

    ' check box changes
    Private Sub cbox_Include_Scenario1_CheckedChanged(sender As Object, e As EventArgs) Handles cbox_Include_Scenario1.CheckedChanged
        ' Changes before setup are ignored; afterwards the check state is stored in slot 0 and the
        ' graph is redrawn.
        If Not Initialized Then Exit Sub
        PBA.Include_Scenario(0) = cbox_Include_Scenario1.Checked
        PBA.RedrawGraph()
    End Sub
    Private Sub cbox_Include_Scenario2_CheckedChanged(sender As Object, e As EventArgs) Handles cbox_Include_Scenario2.CheckedChanged
        ' Same as scenario 1, but the check state is stored in slot 1.
        If Not Initialized Then Exit Sub
        PBA.Include_Scenario(1) = cbox_Include_Scenario2.Checked
        PBA.RedrawGraph()
    End Sub

    ''' <summary>
    ''' Copies increment columns 1 to 9 into PB_Data columns 0 to 8 with lap marks 5 through 45,
    ''' e.g. V 0 takes PressInc(T, 1) at lap 5. Raising DataChangedEvent also runs this panel's own
    ''' handler, which reloads with Setup_Form(False) and keeps the starting pressures.
    ''' </summary>
    Private Sub btn_Copy_Inputs_to_PB_Click(sender As Object, e As EventArgs) Handles btn_Copy_Inputs_to_PB.Click
        Dim V As Integer
        Dim T As Integer
        For V = 0 To 8
            PBA.Lap_Data(V) = (V + 1) * 5
            For T = 0 To 3
                PBA.PB_Data(T, V) = PBA.PressInc(T, V + 1)
            Next
        Next
        common.events.Raise_DataChangedEvent(common)
    End Sub


    ''' <summary>
    ''' Buttons are skipped. Each panel becomes a gray outline scaled by hScaler and vScaler and
    ''' offset by bounds, and its children are drawn inside that outline by CustomPrintDraw.
    ''' Top-level labels are drawn unless named Label33 or placed at Y 740 or more, and other
    ''' control types are not drawn.
    ''' </summary>
    Public Overrides Sub Print_Draw(ByVal g As System.Drawing.Graphics, bounds As Rectangle)

        For Each Obj As Control In Me.Controls

            If TypeOf (Obj) Is VistaButtons.VistaButton Then
            ElseIf TypeOf (Obj) Is Panel Then
                ' E.g. a panel at X 100 with hScaler 0.5 and bounds.X 20 starts at 70; width and
                ' height scale the same way.
                Dim PR As Rectangle = New Rectangle(bounds.X + CInt(Obj.Location.X * hScaler), bounds.Y + CInt(Obj.Location.Y * vScaler),
                                                   CInt(Obj.Width * hScaler), CInt(Obj.Height * vScaler))
                g.DrawRectangle(System.Drawing.Pens.Gray, PR)
                For Each c As Control In Obj.Controls
                    If Not CustomPrintDraw(g, PR, c) Then

                    End If
                Next ' each Control

            ElseIf TypeOf (Obj) Is Label Then
                Dim Lbl As Label = CType(Obj, Label)

                ' dont print delta labels if >750
                If Not (Lbl.Name = "Label33") AndAlso (Lbl.Location.Y < 740) Then
                    If Not CustomPrintDraw(g, bounds, Lbl) Then

                    End If
                End If
            End If

        Next ' obj in controls

    End Sub
End Class
