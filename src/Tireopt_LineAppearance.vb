' Describes how one plotted line looks: its color, dash style, marker, line width and marker size.
' Color, dash style and marker each hold both an index into settings palettes (vehicle or tire
' lists, chosen by isVehicleMode) and a specific value, plus a flag saying which one is used.
' Width and marker size are either custom or follow settings defaults. A cached Pen is built from
' the resolved color, width and dash style, and IsDirty compares a hash of the resolved look with
' the one taken at the last rebuild. The constructors, Clone, CopyLineColor and the binary
' read/write keep each part's indexed or specific choice.
Imports System.Drawing.Drawing2D

''' <summary>
''' Serializable, but the common reference is marked NonSerialized, so a deserialized instance holds
''' Nothing there until it is assigned.
''' </summary>
<Serializable()> _
Public Class Tireopt_LineAppearance
    Implements QUASATOR_LineAppearanceInterface, ICloneable
    '----------
    <NonSerialized()> Private common As CommonData

    ''' <summary>
    ''' Both halves of each index/specific pair are kept, so switching the flag back restores the
    ''' earlier index or value unchanged.
    ''' </summary>
    Public color_index As Integer
    Public color_spec As Drawing.Color
    Public colorIndexed As Boolean
    ''' <summary>
    ''' type_index is used directly as an array index into the settings line-type lists, with no
    ''' wrapping, unlike color_index.
    ''' </summary>
    Private type_index As Integer
    Private type_spec As Integer
    Private typeIndexed As Boolean
    ''' <summary>
    ''' In vehicle mode marker_index only decides marker versus no marker (greater than zero or
    ''' not). In tire mode it indexes tire_positionMarker.
    ''' </summary>
    Private marker_index As Integer
    Private marker_spec As Integer
    Private markerIndexed As Boolean

    ''' <summary>
    ''' _lineWidth and marker_Size count only while their custom flag is True; otherwise the
    ''' settings defaults for the current mode are used.
    ''' </summary>
    Private _lineWidth As Integer
    Private custom_width As Boolean = False
    Private marker_Size As Integer
    Private custom_markerSize As Boolean = False

    ''' <summary>
    ''' curPen is rebuilt lazily. lastHash is the GetHash value taken at the last rebuild and is
    ''' what IsDirty compares against.
    ''' </summary>
    Private curPen As Drawing.Pen
    Private lastHash As Integer
    ''' <summary>
    ''' Both flags start True, so the first IsDirty read reports dirty and the first Pen read builds
    ''' a pen.
    ''' </summary>
    Private userSetDirty As Boolean = True
    Private penDirty As Boolean = True

    Public isVehicleMode As Boolean = False
    '-----------------
    Public Sub New()
    End Sub
    '-----
    Public Sub New(ByRef data As CommonData, ByVal vehicleMode As Boolean)
        common = data
        isVehicleMode = vehicleMode
        If isVehicleMode Then
            MarkerIndex = 1
        End If
        AddHandler Singletons.SettingsInstance.PreferencesChanged, AddressOf PrefUpdate
    End Sub
    '-------
    Public Sub New(ByVal from As Tireopt_LineAppearance)
        ' Copies through the setters, so each flag matches the source and the color and type
        ' setters rebuild this object's pen. Width and marker size are copied only when the source
        ' has custom values; otherwise they keep following the defaults.
        isVehicleMode = from.isVehicleMode
        If from.colorIndexed Then
            ColorIndex = from.color_index
        Else : ColorSpecific = from.color_spec
        End If
        If from.typeIndexed Then
            LineTypeIndex = from.type_index
        Else : LineTypeSpecific = from.type_spec
        End If
        If from.markerIndexed Then
            MarkerIndex = from.marker_index
        Else : MarkerSpecific = from.marker_spec
        End If
        If from.custom_width Then
            LineWidth() = from.LineWidth
        End If
        If from.custom_markerSize Then
            MarkerSize() = from.MarkerSize
        End If
        common = from.common
        AddHandler Singletons.SettingsInstance.PreferencesChanged, AddressOf PrefUpdate
    End Sub
    '-------
    Public Overrides Function ToString() As String
        ' Reports only the color state: index, flag and ARGB of the specific color.
        ToString = "color  Index=" & color_index.ToString & "  Indexed=" & colorIndexed.ToString _
            & "  Specific=" & color_spec.A.ToString & "," & color_spec.R.ToString & "," & color_spec.G.ToString _
            & "," & color_spec.B.ToString
    End Function
    '-------------
    Private Sub PrefUpdate(ByVal sender As Tireopt_Settings)
        'this occurs whenever the user has changed settings but this object may not by affected, just mark pen dirty
        'this method helps ensure the object use current settings when editing settings,
        '   allows user to undo and get previous default
        penDirty = True
    End Sub

    ''' <summary>
    ''' LineColor and LineWidth resolve through settings when indexed or not custom. The LineTypes
    ''' value is assigned straight to DashStyle, so its numbers are taken as DashStyle values.
    ''' Recording the hash here lets IsDirty see no change until the resolved look differs.
    ''' </summary>
    Private Sub GeneratePen()
        curPen = New Drawing.Pen(LineColor, LineWidth)
        curPen.DashStyle = LineType
        lastHash = GetHash()
        penDirty = False
    End Sub
    ''' <summary>
    ''' Width and marker size are not considered; only the three palette-backed parts are.
    ''' </summary>
    Public ReadOnly Property FullyIndexed() As Boolean
        Get
            Return markerIndexed And typeIndexed And colorIndexed
        End Get
    End Property

    Public WriteOnly Property ColorIndex() As Integer
        Set(ByVal value As Integer)
            colorIndexed = True
            color_index = value
            GeneratePen()
        End Set
    End Property
    Public WriteOnly Property ColorSpecific() As Drawing.Color
        Set(ByVal value As Drawing.Color)
            colorIndexed = False
            color_spec = value
            GeneratePen()
        End Set
    End Property


    ''' <summary>
    ''' The index wraps with Mod, so with a 6-color palette index 8 gives 8 Mod 6 = 2, the third
    ''' color. The setter only marks the pen dirty and doesn't rebuild it.
    ''' </summary>
    Public Property LineColor() As Drawing.Color _
        Implements QUASATOR_LineAppearanceInterface.LineColor
        Get
            If colorIndexed Then
                Dim c() As Drawing.Color
                If isVehicleMode Then
                    c = SettingsInstance.veh_positionColor
                Else : c = SettingsInstance.tire_colorOrder
                End If
                Return c(color_index Mod c.Length)
            Else
                Return color_spec
            End If

        End Get
        Set(ByVal value As Drawing.Color)
            penDirty = True
            ' Color.Empty switches back to indexed and keeps whatever color_index was already
            ' stored.
            If value.Equals(Drawing.Color.Empty) Then
                'handle empty value to allow setting default from load file
                colorIndexed = True
                Exit Property
            End If
            color_spec = value
            colorIndexed = False
        End Set
    End Property
    ''' <summary>
    ''' Copies only the color choice from App. The unused half of this object's pair keeps its own
    ''' value.
    ''' </summary>
    Public Sub CopyLineColor(ByRef App As Tireopt_LineAppearance)
        If App.colorIndexed Then
            color_index = App.color_index
            colorIndexed = True
        Else
            color_spec = App.color_spec
            colorIndexed = False
        End If
        GeneratePen()
    End Sub
    Public WriteOnly Property LineTypeIndex() As Integer
        Set(ByVal value As Integer)
            typeIndexed = True
            type_index = value
            GeneratePen()
        End Set
    End Property
    Public WriteOnly Property LineTypeSpecific() As Integer
        Set(ByVal value As Integer)
            typeIndexed = False
            type_spec = value
            GeneratePen()
        End Set
    End Property

    ''' <summary>
    ''' The setter treats a negative value as "use the indexed type" and keeps the stored
    ''' type_index; a zero or positive value becomes the specific type.
    ''' </summary>
    Public Property LineType() As Plot_XY.LineTypes _
        Implements QUASATOR_LineAppearanceInterface.LineType
        Get
            If typeIndexed Then
                If isVehicleMode Then
                    Return SettingsInstance.veh_lineType(type_index)
                Else
                    Return SettingsInstance.tire_positionType(type_index)
                End If

            Else
                Return type_spec
            End If
        End Get
        Set(ByVal value As Plot_XY.LineTypes)
            If value >= 0 Then
                typeIndexed = False
                type_spec = value
            Else
                typeIndexed = True
            End If


            penDirty = True
        End Set
    End Property
    ''' <summary>
    ''' Marker setters leave the pen alone because the pen carries no marker; marker changes show up
    ''' through the IsDirty hash. Out-of-range indices are reported and clamped to the last entry,
    ''' so 7 with 5 entries (UBound 4) becomes 4.
    ''' </summary>
    Public WriteOnly Property MarkerIndex() As Integer
        Set(ByVal value As Integer)
            markerIndexed = True
            If value > UBound(SettingsInstance.tire_positionMarker) Then
                ShowError("Tireopt_LineAppearance.MarkerIndex Value=" & value _
                        & vbNewLine & Clean_StackTrace(Environment.StackTrace), Nothing)
                value = UBound(SettingsInstance.tire_positionMarker)
            End If
            marker_index = value
        End Set
    End Property
    Public WriteOnly Property MarkerSpecific() As Integer
        Set(ByVal value As Integer)
            markerIndexed = False
            If value > UBound(Plot_XY.MarkerType) Then
                ShowError("Tireopt_LineAppearance.MarkerIndex Value=" & value _
                        & vbNewLine & Clean_StackTrace(Environment.StackTrace), Nothing)
                value = UBound(SettingsInstance.tire_positionMarker)
            End If
            marker_spec = value
        End Set
    End Property
    ''' <summary>
    ''' Vehicle mode: index 0 gives no marker, and any positive index gives one settings marker,
    ''' veh_InPresMarkerType when inAnalysis is 2 and veh_stateMarker otherwise. Tire mode reports
    ''' an out-of-range index and falls back to entry 0.
    ''' </summary>
    Public Property MarkerType() As Plot_XY.MarkerTypes _
        Implements QUASATOR_LineAppearanceInterface.MarkerType
        Get
            If markerIndexed Then
                If isVehicleMode Then
                    If marker_index > 0 Then
                        If inAnalysis = 2 Then
                            Return SettingsInstance.veh_InPresMarkerType
                        Else
                            Return SettingsInstance.veh_stateMarker
                        End If
                    Else
                        Return Plot_XY.MarkerTypes.None
                    End If
                Else
                    If marker_index > UBound(SettingsInstance.tire_positionMarker) Then
                        ShowError("Tireopt_LineAppearance.MarkerType" _
                            & " marker_index=" & marker_index _
                            & vbNewLine & Clean_StackTrace(Environment.StackTrace), Nothing)
                        Return SettingsInstance.tire_positionMarker(0)
                    Else
                        Return SettingsInstance.tire_positionMarker(marker_index)
                    End If

                End If
            Else
                Return marker_spec
            End If
        End Get
        Set(ByVal value As Plot_XY.MarkerTypes)
            ' A negative value switches to the indexed marker and keeps marker_index.
            If value < 0 Then
                markerIndexed = True
            Else
                marker_spec = value
                markerIndexed = False
            End If
        End Set
    End Property
    ''' <summary>
    ''' A value of zero or less is stored but turns custom off, so the getter returns the mode's
    ''' settings default again.
    ''' </summary>
    Public Property MarkerSize() As Integer _
        Implements QUASATOR_LineAppearanceInterface.MarkerSize
        Get
            If custom_markerSize Then
                Return marker_Size
            Else
                If isVehicleMode Then Return SettingsInstance.veh_markerSize Else Return SettingsInstance.tire_markerSize
            End If
        End Get
        Set(ByVal value As Integer)
            marker_Size = value
            custom_markerSize = True
            If value <= 0 Then
                custom_markerSize = False
            End If
        End Set
    End Property
    ''' <summary>
    ''' Rebuilds only when a setter or a settings change has marked the pen dirty; otherwise the
    ''' cached pen is returned.
    ''' </summary>
    Public ReadOnly Property Pen() As Drawing.Pen _
        Implements QUASATOR_LineAppearanceInterface.Pen
        Get
            If penDirty Then GeneratePen()
            Return curPen
        End Get
    End Property
    ''' <summary>
    ''' Joins the resolved color's hash, line type, marker type, marker size and the stored width
    ''' field as "a,b,c,d,e," and hashes that string. Equal looks give equal strings within one
    ''' process.
    ''' </summary>
    Private Function GetHash() As Integer
        'generates a hash code becase GetHashCode behavior is uncertain
        Dim StrTot As String = ""
        StrTot &= LineColor.GetHashCode & ","
        StrTot &= LineType & ","
        StrTot &= MarkerType & ","
        StrTot &= MarkerSize & ","
        StrTot &= _lineWidth & ","
        Return StrTot.GetHashCode

    End Function

    ''' <summary>
    ''' Reading has a side effect: on a hash change it rebuilds the pen, which resets lastHash, so a
    ''' second read returns False unless userSetDirty is set. The setter controls only that user
    ''' flag.
    ''' </summary>
    Public Property IsDirty() As Boolean Implements QUASATOR_LineAppearanceInterface.IsDirty
        Get
            Dim res As Boolean
            Dim res2 As Boolean = True
            'have to set pen to enable hash to work
            If GetHash() <> lastHash Or curPen Is Nothing Then
                GeneratePen()
                res = True
            End If
            Return res Or userSetDirty
        End Get
        Set(ByVal Value As Boolean)
            userSetDirty = Value
        End Set
    End Property


    ''' <summary>
    ''' MemberwiseClone also copies the custom width and size flags, userSetDirty and lastHash. The
    ''' setters then store a fresh hash for the clone.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
        Dim res As Tireopt_LineAppearance
        ' MemberwiseClone copies width, size and the pen reference. The setters below then give
        ' the clone its own pen. As in the constructors, a PreferencesChanged handler is added
        ' for the clone.
        res = MemberwiseClone()
        res.isVehicleMode = isVehicleMode
        If colorIndexed Then
            res.ColorIndex = color_index
        Else : res.ColorSpecific = color_spec
        End If

        If typeIndexed Then
            res.LineTypeIndex = type_index
        Else : res.LineTypeSpecific = type_spec
        End If

        If markerIndexed Then
            res.MarkerIndex = marker_index
        Else : res.MarkerSpecific = marker_spec
        End If
        res.common = common
        AddHandler Singletons.SettingsInstance.PreferencesChanged, AddressOf res.PrefUpdate
        Return res
    End Function

    ''' <summary>
    ''' Field order must match ReadBinary exactly. Color is stored as R, G, B only, so alpha is not
    ''' written. Width and marker size are written only when custom, each after its flag.
    ''' </summary>
    Public Sub WriteBinary(ByRef sw As IO.BinaryWriter)
        sw.Write(isVehicleMode)
        sw.Write(color_index)
        sw.Write(color_spec.R)
        sw.Write(color_spec.G)
        sw.Write(color_spec.B)
        sw.Write(colorIndexed)

        sw.Write(type_index)
        sw.Write(type_spec)
        sw.Write(typeIndexed)

        sw.Write(marker_index)
        sw.Write(marker_spec)
        sw.Write(markerIndexed)

        sw.Write(custom_width)
        If custom_width Then sw.Write(_lineWidth)

        sw.Write(custom_markerSize)
        If custom_markerSize Then sw.Write(marker_Size)
    End Sub
    ''' <summary>
    ''' Goes through the constructor, so the settings handler is registered and the vehicle-mode
    ''' MarkerIndex of 1 is overwritten by the stored value. Fields are set directly, not through
    ''' setters, so no pen is built here; penDirty is still True and the first Pen read builds it.
    ''' </summary>
    Public Shared Function ReadBinary(ByRef sr As IO.BinaryReader, ByRef cdata As CommonData) _
        As Tireopt_LineAppearance
        Dim isVehicleMode As Boolean = sr.ReadBoolean
        Dim res As New Tireopt_LineAppearance(cdata, isVehicleMode)
        res.color_index = sr.ReadInt32
        Dim r, g, b As Byte
        r = sr.ReadByte
        g = sr.ReadByte
        b = sr.ReadByte
        res.color_spec = New Drawing.Color
        ' FromArgb with three components gives an opaque color, so any alpha written earlier is
        ' lost.
        res.color_spec = Drawing.Color.FromArgb(r, g, b)
        res.colorIndexed = sr.ReadBoolean

        res.type_index = sr.ReadInt32
        res.type_spec = sr.ReadInt32
        res.typeIndexed = sr.ReadBoolean

        res.marker_index = sr.ReadInt32
        res.marker_spec = sr.ReadInt32
        res.markerIndexed = sr.ReadBoolean

        If sr.ReadBoolean Then
            res._lineWidth = sr.ReadInt32
            res.custom_width = True
        End If
        If sr.ReadBoolean Then
            res.marker_Size = sr.ReadInt32
            res.custom_markerSize = True
        End If

        Return res
    End Function

    ''' <summary>
    ''' Like MarkerSize, a value of zero or less reverts to the settings default. Either way the pen
    ''' is marked dirty for the next read.
    ''' </summary>
    Public Property LineWidth() As Integer _
        Implements QUASATOR_LineAppearanceInterface.LineWidth
        Get
            If custom_width Then
                Return _lineWidth
            Else
                If isVehicleMode Then Return SettingsInstance.veh_lineWidth Else Return SettingsInstance.tire_lineWidth
            End If
        End Get
        Set(ByVal value As Integer)
            _lineWidth = value
            custom_width = True
            penDirty = True
            If value <= 0 Then custom_width = False
        End Set
    End Property

End Class
