''' <summary>Buses spawn at stops out of view in the player's zone.</summary>
Public Class SpawnTests
    ''' <summary>
    ''' Each bus must belong to a line in the player's zone and stand exactly on its current
    ''' station. It must be more than 250 units from the player but within the zone radius, with the
    ''' livery its line expects.
    ''' </summary>
    Private Shared Sub AssertPlacedInZone(svc As Service, buses As IEnumerable(Of Vehicle))
        Dim s = svc.Script
        For Each bus As Vehicle In buses
            Assert.True(s.IsLineInZone(s.Line(bus)), "line " & s.Line(bus))
            Assert.True(s.NextStation(s.CurrentStationIndex(bus), s.Line(bus)) = bus.Position)
            Assert.True(bus.Position.DistanceTo(svc.Player.Position) > 250)
            Assert.True(bus.Position.DistanceTo(svc.Player.Position) <= s.ZoneRadius(svc.Player))
            Assert.Equal(s.LiveryNumber(bus), bus.Livery)
        Next
    End Sub

    <Fact>
    Public Sub BusesOfTheLinesInTheZoneStandAtStopsOutOfViewAndAnotherZoneBringsOtherLines()
        Dim svc As New Service("TIMEBEFORESTART=1")
        svc.Host.PlacePlayer(New Vector3(200, -1000, 30))
        ' Nothing spawns in the first 60 frames. By frame 660 there must be buses of both models.
        svc.Host.RunFrames(60)
        Assert.Empty(svc.ServiceBuses())
        svc.Host.RunFrames(600)
        Dim first As Vehicle() = svc.ServiceBuses()
        Assert.NotEmpty(first)
        AssertPlacedInZone(svc, first)
        Assert.True(first.Any(Function(b) b.Model = "airbus") And first.Any(Function(b) b.Model = "bus"))

        svc.Host.PlacePlayer(New Vector3(-1500, -500, 30))
        svc.Host.RunFrames(600)
        Dim second As Vehicle() = svc.ServiceBuses().Except(first).ToArray()
        AssertPlacedInZone(svc, second)
        Dim zone12Only As Integer() = {233, 240, 534, 576}
        Assert.Contains(second, Function(b) zone12Only.Contains(svc.Script.Line(b)))
    End Sub

    <Fact>
    Public Sub AtNightWithWorkTimesOnlyTheNightBusesSpawnAfterTheStartPeriod()
        Dim svc As New Service("TIMEBEFORESTART=1", "WORKTIMES=True")
        svc.Host.PlacePlayer(New Vector3(200, -1000, 30))
        svc.Host.SetTime(3, 0)
        svc.Host.RunFrames(600)
        Assert.Contains(svc.ServiceBuses(), Function(b) svc.Script.Line(b) = 10)
        ' After another 18030 frames, any bus that should not be working remains only while it is
        ' in range.
        svc.Host.RunFrames(30 + 18000)
        Dim night As Vehicle() = svc.ServiceBuses()
        Assert.All(night, Sub(b) Assert.True(svc.Script.ShouldWork(b) Or svc.Script.IsInRange(b.Position)))
        Assert.Contains(night, Function(b) svc.Script.ShouldWork(b))
        svc.Host.PlacePlayer(New Vector3(-1500, -500, 30))
        svc.Host.RunFrames(1800)
        ' Every bus spawned in the new zone must be one that should work at this hour, and none of
        ' the listed lines may appear.
        Dim spawned As Vehicle() = svc.ServiceBuses().Except(night).ToArray()
        Assert.NotEmpty(spawned)
        Assert.All(spawned, Sub(b) Assert.True(svc.Script.ShouldWork(b)))
        Assert.DoesNotContain(spawned, Function(b) {10, 14, 16, 21, 217, 220, 250, 430, 432, 434, 436, 534, 576}.Contains(svc.Script.Line(b)))
    End Sub
End Class
