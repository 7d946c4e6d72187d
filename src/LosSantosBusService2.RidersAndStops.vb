' Runs the stop-time side of each bus: riders getting off, riders boarding and passengers spawned
' or removed, with every per-bus value kept in shared lookups such as Interval, ExitNumber,
' ClientsEntering and IsStopped. TaskBusesToFollowStationSeries drives it each tick. A stopped bus
' calls ClientExitBus, then ClientEnterBus, then CheckClientEnteringBus, and adds RefreshTime to
' Interval. It leaves once the wait has passed, nobody is left to get off and nobody is still
' boarding, with RegroupBusSeats clearing the three boarding seats first. SpawnClientsInBus and
' ClearBusOutOfRange fill or empty the back seats depending on the bus's distance from the player.
Imports GTA
Imports GTA.Math
Imports GTA.Native
Imports System
Imports System.Windows.Forms

Partial Public Class LosSantosBusService2
    Inherits Script

    ''' <summary>
    ''' Peds picked to board any bus, shared across buses. It stays Nothing until ClientEnterBus
    ''' first picks a ped, and CheckClientEnteringBus reads it to tell whether picked peds are still
    ''' on their way in.
    ''' </summary>
    Public AllEnteringClients As List(Of Ped)

    ''' <summary>
    ''' Picks boarders only on a tick where Interval is exactly 0. That is the first stopped tick
    ''' when nobody gets off, or a tick where ClientExitBus has just clamped Interval to 0. Up to
    ''' three standing peds are sent to the boarding seats RightRear, ExtraSeat1 and LeftRear, which
    ''' RegroupBusSeats empties before departure.
    ''' </summary>
    Public Sub ClientEnterBus(ByVal Bus As Vehicle)

        If Interval(Bus) = 0 Then
            Bus.OpenDoor(VehicleDoor.FrontLeftDoor, False, False)
            Bus.OpenDoor(VehicleDoor.FrontRightDoor, False, False)
            If Bus.Position.DistanceTo(Game.Player.Character.Position) < 10 And Not Game.Player.Character.IsInVehicle Then
                DisplayHelpTextThisFrame("Press ~INPUT_ENTER~ to enter the bus")
            End If
            Dim ClientsToEnter As New List(Of Ped)
            Dim AddToEntering As New List(Of Ped)
            If AllEnteringClients IsNot Nothing Then
                ' AddToEntering then refers to the same list object, so peds added below are added
                ' to the shared list rather than replacing it.
                AddToEntering = AllEnteringClients
            End If
            ' The search is centred on the driver, which requires the driver seat to be occupied
            ' while the bus is stopped.
            For Each ped In World.GetNearbyPeds(Bus.GetPedOnSeat(VehicleSeat.Driver).Position, EnterRadius)
                ' A ped is taken while fewer than 3 are picked and RightRear is free, fewer than 2
                ' and ExtraSeat1 is free, or fewer than 1 and LeftRear is free. With only LeftRear
                ' free at most one ped is picked. With RightRear free up to three are picked.
                If ClientsToEnter.Count < 3 And Bus.IsSeatFree(VehicleSeat.RightRear) Or ClientsToEnter.Count < 2 And Bus.IsSeatFree(VehicleSeat.ExtraSeat1) Or ClientsToEnter.Count < 1 And Bus.IsSeatFree(VehicleSeat.LeftRear) Then
                    If Entity.Exists(ped) Then
                        ' Only a human ped counts, and it must stand still (under 0.1 horizontal
                        ' speed on both axes), be on foot, and not be the player.
                        If System.Math.Abs(ped.Velocity.X) < 0.1 And System.Math.Abs(ped.Velocity.Y) < 0.1 And
                        Not ped.IsInVehicle() And ped <> Game.Player.Character And
                        ped.IsHuman Then
                            ClientsToEnter.Add(ped)
                            AddToEntering.Add(ped)
                            AllEnteringClients = AddToEntering
                        End If
                    End If
                End If
            Next
            For Each ped As Ped In ClientsToEnter
                ' Clearing tasks and flee behaviour first keeps earlier tasks from overriding the
                ' enter task given below.
                ped.Task.ClearAll()
                ped.AlwaysKeepTask = True
                StopPedFlee(ped)
            Next

            ' The seat each boarder is sent to depends on how many were picked; with three, every
            ' boarding seat gets one.
            If ClientsToEnter.Count = 3 Then

                ClientsToEnter(0).Task.EnterVehicle(Bus, VehicleSeat.RightRear, 20000, 1)
                ClientsToEnter(1).Task.EnterVehicle(Bus, VehicleSeat.ExtraSeat1, 20000, 1)
                ClientsToEnter(2).Task.EnterVehicle(Bus, VehicleSeat.LeftRear, 20000, 1)

                For Each item As Ped In ClientsToEnter
                    item.AlwaysKeepTask = True
                Next
                ' Holds the bus at the stop; CheckClientEnteringBus later decides when this flag
                ' returns to False.
                ClientsEntering(Bus) = True
            ElseIf ClientsToEnter.Count = 2 Then
                ' With two boarders, the first takes RightRear if it is free and LeftRear
                ' otherwise, and the second always goes to ExtraSeat1.
                If Bus.IsSeatFree(VehicleSeat.RightRear) Then
                    ClientsToEnter(0).Task.EnterVehicle(Bus, VehicleSeat.RightRear, 20000, 1)
                Else
                    ClientsToEnter(0).Task.EnterVehicle(Bus, VehicleSeat.LeftRear, 20000, 1)
                End If
                ClientsToEnter(1).Task.EnterVehicle(Bus, VehicleSeat.ExtraSeat1, 20000, 1)
                ClientsToEnter(0).AlwaysKeepTask = True
                ClientsToEnter(1).AlwaysKeepTask = True
                ClientsEntering(Bus) = True
            ElseIf ClientsToEnter.Count = 1 Then
                ' The three checks exclude one another while seat states hold, so a single boarder
                ' gets the first free seat of RightRear, ExtraSeat1, LeftRear.
                If Bus.IsSeatFree(VehicleSeat.RightRear) Then
                    ClientsToEnter(0).Task.EnterVehicle(Bus, VehicleSeat.RightRear, 20000, 1)
                End If
                If Not Bus.IsSeatFree(VehicleSeat.RightRear) And Bus.IsSeatFree(VehicleSeat.ExtraSeat1) Then
                    ClientsToEnter(0).Task.EnterVehicle(Bus, VehicleSeat.ExtraSeat1, 20000, 1)
                End If
                If Not Bus.IsSeatFree(VehicleSeat.RightRear) And Not Bus.IsSeatFree(VehicleSeat.ExtraSeat1) Then
                    ClientsToEnter(0).Task.EnterVehicle(Bus, VehicleSeat.LeftRear, 20000, 1)
                End If
                ClientsToEnter(0).AlwaysKeepTask = True
                ClientsEntering(Bus) = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recomputes ClientsEntering on every stopped tick, overwriting what ClientEnterBus set. It
    ''' stays True only while some picked ped near the bus is still moving, is within 1.5 units of
    ''' the driver, is trying to enter this bus or is getting into a vehicle, and is not yet inside
    ''' one. A picked ped standing still 3 units from the driver and entering nothing no longer
    ''' holds the bus.
    ''' </summary>
    Public Sub CheckClientEnteringBus(ByVal Bus As Vehicle)
        ClientsEntering(Bus) = True
        Dim NoClientEnteringBus As Boolean = True
        For Each ped In World.GetNearbyPeds(Bus.Position, EnterRadius)
            ' Without any picked peds the flag falls to False at once.
            If Entity.Exists(ped) And AllEnteringClients IsNot Nothing Then
                If AllEnteringClients.Contains(ped) Then
                    If (System.Math.Abs(ped.Velocity.X) > 0.1 Or System.Math.Abs(ped.Velocity.Y) > 0.1 Or
                            ped.Position.DistanceTo(Bus.Driver.Position) < 1.5 Or ped.GetVehicleIsTryingToEnter = Bus Or ped.IsGettingIntoAVehicle) And Not ped.IsInVehicle Then
                        NoClientEnteringBus = False
                    End If
                End If
            End If
        Next
        If NoClientEnteringBus Then
            ClientsEntering(Bus) = False
        End If
    End Sub

    ''' <summary>
    ''' On the Interval-0 tick it decides how many riders get off. After that, one rider leaves on
    ''' each tick where Interval is a multiple of 30, until the count reaches 0.
    ''' </summary>
    Public Sub ClientExitBus(ByVal Bus As Vehicle)
        If Interval(Bus) = 0 Then
            Dim rnd As New Random()
            ' The upper bound of Random.Next is exclusive, so with 4 passengers this gives 0 to 3,
            ' and with none it gives 0.
            ExitNumber(Bus) = rnd.Next(0, Bus.PassengerCount)
            ' At a terminal every passenger is set to leave.
            If IsTerminal(CurrentStationIndex(Bus), Line(Bus)) Then
                ExitNumber(Bus) = Bus.PassengerCount
            End If
            ' An occupied Passenger seat takes one off the count, floored at 0 below. Example: 5
            ' passengers, not a terminal, Passenger seat taken, draw of 3 gives 2.
            If Bus.IsSeatFree(VehicleSeat.Passenger) = False Then
                ExitNumber(Bus) = ExitNumber(Bus) - 1
            End If
            If ExitNumber(Bus) < 0 Then
                ExitNumber(Bus) = 0
            End If
        End If

        If ExitNumber(Bus) > 0 Then
            Bus.OpenDoor(VehicleDoor.BackLeftDoor, False, False)
            Bus.OpenDoor(VehicleDoor.BackRightDoor, False, False)
            ' Interval grows by RefreshTime per tick in TaskBusesToFollowStationSeries, so how
            ' often this fires depends on that step.
            If Interval(Bus) Mod 30 = 0 Then
                If Bus.IsSeatFree(VehicleSeat.Passenger) = False Then
                    If Bus.PassengerCount > ExitNumber(Bus) Then
                        ' The rider is chosen by its position in Passengers at index ExitNumber,
                        ' so as the count falls riders are taken from higher indexes toward lower
                        ' ones.
                        Dim p As Ped = Bus.Passengers(ExitNumber(Bus))
                        If Not p Is Game.Player.Character Then
                            ' The rider is moved to ExtraSeat6, warped out while hidden, and set
                            ' down after a 50 ms script pause. It is placed by attaching and
                            ' detaching at an offset in the bus's own frame, then plays the exit
                            ' animation and is handed back to the game.
                            p.SetIntoVehicle(Bus, VehicleSeat.ExtraSeat6)
                            Bus.OpenDoor(VehicleDoor.BackLeftDoor, False, False)
                            Bus.OpenDoor(VehicleDoor.BackRightDoor, False, False)
                            p.Task.LeaveVehicle(Bus, LeaveVehicleFlags.WarpOut)
                            p.IsVisible = False
                            Script.Wait(50)
                            p.AttachTo(Bus, 0, New Vector3(0.8, -5, 0.5), New Vector3(0, 0, 359))
                            p.Detach()
                            p.IsVisible = True
                            p.Task.PlayAnimation("veh@bus@bus@rps2@enter_exit", "get_out")
                            p.MarkAsNoLongerNeeded()
                        End If
                    End If
                Else
                    If Bus.PassengerCount > ExitNumber(Bus) Then
                        ' Without a Passenger-seat occupant the index is one lower than in the
                        ' branch above.
                        Dim p As Ped = Bus.Passengers(ExitNumber(Bus) - 1)
                        If Not p Is Game.Player.Character Then
                            p.SetIntoVehicle(Bus, VehicleSeat.ExtraSeat6)
                            Bus.OpenDoor(VehicleDoor.BackLeftDoor, False, False)
                            Bus.OpenDoor(VehicleDoor.BackRightDoor, False, False)
                            p.Task.LeaveVehicle(Bus, LeaveVehicleFlags.WarpOut)
                            p.IsVisible = False
                            Script.Wait(50)
                            p.AttachTo(Bus, 0, New Vector3(0.8, -5, 0.5), New Vector3(0, 0, 359))
                            p.Detach()
                            p.IsVisible = True
                            p.Task.PlayAnimation("veh@bus@bus@rps2@enter_exit", "get_out")
                            p.MarkAsNoLongerNeeded()
                        End If
                    End If
                End If
                ' The count falls on every firing tick, even when no rider was removed (the
                ' player, or too few passengers), so the countdown always ends.
                ExitNumber(Bus) = ExitNumber(Bus) - 1
                ' At a terminal, when the countdown ends and riders remain, the last passenger is
                ' also removed unless it is the player.
                If ExitNumber(Bus) = 0 And Bus.PassengerCount > 0 And IsTerminal(CurrentStationIndex(Bus), Line(Bus)) Then
                    If Bus.IsSeatFree(VehicleSeat.Passenger) = False Then
                        If Not Bus.Passengers.Last Is Game.Player.Character Then
                            Dim p As Ped = Bus.Passengers.Last
                            If Not p Is Game.Player.Character Then
                                p.SetIntoVehicle(Bus, VehicleSeat.ExtraSeat6)
                                Bus.OpenDoor(VehicleDoor.BackLeftDoor, False, False)
                                Bus.OpenDoor(VehicleDoor.BackRightDoor, False, False)
                                p.Task.LeaveVehicle(Bus, LeaveVehicleFlags.WarpOut)
                                p.IsVisible = False
                                Script.Wait(50)
                                p.AttachTo(Bus, 0, New Vector3(0.8, -5, 0.5), New Vector3(0, 0, 359))
                                p.Detach()
                                p.IsVisible = True
                                p.Task.PlayAnimation("veh@bus@bus@rps2@enter_exit", "get_out")
                                p.MarkAsNoLongerNeeded()
                            End If
                        End If
                    Else
                        If Not Bus.Passengers.Last Is Game.Player.Character Then
                            Dim p As Ped = Bus.Passengers.Last
                            If Not p Is Game.Player.Character Then
                                p.SetIntoVehicle(Bus, VehicleSeat.ExtraSeat6)
                                Bus.OpenDoor(VehicleDoor.BackLeftDoor, False, False)
                                Bus.OpenDoor(VehicleDoor.BackRightDoor, False, False)
                                p.Task.LeaveVehicle(Bus, LeaveVehicleFlags.WarpOut)
                                p.IsVisible = False
                                Script.Wait(50)
                                p.AttachTo(Bus, 0, New Vector3(0.8, -5, 0.5), New Vector3(0, 0, 359))
                                p.Detach()
                                p.IsVisible = True
                                p.Task.PlayAnimation("veh@bus@bus@rps2@enter_exit", "get_out")
                                p.MarkAsNoLongerNeeded()
                            End If
                        End If
                    End If

                End If
                If ExitNumber(Bus) = 0 Then
                    ' Jumps Interval close to the departure threshold of WaitTime * 30, so the bus
                    ' leaves 300 Interval units after its last rider exits. Example: WaitTime 20
                    ' gives 300, and departure comes at 600. If WaitTime * 30 is under 300 the
                    ' value clamps to 0, which lets ClientEnterBus pick boarders again.
                    Interval(Bus) = WaitTime * 30 - 300
                    If Interval(Bus) < 0 Then
                        Interval(Bus) = 0
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Moves the client into the first free seat of the ten back seats, in the list order. If none
    ''' is free the client stays where it is.
    ''' </summary>
    Public Sub SetClientInFreeSeat(ByVal Bus As Vehicle, ByVal Client As Ped)
        Dim SeatsList As New List(Of VehicleSeat) From {
            VehicleSeat.ExtraSeat2,
            VehicleSeat.ExtraSeat7,
            VehicleSeat.ExtraSeat8,
            VehicleSeat.ExtraSeat9,
       VehicleSeat.ExtraSeat4,
       VehicleSeat.ExtraSeat3,
        VehicleSeat.ExtraSeat10,
        VehicleSeat.ExtraSeat11,
        VehicleSeat.ExtraSeat12,
        VehicleSeat.ExtraSeat5
        }

        For Each item In SeatsList
            If Bus.IsSeatFree(item) Then
                Client.SetIntoVehicle(Bus, item)
                StopPedFlee(Client)
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Called just before departure. It first moves boarders from LeftRear, ExtraSeat1 and
    ''' RightRear into back seats. With the back full, it shifts leftovers toward RightRear first
    ''' and then ExtraSeat1, so LeftRear is the first boarding seat freed.
    ''' </summary>
    Public Sub RegroupBusSeats(ByVal Bus As Vehicle)
        If Not Bus.IsSeatFree(VehicleSeat.LeftRear) Then SetClientInFreeSeat(Bus, Bus.GetPedOnSeat(VehicleSeat.LeftRear))
        If Not Bus.IsSeatFree(VehicleSeat.ExtraSeat1) Then SetClientInFreeSeat(Bus, Bus.GetPedOnSeat(VehicleSeat.ExtraSeat1))
        If Not Bus.IsSeatFree(VehicleSeat.RightRear) Then SetClientInFreeSeat(Bus, Bus.GetPedOnSeat(VehicleSeat.RightRear))

        'Shift possible now:
        If Not Bus.IsSeatFree(VehicleSeat.LeftRear) And Bus.IsSeatFree(VehicleSeat.RightRear) Then Bus.GetPedOnSeat(VehicleSeat.LeftRear).SetIntoVehicle(Bus, VehicleSeat.RightRear)
        If Not Bus.IsSeatFree(VehicleSeat.ExtraSeat1) And Bus.IsSeatFree(VehicleSeat.RightRear) Then Bus.GetPedOnSeat(VehicleSeat.ExtraSeat1).SetIntoVehicle(Bus, VehicleSeat.RightRear)
        If Not Bus.IsSeatFree(VehicleSeat.LeftRear) And Bus.IsSeatFree(VehicleSeat.ExtraSeat1) Then Bus.GetPedOnSeat(VehicleSeat.LeftRear).SetIntoVehicle(Bus, VehicleSeat.ExtraSeat1)
    End Sub

    ''' <summary>
    ''' Fills an empty bus only between VisionDistance and PersistentDistance from the player and
    ''' away from a terminal. rnd.Next(0, 11) gives 0 to 10 riders, placed in list order. Example: 4
    ''' riders take ExtraSeat2, 7, 8 and 9.
    ''' </summary>
    Public Sub SpawnClientsInBus(ByVal Bus As Vehicle)
        If Bus.Position.DistanceTo(Game.Player.Character.Position) > VisionDistance And Bus.Position.DistanceTo(Game.Player.Character.Position) < PersistentDistance And Not IsTerminal(CurrentStationIndex(Bus), Line(Bus)) Then
            If Bus.PassengerCount = 0 Then
                Dim SeatList As New List(Of VehicleSeat) From {
                    VehicleSeat.ExtraSeat2,
                    VehicleSeat.ExtraSeat7,
                    VehicleSeat.ExtraSeat8,
                    VehicleSeat.ExtraSeat9,
               VehicleSeat.ExtraSeat4,
               VehicleSeat.ExtraSeat3,
                VehicleSeat.ExtraSeat10,
                VehicleSeat.ExtraSeat11,
                VehicleSeat.ExtraSeat12,
                VehicleSeat.ExtraSeat5
                }
                Dim rnd As New Random()
                Dim counter As Integer = 0
                Dim RiderCount As Integer = rnd.Next(0, 11)
                For Each Seat As VehicleSeat In SeatList
                    If counter < RiderCount Then
                        Bus.CreateRandomPedOnSeat(Seat)
                        StopPedFlee(Bus.GetPedOnSeat(Seat))
                        counter = counter + 1
                    End If
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Beyond PersistentDistance plus a 6-unit margin, riders on the ten back seats are deleted.
    ''' The margin keeps this band apart from the one where SpawnClientsInBus fills buses, and the
    ''' boarding seats are not touched.
    ''' </summary>
    Public Sub ClearBusOutOfRange(ByVal Bus As Vehicle)
        If Bus.Position.DistanceTo(Game.Player.Character.Position) > PersistentDistance + 6 Then
            If Bus.PassengerCount <> 0 Then
                Dim SeatList As New List(Of VehicleSeat) From {
                    VehicleSeat.ExtraSeat2,
                    VehicleSeat.ExtraSeat7,
                    VehicleSeat.ExtraSeat8,
                    VehicleSeat.ExtraSeat9,
               VehicleSeat.ExtraSeat4,
               VehicleSeat.ExtraSeat3,
                VehicleSeat.ExtraSeat10,
                VehicleSeat.ExtraSeat11,
                VehicleSeat.ExtraSeat12,
                VehicleSeat.ExtraSeat5
                }
                For Each Seat As VehicleSeat In SeatList
                    If Entity.Exists(Bus.GetPedOnSeat(Seat)) Then
                        Bus.GetPedOnSeat(Seat).Delete()
                    End If
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs every RefreshTime ticks over WorkingBusesCurrent. A bus at a stop lets riders off and
    ''' on and departs after WaitTime seconds. A driving bus is sent to its next stop, through
    ''' FixTrack where the track is in a problem state, and arrives within 13 units of it. A bus
    ''' that has not arrived NextStationTimeOut seconds after TimerSet is moved onto its stop when
    ''' out of view, since buses out of range have no driver, and is tasked again when in view.
    ''' </summary>
    Public Sub TaskBusesToFollowStationSeries()
        For Each Bus As Vehicle In WorkingBusesCurrent
            If Entity.Exists(Bus) Then
                If ShouldWork(Bus) = False Then
                    ' Out of service: deleted with its driver and riders once out of view.
                    If Not IsInRange(Bus.Position) Then
                        For Each passenger As Ped In Bus.Passengers
                            passenger.Delete()
                        Next
                        If Not Bus.IsSeatFree(VehicleSeat.Driver) Then Bus.GetPedOnSeat(VehicleSeat.Driver).Delete()
                        Bus.Delete()
                    End If
                ElseIf IsStopped(Bus) Then
                    ToggleBlinker(Bus, True)
                    ClientExitBus(Bus)
                    ClientEnterBus(Bus)
                    CheckClientEnteringBus(Bus)
                    Interval(Bus) = Interval(Bus) + RefreshTime
                    ' Departure needs the wait to have passed, no riders left to get off and
                    ' nobody still boarding. The resets let the driving branch task the bus toward
                    ' its next stop.
                    If Interval(Bus) >= WaitTime * 30 And ExitNumber(Bus) = 0 And ClientsEntering(Bus) = False Then
                        RegroupBusSeats(Bus)
                        ToggleBlinker(Bus, False)
                        Interval(Bus) = 0
                        IsStopped(Bus) = False
                        IsTasked(Bus) = False
                        LastTaskedFixIndex(Bus) = 0
                    End If
                Else
                    Dim Station As Vector3 = NextStation(NextStationIndex(Bus), Line(Bus))
                    ' A TimerSet of 0 means the timeout clock has not started, so the first
                    ' driving tick starts it.
                    If TimerSet(Bus) = 0 Then
                        TimerSet(Bus) = Timer
                    End If
                    If Bus.Position.DistanceTo(Station) > 13.0F And Timer - TimerSet(Bus) > NextStationTimeOut * 30 Then
                        If Not IsInRange(Bus.Position) Then
                            Bus.Position = Station
                            Bus.Heading = StationHeading(Station)
                        Else
                            ' In view the bus is not moved; instead it is tasked again and its
                            ' timeout clock restarts.
                            IsTasked(Bus) = False
                            LastTaskedFixIndex(Bus) = 0
                            TimerSet(Bus) = Timer
                        End If
                    End If
                    If Bus.Position.DistanceTo(Station) <= 13.0F Then
                        ' Arrival: the driver holds at the stop while riders get off and on.
                        If NextStationIndex(Bus) >= TerminalStationIndex(Line(Bus)) Then
                            NextStationIndex(Bus) = 0
                        Else
                            NextStationIndex(Bus) = NextStationIndex(Bus) + 1
                        End If
                        IsStopped(Bus) = True
                        Interval(Bus) = 0
                        TimerSet(Bus) = 0
                        IsTasked(Bus) = False
                        LastTaskedFixIndex(Bus) = 0
                        ' The arrival task uses SpeedNear with DrivingStyleNearWait, keeping the
                        ' driver at the stop during the stopped ticks.
                        Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, Station, Radius, SpeedNear, DrivingStyleNearWait)
                    ElseIf IsTasked(Bus) = False And Bus.IsSeatFree(VehicleSeat.Driver) = False Then
                        ' Only a bus with a driver is tasked, so a detour chain starts on its first
                        ' leg once FixDriverDespawn gives the bus a driver.
                        If IsTrackInProblem(NextStationIndex(Bus), Line(Bus)) Then
                            FixTrack(Bus)
                        Else
                            Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, Station, Radius, Speed, DrivingStyle)
                            IsTasked(Bus) = True
                        End If
                    ElseIf IsNear(Bus, Station) Then
                        ' Close to the stop the slower approach task is issued again on every tick
                        ' until the bus arrives.
                        Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, Station, Radius, SpeedNear, DrivingStyleNear)
                    End If
                End If
                ' The out-of-service branch may have deleted the bus during this tick, so its
                ' existence is checked again.
                If Entity.Exists(Bus) Then
                    SpawnClientsInBus(Bus)
                    ClearBusOutOfRange(Bus)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' True while the bus stands at its current stop, the one CurrentStationIndex names.
    ''' </summary>
    Public Function IsStandingAtStop(ByVal Bus As Vehicle) As Boolean
        ' It checks CurrentStationIndex rather than NextStationIndex, using the same 13-unit
        ' radius as arrival.
        Return IsStopped(Bus) And Bus.Position.DistanceTo(NextStation(CurrentStationIndex(Bus), Line(Bus))) <= 13.0F
    End Function
End Class
