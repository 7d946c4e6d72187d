Option Strict Off
Imports GTA
Imports GTA.Math
Imports GTA.Native
Imports System.Windows.Forms


Partial Public Class LosSantosBusService2
    Inherits Script

    ''' <summary>
    ''' Returns the world position of one stop on one route. NextStationIndex is the stop's
    ''' zero-based place in the route's order (route 534 starts at 1), and Line is the route number.
    ''' Both are Integer, so swapping the arguments compiles and silently returns either the
    ''' fallback or an unrelated real stop. Every path assigns through the function name, so the
    ''' result is never left as a default Vector3.
    ''' </summary>
    Function NextStation(NextStationIndex As Integer, Line As Integer) As Vector3

        ' Routes are matched by exact number. Only the 24 numbers tested below have stops, and
        ' each has its own stop count. The numbers are not contiguous, so a value between two of
        ' them, such as 11, gets the fallback.
        If Line = 10 Then
            ' Select Case compares NextStationIndex with each constant in order and runs only the
            ' first matching Case, so an index never yields two stops. Every route below repeats
            ' this shape. Adding a stop means inserting a Case at the right index and renumbering
            ' every later Case on that route by hand, because nothing derives the numbers.
            Select Case NextStationIndex
                ' Index 0 of route 10 is MazeBankArena1, the same position every fallback returns.
                ' On this route, index 0 and any index of 20 or more give identical results.
                Case 0
                    NextStation = MazeBankArena1
                ' Route 10 runs out from the arena through 1 to 9 and back through 10 to 19,
                ' mostly returning each name with its other suffix. BJSmith1 at 1 comes back as
                ' BJSmith2 at 18, and FlintsAutos2 at 2 comes back as FlintsAutos1 at 17, so 1
                ' plus 18 and 2 plus 17 both make 19.
                Case 1
                    NextStation = BJSmith1
                Case 2
                    NextStation = FlintsAutos2
                Case 3
                    NextStation = PremiumDeluxeMotorsport1
                Case 4
                    NextStation = IAA1
                Case 5
                    NextStation = Alta1
                Case 6
                    NextStation = OeuvreGalaxy1
                Case 7
                    NextStation = VinewoodPlaza1
                Case 8
                    NextStation = SpanishAve1
                Case 9
                    NextStation = PortolaDr2
                ' PortolaDr2 at 9 and RockfordHills2 at 10 have no partner elsewhere on this
                ' route; the order turns here. SpanishAve2 at 11 then answers SpanishAve1 at 8.
                Case 10
                    NextStation = RockfordHills2
                Case 11
                    NextStation = SpanishAve2
                Case 12
                    NextStation = VinewoodPlaza2
                Case 13
                    NextStation = OeuvreGalaxy2
                Case 14
                    NextStation = Alta2
                ' UnionDepository2 at 15 stands where IAA1 at 4 would be answered, since 4 plus 15
                ' is 19. The two directions are therefore not exact mirrors, and a return stop
                ' cannot be computed as 19 minus the outbound index.
                Case 15
                    NextStation = UnionDepository2
                Case 16
                    NextStation = PremiumDeluxeMotorsport2
                Case 17
                    NextStation = FlintsAutos1
                Case 18
                    NextStation = BJSmith2
                Case 19
                    ' MazeBankArena2 is a different field from MazeBankArena1, but StationName
                    ' labels both Maze Bank Arena. On this route, index 19, index 0 and any
                    ' fallback index all show the same name.
                    NextStation = MazeBankArena2
                ' Any index outside 0 to 19, including a negative one, lands here and returns
                ' MazeBankArena1, the same position as index 0. Running past the end of the route
                ' repeats the first stop instead of raising an error.
                Case Else
                    NextStation = MazeBankArena1
            End Select
        ElseIf Line = 2 Then
            ' Route 2 has 34 stops, 0 to 33. From index 17 on, it mostly lists the other-numbered
            ' counterparts of earlier names in reverse. For example, Morningwood2 is at 2 and
            ' Morningwood1 at 31.
            Select Case NextStationIndex
                ' PacificBluffs1 at 0 and PacificBluffs2 at 33 bound route 2. Its 34 entries are
                ' the second largest count here, after route 33's 35, so its last valid index is
                ' higher than on most other routes.
                Case 0
                    NextStation = PacificBluffs1
                Case 1
                    NextStation = WestEclipseBlvd2
                Case 2
                    NextStation = Morningwood2
                Case 3
                    NextStation = Richman1
                Case 4
                    NextStation = GolfingSociety2
                Case 5
                    NextStation = RockfordHillsNord2
                Case 6
                    NextStation = BeanMachine2
                Case 7
                    NextStation = LastTrain2
                Case 8
                    NextStation = EclipseLounge2
                Case 9
                    NextStation = BishopsWTF2
                Case 10
                    NextStation = FredsStore2
                ' OeuvreGalaxy2, Alta2 and UnionDepository2 at 11 to 13 are the same fields route
                ' 10 holds at 13 to 15, in the same order. Changing one of those positions moves
                ' the stop on both routes.
                Case 11
                    NextStation = OeuvreGalaxy2
                Case 12
                    NextStation = Alta2
                Case 13
                    NextStation = UnionDepository2
                Case 14
                    NextStation = PillboxHill2
                Case 15
                    NextStation = Fleeca2
                ' Strawberry2 then Strawberry1, at 16 and 17, is where route 2 turns. The same
                ' back-to-back pair sits at 11 and 12 on route 4, at 10 and 11 on route 14, and at
                ' 9 and 10 on route 16.
                Case 16
                    NextStation = Strawberry2
                Case 17
                    NextStation = Strawberry1
                Case 18
                    NextStation = LegionSquare1
                Case 19
                    NextStation = PillboxHill1
                ' IAA1, Alta1 and OeuvreGalaxy1 at 20 to 22 repeat route 10's indexes 4 to 6 in
                ' the same order, although here they fall in route 2's second half.
                Case 20
                    NextStation = IAA1
                Case 21
                    NextStation = Alta1
                Case 22
                    NextStation = OeuvreGalaxy1
                Case 23
                    NextStation = Tsunami1
                Case 24
                    NextStation = VinewoodTours1
                Case 25
                    NextStation = WestVinewood1
                Case 26
                    NextStation = LastTrain1
                Case 27
                    NextStation = DMPets1
                Case 28
                    NextStation = RockfordHillsNord1
                Case 29
                    NextStation = GolfingSociety1
                Case 30
                    NextStation = Richman2
                Case 31
                    NextStation = Morningwood1
                Case 32
                    NextStation = WestEclipseBlvd1
                Case 33
                    NextStation = PacificBluffs2
                ' Index 34 and above, and any negative index, return MazeBankArena1, a position
                ' route 2 never visits. StationName turns it into Maze Bank Arena, so an overrun
                ' shows a real stop name instead of raising an error.
                Case Else
                    NextStation = MazeBankArena1
            End Select
        ElseIf Line = 4 Then
            ' Route 4 has 26 stops, 0 to 25. It begins at DelPerro1 and ends at DelPerro2, so the
            ' last index does not repeat the first.
            Select Case NextStationIndex
                ' DelPerro1 here is also route 20's index 22 and route 534's index 4. DelPerro2 at
                ' 25 is route 20's index 3 and route 534's index 9. Those routes all read the same
                ' two fields.
                Case 0
                    NextStation = DelPerro1
                Case 1
                    NextStation = DelPerroPlaza2
                Case 2
                    NextStation = LifeInvader2
                Case 3
                    NextStation = RockfordHillsMiddle2
                Case 4
                    NextStation = RockfordHills2
                Case 5
                    NextStation = RockfordPlaza2
                Case 6
                    NextStation = HarshSouls2
                ' Indexes 7 to 16, ElginAve2 through ElginAve1, are the same ten fields in the
                ' same order as route 14's 6 to 15 and route 16's 5 to 14. Each of the three
                ' routes passes through Fleeca2 and LegionSquare1 inside that run.
                Case 7
                    NextStation = ElginAve2
                Case 8
                    NextStation = Alesandro2
                Case 9
                    NextStation = TheEmissary2
                Case 10
                    NextStation = Fleeca2
                Case 11
                    NextStation = Strawberry2
                Case 12
                    NextStation = Strawberry1
                Case 13
                    NextStation = LegionSquare1
                Case 14
                    NextStation = TheEmissary1
                Case 15
                    NextStation = Alesandro1
                Case 16
                    NextStation = ElginAve1
                ' Heat1 at 17, SerenityWellness1 at 19 and NorthRockfordDr1 at 23 appear only on
                ' the way back, and HarshSouls2 at 6 appears only on the way out. The two legs
                ' therefore do not name the same places, and no fixed sum links an outbound index
                ' to its return index.
                Case 17
                    NextStation = Heat1
                Case 18
                    NextStation = RockfordPlaza1
                Case 19
                    NextStation = SerenityWellness1
                Case 20
                    NextStation = RockfordHills1
                Case 21
                    NextStation = RockfordHillsMiddle1
                Case 22
                    NextStation = LifeInvader1
                Case 23
                    NextStation = NorthRockfordDr1
                Case 24
                    NextStation = DelPerroPlaza1
                Case 25
                    NextStation = DelPerro2
                Case Else
                    NextStation = MazeBankArena1
            End Select

        ElseIf Line = 14 Then
            ' Route 14 has 23 stops, 0 to 22. Indexes 6 to 16 match route 16's indexes 5 to 15
            ' stop for stop. Because both routes read the same named positions, changing one of
            ' those positions moves the stop on both routes.
            Select Case NextStationIndex
                ' Route 14 shares its first and last fields, Morningwood2 and Morningwood1, with
                ' route 16, and it shares that route's middle run as well. The two routes differ
                ' only in how they reach ElginAve2 and how they leave ElginAve1.
                Case 0
                    NextStation = Morningwood2
                Case 1
                    ' The outbound leg, 1 to 5, and the return leg, 16 to 21, are not mirrors.
                    ' Leopolds2 at 3 and OccupationAve2 at 5 have no suffix-1 partner here, while
                    ' CapitalBlvd1, MountZonahMedicalCenter1 and Persus1 appear only on the way
                    ' back.
                    NextStation = ElginHouse2
                Case 2
                    NextStation = TheArchipelago2
                Case 3
                    NextStation = Leopolds2
                Case 4
                    NextStation = RockfordHillsSouth2
                Case 5
                    NextStation = OccupationAve2
                Case 6
                    NextStation = ElginAve2
                Case 7
                    NextStation = Alesandro2
                Case 8
                    NextStation = TheEmissary2
                Case 9
                    NextStation = Fleeca2
                Case 10
                    NextStation = Strawberry2
                Case 11
                    NextStation = Strawberry1
                Case 12
                    NextStation = LegionSquare1
                Case 13
                    NextStation = TheEmissary1
                Case 14
                    NextStation = Alesandro1
                Case 15
                    NextStation = ElginAve1
                Case 16
                    NextStation = CapitalBlvd1
                Case 17
                    NextStation = MountZonahMedicalCenter1
                Case 18
                    NextStation = RockfordHillsSouth1
                Case 19
                    NextStation = Persus1
                Case 20
                    NextStation = TheArchipelago1
                Case 21
                    NextStation = ElginHouse1
                Case 22
                    NextStation = Morningwood1
                Case Else
                    NextStation = MazeBankArena1
            End Select

        ElseIf Line = 16 Then
            ' Route 16 has 20 stops, 0 to 19. It starts at Morningwood2 and ends at Morningwood1.
            Select Case NextStationIndex
                ' Route 16 pairs index k with 19 minus k for most stops, for example
                ' RockfordDorset2 at 3 with RockfordDorset1 at 16. The exceptions are 4 with 15
                ' (OccupationAve2 and CapitalBlvd1) and 8 with 11 (Fleeca2 and LegionSquare1),
                ' which name different places.
                Case 0
                    NextStation = Morningwood2
                Case 1
                    NextStation = VonCarstenburg2
                Case 2
                    NextStation = Persus2
                Case 3
                    NextStation = RockfordDorset2
                Case 4
                    NextStation = OccupationAve2
                Case 5
                    NextStation = ElginAve2
                Case 6
                    NextStation = Alesandro2
                Case 7
                    NextStation = TheEmissary2
                Case 8
                    NextStation = Fleeca2
                Case 9
                    NextStation = Strawberry2
                Case 10
                    NextStation = Strawberry1
                Case 11
                    NextStation = LegionSquare1
                Case 12
                    NextStation = TheEmissary1
                Case 13
                    NextStation = Alesandro1
                Case 14
                    NextStation = ElginAve1
                Case 15
                    NextStation = CapitalBlvd1
                Case 16
                    NextStation = RockfordDorset1
                Case 17
                    NextStation = Persus1
                Case 18
                    NextStation = VonCarstenburg1
                Case 19
                    NextStation = Morningwood1
                Case Else
                    NextStation = MazeBankArena1
            End Select

        ElseIf Line = 20 Then
            ' Route 20 has 26 entries, 0 to 25. Index 25 returns Crastenburg1 again, the same as
            ' index 0. A caller that wraps from 25 back to 0 gets that position twice in a row.
            Select Case NextStationIndex
                Case 0
                    NextStation = Crastenburg1
                Case 1
                    NextStation = BayCityAve2
                Case 2
                    NextStation = BannerHotel2
                Case 3
                    NextStation = DelPerro2
                Case 4
                    NextStation = BurgerShot2
                ' Veldez2 at 5 and SnrBuns2 at 7 appear only on the way out, so the pairing
                ' shifts. FIB2 at 8 returns as FIB1 at 19, a sum of 27, while BurgerShot2 at 4
                ' returns as BurgerShot1 at 21, a sum of 25. No single formula gives the return
                ' index on this route.
                Case 5
                    NextStation = Veldez2
                Case 6
                    NextStation = TotalBankers2
                Case 7
                    NextStation = SnrBuns2
                Case 8
                    NextStation = FIB2
                Case 9
                    NextStation = TheAngels2
                Case 10
                    NextStation = LaMesa2
                Case 11
                    NextStation = ElRanchoBlvdNord2
                Case 12
                    NextStation = ElRanchoBlvd2
                ' The route turns at ElBurroHeights1 and ElBurroHeights2, indexes 13 and 14.
                ' Indexes 11 to 16 here are route 33's 15 to 20 in the same order. Route 115
                ' starts at ElBurroHeights2 and ends at ElBurroHeights1.
                Case 13
                    NextStation = ElBurroHeights1
                Case 14
                    NextStation = ElBurroHeights2
                Case 15
                    NextStation = ElRanchoBlvd1
                Case 16
                    NextStation = ElRanchoBlvdNord1
                Case 17
                    NextStation = LaMesa1
                Case 18
                    NextStation = TheAngels1
                Case 19
                    NextStation = FIB1
                Case 20
                    NextStation = TotalBankers1
                Case 21
                    NextStation = BurgerShot1
                Case 22
                    NextStation = DelPerro1
                Case 23
                    NextStation = BannerHotel1
                Case 24
                    NextStation = BayCityAve1
                Case 25
                    NextStation = Crastenburg1
                Case Else
                    NextStation = MazeBankArena1
            End Select

        ElseIf Line = 21 Then
            ' Route 21 has 12 stops, 0 to 11. It ends at TenCent1 rather than returning to
            ' Dashhound1, so index 12 and above give the fallback.
            Select Case NextStationIndex
                Case 0
                    NextStation = Dashhound1
                Case 1
                    NextStation = KRAPEA2
                Case 2
                    NextStation = FIB1
                Case 3
                    NextStation = TotalBankers1
                ' LifeInvaderSouth1 and LifeInvaderSouth2 sit back to back at 4 and 5, where this
                ' route turns. FIB1 and TotalBankers1 before them come back later as TotalBankers2
                ' at 7 and FIB2 at 9.
                Case 4
                    NextStation = LifeInvaderSouth1
                Case 5
                    NextStation = LifeInvaderSouth2
                ' Indexes 6 to 10 (Veldez2, TotalBankers2, SnrBuns2, FIB2 and TheAngels2) are
                ' route 20's 5 to 9 in the same order, so this part of route 21 follows route 20's
                ' outbound leg.
                Case 6
                    NextStation = Veldez2
                Case 7
                    NextStation = TotalBankers2
                Case 8
                    NextStation = SnrBuns2
                Case 9
                    NextStation = FIB2
                Case 10
                    NextStation = TheAngels2
                Case 11
                    NextStation = TenCent1
                Case Else
                    NextStation = MazeBankArena1
            End Select

        ElseIf Line = 30 Then
            ' Route 30 has 20 stops, 0 to 19. Indexes 10 to 19 run back through the names of 0 to
            ' 9 in exact reverse, each with the other number suffix.
            Select Case NextStationIndex
                Case 0
                    NextStation = OrchardvilleAve1
                ' Pisswasser1 at 1 is also route 115's index 3. Fridgit1 and Fridgit2, at 2 and
                ' 17, are route 250's 10 and 5. Moving any of these fields moves stops on those
                ' routes too.
                Case 1
                    NextStation = Pisswasser1
                Case 2
                    NextStation = Fridgit1
                Case 3
                    NextStation = XeroGas1
                Case 4
                    NextStation = StrawberryNord1
                Case 5
                    NextStation = LegionSquareNord1
                ' FIB1 at 6 pairs with FIB2 at 13, and 6 plus 13 is 19, the sum every pair on this
                ' route shares. These are the same FIB fields that routes 20 and 21 use.
                Case 6
                    NextStation = FIB1
                Case 7
                    NextStation = ArcadiusBusinessCenter1
                Case 8
                    NextStation = RockfordPlazaWest1
                Case 9
                    NextStation = TheDungeonCrawler1
                Case 10
                    NextStation = TheDungeonCrawler2
                Case 11
                    NextStation = RockfordPlazaWest2
                Case 12
                    NextStation = ArcadiusBusinessCenter2
                Case 13
                    NextStation = FIB2
                Case 14
                    NextStation = LegionSquareNord2
                Case 15
                    NextStation = StrawberryNord2
                Case 16
                    NextStation = XeroGas2
                Case 17
                    NextStation = Fridgit2
                Case 18
                    NextStation = Pisswasser2
                Case 19
                    NextStation = OrchardvilleAve2
                Case Else
                    NextStation = MazeBankArena1
            End Select

        ElseIf Line = 33 Then
            ' Route 33 opens with the same four stops as routes 20 and 240 (Crastenburg1,
            ' BayCityAve2, BannerHotel2, DelPerro2 at indexes 0 to 3). It also closes with their
            ' last four (DelPerro1, BannerHotel1, BayCityAve1, Crastenburg1), ending at index 34.
            ' That gives 35 entries.
            Select Case NextStationIndex
                Case 0
                    NextStation = Crastenburg1
                Case 1
                    NextStation = BayCityAve2
                Case 2
                    NextStation = BannerHotel2
                Case 3
                    NextStation = DelPerro2
                Case 4
                    NextStation = MagellanAveNorth2
                Case 5
                    NextStation = LSPD2
                Case 6
                    NextStation = GingerSt2
                Case 7
                    NextStation = DiscountStore2
                Case 8
                    NextStation = GPostal2
                ' PillboxHill2 and Fleeca2 at 9 and 10 are route 2's 14 and 15, in the same order.
                ' On the way back, PillboxHill1 at 25 follows LegionSquare1 at 24, just as it does
                ' at 18 and 19 on route 2.
                Case 9
                    NextStation = PillboxHill2
                Case 10
                    NextStation = Fleeca2
                Case 11
                    NextStation = MissionRow2
                Case 12
                    NextStation = GroundAndPoundCafe2
                Case 13
                    NextStation = LaMesaSouth2
                Case 14
                    NextStation = MurrietaHeights2
                Case 15
                    NextStation = ElRanchoBlvdNord2
                Case 16
                    NextStation = ElRanchoBlvd2
                Case 17
                    NextStation = ElBurroHeights1
                Case 18
                    NextStation = ElBurroHeights2
                Case 19
                    NextStation = ElRanchoBlvd1
                Case 20
                    NextStation = ElRanchoBlvdNord1
                Case 21
                    NextStation = MurrietaHeights1
                Case 22
                    NextStation = LaMesaSouth1
                ' The two halves of route 33 differ in the middle. GingerSt2, DiscountStore2,
                ' MissionRow2 and GroundAndPoundCafe2 appear only going out. PipeDownCigars1,
                ' LegionSquare1, ArirangPlaza1, LittleSeoul1 and Seagrass1 appear only coming
                ' back. An outbound index therefore cannot be mirrored into a return index.
                Case 23
                    NextStation = PipeDownCigars1
                Case 24
                    NextStation = LegionSquare1
                Case 25
                    NextStation = PillboxHill1
                Case 26
                    NextStation = GPostal1
                Case 27
                    NextStation = ArirangPlaza1
                Case 28
                    NextStation = LittleSeoul1
                Case 29
                    NextStation = LSPD1
                Case 30
                    NextStation = Seagrass1
                Case 31
                    NextStation = DelPerro1
                Case 32
                    NextStation = BannerHotel1
                Case 33
                    NextStation = BayCityAve1
                Case 34
                    NextStation = Crastenburg1
                Case Else
                    NextStation = MazeBankArena1
            End Select

        ElseIf Line = 45 Then
            ' Route 45 shares its first two stops (Dashhound1, KRAPEA2) and its last stop
            ' (TenCent1) with route 21. It has 15 stops, 0 to 14.
            Select Case NextStationIndex
                Case 0
                    NextStation = Dashhound1
                Case 1
                    NextStation = KRAPEA2
                ' LegionSquareNord2 and StrawberryNord2 at 2 and 3 come back as StrawberryNord1
                ' and LegionSquareNord1 at 11 and 12, in reverse order. Route 30 uses the same
                ' four fields at 4, 5, 14 and 15.
                Case 2
                    NextStation = LegionSquareNord2
                Case 3
                    NextStation = StrawberryNord2
                Case 4
                    NextStation = StrawberryAve2
                ' MazeBankArena1 is a real stop on route 45 at index 5, and it is also the value
                ' every Case Else returns. A MazeBankArena1 result therefore cannot be used to
                ' detect an unknown route or index. Bounds have to be checked against the stop
                ' count, which is 15 here (indexes 0 to 14).
                Case 5
                    NextStation = MazeBankArena1
                ' Indexes 5 to 9 (MazeBankArena1, NewEmpireWay2, LSIA2, LSIA2 and MazeBankArena2)
                ' are route 115's 8 to 12 in the same order. Route 233 also reaches the LSIA2 pair
                ' through NewEmpireWay2.
                Case 6
                    NextStation = NewEmpireWay2
                ' Indexes 7 and 8 both return LSIA2, so the same point is handed out twice in a
                ' row. Each entry still counts as one step. Deleting either one shifts every later
                ' stop down by one and moves the end of the route.
                Case 7
                    NextStation = LSIA2
                Case 8
                    NextStation = LSIA2
                Case 9
                    NextStation = MazeBankArena2
                Case 10
                    NextStation = DollarPills1
                Case 11
                    NextStation = StrawberryNord1
                Case 12
                    NextStation = LegionSquareNord1
                ' TheAngels2 just before TenCent1 matches route 21, which has TheAngels2 at 10 and
                ' TenCent1 at 11.
                Case 13
                    NextStation = TheAngels2
                Case 14
                    NextStation = TenCent1
                Case Else
                    NextStation = MazeBankArena1
            End Select

        ElseIf Line = 60 Then
            ' Route 60 has 26 stops, 0 to 25.
            Select Case NextStationIndex
                Case 0
                    NextStation = VinewoodPlazaWest2
                Case 1
                    NextStation = PinkCageMotel2
                Case 2
                    NextStation = ElginAve2
                ' Alesandro2, TheEmissary2 and LSGC2 at 3 to 5 are the same three fields, in the
                ' same order, that close routes 430, 432, 434 and 436.
                Case 3
                    NextStation = Alesandro2
                Case 4
                    NextStation = TheEmissary2
                Case 5
                    NextStation = LSGC2
                Case 6
                    NextStation = Ferns2
                Case 7
                    NextStation = CentralLSMedicalCenter2
                Case 8
                    NextStation = LSPDWest2
                Case 9
                    NextStation = RoyLowensteinBlvd2
                Case 10
                    NextStation = DutchLondonSt2
                Case 11
                    NextStation = PopularSt2
                ' Indexes 12 and 13 both give JetsamTerminal2. After them the route mostly mirrors
                ' its first half, stepping back through the 1-numbered names in reverse order. For
                ' example, PopularSt2 is at 11 and PopularSt1 at 14.
                Case 12
                    NextStation = JetsamTerminal2
                Case 13
                    NextStation = JetsamTerminal2
                Case 14
                    NextStation = PopularSt1
                Case 15
                    NextStation = DutchLondonSt1
                Case 16
                    NextStation = RoyLowensteinBlvd1
                Case 17
                    NextStation = LSPDWest1
                Case 18
                    NextStation = CentralLSMedicalCenter1
                ' VanillaUnicorn1 and WolfsInternationBeauty1 at 19 and 20 appear only on the way
                ' back, where LSGC2 and Ferns2 stood at 5 and 6 going out.
                ' WolfsInternationBeauty1, TheEmissary1 and Alesandro1 at 20 to 22 are how routes
                ' 430, 432, 434 and 436 begin.
                Case 19
                    NextStation = VanillaUnicorn1
                Case 20
                    NextStation = WolfsInternationBeauty1
                Case 21
                    NextStation = TheEmissary1
                Case 22
                    NextStation = Alesandro1
                Case 23
                    NextStation = ElginAve1
                Case 24
                    NextStation = PinkCageMotel1
                Case 25
                    NextStation = VinewoodPlazaWest1
                Case Else
                    NextStation = MazeBankArena1
            End Select

        ElseIf Line = 115 Then
            ' Route 115 has 22 stops, 0 to 21.
            Select Case NextStationIndex
                ' Route 115 mostly runs out on suffix-1 fields and back on suffix-2 fields. Route
                ' 20 does the reverse, with ElRanchoBlvd2 going out and ElRanchoBlvd1 coming back.
                ' A suffix alone does not say which leg of a route a stop belongs to.
                Case 0
                    NextStation = ElBurroHeights2
                Case 1
                    NextStation = ElRanchoBlvd1
                Case 2
                    NextStation = LSTattoos1
                Case 3
                    NextStation = Pisswasser1
                Case 4
                    NextStation = BilingsgateMotel1
                Case 5
                    NextStation = LSPDWest1
                Case 6
                    NextStation = PublicLibrary1
                Case 7
                    NextStation = DavisMegaMall1
                ' Index 8 on route 115 is a real stop at MazeBankArena1, the same position the
                ' fallback returns. Getting MazeBankArena1 back says nothing about whether the
                ' index was in range. Valid indexes here are 0 to 21.
                Case 8
                    NextStation = MazeBankArena1
                Case 9
                    NextStation = NewEmpireWay2
                ' Indexes 10 and 11 are both LSIA2, as the pair is on routes 45 and 233. The
                ' indexes after the pair depend on both entries staying.
                Case 10
                    NextStation = LSIA2
                Case 11
                    NextStation = LSIA2
                Case 12
                    NextStation = MazeBankArena2
                Case 13
                    NextStation = DavisMegaMall2
                Case 14
                    NextStation = PublicLibrary2
                Case 15
                    NextStation = LSPDWest2
                Case 16
                    NextStation = BilingsgateMotel2
                ' PisswasserWest2 at 17 appears only on the way back. The return from
                ' MazeBankArena2 at 12 to the end therefore holds ten entries, against nine from
                ' the start to MazeBankArena1 at 8. Pairs sum to 20 down to BilingsgateMotel (4
                ' and 16) and to 21 after it, with Pisswasser1 at 3 returning at 18.
                Case 17
                    NextStation = PisswasserWest2
                Case 18
                    NextStation = Pisswasser2
                Case 19
                    NextStation = LSTattoos2
                Case 20
                    NextStation = ElRanchoBlvd2
                Case 21
                    NextStation = ElBurroHeights1
                Case Else
                    NextStation = MazeBankArena1
            End Select

        ElseIf Line = 204 Then
            ' Route 204 has 22 stops, 0 to 21.
            Select Case NextStationIndex
                ' Route 204 starts at DesignerSlave2 and ends at Singletons1, two different
                ' fields, so unlike routes 20 and 240 it does not close on its first stop.
                Case 0
                    NextStation = DesignerSlave2
                ' Where a place appears in both directions, index k pairs with 21 minus k.
                ' PopsPills2 at 1 pairs with PopsPills1 at 20, BannerHotelNorth2 at 5 with 16, and
                ' PopularSt2 at 9 with 12. The other stops on each leg appear in one direction
                ' only.
                Case 1
                    NextStation = PopsPills2
                Case 2
                    NextStation = AltaSt2
                Case 3
                    NextStation = ArcadiusBusinessCenterWest2
                Case 4
                    NextStation = GruppeSechs2
                Case 5
                    NextStation = BannerHotelNorth2
                Case 6
                    NextStation = LarrysLeanPork2
                Case 7
                    NextStation = DavisMegaMallEast2
                Case 8
                    NextStation = DavisElectricals2
                Case 9
                    NextStation = PopularSt2
                ' JetsamTerminal2 appears at both 10 and 11, as on routes 60 and 250. Keep both
                ' entries or every later index changes.
                Case 10
                    NextStation = JetsamTerminal2
                Case 11
                    NextStation = JetsamTerminal2
                Case 12
                    NextStation = PopularSt1
                Case 13
                    NextStation = CarsonAve1
                Case 14
                    NextStation = HerrKutzBarber1
                Case 15
                    NextStation = BennysOriginalMotorWorks1
                Case 16
                    NextStation = BannerHotelNorth1
                Case 17
                    NextStation = MazeBank1
                Case 18
                    NextStation = FourIntegrityWay1
                Case 19
                    NextStation = AltaSt1
                Case 20
                    NextStation = PopsPills1
                Case 21
                    NextStation = Singletons1
                Case Else
                    NextStation = MazeBankArena1
            End Select

        ElseIf Line = 217 Then
            ' Route 217 has 13 stops, 0 to 12, mirrored around ElBurroHeightsWest2 at index 6.
            ' Index k and index 12 minus k name the same place, with suffix 2 and suffix 1
            ' respectively. For example, 5 and 7 are the two ElRanchoBlvdWest entries.
            Select Case NextStationIndex
                Case 0
                    NextStation = SnrBunsSouth2
                Case 1
                    NextStation = LittleSeoulEast2
                Case 2
                    NextStation = SHoKoreanNoodleHouse2
                Case 3
                    NextStation = MazeBankArenaSouth2
                ' DutchLondonSt2 at 4 and DutchLondonSt1 at 8 are the same fields as route 60's 10
                ' and 15, so one position change moves the stop on both routes.
                Case 4
                    NextStation = DutchLondonSt2
                Case 5
                    NextStation = ElRanchoBlvdWest2
                Case 6
                    NextStation = ElBurroHeightsWest2
                Case 7
                    NextStation = ElRanchoBlvdWest1
                Case 8
                    NextStation = DutchLondonSt1
                Case 9
                    NextStation = MazeBankArenaSouth1
                Case 10
                    NextStation = SHoKoreanNoodleHouse1
                Case 11
                    NextStation = LittleSeoulEast1
                Case 12
                    NextStation = SnrBunsSouth1
                Case Else
                    NextStation = MazeBankArena1
            End Select

        ElseIf Line = 220 Then
            ' Route 220 has 22 stops, 0 to 21.
            Select Case NextStationIndex
                ' The suffix changes partway through each leg. Indexes 0 to 3 use suffix 1 going
                ' out, and 18 to 21 use suffix 2 coming back, for example PicturePerfectDrive1 at
                ' 3 and PicturePerfectDrive2 at 18. Those outer stops pair as k with 21 minus k,
                ' and MagellanAve2 at 9 with MagellanAve1 at 12 fits the same sum.
                Case 0
                    NextStation = WildOatsDrEast1
                Case 1
                    NextStation = WildOatsDr1
                Case 2
                    NextStation = DidionDr1
                Case 3
                    NextStation = PicturePerfectDrive1
                Case 4
                    NextStation = MadWayneThunderDr2
                Case 5
                    NextStation = SessantaNove2
                Case 6
                    NextStation = Lombank2
                Case 7
                    NextStation = CrastenbergHotel2
                Case 8
                    NextStation = PalominoAve2
                Case 9
                    NextStation = MagellanAve2
                ' PuertoDelSol2 fills indexes 10 and 11, the same doubled entry that routes 240
                ' and 436 use. Later indexes count both.
                Case 10
                    NextStation = PuertoDelSol2
                Case 11
                    NextStation = PuertoDelSol2
                Case 12
                    NextStation = MagellanAve1
                Case 13
                    NextStation = TheViceroyHotel1
                Case 14
                    NextStation = PalominoAve1
                Case 15
                    NextStation = BetsyONeilPavilion1
                ' HelgaKreppsohle1 here is route 576's index 3, and SessantaNove2 at 5 is route
                ' 576's index 10.
                Case 16
                    NextStation = HelgaKreppsohle1
                Case 17
                    NextStation = SteeleWay1
                Case 18
                    NextStation = PicturePerfectDrive2
                Case 19
                    NextStation = DidionDr2
                Case 20
                    NextStation = WildOatsDr2
                Case 21
                    NextStation = WildOatsDrEast2
                Case Else
                    NextStation = MazeBankArena1
            End Select

        ElseIf Line = 233 Then
            ' Route 233 has 19 stops, 0 to 18.
            Select Case NextStationIndex
                ' NorthRockfordDrNorth2 to KortzCenter2, at 0 to 3, are route 432's 9 to 12.
                ' KortzCenter1 to NorthRockfordDrNorth1, at 15 to 18, are route 432's 5 to 8. Both
                ' runs keep the same order. Route 432 reaches the north end in its middle, while
                ' this route starts and ends there.
                Case 0
                    NextStation = NorthRockfordDrNorth2
                Case 1
                    NextStation = NorthRockfordDrMiddle2
                Case 2
                    NextStation = NorthRockfordDrSouth2
                Case 3
                    NextStation = KortzCenter2
                ' LasCuadras2 and CityHall2 at 4 and 5 are route 430's 9 and 10 and route 432's 13
                ' and 14. CityHall1 and Chido1 at 13 and 14 are index 3 and 4 on both of those
                ' routes.
                Case 4
                    NextStation = LasCuadras2
                Case 5
                    NextStation = CityHall2
                Case 6
                    NextStation = LSPDNorth2
                Case 7
                    NextStation = TheViceroyHotelSouth2
                Case 8
                    NextStation = NewEmpireWay2
                ' Indexes 9 and 10 repeat LSIA2, and later indexes count both entries.
                Case 9
                    NextStation = LSIA2
                Case 10
                    NextStation = LSIA2
                ' BSC1 and Celltowa1 at 11 and 12 appear only on the way back, after the doubled
                ' LSIA2. LSPDNorth2 and TheViceroyHotelSouth2, at 6 and 7 going out, have no
                ' return partner.
                Case 11
                    NextStation = BSC1
                Case 12
                    NextStation = Celltowa1
                Case 13
                    NextStation = CityHall1
                Case 14
                    NextStation = Chido1
                Case 15
                    NextStation = KortzCenter1
                Case 16
                    NextStation = NorthRockfordDrSouth1
                Case 17
                    NextStation = NorthRockfordDrMiddle1
                Case 18
                    NextStation = NorthRockfordDrNorth1
                Case Else
                    NextStation = MazeBankArena1
            End Select

        ElseIf Line = 240 Then
            ' Route 240 has 16 entries, 0 to 15. Index 15 repeats index 0 at Crastenburg1.
            Select Case NextStationIndex
                Case 0
                    NextStation = Crastenburg1
                Case 1
                    NextStation = BayCityAve2
                Case 2
                    NextStation = BannerHotel2
                Case 3
                    NextStation = DelPerro2
                ' Indexes 4 to 11, MagellanAveNorth2 through Seagrass1 and including the doubled
                ' PuertoDelSol2, are route 436's 4 to 11 stop for stop. Seagrass1 is also route
                ' 33's index 30, where it likewise leads to DelPerro1.
                Case 4
                    NextStation = MagellanAveNorth2
                Case 5
                    NextStation = VespucciCanals2
                Case 6
                    NextStation = MagellanAve2
                ' Indexes 7 and 8 are both PuertoDelSol2.
                Case 7
                    NextStation = PuertoDelSol2
                Case 8
                    NextStation = PuertoDelSol2
                Case 9
                    NextStation = MagellanAve1
                Case 10
                    NextStation = VespucciCanals1
                Case 11
                    NextStation = Seagrass1
                Case 12
                    NextStation = DelPerro1
                Case 13
                    NextStation = BannerHotel1
                Case 14
                    NextStation = BayCityAve1
                Case 15
                    NextStation = Crastenburg1
                Case Else
                    NextStation = MazeBankArena1
            End Select

        ElseIf Line = 250 Then
            ' Route 250 has 16 stops, 0 to 15.
            Select Case NextStationIndex
                ' TheDungeonCrawler2 starts route 250 and TheDungeonCrawler1 ends it. Route 30 has
                ' them the other way round, TheDungeonCrawler1 at 9 then TheDungeonCrawler2 at 10.
                Case 0
                    NextStation = TheDungeonCrawler2
                Case 1
                    NextStation = RockfordPlaza2
                ' RockfordPlaza2 then HarshSouls2, at 1 and 2, is the order route 4 uses at 5 and
                ' 6. Heat1 then RockfordPlaza1, at 13 and 14, matches route 4's 17 and 18. Where
                ' both directions visit a place the indexes sum to 15, for example LosSantosBagCo2
                ' at 4 and LosSantosBagCo1 at 11.
                Case 2
                    NextStation = HarshSouls2
                Case 3
                    NextStation = DarnellBros2
                Case 4
                    NextStation = LosSantosBagCo2
                Case 5
                    NextStation = Fridgit2
                Case 6
                    NextStation = PopularSt2
                ' JetsamTerminal2 fills indexes 7 and 8, and later indexes count both.
                Case 7
                    NextStation = JetsamTerminal2
                Case 8
                    NextStation = JetsamTerminal2
                Case 9
                    NextStation = PopularSt1
                Case 10
                    NextStation = Fridgit1
                Case 11
                    NextStation = LosSantosBagCo1
                Case 12
                    NextStation = PopularStNorth1
                Case 13
                    NextStation = Heat1
                Case 14
                    NextStation = RockfordPlaza1
                Case 15
                    NextStation = TheDungeonCrawler1
                Case Else
                    NextStation = MazeBankArena1
            End Select

        ElseIf Line = 430 Then
            ' Route 430 has 14 stops, 0 to 13, turning at PacificBluffs2 and PacificBluffs1 at 6
            ' and 7. It begins at WolfsInternationBeauty1 and ends at LSGC2, different fields, so
            ' it does not close on its first stop.
            Select Case NextStationIndex
                Case 0
                    NextStation = WolfsInternationBeauty1
                Case 1
                    NextStation = TheEmissary1
                Case 2
                    NextStation = Alesandro1
                Case 3
                    NextStation = CityHall1
                Case 4
                    NextStation = Chido1
                ' WestEclipseBlvd1, PacificBluffs2, PacificBluffs1 and WestEclipseBlvd2, at 5 to
                ' 8, are route 2's last two stops followed by its first two, so both routes read
                ' the same fields at this end.
                Case 5
                    NextStation = WestEclipseBlvd1
                Case 6
                    NextStation = PacificBluffs2
                Case 7
                    NextStation = PacificBluffs1
                Case 8
                    NextStation = WestEclipseBlvd2
                Case 9
                    NextStation = LasCuadras2
                Case 10
                    NextStation = CityHall2
                Case 11
                    NextStation = Alesandro2
                Case 12
                    NextStation = TheEmissary2
                Case 13
                    NextStation = LSGC2
                Case Else
                    NextStation = MazeBankArena1
            End Select

        ElseIf Line = 432 Then
            ' Route 432 has 18 stops, 0 to 17. Its first five entries match route 430's 0 to 4,
            ' and its last five match 430's 9 to 13. Only the middle differs, turning at the
            ' NorthRockfordDrNorth pair at 8 and 9 instead of at Pacific Bluffs.
            Select Case NextStationIndex
                Case 0
                    NextStation = WolfsInternationBeauty1
                Case 1
                    NextStation = TheEmissary1
                Case 2
                    NextStation = Alesandro1
                Case 3
                    NextStation = CityHall1
                Case 4
                    NextStation = Chido1
                Case 5
                    NextStation = KortzCenter1
                Case 6
                    NextStation = NorthRockfordDrSouth1
                Case 7
                    NextStation = NorthRockfordDrMiddle1
                Case 8
                    NextStation = NorthRockfordDrNorth1
                Case 9
                    NextStation = NorthRockfordDrNorth2
                Case 10
                    NextStation = NorthRockfordDrMiddle2
                Case 11
                    NextStation = NorthRockfordDrSouth2
                Case 12
                    NextStation = KortzCenter2
                Case 13
                    NextStation = LasCuadras2
                Case 14
                    NextStation = CityHall2
                Case 15
                    NextStation = Alesandro2
                Case 16
                    NextStation = TheEmissary2
                Case 17
                    NextStation = LSGC2
                Case Else
                    NextStation = MazeBankArena1
            End Select

        ElseIf Line = 434 Then
            ' Route 434 has 12 stops, 0 to 11, turning at FortZancudo2 and FortZancudo1 at 5 and
            ' 6. From 1 to 10, index k pairs with 11 minus k, for example BanhamCanyon1 at 4 with
            ' BanhamCanyon2 at 7. Only the ends differ, WolfsInternationBeauty1 at 0 against LSGC2
            ' at 11.
            Select Case NextStationIndex
                Case 0
                    NextStation = WolfsInternationBeauty1
                Case 1
                    NextStation = TheEmissary1
                Case 2
                    NextStation = Alesandro1
                Case 3
                    NextStation = RobsLiquor1
                Case 4
                    NextStation = BanhamCanyon1
                Case 5
                    NextStation = FortZancudo2
                Case 6
                    NextStation = FortZancudo1
                Case 7
                    NextStation = BanhamCanyon2
                Case 8
                    NextStation = RobsLiquor2
                Case 9
                    NextStation = Alesandro2
                Case 10
                    NextStation = TheEmissary2
                Case 11
                    NextStation = LSGC2
                Case Else
                    NextStation = MazeBankArena1
            End Select

        ElseIf Line = 436 Then
            ' Route 436 has 16 stops, 0 to 15. BurgerShot1 at 3 and BurgerShot2 at 12 are the
            ' fields route 20 holds at 21 and 4. They link the opening shared with routes 430, 432
            ' and 434 to the section shared with route 240.
            Select Case NextStationIndex
                Case 0
                    NextStation = WolfsInternationBeauty1
                Case 1
                    NextStation = TheEmissary1
                Case 2
                    NextStation = Alesandro1
                Case 3
                    NextStation = BurgerShot1
                Case 4
                    NextStation = MagellanAveNorth2
                Case 5
                    NextStation = VespucciCanals2
                Case 6
                    NextStation = MagellanAve2
                ' Indexes 7 and 8 are both PuertoDelSol2, as on route 240.
                Case 7
                    NextStation = PuertoDelSol2
                Case 8
                    NextStation = PuertoDelSol2
                Case 9
                    NextStation = MagellanAve1
                Case 10
                    NextStation = VespucciCanals1
                Case 11
                    NextStation = Seagrass1
                Case 12
                    NextStation = BurgerShot2
                Case 13
                    NextStation = Alesandro2
                Case 14
                    NextStation = TheEmissary2
                Case 15
                    NextStation = LSGC2
                Case Else
                    NextStation = MazeBankArena1
            End Select

        ElseIf Line = 534 Then
            ' For k from 1 to 5, index k pairs with 13 minus k, for example BanhamCanyon2 at 2
            ' with BanhamCanyon1 at 11. Chido1 at 6 and LasCuadras2 at 7 form the turn. Index 13
            ' also lands in Case Else.
            Select Case NextStationIndex
                ' Route 534 has no Case 0, so its stops run from index 1 to 12. An index of 0
                ' drops to Case Else and returns MazeBankArena1, like any unknown index. Counting
                ' this route from 0, as the other routes do, therefore yields the arena position
                ' rather than FortZancudo1.
                Case 1
                    NextStation = FortZancudo1
                Case 2
                    NextStation = BanhamCanyon2
                Case 3
                    NextStation = RobsLiquor2
                Case 4
                    NextStation = DelPerro1
                Case 5
                    NextStation = MarathonAv2
                Case 6
                    NextStation = Chido1
                Case 7
                    NextStation = LasCuadras2
                Case 8
                    NextStation = MarathonAv1
                Case 9
                    NextStation = DelPerro2
                Case 10
                    NextStation = RobsLiquor1
                Case 11
                    NextStation = BanhamCanyon1
                Case 12
                    NextStation = FortZancudo2
                Case Else
                    NextStation = MazeBankArena1
            End Select

        ElseIf Line = 576 Then
            ' Route 576 has 14 stops, 0 to 13. The order turns back between Morningwood1 at 6 and
            ' Morningwood2 at 7.
            Select Case NextStationIndex
                ' Route 576 pairs index k with 13 minus k at 0 and 1 and from 4 to 6, for example
                ' VonCarstenburg1 at 5 with VonCarstenburg2 at 8. LaVacaLoca1 and
                ' HelgaKreppsohle1, at 2 and 3, are answered on the way back by SudsLawLaundromat2
                ' and SessantaNove2 at 11 and 10.
                Case 0
                    NextStation = AutoRepairs1
                Case 1
                    NextStation = HayesAutos1
                Case 2
                    NextStation = LaVacaLoca1
                Case 3
                    NextStation = HelgaKreppsohle1
                Case 4
                    NextStation = RockfordHillsMiddle1
                Case 5
                    NextStation = VonCarstenburg1
                Case 6
                    NextStation = Morningwood1
                Case 7
                    NextStation = Morningwood2
                Case 8
                    NextStation = VonCarstenburg2
                Case 9
                    NextStation = RockfordHillsMiddle2
                Case 10
                    NextStation = SessantaNove2
                Case 11
                    NextStation = SudsLawLaundromat2
                ' HayesAuto2 here and HayesAutos1 at 1 are separately named fields. StationName
                ' tests both for Hayes Autos, so the pair shows one name.
                Case 12
                    NextStation = HayesAuto2
                Case 13
                    NextStation = AutoRepairs2
                Case Else
                    NextStation = MazeBankArena1
            End Select

        Else
            ' A Line outside the 24 listed numbers, including 0 and negatives, skips every Select
            ' block. NextStationIndex is then never read, and each call returns MazeBankArena1.
            ' Nothing distinguishes that result from index 0 of route 10 or index 5 of route 45.
            NextStation = MazeBankArena1
        End If

    End Function


    ''' <summary>
    ''' The name of the stop at Station as a sign shows it, the same for both halves of a pair.
    ''' A point that is no stop gives "".
    ''' </summary>
    Public Function StationName(ByVal Station As Vector3) As String
        ' The tests run top to bottom and the first match returns, so if two fields held the same
        ' vector, the earlier line's name would win. Or evaluates both comparisons but gives the
        ' same result as OrElse would. Matching uses Vector3's = operator, so a point that is only
        ' near a stop falls through to the empty result. This first test also catches the
        ' MazeBankArena1 fallback from NextStation, which therefore shows as Maze Bank Arena.
        If Station = MazeBankArena1 Or Station = MazeBankArena2 Then Return "Maze Bank Arena"
        If Station = BJSmith1 Or Station = BJSmith2 Then Return "BJ Smith"
        If Station = FlintsAutos1 Or Station = FlintsAutos2 Then Return "Flints Autos"
        If Station = PremiumDeluxeMotorsport1 Or Station = PremiumDeluxeMotorsport2 Then Return "Premium Deluxe Motorsport"
        ' Only IAA1 is tested, and it is the only IAA field NextStation returns, on routes 10 and
        ' 2.
        If Station = IAA1 Then Return "IAA"
        If Station = Alta1 Or Station = Alta2 Then Return "Alta"
        If Station = OeuvreGalaxy1 Or Station = OeuvreGalaxy2 Then Return "Oeuvre Galaxy"
        If Station = VinewoodPlaza1 Or Station = VinewoodPlaza2 Then Return "Vinewood Plaza"
        If Station = SpanishAve1 Or Station = SpanishAve2 Then Return "Spanish Ave"
        If Station = PortolaDr2 Then Return "Portola Dr"
        If Station = RockfordHills1 Or Station = RockfordHills2 Then Return "Rockford Hills"
        If Station = UnionDepository2 Then Return "Union Depository"
        If Station = PacificBluffs1 Or Station = PacificBluffs2 Then Return "Pacific Bluffs"
        If Station = WestEclipseBlvd1 Or Station = WestEclipseBlvd2 Then Return "West Eclipse Blvd"
        If Station = Morningwood1 Or Station = Morningwood2 Then Return "Morningwood"
        If Station = Richman1 Or Station = Richman2 Then Return "Richman"
        If Station = GolfingSociety1 Or Station = GolfingSociety2 Then Return "Golfing Society"
        If Station = RockfordHillsNord1 Or Station = RockfordHillsNord2 Then Return "Rockford Hills Nord"
        If Station = BeanMachine2 Then Return "Bean Machine"
        If Station = LastTrain1 Or Station = LastTrain2 Then Return "Last Train"
        If Station = EclipseLounge2 Then Return "Eclipse Lounge"
        If Station = BishopsWTF2 Then Return "Bishops WTF"
        If Station = FredsStore2 Then Return "Freds Store"
        If Station = PillboxHill1 Or Station = PillboxHill2 Then Return "Pillbox Hill"
        ' Fleeca2 alone covers every route that stops there (2, 4, 14, 16 and 33), since none of
        ' them returns a suffix-1 Fleeca field.
        If Station = Fleeca2 Then Return "Fleeca"
        If Station = Strawberry1 Or Station = Strawberry2 Then Return "Strawberry"
        ' LegionSquare1 is likewise the only Legion Square field the routes return. Legion Square
        ' Nord, further down, has both halves tested.
        If Station = LegionSquare1 Then Return "Legion Square"
        If Station = Tsunami1 Then Return "Tsunami"
        If Station = VinewoodTours1 Then Return "Vinewood Tours"
        If Station = WestVinewood1 Then Return "West Vinewood"
        If Station = DMPets1 Then Return "DM Pets"
        ' Del Perro and Del Perro Plaza are separate fields, so testing Del Perro first only
        ' matters if their vectors were equal.
        If Station = DelPerro1 Or Station = DelPerro2 Then Return "Del Perro"
        If Station = DelPerroPlaza1 Or Station = DelPerroPlaza2 Then Return "Del Perro Plaza"
        If Station = LifeInvader1 Or Station = LifeInvader2 Then Return "Life Invader"
        If Station = RockfordHillsMiddle1 Or Station = RockfordHillsMiddle2 Then Return "Rockford Hills Middle"
        If Station = RockfordPlaza1 Or Station = RockfordPlaza2 Then Return "Rockford Plaza"
        If Station = HarshSouls2 Then Return "Harsh Souls"
        If Station = ElginAve1 Or Station = ElginAve2 Then Return "Elgin Ave"
        If Station = Alesandro1 Or Station = Alesandro2 Then Return "Alesandro"
        If Station = TheEmissary1 Or Station = TheEmissary2 Then Return "The Emissary"
        ' Heat1 alone is enough here, because routes 4 and 250 return only that half.
        If Station = Heat1 Then Return "Heat"
        If Station = SerenityWellness1 Then Return "Serenity Wellness"
        ' North Rockford Dr is a separate field and label from the North, Middle and South
        ' variants tested further down. Route 4 uses it at index 23.
        If Station = NorthRockfordDr1 Then Return "North Rockford Dr"
        If Station = ElginHouse1 Or Station = ElginHouse2 Then Return "Elgin House"
        If Station = TheArchipelago1 Or Station = TheArchipelago2 Then Return "The Archipelago"
        If Station = Leopolds2 Then Return "Leopolds"
        If Station = RockfordHillsSouth1 Or Station = RockfordHillsSouth2 Then Return "Rockford Hills South"
        If Station = OccupationAve2 Then Return "Occupation Ave"
        If Station = CapitalBlvd1 Then Return "Capital Blvd"
        If Station = MountZonahMedicalCenter1 Then Return "Mount Zonah Medical Center"
        If Station = VonCarstenburg1 Or Station = VonCarstenburg2 Then Return "Von Carstenburg"
        If Station = Persus1 Or Station = Persus2 Then Return "Persus"
        If Station = RockfordDorset1 Or Station = RockfordDorset2 Then Return "Rockford Dorset"
        ' Crastenburg1 is the only Crastenburg field. Routes 20, 33 and 240 use it for both their
        ' first and last entry, so both ends show this name.
        If Station = Crastenburg1 Then Return "Crastenburg"
        If Station = BayCityAve1 Or Station = BayCityAve2 Then Return "Bay City Ave"
        If Station = BannerHotel1 Or Station = BannerHotel2 Then Return "Banner Hotel"
        If Station = BurgerShot1 Or Station = BurgerShot2 Then Return "Burger Shot"
        If Station = Veldez2 Then Return "Veldez"
        If Station = TotalBankers1 Or Station = TotalBankers2 Then Return "Total Bankers"
        If Station = SnrBuns2 Then Return "Snr Buns"
        If Station = FIB1 Or Station = FIB2 Then Return "FIB"
        If Station = TheAngels1 Or Station = TheAngels2 Then Return "The Angels"
        If Station = LaMesa1 Or Station = LaMesa2 Then Return "La Mesa"
        If Station = ElRanchoBlvdNord1 Or Station = ElRanchoBlvdNord2 Then Return "El Rancho Blvd Nord"
        If Station = ElRanchoBlvd1 Or Station = ElRanchoBlvd2 Then Return "El Rancho Blvd"
        If Station = ElBurroHeights1 Or Station = ElBurroHeights2 Then Return "El Burro Heights"
        ' Dashhound1 here and TenCent1 two lines below are the shared start and end of routes 21
        ' and 45.
        If Station = Dashhound1 Then Return "Dashhound"
        If Station = LifeInvaderSouth1 Or Station = LifeInvaderSouth2 Then Return "Life Invader South"
        If Station = TenCent1 Then Return "Ten Cent"
        If Station = OrchardvilleAve1 Or Station = OrchardvilleAve2 Then Return "Orchardville Ave"
        If Station = Pisswasser1 Or Station = Pisswasser2 Then Return "Pisswasser"
        If Station = Fridgit1 Or Station = Fridgit2 Then Return "Fridgit"
        If Station = XeroGas1 Or Station = XeroGas2 Then Return "Xero Gas"
        If Station = StrawberryNord1 Or Station = StrawberryNord2 Then Return "Strawberry Nord"
        If Station = ArcadiusBusinessCenter1 Or Station = ArcadiusBusinessCenter2 Then Return "Arcadius Business Center"
        If Station = RockfordPlazaWest1 Or Station = RockfordPlazaWest2 Then Return "Rockford Plaza West"
        If Station = TheDungeonCrawler1 Or Station = TheDungeonCrawler2 Then Return "The Dungeon Crawler"
        If Station = MagellanAveNorth2 Then Return "Magellan Ave North"
        If Station = LSPD1 Or Station = LSPD2 Then Return "LSPD"
        If Station = GingerSt2 Then Return "Ginger St"
        If Station = DiscountStore2 Then Return "Discount Store"
        ' The sign reads GoPostal, which does not follow the field name. Label text comes only
        ' from these literals, never from field names.
        If Station = GPostal1 Or Station = GPostal2 Then Return "GoPostal"
        If Station = MissionRow2 Then Return "Mission Row"
        If Station = GroundAndPoundCafe2 Then Return "Ground And Pound Cafe"
        If Station = LaMesaSouth1 Or Station = LaMesaSouth2 Then Return "La Mesa South"
        If Station = MurrietaHeights1 Or Station = MurrietaHeights2 Then Return "Murrieta Heights"
        If Station = PipeDownCigars1 Then Return "Pipe Down Cigars"
        If Station = ArirangPlaza1 Then Return "Arirang Plaza"
        If Station = LittleSeoul1 Then Return "Little Seoul"
        If Station = Seagrass1 Then Return "Seagrass"
        If Station = KRAPEA2 Then Return "KRAPEA"
        If Station = LegionSquareNord1 Or Station = LegionSquareNord2 Then Return "Legion Square Nord"
        If Station = StrawberryAve2 Then Return "Strawberry Ave"
        If Station = NewEmpireWay2 Then Return "New Empire Way"
        ' LSIA2 is the only LSIA field, so the doubled entry on routes 45, 115 and 233 produces
        ' this name at two consecutive indexes.
        If Station = LSIA2 Then Return "LSIA"
        If Station = DollarPills1 Then Return "Dollar Pills"
        If Station = VinewoodPlazaWest1 Or Station = VinewoodPlazaWest2 Then Return "Vinewood Plaza West"
        If Station = PinkCageMotel1 Or Station = PinkCageMotel2 Then Return "Pink Cage Motel"
        If Station = LSGC2 Then Return "LSGC"
        If Station = Ferns2 Then Return "Ferns"
        If Station = CentralLSMedicalCenter1 Or Station = CentralLSMedicalCenter2 Then Return "Central LS Medical Center"
        If Station = LSPDWest1 Or Station = LSPDWest2 Then Return "LSPD West"
        If Station = RoyLowensteinBlvd1 Or Station = RoyLowensteinBlvd2 Then Return "Roy Lowenstein Blvd"
        If Station = DutchLondonSt1 Or Station = DutchLondonSt2 Then Return "Dutch London St"
        If Station = PopularSt1 Or Station = PopularSt2 Then Return "Popular St"
        ' JetsamTerminal2, and PuertoDelSol2 further down, work the same way. Each doubled entry,
        ' on routes 60, 204 and 250 or on routes 220, 240 and 436, yields the same name twice in a
        ' row.
        If Station = JetsamTerminal2 Then Return "Jetsam Terminal"
        If Station = VanillaUnicorn1 Then Return "Vanilla Unicorn"
        If Station = WolfsInternationBeauty1 Then Return "Wolfs Internation Beauty"
        If Station = LSTattoos1 Or Station = LSTattoos2 Then Return "LS Tattoos"
        If Station = BilingsgateMotel1 Or Station = BilingsgateMotel2 Then Return "Bilingsgate Motel"
        If Station = PublicLibrary1 Or Station = PublicLibrary2 Then Return "Public Library"
        If Station = DavisMegaMall1 Or Station = DavisMegaMall2 Then Return "Davis Mega Mall"
        If Station = PisswasserWest2 Then Return "Pisswasser West"
        If Station = DesignerSlave2 Then Return "Designer Slave"
        If Station = PopsPills1 Or Station = PopsPills2 Then Return "Pops Pills"
        If Station = AltaSt1 Or Station = AltaSt2 Then Return "Alta St"
        If Station = ArcadiusBusinessCenterWest2 Then Return "Arcadius Business Center West"
        If Station = GruppeSechs2 Then Return "Gruppe Sechs"
        If Station = BannerHotelNorth1 Or Station = BannerHotelNorth2 Then Return "Banner Hotel North"
        If Station = LarrysLeanPork2 Then Return "Larrys Lean Pork"
        If Station = DavisMegaMallEast2 Then Return "Davis Mega Mall East"
        If Station = DavisElectricals2 Then Return "Davis Electricals"
        If Station = CarsonAve1 Then Return "Carson Ave"
        If Station = HerrKutzBarber1 Then Return "Herr Kutz Barber"
        ' The apostrophe in Benny's, and in Betsy O'Neil below, sits inside a string literal, so
        ' Visual Basic does not read it as the start of a comment.
        If Station = BennysOriginalMotorWorks1 Then Return "Benny's Original Motor Works"
        If Station = MazeBank1 Then Return "Maze Bank"
        If Station = FourIntegrityWay1 Then Return "Four Integrity Way"
        If Station = Singletons1 Then Return "Singletons"
        If Station = SnrBunsSouth1 Or Station = SnrBunsSouth2 Then Return "Snr Buns South"
        If Station = LittleSeoulEast1 Or Station = LittleSeoulEast2 Then Return "Little Seoul East"
        If Station = SHoKoreanNoodleHouse1 Or Station = SHoKoreanNoodleHouse2 Then Return "S.Ho Korean Noodle House"
        ' Maze Bank Arena South is checked well after Maze Bank Arena at the top. Route 217's
        ' arena-south stops get this name unless their vectors equal one of the arena fields, in
        ' which case the earlier test would win.
        If Station = MazeBankArenaSouth1 Or Station = MazeBankArenaSouth2 Then Return "Maze Bank Arena South"
        If Station = ElRanchoBlvdWest1 Or Station = ElRanchoBlvdWest2 Then Return "El Rancho Blvd West"
        If Station = ElBurroHeightsWest2 Then Return "El Burro Heights West"
        If Station = WildOatsDrEast1 Or Station = WildOatsDrEast2 Then Return "Wild Oats Dr East"
        If Station = WildOatsDr1 Or Station = WildOatsDr2 Then Return "Wild Oats Dr"
        If Station = DidionDr1 Or Station = DidionDr2 Then Return "Didion Dr"
        If Station = PicturePerfectDrive1 Or Station = PicturePerfectDrive2 Then Return "Picture Perfect Drive"
        If Station = MadWayneThunderDr2 Then Return "Mad Wayne Thunder Dr"
        If Station = SessantaNove2 Then Return "Sessanta Nove"
        If Station = Lombank2 Then Return "Lombank"
        If Station = CrastenbergHotel2 Then Return "Crastenberg Hotel"
        If Station = PalominoAve1 Or Station = PalominoAve2 Then Return "Palomino Ave"
        If Station = MagellanAve1 Or Station = MagellanAve2 Then Return "Magellan Ave"
        If Station = PuertoDelSol2 Then Return "Puerto Del Sol"
        If Station = TheViceroyHotel1 Then Return "The Viceroy Hotel"
        If Station = BetsyONeilPavilion1 Then Return "Betsy O'Neil Pavilion"
        If Station = HelgaKreppsohle1 Then Return "Helga Kreppsohle"
        If Station = SteeleWay1 Then Return "Steele Way"
        ' These three pairs are the north end shared by routes 233 and 432. Each section keeps its
        ' own label, so North, Middle and South are told apart on signs.
        If Station = NorthRockfordDrNorth1 Or Station = NorthRockfordDrNorth2 Then Return "North Rockford Dr North"
        If Station = NorthRockfordDrMiddle1 Or Station = NorthRockfordDrMiddle2 Then Return "North Rockford Dr Middle"
        If Station = NorthRockfordDrSouth1 Or Station = NorthRockfordDrSouth2 Then Return "North Rockford Dr South"
        If Station = KortzCenter1 Or Station = KortzCenter2 Then Return "Kortz Center"
        If Station = LasCuadras2 Then Return "Las Cuadras"
        If Station = CityHall1 Or Station = CityHall2 Then Return "City Hall"
        If Station = LSPDNorth2 Then Return "LSPD North"
        If Station = TheViceroyHotelSouth2 Then Return "The Viceroy Hotel South"
        If Station = BSC1 Then Return "BSC"
        If Station = Celltowa1 Then Return "Celltowa"
        If Station = Chido1 Then Return "Chido"
        If Station = VespucciCanals1 Or Station = VespucciCanals2 Then Return "Vespucci Canals"
        If Station = DarnellBros2 Then Return "Darnell Bros"
        If Station = LosSantosBagCo1 Or Station = LosSantosBagCo2 Then Return "Los Santos Bag Co"
        If Station = PopularStNorth1 Then Return "Popular St North"
        If Station = RobsLiquor1 Or Station = RobsLiquor2 Then Return "Robs Liquor"
        If Station = BanhamCanyon1 Or Station = BanhamCanyon2 Then Return "Banham Canyon"
        If Station = FortZancudo1 Or Station = FortZancudo2 Then Return "Fort Zancudo"
        If Station = MarathonAv1 Or Station = MarathonAv2 Then Return "Marathon Av"
        If Station = AutoRepairs1 Or Station = AutoRepairs2 Then Return "Auto Repairs"
        ' HayesAuto2 and HayesAutos1 are spelled differently but both map to Hayes Autos, the pair
        ' route 576 uses at 12 and 1.
        If Station = HayesAuto2 Or Station = HayesAutos1 Then Return "Hayes Autos"
        If Station = LaVacaLoca1 Then Return "La Vaca Loca"
        If Station = SudsLawLaundromat2 Then Return "Suds Law Laundromat"
        ' Only a vector that matched none of the tests above reaches this line. NextStation's own
        ' fallback never does, because the first test catches MazeBankArena1.
        Return ""
    End Function

End Class
