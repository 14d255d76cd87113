' Renders one preview per material file. For each .rmtl file in a fixed folder, it assigns that
' material to every active non-light object except infinite-plane block instances. It then renders
' and saves the render window as a JPEG beside the file.
Imports System.Runtime.InteropServices
Imports System.IO
Imports RMA.Rhino
Imports RMA.OpenNURBS 'Rhino geometry objects like points, curves, and surfaces

Public Class TotsMaterials
    Inherits RMA.Rhino.MRhinoScriptCommand

    Public Overrides Function CommandUUID() As System.Guid
        Return New System.Guid("{89f37c76-9e2d-4e3a-95cb-d59061b772ca}")
    End Function

    Public Overrides Function EnglishCommandName() As String
        Return "TotsMaterials"
    End Function

    Public Overrides Function RunCommand(ByVal context As IRhinoCommandContext) As IRhinoCommand.result

        Dim FilesArray As String() = Nothing

        Try
            FilesArray = Directory.GetFiles("C:\Users\Taltezo\Desktop\Materials\", "*.rmtl")
        Catch ex As DirectoryNotFoundException
            RhUtil.RhinoApp().Print(ex.Message & vbCrLf)
            Return IRhinoCommand.result.failure
        End Try

        For Each myfile As String In FilesArray
            Dim myPreview As String = Path.ChangeExtension(myfile, "jpg")

            ' The iterator is rebuilt for every file, so each material pass walks the document's
            ' objects afresh.
            Dim iterator2 As MRhinoObjectIterator = New MRhinoObjectIterator(IRhinoObjectIterator.object_state.normal_or_locked_objects, IRhinoObjectIterator.object_category.active_objects)


            ' Don't search in lights.
            iterator2.IncludeLights(False)

            For Each obj As MRhinoObject In iterator2

                Dim iref2 = MRhinoInstanceObject.ConstCast(obj)
                ' The empty branch skips ground-plane instances, so the floor is left out of every
                ' material pass.
                If iref2 IsNot Nothing AndAlso iref2.InstanceDefinition().m_name.ToString().Contains("brazil$prim$infinite$plane") Then
                Else
                    SetMaterial(myfile, obj)
                End If
            Next


            RhUtil.RhinoApp().RunScript("! _Render")
            ' The preview path is wrapped in quotes so that a path containing spaces reaches the
            ' script as one argument.
            RhUtil.RhinoApp().RunScript("! _-SaveRenderWindowAs """ & myPreview & """", 1)

        Next myfile

        Return IRhinoCommand.result.success

    End Function
End Class
