' Lets a property grid edit a format string through a GraphTitleFormat dialog, returning the
' edited text only when the dialog closes with OK and otherwise returning the original value
' unchanged.
Imports System.ComponentModel
Imports System.Drawing.Design

Public Class TireGraph_Format_UIEditor
    Inherits UITypeEditor


    Overloads Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object
        Using fm As New GraphTitleFormat
        fm.FormatString = CType(value, String)
        Dim res As DialogResult
        res = fm.ShowDialog(TopMostWindow)
        If res = Windows.Forms.DialogResult.OK Then
            Return fm.FormatString
        Else
            Return value
        End If
        End Using
    End Function


    Overloads Overrides Function GetEditStyle(ByVal context As  _
    ITypeDescriptorContext) As UITypeEditorEditStyle
        ' Modal makes the property grid show a button that opens the dialog.
        Return UITypeEditorEditStyle.Modal
    End Function
End Class
