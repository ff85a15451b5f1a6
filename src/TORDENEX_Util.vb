Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports System.IO
''' <summary>
''' Each FormattedWrite record is a name string, an Int64 payload length, then the payload: a
''' type-name string followed by the value.
''' </summary>
Public Class TORDENEX_Util

#Region " Formatted I/O "
    'method that will write objects of any type to disk in a formatted manner
    Private Shared Sub MemWrite(ByVal sw As BinaryWriter, ByVal obj As Object)
        ' Nothing is stored as the string "(none)" and reads back as that string, not Nothing.
        If obj Is Nothing Then obj = "(none)" 'this is so that we dont throw exceptions because of null objects

        Dim type As String = obj.GetType().Name

        ' Enums are tagged "Int32", so they read back as plain integers.
        If obj.GetType().BaseType Is GetType([Enum]) Then type = "Int32"
        sw.Write(type) 'all objects written to file are preceeded by a string denoting the type they are to be casted to when being read

        Select Case type

            ' Size is stored in points and rebuilt with GraphicsUnit.Point.
            Case "Font"
                Dim font As Font = CType(obj, Font)
                sw.Write(font.FontFamily.Name)
                sw.Write(font.SizeInPoints)
                sw.Write(CInt(font.Style))


            ' Alpha is not kept, so colours read back opaque.
            Case "Color"
                Dim clr As Color = CType(obj, Color)
                sw.Write(clr.R)
                sw.Write(clr.G)
                sw.Write(clr.B)

            Case GetType(PageSettings).Name
                WritePageSettings(sw, CType(obj, PageSettings))

            ' A value sw.Write cannot take leaves only its tag. MemRead returns such payloads, and
            ' any tag it does not list, as a byte array.
            Case Else 'for the basic data types, just use the write method of the writer, works ok for most cases
                Try
                    sw.Write(obj)
                Catch ex As Exception
                End Try

        End Select
    End Sub

    'method that reads objects written as above
    Private Shared Function MemRead(ByVal sr As BinaryReader) As Object
        Dim size As Long = sr.ReadInt64()
        Dim pos As Long = sr.BaseStream.Position
        Dim type As String = sr.ReadString()
        ' pos becomes the byte length of the type tag, so size - pos is what remains of the
        ' payload.
        pos = sr.BaseStream.Position - pos

        Select Case type
            Case "Font"
                Return New Font(sr.ReadString(), sr.ReadSingle(), CType(sr.ReadInt32(), FontStyle), GraphicsUnit.Point)
            Case "String"
                Return sr.ReadString()
            Case "Integer", "Int32"
                Return sr.ReadInt32()
            Case "Double"
                Return sr.ReadDouble()
            Case "Boolean"
                Return sr.ReadBoolean()
            Case "Color"
                Return Color.FromArgb(CInt(sr.ReadByte()), CInt(sr.ReadByte()), CInt(sr.ReadByte()))
            Case GetType(PageSettings).Name
                Return ReadPageSettings(sr)
            Case Else
                'perhaps a custom conversion/cast method. In this example,
                'defining the object as a byte array and return that
                Return sr.ReadBytes(CInt((size - pos)))
        End Select
    End Function

    'does formatted writing to a file stream
    Public Overloads Shared Sub FormattedWrite(ByVal sw As BinaryWriter, ByVal name As String, ByVal obj As Object)
        sw.Write(name)
        Dim ms As New MemoryStream()
        Dim msw As New BinaryWriter(ms)
        MemWrite(msw, obj)
        ' GetBuffer can be longer than the data, so Position bounds what is copied.
        sw.Write(ms.Position)
        sw.Write(ms.GetBuffer(), 0, CInt(ms.Position))
        msw.Close()
        ms.Close()
    End Sub

    'formatted reading
    Public Overloads Shared Function FormattedRead(ByVal sr As BinaryReader) As Hashtable
        Dim t As New Hashtable()
        ' Reading ends at end of stream or at an empty name. A repeated name makes Hashtable.Add
        ' throw.
        While sr.BaseStream.Position < sr.BaseStream.Length
            Dim name As String = sr.ReadString()
            If name.Length > 0 Then
                Dim o As Object = MemRead(sr)
                t.Add(name, o)
            Else
                Exit While
            End If
        End While
        Return t
    End Function

#Region " Helper read/write functions for the page settings class - because .Net has no built in serialization for this class "
    ''' <summary>
    ''' Only the colour flag, orientation and margins are kept. The field order must match
    ''' ReadPageSettings.
    ''' </summary>
    Private Overloads Shared Sub WritePageSettings(ByVal bw As BinaryWriter, ByVal p As PageSettings)
        bw.Write(p.Color)
        bw.Write(p.Landscape)
        bw.Write(p.Margins.Left)
        bw.Write(p.Margins.Right)
        bw.Write(p.Margins.Top)
        bw.Write(p.Margins.Bottom)
    End Sub
    Private Overloads Shared Function ReadPageSettings(ByVal br As BinaryReader) As PageSettings
        Dim p As New PageSettings()
        p.Color = br.ReadBoolean()
        p.Landscape = br.ReadBoolean()
        p.Margins.Left = br.ReadInt32()
        p.Margins.Right = br.ReadInt32()
        p.Margins.Top = br.ReadInt32()
        p.Margins.Bottom = br.ReadInt32()
        Return p
    End Function
#End Region

#End Region


End Class
