' Describes a numeric range by its minimum, maximum and step, stores it as three doubles, and
' converts it to and from "min:delta:max" text. QUASATOR_RangeConverter lets a property grid
' accept that text through Parse and expand the range into its Min, Max and Delta properties.
Imports System.IO

' CUSTOM STRUCTURE DEFINITIONS ____________________________________________________
<Serializable> Public Structure QUASATOR_Range
    Public _min As Double
    Public _max As Double
    Public _delta As Double

    ' write binary data
    Sub WriteBinary(ByRef sw As BinaryWriter)
        ' Written as three doubles, 24 bytes in all, in the order min, max, delta; ReadBinary must
        ' read them in the same order.
        sw.Write(_min)
        sw.Write(_max)
        sw.Write(_delta)
    End Sub

    'read binary data
    Shared Function ReadBinary(ByRef sr As BinaryReader) As QUASATOR_Range
        ' Fills the implicit return variable field by field, in the order WriteBinary used.
        ReadBinary._min = sr.ReadDouble
        ReadBinary._max = sr.ReadDouble
        ReadBinary._delta = sr.ReadDouble
    End Function


    <System.ComponentModel.Browsable(True)> Public Property Min() As Double
        Get
            Return _min
        End Get
        Set(ByVal value As Double)
            _min = value
        End Set
    End Property

    <System.ComponentModel.Browsable(True)> Public Property Max() As Double
        Get
            Return _max
        End Get
        Set(ByVal value As Double)
            _max = value
        End Set
    End Property

    <System.ComponentModel.Browsable(True)> Public Property Delta() As Double
        Get
            Return _delta
        End Get
        Set(ByVal value As Double)
            _delta = value
        End Set
    End Property

    Public Overrides Function ToString() As String
        ' The text order is min:delta:max, unlike the binary order; Parse reads the same text
        ' order.
        Return Me.Min & ":" & Me.Delta & ":" & Me.Max
    End Function
    ' We're going to load this from text fields
    Shared Function Parse(ByVal str As String) As QUASATOR_Range
        ' For "0:0.5:10" this gives Min 0, Delta 0.5 and Max 10. Nothing, too few parts or a part
        ' that is not a number is caught, and any fields not yet parsed stay 0.
        Parse = New QUASATOR_Range
        Try
            Dim splitStr() As String
            splitStr = str.Split(":")
            Parse.Min = Double.Parse(splitStr(0))
            Parse.Delta = Double.Parse(splitStr(1))
            Parse.Max = Double.Parse(splitStr(2))
        Catch exc As Exception
        End Try
    End Function


End Structure

Public Class QUASATOR_RangeConverter
    Inherits System.ComponentModel.TypeConverter

    Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function


    Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext,
    ByVal sourceType As Type) As Boolean
        If sourceType Is GetType(String) Then
            Return True
        End If
        Return MyBase.CanConvertFrom(context, sourceType)
    End Function

    Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext,
    ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        If TypeOf (value) Is String Then
            ' Parse does not throw, so bad text becomes a zero or partly filled range instead of
            ' an error.
            Return QUASATOR_Range.Parse(value)
        End If
        Return MyBase.ConvertFrom(context, culture, value)
    End Function


    Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext,
    ByVal value As Object,
    ByVal attributes() As Attribute) As System.ComponentModel.PropertyDescriptorCollection
        ' Returns the range's properties, filtered by the given attributes, so the grid can expand
        ' the range into its parts.
        Return System.ComponentModel.TypeDescriptor.GetProperties(value, attributes, True)
    End Function

End Class
