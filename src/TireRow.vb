' A row control for choosing a tire by year, then by tire object, then by pressure, keeping the
' choice and its mu value in TireRowInfo. Picking a year fills the tire combo from the database,
' and picking a tire fills the pressure combo. Each step calls Set_TireInfo to refresh
' TireRowInfo. SetDatabase must run before PopulateYearCombo or any year selection, since both
' read dBase. SuspendCombos keeps code-driven writes to txt_Mu from being treated as user edits.
Imports QUASATOR_Tire_Model

Public Class TireRow

    Private dBase As TireDatabase
    Private SuspendCombos As Boolean

    Public TireRowInfo As TireDataInfo
    Private ConstList As SortedList

    Sub New()
        MyBase.New

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Dim myControl As Control
        ' Only direct children are wired, so the arrow shows when any top-level child control
        ' takes focus.
        For Each myControl In Me.Controls
            AddHandler myControl.GotFocus, AddressOf TireRow_GotFocus
            AddHandler myControl.LostFocus, AddressOf TireRow_LostFocus
        Next myControl


    End Sub

    Public ReadOnly Property NumberText As String
        Get
            Return lblNumber.Text
        End Get
    End Property

    Private _number As Integer
    Public Property Number As Integer
        Get
            Return _number
        End Get
        Set(value As Integer)
            _number = value
            ' The label is one-based: Number 0 displays "1)".
            lblNumber.Text = CStr(value + 1) & ")"
        End Set
    End Property

    Public Event evtNumber(ByRef idx As Integer)
    Private Sub TireRow_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus
        picArrow.Visible = True
        ' idx is ByRef and Number is a property, so VB copies any value a handler assigns to idx
        ' back through the setter.
        RaiseEvent evtNumber(Number)
    End Sub

    Private Sub TireRow_LostFocus(sender As Object, e As EventArgs) Handles Me.LostFocus
        picArrow.Visible = False
    End Sub

    Sub SetDatabase(ByRef _database As TireDatabase)
        dBase = _database
    End Sub

    ' fill years combobox
    Sub PopulateYearCombo(ByRef List As SortedList)

        SuspendCombos = True

        ' The passed list is replaced, and the caller receives the database list. Items are
        ' appended without clearing, so a second call adds the years again.
        List = dBase.GetYearList

        Dim enumerator As IDictionaryEnumerator = List.GetEnumerator()
        Do While enumerator.MoveNext
            Dim de As DictionaryEntry = CType(enumerator.Current, DictionaryEntry)
            cboYear.Items.Add(de.Key)
        Loop

        SuspendCombos = False

    End Sub

    Function Set_TireInfo() As Boolean

        ' Returns False unless all three combos have a selection and the pressure index is below
        ' PressuresCount. On success both mu fields start from the tire's Global_Mu.
        If cboYear.SelectedIndex < 0 OrElse cboDNum.SelectedIndex < 0 OrElse cboPress.SelectedIndex < 0 Then Return False
        Dim tObj = DirectCast(cboDNum.SelectedItem, TireObject)
        TireRowInfo.tObj = tObj
        If tObj Is Nothing Then Return False
        Dim presId = cboPress.SelectedIndex
        If presId >= tObj.PressuresCount Then Return False
        TireRowInfo.presId = presId
        TireRowInfo.tireMu = CType(tObj.Items(presId), QUASATOR_Tire).Global_Mu
        TireRowInfo.globalMu = TireRowInfo.tireMu
        Return True
    End Function

    Private Sub cboYear_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboYear.SelectedIndexChanged
        cboDNum.Items.Clear()
        cboPress.Items.Clear()
        Dim yearNdx As Integer = CType(sender, ComboBox).SelectedIndex
        If yearNdx < 0 Then Exit Sub
        ' The combo index is used directly as the index into dBase.tires, so this assumes the year
        ' combo order matches that list.
        Dim tiresList = dBase.tires(yearNdx)

        For Each tObj In tiresList
            cboDNum.Items.Add(tObj)
        Next

        ' Selecting the first tire fires cboDNum_SelectedIndexChanged, cascading down to the
        ' pressure combo.
        If cboDNum.Items.Count > 0 Then cboDNum.SelectedIndex = 0

    End Sub


    Private Sub cboDNum_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDNum.SelectedIndexChanged

        If CType(sender, ComboBox).SelectedIndex < 0 Then Exit Sub
        Dim tObj As TireObject = CType(CType(sender, ComboBox).SelectedItem, TireObject)

        cboPress.Items.Clear()
        Dim NumPress = tObj.PressuresCount
        For PressCnt = 1 To NumPress
            ' A pressure of 32 shows as "32.0 psi". The combo index equals the pressure index
            ' later used as presId.
            cboPress.Items.Add(tObj.psi(PressCnt - 1).ToString("0.0") & " psi")
        Next

        If cboPress.Items.Count > 0 Then cboPress.SelectedIndex = 0

        Set_TireInfo()

    End Sub

    Private Sub cboPress_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPress.SelectedIndexChanged
        ' get mu for this press ... and error check
        If Not Set_TireInfo() Then Exit Sub
        Set_Coeff_Error()

        ' Without this flag, txt_Mu_TextChanged would write the displayed, rounded mu back into
        ' the tire.
        SuspendCombos = True
        txt_Mu.Text = TireRowInfo.tireMu.ToString("0.0")
        SuspendCombos = False
    End Sub

    Private Sub Set_Coeff_Error()

        ' test for errors
        Dim tm As TA_Tire = TireRowInfo.tObj.Items(TireRowInfo.presId)
        Dim err$ = tm.Zero_Coeff_Errs
        ' An empty string clears the ErrorProvider mark.
        If "" <> err Then err = "Missing " & err & " coefficients"
        ErrorProvider1.SetError(Me, err)

    End Sub

    Private Sub btnRemove_Click(sender As Object, e As EventArgs) Handles btnRemove.Click
        If MessageBox.Show("Remove this tire?", "Remove Tire", MessageBoxButtons.YesNo) <> DialogResult.Yes Then Exit Sub
        DeleteRow()
    End Sub

    Public Sub DeleteRow()
        cboYear.Text = ""
        ' Clearing the year selection makes cboYear_SelectedIndexChanged empty the other two
        ' combos.
        cboYear.SelectedItem = Nothing
        cboDNum.Text = ""
        cboDNum.SelectedItem = Nothing
        cboPress.Text = ""
        cboPress.SelectedItem = Nothing
        txt_Mu.Text = ""

        TireRowInfo = New TireDataInfo
    End Sub

    Private Sub txt_Mu_TextChanged(sender As Object, e As EventArgs) Handles txt_Mu.TextChanged
        If SuspendCombos Then Exit Sub
        If Not Set_TireInfo() Then Exit Sub
        Dim ts$ = txt_Mu.Text
        Dim UserMU# = 1.0
        If Len(ts) > 0 AndAlso Util.TryParse(ts, UserMU) Then
            ' The parsed value is written into the selected tire's Items entry, not only into the
            ' row. Empty or unparseable text leaves it unchanged.
            CType(TireRowInfo.tObj.Items(TireRowInfo.presId), QUASATOR_Tire).Global_Mu = UserMU
            TireRowInfo.tireMu = UserMU
        End If
    End Sub

End Class
