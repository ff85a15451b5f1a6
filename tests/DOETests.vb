Imports System.IO

''' <summary>
''' The DOE tool: a .dtp experiment read through a form derived from DOEToolParentForm, as the
''' tool's forms are, its response model evaluated along a swept factor, and Decode of the
''' UU-encoded images. These tests need no AppFixture; within this class they run one at a time,
''' which the tool's Shared experiment fields require.
''' </summary>
Public Class DOETests
    Private Class DOEForm
        Inherits DOEToolParentForm

        Public Shared Function Open(file As String) As Boolean
            Return OpenFromFile(file)
        End Function

        Public Shared Function Calculator() As DOEToolCalculator
            Return New DOEToolCalculator(Factors, Responses, MyModel)
        End Function

        Public Shared Function Counts() As Integer()
            Return {ResponseCount, Responses.Count, Constants.Count}
        End Function

        Public Shared Function SaveAndLoadPrefs(file As String, experiment As String) As Boolean
            PreferenceFile = file
            FileLocation = experiment
            MainEntered = False
            SavePref()
            Return experiment Is Nothing OrElse LoadPref()
        End Function
    End Class

    Private Shared ReadOnly Sample As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "sample.dtp")

    <Fact>
    Public Sub OpenedExperimentGivesResponseAlongSweptFactor()
        Assert.True(DOEForm.Open(Sample))
        Dim pts = DOEForm.Calculator().CalculateGraphLine(0, "Spring_F", 5, 0)
        ' Grip = 10 + 2 F - 3 R + 0.5 F*R + 1.5 F^2, F swept over 0..4, R held at its Value 1.
        Assert.Equal(5, pts.Length)
        For i = 0 To 4
            Dim f As Double = i
            Assert.Equal(f, pts(i).X, 5)
            Assert.Equal(10 + 2 * f - 3 * 1 + 0.5 * f * 1 + 1.5 * f ^ 2, pts(i).Y, 4)
        Next
    End Sub

    <Fact>
    Public Sub RideResponseIsKeptApartAsConstantOnEveryOpen()
        ' "T0 RIDE Front" goes to Constants, so ResponseCount counts only Grip, on a reopen too.
        DOEForm.Open(Sample)
        Assert.True(DOEForm.Open(Sample))
        Assert.Equal(New Integer() {1, 1, 1}, DOEForm.Counts())
    End Sub

    <Fact>
    Public Sub FileWithoutResponseBlockIsRefused()
        Dim lines = File.ReadAllLines(Sample)
        Dim tmp = Path.GetTempFileName()
        Try
            File.WriteAllLines(tmp, lines.Take(Array.IndexOf(lines, "%ResponseInformationBlock")))
            Assert.False(DOEForm.Open(tmp))
        Finally
            File.Delete(tmp)
        End Try
    End Sub

    <Fact>
    Public Sub PreferencesSavedBeforeTheMainTabReadBack()
        Dim tmp = Path.GetTempFileName()
        Try
            ' With no experiment the file is left empty, and closed.
            Assert.True(DOEForm.SaveAndLoadPrefs(tmp, Nothing))
            File.Open(tmp, FileMode.Open, FileAccess.ReadWrite, FileShare.None).Dispose()
            Assert.True(DOEForm.Open(Sample))
            Assert.True(DOEForm.SaveAndLoadPrefs(tmp, Sample))
        Finally
            File.Delete(tmp)
        End Try
    End Sub

    <Fact>
    Public Sub DecodeWritesTheEncodedBytes()
        Dim dir = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(dir)
        Try
            File.WriteAllBytes(Path.Combine(dir, "TrackMap.jpg"), New Byte(99) {}) 'An earlier, longer image
            ' The uuencoding of the bytes 41 42 43 0A 00 FF 80.
            Dim uu = "beginTRACK 644 TrackMap.jpg" & vbLf & "'04)#""@#_@```" & vbLf & "`" & vbLf & "end" & vbLf
            Dim written = DOEToolParentForm.Decode(New MemoryStream(Text.Encoding.ASCII.GetBytes(uu)), dir, 0)
            Assert.Equal(New Byte() {&H41, &H42, &H43, &HA, 0, &HFF, &H80}, File.ReadAllBytes(written))
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub
End Class
