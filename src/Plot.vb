''' <summary>
''' Shared helpers for drawing charts: a palette of line colours with display names, label fitting
''' that splits or wraps text at spaces using Graphics.MeasureString, and axis arithmetic.
''' CalculateAxis widens a data range outward to round limits. FindIntegerTicks picks a tick
''' increment for a range and falls back on CalculateAxis when no candidate divides the range
''' evenly. CalculateTickArray turns limits and an increment into the tick values. The palette in
''' LineColor is shared by every caller and is replaced wholesale through ColorList.
''' </summary>
Public Class Plot
    Protected Shared titleColor As Brush = Brushes.Black
    Protected Shared axisLabelsColor As Brush = Brushes.Black
    ''' <summary>
    ''' Digit count that AxisNum passes to Util.dFormat.
    ''' </summary>
    Public Const SigDigs = 4
    Public Shared LineColor() As Color = {Color.Red, Color.Blue, Color.Green, Color.Violet, Color.Orange, _
                                    Color.SaddleBrown, Color.Magenta, Color.SteelBlue, Color.ForestGreen, _
                                    Color.Purple, Color.DodgerBlue, Color.DarkRed, Color.DarkGreen, _
                                    Color.DarkBlue, Color.DarkOrange, Color.DarkCyan, Color.DarkMagenta, Color.LightSteelBlue, _
                                    Color.DeepPink, Color.DarkSlateGray, Color.LightBlue}
    Public Shared ColorNames() As String = {"Red", "Blue", "Green", "Violet", "Orange", "Brown", "Magenta", _
                                            "SteelBlue", "ForestGreen", "Purple", "DodgerBlue", "DarkRed", _
                                            "DarkGreen", "DarkBlue", "DarkOrange", "DarkCyan", "DarkMagenta", "LightSteelBlue", "DeepPink", "DarkSlateGray", "LightBlue"}
    Public Shared Function ColorName(ByVal aColor As Color) As String
        ' The loop stops at the shorter array because ColorList can resize LineColor without
        ' touching ColorNames. A colour that is not found falls back to Color.Name, and
        ' SaddleBrown is reported as "Brown".
        For n As Integer = 0 To Math.Min(UBound(ColorNames), UBound(LineColor))
            If LineColor(n).ToArgb() = aColor.ToArgb() Then
                Return ColorNames(n)
            End If
        Next n
        Return aColor.Name
    End Function
    Public Shared tickSize As Integer = 5
    Protected Shared textColor As Brush = Brushes.Black
    Protected Shared outlinePen As Pen = Pens.Black
    ''' <summary>
    ''' Light grey pen for grid lines.
    ''' </summary>
    Protected Shared gridPen As New Pen(Color.FromArgb(200, 200, 200))
    Protected Shared rightMid As New StringFormat()
    Protected Shared centerTop As New StringFormat()
    Protected Shared LineWidthDefault As Integer = 2
    Public Structure AxisMarker
        Public value As Double
        Public name As String
    End Structure
    ''' <summary>
    ''' Maps raw tick values to positioned, labelled AxisMarker entries.
    ''' </summary>
    Public Delegate Function TickConverter(ByVal values() As Double) As AxisMarker()
    ''' <summary>
    ''' Splits the text at the space nearest its middle and trims around the break. If spaces lie on
    ''' one side only, the nearest of those is used, and on a tie the later space wins. For example,
    ''' "ab cd ef" has halfPoint 4, finds spaces at 2 and 5, and breaks at 5 to give "ab cd" over
    ''' "ef". Text with no spaces comes back unchanged.
    ''' </summary>
    Public Shared Function ChopString(ByVal str As String) As String
        Dim halfPoint As Integer = str.Length / 2
        Dim breaknWhite As Integer = str.LastIndexOf(" "c, halfPoint)
        Dim nBreakWhite As Integer = str.IndexOf(" "c, halfPoint)
        If breaknWhite < 0 And nBreakWhite < 0 Then
            Return str
        ElseIf breaknWhite < 0 Or nBreakWhite < 0 Then
            Return str.Substring(0, Math.Max(breaknWhite, nBreakWhite)).TrimEnd + Environment.NewLine + _
                str.Substring(Math.Max(breaknWhite, nBreakWhite)).TrimStart
        End If
        Dim breakPos As Integer = If((halfPoint - breaknWhite) < (nBreakWhite - halfPoint), breaknWhite, nBreakWhite)
        Return str.Substring(0, breakPos).TrimEnd + Environment.NewLine + str.Substring(breakPos).TrimStart
    End Function
    ''' <summary>
    ''' Adds one line break per pass through ChopString while the measured height stays below
    ''' maxHeight. Each pass re-chops the whole multi-line string at its middle space. str is
    ''' updated by reference to the last version that fit, and that version's width is returned. If
    ''' the unsplit text is already too tall, str is left unchanged and its full width is returned.
    ''' </summary>
    Public Shared Function MinStringWidth(ByVal g As Graphics, ByRef str As String, ByVal f As Font, ByVal maxHeight As Integer) As Integer
        Dim sz As SizeF = g.MeasureString(str, f)
        Dim lastsz As SizeF = sz
        Dim strCopy As String = str
        While sz.Height < maxHeight
            lastsz = sz
            str = strCopy
            If strCopy.IndexOf(" "c) < 0 Then
                Exit While
            End If
            Dim lastSpace As Integer = str.LastIndexOf(" "c)
            strCopy = ChopString(str)
            sz = g.MeasureString(strCopy, f)
        End While
        Return lastsz.Width
    End Function

    ''' <summary>
    ''' Greedy word wrap. nPos holds the last space whose prefix fits and nEndPos the next space.
    ''' When the prefix up to nEndPos is too wide, the text breaks at nPos and the rest is wrapped
    ''' recursively. For example, if "aaa bbb" fits but "aaa bbb ccc" does not, the scan reaches the
    ''' end and returns "aaa bbb" over "ccc". A first word wider than maxWidth leaves the string
    ''' unchanged.
    ''' </summary>
    Public Shared Function QUASATOR_WrapString(ByVal g As Graphics, ByVal str As String, ByVal f As Font, ByVal maxWidth As Integer) As String
        If g.MeasureString(str, f).Width < maxWidth Then
            Return str
        End If
        Dim nPos As Integer = 0
        Dim nEndPos As Integer = 0
        Try
            While (nPos < str.Length)
                nEndPos = str.IndexOf(" "c, nPos + 1)
                ' No space remains, and the whole string is already known not to fit, so the last
                ' word goes to its own line without being measured.
                If nEndPos < 0 Then
                    Dim subStr As String = str.Substring(0, nPos)
                    If nPos = 0 Then
                        Return str
                    End If
                    Return subStr + Environment.NewLine + str.Substring(nPos + 1)
                End If

                Dim substr2 As String = str.Substring(0, nEndPos)
                If g.MeasureString(substr2, f).Width > maxWidth Then
                    If nPos = 0 Then
                        Return str
                    End If
                    Return str.Substring(0, nPos) + Environment.NewLine + QUASATOR_WrapString(g, str.Substring(nPos + 1), f, maxWidth)
                End If

                nPos = nEndPos
            End While
        Catch ex As Exception
            ' Any exception is reported, and the input is returned unwrapped.
            Util.ShowError("", ex)
        End Try

        Return str
    End Function
    Public Shared Function IsInteger(ByVal test As Double) As Boolean
        ' Rounding to 15 decimals absorbs binary error: 0.1 * 30 gives 3.0000000000000004, which
        ' rounds to 3 and counts as whole.
        test = Math.Round(test, 15)
        If test = Math.Floor(test) Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Scores each tick count from goalTicks+deviation down to goalTicks-deviation and considers
    ''' only increments that are multiples of 0.1. It returns the best increment, or 0 if none
    ''' qualifies. For 0..100 with the defaults, only 10 and 8 ticks qualify. 10 ticks scores 1
    ''' (integer) + 0.9 (divides 10) + 1 (on goal) = 2.9, while 8 ticks scores 0.2 + (1/3)^2 ≈ 0.31,
    ''' so 10 is returned.
    ''' </summary>
    Public Shared Function FindIntegerTicks(ByVal min As Double, ByVal max As Double, Optional ByVal goalTicks As Integer = 10, Optional ByVal deviation As Integer = 3, Optional ByVal recurse As Boolean = True) As Double
        Dim nTicks As Integer
        Dim range As Double = max - min
        Dim incr As Double = 0
        Dim mustHaveZero As Boolean = False
        Dim maxabs As Double = Math.Max(Math.Abs(max), Math.Abs(min))
        Dim minabs As Double = Math.Min(Math.Abs(max), Math.Abs(min))
        Dim bestScore As Double = 0
        Dim totScore As Double
        Dim resolution As Integer = 10
        Dim incrScore As Double
        Dim optimalScore As Double = 0
        ' Zero is required only when the range straddles zero and the end nearer zero lies more
        ' than one goal increment from it.
        If max >= 0 And min <= 0 Then
            'Prefer to show X=0 if it is within range
            If range / goalTicks < minabs Then
                mustHaveZero = True
            End If
        End If

        'Starting with fewest ticks, choose one that divides evenly and score it
        For nTicks = goalTicks + deviation To goalTicks - deviation Step -1
            incrScore = range / nTicks
            If IsInteger((range / nTicks) * resolution) Then
                totScore = 0

                'If X=0 shows up at a tick, give it a big boost
                If mustHaveZero Then
                    ' Zero lands on a tick when the larger-magnitude end is a whole number of
                    ' increments away from it.
                    If IsInteger(maxabs / (range / nTicks)) Then
                        totScore += 1
                    End If
                End If

                'Score a point if the increment is an integer
                If incrScore = Math.Floor(incrScore) Then
                    totscore += 1
                End If

                'Score point if increment evenly divides next higher order of magnitude
                Dim hiMag As Double = 10 ^ Math.Ceiling(Math.Log10(incrScore))
                If IsInteger(hiMag / incrScore) Then
                    ' Smaller ratios score more: an increment of 10^k scores 0.9, 5·10^k scores
                    ' 0.8, 2.5·10^k scores 0.6 and 2·10^k scores 0.5.
                    totScore += ((10 - hiMag / incrScore) / 10)
                End If

                'Give a boost if this many ticks is close to the goal
                Dim bigDist As Double = 1 - (Math.Abs(goalTicks - nTicks) / deviation)
                bigdist *= bigdist
                totScore += bigDist

                'If this is the best score so far, then save this increment
                If totScore > optimalScore Then
                    incr = range / nTicks
                    optimalScore = totScore
                End If
            End If
        Next

        'If we couldn't find evenly dividing tick marks, try the largest data point next
        If incr = 0 And recurse Then
            Dim axMinMax() As Double = CalculateAxis(min, max, False, False)
            If axMinMax(0) <> min Or axMinMax(1) <> max Then
                incr = FindIntegerTicks(axMinMax(0), axMinMax(1), goalTicks, deviation, recurse)
            End If
        End If
        Return incr
    End Function
    ''' <summary>
    ''' Smallest span and power of ten that CalculateAxis works with; MinDiffExp matches the
    ''' exponent of MinDiff.
    ''' </summary>
    Protected Shared MinDiff As Double = 0.00001
    Protected Shared MinDiffExp As Integer = -5
    ''' <summary>
    ''' Rounds a range outward to multiples of 10^n, where n is one below the span's order of
    ''' magnitude and never below -5. With one end fixed, only the span is rounded and then
    ''' re-attached to that end. With both ends fixed, the inputs are returned unchanged. For
    ''' example, 3..87 has span 84 and n = 0, and 5-step realignment then gives 0..90.
    ''' </summary>
    Public Shared Function CalculateAxis(ByVal data_min As Double, ByVal data_max As Double, ByVal fixed_min As Boolean, ByVal fixed_max As Boolean) As Double()
        Dim d1 As Double
        Dim axis_min, axis_max As Double

        ' Initialize local variables.
        Dim n As Integer
        ' If fixed extremes are assumed exact, then we should just return them, even if they don't divide evenly
        If fixed_min And fixed_max Then
            CalculateAxis = New Double() {data_min, data_max}
            Exit Function
        End If

        d1 = Math.Abs(data_max - data_min)
        ' Zero or tiny spans are raised to MinDiff so Log10 stays defined.
        If d1 < MinDiff Then d1 = MinDiff

        ' Get the power.
        Try
            n = CInt(Math.Floor(Math.Log10(d1)) - 1)
        Catch ex As Exception
            ' If the power cannot be converted to Integer, the smallest step is used.
            n = MinDiffExp
        End Try
        If n < MinDiffExp Then n = MinDiffExp

        ' Set the extended extremes.
        If fixed_min Xor fixed_max Then
            ' The fixed end is treated as zero, so only the span is rounded.
            If fixed_min Then
                axis_min = 0
                axis_max = d1
            ElseIf fixed_max Then
                axis_max = 0
                axis_min = -d1
            End If
        ElseIf fixed_min And fixed_max Then
            axis_min = 0
            axis_max = d1
        Else
            axis_min = data_min
            axis_max = data_max
        End If
        ' Reduce by powers of 10
        axis_max /= 10 ^ n
        axis_min /= 10 ^ n

        ' Round away from 0.
        axis_max = Math.Ceiling(axis_max)
        axis_min = Math.Floor(axis_min)

        ' Scale back by powers of 10
        axis_max *= 10 ^ n
        axis_min *= 10 ^ n

        ' If there are more than 15 ticks, realign to nearest 5th tick
        If d1 >= 15 * 10 ^ n Then
            If axis_max > 0 Then
                If axis_max Mod (5 * 10 ^ n) <> 0 Then
                    axis_max += 5 * 10 ^ n - axis_max Mod (5 * 10 ^ n)
                End If
            Else
                ' For a negative max, adding the remainder's size moves it up toward zero: -12
                ' with step 5 becomes -10.
                axis_max += Math.Abs(axis_max) Mod (5 * 10 ^ n)
            End If
            If axis_min > 0 Then
                axis_min -= axis_min Mod (5 * 10 ^ n)
            Else
                ' VB Mod keeps the dividend's sign, so -12 Mod 5 is -2, and -12 moves down to -15.
                If axis_min Mod (5 * 10 ^ n) <> 0 Then
                    axis_min -= 5 * 10 ^ n - Math.Abs(axis_min) Mod (5 * 10 ^ n)
                End If
            End If
        End If

        Dim new_min, new_max As Double
        ' Set the extended extremes.
        If fixed_min Xor fixed_max Then
            If fixed_max Then
                data_min = axis_min + data_max
            End If
            If fixed_min Then
                data_max = axis_max + data_min
            End If
            new_min = data_min
            new_max = data_max
        ElseIf fixed_min And fixed_max Then
            new_min = data_min
            new_max = data_max
        Else
            new_min = axis_min
            new_max = axis_max
        End If

        ' A degenerate range is widened: 5..5 becomes 4.99999..5.00001.
        If Math.Abs(new_max - new_min) < MinDiff Then
            new_min -= MinDiff
            new_max += MinDiff
        End If
        Return New Double() {new_min, new_max}
    End Function
    ''' <summary>
    ''' Lists ticks from a start value up to max. A negative tick is used by magnitude, and a zero
    ''' tick becomes a tenth of the range. For -7..20 with tick 5, the start moves to -5, the first
    ''' multiple at or above -7, so 0 falls on a tick and the result is -5, 0, 5, 10, 15, 20.
    ''' Otherwise the list starts exactly at min.
    ''' </summary>
    Public Shared Function CalculateTickArray(ByVal min As Double, ByVal max As Double, ByVal tick As Double, _
            Optional ByVal startFromLow As Boolean = False) As Double()
        Dim mustHaveZero As Boolean = False
        Dim start As Double
        Dim minabs As Double = Math.Min(Math.Abs(min), Math.Abs(max))
        Dim maxabs As Double = Math.Max(Math.Abs(min), Math.Abs(max))
        If tick < 0 Then
            tick = -tick
        ElseIf tick = 0 Then
            tick = (max - min) / 10
        End If
        If min < 0 And max > 0 Then
            If minabs >= tick Then
                If Not IsInteger(min / tick) Then
                    ' Evaluates to Not startFromLow: Not False is -1, and 1 And -1 is 1, which is
                    ' True.
                    mustHaveZero = (1 And Not startFromLow)
                End If
            End If
        End If
        If mustHaveZero Then
            start = Math.Ceiling(min / tick) * tick
        Else
            start = min
        End If
        ' The count includes start and every later step not exceeding max. Values are built by
        ' repeated addition, so later ticks can carry floating-point drift.
        Dim ticks As Integer = Math.Floor(((max - start) / tick)) + 1
        Dim tickArray(ticks - 1) As Double
        For n As Integer = 0 To ticks - 1
            tickArray(n) = start
            start += tick
        Next n
        Return tickArray
    End Function
    Public Shared Function AxisNum(ByVal dbl As Double, ByVal Axis As String) As String
        Dim str As String = Util.dFormat(dbl, SigDigs, 0)
        ' Negative-zero text is shown as plain 0.
        If str = "-0" Then
            Return "0"
        End If

        Return str
    End Function
    Public Shared ReadOnly Property Colors(ByVal colorIndex As Integer) As Color
        Get
            ' Indexes wrap past the palette end, so index 23 with 21 colours gives Green; the
            ' index is expected to be non-negative.
            Return LineColor(colorIndex Mod LineColor.Length)
        End Get
    End Property
    Public Shared Property ColorList() As Color()
        Get
            ' Returns the live array, so writing to its elements changes the shared palette.
            Return LineColor
        End Get
        Set(ByVal value As Color())
            ' Copies the elements into a new array, so later changes to the caller's array leave
            ' the palette alone. ColorNames is not touched, which is why ColorName bounds its
            ' loop.
            ReDim LineColor(UBound(value))
            For n As Integer = 0 To UBound(value)
                LineColor(n) = value(n)
            Next
        End Set
    End Property
End Class
