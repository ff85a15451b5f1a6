' Builds a sectioned key=value data file in memory as a list of text lines and writes it to disk
' in one pass. Callers append raw lines, section banners and a templated header, or set
' Section/key records through WriteStr, which every overload that takes a section funnels into, so
' a key already in that section is overwritten in place rather than duplicated. Numbers are turned
' into text by dFormat, and a "!" comment may follow a value. Nothing reaches disk until Close,
' which aligns each "key=value!comment" line to Column_Val and Column_Cmt, writes the file and
' empties the buffer.
Imports System.Globalization
Imports System.IO

Public Class DataFile_Writer

    Public Filename As String
    ''' <summary>
    ''' Holds one String per output line, in file order; Close clears it only after a successful
    ''' write.
    ''' </summary>
    Public Buf As ArrayList
    ''' <summary>
    ''' Cursor set by WriteStr: afterwards it points at the key line it wrote, or, when the section
    ''' was missing, at the section header it appended.
    ''' </summary>
    Public Ln As Integer

    ''' <summary>
    ''' Val_Wid is the digit count the double writers pass to dFormat; Column_Val and Column_Cmt are
    ''' the 1-based columns that "=" and "!" are padded to, and since they start at 0 no padding
    ''' happens until they are set.
    ''' </summary>
    Public Val_Wid, Column_Val, Column_Cmt, Dbl_Col_Wid As Integer

    ''' <summary>
    ''' Used only by the case-insensitive prefix tests in WriteStr.
    ''' </summary>
    Private CultInfo As CultureInfo

    Public Sub New(ByVal Filename As String)
        ' Buf is always Nothing in a new instance, so this branch creates an empty list with room
        ' for 64 lines.
        If Buf Is Nothing Then
            Buf = New ArrayList(64)
        Else
            Buf.Clear()
        End If
        Me.Filename = Filename
        CultInfo = New CultureInfo("en-US")
        ' Five digits for each double written by this class unless a caller changes it.
        Val_Wid = 5
    End Sub

    Public Sub WriteLine(ByVal Str As String)
        Buf.Add(Str)
    End Sub
    Public Sub WriteLines(ByVal Strs() As String)
        Dim i As Integer
        For i = 0 To UBound(Strs)
            Buf.Add(Strs(i))
        Next i
    End Sub

    ''' <summary>
    ''' Emits a bare "!" line, a banner, then the section line. Mid drops the first and last
    ''' characters, so "[Setup]" yields "Setup" left-padded with dashes to 78 characters, an 80-wide
    ''' line with the "! " prefix. Section needs at least two characters or Mid rejects the negative
    ''' length.
    ''' </summary>
    Public Sub WriteSection(ByVal Section As String)
        Buf.Add("!")
        Buf.Add("! " & Mid(Section, 2, Len(Section) - 2).PadLeft(78, "-"c))
        Buf.Add(Section)
    End Sub

    ''' <summary>
    ''' Header template; each entry becomes one buffer line once Write_Hdr replaces the brace
    ''' placeholders.
    ''' </summary>
    Private Shared Data_Hdr() As String = _
    {"! -------------------CONFIDENTIAL_DATA_STATEMENT_PLEASE_READ--------------------", _
        "!", _
        "!                       Northwind Test Labs", _
        "!                             {DF_NAME} Data", _
        "!", _
        "! This datafile contains CONFIDENTIAL information which is the property of", _
        "! {COMPANY}. Publication or disclosure of this information", _
        "! is prohibited without the written authorization of {COMPANY}", _
       "!", _
       "! --------------------------------------------{DF_NAME} File information", _
       "!", _
       "! Data File Created     : {DATE}", _
       "! File Created By       : {USERNAME}", _
       "! Chassis ID            : {CHASSIS}", _
       "! Event ID              : {EVENT_ID}"}

    Public Sub Write_Hdr(ByVal Df_Name As String, ByRef Company As String, ByRef UserName As String, ByRef Chassis As String, ByRef EventID As String)
        Dim str As String
        Dim DataDate As String
        Dim i As Integer

        ' Short date pattern of the current culture, taken once so every header line shows the
        ' same date.
        DataDate = Date.Now.ToString("d")
        For i = 0 To UBound(Data_Hdr)
            ' Every placeholder is tried on every line, so any placeholder may appear on any line
            ' or more than once.
            str = Data_Hdr(i)
            str = str.Replace("{DF_NAME}", Df_Name)
            str = str.Replace("{DATE}", DataDate)
            str = str.Replace("{COMPANY}", Company)
            str = str.Replace("{USERNAME}", UserName)
            str = str.Replace("{CHASSIS}", Chassis)
            str = str.Replace("{EVENT_ID}", EventID)
            Buf.Add(str)
        Next i
    End Sub

    ''' <summary>
    ''' Sets or adds KeyWd in Section. The section matches by a case-insensitive prefix. The key
    ''' matches a case-insensitive prefix "KeyWd=", as records are stored. The key search
    ''' stops at the next line starting with "[".
    ''' </summary>
    Public Sub WriteStr(ByVal Section As String, ByVal KeyWd As String, ByVal Str As String)
        Dim found As Boolean
        Dim line, keyrec As String

        found = False
        Dim keystr As String = KeyWd & "="

        Ln = 0    'start at top of file
        Do While (Ln < Buf.Count)   'find the required section
            line = CStr(Buf.Item(Ln))
            ' Section is matched as a prefix, so a longer header starting with the same characters
            ' also matches; the first such line wins.
            If Len(line) >= Len(Section) Then
                If line.StartsWith(Section, True, CultInfo) Then
                    found = True
                    Exit Do
                End If
            End If
            Ln += 1
        Loop

        If found Then
            found = False
            ' The key search begins on the line after the section header.
            Ln += 1
            Do While (Ln < Buf.Count)   'find the keyword
                line = CStr(Buf.Item(Ln))
                If Len(line) > 0 Then
                    ' A "[" line ends the section; Ln stays on it, so a new key is inserted just
                    ' before the next section and remains inside its own.
                    If CStr(line(0)) = "[" Then
                        found = False
                        Exit Do
                    End If
                End If
                If Len(line) >= Len(keystr) Then
                    ' The "=" in keystr keeps key "Wid" from matching a record "Width=3".
                    If line.StartsWith(keystr, True, CultInfo) Then
                        found = True
                        Exit Do
                    End If
                End If
                Ln += 1
            Loop

            ' Records are stored without spaces around "="; Close adds the alignment later.
            keyrec = KeyWd & "=" & Str
            If found Then
                Buf.Item(Ln) = keyrec
            Else
                ' With no following section Ln equals Buf.Count here, so Insert appends at the
                ' end.
                Buf.Insert(Ln, keyrec)
            End If
        Else
            ' A missing section is appended at the end of the buffer together with its first key.
            Buf.Add(Section)
            Buf.Add(KeyWd & "=" & Str)
        End If
    End Sub

    Public Sub WriteString(ByVal Section As String, ByVal KeyWd As String, ByVal Str As String)
        Call WriteStr(Section, KeyWd, Str)
    End Sub
    Public Sub WriteString(ByVal Section As String, ByVal KeyWd As String, ByVal Str As String, ByVal Cmt As String)
        ' The comment rides after "!" in the value and is split off by Format_Line at Close; an
        ' empty comment adds no "!".
        If Len(Cmt) > 0 Then
            Call WriteStr(Section, KeyWd, (Str & "!" & Cmt))
        Else
            Call WriteStr(Section, KeyWd, Str)
        End If
    End Sub

    Public Sub WriteInteger(ByVal Section As String, ByVal KeyWd As String, ByVal Int As Integer)
        Call WriteStr(Section, KeyWd, Int.ToString())
    End Sub
    Public Sub WriteInteger(ByVal Section As String, ByVal KeyWd As String, ByVal Int As Integer, ByVal Cmt As String)
        If Len(Cmt) > 0 Then
            Call WriteStr(Section, KeyWd, Int.ToString & "!" & Cmt)
        Else
            Call WriteStr(Section, KeyWd, Int.ToString())
        End If
    End Sub

    Public Sub WriteDouble(ByVal Section As String, ByVal KeyWd As String, ByVal Dbl As Double)
        ' Val_Wid, not dFormat's default of 4, sets the digits here.
        Call WriteStr(Section, KeyWd, dFormat(Dbl, Val_Wid))
    End Sub
    Public Sub WriteDouble(ByVal Section As String, ByVal KeyWd As String, ByVal Dbl As Double, ByVal Cmt As String)
        If Len(Cmt) > 0 Then
            Call WriteStr(Section, KeyWd, (dFormat(Dbl, Val_Wid) & "!" & Cmt))
        Else
            Call WriteStr(Section, KeyWd, dFormat(Dbl, Val_Wid))
        End If
    End Sub

    ''' <summary>
    ''' Two values, comma-separated, each padded to 8 characters before any comment.
    ''' </summary>
    Public Sub WriteDouble2(ByVal Section As String, ByVal KeyWd As String, ByVal Dbl1 As Double, ByVal Dbl2 As Double, ByVal Cmt As String)
        Dim Arr(1) As Double
        Arr(0) = Dbl1
        Arr(1) = Dbl2
        Call WriteDoubleArr(Section, KeyWd, Arr, 8, Cmt)
    End Sub

    ''' <summary>
    ''' Writes an unlabelled row without commas and bypasses WriteStr, so the line goes to the end
    ''' of the buffer. Each value is padded to Wid and Trim removes the last value's padding.
    ''' </summary>
    Public Sub WriteDoubleArr(ByRef Arr As Double(), ByVal Wid As Integer)
        Dim line, str As String
        Dim i As Integer
        line = ""
        For i = 0 To UBound(Arr)
            str = dFormat(Arr(i), Val_Wid)
            line = line & str.PadRight(Wid)
        Next i
        line = Trim(line)
        Call WriteLine(line)
    End Sub
    ''' <summary>
    ''' With a comment the line is padded to Column_Cmt - 1 so "! " starts at column Column_Cmt:
    ''' values 1.5 and 2.5 with Wid 8 give 16 characters, padded to 29 for Column_Cmt 30. A longer
    ''' line is not cut, and the last value's padding is kept.
    ''' </summary>
    Public Sub WriteDoubleArr(ByRef Arr As Double(), ByVal Wid As Integer, ByRef Cmt As String)
        Dim line, str As String
        Dim i As Integer
        line = ""
        For i = 0 To UBound(Arr)
            str = dFormat(Arr(i), Val_Wid)
            ' The last value gets no comma, so the row never ends in a separator.
            If (i < UBound(Arr)) Then str = str & ","
            line = line & str.PadRight(Wid)
        Next i
        If Len(Cmt) > 0 Then
            If Len(line) < Column_Cmt Then line = line.PadRight(Column_Cmt - 1)
            line = line & "! " & Cmt
        Else
            line = Trim(line)
        End If
        Call WriteLine(line)
    End Sub

    ''' <summary>
    ''' Keyed form of the comma row; going through WriteStr makes it replace an existing key.
    ''' </summary>
    Public Sub WriteDoubleArr(ByVal Section As String, ByVal KeyWd As String, ByRef Arr As Double(), ByVal Wid As Integer)
        Dim line, str As String
        Dim i As Integer
        line = ""
        For i = 0 To UBound(Arr)
            str = dFormat(Arr(i), Val_Wid)
            If (i < UBound(Arr)) Then str = str & ","
            line = line & str.PadRight(Wid)
        Next i
        line = Trim(line)
        Call WriteStr(Section, KeyWd, line)
    End Sub

    ''' <summary>
    ''' At Close, Format_Line splits at this "!" and realigns the trimmed comment to Column_Cmt.
    ''' </summary>
    Public Sub WriteDoubleArr(ByVal Section As String, ByVal KeyWd As String, ByRef Arr As Double(), ByVal Wid As Integer, ByRef Cmt As String)
        Dim line, str As String
        Dim i As Integer
        line = ""
        For i = 0 To UBound(Arr)
            str = dFormat(Arr(i), Val_Wid)
            If (i < UBound(Arr)) Then str = str & ","
            line = line & str.PadRight(Wid)
        Next i
        If Len(Cmt) > 0 Then
            If Len(line) < Column_Cmt Then line = line.PadRight(Column_Cmt - 1)
            line = line & "! " & Cmt
        Else
            line = Trim(line)
        End If
        Call WriteStr(Section, KeyWd, line)
    End Sub

    ''' <summary>
    ''' Flattens row 0 then row 1, columns 0 to 2, into one unlabelled row without commas, so M3x2
    ''' needs at least two rows and three columns.
    ''' </summary>
    Public Sub WriteDouble2x3(ByRef M3x2 As Double(,), ByVal Wid As Integer)
        Dim Arr(5) As Double
        Dim line As String = ""
        Arr(0) = M3x2(0, 0)
        Arr(1) = M3x2(0, 1)
        Arr(2) = M3x2(0, 2)
        Arr(3) = M3x2(1, 0)
        Arr(4) = M3x2(1, 1)
        Arr(5) = M3x2(1, 2)
        Dim str As String
        Dim i As Integer
        For i = 0 To UBound(Arr)
            str = dFormat(Arr(i), Val_Wid)
            line = line & str.PadRight(Wid)
        Next i
        line = Trim(line)
        Call WriteLine(line)
    End Sub

    ''' <summary>
    ''' Replaces any existing file at Filename; an error while opening it is not caught here and
    ''' reaches the caller.
    ''' </summary>
    Public Sub Close()
        Dim F As StreamWriter
        Dim ex As Exception
        Dim i As Integer

        F = New StreamWriter(Filename)
        If F Is Nothing Then
            ShowError("Could not open write data file: " & Filename)
            Exit Sub
        End If
        Try
            ' The first line is read before the loop, so an empty buffer throws here and is
            ' reported through the Catch.
            F.WriteLine(Format_Line(0))
            For i = 1 To Buf.Count - 1
                F.WriteLine(Format_Line(i))
            Next
        Catch ex
            ' Leaving from the Catch skips Buf.Clear, keeping the lines buffered; Finally still
            ' closes the stream.
            ShowError("Could not write data file: " & Filename, ex)
            Exit Sub
        Finally
            F.Close()
        End Try
        ' Cleared only after every line is written, so the same writer can build another file.
        Buf.Clear()
    End Sub

    ''' <summary>
    ''' Lines without "=" before any "!" pass unchanged. The split is at the first "=" and first
    ''' "!". With Column_Val 10, "Wid=5" becomes "Wid" padded to nine characters then "= 5",
    ''' putting "=" in column 10.
    ''' </summary>
    Private Function Format_Line(ByVal Ln As Integer) As String
        Dim str, lhs, rhs As String
        Dim I1 As Integer
        Dim I2 As Integer

        str = CStr(Buf(Ln))
        I1 = str.IndexOf("="c)
        I2 = str.IndexOf("!"c)
        ' Lines without "=" and lines whose first "=" lies inside a comment are returned as they
        ' are.
        If I1 < 0 OrElse (I2 >= 0 AndAlso I2 < I1) Then Return (str)

        lhs = Left(str, I1)
        ' The key is not trimmed; padding only lengthens it, so a key at or past Column_Val is
        ' followed directly by "= ".
        If I1 < Column_Val Then lhs = lhs.PadRight(Column_Val - 1)
        lhs = lhs & "= "
        If I2 < 0 Then
            rhs = Right(str, Len(str) - I1 - 1)
            lhs = lhs & rhs
            Return (lhs)
        End If

        ' Mid is 1-based, hence I1 + 2: for "Wid=5!mm", I1 is 3 and I2 is 5, giving "5"; the line
        ' becomes "Wid= 5", padded to Column_Cmt - 1, then "! mm".
        rhs = Mid(str, I1 + 2, I2 - I1 - 1)
        lhs = lhs & Trim(rhs)
        If Len(lhs) < Column_Cmt Then lhs = lhs.PadRight(Column_Cmt - 1)
        rhs = Right(str, Len(str) - I2 - 1)
        lhs = lhs & "! " & Trim(rhs)
        Return (lhs)
    End Function

#Region "Error Handling"

    ''' <summary>
    ''' Builds one message box from the reader's line number, file name, either an EOF marker or the
    ''' current line, then the exception message and stack trace.
    ''' </summary>
    Public Sub FileError(ByRef datafile As QUASATOR_File_IO, ByVal title As String, ByRef ex As Exception)
        Dim ErrString As String

        ErrString = title & vbCrLf
        ErrString = ErrString & "   at Line: " & datafile.LineNum & " of File: " & datafile.Filename & vbCrLf
        If (datafile.EOF) Then
            ErrString = ErrString & "** EOF **"
        Else
            ErrString = ErrString & datafile.iLine
        End If
        ErrString = ErrString & vbCrLf & "Message: " & ex.Message
        ErrString = ErrString & vbCrLf & ex.StackTrace
        ShowError(ErrString)
    End Sub

    ''' <summary>
    ''' Same report without exception details.
    ''' </summary>
    Public Sub FileError(ByRef datafile As QUASATOR_File_IO, ByVal title As String)
        Dim ErrString As String

        ErrString = title & vbCrLf
        ErrString = ErrString & "   at Line: " & datafile.LineNum & " of File: " & datafile.Filename & vbCrLf
        If (datafile.EOF) Then
            ErrString = ErrString & "** EOF **"
        Else
            ErrString = ErrString & datafile.iLine
        End If
        ShowError(ErrString)
    End Sub

    Public Sub ShowError(ByVal ErrString As String)
        ' Shows the text only; the error is not logged or rethrown.
        MessageBox.Show("DataFile Writer error: " & ErrString)
    End Sub
    Public Sub ShowError(ByVal ErrString As String, ByVal ex As Exception)
        MessageBox.Show("DataFile Writer exception: " & ErrString & vbCrLf & ex.Message)
    End Sub

#End Region

    ''' <summary>
    ''' zForm prefixes give one fixed decimal plus optional ones; dForm is cut so the point falls
    ''' after E + 1 integer places.
    ''' </summary>
    Private zForm As String = "0.0###############"
    Private dForm As String = "##########.##########"
    Private dFormat_Zero As Double = 0.00001
    Private Const Sig_dig As Integer = 4

    ''' <summary>
    ''' Formats Dbl to about Dig significant digits, in fixed notation for magnitudes from 0.001 up
    ''' to below 100000 and in exponent notation outside that range.
    ''' </summary>
    Public Function dFormat(ByVal Dbl As Double, _
                            Optional ByVal Dig As Integer = 4, _
                            Optional ByVal dZero As Double = 0.0) As String
        Dim str As String = ""

        ' Both signs of infinity give the same text.
        If Double.IsNaN(Dbl) Then Return "NaN"
        If Double.IsInfinity(Dbl) Then Return "Infin"

        'determine if negative
        Dim Negative As Boolean = (Dbl < 0)
        Dbl = Math.Abs(Dbl)

        ' A dZero of 0 selects the default threshold of 0.00001.
        If dZero = 0.0 Then dZero = dFormat_Zero
        ' Magnitudes at or below the threshold print as zero without a sign: with Dig 5, -0.000001
        ' uses "0.0###" and gives "0.0".
        If (Dbl <= dZero) Then
            Dbl = 0.0
            str = zForm.Substring(0, Dig + 1)
            Return Format(Dbl, str)
        End If

        ' E is the decimal exponent, e.g. 2 for 123.456.
        Dim E As Integer = CInt(Math.Floor(Math.Log10(Dbl)))
        Select Case E
            Case Is < -10
                str = zForm.Substring(0, Dig + 1) & "e00"
            Case -9 To -4
                str = zForm.Substring(0, Dig + 1) & "e0"
            Case -3 To -1
                ' Small fractions get extra decimals: 0.0123 with Dig 4 gives E -2, pattern
                ' "0.0####" and "0.0123".
                str = zForm.Substring(0, Dig - E + 1)
            Case 0 To 4
                ' For 123.456 and Dig 4, E is 2 and Substring(7, 5) is "###.#", printing "123.5":
                ' Dig + 1 characters leave Dig digit places once the point is counted.
                str = dForm.Substring(9 - E, Dig + 1)
            Case 5 To 9
                str = zForm.Substring(0, Dig + 1) & "e0"
            Case Is > 9
                str = zForm.Substring(0, Dig + 1) & "e00"
        End Select

        Dim ef As String
        ef = Format(Dbl, str)
        Dim epos As Integer
        epos = ef.IndexOf("e")
        ' With an exponent present, the mantissa is cut to at most Dig + dotpos characters and the
        ' exponent text is re-attached.
        If epos > 1 Then
            Dim dotpos As Integer = ef.IndexOf(".")
            Dig = Math.Min(epos, Dig + dotpos)
            ef = Left(ef, Dig) & ef.Substring(epos)
        End If
        ' The sign is restored last because all formatting above works on the absolute value.
        If Negative Then ef = "-" & ef
        Return ef

    End Function

End Class
