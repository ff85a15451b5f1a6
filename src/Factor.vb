''' <summary>
''' Holds named factor records with a value, tolerance, range and description, keeps them in a list
''' that can be addressed by position or by name, and provides text helpers that cut a value out of
''' a formatted line. FactorList keeps a names ArrayList and a Factor array in step, so slot i of
''' one always matches slot i of the other, and each add, set and clear updates both. The Shared
''' Strip functions on Factor and Model each take one raw line and return its trimmed piece. Model
''' keeps its own array of the strings passed to its constructor.
''' </summary>
Public Class Factor
    Public Name, Type, Settings, Units As String
    Public Value, Tolerance, Minimum, Maximum As Double
    Public Desc As String

    Public PracticalChange, Delta, ValueOne, ValueTwo As Double
    Public ValueThree, ValueFour, ValueFive, CalcValue As Double

    Public Sub New(ByVal n As String, ByVal t As String, ByVal s As String, ByVal u As String, _
                   ByVal v As Double, ByVal tol As Double, ByVal min As Double, ByVal max As Double, ByVal d As String)
        Me.Name = n
        Me.Type = t
        Me.Settings = s
        Me.Units = u
        Me.Value = v
        Me.Tolerance = tol
        Me.Minimum = min
        Me.Maximum = max
        Me.Desc = d
    End Sub

    Public Shared Function Strip(ByVal str As String) As String
        ' Turning "= " into a marker and taking the last split piece keeps only the text after the
        ' final "= ". For example, "x = 'abc';" splits into "x " and "'abc';", and the last piece
        ' becomes "'abc';".
        str = str.Replace("= ", "~")
        Dim a() As String = str.Split("~"c)
        str = a(a.Length - 1)
        ' Drops the final character, then one quote from each end, so "'abc';" gives "abc". The
        ' piece must still hold at least one character after this, or the index checks below
        ' throw.
        str = str.Substring(0, str.Length - 1)
        If str(0) = "'"c Then
            str = str.Substring(1)
        End If
        If str(str.Length - 1) = "'"c Then
            str = str.Substring(0, str.Length - 1)
        End If
        Return str
    End Function
End Class

''' <summary>
''' Factors are stored in insertion order, with each name kept at the same index as its factor.
''' </summary>
Public Class FactorList
    Private myNames As New ArrayList
    Private myFactors() As Factor

    Public Sub New()
    End Sub

    Public Sub Add(ByRef f As Factor)
        ' The array grows by one slot on every Add. Count is read before the name is added, so the
        ' new factor lands at the index its name is about to take.
        ReDim Preserve myFactors(myNames.Count)
        myFactors(myNames.Count) = f
        myNames.Add(f.Name)
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return myNames.Count
        End Get
    End Property

    Default Public Property Factor(ByVal index As Integer) As Factor
        Get
            If index < myNames.Count Then
                Return myFactors(index)
            Else
                Return Nothing
            End If
        End Get
        Set(ByVal f As Factor)
            ' An index at or past Count does not set that slot; the factor is appended at the end
            ' instead.
            If index < myNames.Count Then
                myFactors(index) = f
                myNames(index) = f.Name
            Else
                Add(f)
            End If
        End Set
    End Property

    Public ReadOnly Property GetFactor(ByVal name As String) As Factor
        Get
            ' With duplicate names, ArrayList.IndexOf returns the first match, so later factors of
            ' the same name are not found by name.
            If myNames.Contains(name) Then
                Return myFactors(myNames.IndexOf(name))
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
        ' Leaves a single empty slot. The next Add resizes to Count, which is 0, and overwrites
        ' it.
        ReDim myFactors(0)
        myFactors(0) = Nothing
    End Sub
End Class

Public Class Model
    Public Values() As String

    Public Sub New(ByVal ParamArray v() As String)
        ReDim Values(v.Length - 1)
        For i = 0 To v.Length - 1
            Values(i) = v(i)
        Next
    End Sub

    Public Shared Function Strip(ByVal str As String) As String
        ' A line ending in "." loses 6 trailing characters, and any other line loses 3. Then all
        ' spaces are removed, and finally the first character is dropped.
        If str(str.Length - 1) = "." Then
            str = str.Substring(0, str.Length - 6)
        Else
            str = str.Substring(0, str.Length - 3)
        End If
        str = str.Replace(" ", "")
        str = str.Substring(1)
        Return str

    End Function
End Class
