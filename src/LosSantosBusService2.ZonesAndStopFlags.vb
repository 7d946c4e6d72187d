' Sorts a ped's world position into a grid of up to four X bands by four Y bands and encodes the
' cell as a two-digit Short: tens for the X band, units for the Y band, and 0 for anything off the
' grid. ZoneRadius and IsLineInZone rebuild that code through PedZone on every test and keep no
' cache, so each answer follows the position read at that moment. IsLineInZone always reads the
' player's character, while ZoneRadius reads whichever ped it is given. The two indexed properties
' route one Boolean per bus to one field per bus slot, found by comparing the given Vehicle
' against every LineNBusM field in a fixed order.
Option Strict Off
Imports GTA
Imports GTA.Math
Imports GTA.Native
Imports System.Windows.Forms

Partial Public Class LosSantosBusService2
    Inherits Script
    ''' <summary>
    ''' Returns XBand * 10 + YBand, so grid cells run from 11 to 44. The ZoneX0..ZoneX4 thresholds
    ''' must rise and the ZoneY0..ZoneY4 thresholds must fall for every band to be reachable,
    ''' because each branch tests one interval between two neighbouring thresholds.
    ''' </summary>
    Function PedZone(ped As Ped) As Short
        ' Each band ends as 1 to 4 when one interval matches, or 0 when none does.
        Dim XBand, YBand As Short
        ' X bands are open at the low edge and closed at the high edge. A ped exactly on ZoneX1 is
        ' in band 1, not band 2, and a ped exactly on ZoneX0 gets band 0. VB's And evaluates both
        ' comparisons, so Position is read twice per test.
        If ped.Position.X > ZoneX0 And ped.Position.X <= ZoneX1 Then
            XBand = 1
        ElseIf ped.Position.X > ZoneX1 And ped.Position.X <= ZoneX2 Then
            XBand = 2
        ElseIf ped.Position.X > ZoneX2 And ped.Position.X <= ZoneX3 Then
            XBand = 3
        ElseIf ped.Position.X > ZoneX3 And ped.Position.X <= ZoneX4 Then
            XBand = 4
        Else
            XBand = 0
        End If
        ' Y bands count downward: band 1 lies just below ZoneY0 and band 4 lies lowest. The upper
        ' edge is open and the lower edge closed, so a ped exactly on ZoneY1 is in band 1, and one
        ' exactly on ZoneY0 falls to 0.
        If ped.Position.Y < ZoneY0 And ped.Position.Y >= ZoneY1 Then
            YBand = 1
        ElseIf ped.Position.Y < ZoneY1 And ped.Position.Y >= ZoneY2 Then
            YBand = 2
        ElseIf ped.Position.Y < ZoneY2 And ped.Position.Y >= ZoneY3 Then
            YBand = 3
        ElseIf ped.Position.Y < ZoneY3 And ped.Position.Y >= ZoneY4 Then
            YBand = 4
        Else
            YBand = 0
        End If
        If XBand = 0 Or YBand = 0 Then
            Return 0
        Else
            ' Example: X band 3 and Y band 1 give 3 * 10 + 1 = 31. The product is an Integer
            ' because 10 is an Integer literal, hence the CShort; the largest result, 44, fits
            ' easily.
            Return CShort(XBand * 10 + YBand)
        End If
    End Function
    ''' <summary>
    ''' Looks up a fixed radius for the cell the given ped stands in. Each test calls PedZone again,
    ''' so a ped in cell 43 causes eight full zone computations before the match is found, as does a
    ''' ped in any unlisted cell before the fallback. Each code appears only once, so the order of
    ''' the tests changes only the cost.
    ''' </summary>
    Function ZoneRadius(ped As Ped) As Single
        If PedZone(ped) = 31 Then Return 865
        If PedZone(ped) = 23 Then Return 1693
        If PedZone(ped) = 44 Then Return 1258
        If PedZone(ped) = 12 Then Return 1212
        If PedZone(ped) = 22 Then Return 709
        If PedZone(ped) = 32 Then Return 855
        ' Cells 32 and 33 share the same radius, 855.
        If PedZone(ped) = 33 Then Return 855
        If PedZone(ped) = 43 Then Return 1339
        ' Reached for code 0 and for the eight grid cells with no entry of their own, such as 11,
        ' 21 or 42.
        Return 99999
    End Function
    ''' <summary>
    ''' Answers whether the player's character currently stands in a cell served by the given bus
    ''' line number. Each line number owns a hard-coded set of cell codes. A number with no block,
    ''' or a code outside its set, gives False. VB's Or does not short-circuit, so every term calls
    ''' PedZone again; a six-code block costs six full zone computations per call.
    ''' </summary>
    Function IsLineInZone(Line As Integer) As Boolean
        If Line = 10 Then
            If PedZone(Game.Player.Character) = 21 Or PedZone(Game.Player.Character) = 31 Or PedZone(Game.Player.Character) = 22 Or PedZone(Game.Player.Character) = 32 Or PedZone(Game.Player.Character) = 23 Or PedZone(Game.Player.Character) = 33 Then
                Return True
            Else
                Return False
            End If
        End If
        If Line = 2 Then
            If PedZone(Game.Player.Character) = 11 Or PedZone(Game.Player.Character) = 21 Or PedZone(Game.Player.Character) = 31 Or PedZone(Game.Player.Character) = 12 Or PedZone(Game.Player.Character) = 32 Or PedZone(Game.Player.Character) = 33 Then
                Return True
            Else
                Return False
            End If
        End If
        If Line = 4 Then
            If PedZone(Game.Player.Character) = 21 Or PedZone(Game.Player.Character) = 31 Or PedZone(Game.Player.Character) = 12 Or PedZone(Game.Player.Character) = 22 Or PedZone(Game.Player.Character) = 32 Or PedZone(Game.Player.Character) = 33 Then
                Return True
            Else
                Return False
            End If
        End If
        If Line = 14 Then
            If PedZone(Game.Player.Character) = 12 Or PedZone(Game.Player.Character) = 22 Or PedZone(Game.Player.Character) = 32 Or PedZone(Game.Player.Character) = 33 Then
                Return True
            Else
                Return False
            End If
        End If
        If Line = 16 Then
            If PedZone(Game.Player.Character) = 12 Or PedZone(Game.Player.Character) = 22 Or PedZone(Game.Player.Character) = 32 Or PedZone(Game.Player.Character) = 33 Then
                Return True
            Else
                Return False
            End If
        End If
        If Line = 20 Then
            If PedZone(Game.Player.Character) = 12 Or PedZone(Game.Player.Character) = 22 Or PedZone(Game.Player.Character) = 32 Or PedZone(Game.Player.Character) = 42 Or PedZone(Game.Player.Character) = 43 Or PedZone(Game.Player.Character) = 44 Then
                Return True
            Else
                Return False
            End If
        End If
        If Line = 21 Then
            If PedZone(Game.Player.Character) = 22 Or PedZone(Game.Player.Character) = 32 Then
                Return True
            Else
                Return False
            End If
        End If
        If Line = 30 Then
            If PedZone(Game.Player.Character) = 31 Or PedZone(Game.Player.Character) = 32 Or PedZone(Game.Player.Character) = 33 Or PedZone(Game.Player.Character) = 43 Or PedZone(Game.Player.Character) = 44 Then
                Return True
            Else
                Return False
            End If
        End If
        If Line = 33 Then
            If PedZone(Game.Player.Character) = 12 Or PedZone(Game.Player.Character) = 22 Or PedZone(Game.Player.Character) = 32 Or PedZone(Game.Player.Character) = 42 Or PedZone(Game.Player.Character) = 43 Or PedZone(Game.Player.Character) = 44 Then
                Return True
            Else
                Return False
            End If
        End If
        If Line = 45 Then
            If PedZone(Game.Player.Character) = 32 Or PedZone(Game.Player.Character) = 23 Or PedZone(Game.Player.Character) = 33 Or PedZone(Game.Player.Character) = 24 Then
                Return True
            Else
                Return False
            End If
        End If
        If Line = 60 Then
            ' Cell 41 occurs in no other line's set.
            If PedZone(Game.Player.Character) = 31 Or PedZone(Game.Player.Character) = 41 Or PedZone(Game.Player.Character) = 32 Or PedZone(Game.Player.Character) = 33 Or PedZone(Game.Player.Character) = 43 Or PedZone(Game.Player.Character) = 44 Then
                Return True
            Else
                Return False
            End If
        End If
        If Line = 115 Then
            If PedZone(Game.Player.Character) = 23 Or PedZone(Game.Player.Character) = 33 Or PedZone(Game.Player.Character) = 43 Or PedZone(Game.Player.Character) = 24 Or PedZone(Game.Player.Character) = 44 Then
                Return True
            Else
                Return False
            End If
        End If
        If Line = 204 Then
            If PedZone(Game.Player.Character) = 31 Or PedZone(Game.Player.Character) = 22 Or PedZone(Game.Player.Character) = 32 Or PedZone(Game.Player.Character) = 33 Or PedZone(Game.Player.Character) = 43 Or PedZone(Game.Player.Character) = 44 Then
                Return True
            Else
                Return False
            End If
        End If
        If Line = 217 Then
            If PedZone(Game.Player.Character) = 22 Or PedZone(Game.Player.Character) = 23 Or PedZone(Game.Player.Character) = 33 Or PedZone(Game.Player.Character) = 43 Then
                Return True
            Else
                Return False
            End If
        End If
        If Line = 220 Then
            If PedZone(Game.Player.Character) = 21 Or PedZone(Game.Player.Character) = 31 Or PedZone(Game.Player.Character) = 22 Or PedZone(Game.Player.Character) = 23 Then
                Return True
            Else
                Return False
            End If
        End If
        If Line = 233 Then
            If PedZone(Game.Player.Character) = 11 Or PedZone(Game.Player.Character) = 12 Or PedZone(Game.Player.Character) = 22 Or PedZone(Game.Player.Character) = 23 Or PedZone(Game.Player.Character) = 24 Then
                Return True
            Else
                Return False
            End If
        End If
        If Line = 240 Then
            If PedZone(Game.Player.Character) = 12 Or PedZone(Game.Player.Character) = 22 Or PedZone(Game.Player.Character) = 23 Then
                Return True
            Else
                Return False
            End If
        End If
        If Line = 250 Then
            If PedZone(Game.Player.Character) = 31 Or PedZone(Game.Player.Character) = 32 Or PedZone(Game.Player.Character) = 42 Or PedZone(Game.Player.Character) = 43 Or PedZone(Game.Player.Character) = 44 Then
                Return True
            Else
                Return False
            End If
        End If
        If Line = 430 Then
            If PedZone(Game.Player.Character) = 22 Or PedZone(Game.Player.Character) = 32 Or PedZone(Game.Player.Character) = 33 Or PedZone(Game.Player.Character) = 12 Then
                Return True
            Else
                Return False
            End If
        End If
        If Line = 432 Then
            If PedZone(Game.Player.Character) = 22 Or PedZone(Game.Player.Character) = 32 Or PedZone(Game.Player.Character) = 33 Or PedZone(Game.Player.Character) = 12 Or PedZone(Game.Player.Character) = 11 Then
                Return True
            Else
                Return False
            End If
        End If
        If Line = 434 Then
            If PedZone(Game.Player.Character) = 22 Or PedZone(Game.Player.Character) = 32 Or PedZone(Game.Player.Character) = 33 Or PedZone(Game.Player.Character) = 12 Or PedZone(Game.Player.Character) = 0 Then
                Return True
            Else
                Return False
            End If
        End If
        If Line = 436 Then
            If PedZone(Game.Player.Character) = 22 Or PedZone(Game.Player.Character) = 32 Or PedZone(Game.Player.Character) = 33 Or PedZone(Game.Player.Character) = 22 Then
                Return True
            Else
                Return False
            End If
        End If
        If Line = 534 Then
            If PedZone(Game.Player.Character) = 12 Or PedZone(Game.Player.Character) = 0 Then
                Return True
            Else
                Return False
            End If
        End If
        If Line = 576 Then
            If PedZone(Game.Player.Character) = 33 Or PedZone(Game.Player.Character) = 23 Or PedZone(Game.Player.Character) = 22 Or PedZone(Game.Player.Character) = 12 Then
                Return True
            Else
                Return False
            End If
        End If
        ' Any line number without a block above, such as 0 or 1, reaches this line and counts as
        ' not in zone.
        Return False
    End Function

    ''' <summary>
    ''' Default indexed property, so Me(bus) reads and writes the same flag as IsStopped(bus). Each
    ''' of the 57 bus slot fields pairs with one flag field named after its line and bus number; for
    ''' example, Line20Bus3 pairs with IsStoppedl20n3.
    ''' </summary>
    Default Public Property IsStopped(Bus As Vehicle) As Boolean
        Get
            ' The getter compares the vehicle with each slot using the Vehicle type's = operator,
            ' in this fixed order, and returns on the first match. If one vehicle sat in two
            ' slots, only the earlier flag would be read.
            If Bus = Line10Bus1 Then Return IsStoppedl10n1
            If Bus = Line10Bus2 Then Return IsStoppedl10n2
            If Bus = Line2Bus1 Then Return IsStoppedl2n1
            If Bus = Line2Bus2 Then Return IsStoppedl2n2
            If Bus = Line2Bus3 Then Return IsStoppedl2n3
            If Bus = Line4Bus1 Then Return IsStoppedl4n1
            If Bus = Line4Bus2 Then Return IsStoppedl4n2
            If Bus = Line4Bus3 Then Return IsStoppedl4n3
            If Bus = Line14Bus1 Then Return IsStoppedl14n1
            If Bus = Line14Bus2 Then Return IsStoppedl14n2
            If Bus = Line16Bus1 Then Return IsStoppedl16n1
            If Bus = Line16Bus2 Then Return IsStoppedl16n2
            If Bus = Line20Bus1 Then Return IsStoppedl20n1
            If Bus = Line20Bus2 Then Return IsStoppedl20n2
            If Bus = Line20Bus3 Then Return IsStoppedl20n3
            If Bus = Line20Bus4 Then Return IsStoppedl20n4
            If Bus = Line20Bus5 Then Return IsStoppedl20n5
            If Bus = Line20Bus6 Then Return IsStoppedl20n6
            If Bus = Line21Bus1 Then Return IsStoppedl21n1
            If Bus = Line30Bus1 Then Return IsStoppedl30n1
            If Bus = Line30Bus2 Then Return IsStoppedl30n2
            If Bus = Line30Bus3 Then Return IsStoppedl30n3
            If Bus = Line30Bus4 Then Return IsStoppedl30n4
            If Bus = Line33Bus1 Then Return IsStoppedl33n1
            If Bus = Line33Bus2 Then Return IsStoppedl33n2
            If Bus = Line33Bus3 Then Return IsStoppedl33n3
            If Bus = Line33Bus4 Then Return IsStoppedl33n4
            If Bus = Line33Bus5 Then Return IsStoppedl33n5
            If Bus = Line45Bus1 Then Return IsStoppedl45n1
            If Bus = Line45Bus2 Then Return IsStoppedl45n2
            If Bus = Line45Bus3 Then Return IsStoppedl45n3
            If Bus = Line45Bus4 Then Return IsStoppedl45n4
            If Bus = Line60Bus1 Then Return IsStoppedl60n1
            If Bus = Line60Bus2 Then Return IsStoppedl60n2
            If Bus = Line60Bus3 Then Return IsStoppedl60n3
            If Bus = Line115Bus1 Then Return IsStoppedl115n1
            If Bus = Line115Bus2 Then Return IsStoppedl115n2
            If Bus = Line204Bus1 Then Return IsStoppedl204n1
            If Bus = Line204Bus2 Then Return IsStoppedl204n2
            If Bus = Line204Bus3 Then Return IsStoppedl204n3
            If Bus = Line204Bus4 Then Return IsStoppedl204n4
            If Bus = Line217Bus1 Then Return IsStoppedl217n1
            If Bus = Line217Bus2 Then Return IsStoppedl217n2
            If Bus = Line220Bus1 Then Return IsStoppedl220n1
            If Bus = Line220Bus2 Then Return IsStoppedl220n2
            If Bus = Line233Bus1 Then Return IsStoppedl233n1
            If Bus = Line233Bus2 Then Return IsStoppedl233n2
            If Bus = Line233Bus3 Then Return IsStoppedl233n3
            If Bus = Line240Bus1 Then Return IsStoppedl240n1
            If Bus = Line250Bus1 Then Return IsStoppedl250n1
            If Bus = Line250Bus2 Then Return IsStoppedl250n2
            If Bus = Line430Bus1 Then Return IsStoppedl430n1
            If Bus = Line432Bus1 Then Return IsStoppedl432n1
            If Bus = Line434Bus1 Then Return IsStoppedl434n1
            If Bus = Line436Bus1 Then Return IsStoppedl436n1
            If Bus = Line534Bus1 Then Return IsStoppedl534n1
            If Bus = Line576Bus1 Then Return IsStoppedl576n1
            ' A vehicle that matches no slot reads as False.
            Return False
        End Get
        Set(value As Boolean)
            ' The setter has no early exit. It tests all 57 slots and writes every one that
            ' matches, so a vehicle held in two slots has both flags changed, and a vehicle held
            ' in none changes nothing.
            If Bus = Line10Bus1 Then IsStoppedl10n1 = value
            If Bus = Line10Bus2 Then IsStoppedl10n2 = value
            If Bus = Line2Bus1 Then IsStoppedl2n1 = value
            If Bus = Line2Bus2 Then IsStoppedl2n2 = value
            If Bus = Line2Bus3 Then IsStoppedl2n3 = value
            If Bus = Line4Bus1 Then IsStoppedl4n1 = value
            If Bus = Line4Bus2 Then IsStoppedl4n2 = value
            If Bus = Line4Bus3 Then IsStoppedl4n3 = value
            If Bus = Line14Bus1 Then IsStoppedl14n1 = value
            If Bus = Line14Bus2 Then IsStoppedl14n2 = value
            If Bus = Line16Bus1 Then IsStoppedl16n1 = value
            If Bus = Line16Bus2 Then IsStoppedl16n2 = value
            If Bus = Line20Bus1 Then IsStoppedl20n1 = value
            If Bus = Line20Bus2 Then IsStoppedl20n2 = value
            If Bus = Line20Bus3 Then IsStoppedl20n3 = value
            If Bus = Line20Bus4 Then IsStoppedl20n4 = value
            If Bus = Line20Bus5 Then IsStoppedl20n5 = value
            If Bus = Line20Bus6 Then IsStoppedl20n6 = value
            If Bus = Line21Bus1 Then IsStoppedl21n1 = value
            If Bus = Line30Bus1 Then IsStoppedl30n1 = value
            If Bus = Line30Bus2 Then IsStoppedl30n2 = value
            If Bus = Line30Bus3 Then IsStoppedl30n3 = value
            If Bus = Line30Bus4 Then IsStoppedl30n4 = value
            If Bus = Line33Bus1 Then IsStoppedl33n1 = value
            If Bus = Line33Bus2 Then IsStoppedl33n2 = value
            If Bus = Line33Bus3 Then IsStoppedl33n3 = value
            If Bus = Line33Bus4 Then IsStoppedl33n4 = value
            If Bus = Line33Bus5 Then IsStoppedl33n5 = value
            If Bus = Line45Bus1 Then IsStoppedl45n1 = value
            If Bus = Line45Bus2 Then IsStoppedl45n2 = value
            If Bus = Line45Bus3 Then IsStoppedl45n3 = value
            If Bus = Line45Bus4 Then IsStoppedl45n4 = value
            If Bus = Line60Bus1 Then IsStoppedl60n1 = value
            If Bus = Line60Bus2 Then IsStoppedl60n2 = value
            If Bus = Line60Bus3 Then IsStoppedl60n3 = value
            If Bus = Line115Bus1 Then IsStoppedl115n1 = value
            If Bus = Line115Bus2 Then IsStoppedl115n2 = value
            If Bus = Line204Bus1 Then IsStoppedl204n1 = value
            If Bus = Line204Bus2 Then IsStoppedl204n2 = value
            If Bus = Line204Bus3 Then IsStoppedl204n3 = value
            If Bus = Line204Bus4 Then IsStoppedl204n4 = value
            If Bus = Line217Bus1 Then IsStoppedl217n1 = value
            If Bus = Line217Bus2 Then IsStoppedl217n2 = value
            If Bus = Line220Bus1 Then IsStoppedl220n1 = value
            If Bus = Line220Bus2 Then IsStoppedl220n2 = value
            If Bus = Line233Bus1 Then IsStoppedl233n1 = value
            If Bus = Line233Bus2 Then IsStoppedl233n2 = value
            If Bus = Line233Bus3 Then IsStoppedl233n3 = value
            If Bus = Line240Bus1 Then IsStoppedl240n1 = value
            If Bus = Line250Bus1 Then IsStoppedl250n1 = value
            If Bus = Line250Bus2 Then IsStoppedl250n2 = value
            If Bus = Line430Bus1 Then IsStoppedl430n1 = value
            If Bus = Line432Bus1 Then IsStoppedl432n1 = value
            If Bus = Line434Bus1 Then IsStoppedl434n1 = value
            If Bus = Line436Bus1 Then IsStoppedl436n1 = value
            If Bus = Line534Bus1 Then IsStoppedl534n1 = value
            If Bus = Line576Bus1 Then IsStoppedl576n1 = value
        End Set
    End Property

    ''' <summary>
    ''' Per-bus boarding flags, in the same slot order as IsStopped. ClientEnterBus and
    ''' CheckClientEnteringBus set them through the setter below.
    ''' </summary>
    Public Property ClientsEntering(Bus As Vehicle) As Boolean
        Get
            ' The lookup walks the same slot order as IsStopped, over the ClientsEntering flag
            ' fields, and the first match wins on read.
            If Bus = Line10Bus1 Then Return ClientsEnteringl10n1
            If Bus = Line10Bus2 Then Return ClientsEnteringl10n2
            If Bus = Line2Bus1 Then Return ClientsEnteringl2n1
            If Bus = Line2Bus2 Then Return ClientsEnteringl2n2
            If Bus = Line2Bus3 Then Return ClientsEnteringl2n3
            If Bus = Line4Bus1 Then Return ClientsEnteringl4n1
            If Bus = Line4Bus2 Then Return ClientsEnteringl4n2
            If Bus = Line4Bus3 Then Return ClientsEnteringl4n3
            If Bus = Line14Bus1 Then Return ClientsEnteringl14n1
            If Bus = Line14Bus2 Then Return ClientsEnteringl14n2
            If Bus = Line16Bus1 Then Return ClientsEnteringl16n1
            If Bus = Line16Bus2 Then Return ClientsEnteringl16n2
            If Bus = Line20Bus1 Then Return ClientsEnteringl20n1
            If Bus = Line20Bus2 Then Return ClientsEnteringl20n2
            If Bus = Line20Bus3 Then Return ClientsEnteringl20n3
            If Bus = Line20Bus4 Then Return ClientsEnteringl20n4
            If Bus = Line20Bus5 Then Return ClientsEnteringl20n5
            If Bus = Line20Bus6 Then Return ClientsEnteringl20n6
            If Bus = Line21Bus1 Then Return ClientsEnteringl21n1
            If Bus = Line30Bus1 Then Return ClientsEnteringl30n1
            If Bus = Line30Bus2 Then Return ClientsEnteringl30n2
            If Bus = Line30Bus3 Then Return ClientsEnteringl30n3
            If Bus = Line30Bus4 Then Return ClientsEnteringl30n4
            If Bus = Line33Bus1 Then Return ClientsEnteringl33n1
            If Bus = Line33Bus2 Then Return ClientsEnteringl33n2
            If Bus = Line33Bus3 Then Return ClientsEnteringl33n3
            If Bus = Line33Bus4 Then Return ClientsEnteringl33n4
            If Bus = Line33Bus5 Then Return ClientsEnteringl33n5
            If Bus = Line45Bus1 Then Return ClientsEnteringl45n1
            If Bus = Line45Bus2 Then Return ClientsEnteringl45n2
            If Bus = Line45Bus3 Then Return ClientsEnteringl45n3
            If Bus = Line45Bus4 Then Return ClientsEnteringl45n4
            If Bus = Line60Bus1 Then Return ClientsEnteringl60n1
            If Bus = Line60Bus2 Then Return ClientsEnteringl60n2
            If Bus = Line60Bus3 Then Return ClientsEnteringl60n3
            If Bus = Line115Bus1 Then Return ClientsEnteringl115n1
            If Bus = Line115Bus2 Then Return ClientsEnteringl115n2
            If Bus = Line204Bus1 Then Return ClientsEnteringl204n1
            If Bus = Line204Bus2 Then Return ClientsEnteringl204n2
            If Bus = Line204Bus3 Then Return ClientsEnteringl204n3
            If Bus = Line204Bus4 Then Return ClientsEnteringl204n4
            If Bus = Line217Bus1 Then Return ClientsEnteringl217n1
            If Bus = Line217Bus2 Then Return ClientsEnteringl217n2
            If Bus = Line220Bus1 Then Return ClientsEnteringl220n1
            If Bus = Line220Bus2 Then Return ClientsEnteringl220n2
            If Bus = Line233Bus1 Then Return ClientsEnteringl233n1
            If Bus = Line233Bus2 Then Return ClientsEnteringl233n2
            If Bus = Line233Bus3 Then Return ClientsEnteringl233n3
            If Bus = Line240Bus1 Then Return ClientsEnteringl240n1
            If Bus = Line250Bus1 Then Return ClientsEnteringl250n1
            If Bus = Line250Bus2 Then Return ClientsEnteringl250n2
            If Bus = Line430Bus1 Then Return ClientsEnteringl430n1
            If Bus = Line432Bus1 Then Return ClientsEnteringl432n1
            If Bus = Line434Bus1 Then Return ClientsEnteringl434n1
            If Bus = Line436Bus1 Then Return ClientsEnteringl436n1
            If Bus = Line534Bus1 Then Return ClientsEnteringl534n1
            If Bus = Line576Bus1 Then Return ClientsEnteringl576n1
            ' A vehicle held in no slot reads as False.
            Return False
        End Get
        Set(value As Boolean)
            ' As with IsStopped, every slot is tested and every match is written. A vehicle in no
            ' slot leaves all flags unchanged, and the set is dropped without any error.
            If Bus = Line10Bus1 Then ClientsEnteringl10n1 = value
            If Bus = Line10Bus2 Then ClientsEnteringl10n2 = value
            If Bus = Line2Bus1 Then ClientsEnteringl2n1 = value
            If Bus = Line2Bus2 Then ClientsEnteringl2n2 = value
            If Bus = Line2Bus3 Then ClientsEnteringl2n3 = value
            If Bus = Line4Bus1 Then ClientsEnteringl4n1 = value
            If Bus = Line4Bus2 Then ClientsEnteringl4n2 = value
            If Bus = Line4Bus3 Then ClientsEnteringl4n3 = value
            If Bus = Line14Bus1 Then ClientsEnteringl14n1 = value
            If Bus = Line14Bus2 Then ClientsEnteringl14n2 = value
            If Bus = Line16Bus1 Then ClientsEnteringl16n1 = value
            If Bus = Line16Bus2 Then ClientsEnteringl16n2 = value
            If Bus = Line20Bus1 Then ClientsEnteringl20n1 = value
            If Bus = Line20Bus2 Then ClientsEnteringl20n2 = value
            If Bus = Line20Bus3 Then ClientsEnteringl20n3 = value
            If Bus = Line20Bus4 Then ClientsEnteringl20n4 = value
            If Bus = Line20Bus5 Then ClientsEnteringl20n5 = value
            If Bus = Line20Bus6 Then ClientsEnteringl20n6 = value
            If Bus = Line21Bus1 Then ClientsEnteringl21n1 = value
            If Bus = Line30Bus1 Then ClientsEnteringl30n1 = value
            If Bus = Line30Bus2 Then ClientsEnteringl30n2 = value
            If Bus = Line30Bus3 Then ClientsEnteringl30n3 = value
            If Bus = Line30Bus4 Then ClientsEnteringl30n4 = value
            If Bus = Line33Bus1 Then ClientsEnteringl33n1 = value
            If Bus = Line33Bus2 Then ClientsEnteringl33n2 = value
            If Bus = Line33Bus3 Then ClientsEnteringl33n3 = value
            If Bus = Line33Bus4 Then ClientsEnteringl33n4 = value
            If Bus = Line33Bus5 Then ClientsEnteringl33n5 = value
            If Bus = Line45Bus1 Then ClientsEnteringl45n1 = value
            If Bus = Line45Bus2 Then ClientsEnteringl45n2 = value
            If Bus = Line45Bus3 Then ClientsEnteringl45n3 = value
            If Bus = Line45Bus4 Then ClientsEnteringl45n4 = value
            If Bus = Line60Bus1 Then ClientsEnteringl60n1 = value
            If Bus = Line60Bus2 Then ClientsEnteringl60n2 = value
            If Bus = Line60Bus3 Then ClientsEnteringl60n3 = value
            If Bus = Line115Bus1 Then ClientsEnteringl115n1 = value
            If Bus = Line115Bus2 Then ClientsEnteringl115n2 = value
            If Bus = Line204Bus1 Then ClientsEnteringl204n1 = value
            If Bus = Line204Bus2 Then ClientsEnteringl204n2 = value
            If Bus = Line204Bus3 Then ClientsEnteringl204n3 = value
            If Bus = Line204Bus4 Then ClientsEnteringl204n4 = value
            If Bus = Line217Bus1 Then ClientsEnteringl217n1 = value
            If Bus = Line217Bus2 Then ClientsEnteringl217n2 = value
            If Bus = Line220Bus1 Then ClientsEnteringl220n1 = value
            If Bus = Line220Bus2 Then ClientsEnteringl220n2 = value
            If Bus = Line233Bus1 Then ClientsEnteringl233n1 = value
            If Bus = Line233Bus2 Then ClientsEnteringl233n2 = value
            If Bus = Line233Bus3 Then ClientsEnteringl233n3 = value
            If Bus = Line240Bus1 Then ClientsEnteringl240n1 = value
            If Bus = Line250Bus1 Then ClientsEnteringl250n1 = value
            If Bus = Line250Bus2 Then ClientsEnteringl250n2 = value
            If Bus = Line430Bus1 Then ClientsEnteringl430n1 = value
            If Bus = Line432Bus1 Then ClientsEnteringl432n1 = value
            If Bus = Line434Bus1 Then ClientsEnteringl434n1 = value
            If Bus = Line436Bus1 Then ClientsEnteringl436n1 = value
            If Bus = Line534Bus1 Then ClientsEnteringl534n1 = value
            If Bus = Line576Bus1 Then ClientsEnteringl576n1 = value
        End Set
    End Property
End Class
