' Keeps one user's plotting and tire-database preferences: fonts, plot ranges, colour, line and
' marker orders for tire and vehicle plots, title formats, team name, report header and footer,
' and database location. The constructor fills everything from SetToDefaults. WritePreferences
' stores each value under a text key through TORDENEX_Util.FormattedWrite. ReadPreferences loads
' that key table and copies back only the keys it finds, so anything absent keeps its current
' value, then it rebuilds the colour names. DoEditDialog runs the editor and confirms database
' changes, applies accepted values with SetTo, pushes shared values to Singletons and raises
' PreferencesChanged.
Imports System.IO

Public Class Tireopt_Settings
    ''' <summary>
    ''' These public fields back the font properties at the end of the class, which add no logic, so
    ''' writing a field or its property has the same effect.
    ''' </summary>
    Public _titleFont As Font
    Public _subtitleFont As Font
    Public _axesFont As Font
    Public _tickFont As Font
    Public _legendfont As Font

    ''' <summary>
    ''' Raised after DoEditDialog applies accepted edits, and after the title or subtitle dialog
    ''' closes with OK; the sender is always this instance.
    ''' </summary>
    Public Event PreferencesChanged(sender As Tireopt_Settings)

    ''' <summary>
    ''' SetToDefaults sets this to "TA_Pref.tap", and it is saved and loaded like the other keys.
    ''' </summary>
    Public prefName As String

    ''' <summary>
    ''' Chooses the tab DoEditDialog opens on; FirstPage and TireDBPage both open the tire database
    ''' tab.
    ''' </summary>
    Public Enum PrefPage
        FirstPage = 0
        TireDBPage
        FontsPage
        PlotRangesPage
        TireModePage
        VehicleModePage
    End Enum

    ' Group Boxes
    Public plot_ranges As New TirePlotRanges()

    ' Tire Mode ; color box, graph options
    Public tire_colorOrder(0 To 5) As Color
    ''' <summary>
    ''' Derived from tire_colorOrder by UpdateColorNames and never saved; it is rebuilt after
    ''' defaults are set or a file is loaded.
    ''' </summary>
    Public tire_ColorNames(0 To 5) As String
    ''' <summary>
    ''' The fixed array lengths set how many indexed keys are written and read back, for example
    ''' tire_typeOrder0 through tire_typeOrder4.
    ''' </summary>
    Public tire_typeOrder(0 To 4) As Plot_XY.LineTypes
    Public tire_markerOrder(0 To 11) As Plot_XY.MarkerTypes
    Public tire_positionType(0 To 9) As Plot_XY.LineTypes
    Public tire_positionMarker(0 To 11) As Plot_XY.MarkerTypes
    ''' <summary>
    ''' SetToDefaults gives a width of 2 and a marker size of 8.
    ''' </summary>
    Public tire_lineWidth As Integer
    Public tire_markerSize As Integer
    ''' <summary>
    ''' Grows on demand through FormatString. Entry 0 is edited as the graph title format and entry
    ''' 1 as the subtitle format. It is saved as a length key followed by one key per entry.
    ''' </summary>
    Public tire_titleFormat() As String

    ' Vehicle Mode ; Paths and Title Options Group Box
    Public veh_positionColor(0 To 3) As Color
    ''' <summary>
    ''' Filled by UpdateColorNames from veh_positionColor, by the same matching rule as
    ''' tire_ColorNames.
    ''' </summary>
    Public veh_positionNames(0 To 3) As String
    ''' <summary>
    ''' Defaults to Diamond; Update_Global copies it to the settings instance held by Singletons.
    ''' </summary>
    Public veh_stateMarker As Plot_XY.MarkerTypes
    Public veh_lineWidth As Integer
    Public veh_markerSize As Integer
    ''' <summary>
    ''' Paired by index with veh_lineType. Both are saved and loaded in one loop over
    ''' veh_markerType, so the two arrays must keep the same length.
    ''' </summary>
    Public veh_markerType(0 To 9) As Plot_XY.MarkerTypes
    Public veh_lineType(0 To 9) As Plot_XY.LineTypes

    ''' <summary>
    ''' Shared by every instance and rebuilt from scratch by each UpdateColorNames call, so the last
    ''' instance to call it decides the contents. It holds the ARGB values of colours that match no
    ''' entry of Plot.LineColor, and it stays Nothing when every colour matches.
    ''' </summary>
    Public Shared CustomColors() As Int32 = Nothing
    ''' <summary>
    ''' Sixteen colours, saved under vehmodecolors0 to vehmodecolors15. SetToDefaults replaces this
    ''' array with a new one holding the same colours.
    ''' </summary>
    Public vehModeColors() As Color = {Color.Red, Color.FromArgb(255, 115, 0), Color.FromArgb(255, 230, 0), Color.FromArgb(51, 255, 0), Color.FromArgb(0, 255, 179), Color.FromArgb(0, 217, 255), Color.FromArgb(0, 102, 255), Color.FromArgb(128, 0, 255), Color.FromArgb(242, 0, 255), Color.FromArgb(255, 0, 153), Color.FromArgb(153, 0, 51), Color.HotPink, Color.Gray, Color.PeachPuff, Color.Maroon, Color.MintCream}
    ''' <summary>
    ''' Never saved, loaded or copied by SetTo, so it stays None unless it is set directly.
    ''' </summary>
    Public veh_InPresMarkerType As Plot_XY.MarkerTypes = Plot_XY.MarkerTypes.None

    ' Tireopt
    Public Team_Name As String
    Public Page_Header As String        ' Database Header information for report
    Public Page_Footer As String        ' Database Footer Information for the report
    ''' <summary>
    ''' Defaults to True. Update_Global copies it to Singletons together with the folder and file
    ''' below.
    ''' </summary>
    Public Use_Tire_DB_Path As Boolean
    ''' <summary>
    ''' ReadPreferences keeps a loaded folder only if it exists at load time and otherwise stores an
    ''' empty string. DoEditDialog substitutes the application's Tires folder only when this is
    ''' Nothing.
    ''' </summary>
    Public Tire_DbPath As String
    ''' <summary>
    ''' ReadPreferences keeps a loaded file name only if File.Exists finds it, and a relative name
    ''' is resolved against the current directory. DoEditDialog supplies the sample file name only
    ''' when this is Nothing.
    ''' </summary>
    Public Tire_DbFile As String

    ' Settings restricted to local machine user
    Public CarPic_FN As String

    ''' <summary>
    ''' Result of the last DoEditDialog run: 0 for cancel, 1 for accepted without a database change,
    ''' 2 for a database change with no tires loaded, 3 for a database change after the loaded tires
    ''' were cleared.
    ''' </summary>
    Public RetCode As Int32 = 0

    ''' <summary>
    ''' Field initialisers run first, then SetToDefaults overwrites most of them, so every new
    ''' instance starts from the same defaults.
    ''' </summary>
    Public Sub New()
        SetToDefaults()
    End Sub

    '+   Initialization
    Public Sub WritePreferences(ByVal sw As BinaryWriter)
        Dim output As System.IO.MemoryStream
        Dim plotWriter As System.IO.BinaryWriter
        Dim bArray As Byte()

        ' Every value goes under a text key, and ReadPreferences looks values up by name, so the
        ' write order does not have to match the read order. The key names themselves are the
        ' stored format, and renaming one stops older files from supplying that value.
        TORDENEX_Util.FormattedWrite(sw, "prefName", prefName)

        TORDENEX_Util.FormattedWrite(sw, "titleFont", TitleFont)
        TORDENEX_Util.FormattedWrite(sw, "subtitleFont", SubtitleFont)
        TORDENEX_Util.FormattedWrite(sw, "axesFont", AxesFont)
        TORDENEX_Util.FormattedWrite(sw, "tickFont", TickFont)

        ' plot_ranges is serialised into its own memory stream and stored as a single byte-array
        ' value, which ReadPreferences turns back into a TirePlotRanges with ReadBinary. Closing
        ' plotWriter before GetBuffer makes sure its pending bytes reach the stream.
        output = New System.IO.MemoryStream
        plotWriter = New System.IO.BinaryWriter(output)
        Call plot_ranges.WriteBinary(plotWriter)
        plotWriter.Close()
        bArray = output.GetBuffer()

        TORDENEX_Util.FormattedWrite(sw, "plot_ranges", bArray)
        output.Close()

        ' The index is appended to the key, so six colours give tire_colorOrder0 to
        ' tire_colorOrder5.
        For i = 0 To Me.tire_colorOrder.Length - 1
            TORDENEX_Util.FormattedWrite(sw, "tire_colorOrder" & i.ToString, Me.tire_colorOrder(i))
        Next

        For i = 0 To Me.tire_typeOrder.Length - 1
            TORDENEX_Util.FormattedWrite(sw, "tire_typeOrder" & i.ToString, Me.tire_typeOrder(i))
        Next

        For i = 0 To Me.tire_markerOrder.Length - 1
            TORDENEX_Util.FormattedWrite(sw, "tire_markerOrder" & i.ToString, Me.tire_markerOrder(i))
        Next

        For i = 0 To Me.tire_positionType.Length - 1
            TORDENEX_Util.FormattedWrite(sw, "tire_positionType" & i.ToString, Me.tire_positionType(i))
            TORDENEX_Util.FormattedWrite(sw, "tire_positionMarker" & i.ToString, Me.tire_positionMarker(i))
        Next

        TORDENEX_Util.FormattedWrite(sw, "tire_lineWidth", Me.tire_lineWidth)
        TORDENEX_Util.FormattedWrite(sw, "tire_markerSize", Me.tire_markerSize)

        ' A count is written even when there are no formats, so the reader knows how many entries
        ' to look for. For example, two formats give the keys tire_titleFormat.Length = 2,
        ' tire_titleFormat0 and tire_titleFormat1.
        If tire_titleFormat Is Nothing Then
            TORDENEX_Util.FormattedWrite(sw, "tire_titleFormat.Length", 0)
        Else
            TORDENEX_Util.FormattedWrite(sw, "tire_titleFormat.Length", tire_titleFormat.Length)
            For i = 0 To Me.tire_titleFormat.Length - 1
                TORDENEX_Util.FormattedWrite(sw, "tire_titleFormat" & i.ToString, Me.tire_titleFormat(i))
            Next
        End If

        For i = 0 To Me.veh_positionColor.Length - 1
            TORDENEX_Util.FormattedWrite(sw, "veh_positionColor" & i.ToString, Me.veh_positionColor(i))
        Next

        TORDENEX_Util.FormattedWrite(sw, "veh_stateMarker", veh_stateMarker)

        TORDENEX_Util.FormattedWrite(sw, "veh_lineWidth", Me.veh_lineWidth)
        TORDENEX_Util.FormattedWrite(sw, "veh_markerSize", Me.veh_markerSize)

        For i = 0 To Me.veh_markerType.Length - 1
            TORDENEX_Util.FormattedWrite(sw, "veh_markerType" & i.ToString, Me.veh_markerType(i))
            TORDENEX_Util.FormattedWrite(sw, "veh_lineType" & i.ToString, Me.veh_lineType(i))
        Next

        TORDENEX_Util.FormattedWrite(sw, "Team_Name", Me.Team_Name)
        ' The legend font goes under the short key leg_font, which ReadPreferences must use
        ' unchanged.
        TORDENEX_Util.FormattedWrite(sw, "leg_font", Me.LegendFont)

        For i = 0 To vehModeColors.Length - 1
            TORDENEX_Util.FormattedWrite(sw, "vehmodecolors" & i.ToString, vehModeColors(i))
        Next

        TORDENEX_Util.FormattedWrite(sw, "Use_Tire_DB_Path", Me.Use_Tire_DB_Path)
        TORDENEX_Util.FormattedWrite(sw, "Tire_DbPath", Me.Tire_DbPath)
        TORDENEX_Util.FormattedWrite(sw, "Tire_DbFile", Me.Tire_DbFile)

        TORDENEX_Util.FormattedWrite(sw, "Page_Header", Me.Page_Header)
        TORDENEX_Util.FormattedWrite(sw, "Page_Footer", Me.Page_Footer)

        TORDENEX_Util.FormattedWrite(sw, "Car_Pic", Me.CarPic_FN)
    End Sub

    ''' <summary>
    ''' VB picks an overload from the type of the ByRef destination. Each overload leaves dest
    ''' untouched when the key is absent, which is how fields keep their defaults for keys a file
    ''' does not contain.
    ''' </summary>
    Private Sub SafeRead(ByVal table As Hashtable, ByVal name As String, ByRef dest As Object)
        If table.Contains(name) Then
            dest = table(name)
        End If
    End Sub

    Private Sub SafeRead(ByVal table As Hashtable, ByVal name As String, ByRef dest As Boolean)
        If table.Contains(name) Then
            ' The conversion throws when the stored value cannot convert to the destination type,
            ' and the exception leaves ReadPreferences part-way through.
            dest = CBool(table(name))
        End If
    End Sub

    Private Sub SafeRead(ByVal table As Hashtable, ByVal name As String, ByRef dest As String)
        If table.Contains(name) Then
            dest = CStr(table(name))
        End If
    End Sub

    Private Sub SafeRead(ByVal table As Hashtable, ByVal name As String, ByRef dest As Integer)
        If table.Contains(name) Then
            dest = CInt(table(name))
        End If
    End Sub

    Private Sub SafeRead(ByVal table As Hashtable, ByVal name As String, ByRef dest As Color)
        If table.Contains(name) Then
            dest = CType(table(name), Color)
        End If
    End Sub

    Private Sub SafeRead(ByVal table As Hashtable, ByVal name As String, ByRef dest As Plot_XY.MarkerTypes)
        If table.Contains(name) Then
            ' Enums go through CInt first, so a stored number becomes the member with that value.
            ' CType to an enum does not check range, so an unknown number is kept as it is.
            dest = CType(CInt(table(name)), Plot_XY.MarkerTypes)
        End If
    End Sub

    Private Sub SafeRead(ByVal table As Hashtable, ByVal name As String, ByRef dest As Plot_XY.LineTypes)
        If table.Contains(name) Then
            dest = CType(CInt(table(name)), Plot_XY.LineTypes)
        End If
    End Sub

    Private Sub SafeRead(ByVal table As Hashtable, ByVal name As String, ByRef dest As Font)
        ' A font that was Nothing is stored as the text "(none)" and leaves dest as it is.
        If TypeOf table(name) Is Font Then
            dest = CType(table(name), Font)
        End If
    End Sub

    ''' <summary>
    ''' Reads the whole record into a Hashtable first and then pulls each known key, ignoring any
    ''' others. It must stay the counterpart of WritePreferences.
    ''' </summary>
    Public Sub ReadPreferences(ByVal sr As BinaryReader)
        Dim table As Hashtable
        Dim tempInt, i As Integer
        Dim tempFilePath, tempFileName As String
        Dim plotBArray() As Byte
        Dim plotStream As MemoryStream
        Dim plotReader As BinaryReader

        table = TORDENEX_Util.FormattedRead(sr)

        SafeRead(table, "prefName", prefName)
        ' Passing a property ByRef makes VB copy its value in and write it back through the setter
        ' after the call, so the setter runs even when the key is missing.
        SafeRead(table, "titleFont", TitleFont)
        SafeRead(table, "subtitleFont", SubtitleFont)
        SafeRead(table, "axesFont", AxesFont)
        SafeRead(table, "tickFont", TickFont)

        For i = 0 To Me.tire_colorOrder.Length - 1
            SafeRead(table, "tire_colorOrder" & i.ToString, tire_colorOrder(i))
        Next

        For i = 0 To Me.tire_typeOrder.Length - 1
            SafeRead(table, "tire_typeOrder" & i.ToString, tire_typeOrder(i))
        Next

        For i = 0 To Me.tire_markerOrder.Length - 1
            SafeRead(table, "tire_markerOrder" & i.ToString, tire_markerOrder(i))
        Next

        For i = 0 To Me.tire_positionType.Length - 1
            SafeRead(table, "tire_positionType" & i.ToString, tire_positionType(i))
            SafeRead(table, "tire_positionMarker" & i.ToString, tire_positionMarker(i))
        Next

        SafeRead(table, "tire_lineWidth", tire_lineWidth)
        SafeRead(table, "tire_markerSize", tire_markerSize)

        ' tempInt starts at 0, so a missing length key leaves tire_titleFormat as it was. A
        ' positive count rebuilds the array without Preserve, and any entry whose key is missing
        ' stays Nothing. For example, a length of 3 with only keys 0 and 1 gives {f0, f1,
        ' Nothing}.
        SafeRead(table, "tire_titleFormat.Length", tempInt)
        If tempInt > 0 Then
            ReDim tire_titleFormat(0 To tempInt - 1)
            For i = 0 To tempInt - 1
                SafeRead(table, "tire_titleFormat" & i.ToString, tire_titleFormat(i))
            Next
        End If

        For i = 0 To Me.veh_positionColor.Length - 1
            SafeRead(table, "veh_positionColor" & i.ToString, veh_positionColor(i))
        Next

        SafeRead(table, "veh_stateMarker", veh_stateMarker)
        SafeRead(table, "veh_lineWidth", veh_lineWidth)
        SafeRead(table, "veh_markerSize", veh_markerSize)

        For i = 0 To Me.veh_markerType.Length - 1
            SafeRead(table, "veh_markerType" & i.ToString, veh_markerType(i))
            SafeRead(table, "veh_lineType" & i.ToString, veh_lineType(i))
        Next

        For i = 0 To vehModeColors.Length - 1
            SafeRead(table, "vehmodecolors" & i.ToString, vehModeColors(i))
        Next

        ' Runs after every colour array is loaded, so the names and the shared CustomColors
        ' reflect the loaded colours rather than the defaults.
        UpdateColorNames()

        ' plot_ranges is replaced only when the key exists; otherwise the ranges already held
        ' stay.
        If table.Contains("plot_ranges") Then
            plotBArray = CType(table("plot_ranges"), Byte())
            plotStream = New MemoryStream(plotBArray)
            plotReader = New BinaryReader(plotStream)
            Me.plot_ranges = TirePlotRanges.ReadBinary(plotReader)
            plotReader.Close()
            plotStream.Close()
        End If

        SafeRead(table, "Team_Name", Team_Name)

        SafeRead(table, "leg_font", LegendFont)
        ' SetToDefaults never sets LegendFont, so a fresh instance reading a file without a usable
        ' leg_font gets the tick font object itself, shared by reference.
        If LegendFont Is Nothing Then LegendFont = TickFont

        SafeRead(table, "Use_Tire_DB_Path", Use_Tire_DB_Path)

        ' Reset before the read, so a missing key and a folder that no longer exists both leave
        ' Tire_DbPath empty.
        tempFilePath = ""
        SafeRead(table, "Tire_DbPath", tempFilePath)
        If Directory.Exists(tempFilePath) Then
            Tire_DbPath = tempFilePath
        Else
            Tire_DbPath = ""
        End If

        tempFileName = ""
        SafeRead(table, "Tire_DbFile", tempFileName)
        If File.Exists(tempFileName) Then
            Tire_DbFile = tempFileName
        Else
            Tire_DbFile = ""
        End If

        SafeRead(table, "Page_Header", Page_Header)
        SafeRead(table, "Page_Footer", Page_Footer)

        SafeRead(table, "Car_Pic", CarPic_FN)
    End Sub
    ''' <summary>
    ''' Team name and database settings flow out to Singletons, but when the local team name is
    ''' blank or a placeholder, the global name flows back in instead.
    ''' </summary>
    Public Sub Update_Global()
        ' Update global variables
        If Team_Name <> "" And Team_Name <> "(none)" And Team_Name <> "[Team not specified]" Then
            Singletons.TeamName = Team_Name
        Else
            Team_Name = Singletons.TeamName
        End If
        ' Copies the marker to whatever object Singletons.SettingsInstance() returns; when that is
        ' this instance, the assignment changes nothing.
        Singletons.SettingsInstance().veh_stateMarker = veh_stateMarker
        Singletons.Use_Tire_DB_Path = Me.Use_Tire_DB_Path
        Singletons.Tire_DB_Path = Me.Tire_DbPath
        Singletons.Tire_DB_File = Me.Tire_DbFile
    End Sub

    ''' <summary>
    ''' This is the default property, so Me(0) and Me(1) read and write the title and subtitle
    ''' formats. The getter returns Nothing for a negative index, a missing array or an index past
    ''' the end.
    ''' </summary>
    Default Public Property FormatString(ByVal index As Integer) As String
        Get
            If index >= 0 AndAlso Not Me.tire_titleFormat Is Nothing AndAlso index < Me.tire_titleFormat.Length Then
                Return Me.tire_titleFormat(index)
            End If

            Return Nothing
        End Get
        Set(ByVal Value As String)
            If index >= 0 Then
                If Me.tire_titleFormat Is Nothing OrElse index >= Me.tire_titleFormat.Length Then
                    ' ReDim Preserve grows the array to index + 1 entries and keeps the earlier
                    ' ones, and any gap is left Nothing. For example, with length 2, setting index
                    ' 4 gives length 5 with entries 2 and 3 Nothing. A negative index is ignored.
                    ReDim Preserve Me.tire_titleFormat(index)
                End If

                Me.tire_titleFormat(index) = Value
            End If
        End Set
    End Property


    ''' <summary>
    ''' Returns 0 while the array is Nothing, which lets SetTo's copy loop run zero times.
    ''' </summary>
    Public ReadOnly Property FormatStringCount As Integer
        Get
            If Me.tire_titleFormat Is Nothing Then
                Return 0
            End If

            Return Me.tire_titleFormat.Length
        End Get
    End Property

    Public Sub UpdateColorNames()
        Dim customIndex As Integer = -1
        Dim ColorExists As Boolean
        Dim ColorNxt As Integer

        CustomColors = Nothing
        For ColorNxt = 0 To tire_colorOrder.Length - 1
            ' Each name starts as Color.Name and is replaced by Plot.ColorNames(i) when the ARGB
            ' value matches Plot.LineColor(i). Comparing ARGB lets a named colour match an equal
            ' FromArgb colour. The inner loop does not stop at a match, so the last matching index
            ' wins, and its bound comes from Plot.ColorNames, so Plot.LineColor must have at least
            ' as many entries.
            tire_ColorNames(ColorNxt) = tire_colorOrder(ColorNxt).Name
            ColorExists = False
            For i As Integer = 0 To UBound(Plot.ColorNames)
                If Plot.LineColor(i).ToArgb = tire_colorOrder(ColorNxt).ToArgb Then
                    tire_ColorNames(ColorNxt) = Plot.ColorNames(i)
                    ColorExists = True
                End If
            Next
            If Not ColorExists Then
                ' customIndex carries on across both loops, so unmatched tire colours come first
                ' and unmatched vehicle colours after them. For example, unmatched tire colour 3
                ' and vehicle colour 1 give a two-element array in that order. Repeated colours
                ' are added again.
                customIndex += 1
                ReDim Preserve CustomColors(0 To customIndex)
                CustomColors(customIndex) = tire_colorOrder(ColorNxt).ToArgb
            End If
        Next ColorNxt

        ' Vehicle position colours are named by the same matching rule.
        For ColorNxt = 0 To veh_positionColor.Length - 1
            veh_positionNames(ColorNxt) = veh_positionColor(ColorNxt).Name
            ColorExists = False
            For i As Integer = 0 To UBound(Plot.ColorNames)
                If Plot.LineColor(i).ToArgb = veh_positionColor(ColorNxt).ToArgb Then
                    veh_positionNames(ColorNxt) = Plot.ColorNames(i)
                    ColorExists = True
                End If
            Next
            If Not ColorExists Then
                customIndex += 1
                ReDim Preserve CustomColors(0 To customIndex)
                CustomColors(customIndex) = veh_positionColor(ColorNxt).ToArgb
            End If
        Next ColorNxt
    End Sub

    '+   Initialization
    Public Sub SetToDefaults()
        Dim i As Integer
        Dim localVehModeColors() As Color

        prefName = "TA_Pref.tap"

        ' Fonts are built from the generic sans-serif family in points; LegendFont is not set
        ' here.
        TitleFont = New Font(FontFamily.GenericSansSerif, 12, FontStyle.Bold, GraphicsUnit.Point)
        SubtitleFont = New Font(FontFamily.GenericSansSerif, 10, FontStyle.Regular, GraphicsUnit.Point)
        AxesFont = New Font(FontFamily.GenericSansSerif, 8, FontStyle.Bold, GraphicsUnit.Point)
        TickFont = New Font(FontFamily.GenericSansSerif, 8, FontStyle.Regular, GraphicsUnit.Point)

        plot_ranges = New TirePlotRanges()

        ' Takes entries 0 to 5 of Plot.Colors, and the vehicle loop below takes entries 0 to 3 of
        ' the same list, so tire colour i and vehicle position colour i start out equal.
        For i = 0 To Me.tire_colorOrder.Length - 1
            Me.tire_colorOrder(i) = Plot.Colors(i)
        Next

        For i = 0 To Me.tire_typeOrder.Length - 1
            ' Mod wraps the index, so line types repeat from the first once NumLineTypes are used.
            Me.tire_typeOrder(i) = CType(i Mod Plot_XY.NumLineTypes, Plot_XY.LineTypes)
        Next

        For i = 0 To Me.tire_markerOrder.Length - 1
            Me.tire_markerOrder(i) = CType(i Mod Plot_XY.NumMarkerTypes, Plot_XY.MarkerTypes)
        Next

        For i = 0 To Me.tire_positionType.Length - 1
            Me.tire_positionMarker(i) = CType(i Mod Plot_XY.NumMarkerTypes, Plot_XY.MarkerTypes)
            ' The marker cycles fastest, and the line type advances each time the markers wrap.
            ' The entry at index NumMarkerTypes gets marker 0 with line type 1, so pairs stay
            ' distinct for NumMarkerTypes * NumLineTypes entries.
            Me.tire_positionType(i) = CType((i \ Plot_XY.NumMarkerTypes) Mod Plot_XY.NumLineTypes, Plot_XY.LineTypes)
        Next

        Me.tire_lineWidth = 2
        Me.tire_markerSize = 8

        ' Set through FormatString, so a Nothing array grows to two entries. When SetToDefaults
        ' runs on an instance that already holds more formats, the entries after index 1 survive.
        Me.FormatString(0) = "\xaxis\yaxis\cam\fz\angle\ratio\speed\delta\verbose"
        Me.FormatString(1) = "\year\dnum\psi\verbose"

        For i = 0 To Me.veh_positionColor.Length - 1
            Me.veh_positionColor(i) = Plot.Colors(i)
        Next

        Me.veh_stateMarker = Plot_XY.MarkerTypes.Diamond
        Me.veh_lineWidth = 2
        Me.veh_markerSize = 8

        For i = 0 To Me.veh_markerType.Length - 1
            Me.veh_markerType(i) = CType(i Mod Plot_XY.NumMarkerTypes, Plot_XY.MarkerTypes)
            Me.veh_lineType(i) = CType((i \ Plot_XY.NumMarkerTypes) Mod Plot_XY.NumLineTypes, Plot_XY.LineTypes)
        Next

        ' These values go into the new TirePlotRanges created above, so each call gets fresh
        ' default ranges.
        plot_ranges._camber._min = -10.0
        plot_ranges._camber._max = 10.0
        plot_ranges._camber._delta = 0.25

        plot_ranges._load._min = 50.0
        plot_ranges._load._max = 500.0
        plot_ranges._load._delta = 25.0

        plot_ranges._slipAngle._min = -10.0
        plot_ranges._slipAngle._max = 10.0
        plot_ranges._slipAngle._delta = 0.25

        plot_ranges._slipRatio._min = -10.0
        plot_ranges._slipRatio._max = 10.0
        plot_ranges._slipRatio._delta = 0.5

        plot_ranges._speed._min = 100.0
        plot_ranges._speed._max = 225.0
        plot_ranges._speed._delta = 5.0


        localVehModeColors = New Color() {Color.Red, Color.FromArgb(255, 115, 0), Color.FromArgb(255, 230, 0), Color.FromArgb(51, 255, 0), Color.FromArgb(0, 255, 179), Color.FromArgb(0, 217, 255), Color.FromArgb(0, 102, 255), Color.FromArgb(128, 0, 255), Color.FromArgb(242, 0, 255), Color.FromArgb(255, 0, 153), Color.FromArgb(153, 0, 51), Color.HotPink, Color.Gray, Color.PeachPuff, Color.Maroon, Color.MintCream}
        ' Gives this instance a new array, so it shares no colour array with another instance.
        vehModeColors = CType(localVehModeColors.Clone(), Color())

        ' Runs after all default colours are set, so the names and CustomColors match them.
        UpdateColorNames()

        ' ----------- Section of DiscoverQuasatorTireLoader code
        Use_Tire_DB_Path = True

    End Sub

    ''' <summary>
    ''' Shows the editor until the user accepts or cancels. A database change while tires are loaded
    ''' needs confirmation, and declining reopens the editor on the database tab. Accepted settings
    ''' are applied with SetTo. The return value is RetCode, or 0 on cancel or error.
    ''' </summary>
    Public Function DoEditDialog(ByVal openTo As PrefPage) As Integer
        Using PrefDialog As New Tireopt_PreferencesEditor
        Dim oldUseTireDBPath As Boolean
        Dim oldTireDbPath, oldTireDbFile As String
        Dim continueSearch As Boolean
        Dim needToClearTireMode As Boolean
        Dim needToClearVehicleMode As Boolean
        Dim needToChangePath As Boolean
        Dim ret As DialogResult

        oldUseTireDBPath = Me.Use_Tire_DB_Path

        ' ----------- Section of DiscoverQuasatorTireLoader code
        If Me.Tire_DbPath Is Nothing Then Me.Tire_DbPath = Util.GetAppPath & "\Tires"
        ' These defaults fill in only for Nothing, and an empty string is kept. The snapshots
        ' taken next are what the checks after the dialog compare against.
        If Me.Tire_DbFile Is Nothing Then Me.Tire_DbFile = "Sample_Pac2002_1.tir"
        oldTireDbPath = CStr(IIf(IsNothing(Tire_DbPath), "", String.Copy(Tire_DbPath)))
        oldTireDbFile = CStr(IIf(IsNothing(Tire_DbFile), "", String.Copy(Tire_DbFile)))
        '------------------

        PrefDialog.Prefs = Me

        Do
            ' The tab is chosen on each pass, so after a declined warning the dialog reopens on
            ' the tire database tab.
            Select Case openTo
                Case PrefPage.FirstPage, PrefPage.TireDBPage
                    PrefDialog.TabControl1.SelectedTab = PrefDialog.tab_TireDatabasePage
                Case PrefPage.FontsPage
                    PrefDialog.TabControl1.SelectedTab = PrefDialog.tab_PlotFontsPage
                Case PrefPage.PlotRangesPage
                    PrefDialog.TabControl1.SelectedTab = PrefDialog.tab_PlotRanges
                Case PrefPage.TireModePage
                    PrefDialog.TabControl1.SelectedTab = PrefDialog.tab_TireModeNew
                Case PrefPage.VehicleModePage
                    PrefDialog.TabControl1.SelectedTab = PrefDialog.tab_VehicleModeNew
            End Select

            Try
                ' On an exception the error is shown and 0 is returned with nothing applied; Using
                ' still disposes the dialog on this early return.
                ret = PrefDialog.ShowDialog
            Catch ex As Exception
                Util.ShowError("DoEditDialog PrefPage:" & openTo.ToString, ex)
                Return 0
            End Try

            RetCode = 0

            ' Cancel returns before anything is copied back, leaving the settings unchanged.
            If ret <> DialogResult.OK Then Return RetCode
            RetCode = 1

            ' Both modes are checked, so a database change prompts only when at least one mode has
            ' tires loaded.
            needToClearTireMode = Singletons.myMain.tireMode.CommonDataObject.HaveTires
            needToClearVehicleMode = Singletons.myMain.vehicleMode.CommonDataObject.HaveTires

            ' Only the entry of the database type in use counts: the folder in folder mode, the
            ' file in file mode.
            needToChangePath = (oldUseTireDBPath <> PrefDialog.Prefs.Use_Tire_DB_Path) Or
                (PrefDialog.Prefs.Use_Tire_DB_Path And oldTireDbPath <> PrefDialog.Prefs.Tire_DbPath) Or
                (Not PrefDialog.Prefs.Use_Tire_DB_Path And oldTireDbFile <> PrefDialog.Prefs.Tire_DbFile)

            ' For example, staying in folder mode but picking another folder makes
            ' needToChangePath True, so RetCode becomes 2 even when no tires are loaded.
            If needToChangePath Then RetCode = 2

            If (needToChangePath) And (needToClearTireMode Or needToClearVehicleMode) Then
                Dim result As DialogResult = MessageBox.Show("Warning: Changing the tire database will clear all active graphs and tire selections." & vbNewLine & "Do you want to continue?", "QUASATOR TireAnalyzer", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                ' continueSearch is True when the user answers No, and the loop then reopens the
                ' dialog. On Yes, only the modes that had tires are cleared, and RetCode becomes
                ' 3.
                continueSearch = (result = Windows.Forms.DialogResult.No)
                If Not continueSearch Then
                    If needToClearTireMode Then
                        Singletons.myMain.tireMode.Clear_Tires()
                    End If
                    If needToClearVehicleMode Then
                        Singletons.myMain.vehicleMode.Clear_Tires()
                    End If
                    RetCode = 3
                    Exit Do
                End If
                openTo = PrefPage.TireDBPage
            Else
                Exit Do
            End If
        Loop
        ' Reached only through Exit Do. Applying, updating globals and then raising the event in
        ' this order lets handlers see the new Singletons values.
        SetTo(PrefDialog.Prefs)
        Update_Global()
        RaiseEvent PreferencesChanged(Me)
        End Using
        Return RetCode
    End Function

    ''' <summary>
    ''' Edits format 0. PreferencesChanged is raised only on OK, and the dialog receives Nothing
    ''' when no title format exists yet.
    ''' </summary>
    Public Sub ShowGraphTitleOptions()
        Using title_dlg As New GraphTitleFormat

            title_dlg.FormatString = Me(0)
            If title_dlg.ShowDialog() = DialogResult.OK Then
                Me(0) = title_dlg.FormatString
                RaiseEvent PreferencesChanged(Me)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Edits format 1; assigning through the default property grows the array when it holds fewer
    ''' than two entries.
    ''' </summary>
    Public Sub ShowGraphSubtitleOptions()
        Using title_dlg As New GraphTitleFormat

            title_dlg.FormatString = Me(1)
            If title_dlg.ShowDialog() = DialogResult.OK Then
                Me(1) = title_dlg.FormatString
                RaiseEvent PreferencesChanged(Me)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Copies the editable settings from pref into this instance. CarPic_FN and
    ''' veh_InPresMarkerType are not copied.
    ''' </summary>
    Public Sub SetTo(ByVal pref As Tireopt_Settings)
        Dim i As Integer
        prefName = pref.prefName

        Me.TitleFont = pref.TitleFont
        Me.SubtitleFont = pref.SubtitleFont
        Me.AxesFont = pref.AxesFont
        Me.TickFont = pref.TickFont
        Me.LegendFont = pref.LegendFont

        ' plot_ranges and vehModeColors are cloned, but the fonts and the colour, line and marker
        ' arrays are assigned by reference. Afterwards those arrays are the same objects as
        ' pref's, so an edit through either instance shows in both.
        Me.plot_ranges = CType(pref.plot_ranges.Clone(), TirePlotRanges)

        Me.tire_colorOrder = pref.tire_colorOrder
        Me.tire_typeOrder = pref.tire_typeOrder
        Me.tire_markerOrder = pref.tire_markerOrder
        Me.tire_positionType = pref.tire_positionType
        Me.tire_positionMarker = pref.tire_positionMarker

        Me.tire_lineWidth = pref.tire_lineWidth
        Me.tire_markerSize = pref.tire_markerSize
        ' Clearing first and copying entry by entry gives this instance its own array with exactly
        ' pref's count. For example, three formats here and two in pref leave two.
        Me.tire_titleFormat = Nothing

        For i = 0 To pref.FormatStringCount - 1
            Me.FormatString(i) = pref.FormatString(i)
        Next

        Me.veh_positionColor = pref.veh_positionColor
        Me.veh_stateMarker = pref.veh_stateMarker

        Me.veh_lineWidth = pref.veh_lineWidth
        Me.veh_markerSize = pref.veh_markerSize
        Me.veh_markerType = pref.veh_markerType
        Me.veh_lineType = pref.veh_lineType

        Me.Team_Name = pref.Team_Name
        Me.Page_Header = pref.Page_Header
        Me.Page_Footer = pref.Page_Footer

        Me.vehModeColors = CType(pref.vehModeColors.Clone, Color())

        Me.Use_Tire_DB_Path = pref.Use_Tire_DB_Path
        Me.Tire_DbPath = pref.Tire_DbPath
        Me.Tire_DbFile = pref.Tire_DbFile
    End Sub

    ''' <summary>
    ''' Returns the live object rather than a copy, so callers that change it change these settings
    ''' directly, unlike SetTo, which clones.
    ''' </summary>
    Public Property DefaultPlotRanges() As TirePlotRanges
        Get
            Return Me.plot_ranges
        End Get
        Set(ByVal Value As TirePlotRanges)
            Me.plot_ranges = Value
        End Set
    End Property

    Public Property TitleFont() As Font
        Get
            Return _titleFont
        End Get
        Set(ByVal newValue As Font)
            _titleFont = newValue
        End Set
    End Property

    Public Property SubtitleFont() As Font
        Get
            Return _subtitleFont
        End Get
        Set(ByVal newValue As Font)
            _subtitleFont = newValue
        End Set
    End Property

    Public Property TickFont() As Font
        Get
            Return _tickFont
        End Get
        Set(ByVal newValue As Font)
            _tickFont = newValue
        End Set
    End Property

    Public Property AxesFont() As Font
        Get
            Return _axesFont
        End Get
        Set(ByVal newValue As Font)
            _axesFont = newValue
        End Set
    End Property

    ''' <summary>
    ''' Stays Nothing after construction until ReadPreferences or SetTo supplies a font.
    ''' </summary>
    Public Property LegendFont() As Font
        Get
            Return _legendfont
        End Get
        Set(ByVal newValue As Font)
            _legendfont = newValue
        End Set
    End Property

End Class
