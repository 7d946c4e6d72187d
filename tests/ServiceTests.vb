Imports System.Windows.Forms

''' <summary>Settings, switching the service off and on, and stopping the script.</summary>
Public Class ServiceTests
    ''' <summary>
    ''' Enter is remapped to K. Holding the usual Enter control for 60 frames must neither board the
    ''' bus nor start boarding it.
    ''' </summary>
    <Fact>
    Public Sub CustomEnterKeyFromTheIniIsTheKeyThatBoards()
        Dim svc As New Service("TIMEBEFORESTART=1", "ENABLECUSTOMENTERKEY=True", "CUSTOMENTERKEY=K")
        Dim bus As Vehicle = svc.StandingBus(10, 5)
        svc.Host.Hold(GTA.Control.Enter, 60)
        svc.Host.RunFrames(60)
        Assert.False(svc.Player.IsInVehicle() Or svc.Player.IsGettingIntoAVehicle)
        ' Keys.K is cast to a Control so the host can hold the keyboard key like a control.
        ' Holding it boards within 400 frames.
        svc.Host.Hold(CType(Keys.K, GTA.Control), 400)
        svc.RunUntil(Function() bus.GetPedOnSeat(VehicleSeat.Passenger) = svc.Player, 400)
    End Sub

    <Fact>
    Public Sub NonNumericSpeedStopsLoadingAndTheHostAbortsTheScript()
        ' No TIMEBEFORESTART override is given here. A non-numeric SPEED alone must stop the
        ' script on its first frame.
        Dim svc As New Service("SPEED=fast")
        svc.Host.RunFrame()
        Assert.False(svc.Host.Running)
        ' The host records the InvalidCastException as its first error, and the SettingsLoaded
        ' field stays False.
        Assert.IsType(Of InvalidCastException)(svc.Host.Errors(0))
        Assert.False(CBool(svc.Field("SettingsLoaded")))
    End Sub

    <Fact>
    Public Sub F10RemovesTheServiceAndF10OrF11BringsItBack()
        Dim svc As New Service("TIMEBEFORESTART=1")
        Dim bus As Vehicle = svc.StandingBus(10, 5)
        Dim rider As Ped = bus.CreateRandomPedOnSeat(VehicleSeat.ExtraSeat2)
        Dim driver As Ped = bus.Driver
        ' After 300 frames more than one service bus must exist, so the service has added buses
        ' beside the test's own.
        svc.Host.RunFrames(300)
        Assert.True(svc.ServiceBuses().Length > 1)
        svc.Host.PressKey(Keys.F10)
        Assert.Equal("LSBS disabled", svc.Host.Subtitle)
        ' Disabling the service deletes its buses together with their driver and riders. Another
        ' 300 frames must spawn none.
        Assert.Empty(svc.ServiceBuses())
        Assert.False(Entity.Exists(driver) Or Entity.Exists(rider))
        svc.Host.RunFrames(300)
        Assert.Empty(svc.ServiceBuses())
        svc.Host.PressKey(Keys.F10)
        Assert.Equal("LSBS enabled", svc.Host.Subtitle)
        svc.RunUntil(Function() svc.ServiceBuses().Length > 0, 300)
        svc.Host.RunFrames(4)
        svc.Host.PressKey(Keys.F10)
        Assert.Equal("LSBS disabled", svc.Host.Subtitle)
        ' F11 also re-enables the service after an F10 has disabled it.
        svc.Host.PressKey(Keys.F11)
        Assert.Equal("LSBS enabled", svc.Host.Subtitle)
    End Sub

    <Fact>
    Public Sub AbortRemovesEveryBusInTheWorldWithItsOccupants()
        Dim svc As New Service("TIMEBEFORESTART=1")
        Dim bus As Vehicle = svc.StandingBus(10, 5)
        ' The stray Airbus sits far away and was never assigned to any line, yet Abort must still
        ' remove it.
        Dim stray As Vehicle = World.CreateVehicle(VehicleHash.Airbus, New Vector3(3000, 3000, 10))
        Dim occupants As New List(Of Ped) From {bus.Driver, bus.CreateRandomPedOnSeat(VehicleSeat.ExtraSeat3),
            stray.CreateRandomPedOnSeat(VehicleSeat.Driver), stray.CreateRandomPedOnSeat(VehicleSeat.LeftRear)}
        Dim bike As Vehicle = World.CreateVehicle(VehicleHash.Bmx, New Vector3(3000, 3010, 10))
        svc.Host.Abort()
        ' Every bus and airbus model goes, together with all four occupants. The BMX stays,
        ' because only those two models are removed.
        Assert.Empty(World.GetAllVehicles().Where(Function(v) v.Model = "bus" Or v.Model = "airbus"))
        Assert.DoesNotContain(occupants, Function(p) Entity.Exists(p))
        Assert.True(Entity.Exists(bike))
        Assert.False(svc.Host.Running)
    End Sub
End Class
