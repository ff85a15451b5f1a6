Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

<Serializable()>
Public Class TireAnalyzer_Session
		Public Sub New()
			tireModeData = myMain.tireMode.CommonDataObject
			vehicleModeData = myMain.vehicleMode.CommonDataObject
			tireModeTires = tireModeData.GetTireRecords()
			vehicleModeTires = vehicleModeData.GetTireRecords()
		End Sub

#Region "Session Variables"


		Public tireModeData As CommonData

		Public tireModeTires() As CommonData.TireRecord

		Public tireModeTemplate() As Byte				' byte array to hold the saved template form the Tire Mode
		Public vehicleModeData As CommonData

		Public vehicleModeTires() As CommonData.TireRecord

		Public vehicleModeTemplate() As Byte			' byte array to hold the saved template form the Vehicle Mode




		Public currentPreferences As Byte()

        Public mode As Integer					' 0=Tire mode, 1=Vehicle Mode

        'sets the current byte version of the Session object
        <NonSerialized()> Public SessionVersion As Double = -1

        'additional storage for alignment with Tireopt	2.04
        <NonSerialized()> Public Additional As Additional_Session = Nothing

        'dir + file that the current session is being saved to
        '   or is opened from
        <NonSerialized()>	Public Shared sessionFilePath As String = ""

#End Region

		Public Sub NewSession()
			Dim dr As DialogResult = MessageBox.Show(TopMostWindow(), "Save current session first?", "QUASATOR TireAnalyzer", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
			If dr = DialogResult.Cancel Then
				Return
			ElseIf dr = DialogResult.Yes Then
				dr = SaveSessionAs()
				If dr = DialogResult.Cancel Then
					Return
				End If
			End If

			MsgBox(DefaultSettingsFile)

			Try
				If File.Exists(DefaultSettingsFile) Then
					Using preferencesStream As New BinaryReader(New FileStream(DefaultSettingsFile, FileMode.Open))
					MsgBox("Reading Preferences.")
					SettingsInstance.ReadPreferences(preferencesStream)
					MsgBox("Preferences Read.")
					preferencesStream.Close()
					End Using
				Else
					SettingsInstance.SetToDefaults()
				End If

			Catch ex As Exception
				MsgBox("Crashed reading preferences.")
				SettingsInstance.SetToDefaults()
			End Try

			MsgBox("Preferences Read.")

			Dim tireData As New CommonData()
			tireData.SetTireDatabase(myMain.tireDB)
			tireData.AddState()
			myMain.tireMode.CommonDataObject.SetTo(tireData)
			myMain.tireMode.NewSession()

			Dim vehicleData As New CommonData()
			vehicleData.SetTireDatabase(myMain.tireDB)
			vehicleData.AddState()
			myMain.vehicleMode.CommonDataObject.SetTo(vehicleData)
			myMain.vehicleMode.NewSession()

			myMain.tireMode.WindowState = myMain.WindowState
			myMain.vehicleMode.WindowState = myMain.WindowState

			RaiseUpdateSessionEvent()				' tell everything to update itself
			sessionFilePath = "[Nothing]"
		End Sub


		<NonSerialized()> Private Shared QUASATOR_Hdr() As Byte = {&H0, &H1, &H0, &H0, &H0, &HFF, &HFF, &HFF, &HFF, &H1, &H0, &H0, &H0, &H0, &H0, &H0,
				&H0, &HC, &H2, &H0, &H0, &H0}

		''' <summary>
		''' Retrieves the version of the Session File
		''' </summary>
		''' <param name="FN"></param>
		''' <returns>String that is the application,Version data, "" if an improper header, Nothing if error.</returns>
		''' <remarks></remarks>
		Public Shared Function SessionFile_Version(ByVal FN As String, ByRef ProgName As String, ByRef Version As Double) As String
			Try
				If File.Exists(FN) = False Then Return Nothing

				Dim hdr_id As String
				Using quasatorFileStream As New FileStream(FN, FileMode.Open, FileAccess.Read)

				Dim quasatorRDR As New BinaryReader(quasatorFileStream)
				Dim Buffer() As Byte
				Buffer = quasatorRDR.ReadBytes(QUASATOR_Hdr.Length)

				' Check that we got the desired results.
				For i As Int32 = 0 To UBound(QUASATOR_Hdr)
					If QUASATOR_Hdr(i) <> Buffer(i) Then
						Return ""
					End If
				Next

				Dim lenth As Byte = quasatorRDR.ReadByte
				If lenth = 0 Or lenth > 127 Then
					Return ""
				End If

				Dim Buffer2() As Byte
				Buffer2 = quasatorRDR.ReadBytes(lenth)

				Dim quasatorStr As New System.Text.ASCIIEncoding
				hdr_id = quasatorStr.GetString(Buffer2)
				quasatorRDR.Close()
				End Using

				' Get Program Name
				Dim hdrIND As Int32 = hdr_id.IndexOf(","c)
				If hdrIND < 0 Then
					Return ""
				End If
				ProgName = hdr_id.Substring(0, hdrIND)

				hdrIND = hdr_id.IndexOf(", Version=")
				If hdrIND < 0 Or hdrIND + 10 >= hdr_id.Length Then
					Return ""
				End If
				Dim verStr As String = hdr_id.Substring(hdrIND + 10)
				Dim parts() As String = verStr.Split("."c)
				Try
					If 3 = UBound(parts) Then
						If Len(parts(1)) = 1 Then parts(1) = "0" + parts(1)
						Version = Double.Parse(parts(0) & "." & parts(1), System.Globalization.CultureInfo.InvariantCulture)
						Return hdr_id
					End If
				Catch ex As Exception
					Version = -1
					Return ""
				End Try
			Catch ex As Exception
				ShowError("SessionFile_Version", ex)
			End Try
			Return Nothing
		End Function

		''' <summary>
		''' Loads a previously saved session
		''' </summary>
		''' <param name="FN">filename of file to read data from</param>
		''' <returns>String with file header, Nothing if the file is missing, not valid, of another program or unreadable.</returns>
		''' <remarks></remarks>
		Public Function LoadSession(ByVal FN As String) As String
			If Not File.Exists(FN) Then Return Nothing
			Dim inStream As MemoryStream
			Dim binRDR As BinaryReader
			Dim ProgName As String = ""
			Dim Version As Double = -1
			SessionVersion = -1
			Dim VerStr As String = SessionFile_Version(FN, ProgName, Version)
			If VerStr Is Nothing OrElse VerStr = "" Then
				MsgBox("Not a Tire Analyzer session file:" & vbCrLf & FN)
				Return Nothing
			End If
			If ProgName = "QUASATOR_Tireopt" Then
				MsgBox("Cannot load Tire Plotter session file:" & vbCrLf & FN)
				Return Nothing
			End If
			If ProgName <> "NorleLor" Then
				MsgBox("Not a Tire Analyzer session file:" & vbCrLf & FN)
				Return Nothing
			End If

			'this is serialized because access is different
			Dim inFileStream As FileStream = Nothing
			Try
				Dim BinFor As New BinaryFormatter
				BinFor.Binder = New SessionBinder
				inFileStream = New FileStream(FN, FileMode.Open)
				If inFileStream Is Nothing Then
					Return Nothing
				End If
				mySession = CType(BinFor.Deserialize(inFileStream), TireAnalyzer_Session)
				myMain.tireMode.CommonDataObject.universalMu = 1.0
				myMain.vehicleMode.CommonDataObject.universalMu = 1.0

				If Version >= 2.04 Then
					mySession.Additional = New Additional_Session(Version)
					mySession.Additional.Read_Session(inFileStream)
					mySession.Additional.UpdateFromSession()
				End If

				inFileStream.Close()

			Catch ex As Exception
				ShowError("LoadSession Deserialize: " & FN, ex)
				If Not inFileStream Is Nothing Then inFileStream.Close()
				Return Nothing
			End Try


			Try

				If Version < 1.5 Then					'prior to version 1.5, used current settings path in class but have now has full path in session
					Dim prefs As Tireopt_Settings = SettingsInstance()
					Dim tdbpath As String = String.Copy(prefs.Tire_DbPath)		'keep current settings
					Dim tdbfile As String = String.Copy(prefs.Tire_DbFile)
					Try
						inStream = New MemoryStream(mySession.currentPreferences)
					Catch ex As Exception					 ' Not found
						Return Nothing
					End Try
					binRDR = New BinaryReader(inStream)
					prefs.ReadPreferences(binRDR)				' Read preferences
					prefs.Use_Tire_DB_Path = True			' Use path for loading tires
					prefs.Tire_DbPath = String.Copy(tdbpath)		' restore current settings
					prefs.Tire_DbFile = String.Copy(tdbfile)
					binRDR.Close()
					inStream.Close()
				End If

				If myMain.tireDB Is Nothing Then myMain.tireDB = New TireDatabase
				mySession.tireModeData.SetTireDatabase(myMain.tireDB)
				mySession.vehicleModeData.SetTireDatabase(myMain.tireDB)

				Dim missingTiresTireMode As ArrayList = mySession.tireModeData.SetTiresFromRecords(mySession.tireModeTires)
				Dim missingTiresVehicleMode As ArrayList = mySession.vehicleModeData.SetTiresFromRecords(mySession.vehicleModeTires)

				' check all the tires used in the session file exist in the tire database
				'    and notify the user if not.
				Dim missingTireMessage As String = ""
				Dim MissingTires As Boolean = False
				If missingTiresTireMode.Count + missingTiresVehicleMode.Count > 0 Then
					missingTireMessage = "The following tires used in the session file are missing from the currently loaded tire database file: " & vbCrLf
					MissingTires = True
				End If

				If MissingTires Then
					If missingTiresVehicleMode.Count > 0 Then
						missingTireMessage &= "Vehicle Mode:" & vbCrLf
						For i As Int32 = 0 To missingTiresVehicleMode.Count - 1
							missingTireMessage &= "      " & CStr(missingTiresVehicleMode(i)) & vbCrLf
						Next
					End If

					If missingTiresTireMode.Count > 0 Then
						missingTireMessage &= "Tire Mode:" & vbCrLf
						For i As Int32 = 0 To missingTiresTireMode.Count - 1
							missingTireMessage &= "      " & CStr(missingTiresTireMode(i)) & vbCrLf
						Next
					End If

					MessageBox.Show(missingTireMessage, "Tire Database Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
				End If

				myMain.vehicleMode.CommonDataObject.SetTo(mySession.vehicleModeData)
				myMain.tireMode.CommonDataObject.SetTo(mySession.tireModeData)

				RaiseUpdateSessionEvent()				' tell everything to update itself

				' restore the Tire Mode template
				inStream = New MemoryStream(mySession.tireModeTemplate)
				binRDR = New BinaryReader(inStream)

				myMain.tireMode.LoadTemplate(binRDR, True)
				binRDR.Close()
				inStream.Close()

				' restore the Vehicle Mode template
				inStream = New MemoryStream(mySession.vehicleModeTemplate)
				binRDR = New BinaryReader(inStream)

				myMain.vehicleMode.LoadTemplate(binRDR)
				binRDR.Close()
				inStream.Close()

				' Make whichever mode was active in the session the active mode
				myMain.Switch_to_Vehicle_Mode()
				myMain.Switch_to_Tire_Mode()
				myMain.tireMode.WindowState = FormWindowState.Maximized

				For i As Integer = 0 To 9
					myMain.tireMode.CommonDataObject.GlobalMu(i) = 1.0
				Next

				For i As Integer = 0 To 3
					myMain.vehicleMode.CommonDataObject.GlobalMu(i) = 1.0
				Next

				If inTireMode Then
					myMain.tireMode.TireModeSideBar1.TireSelectionPanel1.SetTiresUsedOnPages()
				End If


				Dim cd As CommonData = myMain.tireMode.CommonDataObject
				For i As Int32 = 0 To 9
					cd.GlobalMu(i) = cd.universalMu * cd(i)	 'revert back to stored Global Mu values
				Next

				cd = myMain.vehicleMode.CommonDataObject
				For i As Int32 = 0 To 3
					cd.GlobalMu(i) = cd.universalMu * cd(i)	 'revert back to stored Global Mu values
				Next

				cd.RaiseDataChanged()

				Dim FNTV As String = System.IO.Path.GetFileName(FN)
				If FNTV <> "autosave.quasator" Then myMain.MainTitle = FNTV


			Catch ex As Exception
				ShowError("LoadSession: " & FN, ex)
				myMain.Switch_to_Tire_Mode()
				Return ""
			End Try
			Return VerStr
		End Function


		''' <summary>
		''' Opens a session file
		''' </summary>
		''' <returns>Cancel - fully canceled or failed attempt</returns>
		''' <remarks></remarks>
		Public Function OpenSession() As DialogResult
			Dim dr As DialogResult = MessageBox.Show(TopMostWindow(), "Save current session first?", "QUASATOR TireAnalyzer", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
			If dr = DialogResult.Cancel Then
				Return dr
			ElseIf dr = DialogResult.Yes Then
				dr = SaveSessionAs()
				If dr <> DialogResult.OK Then
					Return dr
				End If
			End If

			Dim openQuasatorDialog As New OpenFileDialog
			openQuasatorDialog.Title = "Open Session File"
			openQuasatorDialog.Filter = "QUASATOR TireAnalyzer Session File (*.quasator)|*.quasator"
			openQuasatorDialog.RestoreDirectory = True
			Dim dir As String = My.Settings.Session_Path
			If "" = dir Then dir = ApplicationData_Dir & "\Sessions" Else dir = IO.Path.GetDirectoryName(dir)

			If Directory.Exists(dir) Then
				openQuasatorDialog.InitialDirectory = dir
			End If
			Dim dlgres As DialogResult = openQuasatorDialog.ShowDialog()
			Try
				If dlgres = Windows.Forms.DialogResult.OK Then
					If String.IsNullOrEmpty(LoadSession(openQuasatorDialog.FileName)) Then
						ShowError("Load Session error file=" & openQuasatorDialog.FileName, Nothing)
						Return DialogResult.Abort
					End If
					sessionFilePath = openQuasatorDialog.FileName
					My.Settings.Session_Path = openQuasatorDialog.FileName
				End If
			Catch ex As Exception
				ShowError("OpenSession: " & openQuasatorDialog.FileName, ex)
				myMain.Switch_to_Tire_Mode()
				Return DialogResult.Abort
			End Try
			Return dlgres
		End Function


		''' <summary>
		''' Saves a session to file, prompts user for filename
		''' </summary>
		''' <returns>OK - is saved, Cancel - fail or bailed, other - wouldn't save</returns>
		''' <remarks></remarks>
		Public Function SaveSessionFile(ByVal FN As String) As DialogResult
			Try
				'save the current common data
				mySession.tireModeData = myMain.tireMode.CommonDataObject
				mySession.tireModeTires = myMain.tireMode.CommonDataObject.GetTireRecords()
				mySession.vehicleModeData = myMain.vehicleMode.CommonDataObject
				mySession.vehicleModeTires = myMain.vehicleMode.CommonDataObject.GetTireRecords()

				' save the current template for the Tire Mode in mySession
				Dim preferencesStream As New MemoryStream
				Dim binWTR As New BinaryWriter(preferencesStream)
				myMain.tireMode.SaveTemplate(binWTR)
				binWTR.Close()
				mySession.tireModeTemplate = preferencesStream.GetBuffer
				preferencesStream.Close()

				' save the current template for the Vehicle Mode
				preferencesStream = New MemoryStream
				binWTR = New BinaryWriter(preferencesStream)
				myMain.vehicleMode.SaveTemplate(binWTR)
				binWTR.Close()
				mySession.vehicleModeTemplate = preferencesStream.GetBuffer
				preferencesStream.Close()

				Dim TireVehicleMode As Integer = 0
				If myMain.tireMode.Visible = True Then TireVehicleMode = 1
				mySession.mode = TireVehicleMode

				' Save the current session
				Dim inFor As New BinaryFormatter

				'Make sure to create the directory to save this file in.  Use data returned from SaveFileDialog
				Dim dir As String = IO.Path.GetDirectoryName(FN)
				If Not IO.Directory.Exists(dir) Then IO.Directory.CreateDirectory(dir)

				Using inFileStream As New FileStream(FN, FileMode.Create)
				inFor.Serialize(inFileStream, mySession)
				mySession.Additional = New Additional_Session(ProgramVersion)
				mySession.Additional.Write_Session(inFileStream)
				inFileStream.Close()
				End Using
				Dim FNTV As String = Path.GetFileName(FN)
				If FNTV <> "autosave.quasator" Then myMain.MainTitle = FNTV
				Return DialogResult.OK
			Catch ex As Exception
				ShowError("SaveSession could not save session file:" & vbCrLf & FN, ex)
				Return DialogResult.Cancel
			End Try

		End Function

		''' <summary>
		''' Saves the session to the previously saved path and filename from settings
		''' </summary>
		''' <returns>OK - is saved, Cancel - fail or bailed, other - wouldn't save</returns>
		''' <remarks></remarks>
		Public Function SaveSession() As DialogResult
			If sessionFilePath <> "[Nothing]" Then
				Return SaveSessionFile(sessionFilePath)
			End If
			Return SaveSessionAs()
		End Function

		''' <summary>
		'''  Saves the session, prompting for path and filename
		''' </summary>
		''' <returns>OK - performed, Cancel - not saved, If dialog result</returns>
		''' <remarks></remarks>
		Public Function SaveSessionAs() As DialogResult
			Dim dir As String = Util.ApplicationData_Dir & "\Sessions"
			If Not Directory.Exists(dir) Then Directory.CreateDirectory(dir)

			Dim saveQuasatorDialog As New System.Windows.Forms.SaveFileDialog()
			saveQuasatorDialog.Title = "Save Session File"
			saveQuasatorDialog.Filter = "QUASATOR TireAnalyzer Session File (*.quasator)|*.quasator"
			saveQuasatorDialog.RestoreDirectory = True


			dir = My.Settings.Session_Path
			If "" = dir Then dir = Util.ApplicationData_Dir & "\Sessions" Else dir = IO.Path.GetDirectoryName(dir)

			If Directory.Exists(dir) Then
				saveQuasatorDialog.InitialDirectory = dir
			End If
			saveQuasatorDialog.FileName = Path.GetFileName(My.Settings.Session_Path)

			Dim dlgres As DialogResult = saveQuasatorDialog.ShowDialog()
			If dlgres = Windows.Forms.DialogResult.OK Then
				sessionFilePath = saveQuasatorDialog.FileName
				Try
					If SaveSessionFile(saveQuasatorDialog.FileName) <> DialogResult.OK Then Return DialogResult.Cancel

					' save entered info to Settings
					My.Settings.Session_Path = saveQuasatorDialog.FileName
				Catch ex As Exception
					ShowError("SaveSessionAs could not save session file:" & vbCrLf & saveQuasatorDialog.FileName, ex)
					Return DialogResult.Cancel
				End Try
			End If
			Return dlgres
		End Function

		''' <summary>
		''' Lets a session file construct only this program's own types and the ArrayList of states;
		''' a file naming any other type is refused.
		''' </summary>
		Private Class SessionBinder
			Inherits System.Runtime.Serialization.SerializationBinder
			Public Overrides Function BindToType(assemblyName As String, typeName As String) As Type
				Dim own As Reflection.Assembly = GetType(SessionBinder).Assembly
				If New Reflection.AssemblyName(assemblyName).Name = own.GetName().Name Then Return own.GetType(typeName, True)
				If typeName = GetType(ArrayList).FullName Then Return GetType(ArrayList)
				Throw New System.Runtime.Serialization.SerializationException("Not a session type: " & typeName)
			End Function
		End Class

	End Class

'Additional session variables to pass information not readily denoted in the session file
'	between Tireopt and QUASATOR TireAnalzyer
<Serializable()>
Public Class Additional_Session
  Public Sub New(ByVal SessionVersion As Double)
    Me.SessionVersion = SessionVersion

    TM_GlobalMu = myMain.tireMode.CommonDataObject.universalMu
    VM_GlobalMu = myMain.vehicleMode.CommonDataObject.universalMu

  End Sub

  Public Sub UpdateFromSession()
    myMain.tireMode.CommonDataObject.universalMu = TM_GlobalMu
    myMain.vehicleMode.CommonDataObject.universalMu = VM_GlobalMu

  End Sub

  'file format notes for Additional Session data
  'always remember to bump the file format version for changes
  'this is appended to the current session data
  '1.  Single  Version of data

  Public Sub Read_Session(ByRef fs As FileStream)
    Dim binRDR As New BinaryReader(fs)

    'file format history and notes for Additional Session data
    'always remember to bump the file format version for changes
    'this is appended to the current session data
    '1.  Single  Version of data

    '1.00: Tireopt 2.04
    TM_GlobalMu = binRDR.ReadDouble

    VM_GlobalMu = binRDR.ReadDouble

    binRDR.Close()
  End Sub

	Public Sub Write_Session(ByRef fs As FileStream)
		Dim binWTR As New BinaryWriter(fs)

		'file format history and notes for Additional Session data
		'always remember to bump the file format version for changes
		'this is appended to the current session data
		'1.  Single  Version of data

		'1.00: Tireopt 2.04
		binWTR.Write(TM_GlobalMu)

		binWTR.Write(VM_GlobalMu)

		binWTR.Close()
	End Sub

	Public TM_GlobalMu As Double     'universal mu factor for Tire Mode
	Public VM_GlobalMu As Double     'universal mu factor for Vehicle Mode

	Public SessionVersion As Double
End Class


Public Class Tireopt_Preferences

	Public Sub New()
		SetToDefaults
	End Sub

	Public Sub SetToDefaults()
		'start page setups as generic defaults
		Dim eachSetting As Printing.PageSettings
		eachSetting = New Printing.PageSettings() With {.Landscape = True}
		Me.PageSetup(Tireopt_PageType.Tire_GenericPage) = eachSetting

		eachSetting = New Printing.PageSettings() With {.Landscape = False}
		eachSetting.Margins = New Printing.Margins(60, 60, 70, 70)
		Me.PageSetup(Tireopt_PageType.Veh_CrewChief) = eachSetting

		eachSetting = New Printing.PageSettings() With {.Landscape = True}
		Me.PageSetup(Tireopt_PageType.Veh_Generic2x2) = eachSetting

		eachSetting = New Printing.PageSettings() With {.Landscape = False}
		Me.PageSetup(Tireopt_PageType.Veh_Upright2x1) = eachSetting

	End Sub


	Public Enum Tireopt_PageType
		Tire_GenericPage   'Generic for tire pagees
		Veh_Generic2x2     'Generic 2x2 layout for vehicle mode
		Veh_CrewChief      ' 4x2 layout of Load-O-Meter + 4 wear graphs for vehicle mode
		Veh_Upright2x1     ' vertical layout for multiple tires
	End Enum

	Default Public Property PageSetup(ByVal index As Tireopt_PageType) As Printing.PageSettings
		Get
			If index < 0 Or pageSetups Is Nothing OrElse index >= pageSetups.Length Then
				ShowError("No Page Setup for PageType " & index & "!", Nothing)
				Return Nothing
			End If
			Return Me.pageSetups(index)
		End Get
		Set(value As Printing.PageSettings)
			If index < 0 Then Return
			If pageSetups Is Nothing Then ReDim pageSetups(0)
			If pageSetups.Length <= index Then
				ReDim Preserve pageSetups(index)
			End If
			pageSetups(index) = value
		End Set
	End Property

	Private pageSetups() As Printing.PageSettings
End Class
