Imports GTA
Imports GTA.Native
Imports GTA.Math
Imports System.Windows.Forms


Partial Public Class LosSantosBusService2
    Inherits Script

    ''' <summary>
    ''' Each of the two properties below, like IsTasked in LosSantosBusService2.OtherBusesAndTasks.vb, maps a bus to
    ''' its own backing field by testing the vehicle against every named bus slot in turn. The
    ''' getter and setter lists must cover the same slots in the same order. A bus added to only
    ''' one list either reads back a value it was
    ''' never given or has its writes dropped. A vehicle that matches no slot is untracked, and each
    ''' property has its own fallback for that case.
    ''' </summary>
    Property Interval(ByVal Bus As Vehicle) As Integer
        Get
            If Bus = Line10Bus1 Then Return il10n1
            If Bus = Line10Bus2 Then Return il10n2
            If Bus = Line2Bus1 Then Return il2n1
            If Bus = Line2Bus2 Then Return il2n2
            If Bus = Line2Bus3 Then Return il2n3
            If Bus = Line4Bus1 Then Return il4n1
            If Bus = Line4Bus2 Then Return il4n2
            If Bus = Line4Bus3 Then Return il4n3
            If Bus = Line14Bus1 Then Return il14n1
            If Bus = Line14Bus2 Then Return il14n2
            If Bus = Line16Bus1 Then Return il16n1
            If Bus = Line16Bus2 Then Return il16n2
            If Bus = Line20Bus1 Then Return il20n1
            If Bus = Line20Bus2 Then Return il20n2
            If Bus = Line20Bus3 Then Return il20n3
            If Bus = Line20Bus4 Then Return il20n4
            If Bus = Line20Bus5 Then Return il20n5
            If Bus = Line20Bus6 Then Return il20n6
            If Bus = Line21Bus1 Then Return il21n1
            If Bus = Line30Bus1 Then Return il30n1
            If Bus = Line30Bus2 Then Return il30n2
            If Bus = Line30Bus3 Then Return il30n3
            If Bus = Line30Bus4 Then Return il30n4
            If Bus = Line33Bus1 Then Return il33n1
            If Bus = Line33Bus2 Then Return il33n2
            If Bus = Line33Bus3 Then Return il33n3
            If Bus = Line33Bus4 Then Return il33n4
            If Bus = Line33Bus5 Then Return il33n5
            If Bus = Line45Bus1 Then Return il45n1
            If Bus = Line45Bus2 Then Return il45n2
            If Bus = Line45Bus3 Then Return il45n3
            If Bus = Line45Bus4 Then Return il45n4
            If Bus = Line60Bus1 Then Return il60n1
            If Bus = Line60Bus2 Then Return il60n2
            If Bus = Line60Bus3 Then Return il60n3
            If Bus = Line115Bus1 Then Return il115n1
            If Bus = Line115Bus2 Then Return il115n2
            If Bus = Line204Bus1 Then Return il204n1
            If Bus = Line204Bus2 Then Return il204n2
            If Bus = Line204Bus3 Then Return il204n3
            If Bus = Line204Bus4 Then Return il204n4
            If Bus = Line217Bus1 Then Return il217n1
            If Bus = Line217Bus2 Then Return il217n2
            If Bus = Line220Bus1 Then Return il220n1
            If Bus = Line220Bus2 Then Return il220n2
            If Bus = Line233Bus1 Then Return il233n1
            If Bus = Line233Bus2 Then Return il233n2
            If Bus = Line233Bus3 Then Return il233n3
            If Bus = Line240Bus1 Then Return il240n1
            If Bus = Line250Bus1 Then Return il250n1
            If Bus = Line250Bus2 Then Return il250n2
            If Bus = Line430Bus1 Then Return il430n1
            If Bus = Line432Bus1 Then Return il432n1
            If Bus = Line434Bus1 Then Return il434n1
            If Bus = Line436Bus1 Then Return il436n1
            If Bus = Line534Bus1 Then Return il534n1
            If Bus = Line576Bus1 Then Return il576n1
            ' An untracked bus reads as 0, so a caller cannot tell it apart from a tracked bus
            ' whose stored timer value is 0.
            Return 0
        End Get
        Set(ByVal value As Integer)
            ' Unlike the getter, the setter has no early exit. All 57 tests run on every write. A
            ' vehicle held in more than one slot gets the value written into each of those fields,
            ' although the getter only reads the first.
            If Bus = Line10Bus1 Then il10n1 = value
            If Bus = Line10Bus2 Then il10n2 = value
            If Bus = Line2Bus1 Then il2n1 = value
            If Bus = Line2Bus2 Then il2n2 = value
            If Bus = Line2Bus3 Then il2n3 = value
            If Bus = Line4Bus1 Then il4n1 = value
            If Bus = Line4Bus2 Then il4n2 = value
            If Bus = Line4Bus3 Then il4n3 = value
            If Bus = Line14Bus1 Then il14n1 = value
            If Bus = Line14Bus2 Then il14n2 = value
            If Bus = Line16Bus1 Then il16n1 = value
            If Bus = Line16Bus2 Then il16n2 = value
            If Bus = Line20Bus1 Then il20n1 = value
            If Bus = Line20Bus2 Then il20n2 = value
            If Bus = Line20Bus3 Then il20n3 = value
            If Bus = Line20Bus4 Then il20n4 = value
            If Bus = Line20Bus5 Then il20n5 = value
            If Bus = Line20Bus6 Then il20n6 = value
            If Bus = Line21Bus1 Then il21n1 = value
            If Bus = Line30Bus1 Then il30n1 = value
            If Bus = Line30Bus2 Then il30n2 = value
            If Bus = Line30Bus3 Then il30n3 = value
            If Bus = Line30Bus4 Then il30n4 = value
            If Bus = Line33Bus1 Then il33n1 = value
            If Bus = Line33Bus2 Then il33n2 = value
            If Bus = Line33Bus3 Then il33n3 = value
            If Bus = Line33Bus4 Then il33n4 = value
            If Bus = Line33Bus5 Then il33n5 = value
            If Bus = Line45Bus1 Then il45n1 = value
            If Bus = Line45Bus2 Then il45n2 = value
            If Bus = Line45Bus3 Then il45n3 = value
            If Bus = Line45Bus4 Then il45n4 = value
            If Bus = Line60Bus1 Then il60n1 = value
            If Bus = Line60Bus2 Then il60n2 = value
            If Bus = Line60Bus3 Then il60n3 = value
            If Bus = Line115Bus1 Then il115n1 = value
            If Bus = Line115Bus2 Then il115n2 = value
            If Bus = Line204Bus1 Then il204n1 = value
            If Bus = Line204Bus2 Then il204n2 = value
            If Bus = Line204Bus3 Then il204n3 = value
            If Bus = Line204Bus4 Then il204n4 = value
            If Bus = Line217Bus1 Then il217n1 = value
            If Bus = Line217Bus2 Then il217n2 = value
            If Bus = Line220Bus1 Then il220n1 = value
            If Bus = Line220Bus2 Then il220n2 = value
            If Bus = Line233Bus1 Then il233n1 = value
            If Bus = Line233Bus2 Then il233n2 = value
            If Bus = Line233Bus3 Then il233n3 = value
            If Bus = Line240Bus1 Then il240n1 = value
            If Bus = Line250Bus1 Then il250n1 = value
            If Bus = Line250Bus2 Then il250n2 = value
            If Bus = Line430Bus1 Then il430n1 = value
            If Bus = Line432Bus1 Then il432n1 = value
            If Bus = Line434Bus1 Then il434n1 = value
            If Bus = Line436Bus1 Then il436n1 = value
            If Bus = Line534Bus1 Then il534n1 = value
            ' If this last test also fails, every field is left unchanged and the value is
            ' discarded without any error. A following read then returns 0.
            If Bus = Line576Bus1 Then il576n1 = value
        End Set
    End Property
    ''' <summary>
    ''' This uses the same slot-to-field scheme as Interval and stores the index of the stop each
    ''' bus drives to next. It stores whatever value it is given. It does no range check against the
    ''' number of stops on the bus's line, so any wrap back to the first stop has to be done before
    ''' the value is set.
    ''' </summary>
    Property NextStationIndex(ByVal Bus As Vehicle) As Integer
        Get
            ' The first match returns. Keep this list in step with the setter below, or a bus will
            ' read an index that its writes never reach.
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

            ' An untracked bus reads as stop index 0, the same value a tracked bus gives when it
            ' is heading for that stop. Nothing in the returned value shows that the bus was not
            ' found.
            Return 0
        End Get
        Set(ByVal value As Integer)
            ' Every test runs on each write. With no match the index is dropped, so reading it
            ' back gives 0 again, whatever value was set.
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
            If Bus = Line576Bus1 Then NextStationIndexl576n1 = value

        End Set
    End Property
End Class
