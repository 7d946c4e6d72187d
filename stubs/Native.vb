' Stand-in for the game and its script host: native calls. Only the calls the script makes are
' known; the world has no road network, so the closest road node is the point itself, heading 0.
Namespace GTA.Native
    Public Enum Hash As ULong
        SET_BLOCKING_OF_NON_TEMPORARY_EVENTS = 1
        SET_PED_FLEE_ATTRIBUTES = 2
        SET_PED_COMBAT_ATTRIBUTES = 3
        GET_CLOSEST_VEHICLE_NODE_WITH_HEADING = 4
    End Enum

    Public Class OutputArgument
        Friend Value As Object

        Public Function GetResult(Of T)() As T
            Return CType(Value, T)
        End Function
    End Class

    Public NotInheritable Class [Function]
        Private Const BeginHelpText As ULong = &H8509B634FBE7DA11UL
        Private Const AddHelpTextComponent As ULong = &H6C188BE134E074AAUL
        Private Const DisplayHelpText As ULong = &H238FFE5C7B0498A6UL
        Private Shared helpBuffer As String = ""

        Public Shared Sub [Call](hash As Hash, ParamArray arguments() As Object)
            Select Case CULng(hash)
                Case BeginHelpText
                    helpBuffer = ""
                Case AddHelpTextComponent
                    helpBuffer &= CStr(arguments(0))
                Case DisplayHelpText
                    UI.HelpText = helpBuffer
                Case Native.Hash.GET_CLOSEST_VEHICLE_NODE_WITH_HEADING
                    DirectCast(arguments(3), OutputArgument).Value = New Vector3(CSng(arguments(0)), CSng(arguments(1)), CSng(arguments(2)))
                    DirectCast(arguments(4), OutputArgument).Value = 0.0F
                Case Else
                    Dim target As Ped = TryCast(arguments(0), Ped)
                    If Entity.Exists(target) Then target.Attributes(hash) = arguments.Skip(1).ToArray()
            End Select
        End Sub
    End Class
End Namespace
