' Defines three Rhino commands for a ground-plane material and batch preview rendering.
' RenderStudioSetGroundPlane deletes any existing infinite-plane block instances and measures the
' remaining active non-light objects. It then runs a script that creates a new infinite plane
' under those objects and assigns the material file named by the shared myCurrentGPMfilename to
' it. RenderTotsTerres sets myCurrentGPMfilename to each .rmtl file in a folder, invokes that
' command, and saves a rendered JPEG for each file. RenderStudioSetPresets only forwards fixed
' arguments to Presets.SetPreset.
Imports System.Runtime.InteropServices
Imports System.IO
Imports RMA.Rhino
Imports RMA.OpenNURBS 'Rhino geometry objects like points, curves, and surfaces

Public Class RenderStudioSetGroundPlane
    Inherits RMA.Rhino.MRhinoScriptCommand

    Public Overrides Function CommandUUID() As System.Guid
        Return New System.Guid("{1a58af9c-69af-45bc-8daa-fd9442a397b9}")
    End Function

    Public Overrides Function EnglishCommandName() As String
        Return "RenderStudioSetGroundPlane"
    End Function

    Public Overrides Function RunCommand(ByVal context As IRhinoCommandContext) As IRhinoCommand.result

        ' Redraw stays off through the delete, create and select steps, and every return path
        ' below turns it back on.
        rs.EnableRedraw(False)

        ' The material path must be set before the command runs, for example by RenderTotsTerres;
        ' if it is empty, nothing in the document is touched.
        If String.IsNullOrEmpty(myCurrentGPMfilename) Then
            RhUtil.RhinoApp().Print("Ground Plane Material is not defined!" & vbCrLf)
            rs.EnableRedraw(True)
            Return IRhinoCommand.result.failure
        End If

        'Delete GroundPlane items
        RhUtil.RhinoApp().ActiveDoc().UnselectAll()
        Dim GroundPlanebbox As OnBoundingBox
        Dim strcmdline As String
        Dim objectsCount As Integer
        Dim groundPlaneSize As Double
        '-----------------------
        ' Create an iterator for the objects in the document.
        Dim iterator, iterator2 As MRhinoObjectIterator
        iterator = New MRhinoObjectIterator(IRhinoObjectIterator.object_state.normal_or_locked_objects, IRhinoObjectIterator.object_category.active_objects)

        ' Don't search in lights.
        iterator.IncludeLights(False)

        GroundPlanebbox = New OnBoundingBox()
        objectsCount = 0

        ' Each existing infinite-plane instance is deleted so repeated runs leave a single plane.
        ' Every other object adds to objectsCount and widens GroundPlanebbox with its tight box.
        For Each obj As MRhinoObject In iterator
            Dim iref = MRhinoInstanceObject.ConstCast(obj)
            If iref IsNot Nothing AndAlso iref.InstanceDefinition().m_name.ToString().Contains("brazil$prim$infinite$plane") Then
                Dim rhref As New MRhinoObjRef(obj)
                RhUtil.RhinoApp().ActiveDoc().DeleteObject(rhref)
            Else
                objectsCount = objectsCount + 1
                Dim bbox1 = New OnBoundingBox()
                obj.GetTightBoundingBox(bbox1)
                GroundPlanebbox.Union(bbox1)
            End If
        Next

        ' Both corners start at the box center, dropped to the box's lowest z, so the plane sits
        ' at the bottom of the scene.
        Dim punt3d_1 = GroundPlanebbox.Center()
        Dim punt3d_2 = GroundPlanebbox.Center()
        punt3d_1.z = GroundPlanebbox.Min().z
        punt3d_2.z = GroundPlanebbox.Min().z

        Dim cmpx = Math.Abs(GroundPlanebbox.m_max.x - GroundPlanebbox.m_min.x)
        Dim cmpy = Math.Abs(GroundPlanebbox.m_max.y - GroundPlanebbox.m_min.y)
        ' The larger horizontal extent becomes the half-width of a square. For example, x from 0
        ' to 10, y from 0 to 4 and lowest z 0 give size 10 and center (5,2,0). The corners are
        ' then (-5,-8,0) and (15,12,0).
        If cmpx > cmpy Then
            groundPlaneSize = cmpx
        Else
            groundPlaneSize = cmpy
        End If

        Dim Trans1 = New OnXform()
        Trans1.Translation(-groundPlaneSize, -groundPlaneSize, 0)

        Dim Trans2 = New OnXform()
        Trans2.Translation(groundPlaneSize, groundPlaneSize, 0)
        punt3d_1.Transform(Trans1)
        punt3d_2.Transform(Trans2)

        RhUtil.RhinoApp().ActiveDoc().UnselectAll()

        strcmdline = Nothing

        ' With no counted objects the box stays empty, so a fixed 40-unit square around the origin
        ' is used instead.
        If (objectsCount > 0) Then
            strcmdline = "! _BrazilPlane _infinite=_on {0:f},{1:f},{2:f} {3:f},{4:f},{5:f}"
            strcmdline = String.Format(strcmdline, punt3d_1.x, punt3d_1.y, punt3d_1.z, punt3d_2.x, punt3d_2.y, punt3d_2.z)
        Else
            strcmdline = "! _BrazilPlane _infinite=_on -20,-20,0 20,20,0"
        End If

        'DOCUMENTATION: http://wiki.mcneel.com/dev/sdk/runrhinoscript
        'http://www.rhino3d.com/support/faq/determine-if-user-pressed-escape-inside-runrhinoscript

        If RhUtil.RhinoApp().RunScript(strcmdline, 0) = False Then
            rs.EnableRedraw(True)
            Return IRhinoCommand.result.failure
        End If

        ' Selecting the last created objects lets the next iterator, which is restricted to the
        ' selection, reach what the script just made.
        RhUtil.RhinoApp().RunScript("! _SelLast", 0)

        ' The folder argument is the ground-plane path, the family and a trailing directory
        ' separator joined as plain strings.
        If Not File.Exists(myCurrentGPMfilename) Then
            CreateGPMaterialFile(m_GPFamily, m_GPCurrentMaterialName, m_GroundPlanePath + m_GPFamily + Path.DirectorySeparatorChar)
        End If

        iterator2 = New MRhinoObjectIterator(IRhinoObjectIterator.object_state.normal_or_locked_objects, IRhinoObjectIterator.object_category.active_objects)

        ' Don't search in lights.
        iterator2.IncludeLights(False)

        ' Search only in selected objects.
        iterator2.EnableSelectedFilter(True)

        For Each obj As MRhinoObject In iterator2
            Dim iref2 = MRhinoInstanceObject.ConstCast(obj)
            If iref2 IsNot Nothing AndAlso iref2.InstanceDefinition().m_name.ToString().Contains("brazil$prim$infinite$plane") Then
                SetMaterial(myCurrentGPMfilename, obj)
            End If
        Next

        RhUtil.RhinoApp().ActiveDoc().UnselectAll()
        rs.EnableRedraw(True)

        RhUtil.RhinoApp().Print("Ground Plane Updated" & vbCrLf)
        Return IRhinoCommand.result.success
    End Function
End Class

Public Class RenderStudioSetPresets
    Inherits RMA.Rhino.MRhinoCommand

    Public Overrides Function CommandUUID() As System.Guid
        Return New System.Guid("{5dc0bfc2-54f1-47df-a0eb-3f2019f68014}")
    End Function

    Public Overrides Function EnglishCommandName() As String
        Return "RenderStudioSetPresets"
    End Function

    Public Overrides Function RunCommand(ByVal context As IRhinoCommandContext) As IRhinoCommand.result
        ' Success is returned unconditionally after the call with the fixed arguments 300 and 300.
        Presets.SetPreset(300, 300)
        Return IRhinoCommand.result.success

    End Function


End Class


Public Class RenderTotsTerres
    Inherits RMA.Rhino.MRhinoTestCommand

    Public Overrides Function CommandUUID() As System.Guid
        Return New System.Guid("{a1650c94-6ec6-440b-87ac-5946bb6612ae}")
    End Function

    Public Overrides Function EnglishCommandName() As String
        Return "RenderTotsTerres"
    End Function

    Public Overrides Function RunCommand(ByVal context As IRhinoCommandContext) As IRhinoCommand.result

        Dim FilesArray As String() = Nothing

        ' Only a missing folder is caught; the command then prints the message and fails before
        ' rendering anything.
        Try
            FilesArray = Directory.GetFiles("C:\Users\Taltezo\Desktop\Suelos\", "*.rmtl")
        Catch ex As DirectoryNotFoundException
            RhUtil.RhinoApp().Print(ex.Message & vbCrLf)
            Return IRhinoCommand.result.failure
        End Try

        For Each myfile As String In FilesArray
            ' Only the extension becomes "jpg", so floor.rmtl gives floor.jpg beside it.
            Dim myPreview As String = Path.ChangeExtension(myfile, "jpg")

            ' The global must be set before the ground-plane command runs, because that command
            ' reads it to pick the material.
            myCurrentGPMfilename = myfile
            RhUtil.RhinoApp().RunScript("! _RenderStudioSetGroundPlane")

            RhUtil.RhinoApp().RunScript("! _Render")
            RhUtil.RhinoApp().RunScript("! _-SaveRenderWindowAs """ & myPreview & """", 1)
        Next myfile

        Return IRhinoCommand.result.success

    End Function
End Class
