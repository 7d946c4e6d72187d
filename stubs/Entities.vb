' Stand-in for the game and its script host: the entities of a plain world (vehicles and peds with
' handles, positions, seats and tasks). It lets the script run; it is not the game.
Namespace GTA
    ''' <summary>Model names hash as the game's models do, so Model(VehicleHash.Bus) = "bus".</summary>
    Public Enum VehicleHash
        Bus = -713569950
        Airbus = 1283517198
        Bmx = 1131912276
    End Enum

    Public Enum PedHash
        Pedestrian = -1796821673
    End Enum

    Public Enum VehicleClass
        Other
        Cycles
    End Enum

    ''' <summary>Seats in seat order; Passengers lists occupants in this order.</summary>
    Public Enum VehicleSeat
        Driver = -1
        Passenger
        LeftRear
        RightRear
        ExtraSeat1
        ExtraSeat2
        ExtraSeat3
        ExtraSeat4
        ExtraSeat5
        ExtraSeat6
        ExtraSeat7
        ExtraSeat8
        ExtraSeat9
        ExtraSeat10
        ExtraSeat11
        ExtraSeat12
    End Enum

    Public Enum VehicleDoor
        FrontLeftDoor
        FrontRightDoor
        BackLeftDoor
        BackRightDoor
    End Enum

    Public Enum LeaveVehicleFlags
        WarpOut = 16
    End Enum

    Public Structure Model
        Public ReadOnly Hash As Integer

        Public Sub New(hash As Integer)
            Me.Hash = hash
        End Sub

        Public Sub New(name As String)
            Dim h As ULong = 0
            For Each c As Char In name.ToLowerInvariant()
                h = (h + CULng(AscW(c))) And &HFFFFFFFFUL
                h = (h + (h << 10)) And &HFFFFFFFFUL
                h = h Xor (h >> 6)
            Next
            h = (h + (h << 3)) And &HFFFFFFFFUL
            h = h Xor (h >> 11)
            h = (h + (h << 15)) And &HFFFFFFFFUL
            Hash = CInt(If(h >= &H80000000UL, CLng(h) - &H100000000L, CLng(h)))
        End Sub

        Public Shared Widening Operator CType(hash As VehicleHash) As Model
            Return New Model(CInt(hash))
        End Operator

        Public Shared Widening Operator CType(hash As PedHash) As Model
            Return New Model(CInt(hash))
        End Operator

        Public Shared Widening Operator CType(name As String) As Model
            Return New Model(name)
        End Operator

        Public Shared Operator =(a As Model, b As Model) As Boolean
            Return a.Hash = b.Hash
        End Operator

        Public Shared Operator <>(a As Model, b As Model) As Boolean
            Return a.Hash <> b.Hash
        End Operator

        Friend ReadOnly Property IsBicycle As Boolean
            Get
                Return Hash = VehicleHash.Bmx
            End Get
        End Property

        Public Overrides Function ToString() As String
            If [Enum].IsDefined(GetType(VehicleHash), Hash) Then Return CType(Hash, VehicleHash).ToString().ToLowerInvariant()
            If [Enum].IsDefined(GetType(PedHash), Hash) Then Return CType(Hash, PedHash).ToString().ToLowerInvariant()
            Return Hash.ToString()
        End Function
    End Structure

    ''' <summary>
    ''' An entity of the world. One object stands for one entity, so Is and = agree. An entity that
    ''' is not in the world (handle 0, or deleted) does not exist, and calls on it do nothing.
    ''' </summary>
    Public Class Entity
        Private Shared lastHandle As Integer
        Public ReadOnly Handle As Integer
        Friend Alive As Boolean
        Friend OwnPosition As Vector3
        Friend AttachedTo As Entity
        Friend AttachOffset As Vector3
        Public Property Heading As Single
        Public Property Model As Model
        Public Property IsVisible As Boolean = True
        Public Property Velocity As Vector3

        Friend Sub New(model As Model, position As Vector3, heading As Single, inWorld As Boolean)
            Me.Model = model
            OwnPosition = position
            Me.Heading = heading
            If inWorld Then
                lastHandle += 1
                Handle = lastHandle
                Alive = True
                World.Entities.Add(Me)
            End If
        End Sub

        Public Shared Function Exists(entity As Entity) As Boolean
            Return entity IsNot Nothing AndAlso entity.Alive
        End Function

        Public Shared Operator =(a As Entity, b As Entity) As Boolean
            If a Is Nothing OrElse b Is Nothing Then Return a Is b
            Return a.Handle = b.Handle
        End Operator

        Public Shared Operator <>(a As Entity, b As Entity) As Boolean
            Return Not a = b
        End Operator

        Public Overridable Property Position As Vector3
            Get
                If Exists(AttachedTo) Then Return AttachedTo.Position + Rotate(AttachOffset, AttachedTo.Heading)
                Return OwnPosition
            End Get
            Set(value As Vector3)
                If Alive Then OwnPosition = value
            End Set
        End Property

        ''' <summary>Turns a local offset (X right, Y forward) by a heading in degrees.</summary>
        Friend Shared Function Rotate(offset As Vector3, heading As Single) As Vector3
            Dim h As Double = heading * System.Math.PI / 180
            Return New Vector3(CSng(offset.X * System.Math.Cos(h) - offset.Y * System.Math.Sin(h)),
                               CSng(offset.X * System.Math.Sin(h) + offset.Y * System.Math.Cos(h)), offset.Z)
        End Function

        ''' <summary>
        ''' The bone index and rotation are ignored in this stub, so the entity follows only the
        ''' target's position and heading. The game attaches at the given bone with the given
        ''' rotation.
        ''' </summary>
        Public Sub AttachTo(entity As Entity, boneIndex As Integer, offset As Vector3, rotation As Vector3)
            If Not Alive OrElse Not Exists(entity) Then Return
            AttachedTo = entity
            AttachOffset = offset
        End Sub

        Public Sub Detach()
            If Not Alive Then Return
            OwnPosition = Position
            AttachedTo = Nothing
        End Sub

        ''' <summary>The stand-in world has no clean-up for the game to hand the entity to.</summary>
        Public Sub MarkAsNoLongerNeeded()
        End Sub

        Public Overridable Sub Delete()
            If Not Alive Then Return
            Alive = False
            World.Entities.Remove(Me)
        End Sub
    End Class

    Public Class Vehicle
        Inherits Entity
        Friend ReadOnly Occupants As New SortedDictionary(Of VehicleSeat, Ped)
        Friend ReadOnly OpenDoors As New SortedSet(Of VehicleDoor)
        Public Property Livery As Integer
        Public Property RightIndicatorLightOn As Boolean

        ''' <summary>A vehicle that does not exist, handed back where there is none.</summary>
        Friend Sub New()
            MyBase.New(New Model(0), New Vector3(), 0, False)
        End Sub

        Friend Sub New(model As Model, position As Vector3, heading As Single)
            MyBase.New(model, position, heading, True)
        End Sub

        Public Function IsSeatFree(seat As VehicleSeat) As Boolean
            Return Not Occupants.ContainsKey(seat)
        End Function

        Public Function GetPedOnSeat(seat As VehicleSeat) As Ped
            Dim p As Ped = Nothing
            If Occupants.TryGetValue(seat, p) Then Return p
            Return New Ped()
        End Function

        Public ReadOnly Property Driver As Ped
            Get
                Return GetPedOnSeat(VehicleSeat.Driver)
            End Get
        End Property

        Public ReadOnly Property Passengers As Ped()
            Get
                Return Occupants.Where(Function(o) o.Key <> VehicleSeat.Driver).Select(Function(o) o.Value).ToArray()
            End Get
        End Property

        Public ReadOnly Property PassengerCount As Integer
            Get
                Return Passengers.Length
            End Get
        End Property

        Public ReadOnly Property ClassType As VehicleClass
            Get
                ' Only the Bmx model counts as a bicycle in this stub. The game also reports the
                ' cycles class for its other bicycle models.
                Return If(Model.IsBicycle, VehicleClass.Cycles, VehicleClass.Other)
            End Get
        End Property

        Public Function CreateRandomPedOnSeat(seat As VehicleSeat) As Ped
            If Not Alive OrElse Not IsSeatFree(seat) Then Return New Ped()
            Dim p As Ped = World.CreatePed(PedHash.Pedestrian, Position, Heading)
            p.SetIntoVehicle(Me, seat)
            Return p
        End Function

        ''' <summary>
        ''' The loose and instantly arguments are ignored in this stub. The game uses them to decide
        ''' how the door opens.
        ''' </summary>
        Public Sub OpenDoor(door As VehicleDoor, loose As Boolean, instantly As Boolean)
            If Alive Then OpenDoors.Add(door)
        End Sub

        Public Function IsDoorOpen(door As VehicleDoor) As Boolean
            Return OpenDoors.Contains(door)
        End Function

        ''' <summary>Deleting a vehicle leaves its occupants standing where it was.</summary>
        Public Overrides Sub Delete()
            For Each p As Ped In Occupants.Values.ToArray()
                p.LeaveSeat()
            Next
            MyBase.Delete()
        End Sub
    End Class

    Public Class Ped
        Inherits Entity
        Friend CurrentVehicle As Vehicle
        Friend CurrentSeat As VehicleSeat
        Private lastVehicleEntered As Vehicle
        Friend ReadOnly Attributes As New Dictionary(Of Native.Hash, Object())
        Public ReadOnly Task As Tasks
        Public Property AlwaysKeepTask As Boolean
        Public Property CanBeDraggedOutOfVehicle As Boolean = True

        ''' <summary>A ped that does not exist, handed back where there is none.</summary>
        Friend Sub New()
            MyBase.New(New Model(0), New Vector3(), 0, False)
            Task = New Tasks(Me)
        End Sub

        Friend Sub New(model As Model, position As Vector3, heading As Single)
            MyBase.New(model, position, heading, True)
            Task = New Tasks(Me)
        End Sub

        Public Overrides Property Position As Vector3
            Get
                If CurrentVehicle IsNot Nothing Then Return CurrentVehicle.Position
                Return MyBase.Position
            End Get
            Set(value As Vector3)
                MyBase.Position = value
            End Set
        End Property

        Public Function IsInVehicle() As Boolean
            Return CurrentVehicle IsNot Nothing
        End Function

        Public ReadOnly Property LastVehicle As Vehicle
            Get
                Return If(lastVehicleEntered, New Vehicle())
            End Get
        End Property

        Public ReadOnly Property IsHuman As Boolean
            Get
                ' This stub always returns True. The game gives False for non-human peds such as
                ' animals.
                Return True
            End Get
        End Property

        Public ReadOnly Property IsGettingIntoAVehicle As Boolean
            Get
                Return Task.EnterTarget IsNot Nothing
            End Get
        End Property

        Public Function GetVehicleIsTryingToEnter() As Vehicle
            Return If(Task.EnterTarget, New Vehicle())
        End Function

        ''' <summary>Puts the ped on the seat at once; whoever sat there is put beside the vehicle.</summary>
        Public Sub SetIntoVehicle(vehicle As Vehicle, seat As VehicleSeat)
            If Not Alive OrElse Not Exists(vehicle) Then Return
            Task.EnterTarget = Nothing
            LeaveSeat()
            Dim other As Ped = Nothing
            If vehicle.Occupants.TryGetValue(seat, other) Then other.LeaveSeat()
            vehicle.Occupants(seat) = Me
            CurrentVehicle = vehicle
            CurrentSeat = seat
            lastVehicleEntered = vehicle
            AttachedTo = Nothing
        End Sub

        Friend Sub LeaveSeat()
            If CurrentVehicle Is Nothing Then Return
            CurrentVehicle.Occupants.Remove(CurrentSeat)
            OwnPosition = CurrentVehicle.Position + Rotate(New Vector3(-2.5F, 0, 0), CurrentVehicle.Heading)
            CurrentVehicle = Nothing
        End Sub

        Public Overrides Sub Delete()
            LeaveSeat()
            MyBase.Delete()
        End Sub
    End Class

    ''' <summary>A ped's task. The host carries out DriveTo and EnterVehicle frame by frame.</summary>
    Public Class Tasks
        Public Const WalkSpeed As Single = 1.5F
        Private ReadOnly owner As Ped
        Friend DriveTarget As Vector3?
        Friend DriveRadius As Single
        Friend DriveSpeed As Single
        Friend EnterTarget As Vehicle
        Friend EnterSeat As VehicleSeat
        Friend EnterFramesLeft As Integer
        Friend EnterSpeed As Single

        Friend Sub New(owner As Ped)
            Me.owner = owner
        End Sub

        ''' <summary>
        ''' The vehicle and driving style arguments are ignored in this stub; only the target,
        ''' radius and speed are kept. The game drives the given vehicle in the given style.
        ''' </summary>
        Public Sub DriveTo(vehicle As Vehicle, target As Vector3, radius As Single, speed As Single, drivingstyle As Integer)
            ClearAll()
            DriveTarget = target
            DriveRadius = radius
            DriveSpeed = speed
        End Sub

        ''' <summary>The ped walks to the vehicle and is seated when it gets there (timeout in ms, -1 none).</summary>
        Public Sub EnterVehicle(vehicle As Vehicle, seat As VehicleSeat, Optional timeout As Integer = -1, Optional speed As Single = 1.0F)
            ClearAll()
            If Not Entity.Exists(vehicle) Then Return
            EnterTarget = vehicle
            EnterSeat = seat
            EnterFramesLeft = If(timeout < 0, -1, timeout * 30 \ 1000)
            EnterSpeed = speed
        End Sub

        ''' <summary>
        ''' The flags are ignored in this stub, and the ped leaves its seat at once. The game plays
        ''' the exit unless the WarpOut flag is given.
        ''' </summary>
        Public Sub LeaveVehicle(vehicle As Vehicle, flags As LeaveVehicleFlags)
            ClearAll()
            If owner.CurrentVehicle = vehicle Then owner.LeaveSeat()
        End Sub

        ''' <summary>The stand-in has no renderer, so an animation shows nothing.</summary>
        Public Sub PlayAnimation(animDict As String, animName As String)
        End Sub

        Public Sub ClearAll()
            DriveTarget = Nothing
            EnterTarget = Nothing
        End Sub
    End Class
End Namespace
