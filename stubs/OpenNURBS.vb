' Stand-in for the CAD host's geometry SDK (RMA.OpenNURBS): points, translation transforms, bounding
' boxes with OpenNURBS meaning (a new box is empty and a union with it gives the other box) and
' materials. Only the members the plug-in calls; not a geometry kernel.
Imports System.Globalization

Namespace RMA.OpenNURBS

    Public Interface IOn
        Enum object_material_source
            material_from_layer = 0
            material_from_object = 1
        End Enum
    End Interface

    Public Class On3dPoint
        Public x, y, z As Double

        Public Sub New()
        End Sub

        Public Sub New(x As Double, y As Double, z As Double)
            Me.x = x
            Me.y = y
            Me.z = z
        End Sub

        ''' <summary>Reads "x,y,z" as the host's command line writes a point.</summary>
        Public Shared Function Parse(text As String) As On3dPoint
            Dim c = Array.ConvertAll(text.Split(","c), Function(s) Double.Parse(s, CultureInfo.InvariantCulture))
            Return New On3dPoint(c(0), c(1), c(2))
        End Function

        ''' <summary>
        ''' Only the translation kept in the OnXform is added here, whereas OpenNURBS multiplies the
        ''' point through the transform's full 4x4 matrix.
        ''' </summary>
        Public Function Transform(xform As OnXform) As Boolean
            x += xform.m_dx
            y += xform.m_dy
            z += xform.m_dz
            Return True
        End Function

        Public Overrides Function ToString() As String
            Return String.Format(CultureInfo.InvariantCulture, "{0:0.###},{1:0.###},{2:0.###}", x, y, z)
        End Function
    End Class

    ''' <summary>A transform; this host has translations only.</summary>
    Public Class OnXform
        Friend m_dx, m_dy, m_dz As Double

        Public Sub Translation(dx As Double, dy As Double, dz As Double)
            m_dx = dx
            m_dy = dy
            m_dz = dz
        End Sub
    End Class

    Public Class OnBoundingBox
        Public m_min As New On3dPoint(1, 0, 0)
        Public m_max As New On3dPoint(-1, 0, 0)

        Public Sub New()
        End Sub

        ''' <summary>The box spanned by two corners given in any order.</summary>
        Public Sub New(a As On3dPoint, b As On3dPoint)
            m_min = New On3dPoint(Math.Min(a.x, b.x), Math.Min(a.y, b.y), Math.Min(a.z, b.z))
            m_max = New On3dPoint(Math.Max(a.x, b.x), Math.Max(a.y, b.y), Math.Max(a.z, b.z))
        End Sub

        Public Function IsValid() As Boolean
            Return m_min.x <= m_max.x AndAlso m_min.y <= m_max.y AndAlso m_min.z <= m_max.z
        End Function

        Public Function Union(other As OnBoundingBox) As Boolean
            If other.IsValid() Then
                If Not IsValid() Then
                    CopyFrom(other)
                Else
                    CopyFrom(New OnBoundingBox(New On3dPoint(Math.Min(m_min.x, other.m_min.x), Math.Min(m_min.y, other.m_min.y), Math.Min(m_min.z, other.m_min.z)),
                                          New On3dPoint(Math.Max(m_max.x, other.m_max.x), Math.Max(m_max.y, other.m_max.y), Math.Max(m_max.z, other.m_max.z))))
                End If
            End If
            Return IsValid()
        End Function

        Friend Sub CopyFrom(other As OnBoundingBox)
            m_min = New On3dPoint(other.m_min.x, other.m_min.y, other.m_min.z)
            m_max = New On3dPoint(other.m_max.x, other.m_max.y, other.m_max.z)
        End Sub

        Public Function Center() As On3dPoint
            Return New On3dPoint((m_min.x + m_max.x) / 2, (m_min.y + m_max.y) / 2, (m_min.z + m_max.z) / 2)
        End Function

        Public Function Min() As On3dPoint
            Return New On3dPoint(m_min.x, m_min.y, m_min.z)
        End Function

        Public Overrides Function ToString() As String
            Return m_min.ToString() & " - " & m_max.ToString()
        End Function
    End Class

    Public Class OnMaterial
        Public m_material_name As String = ""

        Public Sub New()
        End Sub

        Public Sub New(src As OnMaterial)
            m_material_name = src.m_material_name
        End Sub
    End Class

End Namespace
