' Handles the summary panel's data export, its load-time setup and its vehicle-picture click. The
' export asks for a .csv target and saves the chosen path in My.Settings.SaveData_Path for the
' next export. It then deletes any existing file and writes blocks of comma-separated rows:
' per-wheel tire states and optimization values taken from the panel's display texts, front and
' rear totals, responses, chassis inputs, and the current state from CommonData. On load, export
' is turned off for the trial version and the graph-mode radio buttons are synced from CommonData.
Partial Public Class LateralOpt_SummaryPanel_wide
    Inherits QUASATOR_PrintableControl



    ''' <summary>
    ''' Panel values are copied from each control's Text as shown, so the file holds the displayed
    ''' formatting. Only the final state block converts doubles itself.
    ''' </summary>
    Private Sub btn_ExportData_Click(sender As Object, e As EventArgs) Handles btn_ExportData.Click
        Dim SaveDataFileDiag As New SaveFileDialog
        Dim exportName As String
        Dim fileID As Integer
        Dim stateData As StateVariables_Double

        SaveDataFileDiag.Title = "Save QUASATOR TireAnalyzer Full Vehicle System Gains data"
        SaveDataFileDiag.Filter = "Full Vehicle System Gains data export (.csv)|*.csv"
        SaveDataFileDiag.RestoreDirectory = True

        Dim dir = My.Settings.SaveData_Path
        ' GetDirectoryName drops the last path component, so the saved setting is treated as a
        ' file path. The fallback folder is used as it is.
        If ("" = dir) Then dir = Util.ApplicationData_Dir Else dir = System.IO.Path.GetDirectoryName(dir)

        ' A saved folder that no longer exists is skipped, so the dialog opens in its own default
        ' folder.
        If IO.Directory.Exists(dir) Then
            SaveDataFileDiag.InitialDirectory = dir
        End If

        ' Prefills the file name from the last saved path.
        SaveDataFileDiag.FileName = System.IO.Path.GetFileName(My.Settings.SaveData_Path)

        Dim mr As DialogResult
        mr = SaveDataFileDiag.ShowDialog()

        If mr <> DialogResult.OK Then
            ' Cancel
            Exit Sub

        End If

        ' The path is stored before anything is written, so it is remembered even if the write
        ' fails later.
        My.Settings.SaveData_Path = SaveDataFileDiag.FileName
        exportName = System.IO.Path.GetFileNameWithoutExtension(SaveDataFileDiag.FileName)

        filepath = SaveDataFileDiag.FileName
        Try
            ' Deleting first means a locked file is reported before any output starts; the message
            ' then ends the export with nothing written.
            If (System.IO.File.Exists(filepath)) Then
                System.IO.File.Delete(filepath)
            End If
        Catch ex As Exception
            MsgBox("File is in use")
            Exit Sub
        End Try

        ' FreeFile gives an unused legacy file number. The Finally block closes it even if
        ' building a row throws.
        fileID = FreeFile()
        FileOpen(fileID, filepath, OpenMode.Output)
        Try

        ' The experiment name is the chosen file name without its extension; saving as run7.csv
        ' writes "Experiment Name:,run7".
        PrintLine(fileID, "Experiment Name:," & exportName)

        PrintLine(fileID, "V Factors:")
        PrintLine(fileID, "Tire States:")
        ' Control suffixes 1 to 4 stand for left front, right front, left rear and right rear in
        ' that order; state indices 0 to 3 below follow the same order.
        PrintLine(fileID, "Wheel,Lat. Force,Long Force,C.S.,Springrate,AlignTorque,OverturnMom,LoadedRad,CamberThrust")
        PrintLine(fileID, "Left Front, " + FyDisplay1.Text + ", " + FxDisplay1.Text + ", " + CSDisplay1.Text + ", " + SRdisplay1.Text + ", " + ATdisplay1.Text + ", " + OMdisplay1.Text + ", " + LRdisplay1.Text + "," + CTDisplay1.Text)
        PrintLine(fileID, "Right Front, " + FyDisplay2.Text + ", " + FxDisplay2.Text + ", " + CSDisplay2.Text + ", " + SRdisplay2.Text + ", " + ATdisplay2.Text + ", " + OMdisplay2.Text + ", " + LRdisplay2.Text + "," + CTDisplay2.Text)
        PrintLine(fileID, "Left Rear, " + FyDisplay3.Text + ", " + FxDisplay3.Text + ", " + CSDisplay3.Text + ", " + SRdisplay3.Text + ", " + ATdisplay3.Text + ", " + OMdisplay3.Text + ", " + LRdisplay3.Text + "," + CTDisplay3.Text)
        PrintLine(fileID, "Right Rear, " + FyDisplay4.Text + ", " + FxDisplay4.Text + ", " + CSDisplay4.Text + ", " + SRdisplay4.Text + ", " + ATdisplay4.Text + ", " + OMdisplay4.Text + ", " + LRdisplay4.Text + "," + CTDisplay4.Text)

        PrintLine(fileID, "Optimization")
        PrintLine(fileID, "Wheel,LateralUsage,LatForceReserve,OptSlipAngle,OptCamberAngle,SlipAngSat%")
        PrintLine(fileID, "Left Front," + LUDisplay1.Text + "," + LFRDisplay1.Text + "," + OSADisplay1.Text + "," + OCADisplay1.Text + "," + SASDisplay1.Text)
        PrintLine(fileID, "Right Front," + LUDisplay2.Text + "," + LFRDisplay2.Text + "," + OSADisplay2.Text + "," + OCADisplay2.Text + "," + SASDisplay2.Text)
        PrintLine(fileID, "Left Rear," + LUDisplay3.Text + "," + LFRDisplay3.Text + "," + OSADisplay3.Text + "," + OCADisplay3.Text + "," + SASDisplay3.Text)
        PrintLine(fileID, "Right Rear," + LUDisplay4.Text + "," + LFRDisplay4.Text + "," + OSADisplay4.Text + "," + OCADisplay4.Text + "," + SASDisplay4.Text)

        PrintLine(fileID, "F/R,Lat. Force,Lat Force %,Long Force,C.S.,C.S.%,LatReserve,S.A.Delta,S.A.Saturation")
        PrintLine(fileID, "Front, " + FrontTotal_Fy.Text + ", " + FrontTotalFL.Text + ", " + FrontTotal_Fx.Text + ", " + FrontTotal_CS.Text + ", " + FrontTotalCSPercent.Text + "," + FrontLatReserve.Text + "," + FrontSADelta.Text + "," + FrontPerSASat.Text)
        PrintLine(fileID, "Rear," + RearTotal_Fy.Text + ", " + RearTotalRL.Text + ", " + RearTotal_Fx.Text + ", " + RearTotal_CS.Text + ", " + RearTotalCSPercent.Text + "," + RearTotalLR.Text + "," + RearTotalSAD.Text + ", ")

        PrintLine(fileID, "Responses,C.S. % Front,Static Margin,Front Lat %,Yaw,Steer Response,YawMomentReserve,Understeer")
        ' The blank cells line the values up under the header: C.S. % Front and Front Lat % stay
        ' empty, StabilityFactor goes under Static Margin and YawMoment under Yaw.
        PrintLine(fileID, ", , " + StabilityFactor.Text + ", , " + YawMoment.Text + ", " + SteerResponse.Text + "," + YawMomentReserve.Text + "," + UndersteerCoeff.Text)

        PrintLine(fileID, "Chasis Inputs,Vehicle Weight,a (in),Wheelbase,Rear Track")
        PrintLine(fileID, ", " + txt_vehicleWeight.Text + ", " + txt_agc.Text + ", " + txt_wheelbase.Text + ", " + txt_rearTrack.Text)

        ' The state block is read from CommonData at export time, not from the panel's controls.
        stateData = common.GetCurrentState()
        ' The turn location name goes in brackets in the first header cell.
        PrintLine(fileID, "[" & stateData.turnLocationName & "],Vertical Load,Slip Angle,Camber,Slip Ratio")
        PrintLine(fileID, "Left Front, " & stateData.load(0) & ", " & stateData.slipAngle(0) & ", " & stateData.camber(0) & ", " & stateData.slipRatio(0))
        PrintLine(fileID, "Right Front, " & stateData.load(1) & ", " & stateData.slipAngle(1) & ", " & stateData.camber(1) & ", " & stateData.slipRatio(1))
        PrintLine(fileID, "Left Rear, " & stateData.load(2) & ", " & stateData.slipAngle(2) & ", " & stateData.camber(2) & ", " & stateData.slipRatio(2))
        PrintLine(fileID, "Right Rear, " & stateData.load(3) & ", " & stateData.slipAngle(3) & ", " & stateData.camber(3) & ", " & stateData.slipRatio(3))
        PrintLine(fileID, "CG STATE, AX, AY, AZ, SPEED, ")
        ' The doubled separator leaves the AZ cell empty, so speed lands under SPEED.
        PrintLine(fileID, " , " & stateData.longitudinalAcceleration.ToString() & ", " & stateData.lateralAcceleration.ToString() & ", " & ", " & stateData.speed.ToString())

        Finally
            FileClose(fileID)
        End Try
    End Sub

    ''' <summary>
    ''' The trial-version check runs on every load; the radio buttons are only synced when
    ''' CommonData is set.
    ''' </summary>
    Private Sub LateralOpt_SummaryPanel_wide_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        btn_ExportData.Enabled = Not Singletons.m_trialVersion

        '=====================================================model Selection image/name/select pic
        PictureBox2.Image = CarPic.GetImage

        '=====================================================graph mode
        If (Not common Is Nothing) Then
            ' Each pair gets opposite values, so exactly one button in each pair ends up checked
            ' whatever the prior state was.
            rbut_Local.Checked = common.isLocal
            rbut_SAE.Checked = Not common.isLocal
            rbut_Pure.Checked = common.isPure
            rbut_Combined.Checked = Not common.isPure
        Else
            ' if common data = nothing, nothing to do
        End If

    End Sub

    ''' <summary>
    ''' The picture is refreshed only when the dialog returns OK. The image is read through the
    ''' CarPic type, not through the dialog instance.
    ''' </summary>
    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click
        Dim carPicDiag As New CarPic
        Dim drslt As DialogResult
        drslt = carPicDiag.ShowDialog()
        If drslt = DialogResult.OK Then
            PictureBox2.Image = CarPic.GetImage
        End If
    End Sub
End Class
