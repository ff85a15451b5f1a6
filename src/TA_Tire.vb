' Wraps loaded tire model records for charting and grouping. TA_Tire extends the loader's
' TireModel with several pieces: delegate lookups that map a chart axis choice to one of its
' calculation methods, sweep searches for optimum camber and slip angle, a report of
' required-but-empty coefficient groups, and text dumps. TireObject groups TA_Tire copies that
' share a year and construction, and holds their distinct inflation pressures and a bit flag of
' the corners they cover. StructureTireObjects builds a year-by-construction jagged array of
' TireObjects from a flat record list. It relies on records of the same year, and within a year
' the same construction, lying next to each other, then orders each year's row with CompareTo.
Imports QUASATOR_Tire_Model

Public Class TA_Tire
	Inherits QUASATOR_Tire_Loader.TireModel

    ''' <summary>
    ''' Shared signature of every method handed out by GetTireCalculationFunction and
    ''' GetOptimumFunction, so callers can evaluate any axis with one argument list; the sweep
    ''' methods may ignore the argument they sweep over.
    ''' </summary>
    Public Delegate Function TireCalculation(FZ As Double, SA As Double, SR As Double, IA As Double, speed As Double, delta_fz As Double, global_Mu As Double, combined As Boolean) As Double
	''' <summary>
	''' Display names for the fourteen coefficient groups, indexed the same way as the Coeffs_Empty
	''' slots in Zero_Coeff_Errs and the two usage masks below.
	''' </summary>
	Private Shared All_Coeffs_ZeroS() As String = {"Lateral Force Coeff", "Longitudinal Force Coeff", "Vertical Force Coeff",
			"Overturning Moment Coeff", "Aligning Torque Coeff", "Loaded Radius Coeff",
			"Rolling Resistance Coeff", "Effective Circumference Coeff", "Lateral Force Multipliers",
			"Longitudinal Force Multipliers", "Overturning Moment Multipliers", "Aligning Torque Multipliers",
			"Loaded Radius Multipliers", "Rolling Resistance Multipliers"}

	''' <summary>
	''' Per-slot mask of the coefficient groups a PAC_2002 model needs; an empty group is reported
	''' only when its slot here is True.
	''' </summary>
	Private Shared Coeffs_Used_PAC_2002() As Boolean = {True, True, False, True, True, False, False, False, True, True, True, True, False, False}
	''' <summary>
	''' Mask used for every model type other than PAC_2002.
	''' </summary>
	Private Shared Coeffs_Used_QUASATOR_V50E() As Boolean = {True, True, True, True, True, True, False, False, True, True, True, True, True, False}
    ''' <summary>
    ''' Labels for Tire_Position offset by one, so position -1 maps to index 0 and position 9 to
    ''' index 10.
    ''' </summary>
    Private Shared Tire_Positions() As String = {"-1= Invalid", "0= Undef", "1= Left", "2= Right", "3= Front", "4= Rear", "5= All", "6= LF", "7= RF", "8= LR", "9= RR"}

	Public Sub New()
		MyBase.New()
	End Sub

	''' <summary>
	''' Hands every coefficient and multiplier array straight to the base constructor, which does
	''' all the storing.
	''' </summary>
	Public Sub New(ByRef QUASATOR_LicenseKey As String, ByRef Model_Type As Tire_Model_Types, ByRef FX_Coeff() As Double, ByRef FX_Mult() As Double,
					   ByRef FY_Coeff() As Double, ByRef FY_Mult() As Double, ByRef MX_Coeff() As Double, ByRef MX_Mult() As Double,
					   ByRef MZ_Coeff() As Double, ByRef MZ_Mult() As Double, ByRef LR_Coeff() As Double, ByRef LR_Mult() As Double,
					   ByRef FZ_Coeff() As Double, ByRef RR_Coeff() As Double, ByRef RR_Mult() As Double,
					   ByRef ER_Coeff() As Double)
		MyBase.New(QUASATOR_LicenseKey, Model_Type, FX_Coeff, FX_Mult, FY_Coeff, FY_Mult, MX_Coeff, MX_Mult, MZ_Coeff, MZ_Mult, LR_Coeff, LR_Mult, FZ_Coeff, RR_Coeff, RR_Mult,
					   ER_Coeff)
	End Sub

	''' <summary>
	''' A copy of a loaded tire record.
	''' </summary>
	Public Sub New(ByVal t As QUASATOR_Tire_Loader.TireModel)
		MyBase.New(t)
	End Sub
	''' <summary>
	''' Builds a comma-separated list of coefficient groups that are empty but required by this
	''' model type, or an empty string when none are; e.g. a PAC_2002 tire with empty lateral and
	''' rolling resistance data yields just "Lateral Force Coeff", because slot 6 is False in the
	''' PAC_2002 mask.
	''' </summary>
	Public Function Zero_Coeff_Errs() As String

		Dim Coeffs_Empty(13) As Boolean
		Dim Coeffs_View() As Boolean
		Dim Ret As String = ""

		' Starts from the QUASATOR_V50E mask; only a PAC_2002 model switches it, below.
		Coeffs_View = Coeffs_Used_QUASATOR_V50E
		' Slot order must match All_Coeffs_ZeroS and the masks; lateral comes before longitudinal
		' here.
		Coeffs_Empty(0) = Is_FY_Empty
		Coeffs_Empty(1) = Is_FX_Empty
		Coeffs_Empty(2) = Is_FZ_Empty
		Coeffs_Empty(3) = Is_MX_Empty
		Coeffs_Empty(4) = Is_MZ_Empty
		Coeffs_Empty(5) = Is_LR_Empty
		Coeffs_Empty(6) = Is_RR_Empty
		Coeffs_Empty(7) = Is_ER_Empty
		Coeffs_Empty(8) = Is_FY_Mult_Empty
		Coeffs_Empty(9) = Is_FX_Mult_Empty
		Coeffs_Empty(10) = Is_MX_Mult_Empty
		Coeffs_Empty(11) = Is_MZ_Mult_Empty
		Coeffs_Empty(12) = Is_LR_Mult_Empty
		Coeffs_Empty(13) = Is_RR_Mult_Empty
		If Me.Model_Type = Tire_Model_Types.PAC_2002 Then Coeffs_View = Coeffs_Used_PAC_2002
		For I = 0 To UBound(Coeffs_Empty)
			If Coeffs_Empty(I) And Coeffs_View(I) Then
				Ret = Ret & ", " & All_Coeffs_ZeroS(I)
			End If
		Next
		' Every name is appended with a leading ", ", so the first separator is stripped once at
		' the end.
		If Ret.Length > 1 AndAlso ", " = Ret.Substring(0, 2) Then Ret = Ret.Substring(2)
		Return Ret
	End Function
	''' <summary>
	''' Returns the calculation method for an axis as a delegate bound to this tire; unlisted values
	''' give Nothing, so callers must check before invoking.
	''' </summary>
	Public Function GetTireCalculationFunction(type As QUASATOR_YAxisType) As TireCalculation

		Select Case type
			Case QUASATOR_YAxisType.Lateral
				Return AddressOf Lateral

			Case QUASATOR_YAxisType.Longitudinal
				Return AddressOf Longitudinal

			Case QUASATOR_YAxisType.Aligning
				Return AddressOf Aligning

			Case QUASATOR_YAxisType.LoadedRadius
				Return AddressOf Loaded_Radius

			Case QUASATOR_YAxisType.Overturning
				Return AddressOf Overturning

			Case QUASATOR_YAxisType.SpringRate
				Return AddressOf Spring_Rate
			Case QUASATOR_YAxisType.CorneringStiffness
				Return AddressOf Cornering_Stiffness
			Case QUASATOR_YAxisType.LongitudinalStiffness
				Return AddressOf Longitudinal_Stiffness
			Case QUASATOR_YAxisType.CorneringLocal
				Return AddressOf Cornering_Stiffness_Local
			Case Else
				Return Nothing
		End Select

	End Function

	''' <summary>
	''' Same lookup for the derived quantities, each of which sweeps or compares Lateral results.
	''' </summary>
	Public Function GetOptimumFunction(type As QUASATOR_YAxisExtended) As TireCalculation

		Select Case type
			Case QUASATOR_YAxisExtended.OptimumCamber
				Return AddressOf Optimum_Camber

			Case QUASATOR_YAxisExtended.OptimumSlipAngle
				Return AddressOf Optimum_Slip_Angle

			Case QUASATOR_YAxisExtended.LateralUsage
				Return AddressOf Lateral_Usage

			Case Else
				Return Nothing
		End Select

	End Function
	''' <summary>
	''' Sweeps camber from OptCamberMin to OptCamberMax in OptCamberInc steps at the given slip
	''' angle, ignoring IA, and returns the camber giving the strongest lateral force of the sign
	''' opposite to SA. Dir lets one comparison serve both sides: with SA = 4, Dir is -1, so the
	''' most negative force wins.
	''' </summary>
	Public Function Optimum_Camber(FZ As Double, SA As Double, SR As Double, IA As Double, speed As Double, delta_fz As Double, global_mu As Double, combined As Boolean) As Double

		Dim fyp As Double, fyMax As Double = 0, optAngle As Double = 0, Dir As Integer = 1

		If SA > 0 Then Dir = -1
		Dim minAngle As Double = OptCamberMin
		Dim maxAngle As Double = OptCamberMax
		Dim angleInc As Double = OptCamberInc


		' fyMax starts at 0, so when no camber yields force of the expected sign the result stays
		' 0.
		For angle As Double = minAngle To maxAngle Step angleInc
			fyp = Lateral(FZ, SA, SR, angle, speed, delta_fz, global_mu, combined)
			Util.Is_Infin_NaN(fyp, Nothing, 0)
			If Dir * fyp > fyMax Then
				fyMax = Dir * fyp
				optAngle = angle
			End If
		Next
		Return optAngle
	End Function

	''' <summary>
	''' Sweeps slip angle from OptSlipMin to OptSlipMax in OptSlipInc steps, ignoring the SA
	''' argument, and returns the angle with the most negative lateral force; the result is 0 when
	''' no step gives a negative force.
	''' </summary>
	Public Function Optimum_Slip_Angle(FZ As Double, SA As Double, SR As Double, IA As Double, speed As Double, delta_fz As Double, global_mu As Double, combined As Boolean) As Double

		Dim fyp As Double, fyMax As Double = 0, optAngle As Double = 0

		Dim minAngle As Double = OptSlipMin
		Dim maxAngle As Double = OptSlipMax
		Dim angleInc As Double = OptSlipInc

		For angle As Double = minAngle To maxAngle Step angleInc
			fyp = Lateral(FZ, angle, SR, IA, speed, delta_fz, global_mu, combined)
			Util.Is_Infin_NaN(fyp, Nothing, 0)
			If fyp < fyMax Then
				fyMax = fyp
				optAngle = angle
			End If
		Next

		Return optAngle

	End Function

	''' <summary>
	''' Expresses the lateral force at SA as a percentage of the force at the angle found by
	''' Optimum_Slip_Angle; e.g. fyp = -800 against fyMax = -1000 gives 80.
	''' </summary>
	Public Function Lateral_Usage(FZ As Double, SA As Double, SR As Double, IA As Double, speed As Double, delta_fz As Double, global_mu As Double, combined As Boolean) As Double

		Dim fyp As Double, fyMax As Double = 0, optAngle As Double = 0
		fyp = Lateral(FZ, SA, SR, IA, speed, delta_fz, global_mu, combined)
		Util.Is_Infin_NaN(fyp, Nothing, 0)
		optAngle = Optimum_Slip_Angle(FZ, SA, SR, IA, speed, delta_fz, global_mu, combined)
		fyMax = Lateral(FZ, optAngle, SR, IA, speed, delta_fz, global_mu, combined)
		' When Util.Is_Infin_NaN returns True for the peak force, 1.0 is used as the divisor
		' instead.
		If Util.Is_Infin_NaN(fyMax, Nothing, 0) Then fyMax = 1.0
		Return fyp / fyMax * 100

	End Function


	''' <summary>
	''' Dumps the header fields, one "name, tab, value" line each, for display or logging.
	''' </summary>
	Public Overrides Function ToString() As String

		Dim Ret As String = ""

		Ret &= Util.UPrint("file", file.ToString) & vbCrLf
		Ret = Ret & "Model_Type:" & vbTab & Model_Type.ToString & vbCrLf
		Ret &= Util.UPrint("Year", Year) & vbCrLf
		Ret &= Util.UPrint("Manufacturer", Manufacturer) & vbCrLf
		Ret &= Util.UPrint("Construction", Construction) & vbCrLf
		Ret = Ret & "Inflation:" & vbTab & Inflation.ToString("0.0") & vbCrLf
		Ret &= Util.UPrint("Title", Title) & vbCrLf
		Ret &= Util.UPrint("File_Format", File_Format) & vbCrLf
		Ret &= Util.UPrint("Created_By", Created_By) & vbCrLf
		Ret &= Util.UPrint("Create_Date", Create_Date) & vbCrLf
		Ret &= Util.UPrint("Rim_Diameter", Rim_Diameter) & vbCrLf
		Ret &= Util.UPrint("Rim_Width", Rim_Width.ToString) & vbCrLf
		Ret = Ret & "Model_Coordinates:" & vbTab & Model_Coordinates.ToString & vbCrLf
		Ret = Ret & "Model_Units:" & vbTab & Model_Units.ToString & vbCrLf
		Ret &= Util.UPrint("Tire_Location", Tire_Location) & vbCrLf
		' Tire_Position is shifted by one to index Tire_Positions, so it is expected to lie
		' between -1 and 9.
		Ret = Ret & "Tire_Position:" & vbTab & Tire_Positions(1 + Tire_Position) & vbCrLf
		Ret &= Util.UPrint("Is_LF", Is_LF) & vbCrLf
		Ret &= Util.UPrint("Is_RF", Is_RF) & vbCrLf
		Ret &= Util.UPrint("Is_LR", Is_LR) & vbCrLf
		Ret &= Util.UPrint("Is_RR", Is_RR) & vbCrLf
		Ret &= Util.UPrint("Encode_Version", Encode_Version, 5) & vbCrLf
		Ret &= Util.UPrint("Nominal_Load", Nominal_Load, 5) & vbCrLf
		Ret &= Util.UPrint("Nominal_Load_Scale", Nominal_Load_Scale, 5) & vbCrLf
		Ret &= Util.UPrint("Unloaded_Radius", Unloaded_Radius, 5) & vbCrLf
		Ret &= Util.UPrint("Static_K", Static_K, 5) & vbCrLf
		Ret &= Util.UPrint("Vertical_Damping", Vertical_Damping, 5) & vbCrLf
		Ret &= Util.UPrint("Lateral_Stiffness", Lateral_Stiffness, 5) & vbCrLf

		Ret &= Util.UPrint("Relax_Length", Relax_Length, 5) & vbCrLf
		Ret &= Util.UPrint("Global_Mu", Global_Mu, 5) & vbCrLf
		Ret = Ret & "Min_Slip_Angle:" & vbTab & Min_Slip_Angle.ToString("0.0") & vbCrLf
		Ret = Ret & "Max_Slip_Angle:" & vbTab & Max_Slip_Angle.ToString("0.0") & vbCrLf
		Ret &= Util.UPrint("Min_FZ", Min_FZ, 5) & vbCrLf
		Ret &= Util.UPrint("Max_FZ", Max_FZ, 5) & vbCrLf
		Ret = Ret & "Min_Inclination:" & vbTab & Min_Inclination.ToString("0.0") & vbCrLf
		Ret = Ret & "Max_Inclination:" & vbTab & Max_Inclination.ToString("0.0") & vbCrLf
		Ret &= Util.UPrint("Min_Slip_Ratio", Min_Slip_Ratio, 5) & vbCrLf
		Ret &= Util.UPrint("Max_Slip_Ratio", Max_Slip_Ratio, 5) & vbCrLf
		Return Ret

	End Function

	''' <summary>
	''' Formats an array as its name and element count followed by tab-separated values. A new line
	''' starts after six values or once the current line exceeds 80 characters, and the output
	''' begins with a line break. For example, eight values give a header line holding six values,
	''' then a line with two.
	''' </summary>
	Public Function UPrint(ByRef Name As String, ByVal Value() As Double) As String

		Dim Local As String, Cntr As Integer, Ret As String = ""

		' This case returns one line without the leading line break that normal output carries.
		If Value Is Nothing Then Return (Name & ":" & vbTab & "Nothing")
		Cntr = 0
		Local = Name & " [" & (1 + UBound(Value)) & "]:"
		For I = 0 To UBound(Value)
			If Len(Local) > 80 Or Cntr >= 6 Then
				Ret &= vbCrLf & Local
				Local = ""
				Cntr = 0
			End If
			Local &= vbTab & Value(I).ToString
			Cntr += 1
		Next
		If Len(Local) > 0 Then Ret &= vbCrLf & Local
		Return Ret
	End Function

End Class

<System.Serializable()>
Public Class TireObject
    Implements IComparable

    ''' <summary>
    ''' Pattern for titles containing "psi": an optional 20xx year prefix, the main text, then a
    ''' pressure such as "26 psi".
    ''' </summary>
    Private Shared RegX_Year_DNum_PSI As String = "(20\d\d\s+)*(.+)\s+([0-9.]+\s*psi)+?"
    ''' <summary>
    ''' Fallback pattern for titles without a pressure.
    ''' </summary>
    Private Shared RegX_Year_DNum As String = "(20\d\d\s+)*(.+)"
    ''' <summary>
    ''' Ten per-series flags, all starting True.
    ''' </summary>
    Public isGraphed() As Boolean = {True, True, True, True, True, True, True, True, True, True}
    Public year As Integer
    Public Manufacturer As String = ""
    Public Construction As String = ""
    Public Rim_Diameter As String = ""
    Public Rim_Width As String = ""
    Public Title As String = ""
    Public version As String
    Public psi() As Double
    ''' <summary>
    ''' Combination of TireLocation bits; it covers all four corners until StructureTireObjects sets
    ''' it from the records.
    ''' </summary>
    Public locationFlag As TireLocation = TireLocation.T_All  ' TireLocation bit flag
    Public isAVersion As Boolean = False
    Public PickTitleNotConstruction As Boolean = True
    ''' <summary>
    ''' One TA_Tire per record in the group, in input order; psi holds distinct inflations in
    ''' first-seen order, so indexes in the two arrays need not line up.
    ''' </summary>
    Public tireData() As TA_Tire
    ''' <summary>
    ''' Distinct years in input order from the latest StructureTireObjects call; shared, so each
    ''' call overwrites it.
    ''' </summary>
    Public Shared yearValues() As Integer

    Public Sub New(ByVal Year As Integer)
        MyBase.New()
        year = Year
    End Sub
    ''' <summary>
    ''' Copies the descriptive strings of the first record of a group; Title joins the construction
    ''' and the trimmed title with " - ".
    ''' </summary>
    Public Sub New(ByRef tData As QUASATOR_Tire_Loader.TireModel)
        MyBase.New()
        Manufacturer = String.Copy(tData.Manufacturer)
        Construction = String.Copy(tData.Construction)
        Rim_Diameter = String.Copy(tData.Rim_Diameter)
        Rim_Width = String.Copy(tData.Rim_Width)
        Title = String.Copy(tData.Construction) & " - " & String.Copy(tData.TrimmedTitle)
        ' If reading Year throws, year falls back to 0.
        Try
            year = tData.Year
        Catch ex As Exception
            year = 0
        End Try
    End Sub


    Public ReadOnly Property YearValue As Integer
        Get

            Return year
        End Get

    End Property

    Public ReadOnly Property PressuresCount As Integer
        Get
            If psi IsNot Nothing Then
                Return psi.GetLength(0)
            Else
                Return 0
            End If
        End Get

    End Property
    ''' <summary>
    ''' Default property; a missing psi array or an out-of-range index gives 0.0 instead of
    ''' throwing.
    ''' </summary>
    Default Public ReadOnly Property Pressure(ByVal pressureIndex As Integer) As Double
        Get
            If psi IsNot Nothing AndAlso (pressureIndex >= 0 And pressureIndex <= UBound(psi)) Then
                Return psi(pressureIndex)
            Else
                Return 0.0
            End If
        End Get

    End Property
    ''' <summary>
    ''' Uses the psi pattern only when the title contains "psi" in any case, then splits the title
    ''' with it; every path returns Title itself.
    ''' </summary>
    Public ReadOnly Property DNumberString As String
        Get
            Dim regX As String = RegX_Year_DNum_PSI
            Dim dNum() As String
            If Title.ToLower.IndexOf("psi") < 0 Then
                regX = RegX_Year_DNum
            End If
            If (System.Text.RegularExpressions.Regex.IsMatch(Title, regX)) Then
                dNum = System.Text.RegularExpressions.Regex.Split(Title, regX)
                For i = 0 To UBound(dNum)
                    If Len(dNum(i)) > 0 Then
                        If Not IsNumeric(dNum(i)(0)) Then
                            Return Title
                        End If
                    End If
                Next
            End If
            Return Title

        End Get

    End Property

    ''' <summary>
    ''' Builds "year construction rest", where rest is DNumberString with the construction text
    ''' removed so it is not shown twice. For example, year 2019, Construction "D123" and Title
    ''' "D123 - Slick" give "2019 D123  - Slick".
    ''' </summary>
    Public ReadOnly Property DisplayName(Optional ByVal pressureIndex As Integer = -1) As String
        Get
            Dim dispName As String
            Dim locstr As String = ""

            If (locationFlag And TireLocation.T_LF) Then locstr = "Left Front"
            If (locationFlag And TireLocation.T_RF) Then locstr = "Right Front"
            If (locationFlag And TireLocation.T_LR) Then locstr = "Left Rear"
            If (locationFlag And TireLocation.T_RR) Then locstr = "Right Rear"
            If locstr.Length > 0 Then locstr = " (" & locstr & ")"
            dispName = year & " " & Construction & " " & If(Construction.Length > 0, DNumberString.Replace(Construction, ""), DNumberString)
            Return dispName
        End Get
    End Property

    ''' <summary>
    ''' Same text as DisplayName but without the year, giving a stable key for one construction.
    ''' </summary>
    Public ReadOnly Property TrackingString As String
        Get
            Return Construction & " " & If(Construction.Length > 0, DNumberString.Replace(Construction, ""), DNumberString)
        End Get
    End Property
    ''' <summary>
    ''' Returns Nothing for a missing array or an out-of-range index.
    ''' </summary>
    Public ReadOnly Property Items(ByVal pressureIndex As Integer) As TA_Tire
        Get
            If tireData IsNot Nothing AndAlso (pressureIndex >= 0 And pressureIndex <= UBound(tireData)) Then
                Return tireData(pressureIndex)
            Else
                Return Nothing
            End If
        End Get
    End Property

    Public Shared Function StructureTireObjects(ByRef TireDatas() As QUASATOR_Tire_Loader.TireModel) As TireObject()()

        Dim TireCount As Integer = 0
        Dim ret()() As TireObject
        Dim yearArrayIndex() As Integer
        ' This first pass only counts year changes to size the arrays; n changes mean n+1 years,
        ' so TireCount becomes the upper bound.
        For I = 1 To UBound(TireDatas)
            If Not TireDatas(I - 1).Year = TireDatas(I).Year Then TireCount += 1
        Next
        ReDim yearValues(TireCount)
        ReDim ret(TireCount)
        ReDim yearArrayIndex(TireCount)
        yearArrayIndex(0) = 0
        yearValues(0) = TireDatas(0).Year
        TireCount = 0
        ' Second pass records where each year starts and its value.
        For I = 1 To UBound(TireDatas)
            If Not TireDatas(I - 1).Year = TireDatas(I).Year Then
                TireCount += 1
                yearArrayIndex(TireCount) = I
                yearValues(TireCount) = TireDatas(I).Year
            End If
        Next
        Dim subTotalCount As Integer

        For I = 0 To UBound(yearArrayIndex)
            Dim constructions() As Integer, cntr As Integer = -1, endLoc As Integer = UBound(TireDatas), lastTitle As String = ""
            Dim TireCntr As Integer
            ' Every year but the last ends just before the next year's start; the last runs to the
            ' end of the input.
            If I < UBound(yearArrayIndex) Then endLoc = yearArrayIndex(I + 1) - 1
            For K = yearArrayIndex(I) To endLoc
                If Not (lastTitle = TireDatas(K).Construction) Then
                    lastTitle = TireDatas(K).Construction
                    cntr += 1
                End If
            Next
            ReDim Preserve ret(I)(cntr)
            ' The extra slot is a sentinel, set to endLoc+1 below, so run J always spans
            ' constructions(J) to constructions(J+1)-1.
            ReDim constructions(cntr + 1)
            TireCntr = -1
            lastTitle = ""
            For K = yearArrayIndex(I) To endLoc
                If Not (lastTitle = TireDatas(K).Construction) Then
                    TireCntr += 1
                    lastTitle = TireDatas(K).Construction
                    constructions(TireCntr) = K
                    ret(I)(TireCntr) = New TireObject(TireDatas(K))
                End If
            Next
            constructions(cntr + 1) = endLoc + 1
            ' Now for each tire pressure available

            For J = 0 To cntr
                ' Upper bound of the run's array; a run from index 5 through 7 gives 8-5-1 = 2,
                ' i.e. three elements.
                subTotalCount = constructions(J + 1) - constructions(J) - 1
                Dim tdlist(subTotalCount) As TA_Tire
                Dim lfIsSet As Boolean = False
                Dim rfIsSet As Boolean = False
                Dim lrIsSet As Boolean = False
                Dim rrIsSet As Boolean = False
                Dim pressures As New List(Of Double)
                Dim pressureArray() As Double
                Dim locationF As TireObject.TireLocation
                For K = constructions(J) To constructions(J + 1) - 1
                    Dim L = K - constructions(J)
                    lfIsSet = lfIsSet Or TireDatas(K).Is_LF
                    rfIsSet = rfIsSet Or TireDatas(K).Is_RF
                    lrIsSet = lrIsSet Or TireDatas(K).Is_LR
                    rrIsSet = rrIsSet Or TireDatas(K).Is_RR
                    tdlist(L) = New TA_Tire(TireDatas(K))
                    ' Pressures are de-duplicated by exact Double equality.
                    If Not pressures.Contains(TireDatas(K).Inflation) Then pressures.Add(TireDatas(K).Inflation)
                Next
                pressureArray = pressures.ToArray
                ret(I)(J).tireData = tdlist
                ret(I)(J).psi = pressureArray
                locationF = 0
                ' The group's flag is the OR of every record's corner flags, e.g. LF and RF
                ' records give 3.
                If lfIsSet Then locationF = locationF Or TireLocation.T_LF
                If rfIsSet Then locationF = locationF Or TireLocation.T_RF
                If lrIsSet Then locationF = locationF Or TireLocation.T_LR
                If rrIsSet Then locationF = locationF Or TireLocation.T_RR
                ret(I)(J).locationFlag = locationF
            Next
            ' Sorting calls CompareTo; within one year this orders the row by Construction.
            Array.Sort(ret(I))
        Next
        Return ret
    End Function

    ''' <summary>
    ''' Side and axle bits that combine into corners.
    ''' </summary>
    Enum OldTireLocation
        T_Left = 1
        T_Right = 2
        T_Front = 4
        T_Rear = 8
        All = T_Left + T_Right + T_Front + T_Rear
    End Enum

    ''' <summary>
    ''' One bit per corner so any set of corners fits one value; T_All is 15.
    ''' </summary>
    Enum TireLocation
        T_LF = 1
        T_RF = 2
        T_LR = 4
        T_RR = 8
        T_All = T_LF + T_RF + T_LR + T_RR
    End Enum

    ''' <summary>
    ''' Orders by year, then by Construction using VB string comparison. A null or non-TireObject
    ''' argument throws inside the Try, which shows a message box and treats the two as equal.
    ''' </summary>
    Public Function CompareTo(obj As Object) As Integer Implements IComparable.CompareTo
        Try
            If Me.year < (CType(obj, TireObject).year) Then Return -1
            If Me.year > CType(obj, TireObject).year Then Return 1
            If Me.Construction < CType(obj, TireObject).Construction Then Return -1
            If Me.Construction > CType(obj, TireObject).Construction Then Return 1
            Return 0

        Catch ex As Exception
            MessageBox.Show("TireObject.CompareTo() exception " & ex.ToString)
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Returns the same text as TrackingString. When PickTitleNotConstruction is True, tireData
    ''' must not be Nothing, since its Length is read.
    ''' </summary>
    Public Overrides Function ToString() As String

        Dim Tstring As String = Me.Construction
        Dim tire As TA_Tire
        If PickTitleNotConstruction Then
            If Me.tireData.Length > 0 Then
                tire = Me.tireData(0)
                Tstring = tire.TrimmedTitle
            End If
        End If
        Return Construction & " " & If(Construction.Length > 0, DNumberString.Replace(Construction, ""), DNumberString)
    End Function

End Class
