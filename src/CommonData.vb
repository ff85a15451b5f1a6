' Holds the tire analyzer's shared working data: a list of vehicle states with a current index,
' main and comparison tire slots each paired with a selected pressure index, per-slot mu arrays,
' overlay flags and the tire database. AddState, AddStates, RemoveState and ClearStates keep
' vehicleStates and overlayState as parallel lists. SetTire and SetCompTire grow tires with
' pressures, or compTires with compPressures, and widen both mu arrays. When the attached database
' raises UpdateEvent, the main tire slots are saved as TireRecord values, found again by tracking
' string and pressure, and DataChangedEvent is raised through the events container. Fields marked
' NonSerialized, including tires, pressures and the database, are not stored with the object.
Imports NorleLor.TireObject
Imports NorleLor.TireObject.TireCalculations
Imports NorleLor.Singletons

Imports System.Windows.Forms.Application
Imports System.Windows.Forms

''' <summary>
''' Object containing data common to the entire tire analyzer module
''' </summary>
<Serializable> Public Class CommonData

    ' These settings are not stored
    <NonSerialized> Public isPure As Boolean = True
    <NonSerialized> Public isLocal As Boolean = True

    ' List of vehicle states
    Public vehicleStates As ArrayList

    ' Current vehicle state
    Public currentStateIndex As Integer

    ' The current universal mu value (note this will reset to 1 every time it is 
    ' initialized to ensure existing files behave the same way as they always have)
    <NonSerialized> Public universalMu As Double = 1

    ' This holds our main tires for tire analyzer
    <NonSerialized> Public tires() As TireObject

    ' This holds our comp tires for tire analyzer
    <NonSerialized> Public compTires() As TireObject

    ' This holds the pressure indices for our main tires 
    <NonSerialized> Private pressures() As Integer

    ' This holds the pressure indices for our comp tires
    <NonSerialized> Private compPressures() As Integer

    ' This holds the global mu values for each pair of tires.
    <NonSerialized> Private global_mu() As Double

    ''' <summary>
    ''' The tire indices that stand for the front and rear axle: the left front and left rear.
    ''' </summary>
    Public Const _Front As Integer = 0
    Public Const _Rear As Integer = 2

    ' The local database
    <NonSerialized> Private tireDatabase As TireDatabase

    ''' <summary>
    ''' Per-slot mu read through the default tGlobalMu property, where a stored 0 reads as 1.
    ''' SetTire and SetCompTire both grow it, so a main slot and a comparison slot with the same
    ''' index share one entry.
    ''' </summary>
    <NonSerialized> Private tireGlobalMu() As Double

    ' Temporary variable that holds whether to operate in "Overlay Mode" (used by tire fitting to overlay
    ' with tire analyzer result). The assumption is that this tool has exclusive "ownership" of the overlayState
    Private overlayMode As Boolean = False

    ' List of whether the overlay state for each vehicle state
    Private overlayState As ArrayList

    ''' <summary>
    ''' OverlayModeChange is raised only from the IsOverlayMode setter. ForceRecreateGraphs is
    ''' raised there too, and also when an overlay flag changes while overlay mode is on.
    ''' </summary>
    Public Event OverlayModeChange As EventHandler
    Public Event ForceRecreateGraphs As EventHandler


    Public Property IsOverlayMode() As Boolean
        Get
            Return overlayMode

        End Get
        Set(ByVal value As Boolean)
            ' The events fire only on a real change, OverlayModeChange before ForceRecreateGraphs;
            ' setting the same value again does nothing.
            If overlayMode <> value Then
                overlayMode = value
                RaiseEvent OverlayModeChange(Me, Nothing)
                RaiseEvent ForceRecreateGraphs(Me, Nothing)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Reading past the end grows tireGlobalMu to index + 1 entries and returns 1, and a stored 0
    ''' is rewritten to 1 on read. For example, with 2 entries, reading index 4 leaves 5 entries and
    ''' returns 1; a later read of index 3 then stores and returns 1.
    ''' </summary>
    Default Public Property tGlobalMu(ByVal index As Integer) As Double
        Get
            If tireGlobalMu Is Nothing OrElse Not index < tireGlobalMu.Length Then
                ReDim Preserve tireGlobalMu(index)
                Return 1
            Else
                If tireGlobalMu(index) = 0 Then tireGlobalMu(index) = 1
                Return tireGlobalMu(index)
            End If
        End Get
        Set(ByVal Value As Double)
            ' Setting past the end first grows the array to index + 1 entries, keeping the
            ' existing values.
            If tireGlobalMu Is Nothing OrElse Not index < tireGlobalMu.Length Then
                ReDim Preserve tireGlobalMu(index)
            End If
            tireGlobalMu(index) = Value
        End Set
    End Property

    Public Property Overlay(ByVal index As Integer) As Boolean
        Get
            ' Out-of-range indexes and a missing list read as True, the same default that AddState
            ' and AddStates store for new states.
            If index >= 0 AndAlso Not overlayState Is Nothing AndAlso index < overlayState.Count Then
                Return overlayState(index)
            End If
            Return True
        End Get
        Set(ByVal Value As Boolean)
            If index >= 0 And index < overlayState.Count Then
                ' Writes are ignored unless overlay mode is on and the value differs. CBool is
                ' needed because ArrayList items are Object.
                If CBool(overlayState(index)) <> Value And IsOverlayMode Then
                    overlayState(index) = Value
                    RaiseEvent ForceRecreateGraphs(Me, Nothing)
                End If
            End If
        End Set
    End Property

    Public ReadOnly Property Tire_Database As TireDatabase
        Get
            Return tireDatabase
        End Get
    End Property

    Public ReadOnly Property StateCount As Integer
        Get
            Return vehicleStates.Count
        End Get
    End Property

    ''' <summary>
    ''' Reads the plot ranges from the shared settings instance, so they are not held in or
    ''' serialized with this object.
    ''' </summary>
    Public Property Ranges() As TirePlotRanges
        Get
            Return Singletons.SettingsInstance().plot_ranges
        End Get
        Set(ByVal value As TirePlotRanges)
        End Set
    End Property

    ''' <summary>
    ''' Appends a default state with a True overlay flag, which keeps overlayState the same length
    ''' as vehicleStates, and returns the new state's index: with 3 states already present it
    ''' returns 3.
    ''' </summary>
    Public Function AddState() As Integer
        Dim state As New StateVariables_Double()
        vehicleStates.Add(state)
        overlayState.Add(True)
        Return vehicleStates.Count - 1
    End Function

    ''' <summary>
    ''' Adds every item of range in order, plus one True overlay flag per item, so both lists grow
    ''' by range.Count.
    ''' </summary>
    Public Sub AddStates(ByRef range As ArrayList)
        vehicleStates.AddRange(range.ToArray)
        For i = 0 To range.Count - 1
            overlayState.Add(True)
        Next
    End Sub


    Public Sub RemoveState(ByVal index As Integer)
        ' Out-of-range indexes do nothing. currentStateIndex is left unchanged, so after the last
        ' state is removed it can equal the count, and GetCurrentState then returns Nothing.
        If index >= 0 And index < vehicleStates.Count Then
            vehicleStates.RemoveAt(index)
            If index < overlayState.Count Then
                overlayState.RemoveAt(index)
            End If
        End If
    End Sub

    Public Function GetState(ByVal index As Integer) As StateVariables_Double
        ' Index -1 means the current state; any other out-of-range index returns Nothing.
        If index >= 0 AndAlso index < vehicleStates.Count Then
            Return vehicleStates(index)
        ElseIf index = -1 Then
            Return GetCurrentState()
        Else
            Return Nothing
        End If
    End Function

    Public Function GetCurrentState() As StateVariables_Double
        ' Returns Nothing when there are no states or when currentStateIndex is at or past the
        ' end.
        If vehicleStates.Count > 0 And currentStateIndex < vehicleStates.Count Then
            Return vehicleStates(currentStateIndex)
        Else
            Return Nothing
        End If
    End Function

    Public Sub SetState(ByVal index As Integer)
        ' Out-of-range indexes are ignored, so the current index stays as it was.
        If index >= 0 AndAlso index < vehicleStates.Count Then
            currentStateIndex = index
        End If
    End Sub

    Public Sub ClearStates()
        ' Clears both parallel lists together and points the current index back at 0.
        vehicleStates.Clear()
        overlayState.Clear()
        currentStateIndex = 0
    End Sub

    ' Returns the number of tires available for comparison (the length of the results from
    ' GetCompTire()). This currently assumes all tires are the same length of pressures
    Public ReadOnly Property CompTireCount() As Integer
        Get
            If compTires Is Nothing Then
                Return 0
            Else
                Return compTires.GetLength(0)
            End If
        End Get
    End Property

    ' Returns the number of primary tires available for comparison (the length of the results from 
    ' GetTire()). This currently assumes all tires are the same length of pressures
    Public ReadOnly Property TireCount() As Integer
        Get
            If tires Is Nothing Then
                Return 0
            Else
                Return tires.GetLength(0)
            End If
        End Get
    End Property

    Public Function GetTire(ByVal index As Integer) As TA_Tire
        If index >= 0 AndAlso Not tires Is Nothing AndAlso index < tires.GetLength(0) Then
            If Not tires(index) Is Nothing Then
                ' The slot's TireObject is indexed by its stored pressure index, so each slot
                ' yields the tire data at one chosen pressure. SetTire grows pressures together
                ' with tires.
                Return tires(index).Items(pressures(index))
            Else
                Return Nothing
            End If
        Else
            Return Nothing
        End If
    End Function

    Public Function GetCompTire(ByVal index As Integer) As TA_Tire
        If index >= 0 AndAlso Not compTires Is Nothing AndAlso index < compTires.GetLength(0) Then
            If Not compTires(index) Is Nothing Then
                ' Same lookup as GetTire, over compTires and compPressures.
                Return compTires(index).Items(compPressures(index))
            Else
                Return Nothing
            End If
        Else
            Return Nothing
        End If
    End Function

    Public Function GetTireObject(ByVal index As Integer) As TireObject
        If index >= 0 AndAlso Not tires Is Nothing AndAlso index < tires.GetLength(0) Then
            ' Returns the whole TireObject for the slot, not the tire at its selected pressure.
            Return tires(index)
        Else
            Return Nothing
        End If
    End Function

    Public Function GetCompTireObject(ByVal index As Integer) As TireObject
        If index >= 0 AndAlso Not compTires Is Nothing AndAlso index < compTires.GetLength(0) Then
            Return compTires(index)
        Else
            Return Nothing
        End If
    End Function

    Public Function GetTirePressureIndex(ByVal index As Integer) As Integer
        ' Out-of-range indexes give 0, which is also a valid first pressure index.
        If index >= 0 AndAlso Not pressures Is Nothing AndAlso index < pressures.Length Then
            Return pressures(index)
        Else
            Return 0
        End If
    End Function

    Public Function GetCompTirePressureIndex(ByVal index As Integer) As Integer
        If index >= 0 AndAlso Not compPressures Is Nothing AndAlso index < compPressures.Length Then
            Return compPressures(index)
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Inside the current length the slot is overwritten. Past it, tires and pressures grow to
    ''' index + 1 entries, keeping existing ones, and any gaps stay Nothing and 0. For example, with
    ''' 2 slots, SetTire(4, t, 1) leaves 5 slots, with slots 2 and 3 empty.
    ''' </summary>
    Public Sub SetTire(ByVal index As Integer, ByRef tire As TireObject, ByVal pressureIndex As Integer)
        If index >= 0 AndAlso Not tires Is Nothing AndAlso index < tires.GetLength(0) Then
            tires(index) = tire
            pressures(index) = pressureIndex
        Else
            If index >= 0 Then
                ReDim Preserve tires(index)
                tires(index) = tire
                ReDim Preserve pressures(index)
                pressures(index) = pressureIndex
            End If
        End If
        ' Both mu arrays are widened to cover the slot, keeping their existing values, so GlobalMu
        ' and tGlobalMu have an entry for it.
        If global_mu Is Nothing OrElse Not index < global_mu.Length Then
            ReDim Preserve global_mu(index)
        End If
        If tireGlobalMu Is Nothing OrElse Not index < tireGlobalMu.Length Then
            ReDim Preserve tireGlobalMu(index)
        End If

    End Sub

    ''' <summary>
    ''' Mirrors SetTire for the comparison arrays. It widens the same global_mu and tireGlobalMu
    ''' arrays that the main slots use.
    ''' </summary>
    Public Sub SetCompTire(ByVal index As Integer, ByRef tire As TireObject, ByVal pressureIndex As Integer)
        If index >= 0 AndAlso Not compTires Is Nothing AndAlso index < compTires.GetLength(0) Then
            compTires(index) = tire
            compPressures(index) = pressureIndex
        Else
            If index >= 0 Then
                ReDim Preserve compTires(index)
                compTires(index) = tire
                ReDim Preserve compPressures(index)
                compPressures(index) = pressureIndex
            End If
        End If
        If global_mu Is Nothing OrElse Not index < global_mu.Length Then
            ReDim Preserve global_mu(index)
        End If
        If tireGlobalMu Is Nothing OrElse Not index < tireGlobalMu.Length Then
            ReDim Preserve tireGlobalMu(index)
        End If
    End Sub

    ' Return whether there is at least one tire defined
    Public ReadOnly Property HaveTires() As Boolean
        Get
            ' Empty slots, left by growing tires or by an unused record, are Nothing; this returns
            ' True at the first slot that is not.
            For i = 0 To TireCount - 1
                If Not tires(i) Is Nothing Then
                    Return True
                End If
            Next
            Return False
        End Get
    End Property


    ''' <summary>
    ''' Missing entries read as 0 here, unlike tGlobalMu, which reads them as 1.
    ''' </summary>
    Public Property GlobalMu(ByVal index As Integer) As Double
        Get
            If Not index < 0 AndAlso Not global_mu Is Nothing AndAlso index < global_mu.Length Then
                Return global_mu(index)
            Else
                Return 0
            End If
        End Get
        Set(ByVal Value As Double)
            ' Negative indexes are ignored. A larger index first grows global_mu to index + 1
            ' entries.
            If index >= 0 Then
                If global_mu Is Nothing OrElse Not index < global_mu.Length Then
                    ReDim Preserve global_mu(index)
                End If
                global_mu(index) = Value
            End If
        End Set
    End Property

    Sub New()
        vehicleStates = New ArrayList
        Dim db As New TireDatabase
        ' Going through SetTireDatabase attaches TireDbUpdated to the new database's UpdateEvent.
        Me.SetTireDatabase(db)
        overlayState = New ArrayList

        ' Default optimization gains. The other fields of vehicleInfo and optimizationData start
        ' at 0.
        optimizationData.gain.verticalLoad = 10
        optimizationData.gain.slipAngle = 0.25
        optimizationData.gain.camberAngle = 0.25

    End Sub

    <Serializable> Structure Vehicle_Info
        Dim vehicleWeight As Double
        Dim wheelbase As Double
        Dim agc As Double
        Dim rearTrack As Double
    End Structure

    Public vehicleInfo As Vehicle_Info


    <Serializable> Structure Optimization_Data
        <Serializable> Structure GainOpt
            Dim verticalLoad As Double
            Dim camberAngle As Double
            Dim slipAngle As Double
        End Structure
        Dim gain As GainOpt
    End Structure
    Public optimizationData As Optimization_Data

    ''' <summary>
    ''' Describes a main tire slot by its tracking string and inflation, so the slot can be found
    ''' again in a database after the TireObject instances change.
    ''' </summary>
    <Serializable> Structure TireRecord
        Dim used As Boolean
        Dim trackingString As String
        Dim pressure As Double
    End Structure

    Function GetTireRecords() As TireRecord()
        ' Builds one record per main slot; with no slots the array is empty. Empty slots get used
        ' = False and no tracking string.
        Dim records(TireCount - 1) As TireRecord
        For i = 0 To TireCount - 1
            Dim t As TA_Tire = Me.GetTire(i)

            If t Is Nothing Then
                records(i).used = False
            Else
                Dim t2 As TireObject = Me.GetTireObject(i)
                records(i).used = True
                records(i).trackingString = t2.TrackingString ' DON'T USE TA_TIRE. TrackingString
                records(i).pressure = t.Inflation
            End If
        Next
        Return records
    End Function

    ''' <summary>
    ''' Returns one message per used record that could not be restored, in the form "tracking @
    ''' pressure psi". With no database nothing is loaded and the list is empty.
    ''' </summary>
    Function SetTiresFromRecords(ByVal record() As TireRecord) As ArrayList
        Dim msgList As New ArrayList
        ' Load records

        If Not Tire_Database Is Nothing Then
            For i = 0 To record.Length - 1
                If record(i).used = True Then
                    Dim currentTireObj As TireObject = Tire_Database.GetByTrackingString(record(i).trackingString)
                    If Not currentTireObj Is Nothing Then
                        Dim currentTire As Integer
                        ' A slot is set only for a pressure exactly equal to the recorded one, and
                        ' only at the first match.
                        For currentTire = 0 To currentTireObj.PressuresCount - 1
                            If currentTireObj(currentTire) = record(i).pressure Then
                                SetTire(i, currentTireObj, currentTire)
                                Exit For
                            End If
                        Next
                        ' When a For loop runs to its end, the counter equals PressuresCount,
                        ' while Exit For leaves it at the match. This test therefore finds records
                        ' whose pressure was not found, and such a slot keeps what it held.
                        If currentTire = currentTireObj.PressuresCount Then
                            msgList.Add(record(i).trackingString & " @ " & record(i).pressure & " psi")
                        End If

                    Else
                        msgList.Add(record(i).trackingString & " @ " & record(i).pressure & " psi")
                    End If
                Else
                    ' Unused records clear the slot to Nothing with pressure index 0. Slots beyond
                    ' record.Length are not touched.
                    SetTire(i, Nothing, 0)
                End If
            Next
        End If
        Return msgList
    End Function

    ''' <summary>
    ''' References are shared with newData, not cloned. tireGlobalMu, universalMu and events keep
    ''' this object's values.
    ''' </summary>
    Sub SetTo(ByVal newData As CommonData)
        vehicleStates = newData.vehicleStates
        currentStateIndex = newData.currentStateIndex
        tires = newData.tires
        compTires = newData.compTires
        compPressures = newData.compPressures
        pressures = newData.pressures
        ' SetTireDatabase moves the UpdateEvent handler to the new database.
        If newData.tireDatabase Is Nothing Then tireDatabase = Nothing Else SetTireDatabase(newData.tireDatabase)
        overlayMode = newData.overlayMode
        overlayState = newData.overlayState
        vehicleInfo = newData.vehicleInfo
        optimizationData = newData.optimizationData
        global_mu = newData.global_mu
    End Sub

    ''' <summary>
    ''' Detaching from the old database first stops its updates from reaching this object. It also
    ''' keeps the handler from being attached twice when the same database is set again.
    ''' </summary>
    Sub SetTireDatabase(ByRef db As TireDatabase)
        If Not tireDatabase Is Nothing Then
            RemoveHandler tireDatabase.UpdateEvent, AddressOf TireDbUpdated
        End If
        tireDatabase = db
        AddHandler tireDatabase.UpdateEvent, AddressOf TireDbUpdated
    End Sub

    Private Sub TireDbUpdated(ByVal sender As TireDatabase)
        ' Updates from any database other than the current one are ignored.
        If sender Is tireDatabase Then
            ' Saving the slots as records and restoring them rebinds each main slot to the
            ' database's current TireObject with the same tracking string and pressure. The
            ' restore messages are discarded here.
            Dim records = GetTireRecords()
            SetTiresFromRecords(records)

            Me.RaiseDataChanged()
        End If
    End Sub

    ''' <summary>
    ''' Subscribers attach to DataChangedEvent on this container, which is NonSerialized.
    ''' </summary>
    <NonSerialized> Public events As New _cdataEventContainer
    Public Class _cdataEventContainer
        Event DataChangedEvent(ByVal sender As CommonData) ' Generalized Common Data changed event

        Sub Raise_DataChangedEvent(ByVal sender As CommonData)
            RaiseEvent DataChangedEvent(sender)
        End Sub
    End Class

    Sub RaiseDataChanged()
        ' Nothing is raised when events is Nothing.
        If Not events Is Nothing Then
            events.Raise_DataChangedEvent(Me)
        End If
    End Sub

End Class
