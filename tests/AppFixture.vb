Imports System.IO

''' <summary>
''' The program as MainApplication_Load leaves it behind the licence check: the main window, both
''' mode forms, the default preferences and the shipped tire database. All tests share it, one at
''' a time, because the program keeps its state in Singletons.
''' </summary>
Public Class AppFixture
    Public Shared ReadOnly TiresDir As String = Path.Combine(Path.GetDirectoryName(GetType(AppFixture).Assembly.Location), "Tires")
    Public ReadOnly Main As MainApplication

    Public Sub New()
        Main = New MainApplication
        Main.vehicleMode = New VehicleModeForm(New Size(1200, 900))
        Main.vehicleMode.MdiParent = Main
        Main.tireMode = New TireModeForm
        Main.tireMode.MdiParent = Main
        SettingsInstance().SetToDefaults()
        SettingsInstance().Update_Global()
        GetType(MainApplication).GetField("Initialized", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(Main, True)
        Tire_DB_Path = TiresDir
        Main.tireDB = TireDatabaseInstance
        Dim errmsg As String = ""
        If Not Main.tireDB.Read_Tire_Files(Tire_DB_Path, errmsg) Then Throw New InvalidOperationException(errmsg)
        Main.tireDB.tires = TireObject.StructureTireObjects(Main.tireDB.TireData)
        Main.tireMode.SetTireDatabase(Main.tireDB)
        Main.vehicleMode.SetTireDatabase(Main.tireDB)
        haveMultiplePSIs = Main.tireDB.Multiple_PSIs()
        If mySession Is Nothing Then mySession = New TireAnalyzer_Session
        Main.Switch_to_Tire_Mode()
    End Sub
End Class

<CollectionDefinition("App")>
Public Class AppCollection
    Implements ICollectionFixture(Of AppFixture)
End Class
