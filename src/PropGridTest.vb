' A property grid whose tabs filter the properties they show for components whose type has an
' interface named like TORDENEX_IFilteredProperties. Every GetProperties overload funnels into the
' three-argument one. The tab borrows its icon from a standard properties tab.
Imports System.ComponentModel

Public Class PropGridTest
    Inherits PropertyGrid

    ''' <summary>
    ''' tabType is ignored, so every requested tab becomes a new PropGridTab.
    ''' </summary>
    Protected Overrides Function CreatePropertyTab(ByVal tabType As Type) As System.Windows.Forms.Design.PropertyTab
        Dim tab As New PropGridTab
        Return tab

    End Function

End Class


Public Class PropGridTab
    Inherits System.Windows.Forms.PropertyGridInternal.PropertiesTab

    Public Overloads Overrides Function GetProperties(ByVal component As Object, ByVal attributes() As Attribute) As System.ComponentModel.PropertyDescriptorCollection
        Return Me.GetProperties(Nothing, component, attributes)

    End Function

    Public Overloads Overrides Function GetProperties(ByVal component As Object) As System.ComponentModel.PropertyDescriptorCollection
        Return Me.GetProperties(Nothing, component, Nothing)

    End Function

    Public Overloads Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal component As Object, ByVal attributes() As Attribute) As System.ComponentModel.PropertyDescriptorCollection

        Dim filteredprops As New ComponentModel.PropertyDescriptorCollection(Nothing)
        Dim props As PropertyDescriptorCollection = MyBase.GetProperties(context, component, attributes)
        For Each prop As PropertyDescriptor In props
            ' The interface is matched by its simple name only; when props is empty the loop never
            ' runs and the empty collection made above is returned.
            If (Not component.GetType().GetInterface(GetType(TORDENEX_IFilteredProperties).Name) Is Nothing) Then
                filteredprops = TORDENEX_IFilteredProperties.FilterSpec.FilterProperties(DirectCast(component, TORDENEX_IFilteredProperties), props)
            Else
                filteredprops = props
            End If
        Next prop

        Return filteredprops
    End Function


    Private bmp As System.Drawing.Bitmap
    Public Overrides ReadOnly Property Bitmap() As System.Drawing.Bitmap

        Get

            Return Me.bmp
        End Get
    End Property

    Public Sub New()
        Dim tmp As New System.Windows.Forms.PropertyGridInternal.PropertiesTab

        ' The icon is copied before the temporary tab is disposed, so this bitmap outlives it.
        Me.bmp = New System.Drawing.Bitmap(CType(tmp.Bitmap, System.Drawing.Image))
        tmp.Dispose()
        tmp = Nothing
    End Sub

End Class
