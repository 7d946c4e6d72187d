' Example host: does the game host's part for LosSantosBusService2 in the stand-in world of
' stubs/. It reads one command a line from standard input:
'   player X Y Z      the player on foot at X Y Z
'   time H [M]        set the clock
'   run N             run N frames (30 a second)
'   hold NAME N       hold a control (Enter, MoveUp, ...) or a key (E, G, ...) for the next N frames
'   press KEY         press a key (KeyDown), for example F10
'   ped X Y Z         a waiting pedestrian at X Y Z
'   bike X Y Z        the player on a bicycle at X Y Z
'   leave             the player leaves the vehicle
'   abort             abort the script
'   show              print the vehicles, the player and what the last frame showed
Imports System.Windows.Forms

Module Program
    Private host As ScriptHost

    Sub Main()
        host = New ScriptHost()
        host.Start(New LosSantosBusService2.LosSantosBusService2())
        Dim line As String = Console.ReadLine()
        While line IsNot Nothing
            Dim words() As String = line.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
            If words.Length > 0 AndAlso Not words(0).StartsWith("#") Then
                Try
                    Run(words)
                Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is IndexOutOfRangeException OrElse TypeOf ex Is ArgumentException
                    Console.WriteLine("? " & line)
                End Try
            End If
            line = Console.ReadLine()
        End While
    End Sub

    Private Sub Run(words() As String)
        Select Case words(0).ToLowerInvariant()
            Case "player"
                host.PlacePlayer(Point(words))
            Case "time"
                host.SetTime(Integer.Parse(words(1)), If(words.Length > 2, Integer.Parse(words(2)), 0))
            Case "run"
                host.RunFrames(Integer.Parse(words(1)))
            Case "hold"
                Dim control As GTA.Control
                If Not [Enum].TryParse(words(1), True, control) Then control = CType([Enum].Parse(GetType(Keys), words(1), True), GTA.Control)
                host.Hold(control, Integer.Parse(words(2)))
            Case "press"
                host.PressKey(CType([Enum].Parse(GetType(Keys), words(1), True), Keys))
            Case "ped"
                host.AddPedestrian(Point(words))
            Case "bike"
                host.PutPlayerOnBicycle(Point(words))
            Case "leave"
                host.PlayerLeaveVehicle()
            Case "abort"
                host.Abort()
            Case "show"
                Show()
            Case Else
                Throw New FormatException()
        End Select
    End Sub

    Private Function Point(words() As String) As Vector3
        Return New Vector3(Single.Parse(words(1), CultureInfo.InvariantCulture), Single.Parse(words(2), CultureInfo.InvariantCulture), Single.Parse(words(3), CultureInfo.InvariantCulture))
    End Function

    Private Sub Show()
        Console.WriteLine("time {0:hh\:mm}, script {1}", World.CurrentDayTime, If(host.Running, "running", "stopped"))
        For Each v As Vehicle In World.GetAllVehicles()
            Dim doors = [Enum].GetValues(GetType(VehicleDoor)).Cast(Of VehicleDoor)().Where(Function(d) v.IsDoorOpen(d))
            Console.WriteLine("vehicle {0} {1} at {2} driver {3} passengers [{4}] doors [{5}]{6}", v.Handle, v.Model, v.Position,
                              If(Entity.Exists(v.Driver), v.Driver.Handle.ToString(), "none"),
                              String.Join(" ", v.Passengers.Select(Function(p) p.Handle)), String.Join(" ", doors),
                              If(v.RightIndicatorLightOn, " indicator", ""))
        Next
        Dim me_ As Ped = host.Player.Character
        Dim place As String = "on foot"
        If me_.IsInVehicle() Then
            Dim seat = [Enum].GetValues(GetType(VehicleSeat)).Cast(Of VehicleSeat)().First(Function(s) me_.LastVehicle.GetPedOnSeat(s) = me_)
            place = String.Format("in vehicle {0} seat {1}", me_.LastVehicle.Handle, seat)
        End If
        Console.WriteLine("player {0} at {1} {2}, money {3}", me_.Handle, me_.Position, place, host.Player.Money)
        For Each item As String In host.Drawn
            Console.WriteLine("drawn: " & item)
        Next
        Console.WriteLine("help: " & host.HelpText)
        Console.WriteLine("subtitle: " & host.Subtitle)
    End Sub
End Module
