' Keeps a fleet of buses in named per-line slot fields and manages them: it creates vehicles into
' those slots, gathers the live ones into lists, places missing buses at stops near the player,
' replaces missing drivers and removes buses that are off rhythm or not part of the fleet.
' AddBuses snapshots every slot into Buses, and SpawnBuses walks that snapshot, refilling slots
' through SpawnBus, which hands the new vehicle back only through SpawnedBus. SetBusesList
' rebuilds WorkingBuses from the slots that hold an existing vehicle. FixDriverDespawn,
' DeleteNotInRithmeBuses and DeleteUnusedBuses all walk WorkingBuses, so SetBusesList must have
' run before any of them, or their For Each meets Nothing and throws. A bus deleted for being off
' rhythm leaves its slot empty, and SpawnBuses later puts it back at its rhythm position.
Imports GTA
Imports GTA.Math
Imports GTA.Native

Partial Public Class LosSantosBusService2
    Inherits Script

#Region "Variables"


    'Airport


    Public SpawnedBus As Vehicle

    ''' <summary>
    ''' Snapshot of every slot field taken by AddBuses, in slot order, including entries that are
    ''' Nothing or already deleted; SpawnBuses iterates it to find slots to refill.
    ''' </summary>
    Public Buses As List(Of Vehicle)
    ''' <summary>
    ''' Live buses of all three groups, in slot order, as of the last SetBusesList; a bus created
    ''' later is not in it until SetBusesList runs again, and DeleteUnusedBuses deletes any driven
    ''' bus or airbus that is not in it.
    ''' </summary>
    Public WorkingBuses As List(Of Vehicle)
    Public WorkingBuses1 As List(Of Vehicle)
    Public WorkingBuses2 As List(Of Vehicle)
    Public WorkingBuses3 As List(Of Vehicle)
#End Region
#Region "Functions and subs"
    ''' <summary>
    ''' Creates a fresh vehicle for the slot that bus equals, stores it in that slot field and in
    ''' SpawnedBus, and stops at the first match, checking slots in the same order AddBuses lists
    ''' them. The old vehicle in the slot is not deleted here, so callers pass a slot whose bus no
    ''' longer exists. If no slot matches, nothing is created and SpawnedBus keeps the vehicle from
    ''' the previous call.
    ''' </summary>
    Public Sub SpawnBus(ByVal bus As Vehicle, ByVal SpawnPosition As Vector3, ByVal Heading As Integer)
        ' Each check compares the argument with the slot's current field value, so a slot already
        ' refilled by an earlier call no longer matches its old vehicle.
        If bus = Line10Bus1 Then
            Line10Bus1 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line10Bus1
            Exit Sub
        End If
        If bus = Line10Bus2 Then
            Line10Bus2 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line10Bus2
            Exit Sub
        End If

        If bus = Line2Bus1 Then
            Line2Bus1 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line2Bus1
            Exit Sub
        End If
        If bus = Line2Bus2 Then
            Line2Bus2 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line2Bus2
            Exit Sub
        End If
        If bus = Line2Bus3 Then
            Line2Bus3 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line2Bus3
            Exit Sub
        End If

        If bus = Line4Bus1 Then
            Line4Bus1 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line4Bus1
            Exit Sub
        End If
        If bus = Line4Bus2 Then
            Line4Bus2 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line4Bus2
            Exit Sub
        End If
        If bus = Line4Bus3 Then
            Line4Bus3 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line4Bus3
            Exit Sub
        End If

        If bus = Line14Bus1 Then
            Line14Bus1 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line14Bus1
            Exit Sub
        End If
        If bus = Line14Bus2 Then
            Line14Bus2 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line14Bus2
            Exit Sub
        End If

        If bus = Line16Bus1 Then
            Line16Bus1 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line16Bus1
            Exit Sub
        End If
        If bus = Line16Bus2 Then
            Line16Bus2 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line16Bus2
            Exit Sub
        End If

        If bus = Line20Bus1 Then
            Line20Bus1 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line20Bus1
            Exit Sub
        End If
        If bus = Line20Bus2 Then
            Line20Bus2 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line20Bus2
            Exit Sub
        End If
        If bus = Line20Bus3 Then
            Line20Bus3 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line20Bus3
            Exit Sub
        End If
        If bus = Line20Bus4 Then
            Line20Bus4 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line20Bus4
            Exit Sub
        End If
        If bus = Line20Bus5 Then
            Line20Bus5 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line20Bus5
            Exit Sub
        End If
        If bus = Line20Bus6 Then
            Line20Bus6 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line20Bus6
            Exit Sub
        End If

        If bus = Line21Bus1 Then
            Line21Bus1 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line21Bus1
            Exit Sub
        End If

        If bus = Line30Bus1 Then
            Line30Bus1 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line30Bus1
            Exit Sub
        End If
        If bus = Line30Bus2 Then
            Line30Bus2 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line30Bus2
            Exit Sub
        End If
        If bus = Line30Bus3 Then
            Line30Bus3 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line30Bus3
            Exit Sub
        End If
        If bus = Line30Bus4 Then
            Line30Bus4 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line30Bus4
            Exit Sub
        End If

        If bus = Line33Bus1 Then
            Line33Bus1 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line33Bus1
            Exit Sub
        End If
        If bus = Line33Bus2 Then
            Line33Bus2 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line33Bus2
            Exit Sub
        End If
        If bus = Line33Bus3 Then
            Line33Bus3 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line33Bus3
            Exit Sub
        End If
        If bus = Line33Bus4 Then
            Line33Bus4 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line33Bus4
            Exit Sub
        End If
        If bus = Line33Bus5 Then
            Line33Bus5 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line33Bus5
            Exit Sub
        End If

        If bus = Line45Bus1 Then
            Line45Bus1 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line45Bus1
            Exit Sub
        End If
        If bus = Line45Bus2 Then
            Line45Bus2 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line45Bus2
            Exit Sub
        End If
        If bus = Line45Bus3 Then
            Line45Bus3 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line45Bus3
            Exit Sub
        End If
        If bus = Line45Bus4 Then
            Line45Bus4 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line45Bus4
            Exit Sub
        End If

        If bus = Line60Bus1 Then
            Line60Bus1 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line60Bus1
            Exit Sub
        End If
        If bus = Line60Bus2 Then
            Line60Bus2 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line60Bus2
            Exit Sub
        End If
        If bus = Line60Bus3 Then
            Line60Bus3 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line60Bus3
            Exit Sub
        End If

        If bus = Line115Bus1 Then
            Line115Bus1 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line115Bus1
            Exit Sub
        End If
        If bus = Line115Bus2 Then
            Line115Bus2 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line115Bus2
            Exit Sub
        End If

        If bus = Line204Bus1 Then
            Line204Bus1 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line204Bus1
            Exit Sub
        End If
        If bus = Line204Bus2 Then
            Line204Bus2 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line204Bus2
            Exit Sub
        End If
        If bus = Line204Bus3 Then
            Line204Bus3 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line204Bus3
            Exit Sub
        End If
        If bus = Line204Bus4 Then
            Line204Bus4 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line204Bus4
            Exit Sub
        End If

        If bus = Line217Bus1 Then
            Line217Bus1 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line217Bus1
            Exit Sub
        End If
        If bus = Line217Bus2 Then
            Line217Bus2 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line217Bus2
            Exit Sub
        End If

        If bus = Line220Bus1 Then
            Line220Bus1 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line220Bus1
            Exit Sub
        End If
        If bus = Line220Bus2 Then
            Line220Bus2 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line220Bus2
            Exit Sub
        End If

        If bus = Line233Bus1 Then
            Line233Bus1 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line233Bus1
            Exit Sub
        End If
        If bus = Line233Bus2 Then
            Line233Bus2 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line233Bus2
            Exit Sub
        End If
        If bus = Line233Bus3 Then
            Line233Bus3 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line233Bus3
            Exit Sub
        End If

        If bus = Line240Bus1 Then
            Line240Bus1 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line240Bus1
            Exit Sub
        End If

        If bus = Line250Bus1 Then
            Line250Bus1 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line250Bus1
            Exit Sub
        End If
        If bus = Line250Bus2 Then
            Line250Bus2 = World.CreateVehicle(VehicleHash.Bus, SpawnPosition, Heading)
            SpawnedBus = Line250Bus2
            Exit Sub
        End If

        'Airport
        If bus = Line430Bus1 Then
            ' Airport lines get the Airbus model; every other slot gets Bus, which is why
            ' DeleteUnusedBuses looks for both model names.
            Line430Bus1 = World.CreateVehicle(VehicleHash.Airbus, SpawnPosition, Heading)
            SpawnedBus = Line430Bus1
            Exit Sub
        End If

        If bus = Line432Bus1 Then
            Line432Bus1 = World.CreateVehicle(VehicleHash.Airbus, SpawnPosition, Heading)
            SpawnedBus = Line432Bus1
            Exit Sub
        End If

        If bus = Line434Bus1 Then
            Line434Bus1 = World.CreateVehicle(VehicleHash.Airbus, SpawnPosition, Heading)
            SpawnedBus = Line434Bus1
            Exit Sub
        End If

        If bus = Line436Bus1 Then
            Line436Bus1 = World.CreateVehicle(VehicleHash.Airbus, SpawnPosition, Heading)
            SpawnedBus = Line436Bus1
            Exit Sub
        End If
        If bus = Line534Bus1 Then
            Line534Bus1 = World.CreateVehicle(VehicleHash.Airbus, SpawnPosition, Heading)
            SpawnedBus = Line534Bus1
            Exit Sub
        End If
        If bus = Line576Bus1 Then
            Line576Bus1 = World.CreateVehicle(VehicleHash.Airbus, SpawnPosition, Heading)
            SpawnedBus = Line576Bus1
            Exit Sub
        End If

    End Sub

    ' Toggle Blinker
    Public Sub ToggleBlinker(ByVal Bus As Vehicle, ByVal state As Boolean)
        ' Only the right indicator is set: True turns it on and False turns it off, and the left
        ' indicator is left as it is.
        Bus.RightIndicatorLightOn = state


    End Sub


    'Stop Ped Flee
    Public Sub StopPedFlee(ByVal targetPed As Ped)
        ' Blocking non-temporary events keeps the ped from reacting to what happens around it, so
        ' a driver stays on its route instead of responding to events in the world.
        Native.Function.Call(Hash.SET_BLOCKING_OF_NON_TEMPORARY_EVENTS, targetPed, True)
        ' Zero flee attributes are written; the combat attribute after it is set to 1 as a raw
        ' attribute number.
        Native.Function.Call(Hash.SET_PED_FLEE_ATTRIBUTES, targetPed, 0, 0)
        Native.Function.Call(Hash.SET_PED_COMBAT_ATTRIBUTES, targetPed, 17, 1)

    End Sub


    ''' <summary>
    ''' Rebuilds Buses from the slot fields as they are at this moment; the list holds the field
    ''' values, so a later SpawnBus that reassigns a field does not change the entry here until
    ''' AddBuses runs again.
    ''' </summary>
    Public Sub AddBuses()
        Dim list = New List(Of Vehicle)()
        list.Add(Line10Bus1)
        list.Add(Line10Bus2)

        list.Add(Line2Bus1)
        list.Add(Line2Bus2)
        list.Add(Line2Bus3)

        list.Add(Line4Bus1)
        list.Add(Line4Bus2)
        list.Add(Line4Bus3)

        list.Add(Line14Bus1)
        list.Add(Line14Bus2)

        list.Add(Line16Bus1)
        list.Add(Line16Bus2)

        list.Add(Line20Bus1)
        list.Add(Line20Bus2)
        list.Add(Line20Bus3)
        list.Add(Line20Bus4)
        list.Add(Line20Bus5)
        list.Add(Line20Bus6)
        list.Add(Line21Bus1)

        list.Add(Line30Bus1)
        list.Add(Line30Bus2)
        list.Add(Line30Bus3)
        list.Add(Line30Bus4)

        list.Add(Line33Bus1)
        list.Add(Line33Bus2)
        list.Add(Line33Bus3)
        list.Add(Line33Bus4)
        list.Add(Line33Bus5)

        list.Add(Line45Bus1)
        list.Add(Line45Bus2)
        list.Add(Line45Bus3)
        list.Add(Line45Bus4)

        list.Add(Line60Bus1)
        list.Add(Line60Bus2)
        list.Add(Line60Bus3)

        list.Add(Line115Bus1)
        list.Add(Line115Bus2)

        list.Add(Line204Bus1)
        list.Add(Line204Bus2)
        list.Add(Line204Bus3)
        list.Add(Line204Bus4)

        list.Add(Line217Bus1)
        list.Add(Line217Bus2)

        list.Add(Line220Bus1)
        list.Add(Line220Bus2)

        list.Add(Line233Bus1)
        list.Add(Line233Bus2)
        list.Add(Line233Bus3)

        list.Add(Line240Bus1)

        list.Add(Line250Bus1)
        list.Add(Line250Bus2)


        'Airport
        list.Add(Line430Bus1)
        list.Add(Line432Bus1)
        list.Add(Line434Bus1)
        list.Add(Line436Bus1)
        list.Add(Line534Bus1)
        list.Add(Line576Bus1)


        ' Buses is replaced by the new list rather than appended to, so calling AddBuses again
        ' never doubles the entries.
        Buses = list

    End Sub
    ''' <summary>
    ''' Sorts the slots that hold an existing vehicle into three group lists and joins them into
    ''' WorkingBuses, dropping slots that are Nothing or whose vehicle was deleted.
    ''' </summary>
    Public Sub SetBusesList()

        Dim list4 As New List(Of Vehicle)
        Dim list1 As New List(Of Vehicle)
        Dim list2 As New List(Of Vehicle)
        Dim list3 As New List(Of Vehicle)
        ' Entity.Exists is false both for Nothing and for a deleted vehicle, so each group list
        ' keeps only live buses, in slot order.
        If Entity.Exists(Line10Bus1) Then
            list1.Add(Line10Bus1)
        End If
        If Entity.Exists(Line10Bus2) Then
            list1.Add(Line10Bus2)
        End If

        If Entity.Exists(Line2Bus1) Then
            list1.Add(Line2Bus1)
        End If
        If Entity.Exists(Line2Bus2) Then
            list1.Add(Line2Bus2)
        End If
        If Entity.Exists(Line2Bus3) Then
            list1.Add(Line2Bus3)
        End If
        If Entity.Exists(Line4Bus1) Then
            list1.Add(Line4Bus1)
        End If
        If Entity.Exists(Line4Bus2) Then
            list1.Add(Line4Bus2)
        End If
        If Entity.Exists(Line4Bus3) Then
            list1.Add(Line4Bus3)
        End If
        If Entity.Exists(Line14Bus1) Then
            list1.Add(Line14Bus1)
        End If
        If Entity.Exists(Line14Bus2) Then
            list1.Add(Line14Bus2)
        End If
        If Entity.Exists(Line16Bus1) Then
            list1.Add(Line16Bus1)
        End If
        If Entity.Exists(Line16Bus2) Then
            list1.Add(Line16Bus2)
        End If
        If Entity.Exists(Line20Bus1) Then
            list1.Add(Line20Bus1)
        End If
        If Entity.Exists(Line20Bus2) Then
            list1.Add(Line20Bus2)
        End If
        If Entity.Exists(Line20Bus3) Then
            list1.Add(Line20Bus3)
        End If
        If Entity.Exists(Line20Bus4) Then
            list1.Add(Line20Bus4)
        End If
        If Entity.Exists(Line20Bus5) Then
            list1.Add(Line20Bus5)
        End If
        If Entity.Exists(Line20Bus6) Then
            list1.Add(Line20Bus6)
        End If
        If Entity.Exists(Line21Bus1) Then
            list1.Add(Line21Bus1)
        End If


        ' Each group list is assigned as soon as it is filled, and all three lists are new on
        ' every call, so no bus from an earlier call survives in them.
        WorkingBuses1 = list1

        If Entity.Exists(Line30Bus1) Then
            list2.Add(Line30Bus1)
        End If
        If Entity.Exists(Line30Bus2) Then
            list2.Add(Line30Bus2)
        End If
        If Entity.Exists(Line30Bus3) Then
            list2.Add(Line30Bus3)
        End If
        If Entity.Exists(Line30Bus4) Then
            list2.Add(Line30Bus4)
        End If
        If Entity.Exists(Line33Bus1) Then
            list2.Add(Line33Bus1)
        End If
        If Entity.Exists(Line33Bus2) Then
            list2.Add(Line33Bus2)
        End If
        If Entity.Exists(Line33Bus3) Then
            list2.Add(Line33Bus3)
        End If
        If Entity.Exists(Line33Bus4) Then
            list2.Add(Line33Bus4)
        End If
        If Entity.Exists(Line33Bus5) Then
            list2.Add(Line33Bus5)
        End If
        If Entity.Exists(Line45Bus1) Then
            list2.Add(Line45Bus1)
        End If
        If Entity.Exists(Line45Bus2) Then
            list2.Add(Line45Bus2)
        End If
        If Entity.Exists(Line45Bus3) Then
            list2.Add(Line45Bus3)
        End If
        If Entity.Exists(Line45Bus4) Then
            list2.Add(Line45Bus4)
        End If
        If Entity.Exists(Line60Bus1) Then
            list2.Add(Line60Bus1)
        End If
        If Entity.Exists(Line60Bus2) Then
            list2.Add(Line60Bus2)
        End If
        If Entity.Exists(Line60Bus3) Then
            list2.Add(Line60Bus3)
        End If
        If Entity.Exists(Line115Bus1) Then
            list2.Add(Line115Bus1)
        End If
        If Entity.Exists(Line115Bus2) Then
            list2.Add(Line115Bus2)
        End If


        WorkingBuses2 = list2

        If Entity.Exists(Line204Bus1) Then
            list3.Add(Line204Bus1)
        End If
        If Entity.Exists(Line204Bus2) Then
            list3.Add(Line204Bus2)
        End If
        If Entity.Exists(Line204Bus3) Then
            list3.Add(Line204Bus3)
        End If
        If Entity.Exists(Line204Bus4) Then
            list3.Add(Line204Bus4)
        End If

        If Entity.Exists(Line217Bus1) Then
            list3.Add(Line217Bus1)
        End If
        If Entity.Exists(Line217Bus2) Then
            list3.Add(Line217Bus2)
        End If

        If Entity.Exists(Line220Bus1) Then
            list3.Add(Line220Bus1)
        End If
        If Entity.Exists(Line220Bus2) Then
            list3.Add(Line220Bus2)
        End If

        If Entity.Exists(Line233Bus1) Then
            list3.Add(Line233Bus1)
        End If
        If Entity.Exists(Line233Bus2) Then
            list3.Add(Line233Bus2)
        End If
        If Entity.Exists(Line233Bus3) Then
            list3.Add(Line233Bus3)
        End If

        If Entity.Exists(Line240Bus1) Then
            list3.Add(Line240Bus1)
        End If

        If Entity.Exists(Line250Bus1) Then
            list3.Add(Line250Bus1)
        End If
        If Entity.Exists(Line250Bus2) Then
            list3.Add(Line250Bus2)
        End If

        'Airport
        If Entity.Exists(Line430Bus1) Then
            list3.Add(Line430Bus1)
        End If
        If Entity.Exists(Line432Bus1) Then
            list3.Add(Line432Bus1)
        End If
        If Entity.Exists(Line434Bus1) Then
            list3.Add(Line434Bus1)
        End If
        If Entity.Exists(Line436Bus1) Then
            list3.Add(Line436Bus1)
        End If
        If Entity.Exists(Line534Bus1) Then
            list3.Add(Line534Bus1)
        End If
        If Entity.Exists(Line576Bus1) Then
            list3.Add(Line576Bus1)
        End If

        WorkingBuses3 = list3

        ' WorkingBuses is group 1, then group 2, then group 3, so it keeps the overall slot order
        ' that AddBuses and SpawnBus also use.
        If Not WorkingBuses1 Is Nothing Then
            For Each item As Vehicle In WorkingBuses1
                list4.Add(item)
            Next
        End If

        If Not WorkingBuses2 Is Nothing Then

            For Each item As Vehicle In WorkingBuses2
                list4.Add(item)
            Next

        End If

        If Not WorkingBuses3 Is Nothing Then

            For Each item As Vehicle In WorkingBuses3
                list4.Add(item)
            Next

        End If


        WorkingBuses = list4

    End Sub


    ''' <summary>
    ''' Gives a new driver to each live working bus whose driver seat is empty while IsInRange holds
    ''' for its position, then sends it on toward its next stop or hands it to FixTrack.
    ''' </summary>
    Public Sub FixDriverDespawn()
        For Each bus As Vehicle In WorkingBuses
            If Entity.Exists(bus) Then
                ' A bus whose driver seat is taken, or that lies outside IsInRange, is left alone,
                ' so a driverless bus stays driverless until it comes within range.
                If bus.IsSeatFree(VehicleSeat.Driver) And IsInRange(bus.Position) Then
                    Dim driverPed As Ped
                    driverPed = Driver(bus)

                    ' The ped is created at origin and warped straight into the driver seat, so
                    ' where it is created does not matter; the model is given as a raw hash
                    ' number.
                    driverPed = World.CreatePed(CType(411102470, PedHash), origin, 20)
                    driverPed.SetIntoVehicle(bus, VehicleSeat.Driver)
                    ' The driver cannot be dragged out and keeps its task, and StopPedFlee then
                    ' stops it from reacting to events, so the new driver stays seated and keeps
                    ' driving.
                    driverPed.CanBeDraggedOutOfVehicle = False
                    driverPed.AlwaysKeepTask = True
                    StopPedFlee(driverPed)
                    ' The drive task is given only while the track toward the next stop is not
                    ' flagged by IsTrackInProblem; IsTasked is set before the task so other code
                    ' sees the bus as already driving.
                    If Not IsTrackInProblem(NextStationIndex(bus), Line(bus)) Then
                        IsTasked(bus) = True
                        ' The task targets the next stop of this bus's line at NextStationIndex,
                        ' using the shared Radius, Speed and DrivingStyle.
                        bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(bus, NextStation(NextStationIndex(bus), Line(bus)), Radius, Speed, DrivingStyle)
                    End If
                    ' A flagged track goes to FixTrack instead of a direct drive task.
                    If IsTrackInProblem(NextStationIndex(bus), Line(bus)) Then
                        FixTrack(bus)
                    End If
                End If
            End If

        Next


    End Sub

    ''' <summary>
    ''' Deletes working buses, along with their occupants, that have drifted too far from their
    ''' place in the line's rhythm behind the line's first bus; SpawnBuses later refills the emptied
    ''' slot at the rhythm position.
    ''' </summary>
    Public Sub DeleteNotInRithmeBuses()
        For Each bus As Vehicle In WorkingBuses
            If Entity.Exists(bus) Then
                ' The first bus of a line sets the rhythm and is never removed here, and only
                ' buses for which IsInRange is false are judged.
                If Not bus Is FirstBus(Line(bus)) And Not IsInRange(bus.Position) Then
                    ' A bus whose current stop is the terminal is not judged, so buses waiting at
                    ' the end of the route are kept.
                    If Not IsTerminal(CurrentStationIndex(bus), Line(bus)) Then
                        Dim Gap As Integer
                        Dim ExpectedStationIndex As Integer
                        ' Bus k should run (k - 1) shares of the route behind the first bus, each
                        ' share being TerminalStationIndex / MaxBusNumber stops. With the first
                        ' bus heading to index 5, terminal 20, four buses and k = 3: 4 + 2 * 5 =
                        ' 14. The division gives a Double, and storing it in an Integer rounds to
                        ' the nearest whole number, ties to even: with three buses a share is
                        ' 6.67, so 4 + 6.67 becomes 11.
                        ExpectedStationIndex = (NextStationIndex(FirstBus(Line(bus))) - 1 + ((Number(bus) - 1) * (TerminalStationIndex(Line(bus)) / MaxBusNumber(Line(bus)))))

                        ' Wraps an expected index past the terminal back onto the route once: with
                        ' the first bus heading to 15, the example above gives 14 + 10 = 24, which
                        ' becomes 4.
                        If ExpectedStationIndex > TerminalStationIndex(Line(bus)) Then
                            ExpectedStationIndex = ExpectedStationIndex - TerminalStationIndex(Line(bus))
                        End If
                        ' A positive gap means the bus is behind where it should be and a negative
                        ' gap means it is ahead. Expected 14 with the bus at index 12 gives a gap
                        ' of 2.
                        Gap = ExpectedStationIndex - CurrentStationIndex(bus)
                        ' A gap larger than half the route is folded round the route: with terminal
                        ' index 20, a gap of 14 becomes 14 - 20 = -6. Negative gaps are not folded.
                        If Gap > (TerminalStationIndex(Line(bus)) / 2) Then
                            Gap = Gap - TerminalStationIndex(Line(bus))
                        End If

                        ' DefaultDifference is the tolerance in stops in either direction. If it
                        ' were 3, a gap of 2 would keep the bus and a folded gap of -6 would
                        ' delete it.
                        If Gap > DefaultDifference Or Gap < -DefaultDifference Then


                            ' Occupants are deleted one by one before the bus itself.
                            For Each passenger As Ped In bus.Passengers
                                passenger.Delete()

                            Next
                            ' The driver seat is checked first because a driver may already have
                            ' despawned; GetPedOnSeat on a free seat would give no ped to delete.
                            If Not bus.IsSeatFree(VehicleSeat.Driver) Then bus.GetPedOnSeat(VehicleSeat.Driver).Delete()
                            bus.Delete()
                        End If
                    End If


                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Removes every bus or airbus near the player that has an AI driver but is not in
    ''' WorkingBuses, together with its passengers and driver.
    ''' </summary>
    Public Sub DeleteUnusedBuses()
        Dim NearbyVehicles() As Vehicle
        ' Only vehicles within VisionDistance of the player character are scanned, so buses
        ' farther away are never touched.
        NearbyVehicles = GTA.World.GetNearbyVehicles(GTA.Game.Player.Character.Position, VisionDistance)
        For Each bus As Vehicle In NearbyVehicles
            ' The Model is compared with the model names, which covers both vehicle types SpawnBus
            ' creates; a bus with no driver is skipped, so a driverless bus is never deleted here.
            If (bus.Model = "bus" Or bus.Model = "airbus") And Not bus.IsSeatFree(VehicleSeat.Driver) Then
                ' A bus driven by the player is never deleted.
                If bus.GetPedOnSeat(VehicleSeat.Driver) <> Game.Player.Character Then
                    Dim isStray As Boolean
                    isStray = True
                    ' Membership in WorkingBuses is the only test, so a newly spawned fleet bus
                    ' with a driver counts as stray until SetBusesList has added it.
                    If WorkingBuses.Contains(bus) Then
                        isStray = False
                    End If
                    If isStray = True Then
                        For Each passenger As Ped In bus.Passengers
                            passenger.Delete()

                        Next
                        ' The driver seat is known to be occupied from the check above, so the
                        ' driver can be deleted directly.
                        bus.GetPedOnSeat(VehicleSeat.Driver).Delete()
                        bus.Delete()
                    End If
                End If

            End If

        Next


    End Sub


#End Region
    ''' <summary>
    ''' Refills the bus slots that hold no existing bus, from the Buses snapshot of AddBuses. A new
    ''' bus is created at origin and then placed on a stop out of view in the player's zone, as if
    ''' it had just arrived there. One that cannot be placed now is deleted again and tried at a
    ''' later refresh. Its driver comes from FixDriverDespawn once it is in range.
    ''' </summary>
    Public Sub SpawnBuses()
        ' Live buses are counted first so that, together with the increment after each placement,
        ' the number of buses never passes MaxSpawnedBuses for slots that held a bus before.
        Dim SpawnedCount As Integer = 0
        For Each bus As Vehicle In Buses
            If Entity.Exists(bus) Then
                SpawnedCount = SpawnedCount + 1
            End If
        Next
        ' Each entry of Buses is a slot's value at the last AddBuses, so a missing entry stands
        ' for a slot still to fill.
        For Each bus As Vehicle In Buses
            If Not Entity.Exists(bus) Then
                ' An empty slot (Nothing) is always tried. A slot that held a bus before is refilled
                ' only while its line serves the player's zone and works now.
                If bus Is Nothing OrElse (IsLineInZone(Line(bus)) And ShouldWork(bus) And SpawnedCount < MaxSpawnedBuses) Then
                    ' Nothing matches the earliest empty slot in SpawnBus's order, which is the
                    ' order of Buses, so each empty entry fills one slot.
                    SpawnBus(bus, origin, 0)
                    ' SpawnBus reports the created vehicle only through SpawnedBus, so it is read
                    ' at once, before any other spawn replaces it.
                    Dim NewBus As Vehicle = SpawnedBus
                    Dim StationIndex As Integer
                    ' The first bus of a line, or any bus whose line has no existing first bus,
                    ' takes a free spawn stop from FreeNextSpawnStationIndex, because there is no
                    ' rhythm to follow.
                    If Number(NewBus) = 1 Or Not Entity.Exists(FirstBus(Line(NewBus))) Then
                        StationIndex = FreeNextSpawnStationIndex(Line(NewBus))
                    Else
                        ' The slot's place in rhythm behind the first bus, as DeleteNotInRithmeBuses
                        ' reckons it.
                        StationIndex = (NextStationIndex(FirstBus(Line(NewBus))) - 1 + ((Number(NewBus) - 1) * (TerminalStationIndex(Line(NewBus)) / MaxBusNumber(Line(NewBus)))))
                        ' Same single wrap as in DeleteNotInRithmeBuses: with the first bus
                        ' heading to 18, terminal 20, four buses and bus 2, 17 + 5 = 22 becomes 2.
                        If StationIndex > TerminalStationIndex(Line(NewBus)) Then
                            StationIndex = StationIndex - TerminalStationIndex(Line(NewBus))
                        End If
                    End If
                    ' Station is the coordinate of the chosen stop, used both for the checks below
                    ' and as the new position.
                    Dim Station As Vector3 = NextStation(StationIndex, Line(NewBus))
                    ' Placement is refused when the line no longer serves the zone or should not
                    ' work now, when IsInRange holds at the stop, or when the stop lies beyond
                    ' ZoneRadius of the player. Because this is checked after creation, a refused
                    ' bus is deleted at once and its slot stays empty.
                    If Not IsLineInZone(Line(NewBus)) Or Not ShouldWork(NewBus) Or IsInRange(Station) Or Station.DistanceTo(Game.Player.Character.Position) > ZoneRadius(Game.Player.Character) Then
                        NewBus.Delete()
                    Else
                        ' The bus is moved from origin onto the stop, turned to the road heading
                        ' there and given its line's livery.
                        NewBus.Position = Station
                        NewBus.Heading = StationHeading(Station)
                        NewBus.Livery = LiveryNumber(NewBus)
                        ' The next stop after the terminal is index 0, the start of the route:
                        ' with terminal 20, stop 20 gives 0 and stop 7 gives 8.
                        If StationIndex >= TerminalStationIndex(Line(NewBus)) Then
                            NextStationIndex(NewBus) = 0
                        Else
                            NextStationIndex(NewBus) = StationIndex + 1
                        End If
                        ' The bus starts as stopped and untasked, with its interval, exit count,
                        ' timer and boarding state cleared, so it behaves as if it had just halted
                        ' at this stop.
                        IsStopped(NewBus) = True
                        IsTasked(NewBus) = False
                        LastTaskedFixIndex(NewBus) = 0
                        Interval(NewBus) = 0
                        ExitNumber(NewBus) = 0
                        TimerSet(NewBus) = 0
                        ClientsEntering(NewBus) = False
                        ' Counted only after a successful placement, so refused and deleted buses
                        ' do not use up the MaxSpawnedBuses allowance.
                        SpawnedCount = SpawnedCount + 1
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' The heading in degrees of the road at a stop, asked of the game's closest vehicle node.
    ''' </summary>
    Public Function StationHeading(ByVal Station As Vector3) As Single
        ' The native writes both the node position and its heading into output arguments; only the
        ' heading is read.
        Dim NodePosition As New OutputArgument()
        Dim NodeHeading As New OutputArgument()
        Native.Function.Call(Hash.GET_CLOSEST_VEHICLE_NODE_WITH_HEADING, Station.X, Station.Y, Station.Z, NodePosition, NodeHeading, 1, 3.0F, 0)
        ' The heading is returned as a Single in degrees and is used by SpawnBuses to line a new
        ' bus up with the road at its stop.
        Return NodeHeading.GetResult(Of Single)()
    End Function
End Class
