''' <summary>
''' Shows the chosen color as its background and offers a color menu when Panel1 gets a mouse-down
''' from any button, at the pointer position. Setup resets an index that is negative or past the end
''' to 0 and takes the start color from the array it is given. It then builds one
''' TORDENEX_ColorMenuItem per entry in Plot.ColorNames, plus a "Custom..." item. Picking a menu
''' item looks up Plot.LineColor by the item's Index, not the passed array, so the menu order has to
''' match Plot.ColorNames and Plot.LineColor. "Custom..." reuses one ColorDialog per instance,
''' seeded with the current color and with Tireopt_Settings.CustomColors when that is set. It raises
''' ColorChanged even when the dialog is cancelled; the Color setter never raises it. The
''' parameterless constructor builds no menu, so clicks do nothing until Setup runs.
''' </summary>
Public Class TORDENEX_ColorPicker
    Private currentColor As Color
    Private colorMenu As System.Windows.Forms.ContextMenu

    Public Event ColorChanged As EventHandler

    Public Property Color() As System.Drawing.Color
        Get
            Return currentColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            currentColor = value
            BackColor = currentColor
        End Set
    End Property

    Public Sub New()
        Me.InitializeComponent()
        currentColor = Color.Red
        ContextMenu = Nothing
        BackColor = currentColor
    End Sub

    Public Sub New(ByVal colors As Color(), ByVal initialIndex As Integer)
        Me.InitializeComponent()
        Me.Setup(colors, initialIndex)
    End Sub

    Private Sub MenuItemClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim thisMenuItem As MenuItem

        thisMenuItem = DirectCast(sender, MenuItem)

        currentColor = Plot.LineColor(thisMenuItem.Index)
        BackColor = currentColor

        RaiseEvent ColorChanged(Me, Nothing)

    End Sub

    Public Sub Setup(ByVal colors As Color(), ByVal index As Integer)

        Dim colorMenuItem As MenuItem
        Dim customMenuItem As MenuItem
        Dim ii As Integer

        If index >= colors.Length Or index < 0 Then
            index = 0
        End If

        currentColor = colors(index)
        BackColor = currentColor

        colorMenu = New ContextMenu

        colorMenu.MenuItems.Clear()

        For ii = 0 To Plot.ColorNames.Length - 1
            colorMenuItem = New TORDENEX_ColorMenuItem _
            (Plot.ColorNames(ii), _
            AddressOf MenuItemClick, _
            Plot.LineColor(ii), _
            Font)

            colorMenu.MenuItems.Add(colorMenuItem)
        Next

        customMenuItem = New MenuItem("Custom...")
        AddHandler customMenuItem.Click, AddressOf DoCustomColor

        colorMenu.MenuItems.Add(customMenuItem)

        ContextMenu = colorMenu

    End Sub


    Private Sub DoCustomColor(ByVal sender As Object, ByVal e As EventArgs)

        Static cDial As New ColorDialog

        Dim result As DialogResult
        cDial.Color = currentColor
        cDial.AllowFullOpen = True
        If Tireopt_Settings.CustomColors IsNot Nothing Then
            cDial.CustomColors = Tireopt_Settings.CustomColors
        End If
        cDial.FullOpen = True
        result = cDial.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            currentColor = cDial.Color
            BackColor = currentColor
        End If
        RaiseEvent ColorChanged(Me, Nothing)
    End Sub

    Private Sub Panel1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseDown

        If colorMenu Is Nothing Then Return
        colorMenu.Show(Me, New Point(e.X, e.Y))

    End Sub

End Class
