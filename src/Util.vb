''' <summary>
''' Shared helpers for a Windows Forms program: turning doubles into short text, error reporting and
''' logging, stack-trace trimming, debug dump files, and small array and string utilities. dFormat
''' and decForm format numbers, and UPrint and Is_Infin_NaN use dFormat for debug lines and
''' warnings. Errors go from ShowError to a message box and then to WriteErrorLog; both use
''' Clean_StackTrace, which drops frames listed in IgnoredStackTrace. Debug output needs
''' dbg_OpenClose to open a writer into dbg_TA first, and dbg_PrintLn and dbg_PrintST do nothing
''' until then. Folder paths are worked out on first use and cached in module fields.
''' </summary>
Module Util
    Public Digit2Str As Integer = 5
    ''' <summary>
    ''' Default zero threshold for dFormat, used when its dZero argument is 0. Magnitudes at or
    ''' below it print as zero.
    ''' </summary>
    Public dFormat_Zero As Double = 0.00001
    ''' <summary>
    ''' Zero threshold for decForm. Magnitudes at or below it print as a padded zero.
    ''' </summary>
    Public decForm_Zero As Double = 0.0000000001
    ''' <summary>
    ''' Every error-log write appends to this one file on the user's desktop.
    ''' </summary>
    Public Error_FN As String = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\TA_ErrorLog.txt"
    ''' <summary>
    ''' Empty string means the folder has not been looked up yet. GetAppPath fills it once.
    ''' </summary>
    Private appPath As String = ""
    ''' <summary>
    ''' Public, so it can be preset. ApplicationData_Dir only builds the default path while this is
    ''' Nothing.
    ''' </summary>
    Public _ApplicationData_Dir As String = Nothing
    Private zForm As String
    Private dForm As String

    ''' <summary>
    ''' Default number of significant digits for dFormat.
    ''' </summary>
    Private Const Sig_dig As Integer = 4

    ''' <summary>
    ''' The module constructor runs before any member is first used, so dFormat always sees these
    ''' patterns set. A prefix of zForm of length Dig+1 is "0.0" followed by Dig-2 '#', which gives
    ''' Dig significant digits. dForm has ten '#' on each side of the point, so a substring chooses
    ''' the widths of the integer part and the fraction part.
    ''' </summary>
    Sub New()
        zForm = "0.0" & "###############"
        dForm = "##########" & "." & "##########"
    End Sub

    ''' <summary>
    ''' Formats with exactly Dig decimals. The value is first formatted with up to Dig optional
    ''' decimals, then padded with zeros. Example: decForm(3.1, 3) formats "3.1", finds the point at
    ''' 1, sees 1+3 is not below length 3, and pads to "3.100". decForm(2, 2) gives "2", which has
    ''' no point, so ".00" is appended.
    ''' </summary>
    Public Function decForm(ByVal Dbl As Double, ByVal Dig As Integer) As String
        If Double.IsNaN(Dbl) Then
            Return "NaN"
        ElseIf Double.IsInfinity(Dbl) Then
            Return "Infin"
        ElseIf Math.Abs(Dbl) <= decForm_Zero Then
            If Dig > 0 Then
                Return ("0.").PadRight(2 + Dig, "0"c)
            Else
                Return "0"
            End If
        End If
        Dim S As String = Format(Dbl, ("0.").PadRight(2 + Dig, "#"c))
        Dim iDec As Integer = S.IndexOf("."c)
        If iDec < 0 Then
            If Dig > 0 Then
                S = S & ".".PadRight(1 + Dig, "0"c)
            End If
        ElseIf Not (iDec + Dig < Len(S)) Then
            S = S.PadRight(iDec + Dig + 1, "0"c)
        End If
        Return S
    End Function

    ''' <summary>
    ''' Formats to Dig significant digits. The format pattern is chosen from the decimal exponent:
    ''' plain notation for exponents -3 to 4, scientific outside that range. Dig must fit the
    ''' pattern strings, or Substring throws. For E 0 to 4 that means 10-E+Dig is at most 21.
    ''' Trailing zeros are dropped by the '#' places.
    ''' </summary>
    Public Function dFormat(ByVal Dbl As Double, Optional ByVal Dig As Integer = Sig_dig, Optional ByVal dZero As Double = 0.0) As String
        Dim E As Integer
        Dim F_E As String = ""
        Dim Ans As String

        If Double.IsNaN(Dbl) Then
            Return "NaN"
        ElseIf Double.IsInfinity(Dbl) Then
            Return "Infin"
        End If

        ' The sign is removed before Log10, which needs a positive argument. It is added back at
        ' the end.
        Dim isNeg As Boolean = Dbl < 0
        Dbl = Math.Abs(Dbl)
        If dZero = 0 Then dZero = dFormat_Zero
        ' Values at or below the threshold print as zero with no sign. With Dig 4 the pattern is
        ' "0.0##", which gives "0.0".
        If Dbl <= dZero Then
            Dbl = 0.0
            F_E = zForm.Substring(0, Dig + 1)
            Ans = Format(Dbl, F_E)
            Return Ans
        End If

        ' Example: 0.012345 gives E -2, so the pattern is the first 4+2+1 characters of zForm,
        ' "0.0####". That gives "0.01235", which keeps 4 significant digits after the leading
        ' zeros.
        E = Math.Floor(Math.Log10(Dbl))
        Select Case E
            Case Is < -9
                F_E = zForm.Substring(0, Dig + 1) & "e00"
            Case -9 To -4
                F_E = zForm.Substring(0, Dig + 1) & "e0"
            Case -3 To -1
                F_E = zForm.Substring(0, Dig - E + 1)
            Case 0 To 4
                ' Example: E 2 and Dig 4 take 5 characters from index 7, "###.#", so 314.159 gives
                ' "314.2". E 0 gives "#.###", so 3.14159 gives "3.142".
                F_E = dForm.Substring(9 - E, Dig + 1)
            Case 5 To 9
                ' Example: 123456.7 with Dig 4 uses "0.0##e0" and gives "1.235e5". The "e00"
                ' patterns below force at least two exponent digits.
                F_E = zForm.Substring(0, Dig + 1) & "e0"
            Case Is > 9
                F_E = zForm.Substring(0, Dig + 1) & "e00"
        End Select

        Ans = Format(Dbl, F_E)
        ' When there is an exponent, the mantissa is cut to at most Dig characters after the
        ' point's offset: the leading digit, the point and Dig-1 decimals. The exponent text is
        ' then added back. "1.235e5" has iE 5 and iDec 1, so min(5, 5) keeps it unchanged.
        Dim iE As Integer = Ans.IndexOf("e")
        If iE > 1 Then
            Dim iDec As Integer = Ans.IndexOf(".")
            Dig = Math.Min(iE, Dig + iDec)
            Ans = Left(Ans, Dig) & Ans.Substring(iE)
        End If
        If isNeg Then Ans = "-" & Ans
        Return Ans
    End Function
    Public Sub RunProcess(ByVal Filename As String)
        ' Any exception from Start goes to the caller.
        System.Diagnostics.Process.Start(Filename)
    End Sub
    ''' <summary>
    ''' Returns True only when the process start did not throw. A missing or empty name returns
    ''' False, and a missing file also shows a message box. Start failures are reported and logged
    ''' through ShowError.
    ''' </summary>
    Public Function ViewManual(ByVal Manual As String) As Boolean
        If Manual Is Nothing OrElse "" = Manual Then
            Return False
        End If
        If System.IO.File.Exists(Manual) Then
            Try
                Dim myProcess As System.Diagnostics.Process = New System.Diagnostics.Process()
                Dim myProcessStartInfo As System.Diagnostics.ProcessStartInfo = New System.Diagnostics.ProcessStartInfo(Manual)
                myProcess.StartInfo = myProcessStartInfo
                myProcess.Start()
                Return True
            Catch ex As Exception
                ShowError("Could not find the manual file:" & vbCrLf & Manual, ex)
                Return False
            End Try
        End If
        MsgBox("Could not find the manual file:" & vbCrLf & Manual)
        Return False
    End Function

    Public Function GetAppPath() As String
        ' The folder of the executing assembly is looked up once and cached in appPath.
        If "" = appPath Then appPath = IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)
        Return appPath
    End Function

    Public ReadOnly Property MyDocuments_Dir() As String
        Get
            Return My.Computer.FileSystem.SpecialDirectories.MyDocuments
        End Get
    End Property

    Public ReadOnly Property ApplicationData_Dir As String
        Get
            ' Built under the roaming application-data folder, with a fixed vendor and product
            ' subfolder, unless the backing field was already set.
            If IsNothing(_ApplicationData_Dir) Then
                _ApplicationData_Dir = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Dravilia Engineering Services Inc\QUASATOR-TireAnalyzer"
            End If
            Return _ApplicationData_Dir
        End Get
    End Property
    ''' <summary>
    ''' Copies column iCol of M into a new array, one element per row. M is read but never changed.
    ''' An out-of-range iCol throws.
    ''' </summary>
    Public Function Col(ByRef M(,) As Double, ByVal iCol As Integer) As Double()
        Dim i As Integer
        Dim V(UBound(M, 1)) As Double
        For i = 0 To UBound(M, 1)
            V(i) = M(i, iCol)
        Next i
        Return V
    End Function

    ''' <summary>
    ''' Copies row iRow of M into a new array, one element per column. An out-of-range iRow throws.
    ''' </summary>
    Public Function Row(ByRef M(,) As Double, ByVal iRow As Integer) As Double()
        Dim i As Integer
        Dim V(UBound(M, 2)) As Double
        For i = 0 To UBound(M, 2)
            V(i) = M(iRow, i)
        Next i
        Return V
    End Function
    ''' <summary>
    ''' Puts line breaks at spaces so that each line measured with g and f fits maxWidth. iFirst is
    ''' the last space whose prefix still fits, and the rest after a break is wrapped recursively.
    ''' Example: "alpha beta gamma" where only "alpha beta" fits gives "alpha beta", a new line,
    ''' then "gamma". If the first word is already too wide, or there is no space at all, the text
    ''' comes back unchanged.
    ''' </summary>
    Public Function WrapString(g As Graphics, str As String, f As Font, maxWidth As Integer) As String
        If g.MeasureString(str, f).Width < maxWidth Then
            Return str
        End If
        Dim iFirst As Integer = 0
        Dim iNext As Integer = 0
        Try
            While iFirst < str.Length
                iNext = str.IndexOf(" "c, iFirst + 1)
                Dim S As String
                If iNext < 0 Then
                    S = str.Substring(0, iFirst)
                    If iFirst = 0 Then
                        Return str
                    End If
                    ' No space is left, so the last word goes onto its own line without being
                    ' measured again.
                    Return S & Environment.NewLine & str.Substring(iFirst + 1)
                End If
                S = str.Substring(0, iNext)
                If g.MeasureString(S, f).Width > maxWidth Then
                    If iFirst = 0 Then
                        Return str
                    End If
                    Return str.Substring(0, iFirst) & Environment.NewLine & WrapString(g, str.Substring(iFirst + 1), f, maxWidth)
                End If
                iFirst = iNext
            End While
            Return str
        Catch ex As Exception
            ShowError("Util.WrapString", ex)
            Return str
        End Try
    End Function
    ''' <summary>
    ''' Builds one text from the message, the exception message and the cleaned stack trace, shows
    ''' it, then logs it. ex is not passed to WriteErrorLog because S already holds its details, so
    ''' nothing is written twice.
    ''' </summary>
    Public Sub ShowError(ByRef Msg As String, Optional ByRef ex As Exception = Nothing)

        Dim S As String = ""
        If Len(Msg) > 0 Then S = Msg
        If Not ex Is Nothing Then
            If Len(ex.Message) > 0 Then
                S &= vbCrLf & ex.Message
            End If
            S &= vbCrLf & Clean_StackTrace(ex.StackTrace)
        End If
        MessageBox.Show(S, "NorleLor Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        WriteErrorLog(S)
    End Sub
    ''' <summary>
    ''' Header line for each log entry, with user, machine and local time.
    ''' </summary>
    Public Function ErrorTag() As String
        Dim S As String = "User: " & Environment.UserName &
                          "  Machine: " & Environment.MachineName &
                          "  " & DateTime.Now.ToString()
        Return S
    End Function
    ''' <summary>
    ''' Appends the message with no header. Write failures only go to the console, so logging never
    ''' throws to the caller.
    ''' </summary>
    Public Sub AppendErrorLog(ByRef Msg As String)
        Try
            Dim SW As New System.IO.StreamWriter(Error_FN, True)
            SW.WriteLine(Msg)
            SW.Close()
        Catch ex As Exception
            Console.WriteLine("Write Error Log problem")
            Console.WriteLine(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes an entry made of the header, the message and the optional exception details, then a
    ''' blank line between entries. Like AppendErrorLog, a write failure only reaches the console.
    ''' </summary>
    Public Sub WriteErrorLog(ByRef Msg As String, Optional ByRef ex As Exception = Nothing)
        Try
            Dim SW As New System.IO.StreamWriter(Error_FN, True)
            SW.WriteLine(ErrorTag())
            SW.WriteLine(Msg)
            If Not ex Is Nothing Then
                SW.WriteLine(ex.Message)
                SW.WriteLine(Clean_StackTrace(ex.StackTrace))
            End If
            SW.WriteLine()
            SW.Close()
        Catch ex2 As Exception
            Console.WriteLine("Write Error Log problem")
            Console.WriteLine(ex2.Message)
        End Try
    End Sub
    ''' <summary>
    ''' A frame is dropped if it contains any of these pieces. This removes framework frames and the
    ''' logging helpers' own frames, which Environment.StackTrace would otherwise include.
    ''' </summary>
    Private IgnoredStackTrace() As String = {"System.", "Microsoft.", ".ThreadStart(",
                                             ".Clean_StackTrace(", ".dbg_PrintST(", ".dbg_WS("}
    Private Function Keep_StackTrace_Line(ByRef Line As String) As Boolean
        For i = 0 To UBound(IgnoredStackTrace)
            If Not Line.IndexOf(IgnoredStackTrace(i)) < 0 Then Return False
        Next i
        Return True
    End Function
    ''' <summary>
    ''' Splits the trace on CRLF, removes a leading LF from each line and moves the kept lines to
    ''' the front. J counts the kept lines. After the loop J becomes the index of the last kept
    ''' line, or -1 when none are kept. Example: "at System.X", "at App.Foo", "at App.Bar" keep 2
    ''' lines and give J 1.
    ''' </summary>
    Public Function Clean_StackTrace(ByRef st As String) As String
        Const SepLine As String = vbCrLf
        Try
            Dim A() As String = Split(st, SepLine)
            Dim J As Integer = 0
            For I As Integer = 0 To UBound(A)
                If "" & Chr(10) = A(I).Chars(0) Then
                    A(I) = A(I).Substring(1)
                End If
                A(J) = A(I)
                If Keep_StackTrace_Line(A(I)) Then
                    J += 1
                End If
            Next I
            ' J is the kept count. When it is at most the upper bound it is decremented to an
            ' index. When every line was kept it is clamped to UBound, which is the same index.
            If J <= UBound(A) Then
                J -= 1
            End If
            If J > UBound(A) Then J = UBound(A)

            Dim S As String = ""
            If J >= 0 Then
                If Keep_StackTrace_Line(A(0)) Then
                    S = A(0)
                End If
            End If

            For I As Integer = 1 To J
                S &= vbCrLf & A(I)
            Next I

            ' Removes a fixed qualifier prefix and a fixed source-folder prefix so the frames are
            ' shorter.
            S = S.Replace("NorleLor.", "")
            S = S.Replace("C:\Dev\TireAnalyzer\QUASATOR_TireAnalizer\", "")

            Return S
        Catch ex As Exception
        End Try
        Return ""
    End Function


    ''' <summary>
    ''' Returns False for Nothing or empty text, or for text Integer.Parse rejects. V is assigned
    ''' only on success.
    ''' </summary>
    Public Function TryParse(ByRef S As String, ByRef V As Integer) As Boolean
        Try
            If Len(S) = 0 Then Return False
            V = Integer.Parse(S)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Same rules as the Integer version, using Double.Parse.
    ''' </summary>
    Public Function TryParse(ByRef S As String, ByRef V As Double) As Boolean
        Try
            If Len(S) = 0 Then Return False
            V = Double.Parse(S)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns False for a finite V. For NaN or infinity it shows Msg, if given, with the value
    ''' (dFormat prints "NaN" or "Infin"), then writes SetV back through ByRef V and returns True.
    ''' </summary>
    Public Function Is_Infin_NaN(ByRef V As Double, Optional ByRef Msg As String = Nothing, Optional ByVal SetV As Double = 0.0) As Boolean
        If Not (Double.IsInfinity(V) Or Double.IsNaN(V)) Then Return False
        If 0 < Len(Msg) Then
            MsgBox(Msg & " " & Util.dFormat(V))
        End If
        V = SetV
        Return True
    End Function
    ''' <summary>
    ''' Returns a new StringFormat for each call. An alignment that matches no case keeps the
    ''' default alignment.
    ''' </summary>
    Public Function FormatAlignment(ByRef HA As System.Windows.Forms.HorizontalAlignment) As StringFormat
        'Create string alignment strings based on the Passed in HorizontalAlignment
        Dim SF As New StringFormat()
        Select Case HA
            Case HorizontalAlignment.Left
                SF.Alignment = StringAlignment.Near
            Case HorizontalAlignment.Center
                SF.Alignment = StringAlignment.Center
            Case HorizontalAlignment.Right
                SF.Alignment = StringAlignment.Far
        End Select
        Return SF
    End Function
    ''' <summary>
    ''' Replaces every NaN or infinite element with SetV but reports only the last bad index.
    ''' Example: {1, NaN, Inf} sets both bad elements and shows "at (2)". A Nothing array is
    ''' reported if Msg is given, and returns False.
    ''' </summary>
    Public Function Is_Infin_NaN(ByRef Arr() As Double, Optional ByRef Msg As String = Nothing, Optional ByVal SetV As Double = 0.0) As Boolean
        Dim iBad As Integer = -1
        If Arr Is Nothing Then
            If 0 < Len(Msg) Then
                ShowError(Msg & " array parameter is Nothing" & vbCrLf & Clean_StackTrace(Environment.StackTrace))
            End If
            Return False
        End If
        For i = 0 To UBound(Arr)
            If Double.IsInfinity(Arr(i)) Or Double.IsNaN(Arr(i)) Then
                iBad = i
                Arr(iBad) = SetV
            End If
        Next i
        If iBad < 0 Then Return False
        If 0 < Len(Msg) Then
            MsgBox(Msg & " at (" & iBad.ToString & ")")
        End If
        Return True
    End Function

    Public CurrentGridErrMsg As String = ""
    ''' <summary>
    ''' Returns the first control on the selected results tab of the active mode, or Nothing if any
    ''' step fails. Reasons include no selected tab, no controls or a control of another type. The
    ''' failure text is kept in CurrentGridErrMsg, which is not cleared on success.
    ''' </summary>
    Public Function CurrentGrid() As TORDENEX_Grid2
        Dim TORDENEX_G As TORDENEX_Grid2 = Nothing
        Try
            If Singletons.inTireMode Then
                TORDENEX_G = Singletons.myMain.tireMode.ResultsTabs.SelectedTab.Controls(0)
            Else
                TORDENEX_G = Singletons.myMain.vehicleMode.ResultsTabs.SelectedTab.Controls(0)
            End If
        Catch ex As Exception
            CurrentGridErrMsg = ex.Message
            Return Nothing
        End Try

        Return TORDENEX_G

    End Function

    Public Function UPrint(ByRef Name As String, ByVal Value As Integer) As String
        Return (Name & ":" & vbTab & Value.ToString())
    End Function
    ''' <summary>
    ''' Doubles use 5 significant digits by default, unlike the array overloads below, which use
    ''' dFormat's default of 4.
    ''' </summary>
    Public Function UPrint(ByRef Name As String, ByVal Value As Double, Optional ByVal Digits As Integer = 5) As String
        Return (Name & ":" & vbTab & dFormat(Value, Digits))
    End Function
    Public Function UPrint(ByRef Name As String, ByVal Value As String) As String
        If Value Is Nothing Then
            Return Name & ":" & vbTab & "Nothing"
        Else
            Return (Name & ":" & vbTab & """" & Value & """")
        End If
    End Function
    Public Function UPrint(ByRef Name As String, ByVal Value As Boolean) As String
        Return (Name & ":" & vbTab & Value.ToString())
    End Function

    ''' <summary>
    ''' Array overloads write "Name [count]:" followed by tab-separated elements.
    ''' </summary>
    Public Function UPrint(ByRef Name As String, ByVal Value() As Integer) As String
        If Value Is Nothing Then
            Return Name & ":" & vbTab & "Nothing"
        Else
            Dim S As String = Name & " [" & 1 + UBound(Value) & "]:"
            For i As Integer = 0 To UBound(Value)
                S &= vbTab & Value(i).ToString
            Next
            Return S
        End If
    End Function

    Public Function UPrint(ByRef Name As String, ByVal Value() As Double) As String
        If Value Is Nothing Then
            Return Name & ":" & vbTab & "Nothing"
        Else
            Dim S As String = Name & " [" & 1 + UBound(Value) & "]:"
            For i As Integer = 0 To UBound(Value)
                S &= vbTab & dFormat(Value(i))
            Next
            Return S
        End If
    End Function

    Public Function UPrint(ByRef Name As String, ByVal Value() As String) As String
        If Value Is Nothing Then
            Return Name & ":" & vbTab & "Nothing"
        Else
            Dim S As String = Name & " [" & 1 + UBound(Value) & "]:"
            For i As Integer = 0 To UBound(Value)
                ' Empty or Nothing elements appear as a pair of quote marks, so they stay visible.
                S &= vbTab & IIf(Len(Value(i)) > 0, Value(i), """""")
            Next
            Return S
        End If
    End Function
    Public Function UPrint(ByRef Name As String, ByVal Value(,) As Double) As String
        If Value Is Nothing Then
            Return Name & ":" & vbTab & "Nothing"
        End If

        ' The header gives rows x columns. Each row then goes on its own line, each value preceded
        ' by a tab.
        Dim S As String = Name & " [" & 1 + UBound(Value, 1) & "x" & 1 + UBound(Value, 2) & "]:" & vbCrLf
        For i As Integer = 0 To UBound(Value, 1)
            For j As Integer = 0 To UBound(Value, 2)
                S &= vbTab & dFormat(Value(i, j))
            Next
            S &= vbCrLf
        Next
        Return S
    End Function
    Public Model_Dump As Integer = 0
    Public Sub Model_Dump_Flag()
        Dim S As String
        S = Hex(Model_Dump)
        ' The current mask is offered in hex as the default answer.
        S = InputBox("Enter Hex Mask: 0x1 Flat  0x2 Flon" & vbCrLf &
                     "0x4 Tali  0x8 OTM  0x10 Maxlat" & vbCrLf &
                     "0x20 DfyDCam  0x40 DfyDCamPure" & vbCrLf &
                     "0x100 CornStiff  0x200 + CornLocal" & vbCrLf &
                     "0x1000 show input params B4 use", "Enter QUASATOR_V50E Dump mask", S)
        ' Empty input, which includes Cancel, leaves the mask unchanged. Text that is not valid
        ' hex is ignored through the empty Catch.
        If Len(S) > 0 Then
            Try
                Model_Dump = CInt("&H" & S)
            Catch ex As Exception

            End Try
        End If
    End Sub
    Public dbg_Flag As Integer = 0
    Public dbg_TA_FN As String = ""
    Public dbg_Str As String = ""
    ''' <summary>
    ''' Open debug writer. While Nothing, dbg_PrintLn and dbg_PrintST do nothing.
    ''' </summary>
    Public dbg_TA As System.IO.StreamWriter = Nothing
    Public Sub dbg_PrintLn(ByRef S As String)
        If dbg_TA Is Nothing Then Return
        ' dbg_Str keeps the last message with tabs turned into line breaks. The file copy instead
        ' turns tabs into ", " when dbg_TA_FN ends in .csv.
        dbg_Str = String.Copy(S).Replace(vbTab, vbCrLf)
        Dim T As String = String.Copy(S)
        If System.IO.Path.GetExtension(dbg_TA_FN) = ".csv" Then
            T = T.Replace(vbTab, ", ")
        End If
        dbg_TA.WriteLine(T)
    End Sub
    Public Sub dbg_PrintST(ByRef S As String)
        If dbg_TA Is Nothing Then Return

        ' The current stack trace is added after cleaning. The frames of this method and of
        ' Clean_StackTrace are filtered out by IgnoredStackTrace.
        Dim Msg As String = S & vbCrLf & Clean_StackTrace(Environment.StackTrace)
        dbg_Str = String.Copy(Msg).Replace(vbTab, vbCrLf)
        Dim T As String = String.Copy(Msg)
        If System.IO.Path.GetExtension(dbg_TA_FN) = ".csv" Then
            T = T.Replace(vbTab, ", ")
        End If
        dbg_TA.WriteLine(T)
    End Sub
    ''' <summary>
    ''' Works as a toggle. It always closes an open writer first. If the remembered file exists, it
    ''' opens that file with Process.Start and clears the name, so the next call asks again.
    ''' Otherwise it asks for a file and opens a new writer through the ByRef arguments. Passing
    ''' dbg_TA and dbg_TA_FN keeps the .csv check in sync.
    ''' </summary>
    Public Sub dbg_OpenClose(ByRef dbg_SW As System.IO.StreamWriter, ByRef dbg_Filenane As String, Optional ByRef def_FN As String = "", Optional ByRef hdr_Title As String = "")
        If Not dbg_SW Is Nothing Then
            dbg_SW.Close()
            dbg_SW = Nothing
        End If
        If 0 < Len(dbg_Filenane) AndAlso System.IO.File.Exists(dbg_Filenane) Then
            Process.Start(dbg_Filenane)
            dbg_Filenane = ""
            Return
        End If

        Dim diag As SaveFileDialog = New SaveFileDialog
        diag.DefaultExt = "txt"
        diag.RestoreDirectory = True
        diag.Title = "Dump filename"
        If 0 < Len(hdr_Title) Then
            diag.Title = hdr_Title
        End If
        diag.Filter = "Text file (.txt)|*.txt|Comma-Delimited (.csv)|*.csv|All files|*.*"
        ' Starts in the folder of the last chosen debug file, or on the desktop if none has been
        ' saved.
        Dim P As String = My.Settings.Debug_Path
        If "" = P Then
            P = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        Else
            P = System.IO.Path.GetDirectoryName(P)
        End If
        If System.IO.Directory.Exists(P) Then
            diag.InitialDirectory = P
        End If
        diag.FileName = dbg_Filenane
        If 0 = Len(dbg_Filenane) And 0 < Len(def_FN) Then
            diag.FileName = def_FN
        End If

        ' On cancel the writer stays Nothing, so debug printing remains off.
        If DialogResult.OK <> diag.ShowDialog() Then
            Return
        End If
        My.Settings.Debug_Path = diag.FileName

        '-----------------------------------------------
        'The File to use to write to debug.
        '-----------------------------------------------
        dbg_Filenane = diag.FileName
        Dim Append As Boolean = False
        If System.IO.File.Exists(dbg_Filenane) Then
            ' For an existing file, Yes appends, No overwrites and Cancel returns with no writer
            ' opened.
            Dim RC As DialogResult = System.Windows.Forms.MessageBox.Show("Append: " & dbg_Filenane, hdr_Title, MessageBoxButtons.YesNoCancel)
            If RC = DialogResult.Cancel Then Return
            Append = (RC = DialogResult.Yes)
        End If
        dbg_SW = New System.IO.StreamWriter(dbg_Filenane, Append)
        ' Each opened dump starts with a timestamp line.
        dbg_SW.WriteLine(DateTime.Now.ToString())
    End Sub

    Public Function Size_Str(ByVal Hdr As String, ByRef _Size As System.Drawing.Size) As String
        Return Hdr & _Size.Width.ToString & "x" & _Size.Height.ToString
    End Function
    Public Function Bool_Str(ByVal Hdr As String, ByRef V As Boolean) As String
        ' Writes "T" or "F" after the header.
        Return Hdr & IIf(V, "T", "F")
    End Function

End Module
