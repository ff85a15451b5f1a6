' Groups five ranges, for camber, load, slip angle, slip ratio and speed, that bound the tire
' analyzer plots. WriteBinary and ReadBinary handle them as five consecutive range blocks in one
' fixed order. The Browsable properties attach QUASATOR_RangeConverter so each range can be typed
' in a property grid. TirePlotRangesEditor edits the whole object in a drop-down pane.
Imports System.IO

''' <summary>
''' The plot ranges are saved as a fixed binary block. Each range is edited in the grid as
''' "min:delta:max" text through QUASATOR_RangeConverter.
''' </summary>
<Serializable> Public Class TirePlotRanges
    Implements ICloneable


    Public _camber As QUASATOR_Range
    Public _load As QUASATOR_Range
    Public _slipAngle As QUASATOR_Range
    Public _slipRatio As QUASATOR_Range
    Public _speed As QUASATOR_Range

    Function Clone() As Object Implements ICloneable.Clone
        Dim out As New TirePlotRanges

        ' QUASATOR_Range is a structure, so plain assignment copies it; the clone shares no range
        ' with this object.
        out._camber = _camber
        out._load = _load
        out._slipAngle = _slipAngle
        out._slipRatio = _slipRatio
        out._speed = _speed
        Return out
    End Function

    ''' <summary>
    ''' All ranges start as zero-filled structures until they are set or read.
    ''' </summary>
    Sub New()

    End Sub

    ' write binary data
    Sub WriteBinary(ByRef sw As BinaryWriter)
        ' Five ranges of 24 bytes each make a 120-byte block; the order here must match
        ' ReadBinary.
        _camber.WriteBinary(sw)
        _load.WriteBinary(sw)
        _slipAngle.WriteBinary(sw)
        _slipRatio.WriteBinary(sw)
        _speed.WriteBinary(sw)
    End Sub

    'read binary data
    Shared Function ReadBinary(ByRef sr As BinaryReader) As TirePlotRanges
        Dim out As New TirePlotRanges
        With out
            ' Reads in the same order that WriteBinary writes. A stream that ends too soon makes
            ' BinaryReader throw EndOfStreamException.
            ._camber = QUASATOR_Range.ReadBinary(sr)
            ._load = QUASATOR_Range.ReadBinary(sr)
            ._slipAngle = QUASATOR_Range.ReadBinary(sr)
            ._slipRatio = QUASATOR_Range.ReadBinary(sr)
            ._speed = QUASATOR_Range.ReadBinary(sr)
        End With
        Return out
    End Function

    ''' <summary>
    ''' The converter makes the grid show and accept this range as min:delta:max text and expand it
    ''' into Min, Max and Delta.
    ''' </summary>
    <System.ComponentModel.Browsable(True)> <System.ComponentModel.TypeConverter(GetType(QUASATOR_RangeConverter))>
    Public Property Camber() As QUASATOR_Range
        Get
            Return _camber
        End Get
        Set(ByVal value As QUASATOR_Range)
            _camber = value
        End Set
    End Property

    <System.ComponentModel.Browsable(True)> <System.ComponentModel.TypeConverter(GetType(QUASATOR_RangeConverter))>
    Public Property Load() As QUASATOR_Range
        Get
            Return _load
        End Get
        Set(ByVal value As QUASATOR_Range)
            _load = value
        End Set
    End Property

    <System.ComponentModel.Browsable(True)> <System.ComponentModel.TypeConverter(GetType(QUASATOR_RangeConverter))>
    Public Property SlipAngle() As QUASATOR_Range
        Get
            Return _slipAngle
        End Get
        Set(ByVal value As QUASATOR_Range)
            _slipAngle = value
        End Set
    End Property

    <System.ComponentModel.Browsable(True)> <System.ComponentModel.TypeConverter(GetType(QUASATOR_RangeConverter))>
    Public Property SlipRatio() As QUASATOR_Range
        Get
            Return _slipRatio
        End Get
        Set(ByVal value As QUASATOR_Range)
            _slipRatio = value
        End Set
    End Property

    <System.ComponentModel.Browsable(True)> <System.ComponentModel.TypeConverter(GetType(QUASATOR_RangeConverter))>
    Public Property Speed() As QUASATOR_Range
        Get
            Return _speed
        End Get
        Set(ByVal value As QUASATOR_Range)
            _speed = value
        End Set
    End Property

    Public Overrides Function ToString() As String
        ' Fixed text shown in place of the object's value, for example as the collapsed row in a
        ' property grid.
        Return "QUASATOR TireAnalyzer Plot Ranges"
    End Function

End Class

Public Class TirePlotRangesEditor
    Inherits System.Drawing.Design.UITypeEditor

    Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
        ' DropDown makes the grid show an arrow that opens EditValue's pane below the property.
        Return System.Drawing.Design.UITypeEditorEditStyle.DropDown
    End Function


    Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
        Dim edSvc As System.Windows.Forms.Design.IWindowsFormsEditorService = provider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService))
        Dim pane As New IndVariableRangesPane
        pane.RangesObject = value
        ' DropDownControl shows the pane and returns when the drop-down closes. The pane's
        ' RangesObject then holds the edited value, which is returned to the grid.
        edSvc.DropDownControl(pane)
        Return pane.RangesObject
    End Function
End Class
