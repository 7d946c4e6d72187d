''' <summary>Buses follow their routes stop by stop.</summary>
Public Class RouteTests
    <Fact>
    Public Sub ABusDrivesToItsStopStandsWithDoorsOpenDepartsAfterWaitTimeAndGoesOn()
        Dim svc As New Service("TIMEBEFORESTART=1", "WAITTIME=4")
        Dim s = svc.Script
        svc.Host.PlacePlayer(New Vector3(290, -1560, 30))
        Dim bus As Vehicle = svc.DrivingBus(115, 5, 200)
        svc.RunUntil(Function() s.IsStopped(bus), 900)
        Assert.Equal(6, s.NextStationIndex(bus))
        Assert.True(bus.Position.DistanceTo(svc.Stop_(115, 5)) <= 13)
        ' The doors and the right indicator are checked 31 frames after the stop.
        svc.Host.RunFrames(31)
        Assert.True(bus.IsDoorOpen(VehicleDoor.FrontLeftDoor) And bus.RightIndicatorLightOn)
        Assert.True(s.IsStandingAtStop(bus))
        ' WAITTIME=4 comes to 4 * 30 = 120 frames here. The departure is accepted anywhere from 60
        ' to 150 frames after the doors open.
        Dim waited As Integer = svc.RunUntil(Function() Not s.IsStopped(bus), 900)
        Assert.InRange(waited, 4 * 30 - 60, 4 * 30 + 30)
        Assert.False(bus.RightIndicatorLightOn)
        ' The run on to stop 6 shows the index moving to 7 only at the next stop, not at
        ' departure.
        svc.RunUntil(Function() s.IsStopped(bus), 900)
        Assert.Equal(7, s.NextStationIndex(bus))
        Assert.True(bus.Position.DistanceTo(svc.Stop_(115, 6)) <= 13)
    End Sub

    ''' <summary>
    ''' Two pedestrians wait a few units from stop 5 while the player stands 40 units away.
    ''' </summary>
    <Fact>
    Public Sub WaitingPedestriansBoardAndMoveToInteriorSeatsBeforeTheBusLeaves()
        Dim svc As New Service("TIMEBEFORESTART=1", "WAITTIME=4")
        Dim s = svc.Script
        Dim stop5 As Vector3 = svc.Stop_(10, 5)
        svc.Host.PlacePlayer(stop5 + New Vector3(40, 0, 0))
        Dim waiting As Ped() = {svc.Host.AddPedestrian(stop5 + New Vector3(4, 2, 0)), svc.Host.AddPedestrian(stop5 + New Vector3(-3, 4, 0))}
        Dim bus As Vehicle = svc.DrivingBus(10, 5)
        svc.RunUntil(Function() s.IsStopped(bus), 900)
        svc.RunUntil(Function() Not s.IsStopped(bus), 900)
        ' Once the bus has left, both pedestrians must be in this bus. The three front passenger
        ' seats must also be free again, so the riders moved to interior seats before departure.
        Assert.All(waiting, Sub(p) Assert.True(p.IsInVehicle() AndAlso p.LastVehicle = bus))
        Assert.True(bus.IsSeatFree(VehicleSeat.RightRear) And bus.IsSeatFree(VehicleSeat.ExtraSeat1) And bus.IsSeatFree(VehicleSeat.LeftRear))
    End Sub

    <Fact>
    Public Sub AllRidersLeaveAtATerminal()
        Dim svc As New Service("TIMEBEFORESTART=1")
        Dim s = svc.Script
        Dim terminal As Vector3 = svc.Stop_(10, 9)
        svc.Host.PlacePlayer(terminal + New Vector3(60, 0, 0))
        Dim bus As Vehicle = svc.DrivingBus(10, 9)
        Dim riders As Ped() = {bus.CreateRandomPedOnSeat(VehicleSeat.ExtraSeat2), bus.CreateRandomPedOnSeat(VehicleSeat.ExtraSeat7), bus.CreateRandomPedOnSeat(VehicleSeat.ExtraSeat8)}
        svc.RunUntil(Function() s.IsStopped(bus), 900)
        ' Up to 300 frames are allowed after the stop for the bus to empty. Each rider must then
        ' still exist, be out of the vehicle and stand within 8 units of the bus.
        svc.RunUntil(Function() bus.PassengerCount = 0, 300)
        Assert.All(riders, Sub(p) Assert.True(Entity.Exists(p) And Not p.IsInVehicle() And p.Position.DistanceTo(bus.Position) < 8))
    End Sub

    <Fact>
    Public Sub ABusOnATrackInProblemTakesTheDetourWaypointsInOrder()
        Dim svc As New Service("TIMEBEFORESTART=1")
        Dim s = svc.Script
        svc.Host.PlacePlayer(New Vector3(-100, -1250, 30))
        Dim bus As Vehicle = svc.DrivingBus(10, 3, 300)
        Dim waypoints As Vector3() = {New Vector3(-94, -1345, 29), New Vector3(-95, -1163, 26), New Vector3(-86, -1121, 26)}
        Dim reached As Integer = 0
        svc.RunUntil(Function()
                         ' The counter moves on only when the bus comes within 13 units of the
                         ' next waypoint still expected. A bus that passes a later waypoint first
                         ' does not get it counted, so reaching 3 proves the order.
                         If reached < 3 AndAlso bus.Position.DistanceTo(waypoints(reached)) <= 13 Then reached += 1
                         Return s.IsStopped(bus)
                     End Function, 2400)
        Assert.Equal(3, reached)
        ' The detour ends at stop 3, after which the next index is 4.
        Assert.Equal(4, s.NextStationIndex(bus))
    End Sub

    ''' <summary>
    ''' The bus starts 100 units south of stop 5 while the player is far away. After 150 * 30 = 4500
    ''' frames it has still not stopped.
    ''' </summary>
    <Fact>
    Public Sub ABusOutOfViewIsMovedOntoItsStopAfterTheTimeout()
        Dim svc As New Service("TIMEBEFORESTART=1")
        Dim s = svc.Script
        svc.Host.PlacePlayer(New Vector3(200, -1000, 30))
        Dim bus As Vehicle = svc.DrivingBus(10, 5, 100)
        svc.Host.RunFrames(150 * 30)
        Assert.False(s.IsStopped(bus))
        ' Within the next 120 frames the bus is placed exactly on the stop, with the index moved
        ' on to 6 and no driver left.
        svc.RunUntil(Function() s.IsStopped(bus), 120)
        Assert.True(bus.Position = svc.Stop_(10, 5))
        Assert.Equal(6, s.NextStationIndex(bus))
        Assert.False(Entity.Exists(bus.Driver))
    End Sub

    <Fact>
    Public Sub ABusOutOfViewFarFromItsPlaceBehindTheFirstBusIsDeleted()
        Dim svc As New Service("TIMEBEFORESTART=1")
        Dim s = svc.Script
        svc.Host.PlacePlayer(New Vector3(-1500, -500, 30))
        svc.DrivingBus(14, 12, 400)
        ' Bus 2 of 2 belongs 11 stops behind the first bus, at stop 22; at stop 9 it is 9 stops ahead.
        s.Line14Bus2 = World.CreateVehicle(VehicleHash.Bus, svc.Stop_(14, 9))
        ' The index is set to 10 so that the second bus counts as heading on from stop 9.
        s.NextStationIndex(s.Line14Bus2) = 10
        svc.Host.RunFrames(61)
        Assert.False(Entity.Exists(s.Line14Bus2))
    End Sub
End Class
