' Connects the panel's input controls to the shared `common` object and writes the panel's
' displayed results to a CSV file. A change of the SAE radio button passes `combined` to each
' controlled graph and asks it to redraw, copies the local/SAE choice into `common` and
' `Singletons`, then refreshes the display. The four chassis text boxes write into
' `common.vehicleInfo` and raise `DataChanged` only while `suspendUpdating` is False. Export
' copies the text of the display controls and one read of `common`'s current state, so the file
' holds whatever was last shown. Load sets the radio buttons from `common` and disables export in
' trial mode.
Partial Public Class LateralOpt_SummaryPanel
    Inherits QUASATOR_PrintableControl

    Private Sub rbut_SAE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbut_SAE.CheckedChanged
        ' Graphs get the new `combined` value before `common` raises `DataChanged`.
        If Not controlledGraphs Is Nothing Then
            For Each g As TireGraph In controlledGraphs

                g.combined = Me.combined
                g.RaiseRedrawGraphEvent()
            Next
        End If
        If Not common Is Nothing Then
            ' `isLocal` comes from `rbut_Local`, not from `rbut_SAE`, the button that raised this
            ' event.
            common.isLocal = rbut_Local.Checked
            ' The global flag is copied from `common` after it is set, so the two stay equal.
            Singletons.isLocal = common.isLocal

            common.RaiseDataChanged()
        End If
        UpdateDisplay()
    End Sub


    Protected Overrides Function CustomPrintDraw(ByVal g As System.Drawing.Graphics, ByVal bounds As System.Drawing.Rectangle, ByVal c As System.Windows.Forms.Control) As Boolean
        ' All four radio buttons are handled here and return True even when unchecked; an
        ' unchecked one prints nothing, and other controls go to the base class.
        If c Is rbut_Combined Or c Is rbut_Pure Or c Is rbut_Local Or c Is rbut_SAE Then

            If DirectCast(c, RadioButton).Checked Then
                g.DrawString(c.Text, c.Font, Brushes.Black, bounds.X, bounds.Y)
            End If
            Return True
        End If

        Return MyBase.CustomPrintDraw(g, bounds, c)
    End Function

    Private Sub txt_vehicleWeight_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_vehicleWeight.ValueChanged

        If Not common Is Nothing Then


            ' `sender` must be a `QUASATOR_FilteredTextBox`. The value is stored even while
            ' updating is suspended, and only the recalculation event is held back.
            common.vehicleInfo.vehicleWeight = DirectCast(sender, QUASATOR_FilteredTextBox).Value

            If Not suspendUpdating Then
                common.RaiseDataChanged()
            End If
        End If
    End Sub

    Private Sub txt_rearTrack_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_rearTrack.ValueChanged
        If Not common Is Nothing Then


            ' Same pattern as the weight box: the value is always stored, and `DataChanged` is
            ' raised only when not suspended.
            common.vehicleInfo.rearTrack = DirectCast(sender, QUASATOR_FilteredTextBox).Value

            If Not suspendUpdating Then
                common.RaiseDataChanged()
            End If
        End If
    End Sub

    Private Sub txt_wheelbase_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_wheelbase.ValueChanged
        If Not common Is Nothing Then


            ' Same pattern as the weight box: the value is always stored, and `DataChanged` is
            ' raised only when not suspended.
            common.vehicleInfo.wheelbase = DirectCast(sender, QUASATOR_FilteredTextBox).Value

            If Not suspendUpdating Then
                common.RaiseDataChanged()
            End If
        End If
    End Sub

    Private Sub txt_agc_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_agc.ValueChanged
        If Not common Is Nothing Then


            ' Same pattern as the weight box: the value is always stored, and `DataChanged` is
            ' raised only when not suspended.
            common.vehicleInfo.agc = DirectCast(sender, QUASATOR_FilteredTextBox).Value

            If Not suspendUpdating Then
                common.RaiseDataChanged()
            End If
        End If
    End Sub

    Private Sub btn_ExportData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ExportData.Click
        ' Displays a SaveFileDialog so the user can save the data as a .csv file.
        Dim saveDATFileDialog As New SaveFileDialog()
        saveDATFileDialog.Title = "Save QUASATOR TireAnalyzer Single Point Analysis data"
        saveDATFileDialog.Filter = "Single Point Analysis data export (.csv)|*.csv"

        saveDATFileDialog.RestoreDirectory = True

        ' Start from the last saved data path.
        ' If that's not available, then give them the path to the the application data folder.

        Dim suggestedDatPath As String = My.Settings.SaveData_Path
        ' An empty setting means nothing has been saved yet, so the application data folder is
        ' offered. Otherwise the folder of the last saved file is used.
        If "" = suggestedDatPath Then
            suggestedDatPath = Util.ApplicationData_Dir
        Else
            suggestedDatPath = IO.Path.GetDirectoryName(suggestedDatPath)
        End If
        ' The initial directory is set only if the folder still exists; otherwise the dialog picks
        ' its own.
        If IO.Directory.Exists(suggestedDatPath) Then

            saveDATFileDialog.InitialDirectory = suggestedDatPath
        End If
        ' The last saved file name is offered again; for a saved path ending in run1.csv the box
        ' shows run1.csv.
        saveDATFileDialog.FileName = System.IO.Path.GetFileName(My.Settings.SaveData_Path)

        Dim res As DialogResult = saveDATFileDialog.ShowDialog()

        If res = System.Windows.Forms.DialogResult.OK Then
            ' The setting is saved as soon as the dialog returns OK, before any writing is
            ' attempted.
            My.Settings.SaveData_Path = saveDATFileDialog.FileName

            Dim filename As String
            ' The name without its extension becomes the experiment name in the first row, so
            ' run1.csv gives "Experiment Name:,run1".
            filename = IO.Path.GetFileNameWithoutExtension(saveDATFileDialog.FileName)


            filepath = saveDATFileDialog.FileName

            Try
                ' An existing file is deleted before `FileOpen` in Output mode. If the delete
                ' throws, the user is told and nothing is written.
                If IO.File.Exists(filepath) Then
                    IO.File.Delete(filepath)
                End If
            Catch ex As System.Exception
                MsgBox("File is in use")
                Return
            End Try

            Dim filewriter2 = FreeFile()
            FileOpen(filewriter2, filepath, OpenMode.Output)
            ' `Finally` closes the file number even when a write throws.
            Try
            PrintLine(filewriter2, "Experiment Name:," + filename)
            ' These two rows hold only labels, with no values after them.
            PrintLine(filewriter2, "V Factors:")
            PrintLine(filewriter2, "Tire States:")
            PrintLine(filewriter2, "Wheel,Lat. Force,Long Force,C.S.,Springrate,CamberThrust")


            ' Wheel rows follow the order LF, RF, LR, RR, which matches display suffixes 1 to 4.
            ' Each cell is the control's text exactly as shown.
            PrintLine(filewriter2, "Left Front, " + FyDisplay1.Text + ", " + FxDisplay1.Text + ", " + CSDisplay1.Text + ", " + SRdisplay1.Text + "," + CTDisplay1.Text)
            PrintLine(filewriter2, "Right Front, " + FyDisplay2.Text + ", " + FxDisplay2.Text + ", " + CSDisplay2.Text + ", " + SRdisplay2.Text + "," + CTDisplay2.Text)
            PrintLine(filewriter2, "Left Rear, " + FyDisplay3.Text + ", " + FxDisplay3.Text + ", " + CSDisplay3.Text + ", " + SRdisplay3.Text + "," + CTDisplay3.Text)
            PrintLine(filewriter2, "Right Rear, " + FyDisplay4.Text + ", " + FxDisplay4.Text + ", " + CSDisplay4.Text + ", " + SRdisplay4.Text + "," + CTDisplay4.Text)

            PrintLine(filewriter2, "Optimization")

            PrintLine(filewriter2, "Wheel,LateralUsage,LatForceReserve,OptSlipAngle,OptCamberAngle,SlipAngSat%")
            PrintLine(filewriter2, "Left Front," + LUDisplay1.Text + "," + LFRDisplay1.Text + "," + OSADisplay1.Text + "," + OCADisplay1.Text + "," + SASDisplay1.Text)
            PrintLine(filewriter2, "Right Front," + LUDisplay2.Text + "," + LFRDisplay2.Text + "," + OSADisplay2.Text + "," + OCADisplay2.Text + "," + SASDisplay2.Text)
            PrintLine(filewriter2, "Left Rear," + LUDisplay3.Text + "," + LFRDisplay3.Text + "," + OSADisplay3.Text + "," + OCADisplay3.Text + "," + SASDisplay3.Text)
            PrintLine(filewriter2, "Right Rear," + LUDisplay4.Text + "," + LFRDisplay4.Text + "," + OSADisplay4.Text + "," + OCADisplay4.Text + "," + SASDisplay4.Text)

            PrintLine(filewriter2, "F/R,Lat. Force,Lat Force %,Long Force,C.S.,C.S.%,SlipAngDelta,SlipAngSat%Delta")
            PrintLine(filewriter2, "Front, " + FrontTotal_Fy.Text + ", " + FrontTotalFL.Text + ", " + FrontTotal_Fx.Text + ", " + FrontTotal_CS.Text + ", " + FrontTotalCSPercent.Text + "," + FrontSADelta.Text + "," + FrontPerSASat.Text)
            PrintLine(filewriter2, "Rear," + RearTotal_Fy.Text + ", " + RearTotalRL.Text + ", " + RearTotal_Fx.Text + ", " + RearTotal_CS.Text + ", " + RearTotalCSPercent.Text + "," + RearTotalSAD.Text + "," + RearPerSASat.Text)

            PrintLine(filewriter2, "Responses,Static Margin,Front Lat %,Yaw,Steer Response,YawMomentReserve,Understeer")
            ' The empty third cell keeps the columns lined up under the seven headers, leaving
            ' "Front Lat %" blank.
            PrintLine(filewriter2, ", " + StabilityFactor.Text + ", , " + YawMoment.Text + ", " + SteerResponse.Text + "," + YawMomentReserve.Text + "," + UndersteerCoeff.Text)

            PrintLine(filewriter2, "Chasis Inputs,Vehicle Weight,a (in),Wheelbase,Rear Track")

            ' The input row takes its columns in the header's order, with `txt_agc` under "a
            ' (in)".
            PrintLine(filewriter2, ", " + txt_vehicleWeight.Text + ", " + txt_agc.Text + ", " + txt_wheelbase.Text + ", " + txt_rearTrack.Text)


            Dim currentState As StateVariables_Double

            ' The state is read once, and all the following rows come from this one read.
            currentState = common.GetCurrentState

            PrintLine(filewriter2, "[" + currentState.turnLocationName + "],Vertical Load,Slip Angle,Camber,Slip Ratio")
            ' Indices 0 to 3 map to LF, RF, LR, RR, the same order as the display rows. `&` turns
            ' the numbers into text.
            PrintLine(filewriter2, "Left Front, " & currentState.load(0) & ", " & currentState.slipAngle(0) & ", " & currentState.camber(0) & ", " & currentState.slipRatio(0))
            PrintLine(filewriter2, "Right Front, " & currentState.load(1) & ", " & currentState.slipAngle(1) & ", " & currentState.camber(1) & ", " & currentState.slipRatio(1))
            PrintLine(filewriter2, "Left Rear, " & currentState.load(2) & ", " & currentState.slipAngle(2) & ", " & currentState.camber(2) & ", " & currentState.slipRatio(2))
            PrintLine(filewriter2, "Right Rear, " & currentState.load(3) & ", " & currentState.slipAngle(3) & ", " & currentState.camber(3) & ", " & currentState.slipRatio(3))

            PrintLine(filewriter2, "CG STATE, AX, AY, AZ, SPEED, ")
            ' The AZ column is left empty, so speed falls under the SPEED header.
            PrintLine(filewriter2, " , " + currentState.longitudinalAcceleration.ToString + ", " + currentState.lateralAcceleration.ToString + ", , " + currentState.speed.ToString)




            Finally
                FileClose(filewriter2)
            End Try
        End If
    End Sub

    Private Sub LateralOpt_SummaryPanel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' In trial mode the export button is disabled and the export handler cannot be reached
        ' from the UI.
        btn_ExportData.Enabled = Not (Singletons.m_trialVersion)
        PictureBox2.Image = CarPic.GetImage()

        If Not Me.common Is Nothing Then
            ' `rbut_Local` is set before `rbut_SAE`. If setting `rbut_SAE` raises its
            ' CheckedChanged, that handler then reads a `rbut_Local` that already matches
            ' `common.isLocal`.
            rbut_Local.Checked = common.isLocal
            rbut_SAE.Checked = Not common.isLocal
            rbut_Pure.Checked = common.isPure
            rbut_Combined.Checked = Not common.isPure
        End If

    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Dim CarPic_dialog As New CarPic

        Dim Resault As DialogResult = CarPic_dialog.ShowDialog()

        ' The panel image is refreshed only when the dialog returns OK, and other results leave it
        ' as it was.
        If Resault = Windows.Forms.DialogResult.OK Then
            PictureBox2.Image = CarPic.GetImage()
        End If
    End Sub


End Class
