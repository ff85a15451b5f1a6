' Owner-drawn Windows Forms controls that show a color swatch next to text. The menu item sizes
' and paints itself with a fixed color. The list item holds an editable color and a touched flag,
' draws itself, and opens a color dialog when double-clicked. The list box draws plain strings
' itself and hands measuring, drawing and double-clicks to items that implement
' TORDENEX_ListBox_ItemI. Because the box uses variable-height owner draw, each item reports its
' size before it is painted.
Option Explicit On
Option Strict On


Public Class TORDENEX_ColorMenuItem
    Inherits MenuItem

    Dim c As Drawing.Color
    Dim f As Font
    ''' <summary>
    ''' Padding added on every side of the text; only the measurement uses it.
    ''' </summary>
    Dim itemOffset As New PointF(2, 2)

    Public Sub New(text As String, h As EventHandler, mColor As Color, ByRef f As Font)
        MyBase.New(text, h)
        c = mColor
        Me.f = f
        AddHandler MeasureItem, AddressOf MenuMeasurement
        AddHandler DrawItem, AddressOf MenuItemDraw
        ' Without OwnerDraw set, the MeasureItem and DrawItem handlers wired above never fire.
        OwnerDraw = True
    End Sub

    Private Sub MenuMeasurement(sender As Object, e As MeasureItemEventArgs)
        Dim mnu As MenuItem = DirectCast(sender, MenuItem)
        Dim sz As SizeF = e.Graphics.MeasureString(mnu.Text, Me.f)

        e.ItemHeight = CInt(sz.Height + 2 * itemOffset.Y)
        ' Adding ItemHeight to the width reserves a square swatch as wide as the item is tall; for
        ' text measuring 40x13 the item is 17 high and 40+4+17=61 wide.
        e.ItemWidth = CInt(sz.Width + 2 * itemOffset.X + e.ItemHeight)

    End Sub

    Private Sub MenuItemDraw(sender As Object, e As DrawItemEventArgs)
        Dim mnu As MenuItem = CType(sender, MenuItem)
        Dim pt As PointF
        Dim g As Graphics = e.Graphics
        Dim r As Drawing.Rectangle = e.Bounds
        ' Shrinks the bounds to a square inset by one pixel, so a 17-pixel-high item gets a 15x15
        ' swatch at (X+1, Y+1).
        r.Height -= 2
        r.Width = r.Height
        r.X += 1
        r.Y += 1

        ' Text starts two pixels past the swatch and is measured from the item's left edge, not
        ' from the swatch.
        pt.X = e.Bounds.Location.X + r.Width + 2
        pt.Y = e.Bounds.Location.Y + 1

        ' State is a combination of flags, so the Selected bit is tested with a mask rather than
        ' by equality.
        If (e.State And DrawItemState.Selected) <> 0 Then
            g.FillRectangle(Drawing.Brushes.RoyalBlue, e.Bounds)
        Else
            g.FillRectangle(Drawing.Brushes.White, e.Bounds)
        End If

        Dim br As Drawing.Brush = New Drawing.SolidBrush(Me.c)

        g.FillRectangle(br, r)
        br.Dispose()
        g.DrawString(mnu.Text, Me.f, Drawing.Brushes.Black, pt)

    End Sub

End Class
#Region "TORDENEX_ColorSelectListItem"
Public Class TORDENEX_ColorSelect_ListItem
    Implements TORDENEX_ListBox_ItemI
    Public Tag As Object
    Public text As String
    Public currentColor As Color
    Public mFont As Font
    Public colorDlg As ColorDialog
    ''' <summary>
    ''' Set to True when the color changes through SelectedColor or the dialog; SetWithoutTouch
    ''' leaves it as it is.
    ''' </summary>
    Public touched As Boolean
    Sub New(p_text As String, p_font As Font, p_color As Color, p_tag As Object)
        text = p_text
        mFont = p_font
        currentColor = p_color
        Tag = p_tag
        touched = False
    End Sub

    Public Property SelectedColor As Color
        Get
            Return Me.currentColor
        End Get
        Set(ByVal value As Color)
            ' Assigning the color the item already has does not set touched.
            If Me.currentColor.Equals(value) = False Then
                currentColor = value
                touched = True
            End If
        End Set
    End Property

    Public Sub SetWithoutTouch(clr As Color)
        Me.currentColor = clr
    End Sub

    Public Overrides Function ToString() As String
        Return Me.text
    End Function

    Public Function MeasureItem(g As Graphics) As Size Implements TORDENEX_ListBox_ItemI.MeasureItem
        Dim sz As SizeF = g.MeasureString(Me.ToString, mFont)
        MeasureItem.Height = CInt(sz.Height + 4)
        ' Text measuring 50x14 gives a height of 18 and a width of 50+18=68, which leaves room for
        ' the square swatch.
        MeasureItem.Width = CInt(sz.Width + MeasureItem.Height)
    End Function

    Public Sub DrawItem(e As DrawItemEventArgs) Implements _
            TORDENEX_ListBox_ItemI.DrawItem

        Dim rec As Rectangle
        rec.Location = New Point(e.Bounds.Location.X + 2, e.Bounds.Location.Y + 2)
        ' The swatch is a square with a side of the bounds height minus 4, inset two pixels from
        ' the top-left corner.
        rec.Width = e.Bounds.Height - 4
        rec.Height = e.Bounds.Height - 4

        Dim pt As Point
        pt.X = rec.Location.X + rec.Width + 2
        pt.Y = rec.Location.Y + 2

        Using br As New SolidBrush(currentColor)
            e.Graphics.FillRectangle(br, rec)
        End Using
        e.Graphics.DrawRectangle(Pens.Black, rec)
        e.Graphics.DrawString(Me.ToString, mFont, Brushes.Black, pt.X, pt.Y)

    End Sub

    Public Sub HandleDoubleClick() Implements _
            TORDENEX_ListBox_ItemI.HandleDoubleClick

        ' The dialog is created on the first double-click and reused after that; custom colors are
        ' taken from Tireopt_Settings only at creation and only when they are set.
        If colorDlg Is Nothing Then
            colorDlg = New ColorDialog()
            colorDlg.FullOpen = True
            colorDlg.AllowFullOpen = True
            If (Tireopt_Settings.CustomColors Is Nothing = False) Then
                colorDlg.CustomColors = Tireopt_Settings.CustomColors
            End If
        End If

        colorDlg.Color = currentColor

        ' Only OK changes the color, and it sets touched even when the same color is picked,
        ' unlike the SelectedColor setter.
        If colorDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            currentColor = colorDlg.Color
            touched = True
        End If

    End Sub

End Class
#End Region
#Region "Custom Draw Listbox"
''' <summary>
''' List box that draws strings itself and lets TORDENEX_ListBox_ItemI items draw, size and handle
''' double-clicks themselves.
''' </summary>
Public Class TORDENEX_CustomDrawListBox
    Inherits ListBox
    Sub New()
        MyBase.New()
        ' Variable mode raises MeasureItem for each item, so swatch items and plain strings can
        ' have different heights.
        Me.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        AddHandler Me.DrawItem, AddressOf DrawItemHandler
        AddHandler Me.MeasureItem, AddressOf MeasureItemHandler


    End Sub

    ' this functions draws each listbox item
    Private Sub DrawItemHandler(sender As Object,
                          e As System.Windows.Forms.DrawItemEventArgs)

        e.DrawBackground()

        ' Index can be -1, for example when the list is empty, so it is range-checked before Items
        ' is read.
        If e.Index >= 0 AndAlso e.Index < Me.Items.Count Then
            Dim item = Me.Items(e.Index)

            ' Strings are drawn in black with the box's font at the item's top-left corner, with
            ' no padding.
            If item.GetType Is GetType(String) Then
                e.Graphics.DrawString(CStr(item),
                                      Me.Font,
                                      Brushes.Black,
                                      e.Bounds.Location.X,
                                      e.Bounds.Location.Y)

            Else
                If item.GetType.GetInterfaceMap(GetType(TORDENEX_ListBox_ItemI)
                        ).InterfaceMethods.Length <> 0 Then

                    Dim ibi As TORDENEX_ListBox_ItemI = DirectCast(item, TORDENEX_ListBox_ItemI)

                    ' The item gets the full event arguments and does all of its own painting over
                    ' the background drawn above.
                    ibi.DrawItem(e)

                End If

            End If

        End If

    End Sub

    ' this function measures each list box item.
    Private Sub MeasureItemHandler(sender As Object,
                            e As System.Windows.Forms.MeasureItemEventArgs)

        Dim item As Object
        ' For a negative index or an empty list, the item keeps the default size.
        If e.Index >= 0 AndAlso Me.Items.Count > 0 Then
            item = Me.Items(e.Index)
        Else
            Exit Sub
        End If

        If item.GetType Is GetType(String) Then
            Dim sz As SizeF = e.Graphics.MeasureString(CStr(item),
                                                    Me.Font)
            e.ItemHeight = CInt(sz.Height)
            e.ItemWidth = CInt(sz.Width)


        Else
            If item.GetType.GetInterfaceMap(GetType(TORDENEX_ListBox_ItemI)
                    ).InterfaceMethods.Length <> 0 Then

                Dim ibi As TORDENEX_ListBox_ItemI = DirectCast(item,
                                                    TORDENEX_ListBox_ItemI)
                ' The size the item returns becomes the row size as it is, so the item's own
                ' padding decides the spacing.
                Dim intRet As Size = ibi.MeasureItem(e.Graphics)
                e.ItemHeight = intRet.Height
                e.ItemWidth = intRet.Width


            End If

        End If


    End Sub

    Private Sub TORDENEX_ListBox_DoubleClick(sender As Object,
            e As System.EventArgs) Handles Me.DoubleClick

        Dim itfMap As System.Reflection.InterfaceMapping
        Dim item As Object

        item = Me.SelectedItem

        ' If nothing is selected or the item does not implement the interface, the exception is
        ' swallowed and the double-click does nothing.
        Try
            itfMap = item.GetType.GetInterfaceMap(GetType(TORDENEX_ListBox_ItemI))
            Dim ibi As TORDENEX_ListBox_ItemI = DirectCast(item,
                                                        TORDENEX_ListBox_ItemI)
            ibi.HandleDoubleClick()
            ' Repaints the box so that a color changed in the dialog shows at once.
            Me.Invalidate()

        Catch

        End Try

    End Sub
End Class
#End Region
