' Stand-in for the game and its script host: the world, the game state and the screen. A plain
' world with no roads and no renderer; it lets the script run.
Imports System.Windows.Forms

Namespace GTA
    Public NotInheritable Class World
        Friend Shared ReadOnly Entities As New List(Of Entity)

        ''' <summary>The clock of the world; the host sets it.</summary>
        Public Shared Property CurrentDayTime As TimeSpan = TimeSpan.FromHours(12)

        ''' <summary>
        ''' Always returns a vehicle at once; the real CreateVehicle loads the model first and gives
        ''' null when it cannot.
        ''' </summary>
        Public Shared Function CreateVehicle(model As Model, position As Vector3, Optional heading As Single = 0) As Vehicle
            Return New Vehicle(model, position, heading)
        End Function

        Public Shared Function CreatePed(model As Model, position As Vector3, Optional heading As Single = 0) As Ped
            Return New Ped(model, position, heading)
        End Function

        Public Shared Function GetAllVehicles() As Vehicle()
            Return Entities.OfType(Of Vehicle)().ToArray()
        End Function

        Public Shared Function GetNearbyVehicles(position As Vector3, radius As Single) As Vehicle()
            Return GetAllVehicles().Where(Function(v) v.Position.DistanceTo(position) <= radius).ToArray()
        End Function

        Public Shared Function GetNearbyPeds(position As Vector3, radius As Single) As Ped()
            Return Entities.OfType(Of Ped)().Where(Function(p) p.Position.DistanceTo(position) <= radius).ToArray()
        End Function

        ''' <summary>Moves what the tasks say for one frame (30 frames a second).</summary>
        Friend Shared Sub StepFrame()
            For Each p As Ped In Entities.OfType(Of Ped)().ToArray()
                p.Velocity = New Vector3()
                Dim t As Tasks = p.Task
                Dim v As Vehicle = p.CurrentVehicle
                If t.DriveTarget.HasValue AndAlso v IsNot Nothing AndAlso p.CurrentSeat = VehicleSeat.Driver Then
                    Dim stepped As Vector3 = StepToward(v.Position, t.DriveTarget.Value, t.DriveSpeed, t.DriveRadius)
                    If stepped <> v.Position Then
                        Dim d As Vector3 = stepped - v.Position
                        v.Heading = CSng(System.Math.Atan2(-d.X, d.Y) * 180 / System.Math.PI)
                        v.OwnPosition = stepped
                    End If
                ElseIf t.EnterTarget IsNot Nothing Then
                    Dim target As Vehicle = t.EnterTarget
                    If Not Entity.Exists(target) OrElse t.EnterFramesLeft = 0 Then
                        t.EnterTarget = Nothing
                    ElseIf p.Position.DistanceTo(target.Position) <= 1.0F Then
                        t.EnterTarget = Nothing
                        If target.IsSeatFree(t.EnterSeat) Then p.SetIntoVehicle(target, t.EnterSeat)
                    Else
                        p.LeaveSeat()
                        Dim before As Vector3 = p.Position
                        p.OwnPosition = StepToward(before, target.Position, Tasks.WalkSpeed * t.EnterSpeed, 0)
                        p.Velocity = (p.OwnPosition - before) * 30
                        If t.EnterFramesLeft > 0 Then t.EnterFramesLeft -= 1
                    End If
                End If
            Next
        End Sub

        Private Shared Function StepToward(from As Vector3, target As Vector3, speed As Single, radius As Single) As Vector3
            Dim distance As Single = from.DistanceTo(target)
            If distance <= radius OrElse distance = 0 Then Return from
            Dim length As Single = System.Math.Min(speed / 30.0F, distance)
            Return from + (target - from) * (length / distance)
        End Function
    End Class

    Public Class Player
        Public ReadOnly Property Character As Ped
        ''' <summary>
        ''' Every player starts with 100 here; the real Money reads and writes the game's cash stat.
        ''' </summary>
        Public Property Money As Integer = 100

        Friend Sub New(character As Ped)
            Me.Character = character
        End Sub
    End Class

    ''' <summary>Controls are numbered above the keyboard's key codes, so a Keys value converted to Control stays itself.</summary>
    Public Enum Control
        Enter = 1000
        Context
        MoveUp
        MoveDown
        MoveLeft
        MoveRight
        MoveUpOnly
        MoveDownOnly
        MoveLeftOnly
        MoveRightOnly
        PhoneLeft
        PhoneRight
    End Enum

    Public NotInheritable Class Game
        Public Shared Property Player As Player
        Friend Shared Held As New HashSet(Of Integer)
        Friend Shared HeldBefore As New HashSet(Of Integer)

        ''' <summary>
        ''' The pad index is ignored in this stub; in the game it picks which control set is read.
        ''' </summary>
        Public Shared Function IsControlPressed(index As Integer, control As Control) As Boolean
            Return Held.Contains(control)
        End Function

        Public Shared Function IsControlJustPressed(index As Integer, control As Control) As Boolean
            Return Held.Contains(control) AndAlso Not HeldBefore.Contains(control)
        End Function
    End Class

    Public Enum Font
        ChaletLondon
        Monospace
    End Enum

    ''' <summary>What the script shows; kept for the current frame so the host can print it.</summary>
    Public NotInheritable Class UI
        Friend Shared Subtitle As String = ""
        Friend Shared SubtitleFrames As Integer
        Friend Shared HelpText As String = ""
        Friend Shared ReadOnly Drawn As New List(Of String)

        Public Shared Sub ShowSubtitle(message As String, duration As Integer)
            Subtitle = message
            ' Turns the duration in milliseconds into frames at 30 a second (2500 gives 75)
            ' instead of drawing it as the game does.
            SubtitleFrames = duration * 30 \ 1000
        End Sub
    End Class

    Public Class UIRectangle
        Private ReadOnly position As Point
        Private ReadOnly size As Size

        Public Sub New(position As Point, size As Size, color As Color)
            Me.position = position
            Me.size = size
        End Sub

        Public Sub Draw()
            UI.Drawn.Add(String.Format("[panel {0},{1} {2}x{3}]", position.X, position.Y, size.Width, size.Height))
        End Sub
    End Class

    Public Class UIText
        Private ReadOnly caption As String

        ''' <summary>
        ''' Position, scale, color, font and centering are ignored here, unlike the real UIText,
        ''' which draws with them.
        ''' </summary>
        Public Sub New(caption As String, position As Point, scale As Single, color As Color, font As Font, centered As Boolean)
            Me.caption = caption
        End Sub

        Public Sub Draw()
            UI.Drawn.Add(caption)
        End Sub
    End Class
End Namespace
