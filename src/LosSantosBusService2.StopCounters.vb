Imports System
Imports System.Windows.Forms
Imports GTA
Imports GTA.Native
Imports GTA.Math

Partial Public Class LosSantosBusService2
    Inherits Script

    ''' <summary>
    ''' Per-bus integer timer value, keyed by the bus Vehicle. To add a bus you need a backing
    ''' field, a branch in the Get and a line in the Set. A bus listed only in the Get never changes
    ''' from its field's value. A bus listed only in the Set accepts writes, but reads always return
    ''' 0.
    ''' </summary>
    Public Property TimerSet(Bus As Vehicle) As Integer
        Get
            ' In this ElseIf chain the first matching slot wins, so a lookup takes up to 57
            ' comparisons and buses near the top are found sooner. If one Vehicle sits in two
            ' slots, this returns the first slot's field. The Set writes every matching slot, so
            ' the two fields stay equal as long as all writes go through this property.
            If Bus = Line10Bus1 Then
                ' Line10Bus1 is tested first, so it is found after one comparison, and a Vehicle
                ' that also fills a later slot reads TimerSetl10n1 here even though the Set
                ' updates both fields.
                Return TimerSetl10n1
            ElseIf Bus = Line10Bus2 Then
                ' Matching uses the = operator of the Vehicle type, so a slot answers only once
                ' its Line field has been given the same Vehicle that the caller passes in.
                Return TimerSetl10n2
            ElseIf Bus = Line2Bus1 Then
                ' The chain follows listing order, not numeric line order, with Line2 after
                ' Line10. The order affects only speed and which field a duplicated Vehicle reads,
                ' so a new slot can go anywhere as long as the Set gets a matching line.
                Return TimerSetl2n1
            ElseIf Bus = Line2Bus2 Then
                Return TimerSetl2n2
            ElseIf Bus = Line2Bus3 Then
                Return TimerSetl2n3
            ElseIf Bus = Line4Bus1 Then
                ' Each bus on a line keeps its own field, so Line4Bus1, Line4Bus2 and Line4Bus3
                ' hold three independent timers. A write to one never shows up when reading
                ' another.
                Return TimerSetl4n1
            ElseIf Bus = Line4Bus2 Then
                Return TimerSetl4n2
            ElseIf Bus = Line4Bus3 Then
                Return TimerSetl4n3
            ElseIf Bus = Line14Bus1 Then
                Return TimerSetl14n1
            ElseIf Bus = Line14Bus2 Then
                Return TimerSetl14n2
            ElseIf Bus = Line16Bus1 Then
                Return TimerSetl16n1
            ElseIf Bus = Line16Bus2 Then
                Return TimerSetl16n2
            ElseIf Bus = Line20Bus1 Then
                ' Line20 has six slots, the most of any line in this chain, at positions 13 to 18.
                ' A Line20 lookup costs between 13 and 18 comparisons.
                Return TimerSetl20n1
            ElseIf Bus = Line20Bus2 Then
                Return TimerSetl20n2
            ElseIf Bus = Line20Bus3 Then
                Return TimerSetl20n3
            ElseIf Bus = Line20Bus4 Then
                Return TimerSetl20n4
            ElseIf Bus = Line20Bus5 Then
                Return TimerSetl20n5
            ElseIf Bus = Line20Bus6 Then
                Return TimerSetl20n6
            ElseIf Bus = Line21Bus1 Then
                ' Line21 has a single slot at position 19. Lines with one bus are looked up the
                ' same way as the others and need no special handling.
                Return TimerSetl21n1
            ElseIf Bus = Line30Bus1 Then
                Return TimerSetl30n1
            ElseIf Bus = Line30Bus2 Then
                Return TimerSetl30n2
            ElseIf Bus = Line30Bus3 Then
                Return TimerSetl30n3
            ElseIf Bus = Line30Bus4 Then
                Return TimerSetl30n4
            ElseIf Bus = Line33Bus1 Then
                ' Line33 fills positions 24 to 28 with five slots, the second largest group. Its
                ' fifth bus is reached only after the four before it have been ruled out.
                Return TimerSetl33n1
            ElseIf Bus = Line33Bus2 Then
                Return TimerSetl33n2
            ElseIf Bus = Line33Bus3 Then
                Return TimerSetl33n3
            ElseIf Bus = Line33Bus4 Then
                Return TimerSetl33n4
            ElseIf Bus = Line33Bus5 Then
                Return TimerSetl33n5
            ElseIf Bus = Line45Bus1 Then
                ' Line45Bus1 sits at position 29 and Line45Bus2 at position 30, so reading the
                ' timer for the second Line45 bus costs 30 comparisons.
                Return TimerSetl45n1
            ElseIf Bus = Line45Bus2 Then
                Return TimerSetl45n2
            ElseIf Bus = Line45Bus3 Then
                Return TimerSetl45n3
            ElseIf Bus = Line45Bus4 Then
                Return TimerSetl45n4
            ElseIf Bus = Line60Bus1 Then
                Return TimerSetl60n1
            ElseIf Bus = Line60Bus2 Then
                Return TimerSetl60n2
            ElseIf Bus = Line60Bus3 Then
                Return TimerSetl60n3
            ElseIf Bus = Line115Bus1 Then
                Return TimerSetl115n1
            ElseIf Bus = Line115Bus2 Then
                Return TimerSetl115n2
            ElseIf Bus = Line204Bus1 Then
                Return TimerSetl204n1
            ElseIf Bus = Line204Bus2 Then
                Return TimerSetl204n2
            ElseIf Bus = Line204Bus3 Then
                Return TimerSetl204n3
            ElseIf Bus = Line204Bus4 Then
                Return TimerSetl204n4
            ElseIf Bus = Line217Bus1 Then
                Return TimerSetl217n1
            ElseIf Bus = Line217Bus2 Then
                Return TimerSetl217n2
            ElseIf Bus = Line220Bus1 Then
                ' If Line220Bus1 is later given a different Vehicle, that bus reads whatever
                ' TimerSetl220n1 last held until a write replaces it. Nothing here resets a slot's
                ' timer when its Vehicle changes.
                Return TimerSetl220n1
            ElseIf Bus = Line220Bus2 Then
                Return TimerSetl220n2
            ElseIf Bus = Line233Bus1 Then
                Return TimerSetl233n1
            ElseIf Bus = Line233Bus2 Then
                Return TimerSetl233n2
            ElseIf Bus = Line233Bus3 Then
                Return TimerSetl233n3
            ElseIf Bus = Line240Bus1 Then
                ' From Line240 onward most lines have one slot each. Line250 is the only one of
                ' the last eight lines with two.
                Return TimerSetl240n1
            ElseIf Bus = Line250Bus1 Then
                Return TimerSetl250n1
            ElseIf Bus = Line250Bus2 Then
                Return TimerSetl250n2
            ElseIf Bus = Line430Bus1 Then
                Return TimerSetl430n1
            ElseIf Bus = Line432Bus1 Then
                Return TimerSetl432n1
            ElseIf Bus = Line434Bus1 Then
                Return TimerSetl434n1
            ElseIf Bus = Line436Bus1 Then
                Return TimerSetl436n1
            ElseIf Bus = Line534Bus1 Then
                Return TimerSetl534n1
            ElseIf Bus = Line576Bus1 Then
                ' Line576Bus1 is the last branch and needs all 57 comparisons. That is the same
                ' cost as a Vehicle with no slot, which runs through every test before reaching
                ' the fallback below.
                Return TimerSetl576n1
            End If
            ' Fallback for a Vehicle that matches no slot, such as a bus never assigned to a line.
            ' Callers cannot tell a stored timer of 0 from an unknown bus.
            Return 0
        End Get
        Set(value As Integer)
            ' Every slot is tested and each match receives the value, the same as in
            ' ClientsEntering. A Vehicle with no slot is silently ignored, so writing and then
            ' reading an unknown bus gives 0.
            If Bus = Line10Bus1 Then TimerSetl10n1 = value
            ' These are separate If statements rather than an ElseIf chain, so a match does not
            ' stop the tests. The lines can be reordered without changing which fields receive the
            ' value.
            If Bus = Line10Bus2 Then TimerSetl10n2 = value
            If Bus = Line2Bus1 Then TimerSetl2n1 = value
            If Bus = Line2Bus2 Then TimerSetl2n2 = value
            If Bus = Line2Bus3 Then TimerSetl2n3 = value
            If Bus = Line4Bus1 Then TimerSetl4n1 = value
            If Bus = Line4Bus2 Then TimerSetl4n2 = value
            If Bus = Line4Bus3 Then TimerSetl4n3 = value
            If Bus = Line14Bus1 Then TimerSetl14n1 = value
            If Bus = Line14Bus2 Then TimerSetl14n2 = value
            If Bus = Line16Bus1 Then TimerSetl16n1 = value
            If Bus = Line16Bus2 Then TimerSetl16n2 = value
            ' Line20Bus1 begins the six Line20 writes. Each is tested on its own, so a Vehicle
            ' stored in two Line20 slots has both fields updated by one assignment.
            If Bus = Line20Bus1 Then TimerSetl20n1 = value
            If Bus = Line20Bus2 Then TimerSetl20n2 = value
            If Bus = Line20Bus3 Then TimerSetl20n3 = value
            If Bus = Line20Bus4 Then TimerSetl20n4 = value
            If Bus = Line20Bus5 Then TimerSetl20n5 = value
            If Bus = Line20Bus6 Then TimerSetl20n6 = value
            ' Every write pays for all 57 comparisons wherever the bus sits, so the advantage
            ' early slots have in the Get does not apply here.
            If Bus = Line21Bus1 Then TimerSetl21n1 = value
            If Bus = Line30Bus1 Then TimerSetl30n1 = value
            If Bus = Line30Bus2 Then TimerSetl30n2 = value
            If Bus = Line30Bus3 Then TimerSetl30n3 = value
            If Bus = Line30Bus4 Then TimerSetl30n4 = value
            If Bus = Line33Bus1 Then TimerSetl33n1 = value
            If Bus = Line33Bus2 Then TimerSetl33n2 = value
            If Bus = Line33Bus3 Then TimerSetl33n3 = value
            If Bus = Line33Bus4 Then TimerSetl33n4 = value
            If Bus = Line33Bus5 Then TimerSetl33n5 = value
            ' A compound update such as TimerSet(bus) += 5 calls the Get and then this Set with
            ' the same Vehicle. A bus found at position 29 in the Get is still tested against all
            ' 57 slots here.
            If Bus = Line45Bus1 Then TimerSetl45n1 = value
            If Bus = Line45Bus2 Then TimerSetl45n2 = value
            If Bus = Line45Bus3 Then TimerSetl45n3 = value
            If Bus = Line45Bus4 Then TimerSetl45n4 = value
            If Bus = Line60Bus1 Then TimerSetl60n1 = value
            If Bus = Line60Bus2 Then TimerSetl60n2 = value
            If Bus = Line60Bus3 Then TimerSetl60n3 = value
            If Bus = Line115Bus1 Then TimerSetl115n1 = value
            If Bus = Line115Bus2 Then TimerSetl115n2 = value
            ' The value is stored as given with no range check, so a negative or zero value lands
            ' in the field unchanged.
            If Bus = Line204Bus1 Then TimerSetl204n1 = value
            If Bus = Line204Bus2 Then TimerSetl204n2 = value
            If Bus = Line204Bus3 Then TimerSetl204n3 = value
            If Bus = Line204Bus4 Then TimerSetl204n4 = value
            If Bus = Line217Bus1 Then TimerSetl217n1 = value
            If Bus = Line217Bus2 Then TimerSetl217n2 = value
            If Bus = Line220Bus1 Then TimerSetl220n1 = value
            If Bus = Line220Bus2 Then TimerSetl220n2 = value
            ' None of these writes touches the ExitNumber fields. The timer and the exit count of
            ' a bus are updated only through their own properties.
            If Bus = Line233Bus1 Then TimerSetl233n1 = value
            If Bus = Line233Bus2 Then TimerSetl233n2 = value
            If Bus = Line233Bus3 Then TimerSetl233n3 = value
            If Bus = Line240Bus1 Then TimerSetl240n1 = value
            If Bus = Line250Bus1 Then TimerSetl250n1 = value
            If Bus = Line250Bus2 Then TimerSetl250n2 = value
            If Bus = Line430Bus1 Then TimerSetl430n1 = value
            If Bus = Line432Bus1 Then TimerSetl432n1 = value
            If Bus = Line434Bus1 Then TimerSetl434n1 = value
            If Bus = Line436Bus1 Then TimerSetl436n1 = value
            If Bus = Line534Bus1 Then TimerSetl534n1 = value
            ' This is the last test. The Set then ends without returning anything, so a caller
            ' cannot learn whether any slot accepted the value.
            If Bus = Line576Bus1 Then TimerSetl576n1 = value
        End Set
    End Property
    ''' <summary>
    ''' Per-bus exit counter, with the same slot list and order as TimerSet. Keep the two lists in
    ''' step when a bus is added or removed, or one property will find a bus that the other reports
    ''' as 0.
    ''' </summary>
    Public Property ExitNumber(Bus As Vehicle) As Integer
        Get
            ' First match wins, as in TimerSet. The order only matters if a Vehicle fills more
            ' than one slot.
            If Bus = Line10Bus1 Then
                ' ExitNumberl10n1 is storage separate from TimerSetl10n1. Both properties compare
                ' against the same Line fields but keep their own integer per slot.
                Return ExitNumberl10n1
            ElseIf Bus = Line10Bus2 Then
                Return ExitNumberl10n2
            ElseIf Bus = Line2Bus1 Then
                Return ExitNumberl2n1
            ElseIf Bus = Line2Bus2 Then
                ' Line2 occupies positions 3 to 5, the same as in TimerSet, so a given bus costs
                ' the same number of comparisons in both properties.
                Return ExitNumberl2n2
            ElseIf Bus = Line2Bus3 Then
                Return ExitNumberl2n3
            ElseIf Bus = Line4Bus1 Then
                Return ExitNumberl4n1
            ElseIf Bus = Line4Bus2 Then
                Return ExitNumberl4n2
            ElseIf Bus = Line4Bus3 Then
                Return ExitNumberl4n3
            ElseIf Bus = Line14Bus1 Then
                Return ExitNumberl14n1
            ElseIf Bus = Line14Bus2 Then
                Return ExitNumberl14n2
            ElseIf Bus = Line16Bus1 Then
                Return ExitNumberl16n1
            ElseIf Bus = Line16Bus2 Then
                Return ExitNumberl16n2
            ElseIf Bus = Line20Bus1 Then
                ' The six Line20 exit counters sit at positions 13 to 18, so reading the count for
                ' Line20Bus6 takes 18 comparisons.
                Return ExitNumberl20n1
            ElseIf Bus = Line20Bus2 Then
                Return ExitNumberl20n2
            ElseIf Bus = Line20Bus3 Then
                Return ExitNumberl20n3
            ElseIf Bus = Line20Bus4 Then
                Return ExitNumberl20n4
            ElseIf Bus = Line20Bus5 Then
                Return ExitNumberl20n5
            ElseIf Bus = Line20Bus6 Then
                Return ExitNumberl20n6
            ElseIf Bus = Line21Bus1 Then
                Return ExitNumberl21n1
            ElseIf Bus = Line30Bus1 Then
                ' Line30 fills positions 20 to 23. Both properties test the same Line fields, so a
                ' duplicated Vehicle reads the same slot here as in TimerSet only while both
                ' chains keep the same order.
                Return ExitNumberl30n1
            ElseIf Bus = Line30Bus2 Then
                Return ExitNumberl30n2
            ElseIf Bus = Line30Bus3 Then
                Return ExitNumberl30n3
            ElseIf Bus = Line30Bus4 Then
                Return ExitNumberl30n4
            ElseIf Bus = Line33Bus1 Then
                Return ExitNumberl33n1
            ElseIf Bus = Line33Bus2 Then
                Return ExitNumberl33n2
            ElseIf Bus = Line33Bus3 Then
                Return ExitNumberl33n3
            ElseIf Bus = Line33Bus4 Then
                Return ExitNumberl33n4
            ElseIf Bus = Line33Bus5 Then
                Return ExitNumberl33n5
            ElseIf Bus = Line45Bus1 Then
                ' Worked example: with ExitNumberl45n2 at 3, ExitNumber(Line45Bus2) += 1 matches
                ' here on the 30th comparison and returns 3. The Set then tests all 57 slots and
                ' writes 4 to ExitNumberl45n2.
                Return ExitNumberl45n1
            ElseIf Bus = Line45Bus2 Then
                Return ExitNumberl45n2
            ElseIf Bus = Line45Bus3 Then
                Return ExitNumberl45n3
            ElseIf Bus = Line45Bus4 Then
                Return ExitNumberl45n4
            ElseIf Bus = Line60Bus1 Then
                Return ExitNumberl60n1
            ElseIf Bus = Line60Bus2 Then
                Return ExitNumberl60n2
            ElseIf Bus = Line60Bus3 Then
                Return ExitNumberl60n3
            ElseIf Bus = Line115Bus1 Then
                Return ExitNumberl115n1
            ElseIf Bus = Line115Bus2 Then
                Return ExitNumberl115n2
            ElseIf Bus = Line204Bus1 Then
                ' Line204 holds four slots at positions 38 to 41. It ties with Line30 and Line45
                ' for the third largest group, behind Line20 and Line33.
                Return ExitNumberl204n1
            ElseIf Bus = Line204Bus2 Then
                Return ExitNumberl204n2
            ElseIf Bus = Line204Bus3 Then
                Return ExitNumberl204n3
            ElseIf Bus = Line204Bus4 Then
                Return ExitNumberl204n4
            ElseIf Bus = Line217Bus1 Then
                Return ExitNumberl217n1
            ElseIf Bus = Line217Bus2 Then
                Return ExitNumberl217n2
            ElseIf Bus = Line220Bus1 Then
                Return ExitNumberl220n1
            ElseIf Bus = Line220Bus2 Then
                Return ExitNumberl220n2
            ElseIf Bus = Line233Bus1 Then
                Return ExitNumberl233n1
            ElseIf Bus = Line233Bus2 Then
                Return ExitNumberl233n2
            ElseIf Bus = Line233Bus3 Then
                Return ExitNumberl233n3
            ElseIf Bus = Line240Bus1 Then
                ' Reassigning Line240Bus1 to another Vehicle carries ExitNumberl240n1 over to the
                ' new bus, because this Get reads the field without checking which Vehicle last
                ' wrote it.
                Return ExitNumberl240n1
            ElseIf Bus = Line250Bus1 Then
                Return ExitNumberl250n1
            ElseIf Bus = Line250Bus2 Then
                Return ExitNumberl250n2
            ElseIf Bus = Line430Bus1 Then
                Return ExitNumberl430n1
            ElseIf Bus = Line432Bus1 Then
                Return ExitNumberl432n1
            ElseIf Bus = Line434Bus1 Then
                Return ExitNumberl434n1
            ElseIf Bus = Line436Bus1 Then
                Return ExitNumberl436n1
            ElseIf Bus = Line534Bus1 Then
                Return ExitNumberl534n1
            ElseIf Bus = Line576Bus1 Then
                ' Line576Bus1 is the final branch at position 57. A bus added after it would
                ' become the slowest lookup, and an unknown bus passes every test before the
                ' fallback.
                Return ExitNumberl576n1
            End If
            ' An unknown bus reads as 0, the same as a bus with no exits recorded. For example,
            ' ExitNumber(bus) += 1 on an unknown bus reads 0 and writes 1. The Set discards that
            ' 1, so the next read is still 0.
            Return 0
        End Get
        Set(value As Integer)
            ' All slots are tested on every write, and writes for a Vehicle with no slot are
            ' discarded without error.
            If Bus = Line10Bus1 Then ExitNumberl10n1 = value
            ' Worked example: if Line10Bus2 and Line250Bus1 held the same Vehicle, ExitNumber(v) =
            ' 2 writes both ExitNumberl10n2 and ExitNumberl250n1. The Get then returns
            ' ExitNumberl10n2, because position 2 comes before position 51.
            If Bus = Line10Bus2 Then ExitNumberl10n2 = value
            If Bus = Line2Bus1 Then ExitNumberl2n1 = value
            If Bus = Line2Bus2 Then ExitNumberl2n2 = value
            If Bus = Line2Bus3 Then ExitNumberl2n3 = value
            If Bus = Line4Bus1 Then ExitNumberl4n1 = value
            If Bus = Line4Bus2 Then ExitNumberl4n2 = value
            If Bus = Line4Bus3 Then ExitNumberl4n3 = value
            If Bus = Line14Bus1 Then ExitNumberl14n1 = value
            If Bus = Line14Bus2 Then ExitNumberl14n2 = value
            If Bus = Line16Bus1 Then ExitNumberl16n1 = value
            If Bus = Line16Bus2 Then ExitNumberl16n2 = value
            ' Each of the six Line20 counters is written only when its own slot matches, so
            ' resetting one bus's count to 0 leaves the other five untouched.
            If Bus = Line20Bus1 Then ExitNumberl20n1 = value
            If Bus = Line20Bus2 Then ExitNumberl20n2 = value
            If Bus = Line20Bus3 Then ExitNumberl20n3 = value
            If Bus = Line20Bus4 Then ExitNumberl20n4 = value
            If Bus = Line20Bus5 Then ExitNumberl20n5 = value
            If Bus = Line20Bus6 Then ExitNumberl20n6 = value
            If Bus = Line21Bus1 Then ExitNumberl21n1 = value
            If Bus = Line30Bus1 Then ExitNumberl30n1 = value
            If Bus = Line30Bus2 Then ExitNumberl30n2 = value
            If Bus = Line30Bus3 Then ExitNumberl30n3 = value
            If Bus = Line30Bus4 Then ExitNumberl30n4 = value
            If Bus = Line33Bus1 Then ExitNumberl33n1 = value
            If Bus = Line33Bus2 Then ExitNumberl33n2 = value
            If Bus = Line33Bus3 Then ExitNumberl33n3 = value
            If Bus = Line33Bus4 Then ExitNumberl33n4 = value
            If Bus = Line33Bus5 Then ExitNumberl33n5 = value
            ' The Line45 writes follow the Line33 group here just as they do in the Get. With the
            ' same order in both blocks, a missing or extra line is easy to spot.
            If Bus = Line45Bus1 Then ExitNumberl45n1 = value
            If Bus = Line45Bus2 Then ExitNumberl45n2 = value
            If Bus = Line45Bus3 Then ExitNumberl45n3 = value
            If Bus = Line45Bus4 Then ExitNumberl45n4 = value
            If Bus = Line60Bus1 Then ExitNumberl60n1 = value
            If Bus = Line60Bus2 Then ExitNumberl60n2 = value
            If Bus = Line60Bus3 Then ExitNumberl60n3 = value
            If Bus = Line115Bus1 Then ExitNumberl115n1 = value
            If Bus = Line115Bus2 Then ExitNumberl115n2 = value
            ' Through this property, clearing every bus takes one write per Vehicle, since each
            ' call updates only the slots that match its argument.
            If Bus = Line204Bus1 Then ExitNumberl204n1 = value
            If Bus = Line204Bus2 Then ExitNumberl204n2 = value
            If Bus = Line204Bus3 Then ExitNumberl204n3 = value
            If Bus = Line204Bus4 Then ExitNumberl204n4 = value
            If Bus = Line217Bus1 Then ExitNumberl217n1 = value
            If Bus = Line217Bus2 Then ExitNumberl217n2 = value
            If Bus = Line220Bus1 Then ExitNumberl220n1 = value
            If Bus = Line220Bus2 Then ExitNumberl220n2 = value
            If Bus = Line233Bus1 Then ExitNumberl233n1 = value
            If Bus = Line233Bus2 Then ExitNumberl233n2 = value
            If Bus = Line233Bus3 Then ExitNumberl233n3 = value
            If Bus = Line240Bus1 Then ExitNumberl240n1 = value
            If Bus = Line250Bus1 Then ExitNumberl250n1 = value
            If Bus = Line250Bus2 Then ExitNumberl250n2 = value
            If Bus = Line430Bus1 Then ExitNumberl430n1 = value
            If Bus = Line432Bus1 Then ExitNumberl432n1 = value
            If Bus = Line434Bus1 Then ExitNumberl434n1 = value
            If Bus = Line436Bus1 Then ExitNumberl436n1 = value
            If Bus = Line534Bus1 Then ExitNumberl534n1 = value
            ' This is the last test of the chain. As in the TimerSet Set, the Set ends silently
            ' after it, whether or not a slot matched.
            If Bus = Line576Bus1 Then ExitNumberl576n1 = value
        End Set
    End Property

End Class
