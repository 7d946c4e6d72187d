''' <summary>The player boards, pays and carries a bicycle.</summary>
Public Class RiderTests
    ''' <summary>
    ''' Holding Enter for a single frame is enough to make the player start walking to the standing
    ''' bus, and the check comes one frame later. Board then holds Enter for up to 400 frames until
    ''' the player is on the passenger seat.
    ''' </summary>
    <Fact>
    Public Sub PlayerHoldingEnterWalksToTheOpenBusAndTakesThePassengerSeat()
        Dim svc As New Service("TIMEBEFORESTART=1")
        Dim bus As Vehicle = svc.StandingBus(10, 5)
        svc.Host.Hold(GTA.Control.Enter, 1)
        svc.Host.RunFrame()
        Assert.True(svc.Player.GetVehicleIsTryingToEnter() = bus)
        svc.Board(bus)
        Assert.True(svc.Player.IsInVehicle())
    End Sub

    ''' <summary>
    ''' The movement key comes two frames into the walk. Over the following 300 frames the player
    ''' must neither finish entering nor be seated, so the walk is dropped rather than resumed.
    ''' </summary>
    <Fact>
    Public Sub AMovementKeyCancelsWalkingToTheBus()
        Dim svc As New Service("TIMEBEFORESTART=1")
        Dim bus As Vehicle = svc.StandingBus(10, 5)
        svc.Host.Hold(GTA.Control.Enter, 1)
        svc.Host.RunFrames(2)
        svc.Host.Hold(GTA.Control.MoveLeft, 1)
        svc.Host.RunFrames(300)
        Assert.False(svc.Player.IsGettingIntoAVehicle)
        Assert.False(svc.Player.IsInVehicle())
    End Sub

    <Theory>
    <InlineData(10, 5, 2)>
    <InlineData(430, 2, 3)>
    Public Sub TheFareIsChargedOncePerRide(line As Integer, index As Integer, fare As Integer)
        Dim svc As New Service("TIMEBEFORESTART=1")
        Dim bus As Vehicle = svc.StandingBus(line, index)
        svc.Board(bus)
        svc.Host.RunFrames(200)
        Assert.Equal(100 - fare, svc.Host.Player.Money)
        svc.Host.PlayerLeaveVehicle()
        svc.Host.RunFrames(2)
        svc.Player.SetIntoVehicle(bus, VehicleSeat.Passenger)
        svc.Host.RunFrames(2)
        Assert.Equal(100 - 2 * fare, svc.Host.Player.Money)
    End Sub

    ''' <summary>
    ''' The offset is the bicycle's distance from the bus centre: 6.6 when BIKEINSIDE is False and
    ''' 1.14 when it is True. Precision 1 compares to one decimal place.
    ''' </summary>
    <Theory>
    <InlineData(False, 6.6)>
    <InlineData(True, 1.14)>
    Public Sub TheLastBicycleRidesOnTheBusAndIsReleasedWhenThePlayerGetsOff(inside As Boolean, offset As Double)
        Dim svc As New Service("TIMEBEFORESTART=1", "BIKEINSIDE=" & inside)
        Dim stop5 As Vector3 = svc.Stop_(10, 5)
        Dim bike As Vehicle = svc.Host.PutPlayerOnBicycle(stop5 + New Vector3(7, 0, 0))
        Dim bus As Vehicle = svc.DrivingBus(10, 5)
        svc.Host.RunFrames(2)
        svc.Host.PlayerLeaveVehicle()
        svc.RunUntil(Function() bus.IsDoorOpen(VehicleDoor.FrontLeftDoor), 600)
        svc.Board(bus)
        svc.Host.RunFrame()
        Assert.Equal(offset, bike.Position.DistanceTo(bus.Position), 1)
        ' After the bus has driven more than 30 units from the stop, the same offset shows that
        ' the bicycle travels with the bus.
        svc.RunUntil(Function() bus.Position.DistanceTo(stop5) > 30, 900)
        Assert.Equal(offset, bike.Position.DistanceTo(bus.Position), 1)
        svc.Host.PlayerLeaveVehicle()
        svc.Host.RunFrame()
        ' The position just after getting off is recorded. The bicycle must then stay there and
        ' still be the player's last vehicle once the player is on a vehicle again.
        Dim left As Vector3 = bike.Position
        svc.RunUntil(Function() svc.Player.IsInVehicle(), 300)
        Assert.True(svc.Player.LastVehicle = bike)
        Assert.Equal(0, bike.Position.DistanceTo(left), 1)
    End Sub
End Class
