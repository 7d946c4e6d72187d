Option Strict Off
Imports System.Math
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
            Select Case NextStationIndex
                ' Index 0 of route 10 is MazeBankArena1, the same position every fallback returns.
                ' On this route, index 0 and any index of 20 or more give identical results.
                Case 0
                    NextStation = MazeBankArena1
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
                Case 15
                    NextStation = UnionDepository2
                Case 16
                    NextStation = PremiumDeluxeMotorsport2
                Case 17
                    NextStation = FlintsAutos1
                Case 18
                    NextStation = BJSmith2
                Case 19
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
                Case 16
                    NextStation = Strawberry2
                Case 17
                    NextStation = Strawberry1
                Case 18
                    NextStation = LegionSquare1
                Case 19
                    NextStation = PillboxHill1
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
                Case Else
                    NextStation = MazeBankArena1
            End Select
        ElseIf Line = 4 Then
            ' Route 4 has 26 stops, 0 to 25. It begins at DelPerro1 and ends at DelPerro2, so the
            ' last index does not repeat the first.
            Select Case NextStationIndex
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
                Case 0
                    NextStation = Morningwood2
                Case 1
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
                Case 4
                    NextStation = LifeInvaderSouth1
                Case 5
                    NextStation = LifeInvaderSouth2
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
                Case 0
                    NextStation = DesignerSlave2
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
                Case 0
                    NextStation = NorthRockfordDrNorth2
                Case 1
                    NextStation = NorthRockfordDrMiddle2
                Case 2
                    NextStation = NorthRockfordDrSouth2
                Case 3
                    NextStation = KortzCenter2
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
                Case 0
                    NextStation = TheDungeonCrawler2
                Case 1
                    NextStation = RockfordPlaza2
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
                Case 12
                    NextStation = HayesAuto2
                Case 13
                    NextStation = AutoRepairs2
                Case Else
                    NextStation = MazeBankArena1
            End Select

        Else
            NextStation = MazeBankArena1
        End If

    End Function


    Public Function StationName(ByVal Station As Vector3) As String
        ' filled by issue 6
    End Function

End Class
