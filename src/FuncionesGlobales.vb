' Shared module-level state and helpers for a Rhino plug-in that applies render materials and
' environments. Global fields hold install paths, the current family and material names, and
' late-bound scripting objects that the other functions read, so those fields must be filled
' before the functions run. Material and environment files are written from embedded resources
' when missing, then loaded through rdk and either linked into the active document's material
' table or made the current environment. Registry helpers read per-user settings, and the is64
' flag chooses which registry view they use.
Imports System
Imports System.IO
Imports System.Drawing.Color
Imports RMA.Rhino
Imports RMA.OpenNURBS
Imports System.Runtime.InteropServices
Module FuncionesGlobales

    Public m_MustBeActivated As Boolean
    Public m_LicenseIsCorrect As Boolean
    Public myDrop As ClassDrop
    Public rs As RhinoScript4.IRhinoScript
    Public myCurrentGPMfilename As String
    Public myCurrentMatFilename As String
    Public isCopyingMaterialsNow As Boolean = False
    ''' <summary>
    ''' Read by LeerRegistro to pick the registry path; it stays False unless something assigns it,
    ''' for example from is64bits.
    ''' </summary>
    Public is64 As Boolean = False
    Public licenseOK As Boolean = False
    Public IsError As Boolean = False
    Public m_installationPath As String = Nothing
    Public m_userfolder As String = Nothing
    Public m_GroundPlanePath As String = Nothing
    Public m_EnvironmentPath As String = Nothing
    Public m_MaterialPath As String = Nothing
    Public PlugInPath As String = Nothing
    ''' <summary>
    ''' Assigning Nothing to a Boolean gives False.
    ''' </summary>
    Public m_shaexecutat As Boolean = Nothing
    Public m_GPFamily As String = Nothing
    Public m_GPCurrentMaterialName As String = Nothing
    Public m_MatFamily As String = Nothing
    Public m_MatCurrentMaterialName As String = Nothing

    ''' <summary>
    ''' rdk and brazil are declared without a type, so every call on them is late-bound and throws
    ''' at run time while they are still Nothing; they must be set before ContentInstanceName,
    ''' SetMaterial, Render or setEnviromentbyFile runs.
    ''' </summary>
    Public rdk = Nothing
    Public brazil = Nothing

    ''' <summary>
    ''' Returns True only if the Wow6432Node McNeel key opens under LocalMachine, which is taken as
    ''' the sign of a 64-bit system; the key is opened read-only and closed at once.
    ''' </summary>
    Public Function is64bits() As Boolean

        Dim Path As String = "Software\\Wow6432Node\\McNeel"
        Dim MMRegistry As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(Path, False)
        If MMRegistry Is Nothing = False Then
            MMRegistry.Close()
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Reads one named value from the per-user product key and returns it as text, or Nothing when
    ''' the key or value is absent or empty.
    ''' </summary>
    Public Function LeerRegistro(ByVal clave As String) As String

        Dim code As String = Nothing
        Dim Path As String
        If is64 Then
            Path = "Software\\Wow6432Node\\IXVANOR Solutions\\RhinoGold\\2.0"
        Else
            Path = "Software\\IXVANOR Solutions\\RhinoGold\\2.0"
        End If

        ' The key is opened with write access even though only a read follows.
        Dim MMRegistry As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Path, True)
        If Not MMRegistry Is Nothing Then

            ' String.Format turns a missing value (Nothing) into an empty string, so the Is
            ' Nothing test below never fires and the empty-string test is what maps a missing
            ' value back to Nothing.
            code = String.Format("{0}", MMRegistry.GetValue(clave))
            If code Is Nothing Or code = "" Then code = Nothing
        End If
        If Not MMRegistry Is Nothing Then MMRegistry.Close()


        Return code
    End Function

    ''' <summary>
    ''' Asks rdk for the display name of a content instance; if rdk returns Nothing, ToString
    ''' throws.
    ''' </summary>
    Public Function ContentInstanceName(ByVal strContentInstanceID As String) As String

        Return rdk.ContentInstanceName(strContentInstanceID).ToString()

    End Function

    ''' <summary>
    ''' The material argument serves both as the file path to load and as the name looked up in the
    ''' document's material table. The first call with a given path adds a material named after that
    ''' path; later calls with the same path find it and reuse its index. Returns False only when
    ''' obj is Nothing, otherwise True.
    ''' </summary>
    Public Function SetMaterial(ByVal material As String, ByVal obj As MRhinoObject) As Boolean
        Dim idcontent
        Dim materialRef
        Dim materialIndex As Integer
        Dim matFile As String = material
        If obj Is Nothing Then Return False

        'Obtenir el material amb el nom
        Dim oMatTable As IRhinoMaterialTable
        oMatTable = RhUtil.RhinoApp().ActiveDoc.m_material_table
        materialIndex = oMatTable.FindMaterial(material)
        'Aqui comprobaria si el nom del material esta contenti en el projecte, si no es asi
        'comprobaria si existeix el fitxer, si no existeix el fitxer, el crea
        If materialIndex = -1 Then
            'Comprova que nomes existeix el fitxer
            'Si no exixteix el fitxer, el crea
            If Not File.Exists(matFile) Then
                ' This writes m_MaterialPath + m_MatFamily + separator + m_MatCurrentMaterialName +
                ' ".rmtl" from the globals, not from the material argument, so those globals must
                ' name the same file or the load below gets a path that does not exist.
                CreateMaterialFile(m_MatFamily, m_MatCurrentMaterialName, m_MaterialPath + m_MatFamily + Path.DirectorySeparatorChar)
            End If

            Dim mymaterial As MRhinoMaterialTable = Nothing
            mymaterial = RhUtil.RhinoApp().ActiveDoc.m_material_table

            'crear el meterial brazil
            Dim onMat As New OnMaterial(RhUtil.RhinoApp().AppSettings().DefaultMaterial())
            ' A new entry copied from the application's default material is added first, so it has
            ' an index that the loaded content can be attached to.
            materialIndex = mymaterial.AddMaterial(onMat)

            'REFERENCE
            idcontent = rdk.ContentLoadFromFile(matFile)
            'Posar-li la referencia al material que esta carregant
            materialRef = rdk.SetMaterialInstanceId(idcontent.ToString(), materialIndex)

            'COMPONENT
            Dim oMaterial As IRhinoMaterial = mymaterial(materialIndex)
            Dim onMatCompo As New OnMaterial(oMaterial)
            'Assignar el nom al meterial
            onMatCompo.m_material_name = material
            ' The full path is stored as the material name, which is what lets FindMaterial
            ' recognise this material on the next call.
            RhUtil.RhinoApp().ActiveDoc.m_material_table.ModifyMaterial(onMatCompo, oMaterial.m_material_index, 0)

            'ASSIGN MATERIAL

            Dim on3dmObjectAttributes As New MRhinoObjectAttributes(obj.Attributes())
            on3dmObjectAttributes.m_material_index = materialIndex
            ' With the source set to material_from_object, the object uses its own material index
            ' instead of the one from its layer.
            on3dmObjectAttributes.SetMaterialSource(IOn.object_material_source.material_from_object)
            obj.ModifyAttributes(on3dmObjectAttributes)

        Else
            Dim onExistingObjectAttributes As New MRhinoObjectAttributes(obj.Attributes())
            onExistingObjectAttributes.m_material_index = materialIndex

            onExistingObjectAttributes.SetMaterialSource(IOn.object_material_source.material_from_object)

            obj.ModifyAttributes(onExistingObjectAttributes)
        End If


        Return True

    End Function

    ''' <summary>
    ''' Same behaviour as the object overload, but it first resolves the object by Guid in the
    ''' active document and returns False if no object has that id.
    ''' </summary>
    Public Function SetMaterial(ByVal material As String, ByVal idObj As System.Guid) As Boolean
        Dim idcontent
        Dim materialRef
        Dim materialIndex As Integer
        Dim matFile As String = material
        Dim obj As MRhinoObject = RhUtil.RhinoApp().ActiveDoc.LookupObject(idObj)
        If obj Is Nothing Then Return False

        'Obtenir el material amb el nom
        Dim oMatTable As IRhinoMaterialTable
        oMatTable = RhUtil.RhinoApp().ActiveDoc.m_material_table
        materialIndex = oMatTable.FindMaterial(material)
        'Aqui comprobaria si el nom del material esta contenti en el projecte, si no es asi
        'comprobaria si existeix el fitxer, si no existeix el fitxer, el crea
        If materialIndex = -1 Then
            'Comprova que nomes existeix el fitxer
            'Si no exixteix el fitxer, el crea
            If Not File.Exists(matFile) Then
                ' As in the object overload, the file is created from the global family and name,
                ' not from the material argument.
                CreateMaterialFile(m_MatFamily, m_MatCurrentMaterialName, m_MaterialPath + m_MatFamily + Path.DirectorySeparatorChar)
            End If

            Dim mymaterial As MRhinoMaterialTable = Nothing
            mymaterial = RhUtil.RhinoApp().ActiveDoc.m_material_table

            'crear el meterial brazil
            Dim onMat As New OnMaterial(RhUtil.RhinoApp().AppSettings().DefaultMaterial())
            materialIndex = mymaterial.AddMaterial(onMat)

            'REFERENCE
            idcontent = rdk.ContentLoadFromFile(matFile)
            'Posar-li la referencia al material que esta carregant
            materialRef = rdk.SetMaterialInstanceId(idcontent.ToString(), materialIndex)

            'COMPONENT
            Dim oMaterial As IRhinoMaterial = mymaterial(materialIndex)
            Dim onMatCompo As New OnMaterial(oMaterial)
            'Assignar el nom al meterial
            onMatCompo.m_material_name = material
            RhUtil.RhinoApp().ActiveDoc.m_material_table.ModifyMaterial(onMatCompo, oMaterial.m_material_index, 0)

            'ASSIGN MATERIAL

            Dim on3dmObjectAttributes As New MRhinoObjectAttributes(obj.Attributes())
            on3dmObjectAttributes.m_material_index = materialIndex
            on3dmObjectAttributes.SetMaterialSource(IOn.object_material_source.material_from_object)
            obj.ModifyAttributes(on3dmObjectAttributes)

        Else
            Dim onExistingObjectAttributes As New MRhinoObjectAttributes(obj.Attributes())
            onExistingObjectAttributes.m_material_index = materialIndex

            onExistingObjectAttributes.SetMaterialSource(IOn.object_material_source.material_from_object)

            obj.ModifyAttributes(onExistingObjectAttributes)
        End If


        Return True

    End Function

    ''' <summary>
    ''' Maps quality to sample settings: 0 gives (-1, 0), 1 gives (0, 1), and any other value, such
    ''' as 5 or -3, gives (0, 2). These values are written to the brazil document parameters before
    ''' the render command runs.
    ''' </summary>
    Public Function Render(ByVal quality As Integer) As Boolean
        Dim valueMIN
        Dim valueMAX
        Dim minn As Integer
        Dim maxx As Integer
        Select Case quality
            Case 0 'Preview
                maxx = -1
                minn = 0
            Case 1 'medium
                maxx = 0
                minn = 1
            Case Else 'high
                maxx = 0
                minn = 2

        End Select
        ' maxx is written to min-samples and minn to max-samples.
        valueMIN = brazil.DocumentParameter("renderer/image-sampling/control/min-samples", maxx)
        valueMAX = brazil.DocumentParameter("renderer/image-sampling/control/max-samples", minn)

        ' Runs the render command through the command line; the function returns False on every
        ' path.
        RhUtil.RhinoApp().RunScript("! _Render", 1)
        Return False

    End Function

    ''' <summary>
    ''' Returns False if the file is missing, if rdk fails to load it, or if it cannot be made the
    ''' document's current environment content; returns True only when all three steps give a
    ''' result.
    ''' </summary>
    Public Function setEnviromentbyFile(ByVal fitxer As String) As Boolean
        Dim id
        Dim ref

        If Not File.Exists(fitxer) Then Return False

        id = rdk.ContentLoadFromFile(fitxer)
        If id Is Nothing Then Return False

        ref = rdk.CurrentDocumentContentInstanceId("environment", id.ToString())
        If ref Is Nothing Then Return False


        Return True
    End Function

    ''' <summary>
    ''' Copies an embedded ground-plane resource to disk. With family "Metal Dark" and name
    ''' "Gold-Rose 1", it looks up resource "GroundPlanes_MetalDark_Gold_Rose_1" and writes
    ''' "Gold-Rose 1.rmtl", keeping the unchanged name for the file. A Nothing family returns False,
    ''' and a Nothing name throws.
    ''' </summary>
    Public Function CreateGPMaterialFile(ByVal family As String, ByVal name As String, ByVal pathToCreateFile As String) As Boolean

        If family Is Nothing Then Return False


        Dim data As Byte()
        Dim nameToContruction As String = "GroundPlanes_" + (family.Replace(" ", "")) + "_" + name.Replace(" ", "_").Replace(",", "_").Replace("-", "_")
        Dim rm As New System.Resources.ResourceManager("RhinoGoldRenderStudioBrazil.Materials_GroundPlates", System.Reflection.Assembly.GetExecutingAssembly)
        data = rm.GetObject(nameToContruction)
        If data Is Nothing Then Return False

        ' pathToCreateFile is joined directly to the name, so it must end with a separator;
        ' FileMode.Create overwrites any existing file.
        Dim fs As New FileStream(pathToCreateFile + name + ".rmtl", FileMode.Create)
        fs.Write(data, 0, data.Length)
        fs.Close()
        Return True

    End Function

    ''' <summary>
    ''' Works like CreateGPMaterialFile but uses the Materials_Materials resource set and the
    ''' "Material_" prefix, and also turns parentheses into underscores, so "Silver (Matte)" in
    ''' family "Metal" becomes "Material_Metal_Silver__Matte_".
    ''' </summary>
    Public Function CreateMaterialFile(ByVal family As String, ByVal name As String, ByVal pathToCreateFile As String) As Boolean
        If family Is Nothing Then Return False
        Dim data As Byte()
        Dim match As String = name

        match = match.Replace(" ", "_")
        match = match.Replace(",", "_")
        match = match.Replace("-", "_")
        match = match.Replace("(", "_")
        match = match.Replace(")", "_")
        Dim nameToContruction As String = "Material_" + (family.Replace(" ", "")) + "_" + match

        Dim rm As New System.Resources.ResourceManager("RhinoGoldRenderStudioBrazil.Materials_Materials", System.Reflection.Assembly.GetExecutingAssembly)
        data = rm.GetObject(nameToContruction)
        ' Returns False, without creating a file, when no resource matches the built name.
        If data Is Nothing Then Return False
        Dim fs As New FileStream(pathToCreateFile + name + ".rmtl", FileMode.Create)
        fs.Write(data, 0, data.Length)
        fs.Close()
        Return True
    End Function

    ''' <summary>
    ''' Writes the embedded environment "Environment_" plus the underscored name to name + ".renv".
    ''' It takes no family argument, and a Nothing name throws at the first Replace.
    ''' </summary>
    Public Function CreateEnvFile(ByVal name As String, ByVal pathToCreateFile As String) As Boolean

        Dim data As Byte()

        Dim match As String = name

        match = match.Replace(" ", "_")
        match = match.Replace(",", "_")
        match = match.Replace("-", "_")
        match = match.Replace("(", "_")
        match = match.Replace(")", "_")
        Dim nameToContruction As String = "Environment_" + match

        Dim rm As New System.Resources.ResourceManager("RhinoGoldRenderStudioBrazil.Environment", System.Reflection.Assembly.GetExecutingAssembly)
        data = rm.GetObject(nameToContruction)
        If data Is Nothing Then Return False
        Dim fs As New FileStream(pathToCreateFile + name + ".renv", FileMode.Create)
        fs.Write(data, 0, data.Length)
        fs.Close()
        Return True
    End Function

    ''' <summary>
    ''' Nested holder of string constants; Roof_01 maps to the text "Madera".
    ''' </summary>
    Public Class RGMaterials
        Public Const Roof_01 As String = "Madera"
        Public Const ValueB As String = "Second Value"
        Public Const ValueC As String = "Third Value"
    End Class


End Module
