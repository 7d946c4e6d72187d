Imports System.Windows.Forms
Imports GTA
Imports GTA.Math
Imports GTA.Native


Partial Public Class LosSantosBusService2


    Inherits Script


    ''' <summary>
    ''' Each vehicle field here is a later bus of a line and holds Nothing until assigned, as any
    ''' unset class field does. The two properties below use these fields and the Line..Bus1 fields
    ''' as their keys, so a bus gets its own index and flag only once its vehicle has been stored in
    ''' one of them.
    ''' </summary>
    Public Line2Bus2 As Vehicle
    Public Line2Bus3 As Vehicle
    ''' <summary>
    ''' Storage follows the field, not the vehicle. If the vehicle in Line4Bus2 is moved into
    ''' Line4Bus3, both properties then read it from the l4n3 slots, and the values written under
    ''' l4n2 stay behind for whatever vehicle fills Line4Bus2 next.
    ''' </summary>
    Public Line4Bus2 As Vehicle
    Public Line4Bus3 As Vehicle
    Public Line10Bus2 As Vehicle
    ''' <summary>
    ''' Line14Bus2 is matched on the tenth comparison. The number of keys tested before it sets the
    ''' cost of a lookup, not the line number.
    ''' </summary>
    Public Line14Bus2 As Vehicle
    Public Line16Bus2 As Vehicle
    Public Line20Bus2 As Vehicle
    Public Line20Bus3 As Vehicle
    Public Line20Bus4 As Vehicle
    Public Line20Bus5 As Vehicle
    Public Line20Bus6 As Vehicle
    Public Line30Bus2 As Vehicle
    Public Line30Bus3 As Vehicle
    Public Line30Bus4 As Vehicle
    Public Line33Bus2 As Vehicle
    Public Line33Bus3 As Vehicle
    Public Line33Bus4 As Vehicle
    Public Line33Bus5 As Vehicle
    ''' <summary>
    ''' Line45Bus2 to Line45Bus4 fill comparisons 30 to 32. A vehicle found in none of the 57 keys
    ''' pays for every comparison in a getter before the default is returned.
    ''' </summary>
    Public Line45Bus2 As Vehicle
    Public Line45Bus3 As Vehicle
    Public Line45Bus4 As Vehicle
    ''' <summary>
    ''' Line60Bus2 and Line60Bus3 are matched on the 34th and 35th comparisons, after Line60Bus1 on
    ''' the 33rd.
    ''' </summary>
    Public Line60Bus2 As Vehicle
    Public Line60Bus3 As Vehicle
    Public Line115Bus2 As Vehicle
    Public Line204Bus2 As Vehicle
    Public Line204Bus3 As Vehicle
    Public Line204Bus4 As Vehicle
    ''' <summary>
    ''' Line217Bus2, Line220Bus2 and Line233Bus2 each pair with the n2 driver, index and flag of
    ''' their own line. They are matched on comparisons 43, 45 and 47.
    ''' </summary>
    Public Line217Bus2 As Vehicle
    Public Line220Bus2 As Vehicle
    Public Line233Bus2 As Vehicle
    Public Line233Bus3 As Vehicle
    Public Line250Bus2 As Vehicle

    ''' <summary>
    ''' Driver ped of each bus slot, with the same suffixes as the other per-bus groups. Driver()
    ''' hands them out by bus.
    ''' </summary>
    Public Driverl2n1 As Ped
    ''' <summary>
    ''' Driver fields follow the vehicle numbering: Driverl2n2 goes with Line2Bus2 and Driverl2n3
    ''' with Line2Bus3. Each holds Nothing until a ped is assigned.
    ''' </summary>
    Public Driverl2n2 As Ped
    Public Driverl2n3 As Ped
    Public Driverl4n1 As Ped
    Public Driverl4n2 As Ped
    Public Driverl4n3 As Ped
    Public Driverl10n1 As Ped
    Public Driverl10n2 As Ped
    Public Driverl14n1 As Ped
    Public Driverl14n2 As Ped
    Public Driverl16n1 As Ped
    Public Driverl16n2 As Ped
    Public Driverl20n1 As Ped
    Public Driverl20n2 As Ped
    Public Driverl20n3 As Ped
    Public Driverl20n4 As Ped
    Public Driverl20n5 As Ped
    Public Driverl20n6 As Ped
    Public Driverl21n1 As Ped
    Public Driverl30n1 As Ped
    Public Driverl30n2 As Ped
    Public Driverl30n3 As Ped
    Public Driverl30n4 As Ped
    Public Driverl33n1 As Ped
    Public Driverl33n2 As Ped
    Public Driverl33n3 As Ped
    Public Driverl33n4 As Ped
    Public Driverl33n5 As Ped
    Public Driverl45n1 As Ped
    Public Driverl45n2 As Ped
    Public Driverl45n3 As Ped
    Public Driverl45n4 As Ped
    Public Driverl60n1 As Ped
    Public Driverl60n2 As Ped
    Public Driverl60n3 As Ped
    Public Driverl115n1 As Ped
    Public Driverl115n2 As Ped
    Public Driverl204n1 As Ped
    Public Driverl204n2 As Ped
    Public Driverl204n3 As Ped
    Public Driverl204n4 As Ped
    Public Driverl217n1 As Ped
    Public Driverl217n2 As Ped
    Public Driverl220n1 As Ped
    Public Driverl220n2 As Ped
    Public Driverl233n1 As Ped
    Public Driverl233n2 As Ped
    Public Driverl233n3 As Ped
    Public Driverl240n1 As Ped
    Public Driverl250n1 As Ped
    Public Driverl250n2 As Ped
    Public Driverl430n1 As Ped
    Public Driverl432n1 As Ped
    Public Driverl434n1 As Ped
    Public Driverl436n1 As Ped
    Public Driverl534n1 As Ped
    Public Driverl576n1 As Ped

    ''' <summary>
    ''' Route point index last sent to a given bus, found by comparing the bus with each vehicle
    ''' field above in turn. A bus matching none of them reads as 0, and writing it changes nothing
    ''' and raises no error. Adding a bus means adding its vehicle field, its backing integer and a
    ''' branch in both Get and Set. Otherwise Get and Set disagree about which buses have storage.
    ''' </summary>
    Public Property LastTaskedFixIndex(Bus As Vehicle) As Integer
        Get
            ' The ElseIf chain stops at its first match, so a lookup costs as many comparisons as
            ' the key's position: one for Line10Bus1, and 57 for Line576Bus1 or for a bus held by
            ' no field. The = is the Vehicle type's own operator, because VB compiles = between
            ' class instances only when the type defines one, so a match is whatever that operator
            ' decides.
            If Bus = Line10Bus1 Then
                Return LastTaskedFixIndexl10n1
            ElseIf Bus = Line10Bus2 Then
                Return LastTaskedFixIndexl10n2
            ElseIf Bus = Line2Bus1 Then
                Return LastTaskedFixIndexl2n1
            ElseIf Bus = Line2Bus2 Then
                Return LastTaskedFixIndexl2n2
            ElseIf Bus = Line2Bus3 Then
                Return LastTaskedFixIndexl2n3
            ElseIf Bus = Line4Bus1 Then
                Return LastTaskedFixIndexl4n1
            ElseIf Bus = Line4Bus2 Then
                Return LastTaskedFixIndexl4n2
            ElseIf Bus = Line4Bus3 Then
                Return LastTaskedFixIndexl4n3
            ElseIf Bus = Line14Bus1 Then
                Return LastTaskedFixIndexl14n1
            ElseIf Bus = Line14Bus2 Then
                Return LastTaskedFixIndexl14n2
            ElseIf Bus = Line16Bus1 Then
                Return LastTaskedFixIndexl16n1
            ElseIf Bus = Line16Bus2 Then
                Return LastTaskedFixIndexl16n2
            ElseIf Bus = Line20Bus1 Then
                Return LastTaskedFixIndexl20n1
            ElseIf Bus = Line20Bus2 Then
                Return LastTaskedFixIndexl20n2
            ElseIf Bus = Line20Bus3 Then
                Return LastTaskedFixIndexl20n3
            ElseIf Bus = Line20Bus4 Then
                Return LastTaskedFixIndexl20n4
            ElseIf Bus = Line20Bus5 Then
                Return LastTaskedFixIndexl20n5
            ElseIf Bus = Line20Bus6 Then
                Return LastTaskedFixIndexl20n6
            ElseIf Bus = Line21Bus1 Then
                Return LastTaskedFixIndexl21n1
            ElseIf Bus = Line30Bus1 Then
                Return LastTaskedFixIndexl30n1
            ElseIf Bus = Line30Bus2 Then
                Return LastTaskedFixIndexl30n2
            ElseIf Bus = Line30Bus3 Then
                Return LastTaskedFixIndexl30n3
            ElseIf Bus = Line30Bus4 Then
                Return LastTaskedFixIndexl30n4
            ElseIf Bus = Line33Bus1 Then
                Return LastTaskedFixIndexl33n1
            ElseIf Bus = Line33Bus2 Then
                Return LastTaskedFixIndexl33n2
            ElseIf Bus = Line33Bus3 Then
                Return LastTaskedFixIndexl33n3
            ElseIf Bus = Line33Bus4 Then
                Return LastTaskedFixIndexl33n4
            ElseIf Bus = Line33Bus5 Then
                Return LastTaskedFixIndexl33n5
            ElseIf Bus = Line45Bus1 Then
                Return LastTaskedFixIndexl45n1
            ElseIf Bus = Line45Bus2 Then
                Return LastTaskedFixIndexl45n2
            ElseIf Bus = Line45Bus3 Then
                Return LastTaskedFixIndexl45n3
            ElseIf Bus = Line45Bus4 Then
                Return LastTaskedFixIndexl45n4
            ElseIf Bus = Line60Bus1 Then
                Return LastTaskedFixIndexl60n1
            ElseIf Bus = Line60Bus2 Then
                Return LastTaskedFixIndexl60n2
            ElseIf Bus = Line60Bus3 Then
                Return LastTaskedFixIndexl60n3
            ElseIf Bus = Line115Bus1 Then
                Return LastTaskedFixIndexl115n1
            ElseIf Bus = Line115Bus2 Then
                Return LastTaskedFixIndexl115n2
            ElseIf Bus = Line204Bus1 Then
                Return LastTaskedFixIndexl204n1
            ElseIf Bus = Line204Bus2 Then
                Return LastTaskedFixIndexl204n2
            ElseIf Bus = Line204Bus3 Then
                Return LastTaskedFixIndexl204n3
            ElseIf Bus = Line204Bus4 Then
                Return LastTaskedFixIndexl204n4
            ElseIf Bus = Line217Bus1 Then
                Return LastTaskedFixIndexl217n1
            ElseIf Bus = Line217Bus2 Then
                Return LastTaskedFixIndexl217n2
            ElseIf Bus = Line220Bus1 Then
                Return LastTaskedFixIndexl220n1
            ElseIf Bus = Line220Bus2 Then
                Return LastTaskedFixIndexl220n2
            ElseIf Bus = Line233Bus1 Then
                Return LastTaskedFixIndexl233n1
            ElseIf Bus = Line233Bus2 Then
                Return LastTaskedFixIndexl233n2
            ElseIf Bus = Line233Bus3 Then
                Return LastTaskedFixIndexl233n3
            ElseIf Bus = Line240Bus1 Then
                Return LastTaskedFixIndexl240n1
            ElseIf Bus = Line250Bus1 Then
                Return LastTaskedFixIndexl250n1
            ElseIf Bus = Line250Bus2 Then
                Return LastTaskedFixIndexl250n2
            ElseIf Bus = Line430Bus1 Then
                Return LastTaskedFixIndexl430n1
            ElseIf Bus = Line432Bus1 Then
                Return LastTaskedFixIndexl432n1
            ElseIf Bus = Line434Bus1 Then
                Return LastTaskedFixIndexl434n1
            ElseIf Bus = Line436Bus1 Then
                Return LastTaskedFixIndexl436n1
            ElseIf Bus = Line534Bus1 Then
                Return LastTaskedFixIndexl534n1
            ElseIf Bus = Line576Bus1 Then
                ' Line576Bus1 is the last branch, so a vehicle held only there is found after 56
                ' failed comparisons.
                Return LastTaskedFixIndexl576n1

            End If
            ' Reached for any bus not held by a field above. A slot that was never written also
            ' holds 0, so a caller cannot tell an unknown bus from one last sent to route point 0.
            Return 0

        End Get
        Set(value As Integer)
            ' Unlike Get, each If here is tested on its own with no early exit. A vehicle held by
            ' more than one field therefore writes the value into every matching slot, not only
            ' the first.
            If Bus = Line10Bus1 Then
                ' A compound update such as LastTaskedFixIndex(bus) += 1 runs Get and then Set.
                ' Take a vehicle held in both Line10Bus1 and Line2Bus2, with l10n1 = 3 and l2n2 =
                ' 7: Get returns 3, Set writes 4 to both slots, and l2n2 drops from 7 to 4.
                LastTaskedFixIndexl10n1 = value
            End If
            ' Every write costs all 57 comparisons, because no If returns early. A write for
            ' Line10Bus1 still tests the remaining 56 keys.
            If Bus = Line10Bus2 Then
                LastTaskedFixIndexl10n2 = value
            End If
            If Bus = Line2Bus1 Then
                ' The value is stored exactly as given, whether it is negative or larger than any
                ' route point index. Nothing here limits its range.
                LastTaskedFixIndexl2n1 = value
            End If
            If Bus = Line2Bus2 Then
                LastTaskedFixIndexl2n2 = value
            End If
            If Bus = Line2Bus3 Then
                LastTaskedFixIndexl2n3 = value
            End If
            If Bus = Line4Bus1 Then
                LastTaskedFixIndexl4n1 = value
            End If
            If Bus = Line4Bus2 Then
                LastTaskedFixIndexl4n2 = value
            End If
            If Bus = Line4Bus3 Then
                LastTaskedFixIndexl4n3 = value
            End If
            If Bus = Line14Bus1 Then
                LastTaskedFixIndexl14n1 = value
            End If
            If Bus = Line14Bus2 Then
                LastTaskedFixIndexl14n2 = value
            End If
            If Bus = Line16Bus1 Then
                LastTaskedFixIndexl16n1 = value
            End If
            If Bus = Line16Bus2 Then
                LastTaskedFixIndexl16n2 = value
            End If
            If Bus = Line20Bus1 Then
                LastTaskedFixIndexl20n1 = value
            End If
            If Bus = Line20Bus2 Then
                LastTaskedFixIndexl20n2 = value
            End If
            If Bus = Line20Bus3 Then
                LastTaskedFixIndexl20n3 = value
            End If
            If Bus = Line20Bus4 Then
                LastTaskedFixIndexl20n4 = value
            End If
            If Bus = Line20Bus5 Then
                LastTaskedFixIndexl20n5 = value
            End If
            If Bus = Line20Bus6 Then
                LastTaskedFixIndexl20n6 = value
            End If
            If Bus = Line21Bus1 Then
                LastTaskedFixIndexl21n1 = value
            End If
            If Bus = Line30Bus1 Then
                LastTaskedFixIndexl30n1 = value
            End If
            If Bus = Line30Bus2 Then
                LastTaskedFixIndexl30n2 = value
            End If
            If Bus = Line30Bus3 Then
                LastTaskedFixIndexl30n3 = value
            End If
            If Bus = Line30Bus4 Then
                LastTaskedFixIndexl30n4 = value
            End If
            If Bus = Line33Bus1 Then
                LastTaskedFixIndexl33n1 = value
            End If
            If Bus = Line33Bus2 Then
                LastTaskedFixIndexl33n2 = value
            End If
            If Bus = Line33Bus3 Then
                LastTaskedFixIndexl33n3 = value
            End If
            If Bus = Line33Bus4 Then
                LastTaskedFixIndexl33n4 = value
            End If
            If Bus = Line33Bus5 Then
                LastTaskedFixIndexl33n5 = value
            End If
            If Bus = Line45Bus1 Then
                LastTaskedFixIndexl45n1 = value
            End If
            If Bus = Line45Bus2 Then
                LastTaskedFixIndexl45n2 = value
            End If
            If Bus = Line45Bus3 Then
                LastTaskedFixIndexl45n3 = value
            End If
            If Bus = Line45Bus4 Then
                LastTaskedFixIndexl45n4 = value
            End If
            If Bus = Line60Bus1 Then
                LastTaskedFixIndexl60n1 = value
            End If
            If Bus = Line60Bus2 Then
                LastTaskedFixIndexl60n2 = value
            End If
            If Bus = Line60Bus3 Then
                LastTaskedFixIndexl60n3 = value
            End If
            If Bus = Line115Bus1 Then
                LastTaskedFixIndexl115n1 = value
            End If
            If Bus = Line115Bus2 Then
                LastTaskedFixIndexl115n2 = value
            End If
            If Bus = Line204Bus1 Then
                LastTaskedFixIndexl204n1 = value
            End If
            If Bus = Line204Bus2 Then
                LastTaskedFixIndexl204n2 = value
            End If
            If Bus = Line204Bus3 Then
                LastTaskedFixIndexl204n3 = value
            End If
            If Bus = Line204Bus4 Then
                LastTaskedFixIndexl204n4 = value
            End If
            If Bus = Line217Bus1 Then
                LastTaskedFixIndexl217n1 = value
            End If
            If Bus = Line217Bus2 Then
                LastTaskedFixIndexl217n2 = value
            End If
            If Bus = Line220Bus1 Then
                LastTaskedFixIndexl220n1 = value
            End If
            If Bus = Line220Bus2 Then
                LastTaskedFixIndexl220n2 = value
            End If
            If Bus = Line233Bus1 Then
                LastTaskedFixIndexl233n1 = value
            End If
            If Bus = Line233Bus2 Then
                LastTaskedFixIndexl233n2 = value
            End If
            If Bus = Line233Bus3 Then
                LastTaskedFixIndexl233n3 = value
            End If
            If Bus = Line240Bus1 Then
                LastTaskedFixIndexl240n1 = value
            End If
            If Bus = Line250Bus1 Then
                LastTaskedFixIndexl250n1 = value
            End If
            If Bus = Line250Bus2 Then
                LastTaskedFixIndexl250n2 = value
            End If
            If Bus = Line430Bus1 Then
                LastTaskedFixIndexl430n1 = value
            End If
            If Bus = Line432Bus1 Then
                LastTaskedFixIndexl432n1 = value
            End If
            If Bus = Line434Bus1 Then
                LastTaskedFixIndexl434n1 = value
            End If
            If Bus = Line436Bus1 Then
                LastTaskedFixIndexl436n1 = value
            End If
            If Bus = Line534Bus1 Then
                LastTaskedFixIndexl534n1 = value
            End If
            If Bus = Line576Bus1 Then
                ' Line576Bus1 is the last check, so after the final End If every slot whose key
                ' matches has received the value.
                LastTaskedFixIndexl576n1 = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Whether a bus currently has a driving task, keyed by the same vehicle fields as
    ''' LastTaskedFixIndex. Setting it for a bus that matches none of the fields has no effect.
    ''' </summary>
    Public Property IsTasked(Bus As Vehicle) As Boolean
        Get
            ' The first match returns, so an earlier slot shadows a later one that holds the same
            ' vehicle.
            If Bus = Line10Bus1 Then Return IsTaskedl10n1
            ' Each single-line If returns at once, so these separate Ifs act like the ElseIf chain
            ' in LastTaskedFixIndex. The key order is also the same, so a vehicle in two fields
            ' reads its index and its flag from the same, earlier slot.
            If Bus = Line10Bus2 Then Return IsTaskedl10n2
            If Bus = Line2Bus1 Then Return IsTaskedl2n1
            If Bus = Line2Bus2 Then Return IsTaskedl2n2
            If Bus = Line2Bus3 Then Return IsTaskedl2n3
            If Bus = Line4Bus1 Then Return IsTaskedl4n1
            If Bus = Line4Bus2 Then Return IsTaskedl4n2
            If Bus = Line4Bus3 Then Return IsTaskedl4n3
            If Bus = Line14Bus1 Then Return IsTaskedl14n1
            If Bus = Line14Bus2 Then Return IsTaskedl14n2
            If Bus = Line16Bus1 Then Return IsTaskedl16n1
            If Bus = Line16Bus2 Then Return IsTaskedl16n2
            If Bus = Line20Bus1 Then Return IsTaskedl20n1
            If Bus = Line20Bus2 Then Return IsTaskedl20n2
            If Bus = Line20Bus3 Then Return IsTaskedl20n3
            If Bus = Line20Bus4 Then Return IsTaskedl20n4
            If Bus = Line20Bus5 Then Return IsTaskedl20n5
            If Bus = Line20Bus6 Then Return IsTaskedl20n6
            ' A Boolean slot that was never written holds False. A bus that has a key but was
            ' never tasked therefore reads the same as an untracked one.
            If Bus = Line21Bus1 Then Return IsTaskedl21n1
            If Bus = Line30Bus1 Then Return IsTaskedl30n1
            If Bus = Line30Bus2 Then Return IsTaskedl30n2
            If Bus = Line30Bus3 Then Return IsTaskedl30n3
            If Bus = Line30Bus4 Then Return IsTaskedl30n4
            If Bus = Line33Bus1 Then Return IsTaskedl33n1
            If Bus = Line33Bus2 Then Return IsTaskedl33n2
            If Bus = Line33Bus3 Then Return IsTaskedl33n3
            If Bus = Line33Bus4 Then Return IsTaskedl33n4
            If Bus = Line33Bus5 Then Return IsTaskedl33n5
            If Bus = Line45Bus1 Then Return IsTaskedl45n1
            If Bus = Line45Bus2 Then Return IsTaskedl45n2
            If Bus = Line45Bus3 Then Return IsTaskedl45n3
            If Bus = Line45Bus4 Then Return IsTaskedl45n4
            If Bus = Line60Bus1 Then Return IsTaskedl60n1
            If Bus = Line60Bus2 Then Return IsTaskedl60n2
            If Bus = Line60Bus3 Then Return IsTaskedl60n3
            If Bus = Line115Bus1 Then Return IsTaskedl115n1
            If Bus = Line115Bus2 Then Return IsTaskedl115n2
            If Bus = Line204Bus1 Then Return IsTaskedl204n1
            If Bus = Line204Bus2 Then Return IsTaskedl204n2
            If Bus = Line204Bus3 Then Return IsTaskedl204n3
            If Bus = Line204Bus4 Then Return IsTaskedl204n4
            If Bus = Line217Bus1 Then Return IsTaskedl217n1
            If Bus = Line217Bus2 Then Return IsTaskedl217n2
            If Bus = Line220Bus1 Then Return IsTaskedl220n1
            If Bus = Line220Bus2 Then Return IsTaskedl220n2
            If Bus = Line233Bus1 Then Return IsTaskedl233n1
            If Bus = Line233Bus2 Then Return IsTaskedl233n2
            If Bus = Line233Bus3 Then Return IsTaskedl233n3
            If Bus = Line240Bus1 Then Return IsTaskedl240n1
            If Bus = Line250Bus1 Then Return IsTaskedl250n1
            If Bus = Line250Bus2 Then Return IsTaskedl250n2
            If Bus = Line430Bus1 Then Return IsTaskedl430n1
            If Bus = Line432Bus1 Then Return IsTaskedl432n1
            If Bus = Line434Bus1 Then Return IsTaskedl434n1
            If Bus = Line436Bus1 Then Return IsTaskedl436n1
            If Bus = Line534Bus1 Then Return IsTaskedl534n1
            If Bus = Line576Bus1 Then Return IsTaskedl576n1
            ' An untracked bus always reads as not tasked.
            Return False
        End Get
        Set(value As Boolean)
            ' Writes for an untracked bus are discarded. Setting True and then reading back still
            ' gives False, so any check built on this flag never sees True for such a bus. A
            ' vehicle in two slots has both flags set, but only the first is read.
            ' Same independent checks as the index setter, so every field holding this vehicle
            ' receives the flag.
            If Bus = Line10Bus1 Then
                ' Both setters test all 57 keys, so marking a bus as tasked and recording its
                ' index costs 114 comparisons wherever its key sits. The Me. prefix only qualifies
                ' the field and changes nothing.
                Me.IsTaskedl10n1 = value
            End If
            If Bus = Line10Bus2 Then
                Me.IsTaskedl10n2 = value
            End If
            If Bus = Line2Bus1 Then
                Me.IsTaskedl2n1 = value
            End If
            If Bus = Line2Bus2 Then
                Me.IsTaskedl2n2 = value
            End If
            If Bus = Line2Bus3 Then
                Me.IsTaskedl2n3 = value
            End If
            If Bus = Line4Bus1 Then
                Me.IsTaskedl4n1 = value
            End If
            If Bus = Line4Bus2 Then
                Me.IsTaskedl4n2 = value
            End If
            If Bus = Line4Bus3 Then
                Me.IsTaskedl4n3 = value
            End If
            If Bus = Line14Bus1 Then
                Me.IsTaskedl14n1 = value
            End If
            If Bus = Line14Bus2 Then
                Me.IsTaskedl14n2 = value
            End If
            If Bus = Line16Bus1 Then
                Me.IsTaskedl16n1 = value
            End If
            If Bus = Line16Bus2 Then
                Me.IsTaskedl16n2 = value
            End If
            If Bus = Line20Bus1 Then
                Me.IsTaskedl20n1 = value
            End If
            If Bus = Line20Bus2 Then
                Me.IsTaskedl20n2 = value
            End If
            If Bus = Line20Bus3 Then
                Me.IsTaskedl20n3 = value
            End If
            If Bus = Line20Bus4 Then
                Me.IsTaskedl20n4 = value
            End If
            If Bus = Line20Bus5 Then
                Me.IsTaskedl20n5 = value
            End If
            If Bus = Line20Bus6 Then
                Me.IsTaskedl20n6 = value
            End If
            ' For a vehicle held only by Line21Bus1, exactly one of these 57 Ifs fires, and only
            ' IsTaskedl21n1 changes.
            If Bus = Line21Bus1 Then
                Me.IsTaskedl21n1 = value
            End If
            If Bus = Line30Bus1 Then
                Me.IsTaskedl30n1 = value
            End If
            If Bus = Line30Bus2 Then
                Me.IsTaskedl30n2 = value
            End If
            If Bus = Line30Bus3 Then
                Me.IsTaskedl30n3 = value
            End If
            If Bus = Line30Bus4 Then
                Me.IsTaskedl30n4 = value
            End If
            If Bus = Line33Bus1 Then
                Me.IsTaskedl33n1 = value
            End If
            If Bus = Line33Bus2 Then
                Me.IsTaskedl33n2 = value
            End If
            If Bus = Line33Bus3 Then
                Me.IsTaskedl33n3 = value
            End If
            If Bus = Line33Bus4 Then
                Me.IsTaskedl33n4 = value
            End If
            If Bus = Line33Bus5 Then
                Me.IsTaskedl33n5 = value
            End If
            If Bus = Line45Bus1 Then
                Me.IsTaskedl45n1 = value
            End If
            If Bus = Line45Bus2 Then
                Me.IsTaskedl45n2 = value
            End If
            If Bus = Line45Bus3 Then
                Me.IsTaskedl45n3 = value
            End If
            If Bus = Line45Bus4 Then
                Me.IsTaskedl45n4 = value
            End If
            If Bus = Line60Bus1 Then
                Me.IsTaskedl60n1 = value
            End If
            If Bus = Line60Bus2 Then
                Me.IsTaskedl60n2 = value
            End If
            If Bus = Line60Bus3 Then
                Me.IsTaskedl60n3 = value
            End If
            If Bus = Line115Bus1 Then
                Me.IsTaskedl115n1 = value
            End If
            If Bus = Line115Bus2 Then
                Me.IsTaskedl115n2 = value
            End If
            If Bus = Line204Bus1 Then
                Me.IsTaskedl204n1 = value
            End If
            If Bus = Line204Bus2 Then
                Me.IsTaskedl204n2 = value
            End If
            If Bus = Line204Bus3 Then
                Me.IsTaskedl204n3 = value
            End If
            If Bus = Line204Bus4 Then
                Me.IsTaskedl204n4 = value
            End If
            If Bus = Line217Bus1 Then
                Me.IsTaskedl217n1 = value
            End If
            If Bus = Line217Bus2 Then
                Me.IsTaskedl217n2 = value
            End If
            If Bus = Line220Bus1 Then
                Me.IsTaskedl220n1 = value
            End If
            If Bus = Line220Bus2 Then
                Me.IsTaskedl220n2 = value
            End If
            If Bus = Line233Bus1 Then
                Me.IsTaskedl233n1 = value
            End If
            If Bus = Line233Bus2 Then
                Me.IsTaskedl233n2 = value
            End If
            If Bus = Line233Bus3 Then
                Me.IsTaskedl233n3 = value
            End If
            ' Setting False for a tracked bus stores False like any other value. No branch here
            ' touches the matching LastTaskedFixIndex slot, so the last index survives when the
            ' flag is reset.
            If Bus = Line240Bus1 Then
                Me.IsTaskedl240n1 = value
            End If
            If Bus = Line250Bus1 Then
                Me.IsTaskedl250n1 = value
            End If
            If Bus = Line250Bus2 Then
                Me.IsTaskedl250n2 = value
            End If
            If Bus = Line430Bus1 Then
                Me.IsTaskedl430n1 = value
            End If
            If Bus = Line432Bus1 Then
                Me.IsTaskedl432n1 = value
            End If
            If Bus = Line434Bus1 Then
                Me.IsTaskedl434n1 = value
            End If
            If Bus = Line436Bus1 Then
                Me.IsTaskedl436n1 = value
            End If
            If Bus = Line534Bus1 Then
                Me.IsTaskedl534n1 = value
            End If
            If Bus = Line576Bus1 Then
                ' Nothing in these properties resets a slot when its field is given a new vehicle.
                ' Through these properties alone, the new vehicle therefore reads the flag and
                ' index the old one left, while the old vehicle now reads False and 0.
                Me.IsTaskedl576n1 = value
            End If
        End Set
    End Property

End Class
