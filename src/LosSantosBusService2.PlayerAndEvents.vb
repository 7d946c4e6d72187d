' Runs the bus service's per-tick loop and the player's side of it. Update counts ticks in Timer.
' Once settings load and Timer passes 30 × FeatureBegin, every RefreshTime ticks it runs the bus
' upkeep steps in a fixed order. It then calls the player features: boarding, skipping stops,
' carrying a bike, paying the fare and the route boards. Pressed and ScriptAborted share
' ServiceDisabled with Update to stop or resume the service. KeyReady, re-armed by Update every 4
' ticks, keeps a single key press from toggling a state twice.
Imports GTA
Imports GTA.Native
Imports GTA.Math
Imports System.Drawing
Partial Public Class LosSantosBusService2
    Inherits Script
    ''' <summary>
    ''' Update copies WorkingBuses into this field just before each TaskBusesToFollowStationSeries
    ''' call, so it holds the list as of the latest refresh.
    ''' </summary>
    Public WorkingBusesCurrent As List(Of Vehicle)
    ''' <summary>
    ''' Called every tick. Lets the player board a nearby bus or airbus as a passenger, and lets any
    ''' move input cancel a boarding already under way.
    ''' </summary>
    Public Sub PlayerEnterBus()
        If Not Game.Player.Character.IsInVehicle Then
            ' Only buses within 16 units whose front-left door is open can be boarded; a bus with
            ' closed doors is ignored even when the key is held.
            For Each bus As Vehicle In World.GetNearbyVehicles(Game.Player.Character.Position, 16)
                If (bus.Model = "bus" Or bus.Model = "airbus") And bus.IsDoorOpen(VehicleDoor.FrontLeftDoor) Then
                    ' The standard Enter control is used unless EnableCustomEnterKey is set; then
                    ' only CustomEnterKey starts boarding.
                    If EnableCustomEnterKey = False Then
                        If Game.IsControlPressed(2, Control.Enter) Then
                            ' Tasks are cleared first so the entry task is not queued behind
                            ' whatever the character was doing.
                            Game.Player.Character.Task.ClearAll()
                            Game.Player.Character.Task.EnterVehicle(bus, VehicleSeat.Passenger)
                        End If
                    Else
                        If Game.IsControlPressed(2, CustomEnterKey) Then
                            Game.Player.Character.Task.ClearAll()
                            Game.Player.Character.Task.EnterVehicle(bus, VehicleSeat.Passenger)
                        End If
                    End If
                End If
            Next
        End If
        ' While the player walks toward a bus or airbus, pressing any of the eight move controls
        ' clears the entry task and cancels boarding.
        If Game.Player.Character.GetVehicleIsTryingToEnter().Model = "bus" Or Game.Player.Character.GetVehicleIsTryingToEnter().Model = "airbus" Then
            If Game.IsControlPressed(2, Control.MoveUp) Or Game.IsControlPressed(2, Control.MoveDown) Or Game.IsControlPressed(2, Control.MoveRight) Or Game.IsControlPressed(2, Control.MoveLeft) Or Game.IsControlPressed(2, Control.MoveUpOnly) Or Game.IsControlPressed(2, Control.MoveDownOnly) Or Game.IsControlPressed(2, Control.MoveRightOnly) Or Game.IsControlPressed(2, Control.MoveLeftOnly) Then
                Game.Player.Character.Task.ClearAll()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sends the text through three native calls given only by hash. The first gets "STRING", the
    ''' second the text, and the third four fixed arguments. SkipTrack calls it on each tick its
    ''' prompt applies.
    ''' </summary>
    Public Sub DisplayHelpTextThisFrame(text As String)
        Native.Function.Call(CType(&H8509B634FBE7DA11UL, Hash), "STRING")
        Native.Function.Call(CType(&H6C188BE134E074AAUL, Hash), text)
        Native.Function.Call(CType(&H238FFE5C7B0498A6UL, Hash), 0, 0, 10, -1)
    End Sub
    ''' <summary>
    ''' The most recent cycle the player used. SaveBike sets it and AttachDettachBike moves it. It
    ''' keeps its value while the player uses other vehicles.
    ''' </summary>
    Public LastBike As Vehicle
    ''' <summary>
    ''' Runs each tick. Only a last vehicle of class Cycles replaces LastBike, so riding a car or a
    ''' bus leaves the stored bike untouched.
    ''' </summary>
    Public Sub SaveBike()
        If Entity.Exists(Game.Player.Character.LastVehicle) Then
            If Game.Player.Character.LastVehicle.ClassType = VehicleClass.Cycles Then
                LastBike = Game.Player.Character.LastVehicle
            End If
        End If
    End Sub
    ''' <summary>
    ''' Carries LastBike along with a bus the player rides, then hands it back when the player gets
    ''' off. BikeAttached keeps either step from running on two ticks in a row.
    ''' </summary>
    Public Sub AttachDettachBike()
        If BikeAttached = False And Entity.Exists(LastBike) Then
            If Game.Player.Character.IsInVehicle Then
                ' The bike must be within 13 units of the bus driver's position. A bike left far
                ' from the stop stays where it is.
                If (Game.Player.Character.LastVehicle.Model = "bus" Or Game.Player.Character.LastVehicle.Model = "airbus") And LastBike.Position.DistanceTo(Game.Player.Character.LastVehicle.Driver.Position) < 13 Then
                    If BikeInside = False Then
                        ' Without BikeInside, the bike is fixed at 6.6 units forward on the bus,
                        ' turned 270 degrees.
                        LastBike.AttachTo(Game.Player.Character.LastVehicle, 0, New Vector3(0.0F, 6.6F, 0.0F), New Vector3(0.0F, 0.0F, 270.0F))
                        BikeAttached = True
                    Else
                        ' Inside the bus the bike sits at (-0.8, -0.8) turned 180 degrees. A bmx
                        ' is set 0.15 high and any other cycle 0.35.
                        If LastBike.Model = "bmx" Then
                            LastBike.AttachTo(Game.Player.Character.LastVehicle, 0, New Vector3(-0.8F, -0.8F, 0.15F), New Vector3(0.0F, 0.0F, 180.0F))
                            BikeAttached = True
                        Else
                            LastBike.AttachTo(Game.Player.Character.LastVehicle, 0, New Vector3(-0.8F, -0.8F, 0.35F), New Vector3(0.0F, 0.0F, 180.0F))
                            BikeAttached = True
                        End If
                    End If
                End If
            End If
        End If
        ' Once the player is on foot again, the attached bike is released and the player is tasked
        ' to mount it as driver.
        If BikeAttached = True And Entity.Exists(LastBike) Then
            If Game.Player.Character.IsInVehicle = False Then
                If BikeInside = False Then
                    LastBike.Detach()
                    BikeAttached = False
                Else
                    ' An inside bike is first moved to the offset (2.2, 5.0) beside the bus before
                    ' being detached, so it is released outside the bus and not within it.
                    LastBike.AttachTo(Game.Player.Character.LastVehicle, 0, New Vector3(2.2F, 5.0F, 0.0F), New Vector3(0.0F, 0.0F, 270.0F))
                    LastBike.Detach()
                    BikeAttached = False
                End If
                Game.Player.Character.Task.EnterVehicle(LastBike, VehicleSeat.Driver)
            End If
        End If
        ' As with boarding a bus, any move input while heading for the bike cancels mounting it.
        If Game.Player.Character.GetVehicleIsTryingToEnter = LastBike Then
            If Game.IsControlPressed(2, Control.MoveUp) Or Game.IsControlPressed(2, Control.MoveDown) Or Game.IsControlPressed(2, Control.MoveRight) Or Game.IsControlPressed(2, Control.MoveLeft) Or Game.IsControlPressed(2, Control.MoveUpOnly) Or Game.IsControlPressed(2, Control.MoveDownOnly) Or Game.IsControlPressed(2, Control.MoveRightOnly) Or Game.IsControlPressed(2, Control.MoveLeftOnly) Then
                Game.Player.Character.Task.ClearAll()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Draws the in-bus board when the player is in a bus or airbus. The line number sits at top
    ''' left and the terminal name at top right. Up to four upcoming stops are stacked upward from
    ''' the "Next Stop" label, 20 pixels apart, so the nearest stop is lowest.
    ''' </summary>
    Public Sub BusDisplayInBus()
        If Game.Player.Character.IsInVehicle Then
            If Game.Player.Character.LastVehicle.Model = "bus" Or Game.Player.Character.LastVehicle.Model = "airbus" Then
                Dim Bus As Vehicle = Game.Player.Character.LastVehicle
                Dim Background As New UIRectangle(New Point(DisplayX, DisplayY), New Size(400, 170), Color.FromArgb(150, 0, 0, 0))
                Background.Draw()
                If Line(Bus) > 1 And Line(Bus) < 300 Then
                    Dim LineNumberText As New UIText(Line(Bus), New Point(DisplayX + 56, DisplayY + 23), 1.0F, Color.FromArgb(255, 255, 94, 44), GTA.Font.ChaletLondon, True)
                    LineNumberText.Draw()
                ElseIf Line(Bus) > 300 And Line(Bus) < 700 Then
                    Dim LineNumberText As New UIText(Line(Bus), New Point(DisplayX + 56, DisplayY + 23), 1.0F, Color.FromArgb(255, 36, 214, 214), GTA.Font.ChaletLondon, True)
                    LineNumberText.Draw()
                End If
                Dim NextTerminal As Integer
                Dim CurrentTerminal As Integer
                NextTerminal = NextStationIndex(Bus)
                CurrentTerminal = CurrentStationIndex(Bus)
                ' Both searches walk forward from the bus's index until IsTerminal holds. They
                ' need a terminal at or after the starting index on the line's route.
                While IsTerminal(NextTerminal, Line(Bus)) = False
                    NextTerminal += 1
                End While
                While IsTerminal(CurrentTerminal, Line(Bus)) = False
                    CurrentTerminal += 1
                End While
                ' While the bus stands at its stop, the list is counted from the current station
                ' instead of the next one.
                If IsStandingAtStop(Bus) = False Then
                    Dim TerminalText As New UIText(StationName(NextStation(NextTerminal, Line(Bus))), New Point(DisplayX + 256, DisplayY + 25), 0.72F, Color.FromArgb(255, 255, 255, 255), GTA.Font.Monospace, True)
                    TerminalText.Draw()
                Else
                    Dim TerminalText As New UIText(StationName(NextStation(CurrentTerminal, Line(Bus))), New Point(DisplayX + 256, DisplayY + 25), 0.72F, Color.FromArgb(255, 255, 255, 255), GTA.Font.Monospace, True)
                    TerminalText.Draw()
                End If
                Dim NextStopLabel As New UIText("Next Stop", New Point(DisplayX + 56, DisplayY + 150), 0.25F, Color.FromArgb(255, 255, 255, 255), GTA.Font.Monospace, True)
                NextStopLabel.Draw()
                Dim ListEnded As Boolean
                ListEnded = False
                ' On the move, rows start at NextStationIndex. At a stop they start at
                ' CurrentStationIndex, so the stop being served stays at the bottom.
                If IsStandingAtStop(Bus) = False Then
                    Dim StopRow1 As New UIText(StationName(NextStation(NextStationIndex(Bus), Line(Bus))), New Point(DisplayX + 112, DisplayY + 140), 0.5F, Color.FromArgb(255, 255, 255, 255), GTA.Font.Monospace, False)
                    StopRow1.Draw()
                    ' ListEnded stops the list at the terminal. With next index 5 and terminal 6,
                    ' rows for 5 and 6 are drawn and rows 3 and 4 are skipped.
                    If NextStationIndex(Bus) = NextTerminal Then
                        ListEnded = True
                    End If
                    If ListEnded = False Then
                        Dim StopRow2 As New UIText(StationName(NextStation(NextStationIndex(Bus) + 1, Line(Bus))), New Point(DisplayX + 112, DisplayY + 140 - 20), 0.5F, Color.FromArgb(255, 255, 255, 255), GTA.Font.Monospace, False)
                        StopRow2.Draw()
                        If NextStationIndex(Bus) + 1 = NextTerminal Then
                            ListEnded = True
                        End If
                    End If
                    If ListEnded = False Then
                        Dim StopRow3 As New UIText(StationName(NextStation(NextStationIndex(Bus) + 2, Line(Bus))), New Point(DisplayX + 112, DisplayY + 140 - 40), 0.5F, Color.FromArgb(255, 255, 255, 255), GTA.Font.Monospace, False)
                        StopRow3.Draw()
                        If NextStationIndex(Bus) + 2 = NextTerminal Then
                            ListEnded = True
                        End If
                    End If
                    If ListEnded = False Then
                        Dim StopRow4 As New UIText(StationName(NextStation(NextStationIndex(Bus) + 3, Line(Bus))), New Point(DisplayX + 112, DisplayY + 140 - 60), 0.5F, Color.FromArgb(255, 255, 255, 255), GTA.Font.Monospace, False)
                        StopRow4.Draw()
                    End If
                Else
                    ' The current stop's row blinks. CInt rounds Timer / 30 to the nearest
                    ' integer, with halves going to the even one, so the row is drawn while that
                    ' value is even. It shows for Timer 0–15, hides for 16–44 and shows again from
                    ' 45.
                    If CInt(Timer / 30) Mod 2 = 0 Then
                        Dim StopRow1 As New UIText(StationName(NextStation(CurrentStationIndex(Bus), Line(Bus))), New Point(DisplayX + 112, DisplayY + 140), 0.5F, Color.FromArgb(255, 255, 255, 255), GTA.Font.Monospace, False)
                        StopRow1.Draw()
                    End If
                    ' Rows at a stop end at the terminal reached from the current station,
                    ' matching the header drawn above.
                    If CurrentStationIndex(Bus) = CurrentTerminal Then
                        ListEnded = True
                    End If
                    If ListEnded = False Then
                        Dim StopRow2 As New UIText(StationName(NextStation(CurrentStationIndex(Bus) + 1, Line(Bus))), New Point(DisplayX + 112, DisplayY + 140 - 20), 0.5F, Color.FromArgb(255, 255, 255, 255), GTA.Font.Monospace, False)
                        StopRow2.Draw()
                        If CurrentStationIndex(Bus) + 1 = CurrentTerminal Then
                            ListEnded = True
                        End If
                    End If
                    If ListEnded = False Then
                        Dim StopRow3 As New UIText(StationName(NextStation(CurrentStationIndex(Bus) + 2, Line(Bus))), New Point(DisplayX + 112, DisplayY + 140 - 40), 0.5F, Color.FromArgb(255, 255, 255, 255), GTA.Font.Monospace, False)
                        StopRow3.Draw()
                        If CurrentStationIndex(Bus) + 2 = CurrentTerminal Then
                            ListEnded = True
                        End If
                    End If
                    If ListEnded = False Then
                        Dim StopRow4 As New UIText(StationName(NextStation(CurrentStationIndex(Bus) + 3, Line(Bus))), New Point(DisplayX + 112, DisplayY + 140 - 60), 0.5F, Color.FromArgb(255, 255, 255, 255), GTA.Font.Monospace, False)
                        StopRow4.Draw()
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Takes the fare once per ride: 2 for a bus and 3 for an airbus. It is charged only when the
    ''' player sits in the Passenger seat, so driving a bus costs nothing.
    ''' </summary>
    Public Sub BusFare()
        If Game.Player.Character.IsInVehicle Then
            ' FarePayed blocks repeat charges on later ticks. It is cleared only once the player
            ' is out of any vehicle, so the next boarding is charged again.
            If Game.Player.Character.LastVehicle.Model = "bus" And Game.Player.Character.LastVehicle.GetPedOnSeat(VehicleSeat.Passenger) = Game.Player.Character And FarePayed = False Then
                Game.Player.Money -= 2
                FarePayed = True
            End If
            If Game.Player.Character.LastVehicle.Model = "airbus" And Game.Player.Character.LastVehicle.GetPedOnSeat(VehicleSeat.Passenger) = Game.Player.Character And FarePayed = False Then
                Game.Player.Money -= 3
                FarePayed = True
            End If
        Else
            ' Resetting here makes each new boarding a separate fare.
            FarePayed = False
        End If
    End Sub
    ''' <summary>
    ''' The script's tick handler. Settings are loaded before anything else runs. Timer advances
    ''' only after loading succeeds.
    ''' </summary>
    Public Sub Update(sender As Object, e As EventArgs) Handles Me.Tick
        If Not SettingsLoaded Then
            LoadSettings()
        End If
        If SettingsLoaded Then
            ' The service waits until Timer passes 30 × FeatureBegin and stops while
            ' ServiceDisabled is set. Every upkeep step runs on the same tick, when Timer is a
            ' multiple of RefreshTime, in the order below.
            If Timer > (30 * FeatureBegin) And ServiceDisabled = False Then
                If Timer Mod RefreshTime = 0 Then
                    AddBuses()
                End If
                If Timer Mod RefreshTime = 0 Then
                    SpawnBuses()
                End If
                If Timer Mod RefreshTime = 0 Then
                    SetBusesList()
                End If
                ' The upkeep steps run in this order: add, spawn, rebuild the list, task along the
                ' stations, fix drivers and delete buses. Tasking only happens when
                ' FollowStationSeriesEnabled is set and WorkingBuses exists.
                If Timer Mod RefreshTime = 0 And WorkingBuses IsNot Nothing And FollowStationSeriesEnabled = True Then
                    If WorkingBuses IsNot Nothing Then
                        WorkingBusesCurrent = WorkingBuses
                        TaskBusesToFollowStationSeries()
                    End If
                End If
                If Timer Mod RefreshTime = 0 Then
                    FixDriverDespawn()
                End If
                If Timer Mod RefreshTime = 0 Then
                    If DeleteUnusedBusesEnabled = True Then
                        DeleteUnusedBuses()
                    End If
                End If
                If Timer Mod RefreshTime = 0 Then
                    DeleteNotInRithmeBuses()
                End If
                ' The player features begin later than the upkeep steps. With FeatureBegin 10 and
                ' RefreshTime 100, service starts at tick 301, the first refresh falls on tick
                ' 400, and these calls begin at tick 521.
                If Timer > ((FeatureBegin * 30) + RefreshTime + 120) Then
                    ' The boards need IsPremuim. The stop board also needs BusDisplayOn, which the
                    ' display key toggles, while the in-bus board shows whenever the player rides.
                    If IsPremuim = True Then
                        If BusDisplayOn = True Then
                            BusDisplay()
                        End If
                        BusDisplayInBus()
                    End If
                    PlayerEnterBus()
                    SkipTrack()
                    SaveBike()
                    AttachDettachBike()
                    BusFare()
                End If
                ' The display key is Context unless EnableCustomDisplayKey selects
                ' CustomDisplayKey.
                If (EnableCustomDisplayKey = False And Game.IsControlJustPressed(2, Control.Context)) Or (EnableCustomDisplayKey = True And Game.IsControlJustPressed(2, CustomDisplayKey)) Then
                    If BusDisplayOn = False And KeyReady = True Then
                        ' Clearing KeyReady here keeps the next block from switching the board
                        ' straight back off on the same press.
                        BusDisplayOn = True
                        KeyReady = False
                    End If
                    If BusDisplayOn = True And KeyReady = True Then
                        BusDisplayOn = False
                        KeyReady = False
                    End If
                End If
            End If
            Timer += 1
            ' KeyReady is re-armed every 4 ticks, limiting both this toggle and the F10 toggle in
            ' Pressed to one change per 4 ticks.
            If Timer Mod 4 = 0 Then
                KeyReady = True
            End If
            ' Above 9,999,999, Timer is wound back to 30 × FeatureBegin + 18001, which is still
            ' past the start threshold so the service keeps running. The reset waits until no bus
            ' in WorkingBuses has a non-zero TimerSet.
            If Timer > 9999999 Then
                Dim AnyBusTimed As Boolean
                AnyBusTimed = False
                For Each bus As Vehicle In WorkingBuses
                    If TimerSet(bus) <> 0 Then
                        AnyBusTimed = True
                    End If
                Next
                If AnyBusTimed = False Then
                    Timer = ((FeatureBegin * 30) + 18001)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' When the script is aborted, it removes its own buses and then every bus or airbus in the
    ''' world, together with their drivers and passengers. Setting ServiceDisabled stops further
    ''' spawning.
    ''' </summary>
    Public Sub ScriptAborted(sender As Object, e As EventArgs) Handles Me.Aborted
        For Each bus As Vehicle In WorkingBuses
            For Each Passenger As Ped In bus.Passengers
                Passenger.Delete()
            Next
            bus.GetPedOnSeat(GTA.VehicleSeat.Driver).Delete()
            bus.Delete()
        Next
        For Each bus As Vehicle In World.GetAllVehicles
            If bus.Model = "bus" Or bus.Model = "airbus" Then
                For Each Passenger As Ped In bus.Passengers
                    Passenger.Delete()
                Next
                bus.GetPedOnSeat(GTA.VehicleSeat.Driver).Delete()
                bus.Delete()
            End If
        Next
        ServiceDisabled = True
    End Sub
    ''' <summary>
    ''' F11 always re-enables the service. F10 toggles it, and the disable branch also deletes every
    ''' working bus with its driver and passengers.
    ''' </summary>
    Public Sub Pressed(sender As Object, k As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If k.KeyCode = Windows.Forms.Keys.F11 Then
            ServiceDisabled = False
            UI.ShowSubtitle("LSBS enabled", 2000)
        End If
        If k.KeyCode = Windows.Forms.Keys.F10 Then
            ' Enabling clears KeyReady, so the disable block below cannot fire on the same press
            ' and undo it.
            If KeyReady = True And ServiceDisabled = True Then
                ServiceDisabled = False
                UI.ShowSubtitle("LSBS enabled", 2000)
                KeyReady = False
            End If
            If KeyReady = True And ServiceDisabled = False Then
                For Each bus As Vehicle In WorkingBuses
                    For Each Passenger As Ped In bus.Passengers
                        Passenger.Delete()
                    Next
                    bus.GetPedOnSeat(GTA.VehicleSeat.Driver).Delete()
                    bus.Delete()
                Next
                ServiceDisabled = True
                UI.ShowSubtitle("LSBS disabled", 2000)
                KeyReady = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' While the player rides a bus of the service and does not drive it, the skip key makes a
    ''' bus standing at a stop leave at the next refresh, and puts a driving bus onto the chosen
    ''' stop, which the arrow controls move from the next stop up to the next terminal.
    ''' </summary>
    Public Sub SkipTrack()
        ' The player's last vehicle is read before the IsInVehicle check. The body then runs only
        ' when that vehicle is one of WorkingBuses and the player is not its driver.
        Dim Bus As Vehicle = Game.Player.Character.LastVehicle
        If Game.Player.Character.IsInVehicle And WorkingBuses.Contains(Bus) And Bus.GetPedOnSeat(VehicleSeat.Driver) <> Game.Player.Character Then
            If IsStopped(Bus) Then
                ShowSkipWaitingHint = True
                ShowSkipTrackHint = False
                ' Clearing Hinted here means the chosen stop is picked afresh the next time the
                ' bus drives off.
                Hinted = False
                DisplayHelpTextThisFrame("Press " & SkipWaitingKey.ToString() & " to skip waiting")
                If Game.IsControlJustPressed(2, SkipWaitingKey) Then
                    ' Interval is set to WaitTime × 30 and ExitNumber to 0 for this bus. That
                    ' leaves the wait marked as done for the next refresh.
                    Interval(Bus) = WaitTime * 30
                    ExitNumber(Bus) = 0
                End If
            Else
                ShowSkipWaitingHint = False
                ShowSkipTrackHint = True
                ' Hinted latches the choice. ChoosenStationIndex starts at the next stop once per
                ' driving stretch, so the arrow presses made on later ticks are kept.
                If Hinted = False Then
                    ChoosenStationIndex = NextStationIndex(Bus)
                    Hinted = True
                End If
                If SkipToSpecificStop Then
                    ' The chosen index stays between NextStationIndex and the first terminal
                    ' ahead. Right stops at a terminal and Left stops at the next stop.
                    If Game.IsControlJustPressed(2, Control.PhoneRight) And Not IsTerminal(ChoosenStationIndex, Line(Bus)) Then
                        ChoosenStationIndex = ChoosenStationIndex + 1
                    End If
                    If Game.IsControlJustPressed(2, Control.PhoneLeft) And ChoosenStationIndex > NextStationIndex(Bus) Then
                        ChoosenStationIndex = ChoosenStationIndex - 1
                    End If
                Else
                    ' Without SkipToSpecificStop, the only target offered is the next stop.
                    ChoosenStationIndex = NextStationIndex(Bus)
                End If
                DisplayHelpTextThisFrame("Press " & SkipWaitingKey.ToString() & " to skip to " & StationName(NextStation(ChoosenStationIndex, Line(Bus))))
                If Game.IsControlJustPressed(2, SkipWaitingKey) Then
                    Bus.Position = NextStation(ChoosenStationIndex, Line(Bus))
                    Bus.Heading = StationHeading(NextStation(ChoosenStationIndex, Line(Bus)))
                    ' The driver drops the task to the stop it was heading for, so the bus stays.
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.ClearAll()
                    ' The bus's route state is moved to the chosen stop and marked as untasked,
                    ' with its fix index cleared, so the upkeep steps treat it as a bus waiting
                    ' for a new task.
                    NextStationIndex(Bus) = ChoosenStationIndex
                    IsTasked(Bus) = False
                    LastTaskedFixIndex(Bus) = 0
                    Hinted = False
                End If
            End If
        Else
            ShowSkipWaitingHint = False
            ShowSkipTrackHint = False
            Hinted = False
        End If
    End Sub
    ''' <summary>
    ''' While the player is on foot within DisplayRadius of a stop that a service line serves, draws
    ''' a board like BusDisplayInBus: the stop's name, then one of the lines serving it, in turn
    ''' every 150 ticks, with the terminal it heads for and how many stops away its nearest bus is.
    ''' </summary>
    Public Sub BusDisplay()
        ' ShowDisplay is cleared first, so it stays false on every early exit: when the player is
        ' in a vehicle or no stop is close enough.
        ShowDisplay = False
        If Game.Player.Character.IsInVehicle Then
            Exit Sub
        End If
        Dim Station As Vector3
        Dim Found As Boolean = False
        For Each bus As Vehicle In WorkingBuses
            ' Indexes from 0 to TerminalStationIndex cover each working bus's route. The stop
            ' nearest the player within DisplayRadius wins, and Found keeps the unset Station from
            ' being compared.
            For i As Integer = 0 To TerminalStationIndex(Line(bus))
                Dim st As Vector3 = NextStation(i, Line(bus))
                If st.DistanceTo(Game.Player.Character.Position) <= DisplayRadius And (Found = False OrElse st.DistanceTo(Game.Player.Character.Position) < Station.DistanceTo(Game.Player.Character.Position)) Then
                    Station = st
                    Found = True
                End If
            Next
        Next
        If Found = False Then
            Exit Sub
        End If
        ' The lines serving the stop, each with the stop's index on its route.
        Dim Lines As New List(Of Integer)
        Dim Indexes As New List(Of Integer)
        For Each bus As Vehicle In WorkingBuses
            If Not Lines.Contains(Line(bus)) Then
                For i As Integer = 0 To TerminalStationIndex(Line(bus))
                    ' Exact vector equality matches here because Station was taken from the same
                    ' NextStation values. Each line is listed once, at its first matching index.
                    If NextStation(i, Line(bus)) = Station Then
                        Lines.Add(Line(bus))
                        Indexes.Add(i)
                        Exit For
                    End If
                Next
            End If
        Next
        ShowDisplay = True
        NumberOfLinesInStation = Lines.Count
        ' ChoosenBus advances every 150 ticks and wraps back to 1 after the last line serving the
        ' stop. It is used as a 1-based position in Lines.
        If Timer Mod 150 = 0 Then
            ChoosenBus = ChoosenBus + 1
        End If
        If ChoosenBus > NumberOfLinesInStation Then
            ChoosenBus = 1
        End If
        Dim ShownLine As Integer = Lines(ChoosenBus - 1)
        Dim StationIndex As Integer = Indexes(ChoosenBus - 1)
        Dim Terminal As Integer = StationIndex
        While IsTerminal(Terminal, ShownLine) = False
            Terminal += 1
        End While
        ' Stops from each bus of the line to this stop along the route; the nearest bus counts.
        Dim StopsAway As Integer = -1
        For Each bus As Vehicle In WorkingBuses
            If Line(bus) = ShownLine Then
                ' Stops the bus must still pass, counted around a route of TerminalStationIndex +
                ' 1 stops. With terminal index 9, stop index 2 and the bus at index 7: (2 − 7 +
                ' 10) Mod 10 = 5. A bus at index 2 gives 0.
                Dim away As Integer = (StationIndex - CurrentStationIndex(bus) + TerminalStationIndex(ShownLine) + 1) Mod (TerminalStationIndex(ShownLine) + 1)
                If StopsAway = -1 Or away < StopsAway Then
                    StopsAway = away
                End If
            End If
        Next
        Dim Background As New UIRectangle(New Point(DisplayX, DisplayY), New Size(400, 170), Color.FromArgb(150, 0, 0, 0))
        Background.Draw()
        Dim StationText As New UIText(StationName(Station), New Point(DisplayX + 256, DisplayY + 25), 0.72F, Color.FromArgb(255, 255, 255, 255), GTA.Font.Monospace, True)
        StationText.Draw()
        ' The line number uses the same two colour ranges as BusDisplayInBus, drawn lower at
        ' offset 83.
        If ShownLine > 1 And ShownLine < 300 Then
            Dim LineNumberText As New UIText(ShownLine, New Point(DisplayX + 56, DisplayY + 83), 1.0F, Color.FromArgb(255, 255, 94, 44), GTA.Font.ChaletLondon, True)
            LineNumberText.Draw()
        ElseIf ShownLine > 300 And ShownLine < 700 Then
            Dim LineNumberText As New UIText(ShownLine, New Point(DisplayX + 56, DisplayY + 83), 1.0F, Color.FromArgb(255, 36, 214, 214), GTA.Font.ChaletLondon, True)
            LineNumberText.Draw()
        End If
        Dim TerminalText As New UIText(StationName(NextStation(Terminal, ShownLine)), New Point(DisplayX + 256, DisplayY + 85), 0.5F, Color.FromArgb(255, 255, 255, 255), GTA.Font.Monospace, True)
        TerminalText.Draw()
        Dim StopsAwayText As New UIText(StopsAway & " stops away", New Point(DisplayX + 256, DisplayY + 140), 0.5F, Color.FromArgb(255, 255, 255, 255), GTA.Font.Monospace, True)
        StopsAwayText.Draw()
    End Sub
End Class
