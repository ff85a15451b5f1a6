Option Explicit On

Imports System.IO

''' <summary>
''' File_IO only performs input file functions.
''' </summary>
Public Class QUASATOR_File_IO
    ''' <summary>
    ''' The whole file is held in Buf. LineNum is the index of the next line to read, and iLine is
    ''' the line last read or previewed.
    ''' </summary>
    Public Buf() As String
    Public Filename As String
    Public LineNum As Integer
    Public iLine As String
    Public EOF As Boolean
    Public Comment_Char As Char = "!"
    Public Equals_Char As Char = "="
    Public If_NoKey_Err As Boolean
    Public KeyWd_Found As Boolean
    Public Drop_Lead_Comma As Boolean
    Public Section As String
    Public SectionType As Integer = 0 ' 0=Tire Model datafile, 1=Binary legacy datafile

    Public ErrorFound As Boolean = False
    Public ErrorMsg As String = ""

    ''' <summary>
    ''' Open the QUASATOR data file and create a line buffer.
    ''' </summary>
    ''' <param name="Filename"></param>
    ''' <remarks> </remarks>
    Sub New(ByRef filename As String)
        Me.Filename = filename
        LineNum = 0
        iLine = ""
        EOF = False
        If_NoKey_Err = False
        Section = ""

        Dim inp As StreamReader = Nothing
        Dim x As String
        ' A path ending in a backslash names a folder, not a file. An empty name skips this test
        ' and fails on File.Exists.
        If Len(filename) > 0 Then
            If filename.LastIndexOf("\"c) = Len(filename) - 1 Then
                Throw New ReadData_Exception("Data New no filename in path: " + filename)
            End If
        End If
        If Not File.Exists(filename) Then
            Throw New ReadData_Exception("Data New file doesn't exist: " + filename)
        End If
        ' inp stays Nothing when the open fails, so every failure here is rethrown as
        ' ReadData_Exception.
        Try
            inp = New StreamReader(File.OpenRead(filename))
        Catch ex As Exception
            If inp Is Nothing Then
                Throw New ReadData_Exception("Data New can't open: " + filename, ex)
            End If
        End Try
        Try
            x = inp.ReadToEnd
        Catch ex As Exception
            inp.Close()
            Throw New ReadData_Exception("Data New - reading first line: " + filename, ex)
        End Try

        If x Is Nothing Then
            inp.Close()
            Throw New ReadData_Exception(Me, "Data New - Close: " + filename)
        End If
        inp.Close()
        ' Only CR LF separates lines, so a file with bare LF endings becomes one entry. Split
        ' always returns at least one element, so Buf(0) exists even for an empty file.
        Buf = x.Split(New String() {vbCrLf}, StringSplitOptions.None)
    End Sub

    Public Sub Close()
        ' After Close, any read touches a Nothing buffer and throws.
        Buf = Nothing
    End Sub

    ''' <summary>
    ''' Get entire line from buffer including comments.
    ''' </summary>
    ''' <returns> </returns>
    ''' <remarks> </remarks>
    Public Function GetLine() As String
        ' Past the end, EOF is set and both the return value and iLine are Nothing.
        If LineNum >= Buf.Length Then
            EOF = True
            iLine = Nothing
            Return Nothing
        End If
        iLine = Buf(LineNum)
        LineNum += 1
        Return iLine
    End Function

    ''' <summary>
    ''' Get line from buffer, comments removed and trimmed.
    ''' </summary>
    ''' <returns> </returns>
    ''' <remarks> </remarks>
    Function GetDataLine() As String
        Dim i As Integer
        Dim GetAnother As Boolean = True
        ' Skips empty lines and lines starting with "!" or Comment_Char; "!" is skipped even if
        ' Comment_Char is changed. A line of only spaces is not skipped and comes back as "".
        Do While Not EOF And GetAnother
            If LineNum >= Buf.Length Then
                EOF = True
                iLine = Nothing
                Return Nothing
            End If
            iLine = Buf(LineNum)
            LineNum += 1
            GetAnother = Len(iLine) < 1
            If Not GetAnother Then GetAnother = iLine(0) = "!"c
            If Not GetAnother Then GetAnother = iLine(0) = Comment_Char
        Loop
        i = iLine.IndexOf(Comment_Char)
        If i > -1 Then iLine = iLine.Remove(i, iLine.Length - i)
        Return Trim(iLine)
    End Function

    ''' <summary>
    ''' Set Line Number to Zero and read first line
    ''' </summary>
    ''' <remarks> </remarks>
    Sub Rewind()
        LineNum = 0
        EOF = False
        ' iLine previews Buf(0) while LineNum stays 0, so the next GetLine returns that same line.
        iLine = Buf(0)
    End Sub

    ''' <summary>
    ''' Goto previous line by subtracting one from line number.
    ''' </summary>
    ''' <remarks> </remarks>
    Sub Backspace()
        EOF = False
        ' LineNum stays at 0 at the start of the buffer. iLine becomes the line the next GetLine
        ' will return again.
        If (LineNum > 0) Then LineNum -= 1
        iLine = Buf(LineNum)
    End Sub

    ''' <summary>
    ''' Goto specific line number.
    ''' </summary>
    ''' <param name="LineNum"></param>
    Sub GotoLine(ByVal LineNum As Integer)
        ' A target past the end leaves the cursor at the end with EOF set.
        If LineNum < Buf.Length Then
            Me.LineNum = LineNum
            EOF = False
            iLine = Buf(LineNum)
        Else
            Me.LineNum = Buf.Length
            EOF = True
            iLine = Nothing
        End If
    End Sub


    ''' <summary>
    ''' Search for section key word, SectionName.
    ''' </summary>
    ''' <param name="SearchKey"></param>
    ''' <returns></returns>
    Function Search_Section(ByVal SearchKey As String) As Integer
        ' Returns the index of the line after the header, or -1. Type 0 headers start with
        ' SearchKey. A type 1 header is the line after a "!----------------" separator. Searches
        ' forward from the cursor, then from the file start up to the old position. Section is set
        ' to SearchKey even when nothing is found. An empty key returns LineNum without moving.
        Dim CurrLine As Integer
        Dim BufLine As String
        CurrLine = LineNum
        Dim WasType0 As Boolean = (SectionType = 0)
        If Len(SearchKey) = 0 Then Return LineNum
        If EOF Then Rewind()
        If SectionType = 1 Then
            ' If the next line is the current section's header, it is stepped over.
            If LineNum < Buf.Length AndAlso Section = Buf(LineNum) Then
                BufLine = GetLine()
            End If
        End If
        Section = SearchKey
        BufLine = GetLine()
        Do While Not EOF
            If SectionType = 1 Then
                If Len(BufLine) > 16 Then
                    If BufLine.Substring(0, 17) = "!----------------" Then
                        BufLine = GetLine()
                        If EOF Then Exit Do
                        If BufLine.StartsWith(SearchKey) Then Return LineNum
                        BufLine = GetLine()
                        If EOF Then Exit Do
                    End If
                End If
            Else
                If iLine.StartsWith(SearchKey) Then Return LineNum
            End If
            BufLine = GetLine()
        Loop

        ' Second pass over the lines before the starting point, so a section earlier in the file
        ' is still found.
        If CurrLine > 0 Then
            Rewind()
            BufLine = GetLine()
            For i As Integer = 0 To CurrLine
                If SectionType = 1 Then
                    If Len(BufLine) > 16 Then
                        If BufLine.Substring(0, 17) = "!----------------" Then
                            BufLine = GetLine()
                            If BufLine.StartsWith(SearchKey) Then Return LineNum
                        End If
                    End If
                Else
                    If Trim(iLine).StartsWith(SearchKey) Then Return LineNum
                End If
                BufLine = GetLine()
            Next
        End If
        Return -1
    End Function

    ''' <summary>
    ''' Search the current section for the keyword and return its value.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks> </remarks>
    Function Search_KeyWord(ByRef KeyWd As String) As String
        ' The local iLine hides the field; Me.iLine is the field. Returns the text after the first
        ' "=", with comments removed and trimmed, or Nothing.
        Dim iLine As String = ""
        Dim CurrLine As Integer = LineNum
        Dim Found As Boolean = False
        Dim BeginLn As Integer
        If Not EOF Then
            iLine = Trim(Me.iLine)
            If Len(iLine) > 0 Then
                'In section.
                If Len(Section) > 0 AndAlso Section = iLine Then
                    If SectionType = 1 Then
                        iLine = GetLine()
                    End If
                    iLine = Trim(GetLine())
                Else
                    If SectionType = 0 Then
                        If iLine(0) = "["c Then 'Next Section
                            iLine = GetLine()
                        End If
                    End If
                End If
            End If
        End If

        Do While Not EOF And Not Found
            If Len(iLine) > 0 Then
                ' This is a prefix match, so keyword "Fx" also matches a line "Fx2 = 3". Put
                ' longer keywords first or make names distinct.
                If iLine.StartsWith(KeyWd) Then
                    Found = True
                    Exit Do
                End If
                If SectionType = 0 Then
                    If iLine(0) = "["c Then 'Next Section
                        Exit Do
                    End If
                End If
                If SectionType = 1 Then
                    If Len(iLine) > 16 Then
                        If iLine.Substring(0, 17) = "!----------------" Then
                            Exit Do
                        End If
                    End If
                End If
            End If
            iLine = Trim(GetLine())
        Loop
        'search the section for the keyword.
        'Start at the begining of the section.
        If Not Found Then
            BeginLn = 0
            If Len(Section) > 0 Then BeginLn = Search_Section(Section)
            ' Wraps to the section start only when that start is before the starting line.
            If (BeginLn >= 0) And (BeginLn < CurrLine) Then
                GotoLine(BeginLn)
                For i As Integer = BeginLn To CurrLine - 1
                    iLine = Trim(GetLine())
                    If Len(iLine) > 0 Then
                        If iLine.StartsWith(KeyWd) Then
                            Found = True
                            Exit For 'iLine should contain the keyword line.
                        Else
                            If iLine(0) = "["c Then 'Next Section
                                Exit For
                            End If
                        End If
                    End If
                    iLine = Me.iLine
                Next
            End If
        End If

        ' The comment is cut before "=" is looked for, so an "=" inside a comment is ignored: "Fz
        ' = 4000 ! x=1" gives "4000".
        If Found Then
            Dim k As Integer
            k = iLine.IndexOf(Comment_Char)
            If k > -1 Then iLine = Left(iLine, k)
            k = iLine.IndexOf(Equals_Char)
            If k > -1 Then iLine = iLine.Remove(0, k + 1)
            ' Removes one leading comma, as in "Coef =, 1, 2".
            If (Drop_Lead_Comma) And (Len(iLine) > 0) Then
                If iLine(0) = ","c Then iLine = iLine.Remove(0, 1)
            End If
            KeyWd_Found = True
            Return Trim(iLine)
        Else
            ' When the keyword is not found, LineNum goes back to where the search began. When it
            ' is found, the cursor stays after the keyword line, so keywords read in file order
            ' are found by the forward scan.
            LineNum = CurrLine
            KeyWd_Found = False
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Read double in DATA line 'x = 1.2345'.
    ''' Expects, 'x = 1.23 ! comment' or, '1.23 ! comment'.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>
    ''' Throw excetion if EOF.
    ''' Throw ecxeption if syntax error.
    ''' </remarks>
    Function ReadDouble() As Double
        ' Reads the next data line whatever its key; everything before "=" is dropped.
        ' Double.Parse follows the current culture's decimal separator.
        Dim x As String = ""
        Dim i As Integer
        Try
            x = GetDataLine()
            ' This exception is caught below, so end of file surfaces as "bad format" with the EOF
            ' exception inner.
            If EOF Then Throw New ReadData_Exception(Me, "EOF ReadDouble")
            i = x.IndexOf(Equals_Char)
            If i > -1 Then x = x.Remove(0, i + 1)
            x = Trim(x)
            Return Double.Parse(x)
        Catch ex As Exception
            Throw New ReadData_Exception(Me, "ReadDouble bad format: " + x, ex)
        End Try
    End Function

    ''' <summary>
    ''' Read double if keyword is found else return default.
    ''' </summary>
    ''' <param name="KeyWd"></param>
    ''' <param name="Deflt"></param>
    ''' <returns></returns>
    ''' <remarks>Throw exception if can't find Keyword and 'If_NoKey_Err' is true.</remarks>
    Function ReadDouble(ByRef KeyWd As String, Optional ByVal Deflt As Double = 0.0) As Double
        ' A missing keyword gives Deflt, or throws when If_NoKey_Err is set. An empty value always
        ' gives Deflt.
        Dim x As String = Search_KeyWord(KeyWd)
        If (x Is Nothing) Then
            If Not If_NoKey_Err Then Return Deflt
            Throw New ReadData_Exception(Me, "Could not find keyword: " + KeyWd)
        Else
            If Len(x) = 0 Then Return Deflt
        End If
        Try
            Return Double.Parse(x)
        Catch ex As Exception
            Throw New ReadData_Exception(Me, "ReadDouble bad format: " + x, ex)
        End Try
    End Function

    ''' <summary>
    ''' Read integer in DATA line 'x = 12345'.
    ''' Expects, 'x = 123 ! comment' or, '123 ! comment'.
    ''' </summary>
    ''' <returns></returns>
    Function ReadInteger() As Integer
        Dim x As String = ""
        Dim i As Integer
        Try
            x = GetDataLine()
            If EOF Then Throw New ReadData_Exception(Me, "EOF ReadInteger")
            i = x.IndexOf(Equals_Char)
            If i > -1 Then x = x.Remove(0, i + 1)
            x = Trim(x)
            Return Integer.Parse(x)
        Catch ex As Exception
            Throw New ReadData_Exception(Me, "ReadInteger bad format: " + x, ex)
        End Try
    End Function

    ''' <summary>
    ''' Read integer if keyword is found else return default.
    ''' </summary>
    ''' <param name="KeyWd"></param>
    ''' <param name="Deflt"></param>
    ''' <returns></returns>
    ''' <remarks> </remarks>
    Function ReadInteger(ByRef KeyWd As String, Optional ByVal Deflt As Integer = 0) As Integer
        Dim x As String = Search_KeyWord(KeyWd)
        If (x Is Nothing) Then
            If Not If_NoKey_Err Then Return Deflt
            Throw New ReadData_Exception(Me, "Could not find keyword: " + KeyWd)
        Else
            If Len(x) = 0 Then Return Deflt
        End If
        Try
            Return Integer.Parse(x)
        Catch ex As Exception
            Throw New ReadData_Exception(Me, "ReadInteger bad format: " + x, ex)
        End Try
    End Function

    ''' <summary>
    ''' If the Keyword is found, gets string after equal sign and removes comments.
    ''' </summary>
    ''' <param name="KeyWd"></param>
    ''' <returns></returns>
    ''' <remarks> </remarks>
    Function ReadString(ByRef KeyWd As String, Optional ByVal Deflt As String = "") As String
        Dim x As String = Search_KeyWord(KeyWd)
        If (x Is Nothing) Then
            If Not If_NoKey_Err Then Return Deflt
            Throw New ReadData_Exception(Me, "Could not find keyword: " + KeyWd)
        Else
            If Len(x) = 0 Then Return Deflt
        End If
        ' One pair of matching double or single quotes is removed: "'abc'" gives abc. A lone quote
        ' character is kept.
        If Len(x) > 1 Then
            If (x.StartsWith("""") And x.EndsWith("""")) Then
                Return x.Substring(1, x.Length - 2)
            End If
            If (x.StartsWith("'") And x.EndsWith("'")) Then
                Return x.Substring(1, x.Length - 2)
            End If
        End If
        Return x
    End Function

    ''' <summary>
    ''' Gets the next data line and removes the (!) comments and the keyword.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks> </remarks>
    Function ReadString() As String
        Dim x As String = GetDataLine()
        Dim StartPos As Integer
        If (EOF) Then Throw New ReadData_Exception(Me, "EOF ReadString")
        StartPos = x.IndexOf(Comment_Char)
        If StartPos > -1 Then x = Left(x, StartPos)
        StartPos = x.IndexOf(Equals_Char)
        If StartPos > -1 Then
            x = x.Remove(0, StartPos + 1)
        End If
        Return Trim(x)
    End Function

    ''' <summary>
    ''' Read list of double numbers (separated by commas, e.g. (a, b, c)) to array.
    ''' </summary>
    ''' <param name="KeyWd"></param>
    ''' <param name="Num"></param>
    ''' <returns></returns>
    ''' <remarks> </remarks>
    Function ReadDoubleList(ByRef KeyWd As String, ByVal Num As Integer) As Double()
        Dim x As String
        Dim y() As String
        Dim i As Integer
        ' Num = 0 gives an empty array. A missing keyword without If_NoKey_Err returns Num zeros.
        Dim List(Num - 1) As Double
        x = Search_KeyWord(KeyWd)
        If x Is Nothing Then
            If Not If_NoKey_Err Then Return List
            Throw New ReadData_Exception(Me, "Could not find keyword: " + KeyWd)
        End If
        y = x.Split(","c)
        ' The count must match exactly: "1, 2, 3" with Num = 2 throws. An empty entry such as
        ' "1,,3" fails the parse.
        If Not UBound(y) = Num - 1 Then
            Throw New ReadData_Exception(Me, KeyWd & " = Needed " & Num & " double numbers")
        End If
        For i = 0 To Num - 1
            If Not Double.TryParse(Trim(y(i)), List(i)) Then
                Throw New ReadData_Exception(Me, "ReadDoubleList bad format #" & i & ": " & y(i) & vbCrLf & x)
            End If
        Next
        Return List
    End Function

    ''' <summary>
    ''' Read list of string values would comments removed into array.
    ''' </summary>
    ''' <param name="KeyWd"></param>
    ''' <param name="Num"></param>
    ''' <returns></returns>
    ''' <remarks> </remarks>
    Function ReadStringList(ByRef KeyWd As String, ByVal Num As Integer) As String()

        Dim x As String
        Dim y() As String
        Dim i As Integer
        Dim List(Num - 1) As String
        x = Search_KeyWord(KeyWd)
        If x Is Nothing Then
            If Not If_NoKey_Err Then Return List
            Throw New ReadData_Exception(Me, "Could not find keyword: " + KeyWd)
        End If
        y = x.Split(","c)
        ' Same exact-count rule; entries are trimmed and may be empty.
        If Not UBound(y) = Num - 1 Then
            Throw New ReadData_Exception(Me, KeyWd + " = Needed " & Num & " string")
        End If
        For i = 0 To y.Length - 1
            List(i) = Trim(y(i))
        Next
        Return List
    End Function

    ''' <summary>
    ''' Read list of integer numbers (separated by commas).
    ''' </summary>
    ''' <param name="KeyWd"></param>
    ''' <param name="Num"></param>
    ''' <returns></returns>
    ''' <remarks> </remarks>
    Function ReadIntegerList(ByRef KeyWd As String, ByVal Num As Integer) As Integer()
        Dim x As String
        Dim y() As String
        Dim i As Integer
        Dim List(Num - 1) As Integer
        x = Search_KeyWord(KeyWd)
        If x Is Nothing Then
            If Not If_NoKey_Err Then Return List
            Throw New ReadData_Exception(Me, "Could not find keyword: " + KeyWd)
        End If
        y = x.Split(","c)
        If Not UBound(y) = Num - 1 Then
            Throw New ReadData_Exception(Me, "Needed " & Num & " integer numbers")
        End If
        For i = 0 To Num - 1
            If Not Integer.TryParse(Trim(y(i)), List(i)) Then
                Throw New ReadData_Exception(Me, "ReadIntegerList bad format #" & i & ": " & y(i) & vbCrLf & x)
            End If
        Next
        Return List
    End Function

    ''' <summary>
    ''' Change zero offset array to a one offset array by moving the zero element to one.
    ''' </summary>
    ''' <param name="Dbl"></param>
    ''' <remarks> </remarks>
    Sub MoveToOrigin_1(ByRef Dbl() As Double)
        ' Element 0 becomes 0 and the array grows by one: {5, 6} becomes {0, 5, 6}. The caller's
        ' variable is replaced.
        Dim Buf(UBound(Dbl) + 1) As Double 'Dimension with extra zero
        For i As Integer = 0 To UBound(Dbl)
            Buf(1 + i) = Dbl(i)
        Next
        Dbl = Buf
    End Sub

    ''' <summary>
    ''' Read a block of double variables
    ''' </summary>
    ''' <param name="NumDbl">Max. Number of values</param>
    ''' <returns>Array of the values read</returns>
    ''' <remarks> </remarks>
    Function ReadDoubleBlock(ByVal NumDbl As Integer) As Double()
        ' Reads raw lines from the cursor and stops at a line starting with "$", Comment_Char or
        ' "[". That line is consumed, not put back. Lines without "=" are skipped and not counted,
        ' and the key names are not checked. Holds at most 500 values. Returns Nothing, not an
        ' empty array, when no value is read.
        Dim x As String, y As Double()
        Dim i As Integer = 0
        ReDim y(499)
        Dim Done As Char
        While (Not EOF) And (i < NumDbl)
            x = GetLine()
            If Not EOF Then
                If Len(x) > 0 Then
                    Done = x(0)
                    If (Done = "$"c) Or (Done = Comment_Char) Or (Done = "["c) Then Exit While  '$EOF, !Comment, [Section Field
                    Try
                        Dim k As Integer = x.IndexOf("="c)
                        If k > -1 Then
                            x = x.Remove(0, k + 1)
                            k = x.IndexOf(Comment_Char)
                            If k > -1 Then x = Left(x, k) 'Remove Comments
                            x = Trim(x)
                            y(i) = Double.Parse(x)
                            i += 1
                        End If
                    Catch ex As Exception
                        Throw New ReadData_Exception(Me, "ReadDoubleBlock bad format: " + x, ex)
                    End Try
                End If
            End If
        End While
        If (i = 0) Then Return Nothing
        ReDim Preserve y(0 To i - 1)
        Return y
    End Function

    ''' <summary>
    ''' Read numbered block of double variables using Prefix name (e.g.,Fx=cfs,... ) 
    ''' </summary>
    ''' <param name="Prefix"></param>
    ''' <param name="NumDbl"></param>
    ''' <returns></returns>
    ''' <remarks> </remarks>
    Function ReadDoubleBlock(ByRef Prefix As String, ByVal NumDbl As Integer) As Double()
        Dim x As String
        Dim KeyWd As String
        Dim i As Integer = 0
        ' Holds at most 100 values; otherwise the same rules as the block reader above.
        Dim y(99) As Double
        Dim Done As Char
        While (Not EOF) And (i < NumDbl)
            KeyWd = Prefix & (i + 1).ToString
            x = GetLine()
            If Not EOF Then
                If Len(x) > 0 Then
                    Done = x(0)
                    If (Done = "$"c) Or (Done = Comment_Char) Or (Done = "["c) Then Exit While  '$EOF, !Comment, [Section Field
                    Try
                        Dim k As Integer = x.IndexOf("="c)
                        If k > -1 Then
                            x = x.Remove(0, k + 1)
                            k = x.IndexOf(Comment_Char)
                            If k > -1 Then x = Left(x, k) 'Remove Comments
                            x = Trim(x)
                            y(i) = Double.Parse(x)
                            i += 1
                        End If
                    Catch ex As Exception
                        Throw New ReadData_Exception(Me, "ReadDoubleBlock bad format: " + x, ex)
                    End Try
                End If
            End If
        End While
        If (i = 0) Then Return Nothing
        ReDim Preserve y(0 To i - 1)
        Return y
    End Function

    ''' <summary>
    ''' Reads a line in a data file and gets the list of comma separated values.
    ''' </summary>
    ''' <param name="iLine">Location of Start of List.</param>
    ''' <returns></returns>
    ''' <remarks> </remarks>
    Function getStrings(ByVal iLine As String) As String()

        'Get List.
        Dim i As Integer = iLine.IndexOf(Comment_Char)
        If i > -1 Then iLine = Left(iLine, i)

        Dim strings() As String = Nothing
        Dim Index As Integer = 0
        iLine = Trim(iLine)
        ' Any comma makes this a comma list with every space removed, so "a b, c" gives "ab", "c".
        ' Otherwise tokens split on spaces only, and tabs inside a token are deleted, so "1<tab>2"
        ' gives "12". Empty entries are dropped in both cases.
        If iLine.IndexOf(","c) > -1 Then
            iLine = iLine.Replace(" ", "")

            Dim s() As String = {","}
            strings = iLine.Split(s, StringSplitOptions.RemoveEmptyEntries)
        Else
            Dim sw() As String = {" "}
            strings = iLine.Split(sw, StringSplitOptions.RemoveEmptyEntries)
            'Clean white spaces and tabs.
            For j As Integer = 0 To strings.Length - 1
                strings(j) = Trim(strings(j)).Replace(vbTab, "")
            Next
        End If

        Return strings
    End Function

End Class
