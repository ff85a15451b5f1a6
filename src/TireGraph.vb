' Holds the settings of one tire plot (its X and Y quantities, the combined flag, per-axis range
' overrides, the lines drawn, and the title, legend and font choices) and turns them into title
' and legend text. Title lines come from format strings. FormatString falls back per index to the
' shared settings, and GenerateGraphString expands the backslash tokens using values that every
' line shares. GetStateVariablesRequired, through the two lookup tables, decides which state
' variables are worth mentioning, and the Single*Index properties report either an index common to
' all lines or a negative marker. WriteTemplate and ReadTemplate must keep the same field order,
' and CommonDataObject must be set before titles, domains or tire data are resolved.
Imports System.ComponentModel
Imports System.IO
Imports Microsoft.VisualBasic.CompilerServices
Imports QUASATOR_Tire_Loader
Imports QUASATOR_Tire_Model

'*****************************************************************
' CLASS: TireGraph
' 
' PURPOSE: Contains all the information about a graph.

''' <summary>
''' Represents a Tire Graph
''' <remarks>Formatted Set Functions
''' <para />
'''   Graph formatting parameters:
''' <list type="table">
''' <item><description>\xaxis</description><description> The graph's X-Axis Name</description></item>
''' <item><description>\yaxis</description><description> The graph's Y-Axis Name</description></item>
''' <item><description>\cam</description><description> The camber angle - denoted in parentheses</description></item>
''' <item><description>\angle</description><description> The tire slip angle - denoted in brackets</description></item>
''' <item><description>\ratio</description><description> The tire slip ratio - denoted in brackets</description></item>
''' <item><description>\fz</description><description> The tire load - denoted in brackets</description></item>
''' <item><description>\speed</description><description> The speed - denoted in brackets</description></item>
''' <item><description>\year</description><description> The year - denoted in brackets</description></item>
''' <item><description>\dnum</description><description> The D-Number - denoted in brackets</description></item>
''' <item><description>\psi</description><description> The inflation pressure - denoted in brackets</description></item>
''' <item><description>\turn</description><description> The turn name</description></item>
''' <item><description>\verbose</description><description> Denotes that the following format is used for the H and V axes if multiple choices are present - usually overwriting a portion of the H-and V-axis components</description></item>
''' <item><description>\{</description><description> Denotes that the following string is the custom verbose string - this is just another way of creating \verbose codes</description></item></list>
''' </remarks></summary>
<Serializable()>
Partial Public Class TireGraph
  Inherits QUASATOR_BasicGraph
  Implements ICloneable

  '-----------------------------------------------------------------
  ' STORED INFORMATION
  '-----------------------------------------------------------------
  Public xAxis As QUASATOR_XAxisType
  Public yAxis As QUASATOR_YAxisType
  Public combined As Boolean
  Public customRanges As TirePlotRanges
  ''' <summary>
  ''' Five flags, indexes 0 to 4, read by XDomain as 0 camber, 1 load, 2 slip angle, 3 slip ratio
  ''' and 4 speed; a True flag makes the matching customRanges entry win over the shared ranges.
  ''' </summary>
  Public useCustomRanges(4) As Boolean
  ''' <summary>
  ''' Shown in titles by the \delta token when the axis pair needs it, and saved and loaded with the
  ''' template.
  ''' </summary>
  Public deltaFz As Double

  ''' <summary>
  ''' Primary TireLine objects; the Single*Index properties, GetLegendFormat and the template file
  ''' look only at this list.
  ''' </summary>
  Public lines As ArrayList
  ''' <summary>
  ''' Comparison lines, resolved through the comp-tire lookups of CommonData; GenerateGraphString
  ''' checks them for shared year, D-number and inflation, but they are not written by
  ''' WriteTemplate.
  ''' </summary>
  Public compLines As ArrayList
  Public vehicleMode As Boolean = False

  ''' <summary>
  ''' Excluded from serialization, so a deserialized graph has no data source until CommonDataObject
  ''' is assigned again.
  ''' </summary>
  <NonSerialized()>
  Private common As CommonData

  Private xMultiplier As Double = 1
  Private yMultiplier As Double = 1
  ''' <summary>
  ''' Per-graph title format overrides; a Nothing slot, or a slot past the end, falls back to the
  ''' settings format at the same index.
  ''' </summary>
  Private formatStrings() As String
  Private font_subtitle As Font

  Public isAllPoints As Boolean = False
  Public pointsTurnedOnArray As Boolean()

  ''' <summary>
  ''' Remembers which CommonData currently has DataChanged attached, so the CommonDataObject setter
  ''' can tell whether it still has to subscribe.
  ''' </summary>
  Private dbg_common As CommonData = Nothing

  ''' <summary>
  ''' Indexed by the numeric value of QUASATOR_XAxisType, so the entry order must follow that enum's
  ''' order. Each entry lists the state variables that stay fixed along one line for that X
  ''' quantity.
  ''' </summary>
  Private Shared ReadOnly X_StateVarRequirements() As QUASATOR_StateVarFlag =
      {QUASATOR_StateVarFlag.Need_Camber Or QUASATOR_StateVarFlag.Need_SlipRatio Or QUASATOR_StateVarFlag.Need_Fz,
       QUASATOR_StateVarFlag.Need_Camber Or QUASATOR_StateVarFlag.Need_SlipAngle Or QUASATOR_StateVarFlag.Need_Fz,
       QUASATOR_StateVarFlag.Need_SlipAngle Or QUASATOR_StateVarFlag.Need_SlipRatio Or QUASATOR_StateVarFlag.Need_Fz,
       QUASATOR_StateVarFlag.Need_Speed Or QUASATOR_StateVarFlag.Need_Delta_Fz Or QUASATOR_StateVarFlag.Need_Camber Or QUASATOR_StateVarFlag.Need_SlipAngle Or QUASATOR_StateVarFlag.Need_SlipRatio Or QUASATOR_StateVarFlag.Need_Fz,
       QUASATOR_StateVarFlag.Need_Camber Or QUASATOR_StateVarFlag.Need_SlipAngle Or QUASATOR_StateVarFlag.Need_SlipRatio,
       QUASATOR_StateVarFlag.Need_Camber Or QUASATOR_StateVarFlag.Need_SlipAngle Or QUASATOR_StateVarFlag.Need_SlipRatio Or QUASATOR_StateVarFlag.Need_Fz,
       QUASATOR_StateVarFlag.Need_Delta_Fz Or QUASATOR_StateVarFlag.Need_Camber Or QUASATOR_StateVarFlag.Need_Fz,
       QUASATOR_StateVarFlag.None_Variables,
       QUASATOR_StateVarFlag.None_Variables,
       QUASATOR_StateVarFlag.None_Variables}
  ''' <summary>
  ''' Indexed by the numeric value of XAxisType, so its order must follow that enum.
  ''' </summary>
  Private Shared ReadOnly XAxisTitleName() As String = {
      "Slip Angle",
      "Slip Ratio",
      "Camber Angle",
      "Inflation Pressure",
      "Vertical Load",
      "Longitudinal Force",
      "Speed"}
  ''' <summary>
  ''' Unit suffixes for XAxisValue, also indexed by the XAxisType value; out-of-range values are
  ''' caught there and give an empty suffix.
  ''' </summary>
  Private Shared ReadOnly XAxisTitleValues() As String = {" (deg)", " (%)", " (deg)", " (psi)", " (lbs)", " (lbs)", " (mph)", " (deg)"}
  '-----------------------------------------------------------------
  ' SERIALIZED VARIABLES
  ' classVersion - the latest class version. Allows for the updating of the GraphView save file without breaking backward compatibility
  '-----------------------------------------------------------------
  Private Shared ReadOnly Y_StateVarRequirements() As QUASATOR_StateVarFlag =
      {QUASATOR_StateVarFlag.Need_Camber Or QUASATOR_StateVarFlag.Need_SlipAngle Or QUASATOR_StateVarFlag.Need_Fz,
       QUASATOR_StateVarFlag.Need_Camber Or QUASATOR_StateVarFlag.Need_SlipAngle Or QUASATOR_StateVarFlag.Need_Fz,
       QUASATOR_StateVarFlag.Need_Camber Or QUASATOR_StateVarFlag.Need_SlipAngle Or QUASATOR_StateVarFlag.Need_Fz,
       QUASATOR_StateVarFlag.Need_Camber Or QUASATOR_StateVarFlag.Need_SlipRatio Or QUASATOR_StateVarFlag.Need_Fz,
       QUASATOR_StateVarFlag.Need_Speed Or QUASATOR_StateVarFlag.Need_Camber Or QUASATOR_StateVarFlag.Need_Fz,
       QUASATOR_StateVarFlag.Need_Speed Or QUASATOR_StateVarFlag.Need_Delta_Fz Or QUASATOR_StateVarFlag.Need_Camber Or QUASATOR_StateVarFlag.Need_Fz,
       QUASATOR_StateVarFlag.Need_Camber Or
       QUASATOR_StateVarFlag.Need_Fz,
       QUASATOR_StateVarFlag.Need_Camber Or
       QUASATOR_StateVarFlag.Need_Fz,
       QUASATOR_StateVarFlag.None_Variables,
       QUASATOR_StateVarFlag.Need_Camber Or
       QUASATOR_StateVarFlag.Need_SlipAngle,
       QUASATOR_StateVarFlag.None_Variables,
       QUASATOR_StateVarFlag.None_Variables,
       QUASATOR_StateVarFlag.None_Variables,
       QUASATOR_StateVarFlag.Need_Camber Or
       QUASATOR_StateVarFlag.Need_SlipRatio Or
       QUASATOR_StateVarFlag.Need_SlipAngle Or
       QUASATOR_StateVarFlag.Need_Fz}
  ''' <summary>
  ''' Indexed by the numeric value of YAxisType; YAxisLabel adds a "Combined " prefix to these in
  ''' combined mode.
  ''' </summary>
  Private Shared ReadOnly YAxisTitleName() As String = {
      "Lateral Force",
      "Aligning Torque",
      "Overturning Moment",
      "Longitudinal Force",
      "Loaded Radius",
      "Spring Rate",
      "Cornering Stiffness",
      "Longitudinal Stiffness",
      "Optimum Inflation Pressure",
      "Cornering Local",
      "Spring Rate Local",
      "Camber Thrust",
      "Total Rear Lateral Force",
      ""}
  ''' <summary>
  ''' Unit suffixes indexed by YAxisType; this list is shorter than YAxisTitleName, so Y types past
  ''' its last index get an empty suffix from YAxisValue.
  ''' </summary>
  Private Shared ReadOnly YAxisTitleValues() As String =
      {" (lbs)",
       " (in-lbs)",
       " (in-lbs)",
       " (lbs)",
       " (in)",
       " (lbs/in)",
       " (lbs/deg)",
       " (lbs/%)",
       " (psi)",
       " (lbs/deg)",
       " (lbs/in)"}

  ''' <summary>
  ''' ReadTemplate compares this value exactly and stops reading on any mismatch, so changing the
  ''' field layout of the template means changing this constant.
  ''' </summary>
  Private Const classVersion As Double = 0.1

  '*****************************************************************
  ' PROPERTY: FormatStrings (s)
  ' PURPOSE: Accesses the Format Strings, or generates them from the Graph settings
  '*****************************************************************
  ''' <summary>
  ''' Gets or sets custom formatting rules
  ''' </summary>
  ''' <param name="index">Zero-based index, refers to Title Lines of plots</param>
  <Browsable(False)>
  Default Public Property FormatString(index As Integer) As String
    Get
      ' With no local overrides, the shared settings format for this index is used, and an empty
      ' string when that is Nothing too.
      If formatStrings Is Nothing Then Return If(SettingsInstance()(index), "")
      If index < 0 OrElse index >= formatStrings.Length Then Return If(SettingsInstance()(index), "")
      ' A slot that exists but was cleared to Nothing still falls back to the settings format.
      Return If(formatStrings(index), If(SettingsInstance()(index), ""))
    End Get
    Set(value As String)
      If index < 0 Then Return
      ' Grows the array to index+1 entries and keeps existing values. Example: setting index 1 on
      ' an empty graph makes two slots, and slot 0 stays Nothing, so it keeps falling back to the
      ' settings.
      If formatStrings Is Nothing OrElse index >= formatStrings.Length Then ReDim Preserve formatStrings(index)
      formatStrings(index) = value
    End Set
  End Property

  ''' <summary>
  ''' Gets or sets the Main Title's custom formatting rule
  ''' </summary>
  <Browsable(True), Editor(GetType(TireGraph_Format_UIEditor), GetType(Drawing.Design.UITypeEditor))>
  Property MainTitleFormat As String
    Get
      Return FormatString(0)
    End Get
    Set(value As String)
      ' An empty string is stored as Nothing, so clearing the text in the property grid restores
      ' the settings default instead of showing a blank title.
      If value?.Length = 0 Then
        FormatString(0) = Nothing
      Else
        FormatString(0) = value
      End If
      RaiseRedrawGraphEvent()
    End Set
  End Property

  ''' <summary>
  ''' Gets or sets the Subtitle's custom formatting rule
  ''' </summary>
  <Browsable(True), Editor(GetType(TireGraph_Format_UIEditor), GetType(Drawing.Design.UITypeEditor))>
  Property SubtitleFormat As String
    Get
      Return FormatString(1)
    End Get
    Set(value As String)
      If value?.Length = 0 Then
        FormatString(1) = Nothing
      Else
        FormatString(1) = value
      End If
      RaiseRedrawGraphEvent()
    End Set
  End Property

  <Browsable(False)>
  Public ReadOnly Property FormatStringsCount As Integer
    Get
      ' Counts only local slots, including Nothing ones; TitleLineCount takes the larger of this
      ' and the settings count.
      Return If(formatStrings?.Length, 0)
    End Get
  End Property

  <Browsable(False)>
  Public Property X_Multiplier As Double
    Set(value As Double)
      xMultiplier = value
    End Set
    Get
      Return xMultiplier
    End Get
  End Property

  <Browsable(False)>
  Public Property Y_Multiplier As Double
    Set(value As Double)
      yMultiplier = value
    End Set
    Get
      Return yMultiplier
    End Get
  End Property

  Public Function GenerateGraphString(format As String) As String
    ' The remaining code builds up to three groups (axis names, shared state values, shared tire
    ' facts) from the tokens found anywhere in the format, then joins them in that fixed order, so
    ' the position of a token in the format does not change the output order.
    If format Is Nothing Then Return Nothing
    Dim Verbose As Boolean = False
    Dim camberVal, slipRatioVal, slipAngleVal, LoadVal, speedVal As Double
    Dim camberSingle, slipRatioSingle, slipAngleSingle, loadSingle, stateVarSingle As Integer

    ' With \verbose, a quantity that differs between lines is shown as "Multiple ..." text;
    ' without it, that quantity is left out.
    If format.IndexOf("\verbose") >= 0 Then
      Verbose = True
    Else
      Verbose = False
    End If

    ' Each index is the value shared by all primary lines, or negative when lines disagree or
    ' there are none, in which case the matching value below stays 0 and is never printed.
    camberSingle = SingleCamberIndex
    slipAngleSingle = SingleSlipAngleIndex
    slipRatioSingle = SingleSlipRatioIndex
    loadSingle = SingleVerticalLoadIndex
    stateVarSingle = SingleStateIndex

    Dim turnName As String = ""

    ' -2 from SingleStateIndex means the lines use different state sources or there are no lines,
    ' so no state values can be shown.
    If stateVarSingle = -2 Then
      Return "DOESN'T HANDLE OVERLAYS YET"
    Else
      Dim aState As StateVariables_Double
      aState = common.GetState(stateVarSingle)
      If aState IsNot Nothing Then
        ' The shared indexes select entries in the arrays of the state object that all lines read
        ' from.
        If camberSingle >= 0 Then camberVal = aState.camber(camberSingle)
        If slipAngleSingle >= 0 Then slipAngleVal = aState.slipAngle(slipAngleSingle)
        If slipRatioSingle >= 0 Then slipRatioVal = aState.slipRatio(slipRatioSingle)
        If loadSingle >= 0 Then LoadVal = aState.load(loadSingle)
        speedVal = aState.speed
        turnName = aState.turnLocationName
      End If
    End If

    '---------------------------------------------------------------
    ' Y, X-AXIS
    '---------------------------------------------------------------
    Dim axisStr As New ArrayList

    If format.IndexOf(("\yaxis")) >= 0 Then
      If format.IndexOf(("\xaxis")) >= 0 Then
        ' Both tokens give one entry such as "Lateral Force vs. Slip Angle"; the Y label always
        ' comes first.
        axisStr.Add(YAxisLabel + " vs. " + XAxisLabel)
      Else
        axisStr.Add(YAxisLabel)
      End If
    ElseIf format.IndexOf(("\xaxis")) >= 0 Then
      axisStr.Add(XAxisLabel)
    End If

    '---------------------------------------------------------------
    ' CREATE STRINGS OF STATE VARIABLES
    '---------------------------------------------------------------
    Dim stateStr As New ArrayList
    ' Only state variables that stay fixed along a line for this axis pair are printed, so a token
    ' for a variable plotted on the X axis adds nothing.
    Dim requirements As Integer = GetStateVariablesRequired
    If (format.IndexOf("\cam") >= 0) And (requirements And QUASATOR_StateVarFlag.Need_Camber) Then
      If camberSingle >= 0 Then
        If inTireMode Then
          stateStr.Add(CStr(camberVal) + " deg. Inclination")
        Else
          ' Outside tire mode the sign is flipped for lines whose tire index is 0 or 2. Example: a
          ' shared camber of 1.5 on such a line prints "-1.5 deg. Camber", and on tire index 1 it
          ' prints "1.5 deg. Camber".
          If Line(0).tireIndex = 0 Or Line(0).tireIndex = 2 Then
            stateStr.Add(CStr((-CDbl(camberVal)).ToString + " deg. Camber"))
          Else
            stateStr.Add(CStr(camberVal) + " deg. Camber")
          End If
        End If
      ElseIf Verbose Then
        If inTireMode Then
          stateStr.Add(CStr("Multiple Inclinations"))
        Else
          stateStr.Add(CStr("Multiple Cambers"))
        End If
      End If
    End If
    If (format.IndexOf("\angle") >= 0) And (requirements And QUASATOR_StateVarFlag.Need_SlipAngle) Then

      If slipAngleSingle >= 0 Then
        stateStr.Add(CStr(slipAngleVal) + " deg. Slip")
      ElseIf Verbose Then
        stateStr.Add(CStr("Multiple Slip Angles"))
      End If
    End If

    If (format.IndexOf("\ratio") >= 0) And (requirements And QUASATOR_StateVarFlag.Need_SlipRatio) Then
      If slipRatioSingle >= 0 Then
        stateStr.Add(CStr(slipRatioVal) + "% Slip")
      ElseIf Verbose Then
        stateStr.Add(CStr("Multiple Slip Ratios"))
      End If
    End If

    If (format.IndexOf("\fz") >= 0) And (requirements And QUASATOR_StateVarFlag.Need_Fz) Then
      If loadSingle >= 0 Then
        stateStr.Add(CStr(LoadVal) + " lbs Fz")
      ElseIf Verbose Then
        stateStr.Add(CStr("Multiple Loads"))
      End If
    End If

    ' Speed and \delta have no single-index check; when the pair needs them they are printed from
    ' the state's speed and from deltaFz.
    If format.IndexOf("\speed") >= 0 Then
      If requirements And QUASATOR_StateVarFlag.Need_Speed Then stateStr.Add(CStr(speedVal) + " MPH")
    End If

    If format.IndexOf("\delta") >= 0 Then
      If requirements And QUASATOR_StateVarFlag.Need_Delta_Fz Then stateStr.Add(CStr(deltaFz) + " lbs delta")
    End If

    '---------------------------------------------------------------
    ' TIRE-SPECIFIC CONDITIONS
    '---------------------------------------------------------------
    Dim tireStr As New ArrayList
    Dim nameAddedYear As Boolean = False
    Dim nameAddedDNum As Boolean = False
    Dim nameAddedInflation As Boolean = False

    Dim dNum As String = ""

    Dim year As Integer
    Dim inflation As Double

    Dim firstTire As Boolean = True

    Dim tireIndex As Integer
    Dim tire As TireObject
    Dim aLine As TireLine
    Dim drawnLine As Boolean = False
    Dim val As Double

    ' The first active line whose tire resolves sets the reference year, D-number and inflation;
    ' each later active tire clears any flag whose value differs. If no tire resolves, all three
    ' flags stay False.
    For count As Integer = 0 To lines.Count - 1
      aLine = CType(lines(count), TireLine)
      If aLine.IsActive Then
        ' Set for any active line, even when its tire cannot be resolved; used below to tell "no
        ' selected tires" apart from "multiple pressures".
        drawnLine = True
        tireIndex = aLine.tireIndex
        tire = CommonDataObject.GetTireObject(tireIndex)
        If tire IsNot Nothing Then
          If firstTire Then
            nameAddedYear = True
            year = tire.YearValue
            nameAddedDNum = True
            dNum = tire.DNumberString
            nameAddedInflation = True
            inflation = CType(CommonDataObject.GetTire(tireIndex), QUASATOR_Tire).Inflation
            firstTire = False
          Else
            tire = CommonDataObject.GetTireObject(tireIndex)
            Dim otherInflation As Double = CType(CommonDataObject.GetTire(tireIndex), QUASATOR_Tire).Inflation
            If nameAddedYear And (tire.YearValue <> year) Then nameAddedYear = False
            If nameAddedDNum And (tire.DNumberString <> dNum) Then nameAddedDNum = False
            If nameAddedInflation And (otherInflation <> inflation) Then nameAddedInflation = False
          End If
        End If
      End If
    Next

    ' Same comparison over the comparison lines, continuing from the reference taken above, so a
    ' primary tire and a comparison tire with different D-numbers also count as multiple tires.
    For count As Integer = 0 To compLines.Count - 1
      aLine = CType(compLines(count), TireLine)
      If aLine.IsActive Then
        drawnLine = True
        tireIndex = aLine.tireIndex
        tire = CommonDataObject.GetCompTireObject(tireIndex)
        If tire IsNot Nothing Then
          If firstTire Then
            nameAddedYear = True
            year = tire.YearValue
            nameAddedDNum = True
            dNum = tire.DNumberString
            nameAddedInflation = True
            inflation = CType(CommonDataObject.GetCompTire(tireIndex), QUASATOR_Tire).Inflation
            firstTire = False
          Else
            tire = CommonDataObject.GetCompTireObject(tireIndex)
            val = CType(CommonDataObject.GetCompTire(tireIndex), QUASATOR_Tire).Inflation
            If nameAddedYear And (tire.YearValue <> year) Then nameAddedYear = False
            If nameAddedDNum And (tire.DNumberString <> dNum) Then nameAddedDNum = False
            If nameAddedInflation And (val <> inflation) Then nameAddedInflation = False
          End If
        End If
      End If
    Next

    If format.IndexOf("\year") >= 0 Then
      If nameAddedYear Then
        tireStr.Add(year.ToString)
      End If
    End If

    If format.IndexOf("\dnum") >= 0 Then
      If nameAddedDNum Then
        tireStr.Add(dNum)
      ElseIf Verbose Then
        tireStr.Add("Multiple Tires")
      End If
    End If

    If format.IndexOf("\psi") >= 0 Then
      ' When inflation is the X quantity, no single pressure is printed; when the Y quantity is
      ' the optimum pressure, nothing is added at all.
      If XAxisType = QUASATOR_XAxisType.Inflation Then
        If Verbose Then tireStr.Add(" @ All Pressures")
      Else
        If YAxisType = QUASATOR_YAxisType.OptimimumInflationPressure Then

        ElseIf nameAddedInflation Then
          ' Puts an "@" between the tire description and the pressure. Example: year 2019,
          ' D-number text "X1" and 30 psi give "2019 X1 @ 30 psi".
          If tireStr.Count > 0 Then tireStr.Add("@")
          tireStr.Add(inflation.ToString + " psi")
        ElseIf Verbose Then
          If drawnLine Then
            tireStr.Add(" @ Multiple Pressures")
          Else
            ' Verbose output with no active lines replaces any year or D-number text with a single
            ' notice.
            tireStr.Clear()
            tireStr.Add("No Selected Tires")
          End If
        End If
      End If
    End If

    '---------------------------------------------------------------
    ' CREATE TURN CONDITIONS STRING
    '---------------------------------------------------------------
    Dim returnValue As String = ""
    Dim addedAxisString As Boolean = False

    ' Example: axis text "Lateral Force vs. Slip Angle", states "2 deg. Inclination" and "1000 lbs
    ' Fz", and tire text "30 psi" join to "Lateral Force vs. Slip Angle @ 2 deg. Inclination, 1000
    ' lbs Fz 30 psi".
    If axisStr.Count > 0 Then
      returnValue = returnValue + String.Join(" ", CType(axisStr.ToArray(GetType(String)), String()))
      addedAxisString = True
    End If

    If stateStr.Count > 0 Then
      If addedAxisString Then returnValue = returnValue + " @ "
      returnValue = returnValue + String.Join(", ", CType(stateStr.ToArray(GetType(String)), String()))
    End If

    If tireStr.Count > 0 Then
      If returnValue.Length > 0 Then returnValue = returnValue + " "
      returnValue = returnValue + String.Join(" ", CType(tireStr.ToArray(GetType(String)), String()))
    End If

    ' Copies the literal text after "\{" up to its matching brace, counting nested braces.
    ' Example: "\{Run A}" scans 6 characters including the closing brace, and Substring keeps the
    ' first 5, "Run A". The text is appended with no separator.
    If format.IndexOf("\{") >= 0 Then
      Dim numOfBlocks As Integer = 1
      Dim chars As Integer = 0
      Dim startOfSubString As Integer = format.IndexOf("\{") + 2

      While (numOfBlocks <> 0) And (startOfSubString + chars < format.Length)

        If format.Chars(startOfSubString + chars) = "}"c Then
          numOfBlocks -= 1
        ElseIf format.Chars(startOfSubString + chars) = "{"c Then
          numOfBlocks += 1
        End If

        chars += 1
      End While

      ' If "\{" ends the format, the loop never runs and nothing is appended.
      If chars > 0 Then
        returnValue = returnValue + format.Substring(startOfSubString, chars - 1)
      End If
    End If

    ' The turn name is appended directly after whatever came before, with no space.
    If format.IndexOf("\turn") >= 0 Then
      returnValue = returnValue + turnName
    End If
    Return returnValue
  End Function

  <Browsable(False)>
  Public ReadOnly Property SingleTireIndex() As Integer
    Get
      ' Returns the tire index shared by every primary line, or -1 when there are no lines or any
      ' two differ; the camber, slip-angle, slip-ratio and load versions below follow the same
      ' pattern.
      If (lines Is Nothing) OrElse (lines.Count = 0) Then
        Return -1
      Else
        Dim line As TireLine = lines(0)
        Dim tireIndex As Integer = line.tireIndex

        For count As Integer = 1 To lines.Count - 1
          line = lines(count)
          If tireIndex <> line.tireIndex Then Return -1
        Next
        Return tireIndex
      End If
    End Get
  End Property

  <Browsable(False)>
  Public ReadOnly Property SingleStateIndex() As Integer
    Get
      If (lines Is Nothing) OrElse (lines.Count = 0) Then
        ' Uses -2 rather than -1 for "none or mixed", and GenerateGraphString tests for exactly
        ' -2.
        Return -2
      Else
        Dim line As TireLine = lines(0)
        Dim stateIndex As Integer = line.stateSource

        For count As Integer = 1 To lines.Count - 1
          line = lines(count)
          If stateIndex <> line.stateSource Then Return -2
        Next
        Return stateIndex
      End If
    End Get
  End Property

  <Browsable(False)>
  Public ReadOnly Property SingleCamberIndex() As Integer
    Get
      If (lines Is Nothing) OrElse (lines.Count = 0) Then
        Return -1
      Else
        Dim line As TireLine = lines(0)
        Dim camberIndex As Integer = line.camberIndex

        For count As Integer = 1 To lines.Count - 1
          line = lines(count)
          If camberIndex <> line.camberIndex Then Return -1
        Next
        Return camberIndex
      End If
    End Get
  End Property

  <Browsable(False)>
  Public ReadOnly Property SingleSlipAngleIndex() As Integer
    Get
      If (lines Is Nothing) OrElse (lines.Count = 0) Then
        Return -1
      Else
        Dim line As TireLine = lines(0)
        Dim slipAngleIndex As Integer = line.slipAngleIndex

        For count As Integer = 1 To lines.Count - 1
          line = lines(count)
          If slipAngleIndex <> line.slipAngleIndex Then Return -1
        Next
        Return slipAngleIndex
      End If
    End Get
  End Property

  <Browsable(False)>
  Public ReadOnly Property SingleSlipRatioIndex() As Integer
    Get
      If (lines Is Nothing) OrElse (lines.Count = 0) Then
        Return -1
      Else
        Dim line As TireLine = lines(0)
        Dim slipRatioIndex As Integer = line.slipRatioIndex

        For count As Integer = 1 To lines.Count - 1
          line = lines(count)
          If slipRatioIndex <> line.slipRatioIndex Then Return -1
        Next
        Return slipRatioIndex
      End If
    End Get
  End Property

  <Browsable(False)>
  Public ReadOnly Property SingleVerticalLoadIndex() As Integer
    Get
      If (lines Is Nothing) OrElse (lines.Count = 0) Then
        Return -1
      Else
        Dim line As TireLine = lines(0)
        Dim loadIndex As Integer = line.loadIndex

        For count As Integer = 1 To lines.Count - 1
          line = lines(count)
          If loadIndex <> line.loadIndex Then Return -1
        Next
        Return loadIndex
      End If
    End Get
  End Property

  <Browsable(False)>
  Public Property XAxisType As QUASATOR_XAxisType
    Get
      Return xAxis
    End Get
    Set(value As QUASATOR_XAxisType)
      xAxis = value
    End Set
  End Property

  <Browsable(False)>
  Public Property YAxisType As QUASATOR_YAxisType
    Get
      Return yAxis
    End Get
    Set(value As QUASATOR_YAxisType)
      yAxis = value
    End Set
  End Property

  ''' <summary>
  ''' Gets or sets the domain of the X-axis
  ''' </summary>
  ''' 
  <Browsable(False)>
  Public Overridable Property XDomain(Optional type As QUASATOR_XAxisType = QUASATOR_XAxisType.Undefined) As QUASATOR_Range
    Get
      ' Undefined means "this graph's own X quantity", so callers can ask about another type
      ' without changing the graph.
      If type = QUASATOR_XAxisType.Undefined Then type = XAxisType
      If Not [Enum].IsDefined(GetType(QUASATOR_XAxisType), type) Then Return Nothing
      Select Case type
        Case QUASATOR_XAxisType.CamberAngle
          If useCustomRanges(0) Then
            Return customRanges.Camber
          Else
            Return common.Ranges.Camber
          End If
        Case QUASATOR_XAxisType.SlipAngle
          If useCustomRanges(2) Then
            Return customRanges.SlipAngle
          Else
            Return common.Ranges.SlipAngle
          End If
        Case QUASATOR_XAxisType.SlipRatio
          If useCustomRanges(3) Then
            Return customRanges.SlipRatio
          Else
            Return common.Ranges.SlipRatio
          End If
        Case QUASATOR_XAxisType.Speed
          If useCustomRanges(4) Then
            Return customRanges.Speed
          Else
            Return common.Ranges.Speed
          End If
        Case QUASATOR_XAxisType.VerticalLoad
          If useCustomRanges(1) Then
            Return customRanges.Load
          Else
            Return common.Ranges.Load
          End If
        ' Inflation, longitudinal force and any other type have no range here, so callers get
        ' Nothing.
        Case Else
          'No default for inflation or long. forces
          Return Nothing
      End Select
    End Get
    Set(ByVal Value As QUASATOR_Range)

    End Set
  End Property

  ''' <summary>
  ''' Generates a Hashcode for the shared X-axis of the graph
  ''' </summary>
  ''' <param name="type">Overrides the default XAxisType value of the Graph</param>
  ''' <returns>Integer hash value of the X-axis Domain of a type of Graph</returns>
  Public ReadOnly Property DomainHashCode(Optional type As QUASATOR_XAxisType = QUASATOR_XAxisType.Undefined) As Integer
    Get
      Dim codeBase As String = ""
      Dim range As QUASATOR_Range = XDomain(type)
      ' Graphs whose X domains have the same minimum, maximum and step produce the same text and
      ' so the same hash.
      codeBase = CStr(range.Min) + CStr(range.Max) + CStr(range.Delta)
      Return codeBase.GetHashCode
    End Get
  End Property

  <Browsable(False)>
  Public Property CommonDataObject As CommonData
    Get
      Return common
    End Get
    Set(value As CommonData)
      ' The old data source is unsubscribed first, so changes in it no longer trigger redraws of
      ' this graph.
      If common IsNot Nothing Then
        RemoveHandler common.events.DataChangedEvent, AddressOf DataChanged
        dbg_common = Nothing
      End If
      common = value
      ' After the removal above dbg_common is Nothing, so any non-Nothing new value gets the
      ' handler attached and is then remembered.
      If dbg_common IsNot value Then
        AddHandler common.events.DataChangedEvent, AddressOf DataChanged
        dbg_common = value
      End If
    End Set
  End Property

  Public Sub New()
    common = Nothing
    ' Leaves the data source unset; CommonDataObject must be assigned before anything that reads
    ' tire or state data.
    CommonNew()
  End Sub

  Public Sub New(ByRef data As CommonData)
    CommonDataObject = data
    CommonNew()
  End Sub

  Public Sub New(ByRef data As CommonData, isVehicleMode As Boolean)
    CommonDataObject = data
    vehicleMode = isVehicleMode
    CommonNew()
  End Sub

  ''' <summary>
  ''' Copies a graph: its axes, ranges, multipliers, title formats, fonts and a copy of each line,
  ''' re-parented to the new graph. A line whose type has no copy constructor is copied as a
  ''' plain TireLine.
  ''' </summary>
  Public Sub New(ByVal from As TireGraph)
    CommonDataObject = from.CommonDataObject
    vehicleMode = from.vehicleMode
    ' CommonNew runs before the copies because it replaces the line lists, ranges and multipliers
    ' with defaults; doing it afterwards would wipe the copied values.
    CommonNew()
    xAxis = from.xAxis
    yAxis = from.yAxis
    combined = from.combined
    customRanges = CType(from.customRanges.Clone, TirePlotRanges)
    ' Array.Clone gives this graph its own flag array, so toggling a custom range here leaves the
    ' source graph unchanged.
    useCustomRanges = CType(from.useCustomRanges.Clone, Boolean())
    _updateSubPtr = from._updateSubPtr
    deltaFz = from.deltaFz
    xMultiplier = from.xMultiplier
    yMultiplier = from.yMultiplier
    If from.formatStrings IsNot Nothing Then formatStrings = CType(from.formatStrings.Clone, String())
    If from.titles IsNot Nothing Then titles = CType(from.titles.Clone, String())
    ' Fonts are shared by reference with the source graph, not duplicated.
    font_axis = from.font_axis
    font_title = from.font_title
    font_subtitle = from.font_subtitle
    font_tick = from.font_tick
    font_legend = from.font_legend
    ' Handles primary and comparison lines the same way: each pair holds the source list and the
    ' destination list of the new graph.
    For Each pair As ArrayList() In {New ArrayList() {from.lines, lines}, New ArrayList() {from.compLines, compLines}}
      For Each l As TireLine In pair(0)
        Dim copy As TireLine = If(l.GetType.GetConstructor(New Type() {l.GetType}) Is Nothing, New TireLine(l), CType(l.Clone, TireLine))
        ' Re-parenting makes each copied line refer to the new graph, not to the one it was copied
        ' from.
        copy.Parent = Me
        pair(1).Add(copy)
      Next
    Next
  End Sub
  ''' <summary>
  ''' Shared setup for every constructor: new empty line lists, default ranges, unit multipliers and
  ''' no font overrides, so that the settings fonts apply.
  ''' </summary>
  Public Sub CommonNew()
    lines = New ArrayList
    compLines = New ArrayList
    customRanges = New TirePlotRanges
    xMultiplier = 1
    yMultiplier = 1
    font_axis = Nothing
    font_title = Nothing
    font_subtitle = Nothing
    font_tick = Nothing

    ' Each graph subscribes to the settings change event, so a preference change redraws every
    ' graph that has been built.
    AddHandler SettingsInstance().PreferencesChanged, AddressOf PrefsChanged
  End Sub

  Public Overridable Function Clone() As Object Implements ICloneable.Clone
    Try
      ' Passing Me selects the constructor that takes this graph's own runtime type, so a derived
      ' graph is cloned as its own type through its copy constructor; a failure is logged and
      ' Nothing is returned.
      Return Activator.CreateInstance(Me.GetType(), Me)
    Catch ex As Exception
      WriteErrorLog("TireGraph.Clone", ex)
      Return Nothing
    End Try
  End Function

  Private Sub PrefsChanged(sender As Tireopt_Settings)
    RaiseRedrawGraphEvent()
  End Sub

  Public Overridable Function GetStateVariablesRequired(Optional asPure As Boolean = False) As QUASATOR_StateVarFlag
    ' The tables are indexed by the enum values, so an undefined X or Y value returns None before
    ' any lookup.
    If Not [Enum].IsDefined(GetType(QUASATOR_XAxisType), xAxis) OrElse
       Not [Enum].IsDefined(GetType(QUASATOR_YAxisType), yAxis) Then Return QUASATOR_StateVarFlag.None_Variables
    If asPure Or (Not combined) Then
      ' The pure or non-combined result is the AND of the two table entries: a variable is printed
      ' only if both the X and the Y quantity hold it fixed. A longitudinal-force X or a
      ' total-rear-lateral-force Y means nothing is held fixed.
      If (xAxis = QUASATOR_XAxisType.LongitudinalForce) Or (yAxis = QUASATOR_YAxisType.TotalRearLateralForce) Then Return QUASATOR_StateVarFlag.None_Variables
      Return X_StateVarRequirements(xAxis) And Y_StateVarRequirements(yAxis)
    Else
      If (yAxis = QUASATOR_YAxisType.CorneringStiffness) Then
        ' In combined mode slip flags are added to the Y side so that an X requirement for them
        ' survives the AND. Example: the first entries of the two tables, Camber|SlipRatio|Fz and
        ' Camber|SlipAngle|Fz, give Camber|Fz when pure but Camber|SlipRatio|Fz when combined.
        Return X_StateVarRequirements(xAxis) And
                         (Y_StateVarRequirements(yAxis) Or QUASATOR_StateVarFlag.Need_SlipRatio)
      ElseIf (yAxis = QUASATOR_YAxisType.LongitudinalStiffness) Then
        Return X_StateVarRequirements(xAxis) And
                         (Y_StateVarRequirements(yAxis) Or QUASATOR_StateVarFlag.Need_SlipAngle)
      Else
        Return X_StateVarRequirements(xAxis) And
                         (Y_StateVarRequirements(yAxis) Or QUASATOR_StateVarFlag.Need_SlipAngle Or
                         QUASATOR_StateVarFlag.Need_SlipRatio)
      End If
    End If
  End Function

  ''' <summary>
  ''' Same rules for any axis pair without a graph instance, except that the longitudinal-force and
  ''' total-rear-lateral-force shortcut of the instance version is not applied.
  ''' </summary>
  Public Shared Function GetStateVariablesRequired(x As QUASATOR_XAxisType, y As QUASATOR_YAxisType, combined As Boolean) As QUASATOR_StateVarFlag
    If Not [Enum].IsDefined(GetType(QUASATOR_XAxisType), x) OrElse
       Not [Enum].IsDefined(GetType(QUASATOR_YAxisType), y) Then Return QUASATOR_StateVarFlag.None_Variables
    If Not combined Then
      Return X_StateVarRequirements(x) And Y_StateVarRequirements(y)
    Else
      If (y = QUASATOR_YAxisType.CorneringStiffness) Then
        Return X_StateVarRequirements(x) And
                         (Y_StateVarRequirements(y) Or QUASATOR_StateVarFlag.Need_SlipRatio)
      ElseIf (y = QUASATOR_YAxisType.LongitudinalStiffness) Then
        Return X_StateVarRequirements(x) And
                         (Y_StateVarRequirements(y) Or QUASATOR_StateVarFlag.Need_SlipAngle)
      Else
        Return X_StateVarRequirements(x) And
                         (Y_StateVarRequirements(y) Or QUASATOR_StateVarFlag.Need_SlipAngle Or
                         QUASATOR_StateVarFlag.Need_SlipRatio)
      End If
    End If
  End Function

  '*****************************************************************
  ' FUNCTION: WriteTemplate
  ' PARAMETERS: (OUT) sw - BinaryWriter
  ' RETURNS: none
  ' PURPOSE: Writes the templte
  '*****************************************************************
  Public Overridable Sub WriteTemplate(ByRef sw As BinaryWriter)
    'write version
    sw.Write(classVersion)

    'write axis
    sw.Write(XAxisType)
    sw.Write(YAxisType)
    sw.Write(combined)
    customRanges.WriteBinary(sw)
    ' Only flags 0 to 3 (camber, load, slip angle, slip ratio) are written; ReadTemplate reads the
    ' same four so the stream stays aligned.
    For count As Integer = 0 To 3
      sw.Write(useCustomRanges(count))
    Next
    sw.Write(deltaFz)
    'DETERMINE THE NUMBER OF TIRE LINES
    If lines Is Nothing Then
      sw.Write(0)
    Else
      ' Curve-fit lines are counted and skipped in the same way in both loops, so the written
      ' count matches the number of line records that follow.
      Dim numOfTireLines As Integer = 0
      For count As Integer = 0 To lines.Count - 1
        If Not TypeOf lines(count) Is CurveFitLine Then
          numOfTireLines += 1
        End If
      Next
      sw.Write(numOfTireLines)

      For count As Integer = 0 To lines.Count - 1
        If Not TypeOf lines(count) Is CurveFitLine Then
          If TypeOf lines(count) Is TireLine Then
            ' Side effect: a line with no line type is switched to solid in the live graph as
            ' well, not only in the file.
            If CType(lines(count), TireLine).Appearance.LineType = Plot_XY.LineTypes.None Then _
              CType(lines(count), TireLine).Appearance.LineType = Plot_XY.LineTypes.Solid
          End If
          CType(lines(count), TireLine).WriteBinary(sw)
        End If
      Next
    End If

    sw.Write(vehicleMode)

    sw.Write(xMultiplier)
    sw.Write(yMultiplier)
    If formatStrings Is Nothing Then
      sw.Write(0)
    Else
      sw.Write(formatStrings.Length)
      For count As Integer = 0 To formatStrings.Length - 1
        ' Each slot is preceded by a presence flag, so Nothing slots keep their positions and fall
        ' back to the settings again after loading.
        sw.Write(formatStrings(count) IsNot Nothing)
        If formatStrings(count) IsNot Nothing Then sw.Write(formatStrings(count))
      Next
    End If

    WriteFont(sw, font_axis)
    WriteFont(sw, font_title)
    WriteFont(sw, font_subtitle)
    WriteFont(sw, font_tick)
    ' The drawing size recorded when a title font was last set is stored after the four fonts.
    sw.Write(fontSetSz.Width)
    sw.Write(fontSetSz.Height)
  End Sub

  Private Shared Sub WriteFont(sw As BinaryWriter, f As Font)
    ' Writes a presence flag, then family name, point size as a Single and style as an Int32;
    ' ReadFont reads these in the same order.
    sw.Write(f IsNot Nothing)
    If f IsNot Nothing Then
      sw.Write(f.FontFamily.Name)
      sw.Write(f.SizeInPoints)
      sw.Write(CInt(f.Style))
    End If
  End Sub

  Private Shared Function ReadFont(sr As BinaryReader) As Font
    Dim hasFont = sr.ReadBoolean
    If hasFont Then
      Dim fam = sr.ReadString()
      Dim fSz = sr.ReadSingle
      Dim fStyle = sr.ReadInt32
      Return New Font(fam, fSz, CType(fStyle, FontStyle), GraphicsUnit.Point)
    Else
      Return Nothing
    End If
  End Function

  Public Shared Function ReadTemplate(ByRef sr As BinaryReader, common As CommonData) As TireGraph
    ' The graph is built with its data source first, so lines read from the stream can be parented
    ' to it and resolve their tires.
    Dim aGraph As New TireGraph(common)
    aGraph.ReadTemplate(sr)
    Return aGraph
  End Function

  Public Sub ReadTemplate(ByRef sr As BinaryReader)
    Dim version As Double = sr.ReadDouble()
    Dim numOfLines As Integer
    Dim count As Integer
    Dim line As TireLine
    Dim graphW As Integer
    Dim graphH As Integer

    ' A different version leaves the graph at its constructor defaults and the rest of the stream
    ' unread.
    If version <> classVersion Then Return
    ' The axis types are read back as Int32, matching how WriteTemplate stores the enums.
    XAxisType = sr.ReadInt32()
    YAxisType = sr.ReadInt32()
    combined = sr.ReadBoolean()
    customRanges = TirePlotRanges.ReadBinary(sr)
    For count_range As Integer = 0 To 3
      useCustomRanges(count_range) = sr.ReadBoolean()
    Next
    deltaFz = sr.ReadDouble()
    numOfLines = sr.ReadInt32()
    ' Lines are appended to the current list, so reading into a graph that already has lines keeps
    ' them.
    For count = 0 To numOfLines - 1
      line = TireLine.ReadBinary(sr, Me)
      lines.Add(line)
    Next
    vehicleMode = sr.ReadBoolean
    xMultiplier = sr.ReadDouble
    yMultiplier = sr.ReadDouble
    Dim numOfSeperators As Integer = sr.ReadInt32
    For count = 0 To numOfSeperators - 1
      ' Goes through the default FormatString property, which grows the array as needed; slots
      ' stored as absent stay Nothing.
      If sr.ReadBoolean Then Me(count) = sr.ReadString
    Next
    font_axis = ReadFont(sr)
    font_title = ReadFont(sr)
    font_subtitle = ReadFont(sr)
    font_tick = ReadFont(sr)
    graphW = sr.ReadInt32
    graphH = sr.ReadInt32
    fontSetSz = New Size(graphW, graphH)
  End Sub

  Public Overrides ReadOnly Property Line(index As Integer) As TireLine
    Get
      ' Out-of-range indexes and a missing list return Nothing instead of throwing.
      If index < 0 Or lines Is Nothing OrElse index >= lines.Count Then
        Return Nothing
      Else
        Return CType(lines(index), TireLine)
      End If
    End Get
  End Property

  '*****************************************************************
  ' SUBROUTINE: RemoveLine
  ' PARAMETERS:
  '              (IN) index - (integer) Line which will be removed
  ' PURPOSE: Removes a line. 
  '*****************************************************************
  Public Overloads Sub RemoveLine(ByVal index As Integer)
    ' Removes from the primary list only; an out-of-range index makes ArrayList throw.
    lines.RemoveAt(index)
  End Sub 'RemoveLine

  <Browsable(False)>
  Public Overrides ReadOnly Property LineCount As Integer
    Get
      If lines IsNot Nothing Then
        Return lines.Count
      Else
        Return 0
      End If
    End Get
  End Property

  Public Overrides ReadOnly Property TitleLine(index As Integer) As String
    Get
      ' Me(index) is the default FormatString property, so each title line is its format, local or
      ' from the settings, expanded with GenerateGraphString.
      Return GenerateGraphString(Me(index))
    End Get
  End Property

  <Browsable(False)>
  Public Overrides ReadOnly Property TitleLineCount As Integer
    Get
      Return Math.Max(SettingsInstance.FormatStringCount, FormatStringsCount)
    End Get
  End Property

  <Browsable(False)>
  Public Overrides ReadOnly Property XAxisLabel As String
    Get
      If Not [Enum].IsDefined(GetType(QUASATOR_XAxisType), xAxis) Then
        Return "undefined enum"
      ElseIf XAxisType = QUASATOR_XAxisType.CamberAngle Then
        ' In tire mode the camber axis is labelled as an inclination angle, matching the wording
        ' used in titles.
        If inTireMode Then
          Return "Inclination Angle"
        Else
          Return XAxisTitleName(XAxisType)
        End If
      Else
        Return XAxisTitleName(XAxisType)
      End If
    End Get
  End Property

  <Browsable(False)>
  Public Overrides ReadOnly Property YAxisLabel As String
    Get
      If Not [Enum].IsDefined(GetType(QUASATOR_YAxisType), yAxis) Then
        Return "undefined enum"
      ElseIf combined And (XAxisType <> QUASATOR_XAxisType.LongitudinalForce) Then
        Return "Combined " + YAxisTitleName(YAxisType)
      Else
        Return YAxisTitleName(YAxisType)
      End If
    End Get
  End Property

  <Browsable(False)>
  Public Overrides ReadOnly Property YAxisValue As String
    Get
      If YAxisType >= 0 And YAxisType <= UBound(YAxisTitleValues) Then
        Return YAxisTitleValues(YAxisType)
      Else
        Return ""
      End If
    End Get

  End Property

  <Browsable(False)>
  Public Overrides ReadOnly Property XAxisValue As String
    Get
      If XAxisType >= 0 And XAxisType <= UBound(XAxisTitleValues) Then
        Return XAxisTitleValues(XAxisType)
      Else
        Return ""
      End If
    End Get
  End Property

  '*****************************************************************
  ' SUBROUTINE: DataChanged
  ' PARAMETERS:
  '   (IN) sender - CommonData
  ' PURPOSE: Handles when the tire state data has been changed, redrawing 
  '          the the XYPlot.
  '*****************************************************************
  Private Sub DataChanged(sender As CommonData)
    RaiseRedrawGraphEvent()
  End Sub

  Public Overrides Sub SetTitleFont(lineNumber As Integer, newFont As Font, drawSize As Size)
    If lineNumber = 0 Then
      font_title = newFont
    Else
      font_subtitle = newFont
    End If
    fontSetSz = drawSize
  End Sub

  Public Overrides Function GetTitleFont(lineNumber As Integer) As Font
    ' A Nothing override falls back to the matching font from the settings, as do the tick and
    ' axis fonts below.
    If lineNumber > 0 Then Return If(font_subtitle, SettingsInstance.SubtitleFont)
    Return If(font_title, SettingsInstance.TitleFont)
  End Function

  Public Overrides Function GetTickFont() As Font
    Return If(font_tick, SettingsInstance.TickFont)
  End Function

  Public Overrides Function GetAxisLabelFont() As Font
    Return If(font_axis, SettingsInstance.AxesFont)
  End Function

  ''' <summary>
  ''' Builds a legend template from tokens for whatever differs between lines. Tire facts come
  ''' first, then a list of state tokens after ": ". Unlike GenerateGraphString, every primary line
  ''' is compared here whether or not it is active.
  ''' </summary>
  Public Function GetLegendFormat() As String
    Dim sameYear As Boolean
    Dim sameDNum As Boolean
    Dim sameInflation As Boolean

    Dim dNum As String = ""

    Dim year As Integer
    Dim inflation As Double

    Dim firstTire As Boolean = True

    Dim tireIndex As Integer
    Dim tire As TireObject
    Dim line As TireLine
    Dim val As Double
    For count As Integer = 0 To lines.Count - 1
      line = CType(lines(count), TireLine)
      tireIndex = line.tireIndex
      tire = CommonDataObject.GetTireObject(tireIndex)
      If tire IsNot Nothing Then
        If firstTire Then
          sameYear = True
          year = tire.YearValue
          sameDNum = True
          dNum = tire.DNumberString
          sameInflation = True
          inflation = CType(CommonDataObject.GetTire(tireIndex), QUASATOR_Tire).Inflation
          firstTire = False
        Else
          tire = CommonDataObject.GetTireObject(tireIndex)
          val = CType(CommonDataObject.GetTire(tireIndex), QUASATOR_Tire).Inflation
          If sameYear And (tire.YearValue <> year) Then sameYear = False
          If sameDNum And (tire.DNumberString <> dNum) Then sameDNum = False
          If sameInflation And (val <> inflation) Then sameInflation = False
        End If
      End If
    Next

    Dim newLegendFormat As String = ""
    ' A differing year forces the D-number in as well, because a year alone would not identify the
    ' tire.
    If sameYear = False Then
      newLegendFormat += "\year"
      sameDNum = False
    End If
    If sameDNum = False Then
      newLegendFormat += " \dnum"
      ' Example: same year, different D-numbers and different pressures give " \dnum @ \psi psi",
      ' trimmed to "\dnum @ \psi psi". If no tire resolves, all flags stay False and every part is
      ' added.
      If sameInflation = False Then newLegendFormat += " @"
    End If
    If sameInflation = False Then newLegendFormat += " \psi psi"
    ' For load against cornering stiffness the D-number is always shown, even when every tire
    ' matches.
    If "" = newLegendFormat And XAxisType = QUASATOR_XAxisType.VerticalLoad And YAxisType = QUASATOR_YAxisType.CorneringStiffness Then _
      newLegendFormat = "\dnum"
    newLegendFormat = newLegendFormat.Trim
    '-----------------------------------------------------
    'STATE VARIABLES
    '-----------------------------------------------------
    Dim stateRequired As QUASATOR_StateVarFlag = GetStateVariablesRequired()
    Dim resultStr As String = ""
    Dim partStr As New ArrayList
    ' A state token is added only when the lines disagree on that index and the axis pair holds
    ' that variable fixed. Example: lines with different loads give "\fz Fz", so the whole
    ' template might read "\dnum: \fz Fz".
    If (SingleVerticalLoadIndex < 0) And (stateRequired And QUASATOR_StateVarFlag.Need_Fz) Then partStr.Add("\fz Fz")
    If inTireMode Then
      If (SingleCamberIndex < 0) And (stateRequired And QUASATOR_StateVarFlag.Need_Camber) Then partStr.Add("\cam Inc.")
    Else
      If (SingleCamberIndex < 0) And (stateRequired And QUASATOR_StateVarFlag.Need_Camber) Then partStr.Add("\cam Cam.")
    End If
    If (SingleSlipAngleIndex < 0) And (stateRequired And QUASATOR_StateVarFlag.Need_SlipAngle) Then partStr.Add("\angle SA")
    If (SingleSlipRatioIndex < 0) And (stateRequired And QUASATOR_StateVarFlag.Need_SlipRatio) Then partStr.Add("\ratio% Slip")
    resultStr = String.Join(", ", CType(partStr.ToArray(GetType(String)), String()))
    If (resultStr.Length > 0) And (newLegendFormat.Length > 0) Then newLegendFormat += ": "
    newLegendFormat += resultStr
    ' "\default" is returned when nothing varies, so the result is never empty.
    If newLegendFormat.Length = 0 Then newLegendFormat = "\default"
    Return newLegendFormat
  End Function

  <Browsable(True), Category("Fonts")>
  Public Property MainTitleFont As Font
    Get
      Return GetTitleFont(0)
    End Get
    Set(value As Font)
      SetTitleFont(0, value, CurrentDrawSize)
      RaiseRedrawGraphEvent()
    End Set
  End Property

  <Browsable(True), Category("Fonts")>
  Public Property SubtitleFont As Font
    Get
      Return GetTitleFont(1)
    End Get
    Set(value As Font)
      SetTitleFont(1, value)
      RaiseRedrawGraphEvent()
    End Set
  End Property

  <Browsable(True), Category("Fonts")>
  Public Property AxesFont As Font
    Get
      Return GetAxisLabelFont()
    End Get
    Set(value As Font)
      SetAxisLabelFont(value)
      RaiseRedrawGraphEvent()
    End Set
  End Property

  <Browsable(True), Category("Fonts")>
  Public Property TickFont As Font
    Get
      Return GetTickFont()
    End Get
    Set(value As Font)
      SetTickFont(value)
      RaiseRedrawGraphEvent()
    End Set
  End Property

  Private _legendFormat As String
  <Browsable(True)>
  Property LegendFormat As String
    Get
      ' With no stored value the legend template is rebuilt from the current lines on each read.
      Return If(_legendFormat Is Nothing, GetLegendFormat(), _legendFormat)
    End Get
    Set(v As String)
      _legendFormat = v
      ' An empty string is stored as Nothing, which brings back the generated template.
      If v?.Length = 0 Then _legendFormat = Nothing
    End Set
  End Property

  Public Overrides Sub Load(br As BinaryReader)
    ReadTemplate(br)
  End Sub

  Public Overrides Sub Save(bw As BinaryWriter)
    WriteTemplate(bw)
  End Sub

  Private _ptLabelFormat As String = "(\x, \y)"
  <Browsable(False)>
  Public Property PointLabelFormat As String
    Get
      Return _ptLabelFormat
    End Get
    Set(v As String)
      _ptLabelFormat = v
    End Set
  End Property
  ''' <summary>
  ''' Replaces \x and \y with values rounded to at most two decimals. Example: 1.234 and -5 give
  ''' "(1.23, -5)" with the default format.
  ''' </summary>
  Public Overrides Function GetPointLabel(x As Double, y As Double) As String
    Dim o = PointLabelFormat
    o = o.Replace("\x", x.ToString("0.##"))
    o = o.Replace("\y", y.ToString("0.##"))
    Return o
  End Function
  '===================================================
  'DELEGATES
  '===================================================
  Delegate Sub CustomUpdateSub(ByRef graph As TireGraph)
End Class
