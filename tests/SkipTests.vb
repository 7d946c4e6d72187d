''' <summary>A rider skips waiting or skips ahead.</summary>
Public Class SkipTests
    ''' <summary>
    ''' The G key is cast to a Control so that Press and Hold can send it the same way as game
    ''' controls.
    ''' </summary>
    Private Shared ReadOnly G As GTA.Control = CType(System.Windows.Forms.Keys.G, GTA.Control)

    ''' <summary>The player rides a line 10 bus driving to the stop, and the skip hint is up.</summary>
    Private Shared Function Riding(svc As Service, index As Integer) As Vehicle
        ' The bus starts 500 units south so that it is still driving when the skip hint appears,
        ' which may take up to 600 frames.
        Dim bus As Vehicle = svc.DrivingBus(10, index, 500)
        svc.Player.SetIntoVehicle(bus, VehicleSeat.Passenger)
        svc.RunUntil(Function() svc.Host.HelpText.StartsWith("Press G to skip to"), 600)
        Return bus
    End Function

    <Fact>
    Public Sub TheSkipKeyMakesAStandingBusLeaveAtTheNextRefreshWithRidersStillToGetOff()
        Dim svc As New Service("TIMEBEFORESTART=1")
        ' The standing bus at terminal stop 9 carries 10 riders, so the skip must not wait for
        ' them to get off.
        Dim bus As Vehicle = svc.StandingBus(10, 9, 10)
        svc.Player.SetIntoVehicle(bus, VehicleSeat.Passenger)
        svc.Host.RunFrame()
        Assert.Equal("Press G to skip waiting", svc.Host.HelpText)
        svc.Press(G)
        ' The bus leaves within 30 frames of the press, while more than one passenger is still
        ' aboard.
        svc.RunUntil(Function() Not svc.Script.IsStopped(bus), 30)
        Assert.True(bus.PassengerCount > 1)
    End Sub

    <Fact>
    Public Sub TheSkipKeyPutsTheBusOnTheStopChosenWithTheArrows()
        Dim svc As New Service("TIMEBEFORESTART=1")
        Dim bus As Vehicle = Riding(svc, 5)
        ' With the next index at 5, the first stop offered is stop 5.
        Assert.Equal("Press G to skip to Alta", svc.Host.HelpText)
        svc.Press(GTA.Control.PhoneRight)
        svc.Press(GTA.Control.PhoneRight)
        ' Right, right, left ends one step ahead at stop 6. After skipping, the bus stands within
        ' 13 units of stop 6 with the next index at 7.
        svc.Press(GTA.Control.PhoneLeft)
        Assert.Equal("Press G to skip to Oeuvre Galaxy", svc.Host.HelpText)
        svc.Press(G)
        svc.RunUntil(Function() svc.Script.IsStopped(bus), 30)
        Assert.True(bus.Position.DistanceTo(svc.Stop_(10, 6)) <= 13)
        Assert.Equal(7, svc.Script.NextStationIndex(bus))
        svc.Host.PlayerLeaveVehicle()
        svc.Host.RunFrame()
        ' Getting off clears the help text.
        Assert.Equal("", svc.Host.HelpText)
    End Sub

    <Fact>
    Public Sub TheChosenStopStaysBetweenTheNextStopAndTheTerminal()
        Dim svc As New Service("TIMEBEFORESTART=1")
        Riding(svc, 8)
        ' From next index 8, Left cannot go below the next stop. Two presses of Right then stop at
        ' the terminal instead of going past it.
        svc.Press(GTA.Control.PhoneLeft)
        Assert.Equal("Press G to skip to Spanish Ave", svc.Host.HelpText)
        svc.Press(GTA.Control.PhoneRight)
        svc.Press(GTA.Control.PhoneRight)
        Assert.Equal("Press G to skip to Portola Dr", svc.Host.HelpText)
    End Sub

    <Fact>
    Public Sub WithoutSkipToSpecificStopOnlyTheNextStopIsOffered()
        Dim svc As New Service("TIMEBEFORESTART=1", "SKIPTOSPECIFICSTOP=False")
        ' Even with the purchase flag set, SKIPTOSPECIFICSTOP=False makes the arrows ignored, and
        ' the offer stays on the next stop.
        svc.SetPremium()
        Riding(svc, 5)
        svc.Press(GTA.Control.PhoneRight)
        Assert.Equal("Press G to skip to Alta", svc.Host.HelpText)
    End Sub
End Class
