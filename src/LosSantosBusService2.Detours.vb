Imports GTA
Partial Public Class LosSantosBusService2
    Inherits Script
    ''' <summary>
    ''' Guides a bus through a hard-coded chain of waypoints before certain stops on certain lines,
    ''' then sends it on toward the stop and sets IsTasked(Bus). Between calls, progress is kept
    ''' only in LastTaskedFixIndex(Bus). A chain therefore advances one or more steps per call and
    ''' needs repeated calls to reach its last leg. This method sets IsTasked to True but never
    ''' reads it or clears it.
    ''' </summary>
    Public Sub FixTrack(ByVal Bus As Vehicle)
        ' StationHeading is in degrees and is converted to radians here. Sin and cos of one angle
        ' are scaled by the same 13, so the horizontal offset is always 13 units long. Example:
        ' heading 0 gives X +0 and Y -13. Heading 90 gives X +13 and Y about -0.
        Dim StationAngleX As Single = Convert.ToSingle(System.Math.Sin(StationHeading(NextStation(NextStationIndex(Bus), Line(Bus))) * System.Math.PI / 180)) * 13
        ' StationAngleY is subtracted from the stop's Y just below, so a positive cosine moves the
        ' approach point toward lower Y. Example: heading 180 gives a cosine of -1 and
        ' StationAngleY -13, so the approach point lands at stop Y +13 with X about +0. Heading 45
        ' gives about 9.19 on each axis, that is X +9.19 and Y -9.19, and the horizontal length is
        ' still 13.
        Dim StationAngleY As Single = Convert.ToSingle(System.Math.Cos(StationHeading(NextStation(NextStationIndex(Bus), Line(Bus))) * System.Math.PI / 180)) * 13
        ' StationApproach is the stop point moved by that 13-unit offset, kept at the stop's own
        ' Z. Most chains end on StationApproach. The branches that end on NextStation(...) drive to
        ' the exact stop point instead. StationApproach is built on every call, before any line
        ' check, so the NextStation and StationHeading lookups for the current index run even when
        ' no branch below matches.
        Dim StationApproach As New GTA.Math.Vector3(NextStation(NextStationIndex(Bus), Line(Bus)).X + StationAngleX, NextStation(NextStationIndex(Bus), Line(Bus)).Y - StationAngleY, NextStation(NextStationIndex(Bus), Line(Bus)).Z)


        ' Each line has its own block. The line values are distinct, so at most one block runs per
        ' call, and inside it at most one stop index matches. A bus on any other line, or at any
        ' other stop index, gets no new task here.
        If Line(Bus) = 10 Then
            ' The chain for this stop has three waypoints, fix1, fix2 and fix3. LastTaskedFixIndex
            ' goes 0, 1, 2, 3 and then stays at 3 once the last leg is given.
            If NextStationIndex(Bus) = 3 Then
                ' A chain can only start while the index is 0, and this method only ever raises
                ' it. The index must therefore be 0 when a bus reaches a stop with a chain. If a
                ' value is left over, the chain resumes at that step and waits near a waypoint the
                ' bus was never sent to. This first leg uses speed 12 and style 431 in place of
                ' Speed and DrivingStyleForFix.
                If LastTaskedFixIndex(Bus) = 0 Then
                    ' This first DriveTo has no distance test, so it runs on the first call that
                    ' finds the index at 0, wherever the bus happens to be. Example: a bus 200
                    ' units from fix1 gets the fix1 task and index 1. The fix1 test below then
                    ' fails in the same call, because 200 is more than 13.
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix1, RadiusForFix, 12, 431)
                    ' Writing 1 here is what keeps this first leg from being issued again on later
                    ' calls. Every later call skips this block because the index is no longer 0.
                    LastTaskedFixIndex(Bus) = 1
                End If
                ' Each later step needs two things: the bus within 13 units of the waypoint it was
                ' last sent to, and the index equal to that step. The index check keeps a step
                ' from repeating on later calls while the bus is still near the waypoint. The
                ' 13-unit test does not depend on RadiusForFix, so a chain only moves on once the
                ' bus actually gets that close. These Ifs are not linked by Else. If the bus is
                ' already within 13 units when a step is issued, the next step runs in the same
                ' call and replaces the task just given.
                If (Bus.Position.DistanceTo(fix1) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    ' Example: a call that finds the bus 9 units from fix1 with index 1 issues
                    ' this leg toward fix2 and writes index 2. Later calls find the bus close to
                    ' fix1 but the index at 2, so this block does not run again.
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix2, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 2
                End If
                ' VB's And does not short-circuit, so DistanceTo is computed on every call even
                ' when the index does not match. The outcome is the same as with AndAlso.
                ' DistanceTo compares full three-dimensional positions, so a height difference
                ' also counts toward the 13 units.
                If (Bus.Position.DistanceTo(fix2) <= 13.0F And LastTaskedFixIndex(Bus) = 2) Then
                    ' The fix3 leg keeps RadiusForFix like the other waypoint legs. Only the leg
                    ' to StationApproach changes to Radius.
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix3, RadiusForFix, Speed, DrivingStyleForFix)
                    ' 3 is the last value this chain writes. The final block below tests for 3 and
                    ' leaves it unchanged.
                    LastTaskedFixIndex(Bus) = 3
                End If
                ' Last leg: sends the bus to StationApproach with the plain Radius, Speed and
                ' DrivingStyle, and sets IsTasked. LastTaskedFixIndex stays at 3.
                If (Bus.Position.DistanceTo(fix3) <= 13.0F And LastTaskedFixIndex(Bus) = 3) Then
                    ' Nothing here moves the index past 3, so this test stays true on every call
                    ' while the bus is within 13 units of fix3. The StationApproach task is
                    ' therefore issued again on each of those calls, until the bus is more than 13
                    ' units from fix3. After that no block here matches, and the bus keeps its
                    ' last task.
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyle)
                    ' IsTasked is written True again on each of those repeated calls. Its value
                    ' does not change after the first time.
                    IsTasked(Bus) = True
                End If
            End If
            ' A single leg with no waypoint and no index check. Each call that reaches here issues
            ' the DriveTo again, with speed 12 and style 447, and sets IsTasked.
            If NextStationIndex(Bus) = 7 Then
                ' This stop neither reads nor writes LastTaskedFixIndex, so any value an earlier
                ' chain left stays in place. The leg goes straight to StationApproach with Radius,
                ' but with the literal speed 12 instead of Speed.
                Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, 12, 447)
                IsTasked(Bus) = True
            End If
            ' All three legs of this chain use style 262571 instead of DrivingStyleForFix. The leg
            ' to fix5 drops to speed 8.
            If NextStationIndex(Bus) = 16 Then
                ' Stop 16 on this line has two waypoints, fix12 and then fix5. The index goes 0,
                ' 1, 2, and the last leg runs from index 2.
                If LastTaskedFixIndex(Bus) = 0 Then
                    ' The literal style 262571 is passed where most chains pass
                    ' DrivingStyleForFix. The speed is still the shared Speed value.
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix12, RadiusForFix, Speed, 262571)
                    LastTaskedFixIndex(Bus) = 1
                End If
                ' The guard pairs the distance to fix12 with index 1, the value written by the
                ' first leg, so this step can only follow that leg.
                If (Bus.Position.DistanceTo(fix12) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    ' Only this leg drops to the literal speed 8. RadiusForFix is kept.
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix5, RadiusForFix, 8, 262571)
                    LastTaskedFixIndex(Bus) = 2
                End If
                ' The index stays at 2 after the last leg, so the StationApproach task is issued
                ' again on each call while the bus is within 13 units of fix5.
                If (Bus.Position.DistanceTo(fix5) <= 13.0F And LastTaskedFixIndex(Bus) = 2) Then
                    ' Unlike the stop 3 and stop 0 chains on this line, this last leg keeps style
                    ' 262571 rather than DrivingStyle.
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, 262571)
                    IsTasked(Bus) = True
                End If
            End If
            If NextStationIndex(Bus) = 0 Then
                ' This is the only step of the chain that runs without the bus being near a
                ' waypoint. Each of the seven later steps needs the 13-unit test.
                If LastTaskedFixIndex(Bus) = 0 Then
                    ' Every waypoint leg in this chain passes Speed and DrivingStyleForFix, except
                    ' the slow leg to fix9.
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix6, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                ' Going from index 1 to 2 needs the bus within 13 units of fix6, the target of the
                ' first leg. The bus is then sent on toward fix7.
                If (Bus.Position.DistanceTo(fix6) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix7, RadiusForFix, Speed, DrivingStyleForFix)
                    ' Each step writes exactly one more than the value it tested, so the tests
                    ' below can only fire in the order the index values give.
                    LastTaskedFixIndex(Bus) = 2
                End If
                ' Example: at index 2, a bus 20 units from fix7 gets nothing new on this call,
                ' because 20 is more than 13. At 12 units it is sent to fix8 and the index becomes
                ' 3.
                If (Bus.Position.DistanceTo(fix7) <= 13.0F And LastTaskedFixIndex(Bus) = 2) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix8, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 3
                End If
                ' With index 3, a call that finds the bus within 13 units of fix8 issues the slow
                ' leg to fix9 and moves the index to 4.
                If (Bus.Position.DistanceTo(fix8) <= 13.0F And LastTaskedFixIndex(Bus) = 3) Then
                    ' The leg to fix9 is the only one in this chain at speed 8.
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix9, RadiusForFix, 8, DrivingStyleForFix)
                    ' The fix9 test below waits for 4. The leg after that goes back to Speed.
                    LastTaskedFixIndex(Bus) = 4
                End If
                ' Example: a bus 5 units from fix9 at index 4 is sent toward fix10 at Speed, and
                ' the index becomes 5.
                If (Bus.Position.DistanceTo(fix9) <= 13.0F And LastTaskedFixIndex(Bus) = 4) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix10, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 5
                End If
                ' The test uses fix10, the target of the previous leg, together with index 5.
                If (Bus.Position.DistanceTo(fix10) <= 13.0F And LastTaskedFixIndex(Bus) = 5) Then
                    ' fix4 is driven after fix10. Only the index values set the order.
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix4, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 6
                End If
                ' fix4 is the sixth waypoint. Being within 13 units of it with index 6 sends the
                ' bus to fix11, the seventh and last waypoint.
                If (Bus.Position.DistanceTo(fix4) <= 13.0F And LastTaskedFixIndex(Bus) = 6) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix11, RadiusForFix, Speed, DrivingStyleForFix)
                    ' Index 7 is the highest value this chain writes. The last block below tests
                    ' for it and leaves it unchanged.
                    LastTaskedFixIndex(Bus) = 7
                End If
                ' This last test matches while the index is 7 and the bus is within 13 units of
                ' fix11. The index is not raised, so the StationApproach task is issued again on
                ' every call inside that radius.
                If (Bus.Position.DistanceTo(fix11) <= 13.0F And LastTaskedFixIndex(Bus) = 7) Then
                    ' Like stop 3 on this line, this chain finishes with DrivingStyle, not
                    ' DrivingStyleForFix. The index is left at 7.
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyle)
                    ' IsTasked is set on each call in which the last leg is issued, whether it is
                    ' the first call or a repeat.
                    IsTasked(Bus) = True
                End If

            End If
        End If


        ' From here on, most chains finish with DrivingStyleForFix rather than DrivingStyle.
        If Line(Bus) = 2 Then
            If NextStationIndex(Bus) = 4 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    ' The first leg uses DrivingStyleForFix, not one of the literal styles used at
                    ' several other stops on this line.
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix13, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                ' The last leg needs index 1 and the bus within 13 units of fix13. The index stays
                ' at 1, so the task is issued again on each call inside that radius.
                If (Bus.Position.DistanceTo(fix13) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    ' The last leg uses speed 10 instead of Speed.
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, 10, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If
            End If
            If NextStationIndex(Bus) = 10 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    ' The first leg uses style 262571 and the second uses 262586. Both replace
                    ' DrivingStyleForFix.
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix14, RadiusForFix, Speed, 262571)
                    ' Index 1 keeps this first leg from running again and lets the fix14 test
                    ' below match.
                    LastTaskedFixIndex(Bus) = 1
                End If
                ' Example: at index 1 with the bus 11 units from fix14, this sends the bus toward
                ' fix15 with style 262586 and writes index 2. At 14 units nothing happens and the
                ' bus keeps its fix14 task.
                If (Bus.Position.DistanceTo(fix14) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix15, RadiusForFix, Speed, 262586)
                    LastTaskedFixIndex(Bus) = 2
                End If
                ' The test pairs fix15 with index 2. The last leg also changes RadiusForFix to
                ' Radius.
                If (Bus.Position.DistanceTo(fix15) <= 13.0F And LastTaskedFixIndex(Bus) = 2) Then
                    ' The last leg to StationApproach runs at speed 4.
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, 4, DrivingStyleForFix)
                    ' The index is left at 2 here, so while the bus stays within 13 units of fix15
                    ' the slow leg to StationApproach is issued again on each call.
                    IsTasked(Bus) = True
                End If

            End If
            ' Stops 10 and 24 advance the same LastTaskedFixIndex entry for the bus. They never
            ' run in one call, because NextStationIndex holds a single value.
            If NextStationIndex(Bus) = 24 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    ' This has the same shape and styles as stop 10 on this line, with fix18 and
                    ' fix19 as the waypoints.
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix18, RadiusForFix, Speed, 262571)
                    LastTaskedFixIndex(Bus) = 1
                End If
                ' At index 1 near fix18, the leg to fix19 gets style 262586, the same style as the
                ' second leg at stop 10.
                If (Bus.Position.DistanceTo(fix18) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix19, RadiusForFix, Speed, 262586)
                    LastTaskedFixIndex(Bus) = 2
                End If
                ' This last leg keeps Speed, where stop 10 drops to 4. The index stays at 2.
                If (Bus.Position.DistanceTo(fix19) <= 13.0F And LastTaskedFixIndex(Bus) = 2) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If
            End If

            ' Both legs use style 262571, and the chain has only one waypoint.
            If NextStationIndex(Bus) = 14 Then
                ' The chain for stop 14 is two legs long: fix16, then StationApproach from index
                ' 1.
                If LastTaskedFixIndex(Bus) = 0 Then
                    ' The first leg pairs style 262571 with the shared Speed.
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix16, RadiusForFix, Speed, 262571)
                    LastTaskedFixIndex(Bus) = 1
                End If
                ' Index 1 is left in place after this leg, so the StationApproach task is issued
                ' again while the bus stays within 13 units of fix16.
                If (Bus.Position.DistanceTo(fix16) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, 262571)
                    IsTasked(Bus) = True
                End If
            End If

            If NextStationIndex(Bus) = 16 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    ' The first leg uses style 262571 at Speed. The style goes back to
                    ' DrivingStyleForFix from the next leg on.
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix17, RadiusForFix, Speed, 262571)
                    LastTaskedFixIndex(Bus) = 1
                End If
                If (Bus.Position.DistanceTo(fix17) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    ' The leg to fix49 runs at speed 10 with DrivingStyleForFix.
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix49, RadiusForFix, 10, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 2
                End If
                If (Bus.Position.DistanceTo(fix49) <= 13.0F And LastTaskedFixIndex(Bus) = 2) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If

            End If

            If NextStationIndex(Bus) = 0 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    ' All three waypoint legs here use style 262571.
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix20, RadiusForFix, Speed, 262571)
                    LastTaskedFixIndex(Bus) = 1
                End If
                If (Bus.Position.DistanceTo(fix20) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    ' Only the leg to fix52 uses the literal speed 12. The legs before and after
                    ' it use Speed.
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix52, RadiusForFix, 12, 262571)
                    LastTaskedFixIndex(Bus) = 2
                End If
                ' The test for fix52 pairs with index 2. The bus is then sent on to fix21, the
                ' third waypoint.
                If (Bus.Position.DistanceTo(fix52) <= 13.0F And LastTaskedFixIndex(Bus) = 2) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix21, RadiusForFix, Speed, 262571)
                    LastTaskedFixIndex(Bus) = 3
                End If
                ' Index 3 near fix21 starts the last leg.
                If (Bus.Position.DistanceTo(fix21) <= 13.0F And LastTaskedFixIndex(Bus) = 3) Then
                    ' Only this last leg changes from style 262571 to DrivingStyleForFix. The
                    ' index stays at 3.
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If
            End If

        End If


        If Line(Bus) = 4 Then
            ' Stop 0 goes through fix22 and then fix23. No other block in this method uses either
            ' waypoint.
            If NextStationIndex(Bus) = 0 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix22, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                ' Example: a bus 8 units from fix22 at index 1 is sent to fix23, and the index
                ' becomes 2.
                If (Bus.Position.DistanceTo(fix22) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix23, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 2
                End If
                ' Within 13 units of fix23 at index 2, the last leg goes to StationApproach, and
                ' the index stays at 2.
                If (Bus.Position.DistanceTo(fix23) <= 13.0F And LastTaskedFixIndex(Bus) = 2) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If

            End If
            If NextStationIndex(Bus) = 11 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix17, RadiusForFix, Speed, 262571)
                    LastTaskedFixIndex(Bus) = 1
                End If
                If (Bus.Position.DistanceTo(fix17) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    ' The leg to fix49 runs at speed 10 with DrivingStyleForFix, as in the other
                    ' copies of this chain.
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix49, RadiusForFix, 10, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 2
                End If
                ' Unlike those copies, the last leg here targets NextStation(...) itself, so the
                ' 13-unit offset built from StationHeading is not used.
                If (Bus.Position.DistanceTo(fix49) <= 13.0F And LastTaskedFixIndex(Bus) = 2) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, NextStation(NextStationIndex(Bus), Line(Bus)), Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If

            End If
        End If
        If Line(Bus) = 14 Then
            If NextStationIndex(Bus) = 0 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    ' The first leg goes to fix27 at Speed with DrivingStyleForFix, and index 1
                    ' follows.
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix27, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                ' Index 1 near fix27 moves the bus on to fix45.
                If (Bus.Position.DistanceTo(fix27) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix45, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 2
                End If
                ' Index 2 near fix45 starts the slow leg to fix46.
                If (Bus.Position.DistanceTo(fix45) <= 13.0F And LastTaskedFixIndex(Bus) = 2) Then
                    ' The leg to fix46 runs at speed 10.
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix46, RadiusForFix, 10, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 3
                End If
                ' Index 3 near fix46 sends the bus to fix28 at Speed again.
                If (Bus.Position.DistanceTo(fix46) <= 13.0F And LastTaskedFixIndex(Bus) = 3) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix28, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 4
                End If
                ' Index 4 near fix28 gives the last leg, and the index stays at 4, so the leg is
                ' issued again while the bus is within 13 units of fix28.
                If (Bus.Position.DistanceTo(fix28) <= 13.0F And LastTaskedFixIndex(Bus) = 4) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If

            End If
            If NextStationIndex(Bus) = 10 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix17, RadiusForFix, Speed, 262571)
                    LastTaskedFixIndex(Bus) = 1
                End If
                If (Bus.Position.DistanceTo(fix17) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix49, RadiusForFix, 10, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 2
                End If
                ' The last leg needs index 2 and the bus within 13 units of fix49.
                If (Bus.Position.DistanceTo(fix49) <= 13.0F And LastTaskedFixIndex(Bus) = 2) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If
            End If
        End If
        If Line(Bus) = 16 Then
            If NextStationIndex(Bus) = 0 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix27, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                If (Bus.Position.DistanceTo(fix27) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix45, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 2
                End If
                ' The leg to fix46 is the slow step here too, at speed 10.
                If (Bus.Position.DistanceTo(fix45) <= 13.0F And LastTaskedFixIndex(Bus) = 2) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix46, RadiusForFix, 10, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 3
                End If
                If (Bus.Position.DistanceTo(fix46) <= 13.0F And LastTaskedFixIndex(Bus) = 3) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix28, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 4
                End If
                If (Bus.Position.DistanceTo(fix28) <= 13.0F And LastTaskedFixIndex(Bus) = 4) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If

            End If
            If NextStationIndex(Bus) = 9 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix17, RadiusForFix, Speed, 262571)
                    LastTaskedFixIndex(Bus) = 1
                End If
                If (Bus.Position.DistanceTo(fix17) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix49, RadiusForFix, 10, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 2
                End If
                If (Bus.Position.DistanceTo(fix49) <= 13.0F And LastTaskedFixIndex(Bus) = 2) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If
            End If
        End If

        If Line(Bus) = 20 Then
            If NextStationIndex(Bus) = 1 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix44, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                ' Index 1 within 13 units of fix44 starts the last leg.
                If (Bus.Position.DistanceTo(fix44) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    ' The last leg targets the exact NextStation point with Radius, so
                    ' StationApproach is built but not used at this stop.
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, NextStation(NextStationIndex(Bus), Line(Bus)), Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If
            End If

            If NextStationIndex(Bus) = 14 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix24, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                ' Example: at index 1, a bus 3 units from fix24 is sent to fix25, and the index
                ' becomes 2.
                If (Bus.Position.DistanceTo(fix24) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix25, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 2
                End If
                ' Index 2 near fix25 sends the bus to StationApproach and leaves the index at 2.
                If (Bus.Position.DistanceTo(fix25) <= 13.0F And LastTaskedFixIndex(Bus) = 2) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If
            End If

            ' A single leg straight to the exact stop point, with no index check. It is issued
            ' again on every call that reaches here.
            If NextStationIndex(Bus) = 22 Then
                ' NextStationIndex 22 does not read or write LastTaskedFixIndex, so the entry
                ' keeps whatever an earlier chain left.
                Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, NextStation(NextStationIndex(Bus), Line(Bus)), Radius, Speed, DrivingStyleForFix)
                IsTasked(Bus) = True
            End If

            If NextStationIndex(Bus) = 25 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix26, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                ' Index 1 near fix26 moves the bus on to fix34.
                If (Bus.Position.DistanceTo(fix26) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix34, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 2
                End If
                ' Index 2 near fix34 gives the last leg, which is issued again while the bus stays
                ' within 13 units of fix34.
                If (Bus.Position.DistanceTo(fix34) <= 13.0F And LastTaskedFixIndex(Bus) = 2) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If

            End If

        End If

        If Line(Bus) = 21 Then
            ' Stop 5 has four waypoints, fix38, fix39, fix47 and fix48, so the index climbs to 4
            ' before the last leg.
            If NextStationIndex(Bus) = 5 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix38, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                ' Index 1 near fix38 gives the slow leg to fix39.
                If (Bus.Position.DistanceTo(fix38) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    ' The leg to fix39 runs at speed 10.
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix39, RadiusForFix, 10, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 2
                End If
                ' Index 2 near fix39 goes back to Speed for the leg to fix47.
                If (Bus.Position.DistanceTo(fix39) <= 13.0F And LastTaskedFixIndex(Bus) = 2) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix47, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 3
                End If
                ' Index 3 near fix47 starts the leg to fix48.
                If (Bus.Position.DistanceTo(fix47) <= 13.0F And LastTaskedFixIndex(Bus) = 3) Then
                    ' The leg to fix48 runs at speed 10 with style 263083 in place of
                    ' DrivingStyleForFix.
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix48, RadiusForFix, 10, 263083)
                    LastTaskedFixIndex(Bus) = 4
                End If
                ' Example: a bus 7 units from fix48 at index 4 is sent to the stop point itself.
                ' The index stays at 4, so the task is issued again while the bus remains within
                ' 13 units of fix48.
                If (Bus.Position.DistanceTo(fix48) <= 13.0F And LastTaskedFixIndex(Bus) = 4) Then
                    ' This chain ends on the exact stop point, not StationApproach.
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, NextStation(NextStationIndex(Bus), Line(Bus)), Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If
            End If
            If NextStationIndex(Bus) = 11 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix51, RadiusForFix, 12, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                ' Index 1 near fix51 sends the bus to StationApproach at Speed.
                If (Bus.Position.DistanceTo(fix51) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If
            End If

        End If

        If Line(Bus) = 30 Then
            If NextStationIndex(Bus) = 10 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix29, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                ' Index 1 near fix29 moves the bus on to fix30.
                If (Bus.Position.DistanceTo(fix29) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix30, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 2
                End If
                ' Index 2 near fix30 gives the StationApproach leg and leaves the index at 2.
                If (Bus.Position.DistanceTo(fix30) <= 13.0F And LastTaskedFixIndex(Bus) = 2) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If

            End If
            If NextStationIndex(Bus) = 0 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix25, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                ' Index 1 near fix25 sends the bus to fix35.
                If (Bus.Position.DistanceTo(fix25) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix35, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 2
                End If
                ' Index 2 near fix35 sends the bus to fix36.
                If (Bus.Position.DistanceTo(fix35) <= 13.0F And LastTaskedFixIndex(Bus) = 2) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix36, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 3
                End If
                ' Index 3 near fix36 sends the bus to fix37.
                If (Bus.Position.DistanceTo(fix36) <= 13.0F And LastTaskedFixIndex(Bus) = 3) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix37, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 4
                End If
                ' Example: index 4 and a bus exactly 13.0 units from fix37 pass the test, because
                ' the comparison is less than or equal. At 13.1 units the call gives no new task.
                If (Bus.Position.DistanceTo(fix37) <= 13.0F And LastTaskedFixIndex(Bus) = 4) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If

            End If

        End If

        If Line(Bus) = 33 Then
            If NextStationIndex(Bus) = 1 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix44, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                If (Bus.Position.DistanceTo(fix44) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, NextStation(NextStationIndex(Bus), Line(Bus)), Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If
            End If

            If NextStationIndex(Bus) = 18 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix24, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                If (Bus.Position.DistanceTo(fix24) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix25, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 2
                End If
                ' Index 2 near fix25 gives the StationApproach leg.
                If (Bus.Position.DistanceTo(fix25) <= 13.0F And LastTaskedFixIndex(Bus) = 2) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If
            End If

            ' A single leg with no index check, reissued on every call that reaches here.
            If NextStationIndex(Bus) = 31 Then
                ' This branch leaves LastTaskedFixIndex as it was.
                Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, NextStation(NextStationIndex(Bus), Line(Bus)), Radius, Speed, DrivingStyleForFix)
                IsTasked(Bus) = True
            End If

            ' Stop 34 goes through fix26 and then fix34, ending at StationApproach.
            If NextStationIndex(Bus) = 34 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix26, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                If (Bus.Position.DistanceTo(fix26) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix34, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 2
                End If
                ' Index 2 near fix34 gives the last leg, which repeats while the bus stays within
                ' 13 units.
                If (Bus.Position.DistanceTo(fix34) <= 13.0F And LastTaskedFixIndex(Bus) = 2) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If

            End If

        End If

        If Line(Bus) = 45 Then
            ' The order is fix40, fix31, fix32, fix33, so the index climbs to 4.
            If NextStationIndex(Bus) = 6 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix40, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                ' Index 1 near fix40 sends the bus to fix31.
                If (Bus.Position.DistanceTo(fix40) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix31, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 2
                End If
                ' Index 2 near fix31 sends the bus to fix32.
                If (Bus.Position.DistanceTo(fix31) <= 13.0F And LastTaskedFixIndex(Bus) = 2) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix32, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 3
                End If
                ' Index 3 near fix32 sends the bus to fix33.
                If (Bus.Position.DistanceTo(fix32) <= 13.0F And LastTaskedFixIndex(Bus) = 3) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix33, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 4
                End If
                ' Index 4 near fix33 gives the StationApproach leg, and the index stays at 4.
                If (Bus.Position.DistanceTo(fix33) <= 13.0F And LastTaskedFixIndex(Bus) = 4) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If

            End If

            If NextStationIndex(Bus) = 14 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix51, RadiusForFix, 12, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                If (Bus.Position.DistanceTo(fix51) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If
            End If

        End If

        If Line(Bus) = 60 Then
            ' A single leg with no index check, reissued on every call that reaches here.
            If NextStationIndex(Bus) = 12 Then
                ' Each call at index 12 issues this leg again and sets IsTasked, with the index
                ' entry untouched.
                Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, NextStation(NextStationIndex(Bus), Line(Bus)), Radius, Speed, DrivingStyleForFix)
                IsTasked(Bus) = True
            End If
            ' Stop 16 uses a single waypoint, fix41.
            If NextStationIndex(Bus) = 16 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix41, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                ' Index 1 near fix41 sends the bus to StationApproach and leaves the index at 1.
                If (Bus.Position.DistanceTo(fix41) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If

            End If
            ' Stop 19 goes through fix50 and then fix53.
            If NextStationIndex(Bus) = 19 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix50, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                ' Index 1 near fix50 moves the bus on to fix53.
                If (Bus.Position.DistanceTo(fix50) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix53, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 2
                End If
                ' Index 2 near fix53 gives the last leg to StationApproach.
                If (Bus.Position.DistanceTo(fix53) <= 13.0F And LastTaskedFixIndex(Bus) = 2) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If

            End If
            ' After fix42 and fix43, the bus is sent to the exact stop point, not StationApproach.
            If NextStationIndex(Bus) = 0 Then
                ' The first leg of this chain goes to fix42.
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix42, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                ' Index 1 near fix42 sends the bus to fix43.
                If (Bus.Position.DistanceTo(fix42) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix43, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 2
                End If
                ' Index 2 near fix43 sends the bus to the stop point itself with Radius.
                If (Bus.Position.DistanceTo(fix43) <= 13.0F And LastTaskedFixIndex(Bus) = 2) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, NextStation(NextStationIndex(Bus), Line(Bus)), Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If

            End If

        End If
        If Line(Bus) = 115 Then
            If NextStationIndex(Bus) = 0 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix26, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                ' Index 1 near fix26 moves the bus on to fix34.
                If (Bus.Position.DistanceTo(fix26) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix34, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 2
                End If
                If (Bus.Position.DistanceTo(fix34) <= 13.0F And LastTaskedFixIndex(Bus) = 2) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If

            End If

        End If

        If Line(Bus) = 204 Then
            If NextStationIndex(Bus) = 0 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix54, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                ' Index 1 near fix54 sends the bus to fix55.
                If (Bus.Position.DistanceTo(fix54) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix55, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 2
                End If
                ' Index 2 near fix55 gives the StationApproach leg.
                If (Bus.Position.DistanceTo(fix55) <= 13.0F And LastTaskedFixIndex(Bus) = 2) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If

            End If

            ' A single leg with no index check, reissued on every call that reaches here.
            If NextStationIndex(Bus) = 10 Then
                ' Each call at index 10 issues this leg again, and LastTaskedFixIndex is not
                ' touched.
                Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, NextStation(NextStationIndex(Bus), Line(Bus)), Radius, Speed, DrivingStyleForFix)
                IsTasked(Bus) = True
            End If

        End If
        If Line(Bus) = 217 Then
            If NextStationIndex(Bus) = 7 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix35, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                If (Bus.Position.DistanceTo(fix35) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix36, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 2
                End If
                ' Index 2 near fix36 gives the last leg, and the index stays at 2.
                If (Bus.Position.DistanceTo(fix36) <= 13.0F And LastTaskedFixIndex(Bus) = 2) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If

            End If
            ' The legs run fix57, fix58, fix59, then StationApproach.
            If NextStationIndex(Bus) = 0 Then
                ' Stop 0 starts with the leg to fix57, at index 0.
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix57, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                ' Index 1 near fix57 sends the bus to fix58.
                If (Bus.Position.DistanceTo(fix57) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix58, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 2
                End If
                ' Index 2 near fix58 sends the bus to fix59.
                If (Bus.Position.DistanceTo(fix58) <= 13.0F And LastTaskedFixIndex(Bus) = 2) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix59, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 3
                End If
                ' Index 3 near fix59 gives the StationApproach leg and leaves the index at 3.
                If (Bus.Position.DistanceTo(fix59) <= 13.0F And LastTaskedFixIndex(Bus) = 3) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If

            End If
            ' Stop 11 uses a single waypoint, fix56.
            If NextStationIndex(Bus) = 11 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix56, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                ' Index 1 near fix56 sends the bus to StationApproach.
                If (Bus.Position.DistanceTo(fix56) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If

            End If

        End If

        If Line(Bus) = 220 Then
            ' Stop 0 goes through fix69, fix60 and fix61, and the index climbs to 3.
            If NextStationIndex(Bus) = 0 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix69, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                ' Index 1 near fix69 starts the slow leg to fix60.
                If (Bus.Position.DistanceTo(fix69) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    ' The leg to fix60 runs at speed 5. The legs before and after it use Speed.
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix60, RadiusForFix, 5, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 2
                End If
                ' Example: at index 2, a bus 6 units from fix60 is sent to fix61 at Speed, and the
                ' index becomes 3.
                If (Bus.Position.DistanceTo(fix60) <= 13.0F And LastTaskedFixIndex(Bus) = 2) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix61, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 3
                End If
                ' Index 3 near fix61 gives the StationApproach leg.
                If (Bus.Position.DistanceTo(fix61) <= 13.0F And LastTaskedFixIndex(Bus) = 3) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If

            End If

            ' Stop 3 has a single waypoint, fix63.
            If NextStationIndex(Bus) = 3 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    ' Here the very first leg runs at speed 5.
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix63, RadiusForFix, 5, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                ' Index 1 near fix63 sends the bus to StationApproach at Speed, after the slow
                ' first leg.
                If (Bus.Position.DistanceTo(fix63) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If

            End If

            If NextStationIndex(Bus) = 12 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix64, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                ' Index 1 near fix64 gives the StationApproach leg and leaves the index at 1.
                If (Bus.Position.DistanceTo(fix64) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If
            End If

        End If

        ' This is the longest chain here. The index reaches 8, and the order is fix65, fix66,
        ' fix68, fix70, fix67, fix62, fix71, fix72, then the exact stop point. The waypoint
        ' numbers are not in driving order.
        If Line(Bus) = 233 Then
            ' Only stop 8 is guided on this line.
            If NextStationIndex(Bus) = 8 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix65, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                ' Index 1 near fix65 sends the bus to fix66.
                If (Bus.Position.DistanceTo(fix65) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix66, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 2
                End If
                ' Index 2 near fix66 sends the bus to fix68.
                If (Bus.Position.DistanceTo(fix66) <= 13.0F And LastTaskedFixIndex(Bus) = 2) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix68, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 3
                End If
                ' Index 3 near fix68 sends the bus to fix70.
                If (Bus.Position.DistanceTo(fix68) <= 13.0F And LastTaskedFixIndex(Bus) = 3) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix70, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 4
                End If
                ' Index 4 near fix70 starts the leg to fix67.
                If (Bus.Position.DistanceTo(fix70) <= 13.0F And LastTaskedFixIndex(Bus) = 4) Then
                    ' The leg to fix67 uses style 16777643 in place of DrivingStyleForFix.
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix67, RadiusForFix, Speed, 16777643)
                    LastTaskedFixIndex(Bus) = 5
                End If
                ' Index 5 near fix67 goes back to DrivingStyleForFix for the leg to fix62.
                If (Bus.Position.DistanceTo(fix67) <= 13.0F And LastTaskedFixIndex(Bus) = 5) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix62, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 6
                End If
                ' Index 6 near fix62 sends the bus to fix71.
                If (Bus.Position.DistanceTo(fix62) <= 13.0F And LastTaskedFixIndex(Bus) = 6) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix71, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 7
                End If
                ' Index 7 near fix71 sends the bus to fix72, the last waypoint.
                If (Bus.Position.DistanceTo(fix71) <= 13.0F And LastTaskedFixIndex(Bus) = 7) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix72, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 8
                End If
                ' Example: at index 8, a bus 10 units from fix72 is sent to the stop point. At 15
                ' units the call does nothing and the bus keeps its fix72 task.
                If (Bus.Position.DistanceTo(fix72) <= 13.0F And LastTaskedFixIndex(Bus) = 8) Then
                    ' The index is left at 8, and the bus is sent to the exact stop point rather
                    ' than StationApproach.
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, NextStation(NextStationIndex(Bus), Line(Bus)), Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If
            End If

        End If

        If Line(Bus) = 240 Then
            If NextStationIndex(Bus) = 1 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix44, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                If (Bus.Position.DistanceTo(fix44) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, NextStation(NextStationIndex(Bus), Line(Bus)), Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If
            End If
            ' Stop 9 goes through fix64 and then StationApproach.
            If NextStationIndex(Bus) = 9 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix64, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                If (Bus.Position.DistanceTo(fix64) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If
            End If

            ' A single leg with no index check, reissued on every call that reaches here.
            If NextStationIndex(Bus) = 12 Then
                ' Each call at index 12 issues this leg again without touching the index entry.
                Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, NextStation(NextStationIndex(Bus), Line(Bus)), Radius, Speed, DrivingStyleForFix)
                IsTasked(Bus) = True
            End If

        End If

        If Line(Bus) = 250 Then
            If NextStationIndex(Bus) = 0 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix29, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                If (Bus.Position.DistanceTo(fix29) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix30, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 2
                End If
                ' Index 2 near fix30 gives the StationApproach leg.
                If (Bus.Position.DistanceTo(fix30) <= 13.0F And LastTaskedFixIndex(Bus) = 2) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If

            End If
            ' A single leg with no index check, reissued on every call that reaches here.
            If NextStationIndex(Bus) = 7 Then
                ' Each call at index 7 issues this leg again, and LastTaskedFixIndex is not
                ' touched.
                Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, NextStation(NextStationIndex(Bus), Line(Bus)), Radius, Speed, DrivingStyleForFix)
                IsTasked(Bus) = True
            End If

        End If

        If Line(Bus) = 430 Then
            If NextStationIndex(Bus) = 0 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix73, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                ' Index 1 near fix73 sends the bus to fix74.
                If (Bus.Position.DistanceTo(fix73) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix74, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 2
                End If
                ' Index 2 near fix74 gives the StationApproach leg and leaves the index at 2.
                If (Bus.Position.DistanceTo(fix74) <= 13.0F And LastTaskedFixIndex(Bus) = 2) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If

            End If

            ' The stop 7 chain goes through fix20, fix52 and fix21, with style 262571 on each
            ' waypoint leg.
            If NextStationIndex(Bus) = 7 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix20, RadiusForFix, Speed, 262571)
                    LastTaskedFixIndex(Bus) = 1
                End If
                If (Bus.Position.DistanceTo(fix20) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    ' The leg to fix52 uses the literal speed 12.
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix52, RadiusForFix, 12, 262571)
                    LastTaskedFixIndex(Bus) = 2
                End If
                If (Bus.Position.DistanceTo(fix52) <= 13.0F And LastTaskedFixIndex(Bus) = 2) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix21, RadiusForFix, Speed, 262571)
                    LastTaskedFixIndex(Bus) = 3
                End If
                ' Index 3 near fix21 gives the last leg with DrivingStyleForFix.
                If (Bus.Position.DistanceTo(fix21) <= 13.0F And LastTaskedFixIndex(Bus) = 3) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If
            End If

        End If
        If Line(Bus) = 432 Then
            If NextStationIndex(Bus) = 0 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix73, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                If (Bus.Position.DistanceTo(fix73) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix74, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 2
                End If
                ' Index 2 near fix74 gives the StationApproach leg.
                If (Bus.Position.DistanceTo(fix74) <= 13.0F And LastTaskedFixIndex(Bus) = 2) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If

            End If


        End If
        If Line(Bus) = 434 Then
            If NextStationIndex(Bus) = 0 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix73, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                If (Bus.Position.DistanceTo(fix73) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix74, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 2
                End If
                If (Bus.Position.DistanceTo(fix74) <= 13.0F And LastTaskedFixIndex(Bus) = 2) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If

            End If

            If NextStationIndex(Bus) = 6 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix78, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                ' Index 1 near fix78 starts the leg to fix79, which runs at speed 10 with the
                ' literal style 263595.
                If (Bus.Position.DistanceTo(fix78) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix79, RadiusForFix, 10, 263595)
                    LastTaskedFixIndex(Bus) = 2
                End If
                ' Index 2 near fix79 gives the StationApproach leg at Speed with
                ' DrivingStyleForFix.
                If (Bus.Position.DistanceTo(fix79) <= 13.0F And LastTaskedFixIndex(Bus) = 2) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If

            End If


        End If
        If Line(Bus) = 436 Then
            If NextStationIndex(Bus) = 0 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix73, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                If (Bus.Position.DistanceTo(fix73) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix74, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 2
                End If
                If (Bus.Position.DistanceTo(fix74) <= 13.0F And LastTaskedFixIndex(Bus) = 2) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If

            End If

            ' Stop 3 uses a single waypoint, fix80.
            If NextStationIndex(Bus) = 3 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix80, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                ' Index 1 near fix80 gives the last leg and leaves the index at 1.
                If (Bus.Position.DistanceTo(fix80) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If

            End If
            If NextStationIndex(Bus) = 9 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix64, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                If (Bus.Position.DistanceTo(fix64) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If

            End If

            ' Stop 13 uses a single waypoint, fix81.
            If NextStationIndex(Bus) = 13 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix81, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                ' Index 1 near fix81 sends the bus to StationApproach.
                If (Bus.Position.DistanceTo(fix81) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If

            End If
        End If
        If Line(Bus) = 534 Then

            If NextStationIndex(Bus) = 7 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix27, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                If (Bus.Position.DistanceTo(fix27) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix45, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 2
                End If
                ' Index 2 near fix45 gives the last leg.
                If (Bus.Position.DistanceTo(fix45) <= 13.0F And LastTaskedFixIndex(Bus) = 2) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If

            End If

            If NextStationIndex(Bus) = 0 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix78, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                If (Bus.Position.DistanceTo(fix78) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    ' The leg to fix79 runs at speed 10 with style 263595.
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix79, RadiusForFix, 10, 263595)
                    LastTaskedFixIndex(Bus) = 2
                End If
                If (Bus.Position.DistanceTo(fix79) <= 13.0F And LastTaskedFixIndex(Bus) = 2) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If
            End If

            ' Stop 4 uses a single waypoint, fix84.
            If NextStationIndex(Bus) = 4 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix84, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                ' Index 1 near fix84 gives the StationApproach leg.
                If (Bus.Position.DistanceTo(fix84) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If

            End If

        End If
        If Line(Bus) = 576 Then
            ' Stop 0 goes through fix75, fix76 and fix77, and the index reaches 3.
            If NextStationIndex(Bus) = 0 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix75, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                ' Index 1 near fix75 sends the bus to fix76.
                If (Bus.Position.DistanceTo(fix75) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix76, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 2
                End If
                ' Index 2 near fix76 sends the bus to fix77.
                If (Bus.Position.DistanceTo(fix76) <= 13.0F And LastTaskedFixIndex(Bus) = 2) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix77, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 3
                End If
                ' Index 3 near fix77 gives the StationApproach leg and leaves the index at 3.
                If (Bus.Position.DistanceTo(fix77) <= 13.0F And LastTaskedFixIndex(Bus) = 3) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If

            End If
            If NextStationIndex(Bus) = 7 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix27, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                ' Index 1 near fix27 goes straight on to fix28.
                If (Bus.Position.DistanceTo(fix27) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix28, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 2
                End If
                ' Index 2 near fix28 gives the last leg.
                If (Bus.Position.DistanceTo(fix28) <= 13.0F And LastTaskedFixIndex(Bus) = 2) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If

            End If

            ' Stop 3 uses a single waypoint, fix82.
            If NextStationIndex(Bus) = 3 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix82, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                If (Bus.Position.DistanceTo(fix82) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If

            End If

            ' Stop 10 uses a single waypoint, fix85.
            If NextStationIndex(Bus) = 10 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix85, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                If (Bus.Position.DistanceTo(fix85) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If

            End If

            ' Stop 11 uses a single waypoint, fix83. It ends at StationApproach like the other
            ' one-waypoint chains on this line.
            If NextStationIndex(Bus) = 11 Then
                If LastTaskedFixIndex(Bus) = 0 Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, fix83, RadiusForFix, Speed, DrivingStyleForFix)
                    LastTaskedFixIndex(Bus) = 1
                End If
                ' Index 1 near fix83 gives the last leg, which is issued again while the bus stays
                ' within 13 units of fix83.
                If (Bus.Position.DistanceTo(fix83) <= 13.0F And LastTaskedFixIndex(Bus) = 1) Then
                    Bus.GetPedOnSeat(VehicleSeat.Driver).Task.DriveTo(Bus, StationApproach, Radius, Speed, DrivingStyleForFix)
                    IsTasked(Bus) = True
                End If
            End If

        End If

    End Sub

End Class
