' Keeps one Vehicle reference per bus line, the first bus of each, and lets callers reach it by
' line number through FirstBus. FreeNextSpawnStationIndex picks a random station index on a given
' line, bounded by that line's TerminalStationIndex.
Imports GTA
Imports GTA.Math
Imports GTA.Native

Partial Public Class LosSantosBusService2
    Inherits Script

#Region "Properties"

    ''' <summary>
    ''' Each field stays Nothing until some code assigns a bus to it, and FirstBus returns whatever
    ''' the field holds at that moment.
    ''' </summary>
    Public Line2Bus1 As Vehicle
    Public Line4Bus1 As Vehicle
    Public Line10Bus1 As Vehicle
    Public Line14Bus1 As Vehicle
    Public Line16Bus1 As Vehicle
    Public Line20Bus1 As Vehicle
    Public Line21Bus1 As Vehicle
    Public Line30Bus1 As Vehicle

    Public Line33Bus1 As Vehicle

    Public Line45Bus1 As Vehicle

    Public Line60Bus1 As Vehicle
    Public Line115Bus1 As Vehicle
    Public Line204Bus1 As Vehicle
    Public Line217Bus1 As Vehicle

    Public Line220Bus1 As Vehicle
    Public Line233Bus1 As Vehicle
    Public Line240Bus1 As Vehicle
    Public Line250Bus1 As Vehicle

    Public Line430Bus1 As Vehicle
    Public Line432Bus1 As Vehicle
    Public Line434Bus1 As Vehicle
    Public Line436Bus1 As Vehicle
    Public Line534Bus1 As Vehicle

    Public Line576Bus1 As Vehicle

#End Region
#Region "Functions"

    ''' <summary>
    ''' Returns a station index from 0 through TerminalStationIndex(Line) inclusive. Random.Next
    ''' excludes its upper bound, hence the +1, so a terminal index of 5 yields values 0 to 5.
    ''' </summary>
    Public Function FreeNextSpawnStationIndex(ByVal Line As Integer) As Integer
        ' One Random serves every call, so calls in quick succession don't share a clock seed.
        Static random As New Random
        Return (random.Next(0, TerminalStationIndex(Line) + 1))
    End Function

    ''' <summary>
    ''' Compares the line number against each listed line in turn and returns that line's first-bus
    ''' field.
    ''' </summary>
    Public Function FirstBus(ByVal Line As Integer) As Vehicle
        If Line = 10 Then
            Return Line10Bus1
        ElseIf Line = 2 Then
            Return Line2Bus1
        ElseIf Line = 4 Then
            Return Line4Bus1
        ElseIf Line = 14 Then
            Return Line14Bus1
        ElseIf Line = 16 Then
            Return Line16Bus1
        ElseIf Line = 20 Then
            Return Line20Bus1
        ElseIf Line = 21 Then
            Return Line21Bus1
        ElseIf Line = 30 Then
            Return Line30Bus1
        ElseIf Line = 33 Then
            Return Line33Bus1
        ElseIf Line = 45 Then
            Return Line45Bus1
        ElseIf Line = 60 Then
            Return Line60Bus1
        ElseIf Line = 115 Then
            Return Line115Bus1
        ElseIf Line = 204 Then
            Return Line204Bus1
        ElseIf Line = 217 Then
            Return Line217Bus1
        ElseIf Line = 220 Then
            Return Line220Bus1
        ElseIf Line = 233 Then
            Return Line233Bus1
        ElseIf Line = 240 Then
            Return Line240Bus1
        ElseIf Line = 250 Then
            Return Line250Bus1
        ElseIf Line = 430 Then
            Return Line430Bus1
        ElseIf Line = 432 Then
            Return Line432Bus1
        ElseIf Line = 434 Then
            Return Line434Bus1
        ElseIf Line = 436 Then
            Return Line436Bus1
        ElseIf Line = 534 Then
            Return Line534Bus1
        ElseIf Line = 576 Then
            Return Line576Bus1
        Else
            Return Line10Bus1
        End If
    End Function

#End Region
End Class
