Option Strict Off
Option Explicit On
Imports System.Math
Imports System.io
Module Presets
    ''' <summary>
    ''' Shared license flag. Init sets it True only when the license validates and no activation is
    ''' pending, and clears it again if the RhinoGold user folder registry value is missing.
    ''' RunCommand refuses to run while it is False.
    ''' </summary>
    Public isLicenseOK As Boolean = False

    Public Structure n
        Public id As String
        Public value As Object

        Public Sub New(ByVal i As String, ByVal v As Object)
            id = i
            value = v
        End Sub
    End Structure

    ''' <summary>
    ''' Pushes a fixed set of Brazil render settings, then the given output size, through the brazil
    ''' and rs objects that RunCommand assigns. RunCommand must therefore have succeeded before this
    ''' is called, and the result is always True.
    ''' </summary>
    Public Function SetPreset(ByVal width As Integer, ByVal height As Integer) As Boolean
        Dim Reflection, Refraction, Total As Object
        Dim typeGI As Object
        Dim GI, Caustics As Object
        Dim DefaultLighting As Object
        Dim SkyLight, IsGI As Object
        Dim SkyMult As Object
        Dim RayCache, Mode, Samples As Object
        Dim BGMult As Object
        Dim aspectRatio As Double
        Dim UseSafeFrame As Object
        Dim formato As Object
        Dim Vwidth, VHeight, ImageAspect, AsLocked, Aspectpixel, AspectAperture As Object
        Dim GIQMc As Object
        Dim BOUNCES As Object

        ' Each call hands a parameter path and a preset value to the Brazil plug-in object; none
        ' of these values depend on width or height.
        Reflection = brazil.DocumentParameter("renderer/ray-server/depth-control/reflected", 2)
        Refraction = brazil.DocumentParameter("renderer/ray-server/depth-control/refracted", 4)
        Total = brazil.DocumentParameter("renderer/ray-server/depth-control/total", 6)
        typeGI = brazil.DocumentParameter("renderer/photon-map/type", "caustics") 'temporal
        GI = brazil.DocumentParameter("renderer/photon-map/gi/on", True)
        Caustics = brazil.DocumentParameter("renderer/photon-map/caustic/on", True)
        DefaultLighting = brazil.DocumentParameter("renderer/luma-server/general/default-lighting", False)
        SkyLight = brazil.DocumentParameter("renderer/luma-server/direct-illumination/sky-light", True)
        IsGI = brazil.DocumentParameter("renderer/luma-server/global-illumination/on", True)
        GIQMc = brazil.DocumentParameter("renderer/luma-server/global-illumination/qmc-sampler/sample-rate", 10)
        BOUNCES = brazil.DocumentParameter("renderer/luma-server/global-illumination/qmc-sampler/bounces", 2)
        SkyMult = brazil.DocumentParameter("renderer/luma-server/sky-light/multiplier", 0.8)
        RayCache = brazil.DocumentParameter("renderer/render-cache/irradiance/general/on", True)
        Mode = brazil.DocumentParameter("renderer/render-cache/irradiance/auto-occlusion-regathering/mode", "auto-occlusion")
        Samples = brazil.DocumentParameter("renderer/render-cache/irradiance/resample-filtering/samples", 64)
        BGMult = brazil.DocumentParameter("renderer/environment/bg-mult", 1)

        ' Redraw stays off while the resolution and safe frame change, and is switched back on
        ' once both are done.
        rs.EnableRedraw(False)
        ' Integer operands with / give a Double, so 800 and 600 give about 1.333; a height of zero
        ' gives infinity or NaN rather than an exception.
        aspectRatio = width / height

        UseSafeFrame = brazil.DocumentParameter("common/output-size/viewport", False)
        formato = brazil.DocumentParameter("common/output-size/format", "custom")

        ' The resolution goes to RhinoScript as a two-element array, width first.
        Dim resolucio As Object() = {width, height}
        rs.RenderResolution(resolucio)

        ' Hiding and then showing the safe frame leaves it visible after the resolution change.
        rs.Command("! _-RenderSafeFrameOptions _Visible=_Off _Enter", 0)
        rs.Command("! _-RenderSafeFrameOptions _Visible=_On _Enter", 0)
        rs.EnableRedraw(True)

        ' The output-size group repeats the width, height and computed aspect, with the aspect
        ' unlocked, a pixel aspect of 1.0 and an aperture width of 24.
        Vwidth = brazil.DocumentParameter("common/output-size/width", width)
        VHeight = brazil.DocumentParameter("common/output-size/height", height)
        ImageAspect = brazil.DocumentParameter("common/output-size/image-aspect", aspectRatio)
        AsLocked = brazil.DocumentParameter("common/output-size/image-aspect-locked", False)
        Aspectpixel = brazil.DocumentParameter("common/output-size/pixel-aspect", 1.0)
        AspectAperture = brazil.DocumentParameter("common/output-size/aperture-width", 24)

        Return True
    End Function
End Module
