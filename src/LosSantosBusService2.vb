Imports GTA
Imports System.Windows.Forms
Imports GTA.Math

Partial Public Class LosSantosBusService2
    Inherits Script
    ''' <summary>
    ''' A class-level Dim declares a Private instance field, so everything below lasts as long as
    ''' the script instance and is reachable from every part of this partial class. The height of
    ''' 300 given to origin is above every stop and repair point listed below, whose heights run
    ''' from 3 to 209.
    ''' </summary>
    Dim origin As New Vector3(0, 0, 300) ' do not touch.

    '################## BUS STOP LIST ##################
    ' VICE CITY STOPS 
    Dim MazeBankArena1 As New Vector3(-340, -1814, 23)
    ''' <summary>
    ''' Positions are whole-unit world X, Y and height Z. Most stops come in pairs whose names end
    ''' in 1 and 2 at nearby points. For example, MazeBankArena1 at (-340, -1814) and MazeBankArena2
    ''' at (-300, -1843) are 40 units apart in X and 29 in Y.
    ''' </summary>
    Dim BJSmith1 As New Vector3(-279, -1529, 28)
    ''' <summary>
    ''' FlintsAutos2 sits in the first half of this section, and FlintsAutos1 at (-169, -1389) sits
    ''' in the second half. Both have a Y of -1389 and a height of 30, so the two points differ only
    ''' by 33 units in X.
    ''' </summary>
    Dim FlintsAutos2 As New Vector3(-136, -1389, 30)
    ''' <summary>
    ''' PremiumDeluxeMotorsport1 and PremiumDeluxeMotorsport2 at (-94, -1098, 26) are 23 units apart
    ''' in X, 14 in Y and 1 in height. The repair point fix5 at (-84, -1074) is 13 units in X and 10
    ''' in Y from this stop.
    ''' </summary>
    Dim PremiumDeluxeMotorsport1 As New Vector3(-71, -1084, 27)
    ''' <summary>
    ''' Among the second-half entries, the one nearest IAA1 at (92, -644) is UnionDepository2 at
    ''' (64, -652), 28 units away in X and 8 in Y. Two nearby halves can therefore carry different
    ''' names, so compare positions as well as names.
    ''' </summary>
    Dim IAA1 As New Vector3(92, -644, 44)
    ''' <summary>
    ''' Alta1 at (165, -424, 41) and Alta2 at (157, -385, 42) differ by 8 in X and 39 in Y. The
    ''' OeuvreGalaxy pair on the next line differs by 14 in X and only 7 in Y.
    ''' </summary>
    Dim Alta1 As New Vector3(165, -424, 41)
    Dim OeuvreGalaxy1 As New Vector3(253, -174, 58)
    ''' <summary>
    ''' VinewoodPlaza1 and VinewoodPlaza2 at (228, -69) share a height of 69 and are 5 units apart
    ''' in X and 11 in Y.
    ''' </summary>
    Dim VinewoodPlaza1 As New Vector3(223, -58, 69)
    ''' <summary>
    ''' SpanishAve1 holds the largest Y in this section, 130. From MazeBankArena1 at -1814 up to
    ''' here, Y rises on every line. From SpanishAve2 at 121 down to MazeBankArena2, Y falls on
    ''' every line to -1843.
    ''' </summary>
    Dim SpanishAve1 As New Vector3(-317, 130, 67)
    ''' <summary>
    ''' PortolaDr2 at X -827 has the smallest X in this section. It is 150 units below
    ''' RockfordHills2 at (-677, -21) on the next line, and between these two the listing switches
    ''' from the first half to the second.
    ''' </summary>
    Dim PortolaDr2 As New Vector3(-827, -7, 41)
    ''' <summary>
    ''' The same-named partner of RockfordHills2 sits in the LOS SANTOS list: RockfordHills1 at
    ''' (-691, -7, 38) is 14 units away in X, 14 in Y and 1 in height.
    ''' </summary>
    Dim RockfordHills2 As New Vector3(-677, -21, 37)
    Dim SpanishAve2 As New Vector3(-313, 121, 68)
    Dim VinewoodPlaza2 As New Vector3(228, -69, 69)
    Dim OeuvreGalaxy2 As New Vector3(239, -181, 56)
    Dim Alta2 As New Vector3(157, -385, 42)
    Dim UnionDepository2 As New Vector3(64, -652, 44)
    Dim PremiumDeluxeMotorsport2 As New Vector3(-94, -1098, 26)
    Dim FlintsAutos1 As New Vector3(-169, -1389, 30)
    ''' <summary>
    ''' BJSmith2 at (-287, -1466, 31) and BJSmith1 at (-279, -1529, 28) are 63 units apart in Y and
    ''' 3 in height. That gap is almost twice the 33 units between the FlintsAutos pair just above.
    ''' </summary>
    Dim BJSmith2 As New Vector3(-287, -1466, 31)
    ''' <summary>
    ''' MazeBankArena2 has the smallest Y in this section, -1843, and sits 2 units higher than
    ''' MazeBankArena1. On the ZoneY lines further down, its Y falls between ZoneY2 at -1124 and
    ''' ZoneY3 at -2230.
    ''' </summary>
    Dim MazeBankArena2 As New Vector3(-300, -1843, 25)

    ' LOS SANTOS STOPS
    Dim PacificBluffs1 As New Vector3(-2119, -242, 16)
    ''' <summary>
    ''' The two halves of a pair can be far apart in this listing. PacificBluffs1 is just above and
    ''' PacificBluffs2 comes many lines later, so search by name rather than by position when
    ''' changing a stop.
    ''' </summary>
    Dim WestEclipseBlvd2 As New Vector3(-1782, -348, 44)
    ''' <summary>
    ''' X rises on every line from WestEclipseBlvd2 at -1782 through -1494, -1426, -1173, -893,
    ''' -607, -361, -74 and 94 to FredsStore2 at 336. Richman1 stands among these entries even
    ''' though the others all end in 2.
    ''' </summary>
    Dim Morningwood2 As New Vector3(-1494, -138, 51)
    ''' <summary>
    ''' Richman1 at (-1426, 99) and Richman2 at (-1447, 92), listed much further down, are 21 units
    ''' apart in X and 7 in Y, both at height 51.
    ''' </summary>
    Dim Richman1 As New Vector3(-1426, 99, 51)
    Dim GolfingSociety2 As New Vector3(-1173, 237, 66)
    Dim RockfordHillsNord2 As New Vector3(-893, 220, 71)
    ''' <summary>
    ''' BeanMachine2 at (-607, 254) and DMPets1 at (-602, 270) share a height of 81 and are 5 units
    ''' apart in X and 16 in Y. Two differently named stops can thus stand almost on the same spot.
    ''' </summary>
    Dim BeanMachine2 As New Vector3(-607, 254, 81)
    Dim LastTrain2 As New Vector3(-361, 233, 84)
    Dim EclipseLounge2 As New Vector3(-74, 249, 101)
    Dim BishopsWTF2 As New Vector3(94, 225, 107)
    ''' <summary>
    ''' FredsStore2 ends the rising-X sequence. PillboxHill2 on the next line is 1063 units lower in
    ''' Y, at -976 against 87. Tsunami1 at (353, 98, 100) is 17 units in X and 11 in Y from
    ''' FredsStore2.
    ''' </summary>
    Dim FredsStore2 As New Vector3(336, 87, 97)
    ''' <summary>
    ''' PillboxHill2, Fleeca2 and Strawberry2 step to larger X and smaller Y, down to -1225.
    ''' Strawberry1, LegionSquare1 and PillboxHill1 then step back, each within about 50 units of
    ''' one of the first three; LegionSquare1 and Fleeca2, for example, are 11 apart in X and 20 in
    ''' Y.
    ''' </summary>
    Dim PillboxHill2 As New Vector3(27, -976, 28)
    Dim Fleeca2 As New Vector3(170, -1032, 28)
    Dim Strawberry2 As New Vector3(280, -1225, 29)
    Dim Strawberry1 As New Vector3(261, -1181, 29)
    Dim LegionSquare1 As New Vector3(159, -1012, 29)
    Dim PillboxHill1 As New Vector3(54, -969, 28)
    ''' <summary>
    ''' Tsunami1 starts a sequence in which X falls on every line, from 353 down to -2134 at
    ''' PacificBluffs2. PacificBluffs2 is 15 units in X and 15 in Y from PacificBluffs1 at (-2119,
    ''' -242).
    ''' </summary>
    Dim Tsunami1 As New Vector3(353, 98, 100)
    Dim VinewoodTours1 As New Vector3(102, 243, 107)
    Dim WestVinewood1 As New Vector3(-118, 263, 96)
    ''' <summary>
    ''' LastTrain1 at (-377, 249, 83) and LastTrain2 at (-361, 233, 84) are 16 units apart in both X
    ''' and Y.
    ''' </summary>
    Dim LastTrain1 As New Vector3(-377, 249, 83)
    Dim DMPets1 As New Vector3(-602, 270, 81)
    Dim RockfordHillsNord1 As New Vector3(-886, 241, 71)
    Dim GolfingSociety1 As New Vector3(-1179, 257, 66)
    Dim Richman2 As New Vector3(-1447, 92, 51)
    Dim Morningwood1 As New Vector3(-1511, -125, 51)
    Dim WestEclipseBlvd1 As New Vector3(-1773, -326, 44)
    Dim PacificBluffs2 As New Vector3(-2134, -227, 16)
    ''' <summary>
    ''' DelPerro1 at (-1483, -710) starts a sequence that reaches TheEmissary2 at (119, -934) and
    ''' then comes back, ending at DelPerro2 at (-1497, -719). DelPerro2 is 14 units in X and 9 in Y
    ''' from DelPerro1.
    ''' </summary>
    Dim DelPerro1 As New Vector3(-1483, -710, 26)
    Dim DelPerroPlaza2 As New Vector3(-1538, -501, 36)
    Dim LifeInvader2 As New Vector3(-1083, -229, 38)
    Dim RockfordHillsMiddle2 As New Vector3(-812, -88, 38)
    Dim RockfordPlaza2 As New Vector3(-170, -89, 53)
    Dim HarshSouls2 As New Vector3(152, -205, 54)
    Dim ElginAve2 As New Vector3(296, -440, 44)
    Dim Alesandro2 As New Vector3(216, -666, 38)
    ''' <summary>
    ''' TheEmissary2 and TheEmissary1 on the next line are 26 units apart in X and 9 in Y. They sit
    ''' where the DelPerro sequence switches from its first half to its second.
    ''' </summary>
    Dim TheEmissary2 As New Vector3(119, -934, 30)
    Dim TheEmissary1 As New Vector3(145, -925, 30)
    Dim Alesandro1 As New Vector3(227, -699, 36)
    Dim ElginAve1 As New Vector3(312, -437, 44)
    ''' <summary>
    ''' In the second half of the DelPerro sequence, Heat1 at (178, -190, 54) stands 26 units in X
    ''' and 15 in Y from HarshSouls2 at (152, -205, 54) in the first half.
    ''' </summary>
    Dim Heat1 As New Vector3(178, -190, 54)
    Dim RockfordPlaza1 As New Vector3(-190, -58, 51)
    ''' <summary>
    ''' SerenityWellness1 has a Y of 20, above ZoneY1 at -17, so it lies in the band between ZoneY0
    ''' and ZoneY1. RockfordPlaza1 on the line above, at Y -58, lies in the band below ZoneY1.
    ''' </summary>
    Dim SerenityWellness1 As New Vector3(-502, 20, 45)
    Dim RockfordHills1 As New Vector3(-691, -7, 38)
    ''' <summary>
    ''' RockfordHillsMiddle1 at (-925, -126) and RockfordHillsMiddle2 at (-812, -88) are 113 units
    ''' apart in X. No other same-named pair in the DelPerro sequence is that far apart in X; the
    ''' LifeInvader and TheEmissary pairs, for example, are 26 apart.
    ''' </summary>
    Dim RockfordHillsMiddle1 As New Vector3(-925, -126, 38)
    Dim LifeInvader1 As New Vector3(-1109, -225, 37)
    ''' <summary>
    ''' NorthRockfordDr1 at (-1415, -406) sits between LifeInvader1 and DelPerroPlaza1 in the second
    ''' half, where X falls from -1109 to -1415 to -1523.
    ''' </summary>
    Dim NorthRockfordDr1 As New Vector3(-1415, -406, 36)
    Dim DelPerroPlaza1 As New Vector3(-1523, -466, 35)
    Dim DelPerro2 As New Vector3(-1497, -719, 27)
    Dim ElginHouse2 As New Vector3(-1273, -416, 34)
    Dim TheArchipelago2 As New Vector3(-1040, -388, 37)
    ''' <summary>
    ''' Leopolds2 at (-683, -374, 34) and Persus2 at (-682, -375, 34) differ by 1 unit in X and 1 in
    ''' Y at the same height. Persus1 at (-688, -348) has a Y 26 greater than Leopolds2.
    ''' </summary>
    Dim Leopolds2 As New Vector3(-683, -374, 34)
    Dim RockfordHillsSouth2 As New Vector3(-585, -322, 35)
    ''' <summary>
    ''' OccupationAve2 at (-36, -266) and CapitalBlvd1 at (-39, -246), on consecutive lines and both
    ''' at height 46, are 3 units apart in X and 20 in Y.
    ''' </summary>
    Dim OccupationAve2 As New Vector3(-36, -266, 46)
    Dim CapitalBlvd1 As New Vector3(-39, -246, 46)
    ''' <summary>
    ''' MountZonahMedicalCenter1 at X -521 is 74 units above RockfordHillsSouth1 at -595 on the next
    ''' line. RockfordHillsSouth1 at (-595, -308) and RockfordHillsSouth2 at (-585, -322) are 10
    ''' apart in X and 14 in Y.
    ''' </summary>
    Dim MountZonahMedicalCenter1 As New Vector3(-521, -267, 35)
    Dim RockfordHillsSouth1 As New Vector3(-595, -308, 35)
    ''' <summary>
    ''' TheArchipelago1 at (-1165, -401) is 125 units below TheArchipelago2 at (-1040, -388) in X.
    ''' The ElginHouse pair, by contrast, differs by 14 in X and 9 in Y.
    ''' </summary>
    Dim TheArchipelago1 As New Vector3(-1165, -401, 35)
    Dim ElginHouse1 As New Vector3(-1259, -407, 35)
    ''' <summary>
    ''' VonCarstenburg2 at (-1164, -141) and VonCarstenburg1 at (-1184, -107) are 20 units apart in
    ''' X and 34 in Y. The four entries listed between them all have X between -690 and -577.
    ''' </summary>
    Dim VonCarstenburg2 As New Vector3(-1164, -141, 39)
    Dim Persus2 As New Vector3(-682, -375, 34)
    Dim RockfordDorset2 As New Vector3(-579, -382, 35)
    ''' <summary>
    ''' RockfordDorset1 and RockfordDorset2 just above are 2 units apart in X and 22 in Y, both at
    ''' height 35.
    ''' </summary>
    Dim RockfordDorset1 As New Vector3(-577, -360, 35)
    Dim Persus1 As New Vector3(-688, -348, 35)
    Dim VonCarstenburg1 As New Vector3(-1184, -107, 40)
    ''' <summary>
    ''' Crastenburg1 at X -1881 lies between ZoneX0 at -2273 and ZoneX1 at -1318, in the grid's band
    ''' of smallest X.
    ''' </summary>
    Dim Crastenburg1 As New Vector3(-1881, -382, 48)
    ''' <summary>
    ''' From BayCityAve2 the listing goes out to ElBurroHeights1 and ElBurroHeights2 and returns to
    ''' BayCityAve1 at (-1733, -500). BayCityAve1 is 24 units in X and 2 in Y from BayCityAve2 at
    ''' (-1757, -498).
    ''' </summary>
    Dim BayCityAve2 As New Vector3(-1757, -498, 38)
    Dim BannerHotel2 As New Vector3(-1685, -570, 35)
    ''' <summary>
    ''' BurgerShot2 at (-1212, -882) and BurgerShot1 at (-1229, -874) both sit at height 13 and are
    ''' 17 units apart in X and 8 in Y.
    ''' </summary>
    Dim BurgerShot2 As New Vector3(-1212, -882, 13)
    Dim Veldez2 As New Vector3(-694, -667, 31)
    Dim TotalBankers2 As New Vector3(-601, -667, 32)
    Dim SnrBuns2 As New Vector3(-508, -666, 33)
    ''' <summary>
    ''' FIB2 at (117, -809) and FIB1 at (117, -786) share an X of 117 and a height of 31, so they
    ''' differ only by 23 units in Y.
    ''' </summary>
    Dim FIB2 As New Vector3(117, -809, 31)
    Dim TheAngels2 As New Vector3(360, -865, 29)
    Dim LaMesa2 As New Vector3(824, -859, 44)
    Dim ElRanchoBlvdNord2 As New Vector3(1235, -1313, 35)
    ''' <summary>
    ''' ElRanchoBlvd2 at height 70 is the highest entry of the BayCityAve sequence. ElRanchoBlvd1 at
    ''' (1435, -1817, 69) is 15 units greater in X and 10 greater in Y.
    ''' </summary>
    Dim ElRanchoBlvd2 As New Vector3(1420, -1827, 70)
    ''' <summary>
    ''' ElBurroHeights1 and ElBurroHeights2 at (1306, -2039) are 9 units apart in X and 18 in Y.
    ''' Both X values fall between ZoneX3 at 592 and ZoneX4 at 1547, and both Y values between
    ''' ZoneY2 at -1124 and ZoneY3 at -2230.
    ''' </summary>
    Dim ElBurroHeights1 As New Vector3(1297, -2021, 45)
    Dim ElBurroHeights2 As New Vector3(1306, -2039, 45)
    Dim ElRanchoBlvd1 As New Vector3(1435, -1817, 69)
    Dim ElRanchoBlvdNord1 As New Vector3(1248, -1339, 35)
    Dim LaMesa1 As New Vector3(814, -842, 43)
    Dim TheAngels1 As New Vector3(369, -844, 29)
    Dim FIB1 As New Vector3(117, -786, 31)
    ''' <summary>
    ''' TotalBankers1 at (-592, -650) and TotalBankers2 at (-601, -667) are 9 units apart in X and
    ''' 17 in Y.
    ''' </summary>
    Dim TotalBankers1 As New Vector3(-592, -650, 32)
    Dim BurgerShot1 As New Vector3(-1229, -874, 13)
    Dim BannerHotel1 As New Vector3(-1676, -551, 35)
    Dim BayCityAve1 As New Vector3(-1733, -500, 38)
    ''' <summary>
    ''' Dashhound1 at (386, -672) and TenCent1 at (409, -717), both at height 29, are 23 units apart
    ''' in X and 45 in Y.
    ''' </summary>
    Dim Dashhound1 As New Vector3(386, -672, 29)
    ''' <summary>
    ''' LifeInvaderSouth1 and LifeInvaderSouth2 at (-1040, -299) share a height of 38 and are 14
    ''' units apart in X and 4 in Y. LifeInvaderSouth2 is 43 in X and 70 in Y from LifeInvader2 at
    ''' (-1083, -229).
    ''' </summary>
    Dim LifeInvaderSouth1 As New Vector3(-1026, -295, 38)
    Dim LifeInvaderSouth2 As New Vector3(-1040, -299, 38)
    Dim TenCent1 As New Vector3(409, -717, 29)
    ''' <summary>
    ''' From OrchardvilleAve1 at -2254 to TheDungeonCrawler1 at 208, Y rises on every line, and the
    ''' listing then comes back down to OrchardvilleAve2 at (914, -2222). OrchardvilleAve2 is 6
    ''' units in X and 32 in Y from OrchardvilleAve1.
    ''' </summary>
    Dim OrchardvilleAve1 As New Vector3(920, -2254, 30)
    Dim Pisswasser1 As New Vector3(935, -1754, 31)
    Dim Fridgit1 As New Vector3(847, -1683, 29)
    Dim XeroGas1 As New Vector3(286, -1294, 30)
    Dim StrawberryNord1 As New Vector3(231, -1201, 29)
    Dim ArcadiusBusinessCenter1 As New Vector3(-222, -591, 34)
    Dim RockfordPlazaWest1 As New Vector3(-265, -275, 31)
    ''' <summary>
    ''' TheDungeonCrawler1 and TheDungeonCrawler2 at (-231, 217, 86) sit where the Orchardville
    ''' sequence switches halves. They are 11 units apart in X, 9 in Y and 1 in height.
    ''' </summary>
    Dim TheDungeonCrawler1 As New Vector3(-220, 208, 85)
    Dim TheDungeonCrawler2 As New Vector3(-231, 217, 86)
    Dim RockfordPlazaWest2 As New Vector3(-294, -260, 33)
    Dim ArcadiusBusinessCenter2 As New Vector3(-248, -599, 34)
    Dim StrawberryNord2 As New Vector3(205, -1210, 29)
    Dim XeroGas2 As New Vector3(273, -1317, 30)
    Dim Fridgit2 As New Vector3(826, -1638, 30)
    Dim Pisswasser2 As New Vector3(877, -1766, 30)
    Dim OrchardvilleAve2 As New Vector3(914, -2222, 30)
    ''' <summary>
    ''' MagellanAveNorth2 at (-1394, -950, 10) is 2 units in X and 2 in Y from the repair point
    ''' fix22 at (-1392, -952, 9). It is 20 in X and 18 in Y from Seagrass1 at (-1374, -968).
    ''' </summary>
    Dim MagellanAveNorth2 As New Vector3(-1394, -950, 10)
    ''' <summary>
    ''' LSPD2 at height 3 and LSPD1 at (-1182, -960, 4) are 19 units apart in X and 4 in Y. LSPD2
    ''' shares the lowest height in the listing, 3, with MagellanAve2.
    ''' </summary>
    Dim LSPD2 As New Vector3(-1163, -956, 3)
    Dim GingerSt2 As New Vector3(-795, -999, 14)
    Dim DiscountStore2 As New Vector3(-561, -844, 27)
    Dim GPostal2 As New Vector3(-251, -882, 31)
    ''' <summary>
    ''' MissionRow2 at (265, -1061), GroundAndPoundCafe2 at (354, -1063) and PipeDownCigars1 at
    ''' (278, -1039) all fit in a box 89 units wide in X and 24 in Y. PipeDownCigars1 is 13 in X and
    ''' 22 in Y from MissionRow2.
    ''' </summary>
    Dim MissionRow2 As New Vector3(265, -1061, 29)
    Dim GroundAndPoundCafe2 As New Vector3(354, -1063, 29)
    Dim LaMesaSouth2 As New Vector3(591, -1035, 37)
    ''' <summary>
    ''' MurrietaHeights2 at (914, -1005, 36) and MurrietaHeights1 at (888, -998, 33) mark the turn
    ''' of this sequence at its largest X. They are 26 units apart in X, 7 in Y and 3 in height.
    ''' </summary>
    Dim MurrietaHeights2 As New Vector3(914, -1005, 36)
    Dim MurrietaHeights1 As New Vector3(888, -998, 33)
    Dim LaMesaSouth1 As New Vector3(596, -1017, 37)
    Dim PipeDownCigars1 As New Vector3(278, -1039, 29)
    Dim GPostal1 As New Vector3(-239, -863, 31)
    Dim ArirangPlaza1 As New Vector3(-710, -829, 23)
    Dim LittleSeoul1 As New Vector3(-898, -828, 18)
    Dim LSPD1 As New Vector3(-1182, -960, 4)
    Dim Seagrass1 As New Vector3(-1374, -968, 9)
    ''' <summary>
    ''' From KRAPEA2 at (309, -765) to LSIA2 at (-1041, -2718), both X and Y fall on every line.
    ''' LSIA2's Y of -2718 lies below ZoneY3 at -2230, in the grid's bottom band.
    ''' </summary>
    Dim KRAPEA2 As New Vector3(309, -765, 29)
    Dim LegionSquareNord2 As New Vector3(246, -940, 29)
    Dim StrawberryAve2 As New Vector3(-106, -1686, 29)
    Dim NewEmpireWay2 As New Vector3(-1008, -2472, 14)
    Dim LSIA2 As New Vector3(-1041, -2718, 14)
    ''' <summary>
    ''' DollarPills1 at (49, -1537) follows LSIA2 in the listing but lies 1090 units greater in X
    ''' and 1181 greater in Y.
    ''' </summary>
    Dim DollarPills1 As New Vector3(49, -1537, 29)
    ''' <summary>
    ''' LegionSquareNord1 at (278, -915) and LegionSquareNord2 at (246, -940) are 32 units apart in
    ''' X and 25 in Y.
    ''' </summary>
    Dim LegionSquareNord1 As New Vector3(278, -915, 29)
    ''' <summary>
    ''' VinewoodPlazaWest2 at (530, 150) starts a sequence that reaches JetsamTerminal2 and returns
    ''' to VinewoodPlazaWest1 at (543, 154). VinewoodPlazaWest1 is 13 units in X and 4 in Y from
    ''' here, at the same height of 99.
    ''' </summary>
    Dim VinewoodPlazaWest2 As New Vector3(530, 150, 99)
    Dim PinkCageMotel2 As New Vector3(361, -221, 55)
    Dim LSGC2 As New Vector3(68, -1077, 29)
    Dim Ferns2 As New Vector3(61, -1312, 29)
    Dim CentralLSMedicalCenter2 As New Vector3(252, -1472, 29)
    Dim LSPDWest2 As New Vector3(395, -1591, 29)
    ''' <summary>
    ''' RoyLowensteinBlvd2 at (228, -1893, 25) and RoyLowensteinBlvd1 at (359, -1784, 29) are 131
    ''' units apart in X and 109 in Y. LSPDWest2 and LSPDWest1 nearby differ by only 13 in X and 33
    ''' in Y.
    ''' </summary>
    Dim RoyLowensteinBlvd2 As New Vector3(228, -1893, 25)
    Dim DutchLondonSt2 As New Vector3(264, -2119, 16)
    ''' <summary>
    ''' PopularSt2 at Y -2215 is 15 above ZoneY3 at -2230, and PopularSt1 at -2316 is 86 below it,
    ''' so this pair straddles that boundary.
    ''' </summary>
    Dim PopularSt2 As New Vector3(747, -2215, 29)
    ''' <summary>
    ''' JetsamTerminal2 has a Y of -2967, the smallest of all the stops and repair points listed,
    ''' and a height of 5. It falls between ZoneY3 at -2230 and ZoneY4 at -3336.
    ''' </summary>
    Dim JetsamTerminal2 As New Vector3(745, -2967, 5)
    Dim PopularSt1 As New Vector3(769, -2316, 27)
    Dim DutchLondonSt1 As New Vector3(281, -2107, 16)
    Dim RoyLowensteinBlvd1 As New Vector3(359, -1784, 29)
    Dim LSPDWest1 As New Vector3(382, -1558, 29)
    Dim CentralLSMedicalCenter1 As New Vector3(281, -1467, 29)
    ''' <summary>
    ''' VanillaUnicorn1 at (92, -1321) is 31 units in X and 9 in Y from Ferns2 at (61, -1312).
    ''' WolfsInternationBeauty1 at (81, -1090) is 13 in X and 13 in Y from LSGC2 at (68, -1077).
    ''' </summary>
    Dim VanillaUnicorn1 As New Vector3(92, -1321, 29)
    Dim WolfsInternationBeauty1 As New Vector3(81, -1090, 29)
    ''' <summary>
    ''' PinkCageMotel1 at (389, -205, 58) and PinkCageMotel2 at (361, -221, 55) are 28 units apart
    ''' in X, 16 in Y and 3 in height.
    ''' </summary>
    Dim PinkCageMotel1 As New Vector3(389, -205, 58)
    Dim VinewoodPlazaWest1 As New Vector3(543, 154, 99)
    ''' <summary>
    ''' From LSTattoos1 at 1298, X falls on every line to DavisMegaMall1 at -13, and the listing
    ''' then returns to LSTattoos2 at (1287, -1656). LSTattoos2 is 11 units in X and 17 in Y from
    ''' LSTattoos1.
    ''' </summary>
    Dim LSTattoos1 As New Vector3(1298, -1639, 51)
    ''' <summary>
    ''' BilingsgateMotel1 at (584, -1711) and BilingsgateMotel2 at (567, -1729) are 17 units apart
    ''' in X and 18 in Y. PublicLibrary1 at (192, -1578) and PublicLibrary2 at (281, -1550) differ
    ''' by 89 in X.
    ''' </summary>
    Dim BilingsgateMotel1 As New Vector3(584, -1711, 29)
    Dim PublicLibrary1 As New Vector3(192, -1578, 29)
    Dim DavisMegaMall1 As New Vector3(-13, -1692, 28)
    Dim DavisMegaMall2 As New Vector3(-41, -1721, 28)
    Dim PublicLibrary2 As New Vector3(281, -1550, 29)
    ''' <summary>
    ''' PisswasserWest2 at (774, -1750) lies 161 units below Pisswasser1 at X 935 and 103 below
    ''' Pisswasser2 at X 877.
    ''' </summary>
    Dim PisswasserWest2 As New Vector3(774, -1750, 29)
    Dim BilingsgateMotel2 As New Vector3(567, -1729, 29)
    Dim LSTattoos2 As New Vector3(1287, -1656, 50)
    ''' <summary>
    ''' DesignerSlave2 at (213, 251, 106) and Singletons1 at (241, 280, 106) share a height and are
    ''' 28 units apart in X and 29 in Y. They sit at the two ends of a sequence that reaches
    ''' DavisElectricals2 at Y -2028.
    ''' </summary>
    Dim DesignerSlave2 As New Vector3(213, 251, 106)
    Dim PopsPills2 As New Vector3(130, 6, 68)
    ''' <summary>
    ''' AltaSt2 at (-33, -421) and AltaSt1 at (-13, -429) share a height of 40 and are 20 units
    ''' apart in X and 8 in Y. ArcadiusBusinessCenterWest2 on the next line is 19 in X and 12 in Y
    ''' from FourIntegrityWay1 at (-77, -624).
    ''' </summary>
    Dim AltaSt2 As New Vector3(-33, -421, 40)
    Dim ArcadiusBusinessCenterWest2 As New Vector3(-96, -612, 36)
    Dim GruppeSechs2 As New Vector3(-171, -818, 31)
    Dim BannerHotelNorth2 As New Vector3(-257, -1049, 27)
    ''' <summary>
    ''' LarrysLeanPork2 at (-290, -1318) and BennysOriginalMotorWorks1 at (-267, -1330), both at
    ''' height 31, are 23 units apart in X and 12 in Y.
    ''' </summary>
    Dim LarrysLeanPork2 As New Vector3(-290, -1318, 31)
    Dim DavisMegaMallEast2 As New Vector3(117, -1743, 29)
    ''' <summary>
    ''' DavisElectricals2 and CarsonAve1 at (436, -1991) share a height of 23 and are 4 units apart
    ''' in X and 37 in Y. Repair point fix75 at (414, -1944) is 22 in X and 47 in Y from CarsonAve1.
    ''' </summary>
    Dim DavisElectricals2 As New Vector3(440, -2028, 23)
    Dim CarsonAve1 As New Vector3(436, -1991, 23)
    Dim HerrKutzBarber1 As New Vector3(127, -1717, 29)
    Dim BennysOriginalMotorWorks1 As New Vector3(-267, -1330, 31)
    Dim BannerHotelNorth1 As New Vector3(-218, -1007, 29)
    Dim MazeBank1 As New Vector3(-158, -847, 30)
    Dim FourIntegrityWay1 As New Vector3(-77, -624, 36)
    Dim AltaSt1 As New Vector3(-13, -429, 40)
    Dim PopsPills1 As New Vector3(139, 0, 68)
    Dim Singletons1 As New Vector3(241, 280, 106)
    ''' <summary>
    ''' SnrBunsSouth2 at (-546, -718) starts a sequence that reaches ElBurroHeightsWest2 and returns
    ''' to SnrBunsSouth1 at (-530, -726). SnrBunsSouth1 is 16 units in X and 8 in Y from
    ''' SnrBunsSouth2.
    ''' </summary>
    Dim SnrBunsSouth2 As New Vector3(-546, -718, 33)
    Dim LittleSeoulEast2 As New Vector3(-546, -1018, 23)
    Dim SHoKoreanNoodleHouse2 As New Vector3(-588, -1228, 15)
    ''' <summary>
    ''' MazeBankArenaSouth2 at (-167, -2108, 25) and MazeBankArenaSouth1 at (-253, -2120, 22) are 86
    ''' units apart in X. Both Y values lie between ZoneY2 at -1124 and ZoneY3 at -2230.
    ''' </summary>
    Dim MazeBankArenaSouth2 As New Vector3(-167, -2108, 25)
    Dim ElRanchoBlvdWest2 As New Vector3(883, -2087, 30)
    ''' <summary>
    ''' ElBurroHeightsWest2 at (1203, -2078, 44) sits where the SnrBunsSouth sequence switches
    ''' halves. It is 94 units in X and 57 in Y from ElBurroHeights1 at (1297, -2021).
    ''' </summary>
    Dim ElBurroHeightsWest2 As New Vector3(1203, -2078, 44)
    Dim ElRanchoBlvdWest1 As New Vector3(867, -2068, 30)
    Dim MazeBankArenaSouth1 As New Vector3(-253, -2120, 22)
    Dim SHoKoreanNoodleHouse1 As New Vector3(-580, -1244, 13)
    Dim LittleSeoulEast1 As New Vector3(-531, -1022, 23)
    Dim SnrBunsSouth1 As New Vector3(-530, -726, 33)
    ''' <summary>
    ''' WildOatsDrEast1 at (171, 495, 143) starts a sequence in which X falls on every line to
    ''' MadWayneThunderDr2 at -1088. WildOatsDrEast2 at (201, 501, 141) ends it, 30 units away in X
    ''' and 6 in Y.
    ''' </summary>
    Dim WildOatsDrEast1 As New Vector3(171, 495, 143)
    Dim WildOatsDr1 As New Vector3(-257, 505, 123)
    Dim DidionDr1 As New Vector3(-458, 552, 121)
    ''' <summary>
    ''' PicturePerfectDrive1 at (-672, 495) and PicturePerfectDrive2 at (-673, 491) share a height
    ''' of 110 and are 1 unit apart in X and 4 in Y. DidionDr1 and DidionDr2 are likewise 1 apart in
    ''' X and 5 in Y.
    ''' </summary>
    Dim PicturePerfectDrive1 As New Vector3(-672, 495, 110)
    ''' <summary>
    ''' MadWayneThunderDr2 at (-1088, 220, 62) and SteeleWay1 at (-1057, 181, 60) are 31 units apart
    ''' in X and 39 in Y.
    ''' </summary>
    Dim MadWayneThunderDr2 As New Vector3(-1088, 220, 62)
    ''' <summary>
    ''' SessantaNove2 at (-675, -290, 36) and HelgaKreppsohle1 at (-647, -301, 35) are 28 units
    ''' apart in X and 11 in Y.
    ''' </summary>
    Dim SessantaNove2 As New Vector3(-675, -290, 36)
    Dim Lombank2 As New Vector3(-652, -605, 33)
    Dim CrastenbergHotel2 As New Vector3(-699, -1062, 14)
    Dim PalominoAve2 As New Vector3(-1018, -1248, 6)
    ''' <summary>
    ''' MagellanAve2 at (-1169, -1470, 3) and MagellanAve1 at (-1203, -1408, 4) are 34 units apart
    ''' in X and 62 in Y. PuertoDelSol2 between them has the smallest Y of this sequence, and fix64
    ''' at (-1005, -1592) is 38 in X and 52 in Y from it.
    ''' </summary>
    Dim MagellanAve2 As New Vector3(-1169, -1470, 3)
    Dim PuertoDelSol2 As New Vector3(-1043, -1644, 4)
    Dim MagellanAve1 As New Vector3(-1203, -1408, 4)
    ''' <summary>
    ''' PalominoAve1 at (-705, -1087) is 313 units greater in X than PalominoAve2 at (-1018, -1248).
    ''' It is only 6 in X and 25 in Y from CrastenbergHotel2 at (-699, -1062), so nearness and names
    ''' do not match here.
    ''' </summary>
    Dim TheViceroyHotel1 As New Vector3(-877, -1191, 5)
    Dim PalominoAve1 As New Vector3(-705, -1087, 13)
    ''' <summary>
    ''' BetsyONeilPavilion1 at (-624, -612) and Lombank2 at (-652, -605), both at height 33, are 28
    ''' units apart in X and 7 in Y.
    ''' </summary>
    Dim BetsyONeilPavilion1 As New Vector3(-624, -612, 33)
    Dim HelgaKreppsohle1 As New Vector3(-647, -301, 35)
    Dim SteeleWay1 As New Vector3(-1057, 181, 60)
    Dim PicturePerfectDrive2 As New Vector3(-673, 491, 110)
    Dim DidionDr2 As New Vector3(-457, 547, 121)
    Dim WildOatsDr2 As New Vector3(-266, 503, 121)
    Dim WildOatsDrEast2 As New Vector3(201, 501, 141)
    ''' <summary>
    ''' From NorthRockfordDrNorth2 at 963, Y falls on every line to TheViceroyHotelSouth2 at -1150,
    ''' and the listing then climbs back to NorthRockfordDrNorth1 at (-1653, 974). The two
    ''' NorthRockfordDrNorth entries are 11 apart in X and 11 in Y, both below ZoneY0 at 1088.
    ''' </summary>
    Dim NorthRockfordDrNorth2 As New Vector3(-1664, 963, 152)
    Dim NorthRockfordDrMiddle2 As New Vector3(-1919, 681, 126)
    Dim NorthRockfordDrSouth2 As New Vector3(-1962, 300, 88)
    Dim KortzCenter2 As New Vector3(-1777, 58, 68)
    Dim LasCuadras2 As New Vector3(-1474, -300, 47)
    Dim CityHall2 As New Vector3(-1272, -555, 30)
    Dim LSPDNorth2 As New Vector3(-1051, -801, 19)
    ''' <summary>
    ''' TheViceroyHotelSouth2 and BSC1 at (-746, -1138) share a height of 11 and are 18 units apart
    ''' in X and 12 in Y. Both Y values lie just below ZoneY2 at -1124.
    ''' </summary>
    Dim TheViceroyHotelSouth2 As New Vector3(-764, -1150, 11)
    Dim BSC1 As New Vector3(-746, -1138, 11)
    Dim Celltowa1 As New Vector3(-1035, -786, 18)
    Dim CityHall1 As New Vector3(-1250, -548, 30)
    ''' <summary>
    ''' Chido1 at (-1507, -230, 51) is 33 units in X and 70 in Y from LasCuadras2 at (-1474, -300).
    ''' Repair point fix28 at (-1512, -224, 51) is 5 in X and 6 in Y from Chido1.
    ''' </summary>
    Dim Chido1 As New Vector3(-1507, -230, 51)
    ''' <summary>
    ''' KortzCenter1 at (-1700, 18) and KortzCenter2 at (-1777, 58) are 77 units apart in X and 40
    ''' in Y. KortzCenter1's Y of 18 is 35 above ZoneY1 at -17.
    ''' </summary>
    Dim KortzCenter1 As New Vector3(-1700, 18, 65)
    Dim NorthRockfordDrSouth1 As New Vector3(-1948, 270, 86)
    Dim NorthRockfordDrMiddle1 As New Vector3(-1902, 689, 127)
    Dim NorthRockfordDrNorth1 As New Vector3(-1653, 974, 152)
    ''' <summary>
    ''' VespucciCanals2 and VespucciCanals1 at (-1204, -1192) share a height of 8 and are 7 units
    ''' apart in X and 24 in Y.
    ''' </summary>
    Dim VespucciCanals2 As New Vector3(-1211, -1216, 8)
    Dim VespucciCanals1 As New Vector3(-1204, -1192, 8)
    ''' <summary>
    ''' These four entries all have X between 777 and 806, inside the ZoneX3 to ZoneX4 band. The
    ''' LosSantosBagCo pair is 17 apart in X and 12 in Y, and PopularStNorth1 at Y -779 is 159
    ''' greater in Y than DarnellBros2 at -938.
    ''' </summary>
    Dim DarnellBros2 As New Vector3(777, -938, 26)
    Dim LosSantosBagCo2 As New Vector3(789, -1367, 27)
    Dim LosSantosBagCo1 As New Vector3(806, -1355, 26)
    Dim PopularStNorth1 As New Vector3(784, -779, 26)
    ''' <summary>
    ''' RobsLiquor, BanhamCanyon and FortZancudo lie outside the ZoneX and ZoneY grid set further
    ''' down. An X of -2980 is below ZoneX0 at -2273, and a Y of 3429 is above ZoneY0 at 1088.
    ''' </summary>
    Dim RobsLiquor1 As New Vector3(-2980, 409, 16)
    ''' <summary>
    ''' BanhamCanyon2 at X -3095 holds the smallest X in the listing, and BanhamCanyon1 is 20 units
    ''' in X and 11 in Y from it. RobsLiquor1 and RobsLiquor2 at (-3002, 416) are 22 apart in X and
    ''' 7 in Y.
    ''' </summary>
    Dim BanhamCanyon1 As New Vector3(-3075, 777, 21)
    ''' <summary>
    ''' FortZancudo2 and FortZancudo1 share a height of 29 and are 8 units apart in X and 3 in Y.
    ''' Their Y values, 3429 and 3432, are the largest of all the stops.
    ''' </summary>
    Dim FortZancudo2 As New Vector3(-2363, 3429, 29)
    Dim FortZancudo1 As New Vector3(-2355, 3432, 29)
    Dim BanhamCanyon2 As New Vector3(-3095, 766, 21)
    Dim RobsLiquor2 As New Vector3(-3002, 416, 16)
    ''' <summary>
    ''' MarathonAv2 at (-1479, -632) and MarathonAv1 at (-1410, -571) share a height of 30 and are
    ''' 69 units apart in X and 61 in Y.
    ''' </summary>
    Dim MarathonAv2 As New Vector3(-1479, -632, 30)
    Dim MarathonAv1 As New Vector3(-1410, -571, 30)
    ''' <summary>
    ''' AutoRepairs1 at (505, -1878) and AutoRepairs2 at (491, -1864) are 14 units apart in X and 14
    ''' in Y. HayesAutos1 at (310, -1693) and HayesAuto2 at (289, -1682) are 21 apart in X and 11 in
    ''' Y.
    ''' </summary>
    Dim AutoRepairs1 As New Vector3(505, -1878, 27)
    Dim HayesAutos1 As New Vector3(310, -1693, 30)
    ''' <summary>
    ''' LaVacaLoca1 at (126, -1550) and SudsLawLaundromat2 at (108, -1551) share a height of 30 and
    ''' differ by 18 in X and 1 in Y.
    ''' </summary>
    Dim LaVacaLoca1 As New Vector3(126, -1550, 30)
    Dim SudsLawLaundromat2 As New Vector3(108, -1551, 30)
    Dim HayesAuto2 As New Vector3(289, -1682, 30)
    Dim AutoRepairs2 As New Vector3(491, -1864, 28)

    'REPAIR STOPS
    Dim fix1 As New Vector3(-94, -1345, 29) 'Beauty
    ''' <summary>
    ''' The repair points are numbered fix1 to fix85 without gaps. Their trailing labels are plain
    ''' comments and several repeat, such as Airport, Vespucci and Lost, so the number in the field
    ''' name is the only thing that tells two points apart.
    ''' </summary>
    Dim fix2 As New Vector3(-95, -1163, 26) 'Pearls
    ''' <summary>
    ''' fix2, fix3 and fix5 have X between -95 and -84, with Y at -1163, -1121 and -1074. Neighbours
    ''' are therefore 42 and 47 apart in Y, and fix12 at (-66, -1025) continues the same rise in Y.
    ''' </summary>
    Dim fix3 As New Vector3(-86, -1121, 26) 'Cluckin bell
    ''' <summary>
    ''' fix4 at (-175, -2187) is 5 units in X and 32 in Y from fix10 at (-180, -2155). fix7 at
    ''' (-227, -2166) is 47 below fix10 in X.
    ''' </summary>
    Dim fix4 As New Vector3(-175, -2187, 10) 'Ammunation
    Dim fix5 As New Vector3(-84, -1074, 27) 'Premium
    ''' <summary>
    ''' fix6 at (1, -2040, 11) and fix11 at (7, -2069, 10) are 6 units apart in X and 29 in Y. fix8
    ''' at Y -2117 and fix9 at -2115 differ by only 2 in Y.
    ''' </summary>
    Dim fix6 As New Vector3(1, -2040, 11) 'Galaxy
    Dim fix7 As New Vector3(-227, -2166, 14) 'Autos
    Dim fix8 As New Vector3(-54, -2117, 16) 'Autoshop
    Dim fix9 As New Vector3(-128, -2115, 17) 'Schlongberg
    Dim fix10 As New Vector3(-180, -2155, 16) 'Texas
    Dim fix11 As New Vector3(7, -2069, 10) 'Los Santos Customs
    Dim fix12 As New Vector3(-66, -1025, 28) 'Benny
    Dim fix13 As New Vector3(-1265, 212, 61) 'Dorfman
    ''' <summary>
    ''' fix14, fix15, fix18 and fix19 all lie between X 321 and 352 and between Y 103 and 162, at
    ''' heights 101 to 103.
    ''' </summary>
    Dim fix14 As New Vector3(341, 140, 103) 'Vinewood
    Dim fix15 As New Vector3(342, 103, 101) 'Vinewood
    Dim fix16 As New Vector3(-41, -940, 29) 'Cabbies
    Dim fix17 As New Vector3(207, -1156, 29) 'Weeds
    Dim fix18 As New Vector3(352, 114, 102) 'Strawberry 
    Dim fix19 As New Vector3(321, 162, 103) 'Vinewood
    ''' <summary>
    ''' fix20 at (-1816, -517, 29) is 64 units in X and 60 in Y from fix26. fix26 at (-1752, -457)
    ''' and fix34 at (-1770, -447) share a height of 41 and are 18 apart in X and 10 in Y.
    ''' </summary>
    Dim fix20 As New Vector3(-1816, -517, 29) 'Vespucci Serenity
    Dim fix21 As New Vector3(-1413, -824, 18) 'del Perro Pier
    Dim fix22 As New Vector3(-1392, -952, 9) 'Beach
    Dim fix23 As New Vector3(-1268, -1076, 7) 'Bean Machine
    Dim fix24 As New Vector3(922, -2139, 30) 'Strawberry
    ''' <summary>
    ''' fix25 at Y -2439 has the smallest Y of the repair points, 12 below fix33 at -2427. fix37 at
    ''' (1056, -2165) is 22 units in X and 274 in Y from fix25.
    ''' </summary>
    Dim fix25 As New Vector3(1034, -2439, 28) 'Nord
    Dim fix26 As New Vector3(-1752, -457, 41) 'Lost (Outlawz)
    Dim fix27 As New Vector3(-1596, -312, 49) 'Vespucci
    Dim fix28 As New Vector3(-1512, -224, 51) 'Family
    Dim fix29 As New Vector3(-110, 220, 95) 'Heat
    Dim fix30 As New Vector3(-26, 80, 74) 'Raton
    ''' <summary>
    ''' fix31 at (-765, -2184) and fix70 at (-741, -2140) are 24 units apart in X and 44 in Y.
    ''' </summary>
    Dim fix31 As New Vector3(-765, -2184, 15) 'Airport
    ''' <summary>
    ''' fix32 at (-900, -2365, 14) and fix71 at (-902, -2368, 14) are 2 units apart in X and 3 in Y.
    ''' fix33 and fix72 differ by 1 in X and 1 in Y, so these later numbers almost repeat earlier
    ''' positions.
    ''' </summary>
    Dim fix32 As New Vector3(-900, -2365, 14) 'Airport
    Dim fix33 As New Vector3(-982, -2427, 13) 'Airport
    Dim fix34 As New Vector3(-1770, -447, 41) 'Lost Waffle
    ''' <summary>
    ''' fix35 at (1202, -1898) and fix36 at (1132, -1899) share a height of 36 and differ by 1 in Y.
    ''' fix35 holds the largest X of all the repair points.
    ''' </summary>
    Dim fix35 As New Vector3(1202, -1898, 36) 'Cypress
    Dim fix36 As New Vector3(1132, -1899, 36) 'Cypress
    Dim fix37 As New Vector3(1056, -2165, 31) 'Strawberry
    ''' <summary>
    ''' fix38 at (-813, -136) and fix39 at (-779, -83) share a height of 37 and are 34 units apart
    ''' in X and 53 in Y. fix38 is 1 in X and 48 in Y from the stop RockfordHillsMiddle2 at (-812,
    ''' -88).
    ''' </summary>
    Dim fix38 As New Vector3(-813, -136, 37) 'Family
    Dim fix39 As New Vector3(-779, -83, 37) 'Vespucci
    Dim fix40 As New Vector3(-535, -1942, 17) 'Stab City
    Dim fix41 As New Vector3(219, -2051, 17) 'Strawberry
    ''' <summary>
    ''' fix42 at (858, 243, 83) and fix43 at (912, 471, 120) are 54 units apart in X, 228 in Y and
    ''' 37 in height.
    ''' </summary>
    Dim fix42 As New Vector3(858, 243, 83) 'Paleto
    Dim fix43 As New Vector3(912, 471, 120) 'Paleto
    ''' <summary>
    ''' fix45 at (-1524, -294, 48) and fix46 at (-1489, -263, 50) are 35 units apart in X and 31 in
    ''' Y.
    ''' </summary>
    Dim fix44 As New Vector3(-1872, -237, 38) 'Banham
    Dim fix45 As New Vector3(-1524, -294, 48) 'Vespucci
    Dim fix46 As New Vector3(-1489, -263, 50) 'Family
    ''' <summary>
    ''' fix47 at (-1021, -240) and fix48 at (-1050, -277) share a height of 37 and are 29 apart in X
    ''' and 37 in Y. fix48 is 10 in X and 22 in Y from LifeInvaderSouth2 at (-1040, -299).
    ''' </summary>
    Dim fix47 As New Vector3(-1021, -240, 37) 'West Rockford
    Dim fix48 As New Vector3(-1050, -277, 37) 'West Rockford
    ''' <summary>
    ''' fix17, fix49 and fix74 all have X between 207 and 226 and Y between -1156 and -1271, each at
    ''' height 29.
    ''' </summary>
    Dim fix49 As New Vector3(219, -1223, 29) 'Innocence
    ''' <summary>
    ''' fix50 at (223, -1427) and fix53 at (180, -1402) are 43 units apart in X and 25 in Y.
    ''' </summary>
    Dim fix50 As New Vector3(223, -1427, 29) 'Grove
    ''' <summary>
    ''' fix51 at (408, -848, 29) is 39 units in X and 4 in Y from the stop TheAngels1 at (369, -844,
    ''' 29).
    ''' </summary>
    Dim fix51 As New Vector3(408, -848, 29) 'Kloden
    Dim fix52 As New Vector3(-1729, -564, 37) 'Hayes
    Dim fix53 As New Vector3(180, -1402, 29) 'Raton
    ''' <summary>
    ''' fix54 at (120, 354, 112) and fix55 at (184, 423, 118) are 64 units apart in X and 69 in Y.
    ''' </summary>
    Dim fix54 As New Vector3(120, 354, 112) 'Heat
    Dim fix55 As New Vector3(184, 423, 118) 'Vinewood
    Dim fix56 As New Vector3(-567, -1220, 16) 'Family
    ''' <summary>
    ''' fix57 at (-478, -660, 32) is 30 units in X and 6 in Y from SnrBuns2 at (-508, -666). fix58
    ''' at (-490, -579) is 81 greater in Y than fix57 and 7 lower.
    ''' </summary>
    Dim fix57 As New Vector3(-478, -660, 32) 'Vespucci
    Dim fix58 As New Vector3(-490, -579, 25) 'Vespucci
    Dim fix59 As New Vector3(-747, -605, 30) 'SantoPrani
    ''' <summary>
    ''' fix60, fix61 and fix69 have heights of 201, 209 and 196. The lowest of these is still 44
    ''' above the tallest stop, NorthRockfordDrNorth1 at 152.
    ''' </summary>
    Dim fix60 As New Vector3(402, 919, 201) 'Paleto
    Dim fix61 As New Vector3(314, 964, 209) 'Paleto
    Dim fix62 As New Vector3(-853, -2275, 16) 'Red
    ''' <summary>
    ''' fix63 at (-512, 566, 118) is 54 units in X and 14 in Y from DidionDr1 at (-458, 552).
    ''' </summary>
    Dim fix63 As New Vector3(-512, 566, 118) 'Northern
    ''' <summary>
    ''' fix64, at height 5, is the lowest of the repair points, 2 below fix23 at 7.
    ''' </summary>
    Dim fix64 As New Vector3(-1005, -1592, 5) 'Lost
    Dim fix65 As New Vector3(-690, -1559, 16) 'Lost
    Dim fix66 As New Vector3(-768, -1745, 29) 'Channel
    Dim fix67 As New Vector3(-802, -2221, 17) 'Northern
    Dim fix68 As New Vector3(-721, -1945, 27) 'Lost
    Dim fix69 As New Vector3(364, 877, 196) 'Paleto
    Dim fix70 As New Vector3(-741, -2140, 13) 'Airport
    Dim fix71 As New Vector3(-902, -2368, 14) 'Airport
    Dim fix72 As New Vector3(-983, -2426, 13) 'Airport
    ''' <summary>
    ''' fix73 at (65, -1308, 29) is 4 units in X and 4 in Y from the stop Ferns2 at (61, -1312, 29).
    ''' </summary>
    Dim fix73 As New Vector3(65, -1308, 29) 'Pride and Joy
    Dim fix74 As New Vector3(226, -1271, 29) 'Grove
    ''' <summary>
    ''' fix76 at (254, -2103, 17) is 10 units in X and 16 in Y from DutchLondonSt2 at (264, -2119,
    ''' 16).
    ''' </summary>
    Dim fix75 As New Vector3(414, -1944, 24) 'Carson
    Dim fix76 As New Vector3(254, -2103, 17) 'Strawberry
    ''' <summary>
    ''' fix77 at (461, -2089) is 21 units in X and 61 in Y from DavisElectricals2 at (440, -2028).
    ''' </summary>
    Dim fix77 As New Vector3(461, -2089, 22) 'Davis
    ''' <summary>
    ''' fix78 and fix79 are the only repair points near the FortZancudo stops. fix78 at (-2331,
    ''' 3438) is 24 units in X and 6 in Y from FortZancudo1 at (-2355, 3432). Every other repair
    ''' point has a Y of 974 or less.
    ''' </summary>
    Dim fix78 As New Vector3(-2331, 3438, 30) 'Fort Zancudo
    ''' <summary>
    ''' fix79 at (-2333, 3405) is 2 units in X and 33 in Y from fix78. It is 30 in X and 24 in Y
    ''' from FortZancudo2 at (-2363, 3429).
    ''' </summary>
    Dim fix79 As New Vector3(-2333, 3405, 30) 'Fort Zancudo
    ''' <summary>
    ''' fix80 at (-1083, -588) and fix81 at (-1063, -643) share a height of 19 and are 20 units
    ''' apart in X and 55 in Y.
    ''' </summary>
    Dim fix80 As New Vector3(-1083, -588, 19) 'SongSin
    Dim fix81 As New Vector3(-1063, -643, 19) 'Kangs 1
    Dim fix82 As New Vector3(-401, -1394, 29) 'LSIA
    Dim fix83 As New Vector3(-593, -559, 35) 'Arcadius
    ''' <summary>
    ''' fix84 at (-1523, -805, 14) and fix85 at (-1478, -812, 16) are 45 units apart in X and 7 in
    ''' Y.
    ''' </summary>
    Dim fix84 As New Vector3(-1523, -805, 14) 'Kangs 2
    Dim fix85 As New Vector3(-1478, -812, 16) 'Los Santos Customs Police
    '#########################################################
    ' general counters
    Dim Timer As Integer = 0
    ''' <summary>
    ''' Three of the four driving styles start at 427 and DrivingStyleNearWait starts at 259. They
    ''' are separate fields, so changing one starting value leaves the other three as they are.
    ''' </summary>
    Dim DrivingStyle As Integer = 427
    Dim DrivingStyleNear As Integer = 427
    Dim DrivingStyleNearWait As Integer = 259
    Dim DrivingStyleForFix As Integer = 427
    ''' <summary>
    ''' Speed starts at 30, 7.5 times SpeedNear at 4. RefreshTime also starts at 30, but it is a
    ''' separate field.
    ''' </summary>
    Dim Speed As Integer = 30
    Dim SpeedNear As Integer = 4
    ''' <summary>
    ''' Radius and RadiusForFix both start at 2, one sixth of the 12 that EnterRadius and
    ''' DisplayRadius start with.
    ''' </summary>
    Dim Radius As Integer = 2
    Dim RadiusForFix As Integer = 2
    ''' <summary>
    ''' PersistentDistance starts 100 above VisionDistance, at 350 against 250. Keep that order in
    ''' mind if either default is changed.
    ''' </summary>
    Dim VisionDistance As Integer = 250
    Dim PersistentDistance As Integer = 350
    ''' <summary>
    ''' EnterRadius and DisplayRadius both start at 12 but are separate fields, so a change to one
    ''' does not carry over to the other.
    ''' </summary>
    Dim EnterRadius As Integer = 12
    ''' <summary>
    ''' Nine Boolean settings run from WorkTimes to EnableToggleModKey. DeleteUnusedBusesEnabled and
    ''' SkipToSpecificStop are the two of them that start True.
    ''' </summary>
    Dim WorkTimes As Boolean = False
    Dim DeleteUnusedBusesEnabled As Boolean = True
    ''' <summary>
    ''' Each custom key has an Enable flag beside it, and each flag starts False. SkipWaitingKey has
    ''' no such flag. Keys is the System.Windows.Forms enumeration, so any member of it is a valid
    ''' default.
    ''' </summary>
    Dim EnableCustomEnterKey As Boolean = False
    ''' <summary>
    ''' The four default keys are E, D, G and F10, so CustomEnterKey, CustomDisplayKey,
    ''' SkipWaitingKey and ToggleModKey start on four different keys.
    ''' </summary>
    Dim CustomEnterKey As Keys = Keys.E
    Dim EnableCustomDisplayKey As Boolean = False
    Dim CustomDisplayKey As Keys = Keys.D
    Dim NextStationTimeOut As Integer = 150
    Dim DefaultDifference As Integer = 3
    Dim BikeInside As Boolean = False
    Dim IsPremuim As Boolean = False
    Dim DisplayRadius As Integer = 12
    ''' <summary>
    ''' DisplayX and DisplayY both start at 13, one more than the 12 held by DisplayRadius just
    ''' above.
    ''' </summary>
    Dim DisplayX As Integer = 13
    Dim DisplayY As Integer = 13
    Dim FeatureBegin As Integer = 50
    Dim WaitTime As Integer = 14
    Dim FarePayed As Boolean = False
    ''' <summary>
    ''' RefreshTime and WaitTime start at 30 and 14, so RefreshTime is 16 larger.
    ''' </summary>
    Dim RefreshTime As Integer = 30
    ''' <summary>
    ''' MaxSpawnedBuses starts at 59. Each per-bus group below holds 57 entries.
    ''' </summary>
    Dim MaxSpawnedBuses As Integer = 59
    Dim SkipWaitingKey As Keys = Keys.G
    Dim SkipToSpecificStop As Boolean = True
    Dim EnableToggleModKey As Boolean = False
    Dim ToggleModKey As Keys = Keys.F10

    ''' <summary>
    ''' Eight per-bus groups begin here: IsStopped, IsTasked, LastTaskedFixIndex, NextStationIndex,
    ''' TimerSet, Intervall, ExitNumber and ClientsEntering. Each lists the same 57 suffixes in the
    ''' same order, from l2n1 to l576n1. The number after l runs from 2 to 576 and the number after n
    ''' runs from 1 to 6. l20 has six entries, l33 has five, and l4, l30, l45 and l204 have up to
    ''' four. A bus added or removed in one group needs the matching change in all eight, so that
    ''' one suffix always names the same bus everywhere.
    ''' </summary>
    Dim IsStoppedl2n1 As Boolean = True
    Dim IsStoppedl2n2 As Boolean = True
    Dim IsStoppedl2n3 As Boolean = True
    ''' <summary>
    ''' Within each group the suffixes are sorted by the number after l and then by n. l2, l4, l60
    ''' and l233 each have n1 to n3.
    ''' </summary>
    Dim IsStoppedl4n1 As Boolean = True
    Dim IsStoppedl4n2 As Boolean = True
    Dim IsStoppedl4n3 As Boolean = True
    Dim IsStoppedl10n1 As Boolean = True
    Dim IsStoppedl10n2 As Boolean = True
    Dim IsStoppedl14n1 As Boolean = True
    Dim IsStoppedl14n2 As Boolean = True
    Dim IsStoppedl16n1 As Boolean = True
    Dim IsStoppedl16n2 As Boolean = True
    Dim IsStoppedl20n1 As Boolean = True
    Dim IsStoppedl20n2 As Boolean = True
    Dim IsStoppedl20n3 As Boolean = True
    Dim IsStoppedl20n4 As Boolean = True
    Dim IsStoppedl20n5 As Boolean = True
    Dim IsStoppedl20n6 As Boolean = True
    ''' <summary>
    ''' l21, l240 and the six numbers l430, l432, l434, l436, l534 and l576 each have only n1, so
    ''' eight of the 24 distinct l numbers hold a single entry.
    ''' </summary>
    Dim IsStoppedl21n1 As Boolean = True
    Dim IsStoppedl30n1 As Boolean = True
    Dim IsStoppedl30n2 As Boolean = True
    Dim IsStoppedl30n3 As Boolean = True
    Dim IsStoppedl30n4 As Boolean = True
    Dim IsStoppedl33n1 As Boolean = True
    Dim IsStoppedl33n2 As Boolean = True
    Dim IsStoppedl33n3 As Boolean = True
    Dim IsStoppedl33n4 As Boolean = True
    Dim IsStoppedl33n5 As Boolean = True
    Dim IsStoppedl45n1 As Boolean = True
    Dim IsStoppedl45n2 As Boolean = True
    Dim IsStoppedl45n3 As Boolean = True
    Dim IsStoppedl45n4 As Boolean = True
    ''' <summary>
    ''' l10, l14, l16, l115, l217, l220 and l250 each have n1 and n2. These seven pairs account for
    ''' 14 of the 57 entries.
    ''' </summary>
    Dim IsStoppedl60n1 As Boolean = True
    Dim IsStoppedl60n2 As Boolean = True
    Dim IsStoppedl60n3 As Boolean = True
    Dim IsStoppedl115n1 As Boolean = True
    Dim IsStoppedl115n2 As Boolean = True
    Dim IsStoppedl204n1 As Boolean = True
    Dim IsStoppedl204n2 As Boolean = True
    Dim IsStoppedl204n3 As Boolean = True
    Dim IsStoppedl204n4 As Boolean = True
    Dim IsStoppedl217n1 As Boolean = True
    Dim IsStoppedl217n2 As Boolean = True
    Dim IsStoppedl220n1 As Boolean = True
    Dim IsStoppedl220n2 As Boolean = True
    Dim IsStoppedl233n1 As Boolean = True
    Dim IsStoppedl233n2 As Boolean = True
    Dim IsStoppedl233n3 As Boolean = True
    Dim IsStoppedl240n1 As Boolean = True
    Dim IsStoppedl250n1 As Boolean = True
    Dim IsStoppedl250n2 As Boolean = True
    Dim IsStoppedl430n1 As Boolean = True
    Dim IsStoppedl432n1 As Boolean = True
    Dim IsStoppedl434n1 As Boolean = True
    Dim IsStoppedl436n1 As Boolean = True
    Dim IsStoppedl534n1 As Boolean = True
    Dim IsStoppedl576n1 As Boolean = True

    ''' <summary>
    ''' Every bus starts untasked while its IsStopped entry starts True, so these two groups begin
    ''' in opposite states for the same suffix.
    ''' </summary>
    Dim IsTaskedl2n1 As Boolean = False
    Dim IsTaskedl2n2 As Boolean = False
    Dim IsTaskedl2n3 As Boolean = False
    Dim IsTaskedl4n1 As Boolean = False
    Dim IsTaskedl4n2 As Boolean = False
    Dim IsTaskedl4n3 As Boolean = False
    Dim IsTaskedl10n1 As Boolean = False
    Dim IsTaskedl10n2 As Boolean = False
    Dim IsTaskedl14n1 As Boolean = False
    Dim IsTaskedl14n2 As Boolean = False
    Dim IsTaskedl16n1 As Boolean = False
    Dim IsTaskedl16n2 As Boolean = False
    Dim IsTaskedl20n1 As Boolean = False
    Dim IsTaskedl20n2 As Boolean = False
    Dim IsTaskedl20n3 As Boolean = False
    Dim IsTaskedl20n4 As Boolean = False
    Dim IsTaskedl20n5 As Boolean = False
    Dim IsTaskedl20n6 As Boolean = False
    Dim IsTaskedl21n1 As Boolean = False
    Dim IsTaskedl30n1 As Boolean = False
    Dim IsTaskedl30n2 As Boolean = False
    Dim IsTaskedl30n3 As Boolean = False
    Dim IsTaskedl30n4 As Boolean = False
    Dim IsTaskedl33n1 As Boolean = False
    Dim IsTaskedl33n2 As Boolean = False
    Dim IsTaskedl33n3 As Boolean = False
    Dim IsTaskedl33n4 As Boolean = False
    Dim IsTaskedl33n5 As Boolean = False
    Dim IsTaskedl45n1 As Boolean = False
    Dim IsTaskedl45n2 As Boolean = False
    Dim IsTaskedl45n3 As Boolean = False
    Dim IsTaskedl45n4 As Boolean = False
    Dim IsTaskedl60n1 As Boolean = False
    Dim IsTaskedl60n2 As Boolean = False
    Dim IsTaskedl60n3 As Boolean = False
    Dim IsTaskedl115n1 As Boolean = False
    Dim IsTaskedl115n2 As Boolean = False
    Dim IsTaskedl204n1 As Boolean = False
    Dim IsTaskedl204n2 As Boolean = False
    Dim IsTaskedl204n3 As Boolean = False
    Dim IsTaskedl204n4 As Boolean = False
    Dim IsTaskedl217n1 As Boolean = False
    Dim IsTaskedl217n2 As Boolean = False
    Dim IsTaskedl220n1 As Boolean = False
    Dim IsTaskedl220n2 As Boolean = False
    Dim IsTaskedl233n1 As Boolean = False
    Dim IsTaskedl233n2 As Boolean = False
    Dim IsTaskedl233n3 As Boolean = False
    Dim IsTaskedl240n1 As Boolean = False
    Dim IsTaskedl250n1 As Boolean = False
    Dim IsTaskedl250n2 As Boolean = False
    Dim IsTaskedl430n1 As Boolean = False
    Dim IsTaskedl432n1 As Boolean = False
    Dim IsTaskedl434n1 As Boolean = False
    Dim IsTaskedl436n1 As Boolean = False
    Dim IsTaskedl534n1 As Boolean = False
    Dim IsTaskedl576n1 As Boolean = False

    ''' <summary>
    ''' Every bus starts with a LastTaskedFixIndex of 0. That value matches none of the repair-point
    ''' numbers fix1 to fix85 above, so 0 cannot be confused with an actual repair point.
    ''' </summary>
    Dim LastTaskedFixIndexl2n1 As Integer = 0
    Dim LastTaskedFixIndexl2n2 As Integer = 0
    Dim LastTaskedFixIndexl2n3 As Integer = 0
    Dim LastTaskedFixIndexl4n1 As Integer = 0
    Dim LastTaskedFixIndexl4n2 As Integer = 0
    Dim LastTaskedFixIndexl4n3 As Integer = 0
    Dim LastTaskedFixIndexl10n1 As Integer = 0
    Dim LastTaskedFixIndexl10n2 As Integer = 0
    Dim LastTaskedFixIndexl14n1 As Integer = 0
    Dim LastTaskedFixIndexl14n2 As Integer = 0
    Dim LastTaskedFixIndexl16n1 As Integer = 0
    Dim LastTaskedFixIndexl16n2 As Integer = 0
    Dim LastTaskedFixIndexl20n1 As Integer = 0
    Dim LastTaskedFixIndexl20n2 As Integer = 0
    Dim LastTaskedFixIndexl20n3 As Integer = 0
    Dim LastTaskedFixIndexl20n4 As Integer = 0
    Dim LastTaskedFixIndexl20n5 As Integer = 0
    Dim LastTaskedFixIndexl20n6 As Integer = 0
    Dim LastTaskedFixIndexl21n1 As Integer = 0
    Dim LastTaskedFixIndexl30n1 As Integer = 0
    Dim LastTaskedFixIndexl30n2 As Integer = 0
    Dim LastTaskedFixIndexl30n3 As Integer = 0
    Dim LastTaskedFixIndexl30n4 As Integer = 0
    Dim LastTaskedFixIndexl33n1 As Integer = 0
    Dim LastTaskedFixIndexl33n2 As Integer = 0
    Dim LastTaskedFixIndexl33n3 As Integer = 0
    Dim LastTaskedFixIndexl33n4 As Integer = 0
    Dim LastTaskedFixIndexl33n5 As Integer = 0
    Dim LastTaskedFixIndexl45n1 As Integer = 0
    Dim LastTaskedFixIndexl45n2 As Integer = 0
    Dim LastTaskedFixIndexl45n3 As Integer = 0
    Dim LastTaskedFixIndexl45n4 As Integer = 0
    Dim LastTaskedFixIndexl60n1 As Integer = 0
    Dim LastTaskedFixIndexl60n2 As Integer = 0
    Dim LastTaskedFixIndexl60n3 As Integer = 0
    Dim LastTaskedFixIndexl115n1 As Integer = 0
    Dim LastTaskedFixIndexl115n2 As Integer = 0
    Dim LastTaskedFixIndexl204n1 As Integer = 0
    Dim LastTaskedFixIndexl204n2 As Integer = 0
    Dim LastTaskedFixIndexl204n3 As Integer = 0
    Dim LastTaskedFixIndexl204n4 As Integer = 0
    Dim LastTaskedFixIndexl217n1 As Integer = 0
    Dim LastTaskedFixIndexl217n2 As Integer = 0
    Dim LastTaskedFixIndexl220n1 As Integer = 0
    Dim LastTaskedFixIndexl220n2 As Integer = 0
    Dim LastTaskedFixIndexl233n1 As Integer = 0
    Dim LastTaskedFixIndexl233n2 As Integer = 0
    Dim LastTaskedFixIndexl233n3 As Integer = 0
    Dim LastTaskedFixIndexl240n1 As Integer = 0
    Dim LastTaskedFixIndexl250n1 As Integer = 0
    Dim LastTaskedFixIndexl250n2 As Integer = 0
    Dim LastTaskedFixIndexl430n1 As Integer = 0
    Dim LastTaskedFixIndexl432n1 As Integer = 0
    Dim LastTaskedFixIndexl434n1 As Integer = 0
    Dim LastTaskedFixIndexl436n1 As Integer = 0
    Dim LastTaskedFixIndexl534n1 As Integer = 0
    Dim LastTaskedFixIndexl576n1 As Integer = 0


    ''' <summary>
    ''' NextStationIndex, TimerSet, Intervall and ExitNumber all start at 0 for every bus, and
    ''' ClientsEntering starts False for every bus. A fresh script instance therefore holds no
    ''' carried-over progress for any bus.
    ''' </summary>
    Dim NextStationIndexl2n1 As Integer = 0
    Dim NextStationIndexl2n2 As Integer = 0
    Dim NextStationIndexl2n3 As Integer = 0
    Dim NextStationIndexl4n1 As Integer = 0
    Dim NextStationIndexl4n2 As Integer = 0
    Dim NextStationIndexl4n3 As Integer = 0
    Dim NextStationIndexl10n1 As Integer = 0
    Dim NextStationIndexl10n2 As Integer = 0
    Dim NextStationIndexl14n1 As Integer = 0
    Dim NextStationIndexl14n2 As Integer = 0
    Dim NextStationIndexl16n1 As Integer = 0
    Dim NextStationIndexl16n2 As Integer = 0
    Dim NextStationIndexl20n1 As Integer = 0
    Dim NextStationIndexl20n2 As Integer = 0
    Dim NextStationIndexl20n3 As Integer = 0
    Dim NextStationIndexl20n4 As Integer = 0
    Dim NextStationIndexl20n5 As Integer = 0
    Dim NextStationIndexl20n6 As Integer = 0
    Dim NextStationIndexl21n1 As Integer = 0
    Dim NextStationIndexl30n1 As Integer = 0
    Dim NextStationIndexl30n2 As Integer = 0
    Dim NextStationIndexl30n3 As Integer = 0
    Dim NextStationIndexl30n4 As Integer = 0
    Dim NextStationIndexl33n1 As Integer = 0
    Dim NextStationIndexl33n2 As Integer = 0
    Dim NextStationIndexl33n3 As Integer = 0
    Dim NextStationIndexl33n4 As Integer = 0
    Dim NextStationIndexl33n5 As Integer = 0
    Dim NextStationIndexl45n1 As Integer = 0
    Dim NextStationIndexl45n2 As Integer = 0
    Dim NextStationIndexl45n3 As Integer = 0
    Dim NextStationIndexl45n4 As Integer = 0
    Dim NextStationIndexl60n1 As Integer = 0
    Dim NextStationIndexl60n2 As Integer = 0
    Dim NextStationIndexl60n3 As Integer = 0
    Dim NextStationIndexl115n1 As Integer = 0
    Dim NextStationIndexl115n2 As Integer = 0
    Dim NextStationIndexl204n1 As Integer = 0
    Dim NextStationIndexl204n2 As Integer = 0
    Dim NextStationIndexl204n3 As Integer = 0
    Dim NextStationIndexl204n4 As Integer = 0
    Dim NextStationIndexl217n1 As Integer = 0
    Dim NextStationIndexl217n2 As Integer = 0
    Dim NextStationIndexl220n1 As Integer = 0
    Dim NextStationIndexl220n2 As Integer = 0
    Dim NextStationIndexl233n1 As Integer = 0
    Dim NextStationIndexl233n2 As Integer = 0
    Dim NextStationIndexl233n3 As Integer = 0
    Dim NextStationIndexl240n1 As Integer = 0
    Dim NextStationIndexl250n1 As Integer = 0
    Dim NextStationIndexl250n2 As Integer = 0
    Dim NextStationIndexl430n1 As Integer = 0
    Dim NextStationIndexl432n1 As Integer = 0
    Dim NextStationIndexl434n1 As Integer = 0
    Dim NextStationIndexl436n1 As Integer = 0
    Dim NextStationIndexl534n1 As Integer = 0
    Dim NextStationIndexl576n1 As Integer = 0

    ''' <summary>
    ''' TimerSet is one of the five Integer groups, together with LastTaskedFixIndex,
    ''' NextStationIndex, Intervall and ExitNumber. IsStopped, IsTasked and ClientsEntering are the
    ''' three Boolean groups.
    ''' </summary>
    Dim TimerSetl2n1 As Integer = 0
    Dim TimerSetl2n2 As Integer = 0
    Dim TimerSetl2n3 As Integer = 0
    Dim TimerSetl4n1 As Integer = 0
    Dim TimerSetl4n2 As Integer = 0
    Dim TimerSetl4n3 As Integer = 0
    Dim TimerSetl10n1 As Integer = 0
    Dim TimerSetl10n2 As Integer = 0
    Dim TimerSetl14n1 As Integer = 0
    Dim TimerSetl14n2 As Integer = 0
    Dim TimerSetl16n1 As Integer = 0
    Dim TimerSetl16n2 As Integer = 0
    Dim TimerSetl20n1 As Integer = 0
    Dim TimerSetl20n2 As Integer = 0
    Dim TimerSetl20n3 As Integer = 0
    Dim TimerSetl20n4 As Integer = 0
    Dim TimerSetl20n5 As Integer = 0
    Dim TimerSetl20n6 As Integer = 0
    Dim TimerSetl21n1 As Integer = 0
    Dim TimerSetl30n1 As Integer = 0
    Dim TimerSetl30n2 As Integer = 0
    Dim TimerSetl30n3 As Integer = 0
    Dim TimerSetl30n4 As Integer = 0
    Dim TimerSetl33n1 As Integer = 0
    Dim TimerSetl33n2 As Integer = 0
    Dim TimerSetl33n3 As Integer = 0
    Dim TimerSetl33n4 As Integer = 0
    Dim TimerSetl33n5 As Integer = 0
    Dim TimerSetl45n1 As Integer = 0
    Dim TimerSetl45n2 As Integer = 0
    Dim TimerSetl45n3 As Integer = 0
    Dim TimerSetl45n4 As Integer = 0
    Dim TimerSetl60n1 As Integer = 0
    Dim TimerSetl60n2 As Integer = 0
    Dim TimerSetl60n3 As Integer = 0
    Dim TimerSetl115n1 As Integer = 0
    Dim TimerSetl115n2 As Integer = 0
    Dim TimerSetl204n1 As Integer = 0
    Dim TimerSetl204n2 As Integer = 0
    Dim TimerSetl204n3 As Integer = 0
    Dim TimerSetl204n4 As Integer = 0
    Dim TimerSetl217n1 As Integer = 0
    Dim TimerSetl217n2 As Integer = 0
    Dim TimerSetl220n1 As Integer = 0
    Dim TimerSetl220n2 As Integer = 0
    Dim TimerSetl233n1 As Integer = 0
    Dim TimerSetl233n2 As Integer = 0
    Dim TimerSetl233n3 As Integer = 0
    Dim TimerSetl240n1 As Integer = 0
    Dim TimerSetl250n1 As Integer = 0
    Dim TimerSetl250n2 As Integer = 0
    Dim TimerSetl430n1 As Integer = 0
    Dim TimerSetl432n1 As Integer = 0
    Dim TimerSetl434n1 As Integer = 0
    Dim TimerSetl436n1 As Integer = 0
    Dim TimerSetl534n1 As Integer = 0
    Dim TimerSetl576n1 As Integer = 0

    ''' <summary>
    ''' Each name in this group puts the suffix directly after Interva, so Intervall2n1 contains
    ''' l2n1. A text search for a suffix such as l2n1 therefore finds this entry along with the
    ''' matching ones in the other seven groups.
    ''' </summary>
    Dim Intervall2n1 As Integer = 0
    Dim Intervall2n2 As Integer = 0
    Dim Intervall2n3 As Integer = 0
    Dim Intervall4n1 As Integer = 0
    Dim Intervall4n2 As Integer = 0
    Dim Intervall4n3 As Integer = 0
    Dim Intervall10n1 As Integer = 0
    Dim Intervall10n2 As Integer = 0
    Dim Intervall14n1 As Integer = 0
    Dim Intervall14n2 As Integer = 0
    Dim Intervall16n1 As Integer = 0
    Dim Intervall16n2 As Integer = 0
    Dim Intervall20n1 As Integer = 0
    Dim Intervall20n2 As Integer = 0
    Dim Intervall20n3 As Integer = 0
    Dim Intervall20n4 As Integer = 0
    Dim Intervall20n5 As Integer = 0
    Dim Intervall20n6 As Integer = 0
    Dim Intervall21n1 As Integer = 0
    Dim Intervall30n1 As Integer = 0
    Dim Intervall30n2 As Integer = 0
    Dim Intervall30n3 As Integer = 0
    Dim Intervall30n4 As Integer = 0
    Dim Intervall33n1 As Integer = 0
    Dim Intervall33n2 As Integer = 0
    Dim Intervall33n3 As Integer = 0
    Dim Intervall33n4 As Integer = 0
    Dim Intervall33n5 As Integer = 0
    Dim Intervall45n1 As Integer = 0
    Dim Intervall45n2 As Integer = 0
    Dim Intervall45n3 As Integer = 0
    Dim Intervall45n4 As Integer = 0
    Dim Intervall60n1 As Integer = 0
    Dim Intervall60n2 As Integer = 0
    Dim Intervall60n3 As Integer = 0
    Dim Intervall115n1 As Integer = 0
    Dim Intervall115n2 As Integer = 0
    Dim Intervall204n1 As Integer = 0
    Dim Intervall204n2 As Integer = 0
    Dim Intervall204n3 As Integer = 0
    Dim Intervall204n4 As Integer = 0
    Dim Intervall217n1 As Integer = 0
    Dim Intervall217n2 As Integer = 0
    Dim Intervall220n1 As Integer = 0
    Dim Intervall220n2 As Integer = 0
    Dim Intervall233n1 As Integer = 0
    Dim Intervall233n2 As Integer = 0
    Dim Intervall233n3 As Integer = 0
    Dim Intervall240n1 As Integer = 0
    Dim Intervall250n1 As Integer = 0
    Dim Intervall250n2 As Integer = 0
    Dim Intervall430n1 As Integer = 0
    Dim Intervall432n1 As Integer = 0
    Dim Intervall434n1 As Integer = 0
    Dim Intervall436n1 As Integer = 0
    Dim Intervall534n1 As Integer = 0
    Dim Intervall576n1 As Integer = 0

    ''' <summary>
    ''' With 57 entries in each of the eight groups, the per-bus state comes to 8 × 57 = 456 fields.
    ''' </summary>
    Dim ExitNumberl2n1 As Integer = 0
    Dim ExitNumberl2n2 As Integer = 0
    Dim ExitNumberl2n3 As Integer = 0
    Dim ExitNumberl4n1 As Integer = 0
    Dim ExitNumberl4n2 As Integer = 0
    Dim ExitNumberl4n3 As Integer = 0
    Dim ExitNumberl10n1 As Integer = 0
    Dim ExitNumberl10n2 As Integer = 0
    Dim ExitNumberl14n1 As Integer = 0
    Dim ExitNumberl14n2 As Integer = 0
    Dim ExitNumberl16n1 As Integer = 0
    Dim ExitNumberl16n2 As Integer = 0
    Dim ExitNumberl20n1 As Integer = 0
    Dim ExitNumberl20n2 As Integer = 0
    Dim ExitNumberl20n3 As Integer = 0
    Dim ExitNumberl20n4 As Integer = 0
    Dim ExitNumberl20n5 As Integer = 0
    Dim ExitNumberl20n6 As Integer = 0
    Dim ExitNumberl21n1 As Integer = 0
    Dim ExitNumberl30n1 As Integer = 0
    Dim ExitNumberl30n2 As Integer = 0
    Dim ExitNumberl30n3 As Integer = 0
    Dim ExitNumberl30n4 As Integer = 0
    Dim ExitNumberl33n1 As Integer = 0
    Dim ExitNumberl33n2 As Integer = 0
    Dim ExitNumberl33n3 As Integer = 0
    Dim ExitNumberl33n4 As Integer = 0
    Dim ExitNumberl33n5 As Integer = 0
    Dim ExitNumberl45n1 As Integer = 0
    Dim ExitNumberl45n2 As Integer = 0
    Dim ExitNumberl45n3 As Integer = 0
    Dim ExitNumberl45n4 As Integer = 0
    Dim ExitNumberl60n1 As Integer = 0
    Dim ExitNumberl60n2 As Integer = 0
    Dim ExitNumberl60n3 As Integer = 0
    Dim ExitNumberl115n1 As Integer = 0
    Dim ExitNumberl115n2 As Integer = 0
    Dim ExitNumberl204n1 As Integer = 0
    Dim ExitNumberl204n2 As Integer = 0
    Dim ExitNumberl204n3 As Integer = 0
    Dim ExitNumberl204n4 As Integer = 0
    Dim ExitNumberl217n1 As Integer = 0
    Dim ExitNumberl217n2 As Integer = 0
    Dim ExitNumberl220n1 As Integer = 0
    Dim ExitNumberl220n2 As Integer = 0
    Dim ExitNumberl233n1 As Integer = 0
    Dim ExitNumberl233n2 As Integer = 0
    Dim ExitNumberl233n3 As Integer = 0
    Dim ExitNumberl240n1 As Integer = 0
    Dim ExitNumberl250n1 As Integer = 0
    Dim ExitNumberl250n2 As Integer = 0
    Dim ExitNumberl430n1 As Integer = 0
    Dim ExitNumberl432n1 As Integer = 0
    Dim ExitNumberl434n1 As Integer = 0
    Dim ExitNumberl436n1 As Integer = 0
    Dim ExitNumberl534n1 As Integer = 0
    Dim ExitNumberl576n1 As Integer = 0

    ''' <summary>
    ''' ClientsEntering closes the eight groups and, like the others, ends at l576n1. Checking that
    ''' each group ends on that same suffix is a quick way to catch a group that gained or lost an
    ''' entry.
    ''' </summary>
    Dim ClientsEnteringl2n1 As Boolean = False
    Dim ClientsEnteringl2n2 As Boolean = False
    Dim ClientsEnteringl2n3 As Boolean = False
    Dim ClientsEnteringl4n1 As Boolean = False
    Dim ClientsEnteringl4n2 As Boolean = False
    Dim ClientsEnteringl4n3 As Boolean = False
    Dim ClientsEnteringl10n1 As Boolean = False
    Dim ClientsEnteringl10n2 As Boolean = False
    Dim ClientsEnteringl14n1 As Boolean = False
    Dim ClientsEnteringl14n2 As Boolean = False
    Dim ClientsEnteringl16n1 As Boolean = False
    Dim ClientsEnteringl16n2 As Boolean = False
    Dim ClientsEnteringl20n1 As Boolean = False
    Dim ClientsEnteringl20n2 As Boolean = False
    Dim ClientsEnteringl20n3 As Boolean = False
    Dim ClientsEnteringl20n4 As Boolean = False
    Dim ClientsEnteringl20n5 As Boolean = False
    Dim ClientsEnteringl20n6 As Boolean = False
    Dim ClientsEnteringl21n1 As Boolean = False
    Dim ClientsEnteringl30n1 As Boolean = False
    Dim ClientsEnteringl30n2 As Boolean = False
    Dim ClientsEnteringl30n3 As Boolean = False
    Dim ClientsEnteringl30n4 As Boolean = False
    Dim ClientsEnteringl33n1 As Boolean = False
    Dim ClientsEnteringl33n2 As Boolean = False
    Dim ClientsEnteringl33n3 As Boolean = False
    Dim ClientsEnteringl33n4 As Boolean = False
    Dim ClientsEnteringl33n5 As Boolean = False
    Dim ClientsEnteringl45n1 As Boolean = False
    Dim ClientsEnteringl45n2 As Boolean = False
    Dim ClientsEnteringl45n3 As Boolean = False
    Dim ClientsEnteringl45n4 As Boolean = False
    Dim ClientsEnteringl60n1 As Boolean = False
    Dim ClientsEnteringl60n2 As Boolean = False
    Dim ClientsEnteringl60n3 As Boolean = False
    Dim ClientsEnteringl115n1 As Boolean = False
    Dim ClientsEnteringl115n2 As Boolean = False
    Dim ClientsEnteringl204n1 As Boolean = False
    Dim ClientsEnteringl204n2 As Boolean = False
    Dim ClientsEnteringl204n3 As Boolean = False
    Dim ClientsEnteringl204n4 As Boolean = False
    Dim ClientsEnteringl217n1 As Boolean = False
    Dim ClientsEnteringl217n2 As Boolean = False
    Dim ClientsEnteringl220n1 As Boolean = False
    Dim ClientsEnteringl220n2 As Boolean = False
    Dim ClientsEnteringl233n1 As Boolean = False
    Dim ClientsEnteringl233n2 As Boolean = False
    Dim ClientsEnteringl233n3 As Boolean = False
    Dim ClientsEnteringl240n1 As Boolean = False
    Dim ClientsEnteringl250n1 As Boolean = False
    Dim ClientsEnteringl250n2 As Boolean = False
    Dim ClientsEnteringl430n1 As Boolean = False
    Dim ClientsEnteringl432n1 As Boolean = False
    Dim ClientsEnteringl434n1 As Boolean = False
    Dim ClientsEnteringl436n1 As Boolean = False
    Dim ClientsEnteringl534n1 As Boolean = False
    Dim ClientsEnteringl576n1 As Boolean = False

    ''' <summary>
    ''' Of the general state flags, only FollowStationSeriesEnabled starts True. SettingsLoaded,
    ''' BikeAttached, ShowDisplay, ShowSkipWaitingHint, ShowSkipTrackHint, Hinted, ServiceDisabled,
    ''' KeyReady and BusDisplayOn all start False.
    ''' </summary>
    Dim SettingsLoaded As Boolean = False
    ''' <summary>
    ''' BikeAttached is a separate field from the BikeInside setting above, and both start False.
    ''' </summary>
    Dim BikeAttached As Boolean = False
    Dim ShowDisplay As Boolean = False
    Dim ChoosenBus As Integer = 1 'THIS CAN NOT BE 0! 
    ''' <summary>
    ''' NumberOfLinesInStation is one shared field, not one per bus like the groups above.
    ''' </summary>
    Dim NumberOfLinesInStation As Integer = 0
    Dim ShowSkipWaitingHint As Boolean = False
    Dim ShowSkipTrackHint As Boolean = False
    ''' <summary>
    ''' ChoosenStationIndex starts at 0, unlike ChoosenBus just above, which starts at 1.
    ''' </summary>
    Dim ChoosenStationIndex As Integer = 0
    Dim Hinted As Boolean = False
    ''' <summary>
    ''' ZoneX0 to ZoneX4 are evenly spaced 955 apart. They cover 3820 units from -2273 to 1547 in
    ''' four equal bands, for example -2273 + 955 = -1318. Changing one boundary without the others
    ''' breaks the even spacing.
    ''' </summary>
    Dim ZoneX0 As Single = -2273
    Dim ZoneX1 As Single = -1318
    ''' <summary>
    ''' SpanishAve1 at X -317 is 46 above ZoneX2, and LastTrain1 at -377 is 14 below it, so these
    ''' two stops fall in neighbouring X bands.
    ''' </summary>
    Dim ZoneX2 As Single = -363
    ''' <summary>
    ''' LaMesaSouth2 at X 591 is 1 unit below ZoneX3, and LaMesaSouth1 at 596 is 4 above it, so that
    ''' pair straddles this boundary.
    ''' </summary>
    Dim ZoneX3 As Single = 592
    ''' <summary>
    ''' ElRanchoBlvd1 at X 1435 has the largest X of all the stops, 112 below ZoneX4.
    ''' </summary>
    Dim ZoneX4 As Single = 1547
    ''' <summary>
    ''' ZoneY0 to ZoneY4 run downward from 1088 to -3336, a span of 4424 units. The gaps between
    ''' them are 1105, 1107, 1106 and 1106, so these bands are close to even but not exact. Together
    ''' with the X lines they form a grid of 4 by 4 cells.
    ''' </summary>
    Dim ZoneY0 As Single = 1088
    ''' <summary>
    ''' RockfordHills1 at Y -7 is 10 above ZoneY1, and RockfordHills2 at -21 is 4 below it, so that
    ''' pair straddles ZoneY1.
    ''' </summary>
    Dim ZoneY1 As Single = -17
    ''' <summary>
    ''' BSC1 at Y -1138 and TheViceroyHotelSouth2 at -1150 lie 14 and 26 below ZoneY2, in the band
    ''' that ends at ZoneY3.
    ''' </summary>
    Dim ZoneY2 As Single = -1124
    ''' <summary>
    ''' OrchardvilleAve2 at Y -2222 is 8 above ZoneY3, and OrchardvilleAve1 at -2254 is 24 below it,
    ''' so that pair also straddles a boundary.
    ''' </summary>
    Dim ZoneY3 As Single = -2230
    ''' <summary>
    ''' The smallest Y in the listing, JetsamTerminal2's -2967, stays 369 above ZoneY4.
    ''' </summary>
    Dim ZoneY4 As Single = -3336
    Dim ServiceDisabled As Boolean = False
    Dim KeyReady As Boolean = False
    Dim FollowStationSeriesEnabled As Boolean = True
    Dim BusDisplayOn As Boolean = False
    ''' <summary>
    ''' Timer and counts are the only general counters, and both start at 0.
    ''' </summary>
    Dim counts As Integer = 0

    ''' <summary>
    ''' ScriptHookVDotNet creates the script through this public parameterless constructor. The body
    ''' is empty, but the field initializers above still run as part of it, right after the Script
    ''' base constructor. Every field therefore holds its listed starting value once construction
    ''' ends.
    ''' </summary>
    Public Sub New()
    End Sub
End Class
