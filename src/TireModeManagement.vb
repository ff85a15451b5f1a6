Option Explicit On
Option Strict On

Imports QUASATOR_Tire_Model

Public Class TireModeManagement

  '-------------------------------------------------------------------------------
  ' The Tire Management form is designed to display more that one tire per form.

#Region "External Interface"

  Public Sub New(ByRef database As TireDatabase)
    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    dBase = database

    ' The year list is fetched once and shared by all ten rows.
    suspendCombos = True                      ' need to do this only once instead of ten times (once for every row!) by individual setting of combo
    Dim yearList As SortedList = dBase.GetYearList
    For Each ctrl As Control In Me.Controls
      If TypeOf (ctrl) Is TireRow Then
        With CType(ctrl, TireRow)
          .SetDatabase(dBase)
          .PopulateYearCombo(yearList)

        End With
      End If
    Next
    suspendCombos = False

    ' A Limits button beside each row opens the validity limits of that row's tire.
    LimitButtonIndices = New Hashtable
    For Each tr As TireRow In Me.Controls.OfType(Of TireRow).ToArray
      LimitBtns(tr.Number) = New VistaButtons.VistaButton With {.ButtonText = "L", .BaseColor = Color.White, .ButtonColor = Color.FromArgb(150, 150, 150),
        .ForeColor = Color.Black, .GlowColor = Color.White, .Location = New Point(tr.Right + 3, tr.Top), .Size = New Size(21, 21)}
      LimitButtonIndices(LimitBtns(tr.Number)) = tr.Number
      AddHandler LimitBtns(tr.Number).Click, AddressOf LimitBtn_Click
      Me.Controls.Add(LimitBtns(tr.Number))
    Next
  End Sub

  Public Overridable Sub SetTires(ByVal ParamArray tireData() As TireDataInfo)
    ' Sets the values in the 10 rows.  Warning, this routine bypasses the 
    ' validations normally done when the rows are edited manually
    If tireData.Length <> 10 Then
      ' Anything past ten tires is dropped; missing tires are left empty.
      ReDim Preserve tireData(9)
    End If

    ' Rows are matched to tireData by their Number property (0 to 9), not by control order.
    ' TireRow6 holds Number 9.
    For Each ctrl As Control In Me.Controls
      If TypeOf (ctrl) Is TireRow Then
        Dim tr As TireRow = CType(ctrl, TireRow)
        Dim row As Integer = tr.Number
        tr.TireRowInfo = tireData(row)  ' added for locking down mu changes when exiting tiremanagement.vb
        If tireData(row).tObj IsNot Nothing Then
          ' The year combo is keyed by the first four characters of DisplayName(-1).
          tr.cboYear.SelectedItem = tireData(row).tObj.DisplayName(-1).Substring(0, 4)
          tr.cboDNum.SelectedItem = tireData(row).tObj
          tr.cboPress.SelectedItem = CStr(tireData(row).tObj(tireData(row).presId).ToString("#.0")) & " psi"
          tr.txt_Mu.Text = CStr(CType(tireData(row).tObj.Items(tireData(row).presId), QUASATOR_Tire).Global_Mu.ToString("#.0"))
        Else
          tr.DeleteRow()
        End If
      End If
    Next

  End Sub

  ''' <summary>
  ''' This refills tenTires from the rows and returns that same array, not a copy.
  ''' </summary>
  Public Overridable ReadOnly Property GetTires() As TireDataInfo()
    Get
      Dim i As Integer
      For Each ctrl As Control In Me.Controls
        If TypeOf (ctrl) Is TireRow Then
          i = CType(ctrl, TireRow).Number
          tenTires(i) = CType(ctrl, TireRow).TireRowInfo
        End If
      Next
      Return tenTires
    End Get
  End Property

#End Region

#Region "module variables"

  'module variables
  Private suspendCombos As Boolean = False

  Private dBase As TireDatabase              ' tire library database
  Private tenTires(9) As TireDataInfo

  Private LimitBtns(9) As VistaButtons.VistaButton
  Private LimitButtonIndices As Hashtable     ' button id, row

  Private Coeff_Missing(9) As Integer
  Private SelectedIndex As Integer = -1

#End Region

#Region "form control "
  ''' <summary>
  ''' Only rows holding a tire write their mu back. Cancel writes nothing.
  ''' </summary>
  Private Sub btn_Accept_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Accept.Click
    tenTires = MyClass.GetTires
    For i = 0 To 9
      If tenTires(i).tObj IsNot Nothing Then
        CType(tenTires(i).tObj.Items(tenTires(i).presId), QUASATOR_Tire).Global_Mu = CType(tenTires(i).tireMu, Double)
      End If
    Next
    Me.DialogResult = DialogResult.OK
  End Sub

  Private Sub TireModeManagement_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
    ' for testing only
    If e.KeyCode = Keys.D And e.Control And e.Shift Then
      ' we want to print out a debug value for each tire
      Dim tmpFile As String = "C:\TA_Dump.txt"
      Dim tspw As New System.IO.StreamWriter(tmpFile)
      For i As Integer = 0 To 9
        Dim tobj As TireObject
        ' The dump stops at the first empty slot.
        If tenTires(i).tObj Is Nothing Then
          Exit For
        Else
          tobj = tenTires(i).tObj
        End If
        Dim s As String = "#" & i.ToString & "(@ID " & tenTires(i).presId.ToString & "): " & tobj.TrackingString & "  " & tobj(tenTires(i).presId).ToString("##.0") & " psi"
        tspw.WriteLine(s)
        For idx As Integer = 0 To (tobj.PressuresCount - 1)
          s = "        @" & CType(idx, String) & ":" & CType(tobj(idx), String) & "psi  tireMu:" & CType(tobj.Items(idx), QUASATOR_Tire).Global_Mu.ToString
          tspw.WriteLine(s)
        Next
        tobj = Nothing
      Next
      tspw.Close()

      Util.RunProcess(tmpFile)
      e.Handled = True
    End If
  End Sub

  ''' <summary>
  ''' Shows the limits of the tire and pressure currently chosen in the button's row.
  ''' </summary>
  Private Sub LimitBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim number As Integer = CInt(LimitButtonIndices(sender))
    For Each tr As TireRow In Me.Controls.OfType(Of TireRow)()
      If tr.Number = number Then
        Dim limits As New TireModeTireLimits(tr.TireRowInfo, tr.TireRowInfo.presId)
        limits.ShowDialog(Me)
      End If
    Next
  End Sub
  Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Close()
  End Sub
  Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
    DialogResult = DialogResult.Cancel
    Close()
  End Sub

#End Region

  Private Sub btn_All_Pressures_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_All_Pressures.Click
    Dim DNumIndex As Integer = -1
    For Each ctrl As Control In Me.Controls
      If TypeOf (ctrl) Is TireRow Then
        Dim Trow As TireRow = CType(ctrl, TireRow)
        Dim curNum As Integer = CType(ctrl, TireRow).Number
        ' DNumIndex is read before any row is rewritten. It stays -1 if no row's Number matches
        ' SelectedIndex.
        If SelectedIndex = CType(ctrl, TireRow).Number Then
          Dim p As String = ""
          DNumIndex = Trow.cboDNum.SelectedIndex
        End If

        ' Pull every row's current info into tenTires first, so the selected slot carries the
        ' user's latest edits.
        tenTires(curNum) = CType(ctrl, TireRow).TireRowInfo
      End If
    Next

    If SelectedIndex < 0 Then Return              'no row selected

    Dim tobj As TireObject = tenTires(SelectedIndex).tObj
    If tobj Is Nothing Then Return                'Can't process nothing...

    ' Copy the selected tire into slot 0 before clearing slots 1 to 9. If SelectedIndex is above
    ' 0, clearing first would lose it.
    tenTires(0) = tenTires(SelectedIndex)       ' settle current tire to index = 0

    For i = 1 To 9
      tenTires(i) = Nothing                     ' empty the rest
    Next

    ' The number of rows to fill is capped at ten. With 14 pressures baseIndex is 9. With 4
    ' pressures it is 3, so rows 0 to 3 are filled and rows 4 to 9 are deleted.
    Dim baseIndex As Integer = Math.Min(tobj.PSI.Count - 1, 9)

    For Each ctrl As Control In Me.Controls
      If TypeOf (ctrl) Is TireRow Then
        Dim trBtn As TireRow = CType(ctrl, TireRow)
        Dim idx As Integer = trBtn.Number
        If idx <= baseIndex Then
          trBtn.TireRowInfo = Nothing                                 ' reset the row
          trBtn.TireRowInfo.tObj = tobj
          trBtn.TireRowInfo.presId = idx
          trBtn.TireRowInfo.tireMu = CType(tobj.Items(idx), QUASATOR_Tire).Global_Mu

          trBtn.cboYear.SelectedItem = tobj.DisplayName(-1).Substring(0, 4)
          trBtn.cboDNum.SelectedIndex = DNumIndex
          trBtn.cboPress.Items.Clear()

          For Each p As Double In tobj.PSI
            trBtn.cboPress.Items.Add(p.ToString("0.0") & " psi")
          Next
          trBtn.cboPress.SelectedIndex = idx

          trBtn.txt_Mu.Text = CStr(CType(tobj.Items(idx), QUASATOR_Tire).Global_Mu.ToString("#.0"))
        Else
          trBtn.DeleteRow()
        End If
      End If
    Next

  End Sub

  ''' <summary>
  ''' SelectedIndex holds the Number of the last row that raised evtNumber. It is -1 until one does.
  ''' </summary>
  Public Sub TireRowSelected(ByRef idx As Integer) Handles TireRow1.evtNumber, TireRow2.evtNumber, TireRow3.evtNumber, TireRow4.evtNumber, TireRow5.evtNumber, TireRow6.evtNumber, TireRow7.evtNumber, TireRow8.evtNumber, TireRow9.evtNumber, TireRow10.evtNumber
    SelectedIndex = idx
  End Sub

End Class
