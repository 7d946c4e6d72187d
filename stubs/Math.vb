' Stand-in for the game's script host library: the vector type the script uses.
Namespace GTA.Math
    Public Structure Vector3
        Public X As Single
        Public Y As Single
        Public Z As Single

        Public Sub New(x As Single, y As Single, z As Single)
            Me.X = x
            Me.Y = y
            Me.Z = z
        End Sub

        Public Function DistanceTo(other As Vector3) As Single
            Return CSng(System.Math.Sqrt((X - other.X) ^ 2 + (Y - other.Y) ^ 2 + (Z - other.Z) ^ 2))
        End Function

        Public Shared Operator +(a As Vector3, b As Vector3) As Vector3
            Return New Vector3(a.X + b.X, a.Y + b.Y, a.Z + b.Z)
        End Operator

        Public Shared Operator -(a As Vector3, b As Vector3) As Vector3
            Return New Vector3(a.X - b.X, a.Y - b.Y, a.Z - b.Z)
        End Operator

        Public Shared Operator *(a As Vector3, f As Single) As Vector3
            Return New Vector3(a.X * f, a.Y * f, a.Z * f)
        End Operator

        Public Shared Operator =(a As Vector3, b As Vector3) As Boolean
            Return a.X = b.X AndAlso a.Y = b.Y AndAlso a.Z = b.Z
        End Operator

        Public Shared Operator <>(a As Vector3, b As Vector3) As Boolean
            Return Not a = b
        End Operator

        ''' <summary>
        ''' Gives three numbers with at most one decimal in the invariant culture, unlike the
        ''' library's "X:… Y:… Z:…" labelled form.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return String.Format(Globalization.CultureInfo.InvariantCulture, "{0:0.#} {1:0.#} {2:0.#}", X, Y, Z)
        End Function
    End Structure
End Namespace
