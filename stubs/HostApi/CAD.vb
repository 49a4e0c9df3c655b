' Stand-in for the host program's API (the real host can't be had here): the drawing, its entities and
' the geometry that the plug-in's result rests on, with only the members that the plug-in calls.
Namespace CamBam.CAD
    Public Enum Units
        Millimeters
        Inches
    End Enum

    Public Class CADFile
        Public DrawingUnits As Units
        Public ActiveLayer As New Layer
        Public Modified As Boolean

        Public Sub Add(entity As Entity)
            ActiveLayer.Entities.Add(entity)
        End Sub
    End Class

    Public Class Layer
        Public Entities As New List(Of Entity)
    End Class

    Public Class Entity
        Public Points As New Point3FArray

        Public Sub GetExtrema(ByRef min As Point3F, ByRef max As Point3F)
            min = New Point3F(Points.Min(Function(p) p.X), Points.Min(Function(p) p.Y), Points.Min(Function(p) p.Z))
            max = New Point3F(Points.Max(Function(p) p.X), Points.Max(Function(p) p.Y), Points.Max(Function(p) p.Z))
        End Sub
    End Class

    Public Class Polyline
        Inherits Entity
        Public Closed As Boolean
    End Class

    Public Class Surface
        Inherits Entity
        Public Faces As TriangleFace() = {}

        ' The highest Z between zStart and zEnd at which the vertical line through (x, y) meets a face,
        ' NaN where it meets none.
        Public Function GetZAtPoint(x As Double, y As Double, zStart As Double, zEnd As Double) As Double
            Dim best = Double.NaN
            For Each f In Faces
                Dim a = Points(f.A), b = Points(f.B), c = Points(f.C)
                Dim d = (b.Y - c.Y) * (a.X - c.X) + (c.X - b.X) * (a.Y - c.Y)
                If Math.Abs(d) < 0.000000001 Then Continue For ' a vertical face
                Dim u = ((b.Y - c.Y) * (x - c.X) + (c.X - b.X) * (y - c.Y)) / d
                Dim v = ((c.Y - a.Y) * (x - c.X) + (a.X - c.X) * (y - c.Y)) / d
                If u < -0.000000001 OrElse v < -0.000000001 OrElse u + v > 1.000000001 Then Continue For
                Dim z = u * a.Z + v * b.Z + (1 - u - v) * c.Z
                If z <= Math.Max(zStart, zEnd) AndAlso z >= Math.Min(zStart, zEnd) AndAlso
                    (Double.IsNaN(best) OrElse z > best) Then best = z
            Next
            Return best
        End Function

        Public Sub ApplyTransformation(m As Matrix4x4F)
            For i = 0 To Points.Count - 1
                Dim p = Points(i)
                Points(i) = New Point3F(m.M(0, 0) * p.X + m.M(0, 1) * p.Y + m.M(0, 2) * p.Z + m.M(0, 3),
                                        m.M(1, 0) * p.X + m.M(1, 1) * p.Y + m.M(1, 2) * p.Z + m.M(1, 3),
                                        m.M(2, 0) * p.X + m.M(2, 1) * p.Y + m.M(2, 2) * p.Z + m.M(2, 3))
            Next
        End Sub

        Public Sub InvertFaces()
            For i = 0 To Faces.Length - 1
                Dim b = Faces(i).B
                Faces(i).B = Faces(i).C
                Faces(i).C = b
            Next
        End Sub
    End Class

    Public Class PointList
        Public Points As New Point3FArray

        Public Sub Add(x As Double, y As Double, z As Double)
            Points.Add(New Point3F(x, y, z))
        End Sub

        Public Function ToPolyline() As Polyline
            Dim pl As New Polyline
            pl.Points.AddRange(Points)
            Return pl
        End Function

        Public Sub CloneFrom(other As PointList)
            Points.Clear()
            Points.AddRange(other.Points)
        End Sub
    End Class

    Public Class SurfaceUtils
        ' The surfaces selected in the active view become one surface, points that round to the same
        ' multiples of the tolerance merged; it replaces them in the drawing and is selected.
        Public Shared Sub JoinSurfaces(tolerance As Double)
            Dim view = UI.CamBamUI.MainUI.ActiveView, joined As New Surface, faces As New List(Of TriangleFace)
            Dim merged As New Dictionary(Of Tuple(Of Double, Double, Double), Integer)
            For Each s In view.SelectedEntities.OfType(Of Surface)()
                Dim index(s.Points.Count - 1) As Integer
                For i = 0 To s.Points.Count - 1
                    Dim q = s.Points(i), key = Tuple.Create(Math.Round(q.X / tolerance), Math.Round(q.Y / tolerance), Math.Round(q.Z / tolerance))
                    If Not merged.TryGetValue(key, index(i)) Then
                        index(i) = joined.Points.Count
                        merged.Add(key, index(i))
                        joined.Points.Add(q)
                    End If
                Next
                faces.AddRange(s.Faces.Select(Function(f) New TriangleFace(index(f.A), index(f.B), index(f.C))))
                view.CADFile.ActiveLayer.Entities.Remove(s)
            Next
            joined.Faces = faces.ToArray()
            view.CADFile.Add(joined)
            view.Select({joined})
        End Sub
    End Class
End Namespace

Namespace CamBam.Geom
    Public Structure Point3F
        Public X, Y, Z As Double

        Public Sub New(x As Double, y As Double, z As Double)
            Me.X = x
            Me.Y = y
            Me.Z = z
        End Sub
    End Structure

    Public Class Point3FArray
        Inherits List(Of Point3F)
    End Class

    Public Structure TriangleFace
        Public A, B, C As Integer

        Public Sub New(a As Integer, b As Integer, c As Integer)
            Me.A = a
            Me.B = b
            Me.C = c
        End Sub
    End Structure

    Public Class Matrix4x4F
        Public M(3, 3) As Double

        Public Shared Function RotationY(angle As Double) As Matrix4x4F
            Dim r As New Matrix4x4F
            r.M(0, 0) = Math.Cos(angle) : r.M(0, 2) = Math.Sin(angle)
            r.M(2, 0) = -Math.Sin(angle) : r.M(2, 2) = Math.Cos(angle)
            r.M(1, 1) = 1 : r.M(3, 3) = 1
            Return r
        End Function
    End Class
End Namespace
