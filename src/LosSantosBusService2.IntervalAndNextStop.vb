' Keeps two integer values for every bus the script runs, an interval and a next-stop index, each
' in its own backing field per bus slot, and exposes them through two parameterised properties
' keyed by the vehicle. Both properties do the lookup the same way: the getter tests the slots
' from top to bottom and returns on the first match, while the setter runs every test and has no
' early exit. Callers hold no key of their own and simply pass the vehicle each time. That works
' only while the Line…Bus fields still refer to the vehicles being asked about, so the slot fields
' have to be filled before either property returns anything useful.
Imports GTA
Imports GTA.Native
Imports GTA.Math
Imports System.Windows.Forms


Partial Public Class LosSantosBusService2
    Inherits Script

    ''' <summary>
    ''' Each of the two properties below, like IsTasked in
    ''' LosSantosBusService2.OtherBusesAndTasks.vb, maps a bus to its own backing field by testing
    ''' the vehicle against every named bus slot in turn. The getter and setter lists must cover the
    ''' same slots in the same order. A bus added to only one list either reads back a value it was
    ''' never given or has its writes dropped. A vehicle that matches no slot is untracked, and each
    ''' property has its own fallback for that case.
    ''' </summary>
    Property Interval(ByVal Bus As Vehicle) As Integer
        Get
            ' The first slot that matches wins and no later test runs, so passing Line2Bus1
            ' returns Intervall2n1 after three comparisons. A bus in the last slot, Line576Bus1,
            ' costs all 57 comparisons.
            If Bus = Line10Bus1 Then Return Intervall10n1
            If Bus = Line10Bus2 Then Return Intervall10n2
            If Bus = Line2Bus1 Then Return Intervall2n1
            If Bus = Line2Bus2 Then Return Intervall2n2
            If Bus = Line2Bus3 Then Return Intervall2n3
            If Bus = Line4Bus1 Then Return Intervall4n1
            If Bus = Line4Bus2 Then Return Intervall4n2
            If Bus = Line4Bus3 Then Return Intervall4n3
            If Bus = Line14Bus1 Then Return Intervall14n1
            If Bus = Line14Bus2 Then Return Intervall14n2
            If Bus = Line16Bus1 Then Return Intervall16n1
            If Bus = Line16Bus2 Then Return Intervall16n2
            If Bus = Line20Bus1 Then Return Intervall20n1
            If Bus = Line20Bus2 Then Return Intervall20n2
            If Bus = Line20Bus3 Then Return Intervall20n3
            If Bus = Line20Bus4 Then Return Intervall20n4
            If Bus = Line20Bus5 Then Return Intervall20n5
            If Bus = Line20Bus6 Then Return Intervall20n6
            If Bus = Line21Bus1 Then Return Intervall21n1
            If Bus = Line30Bus1 Then Return Intervall30n1
            If Bus = Line30Bus2 Then Return Intervall30n2
            If Bus = Line30Bus3 Then Return Intervall30n3
            If Bus = Line30Bus4 Then Return Intervall30n4
            If Bus = Line33Bus1 Then Return Intervall33n1
            If Bus = Line33Bus2 Then Return Intervall33n2
            If Bus = Line33Bus3 Then Return Intervall33n3
            If Bus = Line33Bus4 Then Return Intervall33n4
            If Bus = Line33Bus5 Then Return Intervall33n5
            If Bus = Line45Bus1 Then Return Intervall45n1
            If Bus = Line45Bus2 Then Return Intervall45n2
            If Bus = Line45Bus3 Then Return Intervall45n3
            If Bus = Line45Bus4 Then Return Intervall45n4
            If Bus = Line60Bus1 Then Return Intervall60n1
            If Bus = Line60Bus2 Then Return Intervall60n2
            If Bus = Line60Bus3 Then Return Intervall60n3
            ' From here on several lines have a single bus, such as 240, 430 and 576. Those lines
            ' have only an n1 field in each list, and a new bus on such a line needs a new field
            ' plus a new test in all four lists.
            If Bus = Line115Bus1 Then Return Intervall115n1
            If Bus = Line115Bus2 Then Return Intervall115n2
            If Bus = Line204Bus1 Then Return Intervall204n1
            If Bus = Line204Bus2 Then Return Intervall204n2
            If Bus = Line204Bus3 Then Return Intervall204n3
            If Bus = Line204Bus4 Then Return Intervall204n4
            If Bus = Line217Bus1 Then Return Intervall217n1
            If Bus = Line217Bus2 Then Return Intervall217n2
            If Bus = Line220Bus1 Then Return Intervall220n1
            If Bus = Line220Bus2 Then Return Intervall220n2
            If Bus = Line233Bus1 Then Return Intervall233n1
            If Bus = Line233Bus2 Then Return Intervall233n2
            If Bus = Line233Bus3 Then Return Intervall233n3
            If Bus = Line240Bus1 Then Return Intervall240n1
            If Bus = Line250Bus1 Then Return Intervall250n1
            If Bus = Line250Bus2 Then Return Intervall250n2
            If Bus = Line430Bus1 Then Return Intervall430n1
            If Bus = Line432Bus1 Then Return Intervall432n1
            If Bus = Line434Bus1 Then Return Intervall434n1
            If Bus = Line436Bus1 Then Return Intervall436n1
            If Bus = Line534Bus1 Then Return Intervall534n1
            If Bus = Line576Bus1 Then Return Intervall576n1
            ' Zero is returned for a vehicle that matches no slot, with no exception and no log. A
            ' caller therefore cannot tell an untracked vehicle from a tracked bus whose interval
            ' is 0.
            Return 0
        End Get
        Set(ByVal value As Integer)
            ' Unlike the getter, each of these 57 tests runs on every call. If the same vehicle
            ' sat in two slots, both fields would be written, but the getter would only ever read
            ' back the one listed first.
            If Bus = Line10Bus1 Then Intervall10n1 = value
            If Bus = Line10Bus2 Then Intervall10n2 = value
            If Bus = Line2Bus1 Then Intervall2n1 = value
            If Bus = Line2Bus2 Then Intervall2n2 = value
            If Bus = Line2Bus3 Then Intervall2n3 = value
            If Bus = Line4Bus1 Then Intervall4n1 = value
            If Bus = Line4Bus2 Then Intervall4n2 = value
            If Bus = Line4Bus3 Then Intervall4n3 = value
            If Bus = Line14Bus1 Then Intervall14n1 = value
            If Bus = Line14Bus2 Then Intervall14n2 = value
            If Bus = Line16Bus1 Then Intervall16n1 = value
            If Bus = Line16Bus2 Then Intervall16n2 = value
            If Bus = Line20Bus1 Then Intervall20n1 = value
            If Bus = Line20Bus2 Then Intervall20n2 = value
            If Bus = Line20Bus3 Then Intervall20n3 = value
            If Bus = Line20Bus4 Then Intervall20n4 = value
            If Bus = Line20Bus5 Then Intervall20n5 = value
            If Bus = Line20Bus6 Then Intervall20n6 = value
            If Bus = Line21Bus1 Then Intervall21n1 = value
            If Bus = Line30Bus1 Then Intervall30n1 = value
            If Bus = Line30Bus2 Then Intervall30n2 = value
            If Bus = Line30Bus3 Then Intervall30n3 = value
            If Bus = Line30Bus4 Then Intervall30n4 = value
            If Bus = Line33Bus1 Then Intervall33n1 = value
            If Bus = Line33Bus2 Then Intervall33n2 = value
            If Bus = Line33Bus3 Then Intervall33n3 = value
            If Bus = Line33Bus4 Then Intervall33n4 = value
            If Bus = Line33Bus5 Then Intervall33n5 = value
            If Bus = Line45Bus1 Then Intervall45n1 = value
            If Bus = Line45Bus2 Then Intervall45n2 = value
            If Bus = Line45Bus3 Then Intervall45n3 = value
            If Bus = Line45Bus4 Then Intervall45n4 = value
            If Bus = Line60Bus1 Then Intervall60n1 = value
            If Bus = Line60Bus2 Then Intervall60n2 = value
            If Bus = Line60Bus3 Then Intervall60n3 = value
            ' The value is stored as given, with no range or sign check. A negative or very large
            ' interval is kept and returned unchanged by the getter.
            If Bus = Line115Bus1 Then Intervall115n1 = value
            If Bus = Line115Bus2 Then Intervall115n2 = value
            If Bus = Line204Bus1 Then Intervall204n1 = value
            If Bus = Line204Bus2 Then Intervall204n2 = value
            If Bus = Line204Bus3 Then Intervall204n3 = value
            If Bus = Line204Bus4 Then Intervall204n4 = value
            If Bus = Line217Bus1 Then Intervall217n1 = value
            If Bus = Line217Bus2 Then Intervall217n2 = value
            If Bus = Line220Bus1 Then Intervall220n1 = value
            If Bus = Line220Bus2 Then Intervall220n2 = value
            If Bus = Line233Bus1 Then Intervall233n1 = value
            If Bus = Line233Bus2 Then Intervall233n2 = value
            If Bus = Line233Bus3 Then Intervall233n3 = value
            If Bus = Line240Bus1 Then Intervall240n1 = value
            If Bus = Line250Bus1 Then Intervall250n1 = value
            If Bus = Line250Bus2 Then Intervall250n2 = value
            If Bus = Line430Bus1 Then Intervall430n1 = value
            If Bus = Line432Bus1 Then Intervall432n1 = value
            If Bus = Line434Bus1 Then Intervall434n1 = value
            If Bus = Line436Bus1 Then Intervall436n1 = value
            If Bus = Line534Bus1 Then Intervall534n1 = value
            ' Past this line, a vehicle that matched nothing has had its write discarded silently.
            ' A read-modify-write such as Interval(b) = Interval(b) + 1 on an untracked vehicle
            ' reads 0, drops the 1 and still reads 0 afterwards. On a tracked bus holding 3, it
            ' reads 3 and stores 4.
            If Bus = Line576Bus1 Then Intervall576n1 = value
        End Set
    End Property
    ''' <summary>
    ''' Returns a per-bus integer using the same slot order and the same first-match-wins lookup as
    ''' Interval. The backing fields differ only in the extra "l" before the line number, so editing
    ''' one property's lists is a pattern to copy into the other.
    ''' </summary>
    Property NextStationIndex(ByVal Bus As Vehicle) As Integer
        Get
            ' The slot order matches the Interval getter test for test. Keeping the four lists in
            ' step makes a missing or misplaced bus easy to spot by comparing them side by side.
            If Bus = Line10Bus1 Then Return NextStationIndexl10n1
            If Bus = Line10Bus2 Then Return NextStationIndexl10n2
            If Bus = Line2Bus1 Then Return NextStationIndexl2n1
            If Bus = Line2Bus2 Then Return NextStationIndexl2n2
            If Bus = Line2Bus3 Then Return NextStationIndexl2n3
            If Bus = Line4Bus1 Then Return NextStationIndexl4n1
            If Bus = Line4Bus2 Then Return NextStationIndexl4n2
            If Bus = Line4Bus3 Then Return NextStationIndexl4n3
            If Bus = Line14Bus1 Then Return NextStationIndexl14n1
            If Bus = Line14Bus2 Then Return NextStationIndexl14n2
            If Bus = Line16Bus1 Then Return NextStationIndexl16n1
            If Bus = Line16Bus2 Then Return NextStationIndexl16n2
            If Bus = Line20Bus1 Then Return NextStationIndexl20n1
            If Bus = Line20Bus2 Then Return NextStationIndexl20n2
            If Bus = Line20Bus3 Then Return NextStationIndexl20n3
            If Bus = Line20Bus4 Then Return NextStationIndexl20n4
            If Bus = Line20Bus5 Then Return NextStationIndexl20n5
            If Bus = Line20Bus6 Then Return NextStationIndexl20n6
            If Bus = Line21Bus1 Then Return NextStationIndexl21n1
            If Bus = Line30Bus1 Then Return NextStationIndexl30n1
            If Bus = Line30Bus2 Then Return NextStationIndexl30n2
            If Bus = Line30Bus3 Then Return NextStationIndexl30n3
            If Bus = Line30Bus4 Then Return NextStationIndexl30n4
            If Bus = Line33Bus1 Then Return NextStationIndexl33n1
            If Bus = Line33Bus2 Then Return NextStationIndexl33n2
            If Bus = Line33Bus3 Then Return NextStationIndexl33n3
            If Bus = Line33Bus4 Then Return NextStationIndexl33n4
            If Bus = Line33Bus5 Then Return NextStationIndexl33n5
            If Bus = Line45Bus1 Then Return NextStationIndexl45n1
            If Bus = Line45Bus2 Then Return NextStationIndexl45n2
            If Bus = Line45Bus3 Then Return NextStationIndexl45n3
            If Bus = Line45Bus4 Then Return NextStationIndexl45n4
            If Bus = Line60Bus1 Then Return NextStationIndexl60n1
            If Bus = Line60Bus2 Then Return NextStationIndexl60n2
            If Bus = Line60Bus3 Then Return NextStationIndexl60n3
            ' Only the fields are read here. Nothing in this getter moves or advances the index,
            ' so any progression to a later stop is done by a caller that reads the value,
            ' computes a new one and writes it back.
            If Bus = Line115Bus1 Then Return NextStationIndexl115n1
            If Bus = Line115Bus2 Then Return NextStationIndexl115n2
            If Bus = Line204Bus1 Then Return NextStationIndexl204n1
            If Bus = Line204Bus2 Then Return NextStationIndexl204n2
            If Bus = Line204Bus3 Then Return NextStationIndexl204n3
            If Bus = Line204Bus4 Then Return NextStationIndexl204n4
            If Bus = Line217Bus1 Then Return NextStationIndexl217n1
            If Bus = Line217Bus2 Then Return NextStationIndexl217n2
            If Bus = Line220Bus1 Then Return NextStationIndexl220n1
            If Bus = Line220Bus2 Then Return NextStationIndexl220n2
            If Bus = Line233Bus1 Then Return NextStationIndexl233n1
            If Bus = Line233Bus2 Then Return NextStationIndexl233n2
            If Bus = Line233Bus3 Then Return NextStationIndexl233n3
            If Bus = Line240Bus1 Then Return NextStationIndexl240n1
            If Bus = Line250Bus1 Then Return NextStationIndexl250n1
            If Bus = Line250Bus2 Then Return NextStationIndexl250n2
            If Bus = Line430Bus1 Then Return NextStationIndexl430n1
            If Bus = Line432Bus1 Then Return NextStationIndexl432n1
            If Bus = Line434Bus1 Then Return NextStationIndexl434n1
            If Bus = Line436Bus1 Then Return NextStationIndexl436n1
            If Bus = Line534Bus1 Then Return NextStationIndexl534n1
            If Bus = Line576Bus1 Then Return NextStationIndexl576n1

            ' An untracked vehicle reads 0 here, the same value a tracked bus reads when its index
            ' holds 0. A caller that treats the result as a position cannot use it alone to tell
            ' whether the vehicle belongs to any slot.
            Return 0
        End Get
        Set(ByVal value As Integer)
            ' As in the Interval setter, all 57 tests run with no early exit, and every matching
            ' slot's field is written.
            If Bus = Line10Bus1 Then NextStationIndexl10n1 = value
            If Bus = Line10Bus2 Then NextStationIndexl10n2 = value
            If Bus = Line2Bus1 Then NextStationIndexl2n1 = value
            If Bus = Line2Bus2 Then NextStationIndexl2n2 = value
            If Bus = Line2Bus3 Then NextStationIndexl2n3 = value
            If Bus = Line4Bus1 Then NextStationIndexl4n1 = value
            If Bus = Line4Bus2 Then NextStationIndexl4n2 = value
            If Bus = Line4Bus3 Then NextStationIndexl4n3 = value
            If Bus = Line14Bus1 Then NextStationIndexl14n1 = value
            If Bus = Line14Bus2 Then NextStationIndexl14n2 = value
            If Bus = Line16Bus1 Then NextStationIndexl16n1 = value
            If Bus = Line16Bus2 Then NextStationIndexl16n2 = value
            If Bus = Line20Bus1 Then NextStationIndexl20n1 = value
            If Bus = Line20Bus2 Then NextStationIndexl20n2 = value
            ' Example: setting NextStationIndex(Line20Bus3) = 5 writes only NextStationIndexl20n3.
            ' A later get for the same vehicle returns 5, while every other bus's index stays as
            ' it was.
            If Bus = Line20Bus3 Then NextStationIndexl20n3 = value
            If Bus = Line20Bus4 Then NextStationIndexl20n4 = value
            If Bus = Line20Bus5 Then NextStationIndexl20n5 = value
            If Bus = Line20Bus6 Then NextStationIndexl20n6 = value
            If Bus = Line21Bus1 Then NextStationIndexl21n1 = value
            If Bus = Line30Bus1 Then NextStationIndexl30n1 = value
            If Bus = Line30Bus2 Then NextStationIndexl30n2 = value
            If Bus = Line30Bus3 Then NextStationIndexl30n3 = value
            If Bus = Line30Bus4 Then NextStationIndexl30n4 = value
            If Bus = Line33Bus1 Then NextStationIndexl33n1 = value
            If Bus = Line33Bus2 Then NextStationIndexl33n2 = value
            If Bus = Line33Bus3 Then NextStationIndexl33n3 = value
            If Bus = Line33Bus4 Then NextStationIndexl33n4 = value
            If Bus = Line33Bus5 Then NextStationIndexl33n5 = value
            If Bus = Line45Bus1 Then NextStationIndexl45n1 = value
            If Bus = Line45Bus2 Then NextStationIndexl45n2 = value
            If Bus = Line45Bus3 Then NextStationIndexl45n3 = value
            If Bus = Line45Bus4 Then NextStationIndexl45n4 = value
            If Bus = Line60Bus1 Then NextStationIndexl60n1 = value
            If Bus = Line60Bus2 Then NextStationIndexl60n2 = value
            If Bus = Line60Bus3 Then NextStationIndexl60n3 = value
            ' No bounds are applied against any route length here. Whatever the caller computes,
            ' including an index past the end or below zero, is stored and later handed back by
            ' the getter unchanged.
            If Bus = Line115Bus1 Then NextStationIndexl115n1 = value
            If Bus = Line115Bus2 Then NextStationIndexl115n2 = value
            If Bus = Line204Bus1 Then NextStationIndexl204n1 = value
            If Bus = Line204Bus2 Then NextStationIndexl204n2 = value
            If Bus = Line204Bus3 Then NextStationIndexl204n3 = value
            If Bus = Line204Bus4 Then NextStationIndexl204n4 = value
            If Bus = Line217Bus1 Then NextStationIndexl217n1 = value
            If Bus = Line217Bus2 Then NextStationIndexl217n2 = value
            If Bus = Line220Bus1 Then NextStationIndexl220n1 = value
            If Bus = Line220Bus2 Then NextStationIndexl220n2 = value
            If Bus = Line233Bus1 Then NextStationIndexl233n1 = value
            If Bus = Line233Bus2 Then NextStationIndexl233n2 = value
            If Bus = Line233Bus3 Then NextStationIndexl233n3 = value
            If Bus = Line240Bus1 Then NextStationIndexl240n1 = value
            If Bus = Line250Bus1 Then NextStationIndexl250n1 = value
            If Bus = Line250Bus2 Then NextStationIndexl250n2 = value
            If Bus = Line430Bus1 Then NextStationIndexl430n1 = value
            If Bus = Line432Bus1 Then NextStationIndexl432n1 = value
            If Bus = Line434Bus1 Then NextStationIndexl434n1 = value
            If Bus = Line436Bus1 Then NextStationIndexl436n1 = value
            If Bus = Line534Bus1 Then NextStationIndexl534n1 = value
            ' This is the last slot. A value for any vehicle not matched above is dropped without
            ' error, so a new bus must be added here and in the getter, or its stop index will
            ' always read 0.
            If Bus = Line576Bus1 Then NextStationIndexl576n1 = value

        End Set
    End Property
End Class
