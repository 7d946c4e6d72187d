Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The bus service run by the stand-in host, with the shipped settings file changed by the
''' given KEY=VALUE lines.
''' </summary>
Public Class Service
    Public ReadOnly Host As ScriptHost
    Public ReadOnly Script As LosSantosBusService2.LosSantosBusService2

    Public Sub New(ParamArray settings() As String)
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        Dim shipped() As String = IO.File.ReadAllLines(IO.Path.Combine(dir, "..", "..", "..", "..", "src", "LosSantosBusService2.ini"))
        Dim lines = shipped.Select(Function(l) If(settings.FirstOrDefault(Function(s) s.Split("="c)(0) = l.Split("="c)(0)), l))
        IO.File.WriteAllLines(IO.Path.Combine(dir, "LosSantosBusService2.ini"), lines)
        Host = New ScriptHost()
        Script = New LosSantosBusService2.LosSantosBusService2()
        Host.Start(Script)
    End Sub

    Public ReadOnly Property Player As Ped
        Get
            Return Host.Player.Character
        End Get
    End Property

    Public Function Stop_(line As Integer, index As Integer) As Vector3
        Return Script.NextStation(index, line)
    End Function

    ''' <summary>Runs frames until the condition holds; fails past maxFrames.</summary>
    Public Function RunUntil(condition As Func(Of Boolean), maxFrames As Integer) As Integer
        For i As Integer = 1 To maxFrames
            Host.RunFrame()
            If condition() Then Return i
        Next
        Throw New Xunit.Sdk.XunitException("not reached in " & maxFrames & " frames")
    End Function

    ''' <summary>Puts a bus in the line's first slot, driving to the stop from the given units south of it.</summary>
    Public Function DrivingBus(line As Integer, index As Integer, Optional before As Single = 30) As Vehicle
        Dim bus As Vehicle = World.CreateVehicle(If(line >= 430, VehicleHash.Airbus, VehicleHash.Bus), Stop_(line, index) + New Vector3(0, -before, 0))
        GetType(LosSantosBusService2.LosSantosBusService2).GetField("Line" & line & "Bus1").SetValue(Script, bus)
        Script.NextStationIndex(bus) = index
        Script.IsStopped(bus) = False
        Return bus
    End Function

    ''' <summary>
    ''' The bus, with riders on its interior seats, arrives at the stop and opens its doors, and the
    ''' player's features have started; the player waits 7 units away.
    ''' </summary>
    Public Function StandingBus(line As Integer, index As Integer, Optional riders As Integer = 0) As Vehicle
        Host.PlacePlayer(Stop_(line, index) + New Vector3(7, 0, 0))
        Dim bus As Vehicle = DrivingBus(line, index)
        Dim interior As VehicleSeat() = {VehicleSeat.ExtraSeat2, VehicleSeat.ExtraSeat3, VehicleSeat.ExtraSeat4, VehicleSeat.ExtraSeat5, VehicleSeat.ExtraSeat7,
            VehicleSeat.ExtraSeat8, VehicleSeat.ExtraSeat9, VehicleSeat.ExtraSeat10, VehicleSeat.ExtraSeat11, VehicleSeat.ExtraSeat12}
        For Each seat As VehicleSeat In interior.Take(riders)
            bus.CreateRandomPedOnSeat(seat)
        Next
        RunUntil(Function() bus.IsDoorOpen(VehicleDoor.FrontLeftDoor) And CInt(Field("Timer")) > 30 * CInt(Field("FeatureBegin")) + 150, 600)
        Return bus
    End Function

    ''' <summary>Walks the player onto the bus's passenger seat.</summary>
    Public Sub Board(bus As Vehicle)
        Host.Hold(Control.Enter, 400)
        RunUntil(Function() bus.GetPedOnSeat(VehicleSeat.Passenger) = Player, 400)
        Host.Hold(Control.Enter, 0)
    End Sub

    ''' <summary>Presses a control (or a key as Control) for one frame and lets it go.</summary>
    Public Sub Press(control As GTA.Control)
        Host.Hold(control, 1)
        Host.RunFrames(2)
    End Sub

    Public Function Field(name As String) As Object
        Return GetType(LosSantosBusService2.LosSantosBusService2).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Script)
    End Function

    ''' <summary>The purchase flag, set only by a test's own call.</summary>
    Public Sub SetPremium()
        GetType(LosSantosBusService2.LosSantosBusService2).GetField("IsPremuim", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(Script, True)
    End Sub

    Public Function ServiceBuses() As Vehicle()
        Return World.GetAllVehicles().Where(Function(v) Script.Line(v) <> 0).ToArray()
    End Function
End Class
