' Stand-in for the host's render kit ("Renderer Development Kit") and for the renderer plug-in
' ("Brazil for Rhino"), the late-bound objects the plug-in gets from GetPlugInObject. Not a
' renderer: they keep content, links and parameters, and the renderer adds its ground plane.
Imports RMA.OpenNURBS
Imports RMA.Rhino

Namespace RhinoHost

    Public Class RenderKit
        ''' <summary>Loaded content by id: its kind and its name, as the file holds them.</summary>
        Public ReadOnly Contents As New Dictionary(Of String, String())
        ''' <summary>The content linked to each document material index.</summary>
        Public ReadOnly MaterialContent As New Dictionary(Of Integer, String)
        Public CurrentEnvironment As String

        ''' <summary>
        ''' Reads a .renv or .rmtl file (first line its kind, second its name) into new content and
        ''' gives its id; Nothing when the file is missing.
        ''' </summary>
        Public Function ContentLoadFromFile(file As String) As Object
            If Not IO.File.Exists(file) Then Return Nothing
            Dim lines = IO.File.ReadAllLines(file)
            Dim id = Guid.NewGuid().ToString()
            Contents(id) = {lines(0).Trim(), lines(1).Trim()}
            Return id
        End Function

        Public Function SetMaterialInstanceId(id As String, materialIndex As Integer) As Object
            If Not Contents.ContainsKey(id) Then Return Nothing
            MaterialContent(materialIndex) = id
            Return True
        End Function

        ''' <summary>Makes the content the document's current one of that kind.</summary>
        Public Function CurrentDocumentContentInstanceId(kind As String, id As String) As Object
            If Not Contents.ContainsKey(id) OrElse Contents(id)(0) <> kind Then Return Nothing
            CurrentEnvironment = id
            Return id
        End Function

        Public Function ContentInstanceName(id As String) As Object
            Return If(Contents.ContainsKey(id), Contents(id)(1), Nothing)
        End Function
    End Class

    Public Class BrazilRenderer
        Public Const InfinitePlane As String = "brazil$prim$infinite$plane"
        Public ReadOnly Parameters As New SortedDictionary(Of String, Object)

        ''' <summary>Sets a document parameter and gives its value.</summary>
        Public Function DocumentParameter(name As String, value As Object) As Object
            Parameters(name) = value
            Return value
        End Function

        ''' <summary>The renderer's <c>_BrazilPlane _infinite=_on p1 p2</c>: a plane over the two corners.</summary>
        Friend Sub AddPlane(doc As MRhinoDoc, args As List(Of String))
            Dim corners = args.Where(Function(a) Not a.StartsWith("_")).Select(AddressOf On3dPoint.Parse).ToList()
            doc.AddObject(New MRhinoInstanceObject(InfinitePlane, New OnBoundingBox(corners(0), corners(1))))
        End Sub
    End Class

End Namespace
