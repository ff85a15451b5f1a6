''' <summary>
''' Holds a fitted response record with its fit statistics and coefficient list, and a list that
''' finds responses by position or by name. The constructor parses each coefficient string with
''' Double.Parse, which throws on text that is not a number. The Shared helpers split formatted
''' lines into string arrays. ResponseList mirrors the factor list: a names ArrayList and a Response
''' array grow together, and the name is the lookup key.
''' </summary>
Public Class Response
    Public Name, Type, Units, Desc, NumRegs As String
    Public RSquared, RSquaredAdj, P, ROverV As Double
    Public Coeff() As Double
    Public View As Boolean = False

    Public Sub New(ByVal n As String, ByVal t As String, ByVal u As String, ByVal d As String, ByVal regs As String, _
                   ByVal rSquare As Double, ByVal rSquareAdj As Double, ByVal pi As Double, ByVal rv As Double, ByVal ParamArray c() As String)
        Me.Name = n
        Me.Type = t
        Me.Units = u
        Me.Desc = d
        Me.NumRegs = regs
        Me.RSquared = rSquare
        Me.RSquaredAdj = rSquareAdj
        Me.P = pi
        Me.ROverV = rv

        ' Coeff has one entry per string passed, in the same order. With no strings passed, it is
        ' an empty array.
        ReDim Coeff(c.Length - 1)
        For i = 0 To c.Length - 1
            Me.Coeff(i) = Double.Parse(c(i))
        Next
    End Sub

    Public Shared Function Strip(ByVal str As String) As String()
        ' Removes every "..." marker, then the last two characters, and splits on commas. For
        ' example, "a,b,c);" becomes "a", "b" and "c".
        str = str.Replace("...", "")
        str = str.Substring(0, str.Length - 2)
        Return str.Split(","c)
    End Function

    Public Shared Function StripStats(ByVal str As String) As String()
        ' Uses the text after the first "[" and drops its last 5 characters. For example, "x[1,
        ' 2]abcd" keeps "1, 2", which loses its commas and splits into "1" and "2". A line without
        ' "[" makes temp(1) throw.
        Dim temp() As String = str.Split("["c)
        str = temp(1).Substring(0, temp(1).Length - 5)
        str = str.Replace(",", "")
        ' Each pair of adjacent spaces produces an empty entry in the result.
        Return str.Split(" "c)
    End Function
End Class

Public Class ResponseList
    Private myNames As New ArrayList
    Private myResponses() As Response

    Public Sub New()
    End Sub

    Public Sub Add(ByRef r As Response)
        ' Count is read before the name is added, so the response and its name share one index.
        ReDim Preserve myResponses(myNames.Count)
        myResponses(myNames.Count) = r
        myNames.Add(r.Name)
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return myNames.Count
        End Get
    End Property

    Default Public Property Response(ByVal index As Integer) As Response
        Get
            If index < myNames.Count Then
                Return myResponses(index)
            Else
                Return Nothing
            End If
        End Get
        Set(ByVal r As Response)
            If index < myNames.Count Then
                myResponses(index) = r
                myNames(index) = r.Name
            Else
                ' An index at or past Count appends the response rather than placing it at that
                ' index.
                Add(r)
            End If
        End Set
    End Property

    Public ReadOnly Property GetResponse(ByVal name As String) As Response
        Get
            If myNames.Contains(name) Then
                Return myResponses(myNames.IndexOf(name))
            Else
                Return Nothing
            End If
        End Get

    End Property

    Public ReadOnly Property IndexOf(ByVal name As String) As Integer
        Get
            If myNames.Contains(name) Then
                Return myNames.IndexOf(name)
            Else
                Return -1
            End If
        End Get
    End Property

    Public Sub Clear()
        myNames.Clear()
        ' Resets the array to one empty slot. The next Add resizes to Count 0 and overwrites that
        ' slot.
        ReDim myResponses(0)
        myResponses(0) = Nothing
    End Sub
End Class
