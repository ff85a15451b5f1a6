' Holds a line number and index plus a display mode and visibility flag; a new point starts at -1,
' -1, DF_Off and hidden, and the copying constructor duplicates all four fields.
Imports QUASATOR_Tire_Model

Public Class HL_Point

    Public Enum TT_DisplayFlag
        DF_Off
        DF_X_Y
        DF_Tire
        DF_DNum
        DF_MaxCF
        DF_MaxData
    End Enum


    Public lineNumber As Integer = -1
    Public lineIndex As Integer = -1
    Public DisplayFlag As TT_DisplayFlag = TT_DisplayFlag.DF_Off
    Public isVisible As Boolean = False

    Public Sub New()

    End Sub

    Public Sub New(ByRef From As HL_Point)
        lineNumber = From.lineNumber
        lineIndex = From.lineIndex
        DisplayFlag = From.DisplayFlag
        isVisible = From.isVisible
    End Sub
End Class
