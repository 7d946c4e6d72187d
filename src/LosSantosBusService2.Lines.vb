Imports GTA
Imports GTA.Math
Imports GTA.Native
Imports System.Windows.Forms

Partial Public Class LosSantosBusService2
    Inherits Script

#Region "Methods"
#Region "Bus"
    ''' <summary>
    ''' This maps a bus to its line by comparing it with each bus field in turn, and the first match
    ''' wins. A vehicle stored in two fields therefore takes the earlier line. A bus added here must
    ''' also be added to Number and Driver, and its line's count in MaxBusNumber must be raised.
    ''' </summary>
    Public Function Line(Bus As Vehicle) As Integer
        ' Each test compares the vehicle with a stored bus field, so the result depends on which
        ' field holds the vehicle. The number returned is the key that MaxBusNumber, IsTerminal,
        ' TerminalStationIndex, IsTrackInProblem, ShouldWork and LiveryNumber branch on. A line
        ' number returned here must appear in each of those tables. Otherwise it gets their
        ' fallbacks: 0, False, 0, False, False after the start period, and 0.
        If Bus = Line10Bus1 Then Return 10

        If Bus = Line10Bus2 Then Return 10

        If Bus = Line2Bus1 Then Return 2

        If Bus = Line2Bus2 Then Return 2

        If Bus = Line2Bus3 Then Return 2

        If Bus = Line4Bus1 Then Return 4

        If Bus = Line4Bus2 Then Return 4

        If Bus = Line4Bus3 Then Return 4

        If Bus = Line14Bus1 Then Return 14

        If Bus = Line14Bus2 Then Return 14

        If Bus = Line16Bus1 Then Return 16

        If Bus = Line16Bus2 Then Return 16

        If Bus = Line20Bus1 Then Return 20

        If Bus = Line20Bus2 Then Return 20

        If Bus = Line20Bus3 Then Return 20

        If Bus = Line20Bus4 Then Return 20

        If Bus = Line20Bus5 Then Return 20

        If Bus = Line20Bus6 Then Return 20

        If Bus = Line21Bus1 Then Return 21

        If Bus = Line30Bus1 Then Return 30

        If Bus = Line30Bus2 Then Return 30

        If Bus = Line30Bus3 Then Return 30

        If Bus = Line30Bus4 Then Return 30

        If Bus = Line33Bus1 Then Return 33

        If Bus = Line33Bus2 Then Return 33

        If Bus = Line33Bus3 Then Return 33

        If Bus = Line33Bus4 Then Return 33

        If Bus = Line33Bus5 Then Return 33

        If Bus = Line45Bus1 Then Return 45

        If Bus = Line45Bus2 Then Return 45

        If Bus = Line45Bus3 Then Return 45

        If Bus = Line45Bus4 Then Return 45

        If Bus = Line60Bus1 Then Return 60

        If Bus = Line60Bus2 Then Return 60

        If Bus = Line60Bus3 Then Return 60

        If Bus = Line115Bus1 Then Return 115

        If Bus = Line115Bus2 Then Return 115

        If Bus = Line204Bus1 Then Return 204

        If Bus = Line204Bus2 Then Return 204

        If Bus = Line204Bus3 Then Return 204

        If Bus = Line204Bus4 Then Return 204

        If Bus = Line217Bus1 Then Return 217

        If Bus = Line217Bus2 Then Return 217

        If Bus = Line220Bus1 Then Return 220

        If Bus = Line220Bus2 Then Return 220

        If Bus = Line233Bus1 Then Return 233

        If Bus = Line233Bus2 Then Return 233

        If Bus = Line233Bus3 Then Return 233

        If Bus = Line240Bus1 Then Return 240

        If Bus = Line250Bus1 Then Return 250

        If Bus = Line250Bus2 Then Return 250

        If Bus = Line430Bus1 Then Return 430

        If Bus = Line432Bus1 Then Return 432

        If Bus = Line434Bus1 Then Return 434

        If Bus = Line436Bus1 Then Return 436

        If Bus = Line534Bus1 Then Return 534

        If Bus = Line576Bus1 Then Return 576


        ' No listed line is 0, so an unmatched vehicle's 0 falls through every line table. For
        ' example, CurrentStationIndex on such a bus reads NextStationIndex as 0, takes its Else
        ' branch and returns TerminalStationIndex(0), which is 0.
        Return 0
    End Function

    ''' <summary>
    ''' This gives the bus's 1-based position within its line, the same digit as in its field name,
    ''' and 0 for an unknown vehicle. ShouldWork relies on these numbers to choose each bus's hours,
    ''' so renumbering a bus changes its shift.
    ''' </summary>
    Public Function Number(Bus As Vehicle) As Integer
        If Bus = Line10Bus1 Then Return 1
        If Bus = Line10Bus2 Then Return 2
        If Bus = Line2Bus1 Then Return 1
        If Bus = Line2Bus2 Then Return 2
        If Bus = Line2Bus3 Then Return 3
        If Bus = Line4Bus1 Then Return 1
        If Bus = Line4Bus2 Then Return 2
        If Bus = Line4Bus3 Then Return 3
        If Bus = Line14Bus1 Then Return 1
        If Bus = Line14Bus2 Then Return 2
        If Bus = Line16Bus1 Then Return 1
        If Bus = Line16Bus2 Then Return 2
        If Bus = Line20Bus1 Then Return 1
        If Bus = Line20Bus2 Then Return 2
        If Bus = Line20Bus3 Then Return 3
        If Bus = Line20Bus4 Then Return 4
        If Bus = Line20Bus5 Then Return 5
        If Bus = Line20Bus6 Then Return 6
        If Bus = Line21Bus1 Then Return 1
        If Bus = Line30Bus1 Then Return 1
        If Bus = Line30Bus2 Then Return 2
        If Bus = Line30Bus3 Then Return 3
        If Bus = Line30Bus4 Then Return 4
        If Bus = Line33Bus1 Then Return 1
        If Bus = Line33Bus2 Then Return 2
        If Bus = Line33Bus3 Then Return 3
        If Bus = Line33Bus4 Then Return 4
        If Bus = Line33Bus5 Then Return 5
        If Bus = Line45Bus1 Then Return 1
        If Bus = Line45Bus2 Then Return 2
        If Bus = Line45Bus3 Then Return 3
        If Bus = Line45Bus4 Then Return 4
        If Bus = Line60Bus1 Then Return 1
        If Bus = Line60Bus2 Then Return 2
        If Bus = Line60Bus3 Then Return 3
        If Bus = Line115Bus1 Then Return 1
        If Bus = Line115Bus2 Then Return 2
        If Bus = Line204Bus1 Then Return 1
        If Bus = Line204Bus2 Then Return 2
        If Bus = Line204Bus3 Then Return 3
        If Bus = Line204Bus4 Then Return 4
        If Bus = Line217Bus1 Then Return 1
        If Bus = Line217Bus2 Then Return 2
        If Bus = Line220Bus1 Then Return 1
        If Bus = Line220Bus2 Then Return 2
        If Bus = Line233Bus1 Then Return 1
        If Bus = Line233Bus2 Then Return 2
        If Bus = Line233Bus3 Then Return 3
        If Bus = Line240Bus1 Then Return 1
        If Bus = Line250Bus1 Then Return 1
        If Bus = Line250Bus2 Then Return 2
        If Bus = Line430Bus1 Then Return 1
        If Bus = Line432Bus1 Then Return 1
        If Bus = Line434Bus1 Then Return 1
        If Bus = Line436Bus1 Then Return 1
        If Bus = Line534Bus1 Then Return 1
        If Bus = Line576Bus1 Then Return 1
        ' Number returns 0 only for a vehicle that Line also maps to 0. ShouldWork therefore never
        ' sees Number 0 inside a listed line's branch.
        Return 0
    End Function

    Public Function MaxBusNumber(Line As Integer) As Integer
        If Line = 10 Then Return 2
        If Line = 2 Then Return 3
        If Line = 4 Then Return 3
        If Line = 14 Then Return 2
        If Line = 16 Then Return 2
        If Line = 20 Then Return 6
        If Line = 21 Then Return 1
        If Line = 30 Then Return 4
        If Line = 33 Then Return 5
        If Line = 45 Then Return 4
        If Line = 60 Then Return 3
        If Line = 115 Then Return 2
        If Line = 204 Then Return 4
        If Line = 217 Then Return 2
        If Line = 220 Then Return 2
        If Line = 233 Then Return 3
        If Line = 240 Then Return 1
        If Line = 250 Then Return 2
        If Line = 430 Then Return 1
        If Line = 432 Then Return 1
        If Line = 434 Then Return 1
        If Line = 436 Then Return 1
        If Line = 534 Then Return 1
        If Line = 576 Then Return 1

        ' Any unlisted line, 0 included, reports no buses.
        Return 0
    End Function

    Public Function CurrentStationIndex(Bus As Vehicle) As Integer
        ' An Integer used as a condition counts as True whenever it is nonzero, so only a next
        ' index of exactly 0 takes the Else branch; a negative next index takes the first branch
        ' and gives a result below zero.
        If NextStationIndex(Bus) Then
            ' Each NextStationIndex read walks the property's list of bus fields again. Nothing in
            ' this method changes the field between the test above and this read, so both reads
            ' see the same value.
            Return NextStationIndex(Bus) - 1
        Else
            Return TerminalStationIndex(Line(Bus))
        End If
    End Function

    ''' <summary>
    ''' Every line has exactly two terminal indices. The higher one is the last stop, which
    ''' TerminalStationIndex also returns, and the lower one lies part way along the route. Change
    ''' both tables together when a route changes. The parameter Line hides the Line function inside
    ''' this body. Unknown line numbers fall through to False.
    ''' </summary>
    Public Function IsTerminal(StationIndex As Integer, Line As Integer) As Boolean
        If Line = 10 Then
            If StationIndex = 9 Or StationIndex = 19 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 2 Then
            If StationIndex = 16 Or StationIndex = 33 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 4 Then
            If StationIndex = 11 Or StationIndex = 25 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 14 Then
            If StationIndex = 10 Or StationIndex = 22 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 16 Then
            If StationIndex = 9 Or StationIndex = 19 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 20 Then
            If StationIndex = 13 Or StationIndex = 25 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 21 Then
            If StationIndex = 4 Or StationIndex = 11 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 30 Then
            If StationIndex = 9 Or StationIndex = 19 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 33 Then
            If StationIndex = 17 Or StationIndex = 34 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 45 Then
            If StationIndex = 7 Or StationIndex = 14 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 60 Then
            If StationIndex = 12 Or StationIndex = 25 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 115 Then
            If StationIndex = 10 Or StationIndex = 21 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 204 Then
            If StationIndex = 10 Or StationIndex = 21 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 217 Then
            If StationIndex = 6 Or StationIndex = 12 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 220 Then
            If StationIndex = 10 Or StationIndex = 21 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 233 Then
            If StationIndex = 9 Or StationIndex = 18 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 240 Then
            If StationIndex = 7 Or StationIndex = 15 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 250 Then
            If StationIndex = 7 Or StationIndex = 15 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 430 Then
            If StationIndex = 6 Or StationIndex = 13 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 432 Then
            If StationIndex = 8 Or StationIndex = 17 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 434 Then
            If StationIndex = 5 Or StationIndex = 11 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 436 Then
            If StationIndex = 7 Or StationIndex = 15 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 534 Then
            If StationIndex = 6 Or StationIndex = 12 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 576 Then
            If StationIndex = 6 Or StationIndex = 13 Then
                Return True
            Else
                Return False
            End If
        End If
        ' An unknown line is never terminal here, and that includes the 0 that Line gives an
        ' untracked bus. This holds even though TerminalStationIndex(0) returns 0.
        Return False
    End Function

    Public Function TerminalStationIndex(Line As Integer) As Integer
        If Line = 10 Then Return 19
        If Line = 2 Then Return 33
        If Line = 4 Then Return 25
        If Line = 14 Then Return 22
        If Line = 16 Then Return 19
        If Line = 20 Then Return 25
        If Line = 21 Then Return 11
        If Line = 30 Then Return 19
        If Line = 33 Then Return 34
        If Line = 45 Then Return 14
        If Line = 60 Then Return 25
        If Line = 115 Then Return 21
        If Line = 204 Then Return 21
        If Line = 217 Then Return 12
        If Line = 220 Then Return 21
        If Line = 233 Then Return 18
        If Line = 240 Then Return 15
        If Line = 250 Then Return 15
        If Line = 430 Then Return 13
        If Line = 432 Then Return 17
        If Line = 434 Then Return 11
        If Line = 436 Then Return 15
        If Line = 534 Then Return 12
        If Line = 576 Then Return 13
        ' For an unknown line this gives 0, which is the first index rather than a last one.
        Return 0
    End Function

    Public Function IsTrackInProblem(NextStationIndex As Integer, Line As Integer) As Boolean
        If Line = 10 Then
            If NextStationIndex = 0 Or NextStationIndex = 3 Or NextStationIndex = 7 Or NextStationIndex = 16 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 2 Then
            If NextStationIndex = 0 Or NextStationIndex = 4 Or NextStationIndex = 10 Or NextStationIndex = 14 Or NextStationIndex = 16 Or NextStationIndex = 24 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 4 Then
            If NextStationIndex = 0 Or NextStationIndex = 11 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 14 Then
            If NextStationIndex = 0 Or NextStationIndex = 10 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 16 Then
            If NextStationIndex = 0 Or NextStationIndex = 9 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 20 Then
            If NextStationIndex = 1 Or NextStationIndex = 14 Or NextStationIndex = 25 Or NextStationIndex = 22 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 21 Then
            If NextStationIndex = 5 Or NextStationIndex = 11 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 30 Then
            If NextStationIndex = 0 Or NextStationIndex = 10 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 33 Then
            If NextStationIndex = 1 Or NextStationIndex = 18 Or NextStationIndex = 34 Or NextStationIndex = 31 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 45 Then
            If NextStationIndex = 6 Or NextStationIndex = 14 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 60 Then
            If NextStationIndex = 0 Or NextStationIndex = 16 Or NextStationIndex = 19 Or NextStationIndex = 12 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 115 Then
            If NextStationIndex = 0 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 204 Then
            If NextStationIndex = 0 Or NextStationIndex = 10 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 217 Then
            If NextStationIndex = 11 Or NextStationIndex = 0 Or NextStationIndex = 7 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 220 Then
            If NextStationIndex = 0 Or NextStationIndex = 3 Or NextStationIndex = 12 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 233 Then
            If NextStationIndex = 8 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 240 Then
            If NextStationIndex = 1 Or NextStationIndex = 12 Or NextStationIndex = 9 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 250 Then
            If NextStationIndex = 0 Or NextStationIndex = 7 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 430 Then
            If NextStationIndex = 0 Or NextStationIndex = 7 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 432 Then
            If NextStationIndex = 0 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 434 Then
            If NextStationIndex = 0 Or NextStationIndex = 6 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 436 Then
            If NextStationIndex = 0 Or NextStationIndex = 9 Or NextStationIndex = 3 Or NextStationIndex = 13 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 534 Then
            If NextStationIndex = 0 Or NextStationIndex = 4 Or NextStationIndex = 7 Or NextStationIndex = 10 Then
                Return True
            Else
                Return False
            End If
        ElseIf Line = 576 Then
            If NextStationIndex = 0 Or NextStationIndex = 7 Or NextStationIndex = 3 Or NextStationIndex = 11 Then
                Return True
            Else
                Return False
            End If
        End If
        ' This is reached only for a line missing from the chain, such as 0, so an untracked bus
        ' is never flagged.
        Return False
    End Function

    ''' <summary>
    ''' GTA.Math's Vector3.DistanceTo measures straight-line distance in three dimensions, so height
    ''' counts. A stop 30 units away across the ground and 30 units above or below is about 42.4
    ''' units away, so it is not near. The 40-unit radius is fixed here, whereas IsInRange uses
    ''' VisionDistance.
    ''' </summary>
    Public Function IsNear(Bus As Vehicle, Station As Vector3) As Boolean
        ' The comparison is inclusive, so a bus exactly 40 units from the stop counts as near.
        If Bus.Position.DistanceTo(Station) <= 40 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' This decides whether a bus should be running now. It returns True during the start period or
    ''' when WorkTimes is off, and otherwise it applies each line's hourly window, which is chosen
    ''' by the bus's line and its number on that line.
    ''' </summary>
    Public Function ShouldWork(Bus As Vehicle) As Boolean
        ' With WorkTimes off, every bus works at all hours and the checks below are skipped.
        If WorkTimes Then
            ' Until Timer passes FeatureBegin * 30 + 18000, every bus works regardless of hour.
            ' With FeatureBegin 100 the limit is 21000. The hourly windows below apply only after
            ' that point.
            If Timer > FeatureBegin * 30 + 18000 Then
                ' After the start period, each branch decides from only the line, the bus number
                ' and the current game hour. A given bus's answer can therefore change only when
                ' the hour reaches 6, 15 or 22. Line(Bus) is evaluated again for each ElseIf test
                ' until one matches.
                If Line(Bus) = 10 Then
                    ' Hours runs from 0 to 23 and the upper bound is exclusive, so this window is
                    ' 06:00 to 21:59. The 6-to-15 windows end at 14:59, and the 15-to-22 windows
                    ' start at 15:00.
                    If World.CurrentDayTime.Hours >= 6 AndAlso World.CurrentDayTime.Hours < 22 Then
                        Return True
                    Else
                        Return False
                    End If
                ElseIf Line(Bus) = 2 Then
                    ' Not binds more loosely than =, so each term reads as Not (Number(Bus) = 2).
                    ' Bus 1 therefore runs around the clock, and only buses 2 and 3 follow the day
                    ' window.
                    If Not Number(Bus) = 2 And Not Number(Bus) = 3 Then
                        Return True
                    Else
                        If World.CurrentDayTime.Hours >= 6 AndAlso World.CurrentDayTime.Hours < 22 Then
                            Return True
                        Else
                            Return False
                        End If
                    End If
                ElseIf Line(Bus) = 4 Then
                    If Number(Bus) = 2 Then
                        If World.CurrentDayTime.Hours >= 6 AndAlso World.CurrentDayTime.Hours < 22 Then
                            Return True
                        Else
                            Return False
                        End If
                    ElseIf Number(Bus) = 3 Then
                        If World.CurrentDayTime.Hours >= 6 AndAlso World.CurrentDayTime.Hours < 15 Then
                            Return True
                        Else
                            Return False
                        End If
                    Else
                        Return True
                    End If
                ElseIf Line(Bus) = 14 Then
                    If World.CurrentDayTime.Hours >= 6 AndAlso World.CurrentDayTime.Hours < 22 Then
                        Return True
                    Else
                        Return False
                    End If
                ElseIf Line(Bus) = 16 Then
                    If World.CurrentDayTime.Hours >= 6 AndAlso World.CurrentDayTime.Hours < 22 Then
                        Return True
                    Else
                        Return False
                    End If
                ElseIf Line(Bus) = 20 Then
                    If Number(Bus) = 2 Or Number(Bus) = 4 Or Number(Bus) = 5 Then
                        If World.CurrentDayTime.Hours >= 6 AndAlso World.CurrentDayTime.Hours < 22 Then
                            Return True
                        Else
                            Return False
                        End If
                    ElseIf Number(Bus) = 3 Or Number(Bus) = 6 Then
                        If World.CurrentDayTime.Hours >= 6 AndAlso World.CurrentDayTime.Hours < 15 Then
                            Return True
                        Else
                            Return False
                        End If
                    Else
                        Return True
                    End If
                ElseIf Line(Bus) = 21 Then
                    If World.CurrentDayTime.Hours >= 6 AndAlso World.CurrentDayTime.Hours < 22 Then
                        Return True
                    Else
                        Return False
                    End If
                ElseIf Line(Bus) = 30 Then
                    If Number(Bus) = 3 Then
                        If World.CurrentDayTime.Hours >= 6 AndAlso World.CurrentDayTime.Hours < 22 Then
                            Return True
                        Else
                            Return False
                        End If
                    ElseIf Number(Bus) = 2 Or Number(Bus) = 4 Then
                        If World.CurrentDayTime.Hours >= 6 AndAlso World.CurrentDayTime.Hours < 15 Then
                            Return True
                        Else
                            Return False
                        End If
                    Else
                        Return True
                    End If
                ElseIf Line(Bus) = 33 Then
                    If Number(Bus) = 2 Or Number(Bus) = 3 Or Number(Bus) = 4 Or Number(Bus) = 5 Then
                        If World.CurrentDayTime.Hours >= 6 AndAlso World.CurrentDayTime.Hours < 22 Then
                            Return True
                        Else
                            Return False
                        End If
                    Else
                        Return True
                    End If
                ElseIf Line(Bus) = 45 Then
                    If Number(Bus) = 3 Then
                        If World.CurrentDayTime.Hours >= 6 AndAlso World.CurrentDayTime.Hours < 22 Then
                            Return True
                        Else
                            Return False
                        End If
                    ElseIf Number(Bus) = 2 Or Number(Bus) = 4 Then
                        If World.CurrentDayTime.Hours >= 6 AndAlso World.CurrentDayTime.Hours < 15 Then
                            Return True
                        Else
                            Return False
                        End If
                    Else
                        Return True
                    End If
                ElseIf Line(Bus) = 60 Then
                    If Number(Bus) = 2 Or Number(Bus) = 3 Then
                        If World.CurrentDayTime.Hours >= 6 AndAlso World.CurrentDayTime.Hours < 22 Then
                            Return True
                        Else
                            Return False
                        End If
                    Else
                        Return True
                    End If
                ElseIf Line(Bus) = 115 Then
                    If Number(Bus) = 2 Then
                        If World.CurrentDayTime.Hours >= 6 AndAlso World.CurrentDayTime.Hours < 22 Then
                            Return True
                        Else
                            Return False
                        End If
                    Else
                        Return True
                    End If
                ElseIf Line(Bus) = 204 Then
                    If Number(Bus) = 2 Or Number(Bus) = 4 Then
                        If World.CurrentDayTime.Hours >= 6 AndAlso World.CurrentDayTime.Hours < 22 Then
                            Return True
                        Else
                            Return False
                        End If
                    ElseIf Number(Bus) = 3 Then
                        If World.CurrentDayTime.Hours >= 15 AndAlso World.CurrentDayTime.Hours < 22 Then
                            Return True
                        Else
                            Return False
                        End If
                    Else
                        Return True
                    End If
                ElseIf Line(Bus) = 217 Then
                    If World.CurrentDayTime.Hours >= 6 AndAlso World.CurrentDayTime.Hours < 22 Then
                        Return True
                    Else
                        Return False
                    End If
                ElseIf Line(Bus) = 220 Then
                    If World.CurrentDayTime.Hours >= 6 AndAlso World.CurrentDayTime.Hours < 22 Then
                        Return True
                    Else
                        Return False
                    End If
                ElseIf Line(Bus) = 233 Then
                    If Number(Bus) = 2 Or Number(Bus) = 3 Then
                        If World.CurrentDayTime.Hours >= 6 AndAlso World.CurrentDayTime.Hours < 22 Then
                            Return True
                        Else
                            Return False
                        End If
                    Else
                        Return True
                    End If
                ElseIf Line(Bus) = 240 Then
                    Return True
                ElseIf Line(Bus) = 250 Then
                    If World.CurrentDayTime.Hours >= 6 AndAlso World.CurrentDayTime.Hours < 15 Then
                        Return True
                    Else
                        Return False
                    End If
                ElseIf Line(Bus) = 430 Then
                    If World.CurrentDayTime.Hours >= 6 AndAlso World.CurrentDayTime.Hours < 22 Then
                        Return True
                    Else
                        Return False
                    End If
                ElseIf Line(Bus) = 432 Then
                    If World.CurrentDayTime.Hours >= 15 AndAlso World.CurrentDayTime.Hours < 22 Then
                        Return True
                    Else
                        Return False
                    End If
                ElseIf Line(Bus) = 434 Then
                    If World.CurrentDayTime.Hours >= 6 AndAlso World.CurrentDayTime.Hours < 22 Then
                        Return True
                    Else
                        Return False
                    End If
                ElseIf Line(Bus) = 436 Then
                    If World.CurrentDayTime.Hours >= 6 AndAlso World.CurrentDayTime.Hours < 22 Then
                        Return True
                    Else
                        Return False
                    End If
                ElseIf Line(Bus) = 534 Then
                    If World.CurrentDayTime.Hours >= 6 AndAlso World.CurrentDayTime.Hours < 22 Then
                        Return True
                    Else
                        Return False
                    End If
                ElseIf Line(Bus) = 576 Then
                    If World.CurrentDayTime.Hours >= 6 AndAlso World.CurrentDayTime.Hours < 22 Then
                        Return True
                    Else
                        Return False
                    End If
                Else
                    ' A bus whose line is not listed, including one for which Line returns 0, is
                    ' taken out of service once the start period has passed. A new line needs its
                    ' own branch here, or its buses stop at that point.
                    Return False
                End If
            Else
                ' Before the start period ends, this returns True even for a vehicle that Line
                ' maps to 0. The Else above would otherwise take such a vehicle out of service.
                Return True
            End If
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' This pairs each bus field with the Driverl field that carries the same line and bus number.
    ''' The pairs must stay in step with Line and Number.
    ''' </summary>
    Public Function Driver(Bus As Vehicle) As Ped
        ' The pairs follow Line and Number field for field. A change to one list needs the same
        ' change in the others, at the same place.
        If Bus = Line10Bus1 Then Return Driverl10n1

        If Bus = Line10Bus2 Then Return Driverl10n2

        If Bus = Line2Bus1 Then Return Driverl2n1

        If Bus = Line2Bus2 Then Return Driverl2n2

        If Bus = Line2Bus3 Then Return Driverl2n3

        If Bus = Line4Bus1 Then Return Driverl4n1

        If Bus = Line4Bus2 Then Return Driverl4n2

        If Bus = Line4Bus3 Then Return Driverl4n3

        If Bus = Line14Bus1 Then Return Driverl14n1

        If Bus = Line14Bus2 Then Return Driverl14n2

        If Bus = Line16Bus1 Then Return Driverl16n1

        If Bus = Line16Bus2 Then Return Driverl16n2

        If Bus = Line20Bus1 Then Return Driverl20n1

        If Bus = Line20Bus2 Then Return Driverl20n2

        If Bus = Line20Bus3 Then Return Driverl20n3

        If Bus = Line20Bus4 Then Return Driverl20n4

        If Bus = Line20Bus5 Then Return Driverl20n5

        If Bus = Line20Bus6 Then Return Driverl20n6

        If Bus = Line21Bus1 Then Return Driverl21n1

        If Bus = Line30Bus1 Then Return Driverl30n1

        If Bus = Line30Bus2 Then Return Driverl30n2

        If Bus = Line30Bus3 Then Return Driverl30n3

        If Bus = Line30Bus4 Then Return Driverl30n4

        If Bus = Line33Bus1 Then Return Driverl33n1

        If Bus = Line33Bus2 Then Return Driverl33n2

        If Bus = Line33Bus3 Then Return Driverl33n3

        If Bus = Line33Bus4 Then Return Driverl33n4

        If Bus = Line33Bus5 Then Return Driverl33n5

        If Bus = Line45Bus1 Then Return Driverl45n1

        If Bus = Line45Bus2 Then Return Driverl45n2

        If Bus = Line45Bus3 Then Return Driverl45n3

        If Bus = Line45Bus4 Then Return Driverl45n4

        If Bus = Line60Bus1 Then Return Driverl60n1

        If Bus = Line60Bus2 Then Return Driverl60n2

        If Bus = Line60Bus3 Then Return Driverl60n3

        If Bus = Line115Bus1 Then Return Driverl115n1

        If Bus = Line115Bus2 Then Return Driverl115n2

        If Bus = Line204Bus1 Then Return Driverl204n1

        If Bus = Line204Bus2 Then Return Driverl204n2

        If Bus = Line204Bus3 Then Return Driverl204n3

        If Bus = Line204Bus4 Then Return Driverl204n4

        If Bus = Line217Bus1 Then Return Driverl217n1

        If Bus = Line217Bus2 Then Return Driverl217n2

        If Bus = Line220Bus1 Then Return Driverl220n1

        If Bus = Line220Bus2 Then Return Driverl220n2

        If Bus = Line233Bus1 Then Return Driverl233n1

        If Bus = Line233Bus2 Then Return Driverl233n2

        If Bus = Line233Bus3 Then Return Driverl233n3

        If Bus = Line240Bus1 Then Return Driverl240n1

        If Bus = Line250Bus1 Then Return Driverl250n1

        If Bus = Line250Bus2 Then Return Driverl250n2

        If Bus = Line430Bus1 Then Return Driverl430n1

        If Bus = Line432Bus1 Then Return Driverl432n1

        If Bus = Line434Bus1 Then Return Driverl434n1

        If Bus = Line436Bus1 Then Return Driverl436n1

        If Bus = Line534Bus1 Then Return Driverl534n1

        If Bus = Line576Bus1 Then Return Driverl576n1

        Return Driverl10n1
    End Function

    ''' <summary>
    ''' The radius is the VisionDistance field, read on each call, and the distance is
    ''' three-dimensional. A point high above the player can therefore fall outside the radius even
    ''' when it is close across the ground.
    ''' </summary>
    Public Function IsInRange(Pos As Vector3) As Boolean
        ' Distance is measured from the player's character. A point exactly at VisionDistance
        ' still counts as in range.
        If Pos.DistanceTo(Game.Player.Character.Position) > VisionDistance Then
            Return False
        Else
            Return True
        End If
    End Function

    Public Function LiveryNumber(Bus As Vehicle) As Integer
        If Line(Bus) = 10 Then Return 3
        If Line(Bus) = 2 Then Return 1
        If Line(Bus) = 4 Then Return 2
        If Line(Bus) = 14 Then Return 4
        If Line(Bus) = 16 Then Return 5
        If Line(Bus) = 20 Then Return 6
        If Line(Bus) = 21 Then Return 7
        If Line(Bus) = 30 Then Return 8
        If Line(Bus) = 33 Then Return 9
        If Line(Bus) = 45 Then Return 10
        If Line(Bus) = 60 Then Return 11
        If Line(Bus) = 115 Then Return 12
        If Line(Bus) = 204 Then Return 13
        If Line(Bus) = 217 Then Return 14
        If Line(Bus) = 220 Then Return 15
        If Line(Bus) = 233 Then Return 16
        If Line(Bus) = 240 Then Return 17
        If Line(Bus) = 250 Then Return 18
        If Line(Bus) = 430 Then Return 1
        If Line(Bus) = 432 Then Return 2
        If Line(Bus) = 434 Then Return 3
        If Line(Bus) = 436 Then Return 4
        If Line(Bus) = 534 Then Return 5
        If Line(Bus) = 576 Then Return 6
        ' An untracked vehicle, for which Line gives 0, gets livery 0.
        Return 0
    End Function
#End Region
#End Region

End Class
