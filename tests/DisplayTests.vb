''' <summary>Stop names, the in-bus display and the station board.</summary>
Public Class DisplayTests
    <Fact>
    Public Sub StationNameIsTheSameForBothHalvesOfAPairAndEmptyAwayFromStops()
        ' A position near either half of a stop's pair gives the same name, and a point 300 above
        ' the origin lies by no stop and gets an empty name.
        Dim s As New LosSantosBusService2.LosSantosBusService2()
        Assert.Equal("Maze Bank Arena", s.StationName(New Vector3(-340, -1814, 23)))
        Assert.Equal("Maze Bank Arena", s.StationName(New Vector3(-300, -1843, 25)))
        Assert.Equal("Hayes Autos", s.StationName(New Vector3(310, -1693, 30)))
        Assert.Equal("Hayes Autos", s.StationName(New Vector3(289, -1682, 30)))
        Assert.Equal("", s.StationName(New Vector3(0, 0, 300)))
    End Sub

    <Fact>
    Public Sub TheInBusDisplayListsTheNextStopsAndBlinksTheStopWhileTheBusStands()
        Dim svc As New Service("TIMEBEFORESTART=1")
        Dim bus As Vehicle = svc.DrivingBus(10, 5, 500)
        svc.Player.SetIntoVehicle(bus, VehicleSeat.Passenger)
        svc.Host.RunFrames(300)
        ' Riding the bus for 300 frames draws nothing until the premium state is set, so the
        ' in-bus display depends on it.
        Assert.Empty(svc.Host.Drawn)
        svc.SetPremium()
        svc.Host.RunFrame()
        ' Draw order is the panel, the line number, the terminus, "Next Stop", then the coming
        ' stops with Alta first.
        Assert.Equal({"[panel 13,13 400x170]", "10", "Portola Dr", "Next Stop", "Alta", "Oeuvre Galaxy", "Vinewood Plaza", "Spanish Ave"}, svc.Host.Drawn)
        svc.RunUntil(Function() svc.Script.IsStandingAtStop(bus), 900)
        Dim shown As New List(Of Boolean)
        ' 90 frames are three seconds at the stub's 30 frames a second, long enough for Alta to be
        ' both shown and hidden while the bus stands, while the stop after it stays on screen
        ' throughout.
        For i As Integer = 1 To 90
            svc.Host.RunFrame()
            shown.Add(svc.Host.Drawn.Contains("Alta"))
            Assert.Contains("Oeuvre Galaxy", svc.Host.Drawn)
        Next
        Assert.Contains(True, shown)
        Assert.Contains(False, shown)
        svc.RunUntil(Function() Not svc.Script.IsStopped(bus), 900)
        ' Skip(4) passes over the panel, line number, terminus and "Next Stop", so once the bus
        ' leaves, Alta is gone, the rest move up one place and Portola Dr comes in last.
        Assert.Equal({"Oeuvre Galaxy", "Vinewood Plaza", "Spanish Ave", "Portola Dr"}, svc.Host.Drawn.Skip(4))
    End Sub

    <Fact>
    Public Sub TheDisplayKeyShowsTheBoardOfAServedStopAndHidesItAgain()
        Dim svc As New Service("TIMEBEFORESTART=1")
        svc.DrivingBus(10, 5, 500)
        svc.Host.PlacePlayer(svc.Stop_(10, 8) + New Vector3(5, 5, 0))
        svc.Host.RunFrames(300)
        ' The key does nothing visible before the premium state is set.
        svc.Press(GTA.Control.Context)
        Assert.Empty(svc.Host.Drawn)
        svc.SetPremium()
        svc.Host.RunFrame()
        Assert.Equal({"[panel 13,13 400x170]", "Spanish Ave", "10", "Portola Dr", "4 stops away"}, svc.Host.Drawn)
        svc.Host.PlacePlayer(svc.Stop_(10, 8) + New Vector3(50, 0, 0))
        svc.Host.RunFrame()
        Assert.Empty(svc.Host.Drawn)
        svc.Host.PlacePlayer(svc.Stop_(10, 8))
        ' Pressing the key again at the stop leaves nothing drawn.
        svc.Press(GTA.Control.Context)
        Assert.Empty(svc.Host.Drawn)
    End Sub

    <Fact>
    Public Sub TheBoardTurnsThroughTheLinesServingTheStopEvery150Ticks()
        Dim svc As New Service("TIMEBEFORESTART=1")
        svc.DrivingBus(10, 5, 500)
        svc.DrivingBus(2, 21, 500)
        svc.Host.PlacePlayer(svc.Stop_(10, 5))
        svc.SetPremium()
        svc.Host.RunFrames(300)
        svc.Press(GTA.Control.Context)
        Dim lines As New List(Of String)
        For i As Integer = 1 To 300
            svc.Host.RunFrame()
            ' Item 2 is the line number, after the panel and the station name; whenever it
            ' changes, Timer minus one must be a multiple of 150, so a change seen at Timer 151
            ' gives (151 - 1) Mod 150 = 0.
            If lines.Count > 0 AndAlso lines.Last() <> svc.Host.Drawn(2) Then
                Assert.Equal(0, (CInt(svc.Field("Timer")) - 1) Mod 150)
            End If
            lines.Add(svc.Host.Drawn(2))
        Next
        ' Sorting by length puts "10" before "2", so the order in which the lines were first seen
        ' does not matter.
        Assert.Equal({"10", "2"}, lines.Distinct().OrderByDescending(Function(l) l.Length))
    End Sub
End Class
