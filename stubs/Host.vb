' Stand-in for the game's script host: starts a script, runs frames (moves what the tasks say,
' then raises Tick), holds controls and keys, raises KeyDown and Aborted, sets the clock and
' tells what a frame showed. The example and the tests drive the script through it.
Imports System.Windows.Forms

Namespace GTA
    Public Class ScriptHost
        Private ReadOnly holds As New Dictionary(Of Integer, Integer)
        Public ReadOnly Property Script As Script
        Public ReadOnly Property Running As Boolean
        Public ReadOnly Property Errors As New List(Of Exception)

        ''' <summary>A new world: noon, the player on foot at the origin, nothing held.</summary>
        Public Sub New()
            World.Entities.Clear()
            World.CurrentDayTime = TimeSpan.FromHours(12)
            Game.Held.Clear()
            Game.HeldBefore.Clear()
            UI.Subtitle = ""
            UI.HelpText = ""
            UI.Drawn.Clear()
            Game.Player = New Player(World.CreatePed(PedHash.Pedestrian, New Vector3()))
        End Sub

        Public Sub Start(script As Script)
            _Script = script
            _Running = True
        End Sub

        Public Sub RunFrame()
            If Not Running Then Return
            Game.HeldBefore = Game.Held
            Game.Held = New HashSet(Of Integer)(holds.Where(Function(h) h.Value > 0).Select(Function(h) h.Key))
            For Each key As Integer In holds.Keys.ToArray()
                holds(key) -= 1
            Next
            If UI.SubtitleFrames > 0 Then UI.SubtitleFrames -= 1 Else UI.Subtitle = ""
            UI.HelpText = ""
            UI.Drawn.Clear()
            World.StepFrame()
            Try
                Script.RaiseTick()
            Catch ex As Exception
                Fail(ex)
            End Try
        End Sub

        Public Sub RunFrames(count As Integer)
            For i As Integer = 1 To count
                RunFrame()
            Next
        End Sub

        ''' <summary>Holds a control, or a key given as Control, for the next frames.</summary>
        Public Sub Hold(control As Control, frames As Integer)
            holds(control) = frames
        End Sub

        Public Sub PressKey(key As Keys)
            If Not Running Then Return
            Try
                Script.RaiseKeyDown(New KeyEventArgs(key))
            Catch ex As Exception
                Fail(ex)
            End Try
        End Sub

        Public Sub Abort()
            If Not Running Then Return
            _Running = False
            Try
                Script.RaiseAborted()
            Catch ex As Exception
                Errors.Add(ex)
                Console.WriteLine("Aborted raised: " & ex.ToString())
            End Try
        End Sub

        Private Sub Fail(ex As Exception)
            Errors.Add(ex)
            Console.WriteLine("Script stopped: " & ex.ToString())
            Abort()
        End Sub

        Public Sub SetTime(hours As Integer, minutes As Integer)
            World.CurrentDayTime = New TimeSpan(hours, minutes, 0)
        End Sub

        Public ReadOnly Property Player As Player
            Get
                Return Game.Player
            End Get
        End Property

        Public Sub PlacePlayer(position As Vector3)
            Player.Character.Task.ClearAll()
            Player.Character.LeaveSeat()
            Player.Character.OwnPosition = position
        End Sub

        Public Function PutPlayerOnBicycle(position As Vector3) As Vehicle
            PlacePlayer(position)
            Dim bike As Vehicle = World.CreateVehicle(VehicleHash.Bmx, position)
            Player.Character.SetIntoVehicle(bike, VehicleSeat.Driver)
            Return bike
        End Function

        Public Sub PlayerLeaveVehicle()
            Player.Character.Task.LeaveVehicle(Player.Character.CurrentVehicle, LeaveVehicleFlags.WarpOut)
        End Sub

        Public Function AddPedestrian(position As Vector3) As Ped
            Return World.CreatePed(PedHash.Pedestrian, position)
        End Function

        Public ReadOnly Property Subtitle As String
            Get
                Return UI.Subtitle
            End Get
        End Property

        Public ReadOnly Property HelpText As String
            Get
                Return UI.HelpText
            End Get
        End Property

        Public ReadOnly Property Drawn As IList(Of String)
            Get
                Return UI.Drawn
            End Get
        End Property
    End Class
End Namespace
