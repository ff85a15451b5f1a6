Public Class VehicleModeSidebar

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub New(ByRef data As CommonData)

        ' This call is required by the designer.
        InitializeComponent()

        Me.CommonDataObject = data

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Not stored here; only forwarded to the tire and vehicle-state panels.
    ''' </summary>
    Public WriteOnly Property CommonDataObject As CommonData
        Set(value As CommonData)

            ' Null is ignored, so both panels keep their previous data.
            If value IsNot Nothing Then

                VM_TirePanel.CommonDataObject = value
                VehicleStatesPanel1.SetCommonData(value)

            End If

        End Set

    End Property


    Public Sub SidebarToggle_Click(sender As Object, e As EventArgs)

        Me.Visible = Not Me.Visible

    End Sub

End Class
