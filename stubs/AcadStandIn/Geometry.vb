' STAND-IN for the CAD program's geometry types (see Runtime.vb): a point, and a matrix that only moves.
Namespace Autodesk.AutoCAD.Geometry

    Public Structure Point3d
        Public ReadOnly Property X As Double
        Public ReadOnly Property Y As Double
        Public ReadOnly Property Z As Double

        Public Sub New(ByVal x As Double, ByVal y As Double, ByVal z As Double)
            Me.X = x
            Me.Y = y
            Me.Z = z
        End Sub

        Public Overrides Function ToString() As String
            Return String.Format(Globalization.CultureInfo.InvariantCulture, "({0}, {1}, {2})", X, Y, Z)
        End Function
    End Structure

    ''' <summary>A block's transform: here a displacement by the block's insertion point.</summary>
    Public Structure Matrix3d
        Friend Displacement As Point3d

        Friend Function Apply(ByVal p As Point3d) As Point3d
            Return New Point3d(p.X + Displacement.X, p.Y + Displacement.Y, p.Z + Displacement.Z)
        End Function
    End Structure

End Namespace
