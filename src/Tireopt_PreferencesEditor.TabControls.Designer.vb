Partial Class Tireopt_PreferencesEditor
    Inherits System.Windows.Forms.Form

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl

    Friend WithEvents tab_TireDatabasePage As System.Windows.Forms.TabPage

    Friend WithEvents tab_PlotRanges As System.Windows.Forms.TabPage
    Friend WithEvents tab_PlotFontsPage As System.Windows.Forms.TabPage
    Friend WithEvents tab_VehicleModeNew As TabPage
    Friend WithEvents tab_TireModeNew As TabPage
    Friend WithEvents tab_Team As TabPage
    Friend WithEvents btn_Accept As VistaButtons.VistaButton
    Friend WithEvents btn_Cancel As VistaButtons.VistaButton
    Friend WithEvents btn_RestoreDefaults As VistaButtons.VistaButton
    Friend WithEvents btn_Saveas As VistaButtons.VistaButton
    Friend WithEvents btn_LoadFile As VistaButtons.VistaButton
    Friend WithEvents lbl_Tire_DB_Path As Label
    Friend WithEvents lbl_hdrTire_DB_Path As Label
    Friend WithEvents btn_Tire_DB_Path As VistaButtons.VistaButton
    Friend WithEvents IndVariableRangesPane1 As IndVariableRangesPane
    Friend WithEvents Label4 As Label
    Friend WithEvents btn_Edit_LegendFont As VistaButtons.VistaButton
    Friend WithEvents btn_EditTickFont As VistaButtons.VistaButton
    Friend WithEvents btn_EditAxesFont As VistaButtons.VistaButton
    Friend WithEvents btn_EditSubtitleFont As VistaButtons.VistaButton
    Friend WithEvents btn_EditTitleFont As VistaButtons.VistaButton
    Friend WithEvents lbl_legendfont As Label
    Friend WithEvents plot_FontDemo As Panel
    Friend WithEvents lbl_TitleFont As Label
    Friend WithEvents lbl_SubtitleFont As Label
    Friend WithEvents lbl_AxesFont As Label
    Friend WithEvents lbl_TickFont As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents numeric_VehMarkerSize As NumericUpDown
    Friend WithEvents Label16 As Label
    Friend WithEvents PictureBox5 As PictureBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents numeric_VehThickness As NumericUpDown
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents markPicker_VehState As QUASATOR_MarkerPicker
    Friend WithEvents tire_OverlayMarker10 As QUASATOR_MarkerPicker
    Friend WithEvents tire_OverlayType10 As QUASATOR_LineTypePicker
    Friend WithEvents tire_OverlayMarker9 As QUASATOR_MarkerPicker
    Friend WithEvents tire_OverlayType9 As QUASATOR_LineTypePicker
    Friend WithEvents tire_OverlayMarker8 As QUASATOR_MarkerPicker
    Friend WithEvents tire_OverlayType8 As QUASATOR_LineTypePicker
    Friend WithEvents tire_OverlayMarker7 As QUASATOR_MarkerPicker
    Friend WithEvents tire_OverlayType7 As QUASATOR_LineTypePicker
    Friend WithEvents tire_OverlayMarker6 As QUASATOR_MarkerPicker
    Friend WithEvents tire_OverlayType6 As QUASATOR_LineTypePicker
    Friend WithEvents tire_OverlayMarker5 As QUASATOR_MarkerPicker
    Friend WithEvents tire_OverlayType5 As QUASATOR_LineTypePicker
    Friend WithEvents tire_OverlayMarker4 As QUASATOR_MarkerPicker
    Friend WithEvents tire_OverlayType4 As QUASATOR_LineTypePicker
End Class
