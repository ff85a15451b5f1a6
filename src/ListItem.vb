''' <summary>
''' Pairs any object with a description string, which ToString returns in place of the object.
''' </summary>
Public Class ListItem

    Public item As Object
    Public description As String

    Public Overrides Function ToString() As String

        ' Returns Nothing if the parameterless constructor was used and description was never set.
        Return description

    End Function


    Public Sub New()

    End Sub
    Public Sub New(descriptor As String, ByRef contents As Object)
        description = descriptor
        item = contents
    End Sub
End Class
