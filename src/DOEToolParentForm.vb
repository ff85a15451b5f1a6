' Keeps the state of one loaded experiment design in Shared fields, so every form derived from
' this base sees the same data. OpenFromFile reads that state from a block-structured text file,
' parsing the experiment, factor, model and response blocks in order. It then extracts the
' embedded uuencoded track and PI images through Decode and builds TruckFactors, NominalValues and
' Turns from what it read. SavePref writes user settings line by line. LoadPref reopens the
' experiment named on the preference file's first line and reads the remaining lines back in the
' same order.
Imports System.IO
Imports QUASATOR_tire_loader

Public Class DOEToolParentForm

#Region "Global Variables"

    'Total Buffer Var
    Public Shared _Buffer_size As Integer = 1048576
    Private Const BlockSize As Integer = 100

    'Current File Opened
    Protected Shared CurFileExists As Boolean = False
    Protected Shared CurrentFile As String

    'Content Variables
    Protected Shared TrackMapBMP As System.Drawing.Bitmap
    Protected Shared PIDataBMP As System.Drawing.Bitmap
    ''' <summary>
    ''' Set by OpenFromFile: True when Decode extracted the matching embedded image block, False
    ''' when Decode threw.
    ''' </summary>
    Protected Shared TrackMap_Found, PIData_Found As Boolean

    'Experiment Info
    Protected Shared ScalingFactor As Double = 1
    ''' <summary>
    ''' Twenty note entries; OpenFromFile reads exactly DOEnotes.Length lines after the notes title,
    ''' so resizing this array changes the file layout it expects.
    ''' </summary>
    Protected Shared DOEnotes(19) As String
    Protected Shared ExperimentName As String
    Protected Shared FileLocation As String
    Protected Shared Filename As String
    Protected Shared ModelType As String
    Protected Shared ModelName As String
    Protected Shared SimScript As String
    Protected Shared SimStrategy As String
    Protected Shared DesignType As String
    Protected Shared NumberRuns As Integer
    Protected Shared RunOrder As String
    ''' <summary>
    ''' FactorCount and ResponseCount come from the experiment block; ResponseCount is later reduced
    ''' by the number of constants so it matches the size of Responses.
    ''' </summary>
    Protected Shared FactorCount, ResponseCount, Counter, curFactorindex As Integer
    Protected Shared DateGenerated As String
    Protected Shared InsightVersion As String
    Protected Shared Map As String
    Protected Shared Req As String
    Protected Shared PiDataset As String
    Protected Shared LfOffset As String
    Protected Shared RfOffset As String
    Protected Shared LrOffset As String
    Protected Shared RrOffset As String
    Protected Shared DataSets As ArrayList
    Protected Shared FactorMinHolder As Double
    Protected Shared FactorMaxHolder As Double
    Protected Shared Factors As FactorList
    Protected Shared Responses As ResponseList
    ''' <summary>
    ''' Holds responses whose name contains T0 RIDE; it stays Nothing when the opened file has none.
    ''' </summary>
    Protected Shared Constants As ResponseList
    Protected Shared Turns As String()
    Protected Shared TurnCount As Integer = 0
    ''' <summary>
    ''' One entry per factor, copied from each Factor's Value after a file is opened.
    ''' </summary>
    Protected Shared NominalValues() As Double
    Protected Shared MyModel As Model

    'Calculator
    Private myCalc As DOEToolCalculator

    'Preference Info
    Protected Shared PreferenceFile As String

    'track data from Main Tab
    Protected Shared DataSetsChecked(5) As Integer
    Protected Shared LineGrapherPoints() As PointF
    Protected Shared EntryMidExitPoints() As PointF
    ''' <summary>
    ''' File number LoadPref opened the preference file with; SavePref closes it before deleting and
    ''' rewriting that file.
    ''' </summary>
    Public Shared prefNUM As Integer

    'Manual Graphing Preferences
    Protected Shared mypoint_LineGraph As Integer
    Protected Shared mypoint_BottomGraph As Integer

    ''' <summary>
    ''' When True, SavePref writes the 25-value main tab lines, flags and indexes; LoadPref detects
    ''' their presence from the number of pieces on the second line, not from this flag.
    ''' </summary>
    Protected Shared MainEntered As Boolean
    Protected Shared OneChecked As Boolean
    Protected Shared TwoChecked As Boolean
    Protected Shared ThreeChecked As Boolean
    Protected Shared FourChecked As Boolean
    Protected Shared FiveChecked As Boolean
    Protected Shared FactorIndex As Integer
    Protected Shared ResponseIndex As Integer
    Protected Shared clearing As Boolean
    Protected Shared NumberPoints As Integer
    Protected Shared VehicleIndex As Integer
    ''' <summary>
    ''' Each of these 25-element arrays is saved as one line of 25 values joined by ~.
    ''' </summary>
    Protected Shared vals(24) As String
    Protected Shared practs(24) As String
    Protected Shared Ones(24) As String
    Protected Shared Twos(24) As String
    Protected Shared Threes(24) As String
    Protected Shared Fours(24) As String
    Protected Shared Fives(24) As String

    'Factor Consts
    Protected Shared LastDir_session As String = ""
    ''' <summary>
    ''' Both folders are saved together on one line as session~newDOE.
    ''' </summary>
    Protected Shared LastDir_newDOE As String = ""

    'Turn Variables
    Protected Shared TurnFactorIndex As Integer = 0
    Protected Shared TurnResponseIndex As Integer = 0
    Protected Shared yHighTurn As Double
    Protected Shared yLowTurn As Double
    Protected Shared TurnFactorMinHolder As Double
    Protected Shared TurnFactorMaxHolder As Double
    ''' <summary>
    ''' Default tick counts; the HTicks and VTicks fields below take these values at class
    ''' initialisation, which relies on these declarations coming first, since Shared initialisers
    ''' run in textual order.
    ''' </summary>
    Protected Shared Xdivisions As Integer = 10
    Protected Shared Ydivisions As Integer = 10
    Protected Shared XdivisionsBottom As Integer = 6
    Protected Shared YdivisionsBottom As Integer = 10

    'Analysis Variables
    Protected Shared AnalysisOpen As Boolean = False

    'Analysis Pareto/Side By Side Pots
    Public Shared CustomLineColors(6) As Pen
    ''' <summary>
    ''' Ten entries, one per analysis tab; SavePref writes both arrays on a single line, PageSplits
    ''' first.
    ''' </summary>
    Protected Shared PageSplits() As Integer = {-1, -1, -1, -1, -1, -1, -1, -1, -1, -1} ''tab 1 page is -1.  prev page is 0, etc..
    Protected Shared PageSplits_t() As Integer = {-1, -1, -1, -1, -1, -1, -1, -1, -1, -1} ''tab 1 page is -1.  prev page is 0, etc..

    ''' <summary>
    ''' Ten rows by six columns, the same shape as the three arrays below; preferences store one row
    ''' per line with six ~-separated values.
    ''' </summary>
    Protected Shared G_type(9, 5) As AnalysisGraph
    Protected Shared paretoIndexes(9, 5) As Integer
    Protected Shared paretoResponseNames(9, 5) As String
    Protected Shared setIndexes(9, 5) As Integer
    ''' <summary>
    ''' Ten names saved on one line joined by ~.
    ''' </summary>
    Protected Shared TabNames(9) As String

    'Page split positions
    Protected Shared Split As Integer
    Protected Shared split_t As Integer
    Protected Shared Split0 As PointF
    Protected Shared Split0_t As PointF
    Protected Shared Yinc1 As Double
    Protected Shared Split0_2 As PointF
    Protected Shared Split0_2_t As PointF
    Protected Shared Yinc2 As Double
    Protected Shared Split0_3 As PointF
    Protected Shared Split0_3_t As PointF
    Protected Shared Yinc3 As Double
    Protected Shared Split0_4 As PointF
    Protected Shared Split0_4_t As PointF
    Protected Shared Yinc4 As Double
    Protected Shared Split0_5 As PointF
    Protected Shared Split0_5_t As PointF
    Protected Shared Yinc5 As Double
    Protected Shared Split0_6 As PointF
    Protected Shared Split0_6_t As PointF
    Protected Shared Yinc6 As Double
    Protected Shared Split0_7 As PointF
    Protected Shared Split0_7_t As PointF
    Protected Shared Yinc7 As Double
    Protected Shared Split0_8 As PointF
    Protected Shared Split0_8_t As PointF
    Protected Shared Yinc8 As Double
    Protected Shared Split0_9 As PointF
    Protected Shared Split0_9_t As PointF
    Protected Shared Yinc9 As Double
    Protected Shared Split0_10 As PointF
    Protected Shared Split0_10_t As PointF
    Protected Shared Yinc10 As Double

    'Track changes between PanelTabChanged events
    Protected Shared SinglePareto As Boolean = False


    'Substitute for checks = {Ones.checked...}
    Protected Shared checks(24) As Boolean
    Protected Shared equalIndexes(5) As Integer

    ''HTicksTop and HTicksTopHolder were added
    'So that xhigh can always access its original value

    'GRAPH SIZING
    'Part One
    Protected Shared HTicksTop As Integer = Xdivisions
    Protected Shared VTicksTop As Integer = Ydivisions
    Protected Shared HTicksTopHolder As Integer = Xdivisions
    Protected Shared VTicksTopHolder As Integer = Ydivisions

    'Save Analysis Variables
    Protected Shared EqualFactorsEntered As Boolean

    ''ParetosEntered serves to keep track of whether pareto variables have been initialized
    Protected Shared ParetosEntered As Boolean
    Protected Shared GraphLocation 'recorded in Tab_Analysis
    Protected Shared MatrixPos As Point
    'Panel dictionary
    Protected Shared pageBypnl As Hashtable
    'Setting HashTable
    Protected Shared graphNumBypnl As Hashtable

    'NumberFactors and colors moved here
    Protected Shared NumberFactors As Integer
    Protected Shared PositiveColor As Color
    Protected Shared NegativeColor As Color

    'Scale variables.
    Public Shared screenWidthRatio As Double
    Public Shared screenHeightRatio As Double
    Private scaleRatio As Double
    ''' <summary>
    ''' numFonts, fontSizes and index serve the three recursive font walks below; index is a shared
    ''' cursor that each walk advances once per control.
    ''' </summary>
    Private numFonts As Integer
    Private fontSizes() As Double
    Private index As Integer

#End Region

#Region "Analysis Tab Globals"

    'Graph Part One
    Protected Shared HMinTop As Double
    Protected Shared HMaxTop As Double
    Protected Shared VMinTop As Double
    Protected Shared VMaxTop As Double
    Protected Shared VMinBottom As Double
    Protected Shared VMaxBottom As Double
    Protected Shared VTicksBottom As Integer
    Protected Shared HIncrimentTop As Double
    Protected Shared VIncrimentTop As Double
    Protected Shared VIncrimentBottom As Double
    Protected Shared HincrimentBottom As Double

    Public xInc As Double
    Public yInc As Double
    Public xIncBottom As Double
    Public yIncBottom As Double

    Protected Shared HMinTopHolder As Double
    Protected Shared HMaxTopHolder As Double
    Protected Shared VMinTopHolder As Double
    Protected Shared VMaxTopHolder As Double
    Protected Shared VMinBottomHolder As Double
    Protected Shared VMaxBottomHolder As Double

    Protected Shared ManualMinMax As Boolean
    Protected Shared xHighBottom As Double
    Protected Shared xLowBottom As Double
    Protected Shared yHighBottom As Double
    Protected Shared yLowBottom As Double

    'GRAPH SIZING
    Protected Shared VTicksBottomHolder As Integer
    Protected Shared HIncrimentTopHolder As Double
    Protected Shared VIncrimentTopHolder As Double
    Protected Shared VIncrimentBottomHolder As Double
    Protected Shared HincrimentBottomHolder As Double


    'GRAPH SIZING CUSTOMIZED PART ONE
    Protected Shared HMinTopCustomized As Boolean
    Protected Shared HMaxTopCustomized As Boolean
    Protected Shared VMinTopCustomized As Boolean
    Protected Shared VMaxTopCustomized As Boolean
    Protected Shared VMinBottomCustomized As Boolean
    Protected Shared VMaxBottomCustomized As Boolean
    Protected Shared HTicksTopCustomized As Boolean
    Protected Shared VTicksTopCustomized As Boolean
    Protected Shared VTicksBottomCustomized As Boolean
    Protected Shared HIncrimentTopCustomized As Boolean
    Protected Shared VIncrimentTopCustomized As Boolean
    Protected Shared VIncrimentBottomCustomized As Boolean
    Protected Shared HIncrimentBottomCustomized As Boolean


    'TurnGraphs (Vert_Load_F-Z) Y-axis scale data
    Protected Shared HMinTopTurn As Double
    Protected Shared HMaxTopTurn As Double
    Protected Shared VMinTopTurn As Double
    Protected Shared VMaxTopTurn As Double
    Protected Shared VMinBottomTurn As Double
    Protected Shared VMaxBottomTurn As Double
    Protected Shared VTicksBottomTurn As Integer
    Protected Shared HIncrimentTopTurn As Double
    Protected Shared VIncrimentTopTurn As Double
    Protected Shared VIncrimentBottomTurn As Double
    Protected Shared HincrimentBottomTurn As Double

    Protected Shared HMinTopHolderTurn As Double
    Protected Shared HMaxTopHolderTurn As Double
    Protected Shared VMinTopHolderTurn As Double
    Protected Shared VMaxTopHolderTurn As Double
    Protected Shared VMinBottomHolderTurn As Double
    Protected Shared VMaxBottomHolderTurn As Double
    Protected Shared VTicksBottomHolderTurn As Integer
    Protected Shared HIncrimentTopHolderTurn As Double
    Protected Shared VIncrimentTopHolderTurn As Double
    Protected Shared VIncrimentBottomHolderTurn As Double
    Protected Shared HincrimentBottomHolderTurn As Double


    'GRAPH SIZING
    Protected Shared HTicksTopTurn As Integer = Xdivisions
    Protected Shared VTicksTopTurn As Integer = Ydivisions
    Protected Shared HTicksTopHolderTurn As Integer = Xdivisions
    Protected Shared VTicksTopHolderTurn As Integer = Ydivisions

    'TRUCK (Vert_Load_LF and Load_Sens_Front-Rear Y-axis data)
    Protected Shared TurnGraphReady As Boolean = False
    Protected Shared TurnCurFactorIndex As Object = 0
    Protected Shared TCcounter As Integer = 0
    ''' <summary>
    ''' Five slots filled by MakeTruckFactorArray with factor indexes for the five named truck
    ''' factors, or -1 when a factor is absent.
    ''' </summary>
    Protected Shared TruckFactors(4) As Integer

    'TURNING THE CUSTOMIZATION ON/OFF
    Protected Shared HMinTopTCust As Boolean
    Protected Shared HMaxTopTCust As Boolean
    Protected Shared VMinTopTCust As Boolean
    Protected Shared VMaxTopTCust As Boolean
    Protected Shared VMinBottomTCust As Boolean
    Protected Shared VMaxBottomTCust As Boolean
    Protected Shared HTicksTopTCust As Boolean
    Protected Shared VTicksTopTCust As Boolean
    Protected Shared VTicksTBottomCust As Boolean
    Protected Shared HIncrimentTopTCust As Boolean
    Protected Shared VIncrimentTopTCust As Boolean
    Protected Shared VIncrimentBottomTCust As Boolean
    Protected Shared HIncrimentBottomTCust As Boolean

#End Region

#Region "Constructor"
    Public Sub New()
    End Sub
#End Region


#Region "Scale Fonts"

    'Controls passed will be scaled according to screen display ratios.
    Private Sub GetNumberOfFontsIn(ByRef myCollection As Control.ControlCollection)
        ' Counts every control in the tree depth-first, adding one to numFonts per control and
        ' recursing into its children; numFonts is not reset here, so the caller must zero it
        ' first. Example: a form with a panel holding two buttons adds three.
        For x As Integer = 0 To myCollection.Count - 1
            Me.numFonts += 1
            GetNumberOfFontsIn(myCollection(x).Controls)
        Next
    End Sub

    ''' <summary>
    ''' Records each control's font size in the same depth-first order the count used, storing at
    ''' index and advancing it; fontSizes must already hold at least numFonts entries and index must
    ''' start at 0, or the writes run past the array.
    ''' </summary>
    Private Sub CreateFontSizeArrayFrom(ByRef myCollection As Control.ControlCollection)
        For x As Integer = 0 To myCollection.Count - 1
            fontSizes(index) = myCollection(x).Font.Size
            index += 1
            CreateFontSizeArrayFrom(myCollection(x).Controls)
        Next
    End Sub

    ''' <summary>
    ''' Walks the tree in the same order again, with index reset to 0, multiplying a control's font
    ''' size by scaleRatio only when the size still equals the recorded one. A child whose font
    ''' follows its parent's has already grown when the parent was scaled, so the equality test
    ''' keeps it from being scaled twice. Example: with scaleRatio 1.25 an 8-point label becomes 10
    ''' points.
    ''' </summary>
    Private Sub ScaleTextForControlsIn(ByRef myCollection As Control.ControlCollection)
        For x As Integer = 0 To myCollection.Count - 1
            If (myCollection(x).Font.Size = fontSizes(index)) Then
                myCollection(x).Font = New Font(myCollection(x).Font.FontFamily, CSng(myCollection(x).Font.Size * Me.scaleRatio), myCollection(x).Font.Style, myCollection(x).Font.Unit)
            End If
            index += 1
            ScaleTextForControlsIn(myCollection(x).Controls)
        Next
    End Sub

#End Region


#Region "Methods"

    Private Sub createTrackmap(ByVal bytes() As Byte)
        Dim newStream As New FileStream("C:\Temp.bmp", FileMode.Create, FileAccess.ReadWrite)

        For x = 0 To bytes.Length - 1
            newStream.WriteByte(bytes(x))
        Next
        Dim testmap As New Bitmap(newStream)
    End Sub

    ''' <summary>
    ''' Decodes with ASCII, so any byte above 127 becomes a question mark in the result.
    ''' </summary>
    Public Shared Function ByteArrayToStr(ByVal bytes() As Byte) As String
        Dim enc As New System.Text.ASCIIEncoding()
        Dim str As String
        str = enc.GetString(bytes)
        Return str
    End Function

    ''' <summary>
    ''' Encodes with ASCII; characters outside 0-127 become the byte for a question mark, so a round
    ''' trip through ByteArrayToStr is exact only for plain ASCII text.
    ''' </summary>
    Public Shared Function StrToByteArray(ByVal str As String) As Byte()
        Dim enc As New System.Text.ASCIIEncoding()
        Return enc.GetBytes(str)
    End Function

    ''' <summary>
    ''' Parses a comma-separated list of decimal numbers into bytes, returning an array with exactly
    ''' one entry per item; the first ReDim shrinks any longer array passed in, so its old contents
    ''' past the list length are lost. A value outside 0-255 or a blank item makes Byte.Parse throw.
    ''' Example: "7,255" gives {7, 255}.
    ''' </summary>
    Private Shared Function AddBytes(ByVal bytes() As Byte, ByVal str As String) As Byte()
        Dim myBytes() As String = str.Split(",")
        For x = 0 To myBytes.Length - 1
            ReDim Preserve bytes(x)
            bytes(x) = Byte.Parse(myBytes(x))
        Next
        Return bytes
    End Function

    Private Shared Function RemoveWhiteSpace(ByVal str As String) As String
        ' Removes only space characters, not tabs; OpenFromFile uses it so block marker lines
        ' match however their words are spaced, e.g. "% Factor Information Block" lowers to
        ' %factorinformationblock.
        Return str.Replace(" ", "")
    End Function


    ''' <summary>
    ''' Empty here; derived forms may override it.
    ''' </summary>
    Protected Overridable Sub GetPreferences()

    End Sub

    Protected Shared Function OpenFromFile(ByVal fileToOpen As String) As Boolean
        ' Returns False when the file is missing or any line fails to read or parse, and True once
        ' the experiment is loaded. FileLocation is set before the existence check, so it names
        ' the requested path even on failure, and fields assigned before a parse error keep their
        ' new values.
        FileLocation = fileToOpen
        If Not IO.File.Exists(fileToOpen) Then Return False
        ' FreeFile gives the next unused number for the FileOpen and LineInput calls; both the
        ' error path and the normal path below close it.
        Dim myNum As Integer = FreeFile()
        Try
            FileOpen(myNum, fileToOpen, OpenMode.Input)

            ' Default pens for the six plotted series; LoadPref replaces them with saved colours
            ' afterwards.
            CustomLineColors(0) = New Pen(Color.SteelBlue)
            CustomLineColors(1) = New Pen(Color.Green)
            CustomLineColors(2) = New Pen(Color.Red)
            CustomLineColors(3) = New Pen(Color.Orange)
            CustomLineColors(4) = New Pen(Color.Purple)
            CustomLineColors(5) = New Pen(Color.Brown)

            ' Tab page splits return to -1 only when no Default.dtp project exists under the
            ' current directory; otherwise the values already in memory are kept.
            If Not IO.File.Exists(CurDir() + "\Projects\Default.dtp") Then
                PageSplits(0) = -1
                PageSplits(1) = -1
                PageSplits(2) = -1
                PageSplits(3) = -1
                PageSplits(4) = -1
                PageSplits(5) = -1
                PageSplits(6) = -1
                PageSplits(7) = -1
                PageSplits(8) = -1
                PageSplits(9) = -1
            End If


            Dim curLine As String
            ' Skips everything before the experiment block marker; if the marker never appears,
            ' LineInput eventually throws at end of file and the Catch returns False.
            curLine = LineInput(myNum)
            Do While RemoveWhiteSpace(curLine).ToLower <> "%experimentinformationblock"
                curLine = LineInput(myNum)
            Loop
            LineInput(myNum) 'Skip The Title Line
            ' The next thirteen values are read strictly in this order, one per line, each passed
            ' through Factor.Strip; the three counts must parse as integers.
            ExperimentName = Factor.Strip(LineInput(myNum))
            Filename = Factor.Strip(LineInput(myNum))
            ModelType = Factor.Strip(LineInput(myNum))
            ModelName = Factor.Strip(LineInput(myNum))
            SimScript = Factor.Strip(LineInput(myNum))
            SimStrategy = Factor.Strip(LineInput(myNum))
            DesignType = Factor.Strip(LineInput(myNum))
            NumberRuns = Integer.Parse(Factor.Strip(LineInput(myNum)))
            RunOrder = Factor.Strip(LineInput(myNum))
            FactorCount = Integer.Parse(Factor.Strip(LineInput(myNum)))
            ResponseCount = Integer.Parse(Factor.Strip(LineInput(myNum)))
            DateGenerated = Factor.Strip(LineInput(myNum))
            InsightVersion = Factor.Strip(LineInput(myNum))
            ' A non-empty line here means the seven optional track and PI fields follow; an empty
            ' line means they are absent and this line is already the block's terminating blank.
            curLine = LineInput(myNum)

            If curLine <> "" Then
                Map = Factor.Strip(curLine)
                Req = Factor.Strip(LineInput(myNum))
                PiDataset = Factor.Strip(LineInput(myNum))
                LfOffset = Factor.Strip(LineInput(myNum))
                RfOffset = Factor.Strip(LineInput(myNum))
                LrOffset = Factor.Strip(LineInput(myNum))
                RrOffset = Factor.Strip(LineInput(myNum))
                curLine = LineInput(myNum) 'The blank line that ends these fields
            End If


            'READ THE DOE NOTES
            ' When present, the notes marker is the line after the header's blank line. A title
            ' line follows it, then exactly one line per DOEnotes entry. Without the marker, the
            ' search below starts from this line.
            curLine = LineInput(myNum)

            ' With the notes block present, the marker, a title line and twenty note lines are
            ' consumed, and curLine then holds the title line, so the search below starts reading
            ' after the last note.
            If RemoveWhiteSpace(curLine).ToLower = "%doenotesblock" Then
                curLine = LineInput(myNum)

                For x As Integer = 0 To DOEnotes.Length - 1
                    DOEnotes(x) = Factor.Strip(LineInput(myNum))
                Next
            End If

            ' Skips any lines up to the factor marker.
            Do While RemoveWhiteSpace(curLine).ToLower <> "%factorinformationblock"
                curLine = LineInput(myNum)
            Loop

            LineInput(myNum) 'Skip The Title Line
            LineInput(myNum) 'Skip the Ordering
            Factors = New FactorList
            Dim i As Integer
            ' Each factor takes ten lines: four text fields, four numbers parsed with Double.Parse
            ' under the current culture, one more text field, and a trailing identifier line that
            ' is discarded. Arguments are evaluated left to right, so the LineInput calls inside
            ' the constructor call consume lines in field order.
            For i = 0 To FactorCount - 1
                Dim curFac As New Factor(Factor.Strip(LineInput(myNum)), Factor.Strip(LineInput(myNum)), Factor.Strip(LineInput(myNum)), Factor.Strip(LineInput(myNum)), _
                                         Double.Parse(Factor.Strip(LineInput(myNum))), Double.Parse(Factor.Strip(LineInput(myNum))), Double.Parse(Factor.Strip(LineInput(myNum))), Double.Parse(Factor.Strip(LineInput(myNum))), Factor.Strip(LineInput(myNum)))
                Factors.Add(curFac)
                LineInput(myNum) 'This identifier is totally redundant in an saved .dtp file.
            Next

            curLine = LineInput(myNum)
            Do While RemoveWhiteSpace(curLine).ToLower <> "%modelinformationblock"
                curLine = LineInput(myNum)
            Loop

            ' Skips the two lines that follow the model marker before the coefficients.
            LineInput(myNum)
            LineInput(myNum)


            ' Coefficient lines are collected until one ends with a semicolon, and that last line
            ' is kept too. Example: lines a, b and c; give three coefficients. An empty line makes
            ' curLine(curLine.Length - 1) throw, which ends the load with False.
            Dim coeffs() As String
            i = 0
            curLine = LineInput(myNum)
            Do While curLine(curLine.Length - 1) <> ";"
                ReDim Preserve coeffs(i)
                coeffs(i) = Model.Strip(curLine)
                i += 1
                curLine = LineInput(myNum)
            Loop
            ReDim Preserve coeffs(i)
            coeffs(i) = Model.Strip(curLine)


            MyModel = New Model(coeffs)


            curLine = LineInput(myNum)
            Do While RemoveWhiteSpace(curLine).ToLower <> "%responseinformationblock"
                curLine = LineInput(myNum)
            Loop

            Responses = New ResponseList
            Constants = Nothing 'Only this file's constants are subtracted from ResponseCount below

            ' Each response is a title, five single-line fields, a statistics line split by
            ' Response.StripStats into at least four numbers, a skipped descriptor, and data that
            ' may span lines until one ends with a semicolon; those data lines are joined without
            ' separators before Response.Strip.
            For i = 0 To ResponseCount - 1
                LineInput(myNum) 'Title
                Dim name As String = Factor.Strip(LineInput(myNum))
                Dim dType As String = Factor.Strip(LineInput(myNum))
                Dim units As String = Factor.Strip(LineInput(myNum))
                Dim accType As String = Factor.Strip(LineInput(myNum))
                Dim idealState As Integer = Integer.Parse(Factor.Strip(LineInput(myNum)))
                Dim preferences() As String = Response.StripStats(LineInput(myNum))
                LineInput(myNum) 'Skip descriptor
                Dim curs As String = LineInput(myNum)
                Do While curs(curs.Length - 1) <> ";"
                    curs &= LineInput(myNum)
                Loop
                ' Names containing T0 RIDE in any letter case go to Constants instead of
                ' Responses, so Responses keeps only the other entries, in file order.
                If name.ToUpper.IndexOf("T0 RIDE") > -1 Then
                    If Constants Is Nothing Then Constants = New ResponseList
                    Constants.Add(New Response(name, dType, units, accType, idealState, Double.Parse(preferences(0)), Double.Parse(preferences(1)), Double.Parse(preferences(2)), Double.Parse(preferences(3)), Response.Strip(curs)))
                Else
                    Responses.Add(New Response(name, dType, units, accType, idealState, Double.Parse(preferences(0)), Double.Parse(preferences(1)), Double.Parse(preferences(2)), Double.Parse(preferences(3)), Response.Strip(curs)))
                End If
            Next

        Catch e As Exception
            ' Any read or parse failure closes the file and reports False; the image extraction
            ' and derived arrays below are then skipped.
            FileClose(myNum)
            Return False
        End Try

        'adjust the response count to remove constants
        If Not Constants Is Nothing Then
            ' Reducing ResponseCount keeps loops such as CreateTurnArray, which index Responses
            ' from 0 to ResponseCount - 1, inside the list. Example: 12 responses of which 2 are
            ' T0 RIDE constants leave ResponseCount 10 and Responses holding 10.
            ResponseCount -= Constants.Count
        End If


        ' The experiment file is closed before Decode opens it again as a stream.
        FileClose(myNum)

        Try
            ' The flag is set first and cleared in the Catch, so it is True only when Decode
            ' returned without throwing; output goes into the current directory.
            TrackMap_Found = True
            Decode(FileLocation, CurDir, 0)
        Catch trackEx As Exception
            TrackMap_Found = False
        End Try

        ' A TrackMap.jpg left in the current directory by an earlier load is removed when this
        ' file has no track image.
        If IO.File.Exists(CurDir() + "\TrackMap.jpg") And Not TrackMap_Found Then
            IO.File.Delete(CurDir() + "\TrackMap.jpg")
        End If

        ' Same sequence for the PI image, using block 1.
        Try
            PIData_Found = True
            Decode(FileLocation, CurDir, 1)
        Catch PIEx As Exception
            PIData_Found = False
        End Try

        If IO.File.Exists(CurDir() + "\PiData.jpg") And Not PIData_Found Then
            IO.File.Delete(CurDir() + "\PiData.jpg")
        End If

        'Get the Nominal values
        Dim nomX As Integer = 0
        ' TruckFactors is rebuilt from the new factor list, then NominalValues is resized to
        ' FactorCount entries, each copied from its factor's Value.
        MakeTruckFactorArray()
        ReDim NominalValues(FactorCount - 1)
        Do While nomX <= (FactorCount - 1)
            NominalValues(nomX) = Factors(nomX).Value
            nomX += 1
        Loop

        ' CreateTurnArray reads Responses with the already reduced ResponseCount.
        CreateTurnArray()
        Return True
    End Function
    Protected Shared Sub SavePref()
        ' Rewrites the preference file in the exact line order LoadPref reads: experiment path,
        ' optional main tab lines, pareto data, equal factor data, six pen colours, three blocks
        ' of ten graph rows, page splits, tab names, last folders and vehicle index. Any exception
        ' closes the file and stops writing; because the old file was deleted first, the file then
        ' holds only the lines written up to that point.
        Dim myNum As Integer = FreeFile()
        Try
            ' Releases the number LoadPref opened the file with, so the file can be deleted and
            ' recreated.
            FileClose(prefNUM)
            If IO.File.Exists(PreferenceFile) Then IO.File.Delete(PreferenceFile)
            FileOpen(myNum, PreferenceFile, OpenMode.Output)

            ' With no experiment loaded, the recreated file is left empty.
            If FileLocation = vbNullString Then
                FileClose(myNum)
                Exit Sub
            End If

            PrintLine(myNum, FileLocation)

            Dim j As Integer
            ' Main tab block: vals, practs, then each of the five flag-and-values pairs, then
            ' three integers; each array line holds 25 values joined by ~ with no trailing
            ' separator.
            If MainEntered Then

                Dim strin As String = ""
                For j = 0 To 23
                    strin = strin & vals(j) & "~"
                Next j
                strin = strin & vals(24)
                PrintLine(myNum, strin)

                strin = ""
                For j = 0 To 23
                    strin = strin & practs(j) & "~"
                Next j
                strin = strin & practs(24)
                PrintLine(myNum, strin)

                PrintLine(myNum, OneChecked)
                strin = ""
                For j = 0 To 23
                    strin = strin & Ones(j) & "~"
                Next j
                strin = strin & Ones(24)
                PrintLine(myNum, strin)

                PrintLine(myNum, TwoChecked)
                strin = ""
                For j = 0 To 23
                    strin = strin & Twos(j) & "~"
                Next j
                strin = strin & Twos(24)
                PrintLine(myNum, strin)

                PrintLine(myNum, ThreeChecked)
                strin = ""
                For j = 0 To 23
                    strin = strin & Threes(j) & "~"
                Next j
                strin = strin & Threes(24)
                PrintLine(myNum, strin)


                PrintLine(myNum, FourChecked)
                strin = ""
                For j = 0 To 23
                    strin = strin & Fours(j) & "~"
                Next j
                strin = strin & Fours(24)
                PrintLine(myNum, strin)

                PrintLine(myNum, FiveChecked)
                strin = ""
                For j = 0 To 23
                    strin = strin & Fives(j) & "~"
                Next j
                strin = strin & Fives(24)
                PrintLine(myNum, strin)

                PrintLine(myNum, FactorIndex)
                PrintLine(myNum, ResponseIndex)
                PrintLine(myNum, NumberPoints)
            End If

            ' This flag line is always written; when the main tab block is absent it is the second
            ' line of the file, which is how LoadPref tells the two layouts apart.
            PrintLine(myNum, ParetosEntered)
            If ParetosEntered Then
                ''printing pareto's/set titles
                Dim i As Integer = 0
                ' Ten lines of names, each with six values all followed by ~, so splitting gives
                ' seven pieces with an empty last one.
                For i = 0 To 9
                    Dim str As String = ""
                    j = 0
                    Do While j < 6
                        str &= paretoResponseNames(i, j).ToString & "~"
                        j += 1
                    Loop
                    PrintLine(myNum, str)
                Next
                ''printing pareto's/set indexes
                For i = 0 To 9
                    ' Each index line carries the six values followed by column 5 once more
                    ' without a separator, e.g. 3~1~-1~-1~-1~4~4; LoadPref reads only the first
                    ' six pieces.
                    Dim str As String = ""
                    j = 0
                    Do While j < 6
                        str &= setIndexes(i, j).ToString & "~"
                        j += 1
                    Loop
                    str &= setIndexes(i, 5).ToString
                    PrintLine(myNum, str)
                Next


                ' Colours are stored as red~green~blue decimal components; alpha is not kept, so
                ' reloaded colours are opaque.
                PrintLine(myNum, PositiveColor.R & "~" & PositiveColor.G & "~" & PositiveColor.B)
                PrintLine(myNum, NegativeColor.R & "~" & NegativeColor.G & "~" & NegativeColor.B)
                PrintLine(myNum, NumberFactors)
            End If

            PrintLine(myNum, EqualFactorsEntered)
            If EqualFactorsEntered Then
                Dim i As Integer

                For i = 0 To 24
                    PrintLine(myNum, checks(i).ToString)
                Next

                For i = 0 To 5
                    PrintLine(myNum, equalIndexes(i).ToString)
                Next
            End If

            ' Six pen colours, one per line, each component followed by ~.
            For j = 0 To 5
                Dim str1 As String = ""
                Dim rVal As Byte = CustomLineColors(j).Color.R
                Dim gVal As Byte = CustomLineColors(j).Color.G
                Dim bVal As Byte = CustomLineColors(j).Color.B

                str1 = str1 & rVal & "~"
                str1 = str1 & gVal & "~"
                str1 = str1 & bVal & "~"

                PrintLine(myNum, str1)
            Next

            Dim k As Integer
            ' Graph type, low x and high x for all ten rows of G_type, one row per line in three
            ' consecutive blocks; the x limits go through Util.dFormat first.
            For j = 0 To 9
                Dim str1 As String = ""
                For k = 0 To 5
                    str1 &= G_type(j, k).graphtype.ToString & "~"
                Next
                PrintLine(myNum, str1)
            Next
            For j = 0 To 9
                Dim str1 As String = ""
                For k = 0 To 5
                    str1 &= Util.dFormat(G_type(j, k).xlow, 4, 0).ToString & "~"
                Next
                PrintLine(myNum, str1)
            Next
            For j = 0 To 9
                Dim str1 As String = ""
                For k = 0 To 5
                    str1 &= Util.dFormat(G_type(j, k).xhigh, 4, 0).ToString & "~"
                Next
                PrintLine(myNum, str1)
            Next

            ' All twenty page splits on one line, PageSplits first, each followed by ~.
            Dim str2 As String = ""
            For k = 0 To 9
                str2 &= PageSplits(k) & "~"
            Next
            For k = 0 To 9
                str2 &= PageSplits_t(k) & "~"
            Next
            PrintLine(myNum, str2)

            str2 = ""
            str2 = TabNames(0) & "~" & TabNames(1) & "~" & _
                   TabNames(2) & "~" & TabNames(3) & "~" & _
                   TabNames(4) & "~" & TabNames(5) & "~" & _
                   TabNames(6) & "~" & TabNames(7) & "~" & _
                   TabNames(8) & "~" & TabNames(9)
            PrintLine(myNum, str2)


            ' Both folders share one line; an empty newDOE folder still leaves the ~, so LoadPref
            ' sees two pieces.
            Dim str3 As String = LastDir_session & "~" & LastDir_newDOE
            PrintLine(myNum, str3)

            ' The Integer converts to String implicitly.
            Dim str4 As String = VehicleIndex
            PrintLine(myNum, str4)


            FileClose(myNum)

        Catch ex As Exception
            FileClose(myNum)
        End Try
    End Sub

    Protected Shared Function LoadPref() As Boolean
        ' Opens the preference file, loads the experiment it names and restores each saved setting
        ' in SavePref's order, returning False only when the vehicle index line cannot be read.
        ' The file number is kept in prefNUM so SavePref can close it. A failure in the sections
        ' before the pen colours is not caught here and propagates to the caller.
        Dim myNum As Integer = FreeFile()
        prefNUM = myNum
        FileOpen(myNum, PreferenceFile, OpenMode.Input)

        ' The experiment is reloaded first, so the shared design state exists before the settings
        ' that refer to it are restored.
        OpenFromFile(LineInput(myNum))

        Dim j As Integer
        Dim k As Integer
        Dim vect() As String = LineInput(myNum).Split("~")
        ' SavePref writes the 25-value lines only once the main tab was entered; without them this
        ' line already holds the pareto flag.
        If vect.Length > 1 Then
            ' Each of these lines must split into at least 25 pieces, as SavePref writes them.
            For j = 0 To 24
                vals(j) = vect(j)
            Next

            vect = LineInput(myNum).Split("~")
            For j = 0 To 24
                practs(j) = vect(j)
            Next

            OneChecked = Boolean.Parse(LineInput(myNum))
            vect = LineInput(myNum).Split("~")
            For j = 0 To 24
                Ones(j) = vect(j)
            Next

            TwoChecked = Boolean.Parse(LineInput(myNum))
            vect = LineInput(myNum).Split("~")
            For j = 0 To 24
                Twos(j) = vect(j)
            Next

            ThreeChecked = Boolean.Parse(LineInput(myNum))
            vect = LineInput(myNum).Split("~")
            For j = 0 To 24
                Threes(j) = vect(j)
            Next

            FourChecked = Boolean.Parse(LineInput(myNum))
            vect = LineInput(myNum).Split("~")
            For j = 0 To 24
                Fours(j) = vect(j)
            Next

            FiveChecked = Boolean.Parse(LineInput(myNum))
            vect = LineInput(myNum).Split("~")
            For j = 0 To 24
                Fives(j) = vect(j)
            Next

            FactorIndex = Integer.Parse(LineInput(myNum))
            ResponseIndex = Integer.Parse(LineInput(myNum))
            NumberPoints = Integer.Parse(LineInput(myNum))
            ' Reads the pareto flag line that follows the main tab block, so either layout leaves
            ' that flag in vect.
            vect = LineInput(myNum).Split("~")
        End If

        ParetosEntered = Boolean.Parse(vect(0))
        Dim i As Integer

        If ParetosEntered Then
            For i = 0 To 9
                Dim str() As String = LineInput(myNum).Split("~")
                For k = 0 To 5
                    ' An empty saved name is stored as the text -1.
                    If str(k) = "" Then
                        paretoResponseNames(i, k) = -1
                    Else
                        paretoResponseNames(i, k) = str(k)

                    End If
                Next
            Next

            For i = 0 To 9
                Dim str() As String = LineInput(myNum).Split("~")
                For k = 0 To 5
                    ' An empty index piece becomes -1.
                    If str(k) = "" Then
                        setIndexes(i, k) = -1
                    Else
                        setIndexes(i, k) = Integer.Parse(str(k))
                    End If
                Next
            Next

            Dim strin() As String = LineInput(myNum).Split("~")
            PositiveColor = System.Drawing.Color.FromArgb(Integer.Parse(CStr(strin(0))), Integer.Parse(CStr(strin(1))), Integer.Parse(CStr(strin(2))))
            strin = LineInput(myNum).Split("~")
            NegativeColor = System.Drawing.Color.FromArgb(Integer.Parse(CStr(strin(0))), Integer.Parse(CStr(strin(1))), Integer.Parse(CStr(strin(2))))

            NumberFactors = Integer.Parse(LineInput(myNum))

        End If

        EqualFactorsEntered = Boolean.Parse(LineInput(myNum))
        If EqualFactorsEntered Then
            For i = 0 To 24
                checks(i) = Boolean.Parse(LineInput(myNum))
            Next

            For i = 0 To 5
                equalIndexes(i) = Integer.Parse(LineInput(myNum))
            Next
        End If

        Try
            ' Six colour lines: the first is read here, each loop pass builds one pen and reads
            ' the next line, and the sixth pen uses the last line read. Any bad line resets all
            ' six pens to the defaults OpenFromFile uses; lines already read stay consumed.
            vect = LineInput(myNum).Split("~")
            For j = 0 To 4
                CustomLineColors(j) = New Pen(Color.FromArgb(CInt(vect(0)), CInt(vect(1)), CInt(vect(2))))
                vect = LineInput(myNum).Split("~")
            Next
            CustomLineColors(5) = New Pen(Color.FromArgb(CInt(vect(0)), CInt(vect(1)), CInt(vect(2))))
        Catch excp As Exception
            CustomLineColors(0) = New Pen(Color.SteelBlue)
            CustomLineColors(1) = New Pen(Color.Green)
            CustomLineColors(2) = New Pen(Color.Red)
            CustomLineColors(3) = New Pen(Color.Orange)
            CustomLineColors(4) = New Pen(Color.Purple)
            CustomLineColors(5) = New Pen(Color.Brown)
        End Try

        Try
            ' Each of these three sections fills ten rows of six values; a failure leaves the rest
            ' of that section unchanged, and later sections continue from the next unread line.
            For j = 0 To 9
                vect = LineInput(myNum).Split("~")
                For k = 0 To 5
                    G_type(j, k).graphtype = Integer.Parse(vect(k))
                Next
            Next
        Catch excpG_type As Exception
        End Try

        Try
            For j = 0 To 9
                vect = LineInput(myNum).Split("~")
                For k = 0 To 5
                    G_type(j, k).xlow = Double.Parse(vect(k))
                Next
            Next
        Catch excpxLow As Exception
        End Try
        Try
            For j = 0 To 9
                vect = LineInput(myNum).Split("~")
                For k = 0 To 5
                    G_type(j, k).xhigh = Double.Parse(vect(k))
                Next
            Next
        Catch excpxhigh As Exception
        End Try

        Dim tIndex As Integer
        Try
            ' Splitting SavePref's line gives 21 pieces: ten PageSplits values, ten PageSplits_t
            ' values and an empty last piece. Integer.Parse throws on that last piece after all
            ' twenty are stored, and the empty Catch absorbs it. tIndex starts at 0 and counts
            ' positions from the eleventh piece.
            vect = LineInput(myNum).Split("~")
            For j = 0 To vect.Length - 1
                If j < 10 Then
                    PageSplits(j) = Integer.Parse(vect(j))
                Else
                    PageSplits_t(tIndex) = Integer.Parse(vect(j))
                    tIndex += 1
                End If
            Next
        Catch ex As Exception
        End Try

        Try
            ' Needs ten pieces; with fewer, the first missing index throws and the names assigned
            ' before it are kept.
            vect = LineInput(myNum).Split("~")
            TabNames(0) = vect(0)
            TabNames(1) = vect(1)
            TabNames(2) = vect(2)
            TabNames(3) = vect(3)
            TabNames(4) = vect(4)
            TabNames(5) = vect(5)
            TabNames(6) = vect(6)
            TabNames(7) = vect(7)
            TabNames(8) = vect(8)
            TabNames(9) = vect(9)
        Catch ex1 As Exception
        End Try


        Try
            ' The newDOE folder is restored only when the line contains a ~.
            vect = LineInput(myNum).Split("~")
            LastDir_session = vect(0)
            ''only store DOE directory if it exists
            If vect.Length > 1 Then
                LastDir_newDOE = vect(1)
            End If
        Catch excp0 As Exception
        End Try
        Try
            ' The Integer field takes the line through implicit conversion; a missing or
            ' non-numeric line makes this return False.
            VehicleIndex = LineInput(myNum).ToString
        Catch ex As Exception
            Return False
        End Try

        Try
            vect = LineInput(myNum).Split("~")
        Catch ex As Exception

        End Try

        FileClose(myNum)
        Return True
    End Function

    Protected Shared Sub LoadPref_old()
        ' Reads a layout in which the main tab lines are always present, the pareto tables, graph
        ' rows, page splits and tab names have six rows or entries instead of ten, and the last
        ' folder line holds only the session folder. Unlike LoadPref, it does not record the file
        ' number in prefNUM.
        Dim myNum As Integer = FreeFile()
        FileOpen(myNum, PreferenceFile, OpenMode.Input)

        OpenFromFile(LineInput(myNum))

        Dim j As Integer
        Dim k As Integer
        Dim vect() As String = LineInput(myNum).Split("~")
        For j = 0 To 24
            vals(j) = vect(j)
        Next

        vect = LineInput(myNum).Split("~")
        For j = 0 To 24
            practs(j) = vect(j)
        Next

        OneChecked = Boolean.Parse(LineInput(myNum))
        vect = LineInput(myNum).Split("~")
        For j = 0 To 24
            Ones(j) = vect(j)
        Next

        TwoChecked = Boolean.Parse(LineInput(myNum))
        vect = LineInput(myNum).Split("~")
        For j = 0 To 24
            Twos(j) = vect(j)
        Next

        ThreeChecked = Boolean.Parse(LineInput(myNum))
        vect = LineInput(myNum).Split("~")
        For j = 0 To 24
            Threes(j) = vect(j)
        Next

        FourChecked = Boolean.Parse(LineInput(myNum))
        vect = LineInput(myNum).Split("~")
        For j = 0 To 24
            Fours(j) = vect(j)
        Next

        FiveChecked = Boolean.Parse(LineInput(myNum))
        vect = LineInput(myNum).Split("~")
        For j = 0 To 24
            Fives(j) = vect(j)
        Next

        FactorIndex = Integer.Parse(LineInput(myNum))
        ResponseIndex = Integer.Parse(LineInput(myNum))
        NumberPoints = Integer.Parse(LineInput(myNum))

        ' The pareto flag is read as its own line right after NumberPoints.
        ParetosEntered = Boolean.Parse(LineInput(myNum))
        Dim i As Integer

        If ParetosEntered Then
            For i = 0 To 5
                Dim str() As String = LineInput(myNum).Split("~")
                For k = 0 To 5
                    If str(k) = "" Then
                        paretoResponseNames(i, k) = -1
                    Else
                        paretoResponseNames(i, k) = str(k)

                    End If
                Next
            Next

            For i = 0 To 5
                Dim str() As String = LineInput(myNum).Split("~")
                For k = 0 To 5
                    If str(k) = "" Then
                        setIndexes(i, k) = -1
                    Else
                        setIndexes(i, k) = Integer.Parse(str(k))
                    End If
                Next
            Next

            Dim strin() As String = LineInput(myNum).Split("~")
            PositiveColor = System.Drawing.Color.FromArgb(Integer.Parse(CStr(strin(0))), Integer.Parse(CStr(strin(1))), Integer.Parse(CStr(strin(2))))
            strin = LineInput(myNum).Split("~")
            NegativeColor = System.Drawing.Color.FromArgb(Integer.Parse(CStr(strin(0))), Integer.Parse(CStr(strin(1))), Integer.Parse(CStr(strin(2))))

            NumberFactors = Integer.Parse(LineInput(myNum))

        End If

        EqualFactorsEntered = Boolean.Parse(LineInput(myNum))
        If EqualFactorsEntered Then
            For i = 0 To 24
                checks(i) = Boolean.Parse(LineInput(myNum))
            Next

            For i = 0 To 5
                equalIndexes(i) = Integer.Parse(LineInput(myNum))
            Next
        End If

        Try
            vect = LineInput(myNum).Split("~")
            For j = 0 To 4
                CustomLineColors(j) = New Pen(Color.FromArgb(CInt(vect(0)), CInt(vect(1)), CInt(vect(2))))
                vect = LineInput(myNum).Split("~")
            Next
            CustomLineColors(5) = New Pen(Color.FromArgb(CInt(vect(0)), CInt(vect(1)), CInt(vect(2))))
        Catch excp As Exception
            CustomLineColors(0) = New Pen(Color.SteelBlue)
            CustomLineColors(1) = New Pen(Color.Green)
            CustomLineColors(2) = New Pen(Color.Red)
            CustomLineColors(3) = New Pen(Color.Orange)
            CustomLineColors(4) = New Pen(Color.Purple)
            CustomLineColors(5) = New Pen(Color.Brown)
        End Try

        Try
            For j = 0 To 5
                vect = LineInput(myNum).Split("~")
                For k = 0 To 5
                    G_type(j, k).graphtype = Integer.Parse(vect(k))
                Next
            Next
        Catch excpG_type As Exception
        End Try

        Try
            For j = 0 To 5
                vect = LineInput(myNum).Split("~")
                For k = 0 To 5
                    G_type(j, k).xlow = Double.Parse(vect(k))
                Next
            Next
        Catch excpxLow As Exception
        End Try
        Try
            For j = 0 To 5
                vect = LineInput(myNum).Split("~")
                For k = 0 To 5
                    G_type(j, k).xhigh = Double.Parse(vect(k))
                Next
            Next
        Catch excpxhigh As Exception
        End Try

        Try
            ' Only the first six PageSplits are set; PageSplits_t is left as it is.
            vect = LineInput(myNum).Split("~")
            For j = 0 To 5
                PageSplits(j) = Integer.Parse(vect(j))
            Next
        Catch excp0 As Exception
        End Try

        Try
            vect = LineInput(myNum).Split("~")
            TabNames(0) = vect(0)
            TabNames(1) = vect(1)
            TabNames(2) = vect(2)
            TabNames(3) = vect(3)
            TabNames(4) = vect(4)
            TabNames(5) = vect(5)
        Catch ex As Exception
        End Try


        Try
            LastDir_session = LineInput(myNum).ToString
        Catch excp0 As Exception
        End Try
        Try
            VehicleIndex = LineInput(myNum).ToString
        Catch ex As Exception
        End Try

        FileClose(myNum)

    End Sub

#End Region

#Region "Properties"
    ''' <summary>
    ''' Buffer sizes in bytes: 1 KiB and 1 MiB.
    ''' </summary>
    Public Enum BufferSize As Integer
        Small = 1024
        Large = 1024 * 1024
    End Enum

    ''' <summary>
    ''' Reads and writes the Shared _Buffer_size, so setting it on any instance changes the buffer
    ''' every later Decode call uses; CType turns a stored value matching neither member into an
    ''' unnamed BufferSize value.
    ''' </summary>
    Public Property FileBufferSize() As BufferSize
        Get
            Return CType(_Buffer_size, BufferSize)
        End Get
        Set(ByVal value As BufferSize)
            _Buffer_size = CInt(value)
        End Set
    End Property

    'Events
    Public Enum EventOperation
        Encode
        Decode
        ''' <summary>
        ''' CRC32 takes the explicit value 3, so no member has the value 2.
        ''' </summary>
        CRC32 = 3
    End Enum

    ''' <summary>
    ''' Shared event raised by Decode after each line read, with the stream position and length in
    ''' bytes.
    ''' </summary>
    Public Shared Event Progress(ByVal Value As Integer, ByVal Total As Integer, ByVal Operation As EventOperation)

    Private Function EncodeLineLength(ByVal c As Short) As String
        ' Encodes a uuencode line length as one character: zero becomes the backtick (96), and any
        ' other count c becomes the character c + 32. Example: 45 bytes gives character 77, M,
        ' which Decode reads back by subtracting 32.
        Dim s As String
        'The length identifier
        If c = 0 Then
            s = CStr(Chr(96))
        Else
            c = c + 32
            s = CStr(Chr(c))
        End If
        Return s
    End Function

    Private Shared Function UUDecode(ByVal Chars() As Char, ByVal numBytes As Integer) As String
        ' Turns groups of four encoded characters into three bytes, each carried as a Char in
        ' 0-255, and stops appending once numBytes characters are produced. Each pass reads four
        ' characters, so Chars.Length must be a multiple of four.
        Dim i As Integer
        Dim o As New System.Text.StringBuilder
        Dim acOut(3) As Byte
        Dim cIn(2) As Byte
        For i = 0 To Chars.Length - 1 Step 4
            acOut(0) = Asc(Chars(i))
            acOut(1) = Asc(Chars(i + 1))
            acOut(2) = Asc(Chars(i + 2))
            acOut(3) = Asc(Chars(i + 3))

            ' A backtick stands for a zero six-bit value, the same as a space, so it is mapped to
            ' 32 before subtracting.
            If acOut(0) = 96 Then acOut(0) = 32  'These are at the end of the block and should be omitted
            If acOut(1) = 96 Then acOut(1) = 32
            If acOut(2) = 96 Then acOut(2) = 32
            If acOut(3) = 96 Then acOut(3) = 32

            ' Each character minus 32 is a six-bit value, and the three bytes are rebuilt from the
            ' 24 bits. Mod 16 and Mod 4 on the raw codes give the same low bits as on the values
            ' minus 32, since 32 is a multiple of both. Example: 0V%T has values 16, 54, 5 and 52,
            ' giving 67, 97 and 116, the text Cat.
            cIn(0) = ((acOut(0) - 32) * 4) + ((acOut(1) - 32) \ 16)
            cIn(1) = ((acOut(1) Mod 16) * 16) + ((acOut(2) - 32) \ 4)
            cIn(2) = ((acOut(2) Mod 4) * 64) + (acOut(3) - 32)

            ' The last group may carry padding bytes, and only as many are kept as numBytes
            ' allows. Example: numBytes 4 takes three bytes from the first group and one from the
            ' second.
            If o.Length + 3 > numBytes Then
                For y As Integer = 0 To numBytes - o.Length - 1
                    o.Append(ChrW(cIn(y)))
                Next
            Else
                o.Append(ChrW(cIn(0)))
                o.Append(ChrW(cIn(1)))
                o.Append(ChrW(cIn(2)))
            End If
        Next
        Return o.ToString
    End Function

    ''Update to include 0 for Track and 1 for PI Load
    Public Function Decode(ByVal CharsToDecode() As Char, ByVal OutputPath As String, ByVal TrackorPi As Integer) As String
        ' Converts the characters to bytes with the system default code page and decodes them as a
        ' stream; TrackorPi 0 selects the track block and any other value the PI block.
        Dim ms As New MemoryStream(System.Text.Encoding.Default.GetBytes(CharsToDecode))
        Dim Path As String = Decode(ms, OutputPath, TrackorPi)
        ms.Close()
        Return Path
    End Function

    ''Update to include 0 for Track and 1 for PI Load
    Public Shared Function Decode(ByVal StreamToDecode As Stream, ByVal OutputPath As String, ByVal TrackorPi As Integer) As String
        ' Finds the first line starting with beginTRACK or beginPI, writes the uuencoded lines
        ' after it into the file named on that line, and returns the full output path. Lines are
        ' read until end or the end of the stream; a line starting with a backtick carries no
        ' bytes and is skipped. If the stream ends before the begin line, CurLine becomes Nothing
        ' and the StartsWith test throws, which callers treat as the block being absent.
        Dim sr As New StreamReader(StreamToDecode, System.Text.Encoding.Default, True, _Buffer_size)
        Dim sw As StreamWriter = Nothing
        Dim curOut As String = ""
        Dim CurLine As String

        Dim Begin As String
        If TrackorPi = 0 Then
            Begin = "beginTRACK "
        Else
            Begin = "beginPI "
        End If

        ''Path found in "beginTRACK 0xxxxxxx path.bmp" or "beginPi 0xxxxxxx path.bmp"
        Dim Pathstart As Integer
        ' Adding the backslash before GetFullPath gives a folder prefix ending in a separator, so
        ' a sibling folder whose name starts with the same letters does not pass the check below.
        Dim OutputFolder As String = Path.GetFullPath(OutputPath + "\")

        'Start Decoding
        CurLine = sr.ReadLine
        Do While Not CurLine.StartsWith(Begin)
            Try
                CurLine = sr.ReadLine
            Catch
                Return ""
            End Try
        Loop

        Do Until CurLine Is Nothing
            If CurLine.StartsWith(Begin) Then
                ' The file name starts after the second space. Example: beginTRACK 0 TrackMap.jpg
                ' writes to OutputPath\TrackMap.jpg.
                Pathstart = CurLine.IndexOf(" ")
                Pathstart = CurLine.IndexOf(" ", Pathstart + 1)
                curOut = OutputPath + "\" + CurLine.Substring(Pathstart + 1).Trim
                curOut = Path.GetFullPath(curOut)
                ' A name that resolves outside OutputFolder, for example through .. segments or a
                ' rooted path, or that resolves to the folder itself, stops decoding with an
                ' IOException.
                If Not curOut.StartsWith(OutputFolder, StringComparison.OrdinalIgnoreCase) OrElse curOut.Length = OutputFolder.Length Then
                    Throw New IOException("The embedded file name does not stay inside the output folder.")
                End If
                sw = New StreamWriter(New FileStream(curOut, FileMode.Create, FileAccess.Write), System.Text.Encoding.GetEncoding(28591), _Buffer_size) 'Latin-1 writes each ChrW(0-255) as that byte
            ElseIf CurLine = "end" Or IsNothing(sw) Then
                Exit Do
            Else
                ' The first character encodes the byte count plus 32; the rest of the line is the
                ' four-character groups.
                Dim LengthID As Integer = Asc(CurLine.Substring(0, 1))
                If LengthID = 96 Then

                Else
                    sw.Write(UUDecode(CurLine.Substring(1, CurLine.Length - 1).ToCharArray, LengthID - 32))
                End If
            End If
            CurLine = sr.ReadLine
            RaiseEvent Progress(CInt(StreamToDecode.Position), CInt(StreamToDecode.Length), EventOperation.Decode)
        Loop
        sw.Close()
        Return curOut
    End Function
    Public Shared Function Decode(ByVal FilenameToDecode As String, ByVal OutputPath As String, ByVal TrackorPI As Integer) As String
        ' Using closes the file also when Decode throws, as it does on a file without the block.
        Using inStream As New FileStream(FilenameToDecode, FileMode.Open, FileAccess.Read)
            Return Decode(inStream, OutputPath, TrackorPI)
        End Using
    End Function

    Protected Shared Sub CreateTurnArray()
        ' Collects turn labels from response names into Turns, trying three naming schemes in
        ' order and using the later ones only when the earlier ones found nothing. Array.Clear
        ' empties existing entries without shrinking the array, so TurnCount, not Turns.Length,
        ' tells how many labels are valid.
        Dim j As Integer
        Dim FoundState As Integer = 0
        Dim FoundTurn As Boolean = False
        If Not Turns Is Nothing Then Array.Clear(Turns, 0, Turns.Length)
        TurnCount = 0


        For j = 0 To ResponseCount - 1
            ' Example: SPRING_MR_LF-Turn1 contributes Turn1, the text after the first dash.
            If Responses(j).Name.ToUpper.IndexOf("SPRING_MR_LF") > -1 Then
                If Not FoundTurn Then FoundTurn = True
                ReDim Preserve Turns(TurnCount)
                Turns(TurnCount) = Responses(j).Name.Substring(Responses(j).Name.IndexOf("-") + 1)
                TurnCount += 1
            End If
        Next
        ''Couldn't get any pattern matching to work for the new Turn labels.
        ''            They don't have dashes etc...
        If Not FoundTurn Then
            For j = 0 To ResponseCount - 1
                Try
                    ' Example: FZ_LF_Turn2 contributes Turn2, the text from position 6; names
                    ' shorter than five characters make Substring throw and are skipped by the
                    ' empty Catch.
                    If Responses(j).Name.Substring(0, 5) = "FZ_LF" Then
                        ReDim Preserve Turns(TurnCount)
                        Turns(TurnCount) = Responses(j).Name.Substring(6)
                        TurnCount += 1
                    End If
                Catch ex As Exception
                End Try
            Next
            ''Try again with the truck names
            If TurnCount = 0 Then
                For j = 0 To ResponseCount - 1
                    Try
                        ' Needs names of at least 20 characters; the label starts at position 21,
                        ' after the prefix and one separator character.
                        If Responses(j).Name.Substring(0, 20) = "Vert_Load_LF average" Then
                            ReDim Preserve Turns(TurnCount)
                            Turns(TurnCount) = Responses(j).Name.Substring(21)
                            TurnCount += 1
                        End If
                    Catch ex As Exception
                    End Try
                Next
            End If
        End If


    End Sub

#End Region

#Region "GraphTurn Methods/Variables"
    ''' <summary>
    ''' Per-graph settings stored in G_type; of these fields, only graphtype, xlow and xhigh are
    ''' written to preferences.
    ''' </summary>
    Public Structure AnalysisGraph

        Dim graphtype As Integer
        Dim xlow As Double
        Dim xhigh As Double
        Dim ylow_trend As Double
        Dim yhigh_trend As Double
        Dim yinc As Double
        Dim Split As Integer
        Dim Split_t As Integer
        ''' <summary>
        ''' Resets limits to zero lows with tiny positive highs, so each high stays above its low
        ''' and yinc is never zero.
        ''' </summary>
        Public Sub clearMinMax()
            Me.xlow = 0
            Me.xhigh = 0.000001
            Me.ylow_trend = 0
            Me.yhigh_trend = 0.000001
            Me.yinc = 0.00001
        End Sub
    End Structure
#End Region

#Region "Customization Checks"

    Protected Shared Function IsCustomized() As Boolean


        ' True as soon as one of the twelve flags checked below is set.
        If HMinTopCustomized Then Return True
        If HMaxTopCustomized Then Return True
        If VMinTopCustomized Then Return True
        If VMaxTopCustomized Then Return True
        If VMinBottomCustomized Then Return True
        If VMaxBottomCustomized Then Return True
        If HTicksTopCustomized Then Return True
        If VTicksTopCustomized Then Return True
        If VTicksBottomCustomized Then Return True
        If HIncrimentTopCustomized Then Return True
        If VIncrimentTopCustomized Then Return True
        If VIncrimentBottomCustomized Then Return True
        'If the program makes it this far the value was not modified in the customization
        Return False


    End Function

    Protected Shared Sub ResetCustomized()
        ' Clears the same twelve flags IsCustomized checks.
        HMinTopCustomized = False
        HMaxTopCustomized = False
        VMinTopCustomized = False
        VMaxTopCustomized = False
        VMinBottomCustomized = False
        VMaxBottomCustomized = False
        HTicksTopCustomized = False
        VTicksTopCustomized = False
        VTicksBottomCustomized = False
        HIncrimentTopCustomized = False
        VIncrimentTopCustomized = False
        VIncrimentBottomCustomized = False
    End Sub


    Protected Shared Function TurnIsCustomized() As Boolean


        ' Checks six turn flags: the four limits and the two top increments.
        If HMinTopTCust Then Return True
        If HMaxTopTCust Then Return True
        If VMinTopTCust Then Return True
        If VMaxTopTCust Then Return True
        If HIncrimentTopTCust Then Return True
        If VIncrimentTopTCust Then Return True
        'If the program makes it this far the value was not modified in the customization


        Return False

    End Function


    Protected Shared Sub TurnResetCustomized()
        ' Clears the same six flags TurnIsCustomized checks.
        HMinTopTCust = False
        HMaxTopTCust = False
        VMinTopTCust = False
        VMaxTopTCust = False
        ''on Turns graph there is no VMinBottom or VMaxBottom
        ''on Turns graph there is no HTicksBottom
        ''on Turns graph there is no VTickesBottom
        HIncrimentTopTCust = False
        ''on Turns graph there is no HIncrimentBottom
        VIncrimentTopTCust = False
        ''on Turns graph there is no VIncrimentBottom
    End Sub

#End Region

#Region "Model Management"
    Protected Shared Sub Sort(ByVal Array As ArrayList)

        'Will sort so that each dataset gets listed first and new datsets aren't appended at the end.
        'This keeps datasets from getting out of order
        Dim cont As Integer = 0

        ' Sorts the shared DataSets list, then removes the first B and inserts B at the front, so
        ' B leads even if it was not in the list before; sorting throws if the list mixes element
        ' types that cannot be compared.
        DataSets.Sort()
        DataSets.Remove("B")
        DataSets.Insert(0, "B")

        Dim g As Integer = 0


    End Sub
    Protected Shared Function MakeTruckFactorArray() As Boolean
        Dim i As Integer
        MakeTruckFactorArray = False

        ' Every slot starts at -1, which matches no factor index, so the conversion functions
        ' leave values of unmatched factors alone.
        For i = 0 To TruckFactors.Length - 1
            TruckFactors.SetValue(-1, i)
        Next

        ' Slot order is Front_ARB_Truck, Rear_ARB_Truck, Total_DF_Truck, LF_UCA_Truck,
        ' RF_UCA_Truck. Names must match exactly, a later duplicate overwrites an earlier one, and
        ' the function returns True when at least one was found.
        For i = 0 To FactorCount - 1
            If (Factors(i).Name = "Front_ARB_Truck") Then
                TruckFactors.SetValue(i, 0)
                MakeTruckFactorArray = True
            End If
            If Factors(i).Name = "Rear_ARB_Truck" Then
                TruckFactors.SetValue(i, 1)
                MakeTruckFactorArray = True
            End If
            If Factors(i).Name = "Total_DF_Truck" Then
                TruckFactors.SetValue(i, 2)
                MakeTruckFactorArray = True
            End If
            If Factors(i).Name = "LF_UCA_Truck" Then
                TruckFactors.SetValue(i, 3)
                MakeTruckFactorArray = True
            End If
            If Factors(i).Name = "RF_UCA_Truck" Then
                TruckFactors.SetValue(i, 4)
                MakeTruckFactorArray = True
            End If
        Next
    End Function

    Protected Shared Function CalculationformConvert(ByVal Value As Double, ByVal index As Integer) As Double
        ' Converts a typed factor value to the model value with the formula of the truck slot
        ' whose index matches; an index in no slot returns Value unchanged. Example: slot 0 with 2
        ' gives -534.55*4 + 2510.7*2 - 1629 = 1254.2, and slot 3 with 10 gives 0.721.
        Dim i As Integer
        For i = 0 To TruckFactors.Length - 1

            If index = TruckFactors(0) Then
                Value = (-534.55 * (Value ^ 2)) + (2510.7 * Value) - 1629
                Return Value
            End If
            If index = TruckFactors(1) Then
                Value = (514.73 * (Value ^ 2)) + (49.411 * Value) - 99.647
                Return Value
            End If
            If index = TruckFactors(2) Then
                Value = (0.001189 * Value) * 28.71 * 65877.77777777775
                Return Value
            End If
            If index = TruckFactors(3) Then
                Value = ((1.1329 * Value) - 10.608)
                Return Value
            End If
            If index = TruckFactors(4) Then
                Value = ((-1.0824 * Value) + 8.0074)
                Return Value
            End If
            Return Value
        Next
        Return False
    End Function

    Protected Shared Function UserformConvert(ByVal Value As Double, ByVal index As Integer) As Double
        ' Reverses CalculationformConvert for the matching truck slot and rounds through
        ' Util.dFormat. The quadratic slots solve a*x^2 + b*x + (c - Value) = 0 and keep the root
        ' with the plus sign. Example: slot 0 with 1254.2 has discriminant 138756.25, square root
        ' 372.5, giving (-2510.7 + 372.5) / -1069.1 = 2. Slot 3 with 0.721 gives (0.721 + 10.608)
        ' / 1.1329 = 10.
        Dim i As Integer

        'for trucks the user does not type the actual values into the TextBox
        'he types in the values of the factors, so we give them opposite calculations
        For i = 0 To TruckFactors.Length - 1
            If index = TruckFactors(0) Then
                ' A Value above the highest value the forward formula can produce makes the
                ' discriminant negative, and Math.Sqrt then returns NaN.
                Value = (-2510.7 + Math.Sqrt((2510.7 ^ 2) - (4 * -534.55 * (-1629 - Value)))) / (2 * -534.55)
                Value = Util.dFormat(Value, 1, 0)
                Return Value
            End If
            If index = TruckFactors(1) Then
                Value = (-49.411 + Math.Sqrt((49.411 ^ 2) - (4 * 514.73 * (-99.647 - Value)))) / (2 * 514.73)
                Value = Util.dFormat(Value, 1, 0)
                Return Value
            End If
            If index = TruckFactors(2) Then
                Value = Value / 2249.8386
                'Format to 3 decimal places
                Value = Util.dFormat(Value, 3, 0)
                Return Value
            End If
            If index = TruckFactors(3) Then
                Value = (Value + 10.608) / 1.1329
                Value = Util.dFormat(Value, 1, 0)
                Return Value
            End If
            If index = TruckFactors(4) Then
                Value = (Value - 8.0074) / -1.0824
                Value = Util.dFormat(Value, 1, 0)
                Return Value
            End If
            Return Value
        Next
        Return False
    End Function


#End Region


End Class
