''' <summary>
''' Loads a fixed set of PNG pictures embedded in the assembly and keeps them in public properties,
''' so the rest of the program can share one loaded copy of each instead of reading the resources
''' again. All of them are read once, in the constructor. The material and generic pictures each
''' come in a full-size and a small variant; the overlays come in one size only. The three lookup
''' methods translate between image-name constants declared outside this class, a zero-based generic
''' index and the stored bitmap, choosing the small or full variant by a Boolean flag.
''' GetImage_From_ImageName returns the stored objects themselves rather than copies.
''' </summary>
Public Class CImages
    Implements IDisposable

#Region "Class-Level Variables"
    ''' <summary>
    ''' Starts as New Color, which is Color.Empty, but the constructor replaces it with AliceBlue
    ''' before any caller can read it.
    ''' </summary>
    Private _bgColor As Color = New Color
#End Region

#Region "Properties"
    ''' <summary>
    ''' Plain pass-through to the backing field with no validation, so any Color, including
    ''' Color.Empty, can be stored.
    ''' </summary>
    Public Property BgColor As Color
        Get
            Return _bgColor
        End Get
        Set(value As Color)
            _bgColor = value
        End Set
    End Property


#Region "Graphics - File Blocks"
    ''' <summary>
    ''' Full-size pictures for the standard materials and the eleven generic slots. Each property is
    ''' filled once in the constructor and handed out by GetImage_From_ImageName by reference.
    ''' </summary>
    Public Property Def_SI_Material As Drawing.Bitmap
    Public Property Def_SI_Material_Diff As Drawing.Bitmap
    Public Property Def_Aluminium As Drawing.Bitmap
    Public Property Def_Bronze As Drawing.Bitmap
    Public Property Def_Copper As Drawing.Bitmap
    Public Property Def_Gold As Drawing.Bitmap
    Public Property Def_Lead As Drawing.Bitmap
    Public Property Def_Nickel As Drawing.Bitmap
    Public Property Def_Silver As Drawing.Bitmap
    Public Property Def_Tin As Drawing.Bitmap
    Public Property Def_Titanium As Drawing.Bitmap
    Public Property Generic01 As Drawing.Bitmap
    Public Property Generic02 As Drawing.Bitmap
    Public Property Generic03 As Drawing.Bitmap
    Public Property Generic04 As Drawing.Bitmap
    Public Property Generic05 As Drawing.Bitmap
    Public Property Generic06 As Drawing.Bitmap
    Public Property Generic07 As Drawing.Bitmap
    Public Property Generic08 As Drawing.Bitmap
    Public Property Generic09 As Drawing.Bitmap
    Public Property Generic10 As Drawing.Bitmap
    Public Property Generic11 As Drawing.Bitmap

    ''' <summary>
    ''' Small variants that mirror the full-size list one for one. GetImage_From_ImageName picks
    ''' between a pair such as Def_Gold and Def_Gold_small when its second argument is True.
    ''' </summary>
    Public Property Def_SI_Material_small As Drawing.Bitmap
    Public Property Def_SI_Material_Diff_small As Drawing.Bitmap
    Public Property Def_Aluminium_small As Drawing.Bitmap
    Public Property Def_Bronze_small As Drawing.Bitmap
    Public Property Def_Copper_small As Drawing.Bitmap
    Public Property Def_Gold_small As Drawing.Bitmap
    Public Property Def_Lead_small As Drawing.Bitmap
    Public Property Def_Nickel_small As Drawing.Bitmap
    Public Property Def_Silver_small As Drawing.Bitmap
    Public Property Def_Tin_small As Drawing.Bitmap
    Public Property Def_Titanium_small As Drawing.Bitmap
    Public Property Generic01_small As Drawing.Bitmap
    Public Property Generic02_small As Drawing.Bitmap
    Public Property Generic03_small As Drawing.Bitmap
    Public Property Generic04_small As Drawing.Bitmap
    Public Property Generic05_small As Drawing.Bitmap
    Public Property Generic06_small As Drawing.Bitmap
    Public Property Generic07_small As Drawing.Bitmap
    Public Property Generic08_small As Drawing.Bitmap
    Public Property Generic09_small As Drawing.Bitmap
    Public Property Generic10_small As Drawing.Bitmap
    Public Property Generic11_small As Drawing.Bitmap

    ''' <summary>
    ''' Overlay pictures with no small variant. None of the lookup methods below return them, so
    ''' callers read these properties directly.
    ''' </summary>
    Public Property ParameterOverlay_Normal_Diff As Drawing.Bitmap
    Public Property ParameterOverlay_Normal As Drawing.Bitmap
    Public Property URLOverlay As Drawing.Bitmap

#End Region

#End Region

#Region "Constructors"
    ''' <summary>
    ''' Reads every embedded picture eagerly, so building an instance costs one stream read and
    ''' decode per resource. If any resource is missing, construction fails partway and no usable
    ''' instance is returned.
    ''' </summary>
    Public Sub New()
        ' Set through the property rather than the field, so any logic later added to the setter
        ' also applies to the initial value.
        Me.BgColor = Drawing.Color.AliceBlue

#Region "Graphics - Resource File"
        ' Manifest resource names are the project's root namespace followed by the embedded file
        ' name, so renaming or moving a PNG changes the string the lookup needs.
        ' GetManifestResourceStream returns Nothing for an unknown name, and the Bitmap
        ' constructor then throws instead of yielding an empty image. The stream is not closed
        ' here, which suits GDI+, since it expects the source stream of a stream-based Bitmap to
        ' stay open while that Bitmap is in use.
        Me.Def_SI_Material = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus._si_material.png"))
        Me.Def_SI_Material_Diff = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus._si_material_diff.png"))

        Me.Def_Aluminium = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus._aluminium.png"))
        Me.Def_Bronze = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus._bronze.png"))
        Me.Def_Copper = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus._copper.png"))
        Me.Def_Gold = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus._gold.png"))
        Me.Def_Lead = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus._lead.png"))
        Me.Def_Nickel = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus._nickel.png"))
        Me.Def_Silver = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus._silver.png"))
        Me.Def_Tin = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus._tin.png"))
        Me.Def_Titanium = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus._titanium.png"))

        ' The generic slots are numbered 01 to 11 in the resource names. The lookup methods below
        ' address them with indexes 0 to 10, so resource genericNN corresponds to index NN minus
        ' one.
        Me.Generic01 = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus.generic01.png"))
        Me.Generic02 = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus.generic02.png"))
        Me.Generic03 = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus.generic03.png"))
        Me.Generic04 = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus.generic04.png"))
        Me.Generic05 = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus.generic05.png"))
        Me.Generic06 = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus.generic06.png"))
        Me.Generic07 = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus.generic07.png"))
        Me.Generic08 = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus.generic08.png"))
        Me.Generic09 = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus.generic09.png"))
        Me.Generic10 = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus.generic10.png"))
        Me.Generic11 = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus.generic11.png"))

        ' The small resources follow the same naming as the full ones with "_small" before the
        ' extension. Adding a new picture means adding both resources and both properties to keep
        ' the pairs aligned.
        Me.Def_SI_Material_small = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus._si_material_small.png"))
        Me.Def_SI_Material_Diff_small = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus._si_material_diff_small.png"))

        Me.Def_Aluminium_small = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus._aluminium_small.png"))
        Me.Def_Bronze_small = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus._bronze_small.png"))
        Me.Def_Copper_small = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus._copper_small.png"))
        Me.Def_Gold_small = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus._gold_small.png"))
        Me.Def_Lead_small = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus._lead_small.png"))
        Me.Def_Nickel_small = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus._nickel_small.png"))
        Me.Def_Silver_small = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus._silver_small.png"))
        Me.Def_Tin_small = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus._tin_small.png"))
        Me.Def_Titanium_small = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus._titanium_small.png"))

        Me.Generic01_small = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus.generic01_small.png"))
        Me.Generic02_small = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus.generic02_small.png"))
        Me.Generic03_small = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus.generic03_small.png"))
        Me.Generic04_small = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus.generic04_small.png"))
        Me.Generic05_small = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus.generic05_small.png"))
        Me.Generic06_small = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus.generic06_small.png"))
        Me.Generic07_small = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus.generic07_small.png"))
        Me.Generic08_small = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus.generic08_small.png"))
        Me.Generic09_small = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus.generic09_small.png"))
        Me.Generic10_small = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus.generic10_small.png"))
        Me.Generic11_small = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus.generic11_small.png"))

        ' Note that the full-size overlay property is named Normal while its resource is
        ' parameters_overlay.png. The diff variant adds "_diff" on the resource side only.
        Me.ParameterOverlay_Normal = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus.parameters_overlay.png"))
        Me.ParameterOverlay_Normal_Diff = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus.parameters_overlay_diff.png"))

        Me.URLOverlay = New Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("TRCPlus.url.png"))
#End Region

    End Sub
#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Maps a zero-based generic index to one of the eleven generic name constants, picking the
    ''' small constant when pblnSmallImage is True. For example, index 3 with False yields
    ''' _strGENERIC04_IMAGE_NAME, and with True yields _strGENERIC04_SMALL_IMAGE_NAME.
    ''' </summary>
    Public Function GetGenericImageFileName_From_Index(pintIndex As Integer, pblnSmallImage As Boolean) As String
        ' Starting from an empty string makes that the result for any index outside 0 to 10,
        ' including negative values. Callers must check for it rather than expect an exception.
        Dim strImageFileName As String = ""

        ' Each case is offset by one from the constant's number: case 0 is GENERIC01, and case 10
        ' is GENERIC11.
        Select Case pintIndex
            Case 0
                ' Comparing with False means only an explicit True selects the small name.
                If pblnSmallImage = False Then
                    strImageFileName = _strGENERIC01_IMAGE_NAME
                Else
                    strImageFileName = _strGENERIC01_SMALL_IMAGE_NAME
                End If

            Case 1
                If pblnSmallImage = False Then
                    strImageFileName = _strGENERIC02_IMAGE_NAME
                Else
                    strImageFileName = _strGENERIC02_SMALL_IMAGE_NAME
                End If

            Case 2
                If pblnSmallImage = False Then
                    strImageFileName = _strGENERIC03_IMAGE_NAME
                Else
                    strImageFileName = _strGENERIC03_SMALL_IMAGE_NAME
                End If

            Case 3
                If pblnSmallImage = False Then
                    strImageFileName = _strGENERIC04_IMAGE_NAME
                Else
                    strImageFileName = _strGENERIC04_SMALL_IMAGE_NAME
                End If

            Case 4
                If pblnSmallImage = False Then
                    strImageFileName = _strGENERIC05_IMAGE_NAME
                Else
                    strImageFileName = _strGENERIC05_SMALL_IMAGE_NAME
                End If

            Case 5
                If pblnSmallImage = False Then
                    strImageFileName = _strGENERIC06_IMAGE_NAME
                Else
                    strImageFileName = _strGENERIC06_SMALL_IMAGE_NAME
                End If

            Case 6
                If pblnSmallImage = False Then
                    strImageFileName = _strGENERIC07_IMAGE_NAME
                Else
                    strImageFileName = _strGENERIC07_SMALL_IMAGE_NAME
                End If

            Case 7
                If pblnSmallImage = False Then
                    strImageFileName = _strGENERIC08_IMAGE_NAME
                Else
                    strImageFileName = _strGENERIC08_SMALL_IMAGE_NAME
                End If

            Case 8
                If pblnSmallImage = False Then
                    strImageFileName = _strGENERIC09_IMAGE_NAME
                Else
                    strImageFileName = _strGENERIC09_SMALL_IMAGE_NAME
                End If

            Case 9
                If pblnSmallImage = False Then
                    strImageFileName = _strGENERIC10_IMAGE_NAME
                Else
                    strImageFileName = _strGENERIC10_SMALL_IMAGE_NAME
                End If

            Case 10
                If pblnSmallImage = False Then
                    strImageFileName = _strGENERIC11_IMAGE_NAME
                Else
                    strImageFileName = _strGENERIC11_SMALL_IMAGE_NAME
                End If

        End Select

        ' Returns either a constant's value or the empty string; nothing is trimmed or extended
        ' with a path.
        Return strImageFileName

    End Function

    ''' <summary>
    ''' Reverses GetGenericImageFileName_From_Index for full-size names only. Passing a _SMALL_
    ''' name, or a standard material name, finds no case and yields -1. For any index i from 0 to
    ''' 10, passing GetGenericImageFileName_From_Index(i, False) here gives i back, as long as the
    ''' eleven constants hold distinct values.
    ''' </summary>
    Public Function GetGenericImageIndex_From_ImageName(pstrImageName As String) As Integer
        ' -1 is the not-found result, chosen because it can never be a valid zero-based slot.
        Dim intIndex As Integer = -1

        ' The string match follows the project's Option Compare setting, so under the default
        ' binary compare a name differing only in letter case does not match. A Nothing argument
        ' matches no case and also returns -1.
        Select Case pstrImageName
            Case _strGENERIC01_IMAGE_NAME
                intIndex = 0

            Case _strGENERIC02_IMAGE_NAME
                intIndex = 1

            Case _strGENERIC03_IMAGE_NAME
                intIndex = 2

            Case _strGENERIC04_IMAGE_NAME
                intIndex = 3

            Case _strGENERIC05_IMAGE_NAME
                intIndex = 4

            Case _strGENERIC06_IMAGE_NAME
                intIndex = 5

            Case _strGENERIC07_IMAGE_NAME
                intIndex = 6

            Case _strGENERIC08_IMAGE_NAME
                intIndex = 7

            Case _strGENERIC09_IMAGE_NAME
                intIndex = 8

            Case _strGENERIC10_IMAGE_NAME
                intIndex = 9

            Case _strGENERIC11_IMAGE_NAME
                intIndex = 10

        End Select

        ' Callers that index into a generic list should test for -1 before using the value.
        Return intIndex
    End Function

    ''' <summary>
    ''' Looks up the stored bitmap for a full-size name constant, returning the small twin when
    ''' pblnSmallImage is True. It covers the SI material and diff images, the nine metals and the
    ''' eleven generics, but not the overlays. Always pass the full-size name with the flag; small
    ''' name constants match no case.
    ''' </summary>
    Public Function GetImage_From_ImageName(pstrImageName As String, pblnSmallImage As Boolean) As System.Drawing.Bitmap
        ' Nothing is the result for an unmatched name, so callers must handle a Nothing bitmap
        ' before drawing it.
        Dim bmpImage As System.Drawing.Bitmap = Nothing

        ' Names must match the image name constants, including the leading underscore on the
        ' standard materials and the ".png" extension.
        Select Case pstrImageName
            ' Each case returns a property value directly, so the caller receives the same Bitmap
            ' object held by this instance. Disposing or drawing onto it changes what every later
            ' call returns.
            Case _strSI_MATERIAL_IMAGE_NAME
                If pblnSmallImage = False Then
                    bmpImage = Me.Def_SI_Material
                Else
                    bmpImage = Me.Def_SI_Material_small
                End If

            Case _strSI_MATERIAL_DIFF_IMAGE_NAME
                If pblnSmallImage = False Then
                    bmpImage = Me.Def_SI_Material_Diff
                Else
                    bmpImage = Me.Def_SI_Material_Diff_small
                End If

            Case _strALUMINIUM_IMAGE_NAME
                If pblnSmallImage = False Then
                    bmpImage = Me.Def_Aluminium
                Else
                    bmpImage = Me.Def_Aluminium_small
                End If

            Case _strBRONZE_IMAGE_NAME
                If pblnSmallImage = False Then
                    bmpImage = Me.Def_Bronze
                Else
                    bmpImage = Me.Def_Bronze_small
                End If

            Case _strCOPPER_IMAGE_NAME
                If pblnSmallImage = False Then
                    bmpImage = Me.Def_Copper
                Else
                    bmpImage = Me.Def_Copper_small
                End If

            Case _strGOLD_IMAGE_NAME
                If pblnSmallImage = False Then
                    bmpImage = Me.Def_Gold
                Else
                    bmpImage = Me.Def_Gold_small
                End If

            Case _strLEAD_IMAGE_NAME
                If pblnSmallImage = False Then
                    bmpImage = Me.Def_Lead
                Else
                    bmpImage = Me.Def_Lead_small
                End If

            Case _strNICKEL_IMAGE_NAME
                If pblnSmallImage = False Then
                    bmpImage = Me.Def_Nickel
                Else
                    bmpImage = Me.Def_Nickel_small
                End If

            Case _strSILVER_IMAGE_NAME
                If pblnSmallImage = False Then
                    bmpImage = Me.Def_Silver
                Else
                    bmpImage = Me.Def_Silver_small
                End If

            Case _strTIN_IMAGE_NAME
                If pblnSmallImage = False Then
                    bmpImage = Me.Def_Tin
                Else
                    bmpImage = Me.Def_Tin_small
                End If

            Case _strTITANIUM_IMAGE_NAME
                If pblnSmallImage = False Then
                    bmpImage = Me.Def_Titanium
                Else
                    bmpImage = Me.Def_Titanium_small
                End If

            ' The generic cases use the same name constants as the two index methods above, so an
            ' index can be turned into a bitmap with GetGenericImageFileName_From_Index(i, False)
            ' followed by this method with the desired size flag.
            Case _strGENERIC01_IMAGE_NAME
                If pblnSmallImage = False Then
                    bmpImage = Me.Generic01
                Else
                    bmpImage = Me.Generic01_small
                End If

            Case _strGENERIC02_IMAGE_NAME
                If pblnSmallImage = False Then
                    bmpImage = Me.Generic02
                Else
                    bmpImage = Me.Generic02_small
                End If

            Case _strGENERIC03_IMAGE_NAME
                If pblnSmallImage = False Then
                    bmpImage = Me.Generic03
                Else
                    bmpImage = Me.Generic03_small
                End If

            Case _strGENERIC04_IMAGE_NAME
                If pblnSmallImage = False Then
                    bmpImage = Me.Generic04
                Else
                    bmpImage = Me.Generic04_small
                End If

            Case _strGENERIC05_IMAGE_NAME
                If pblnSmallImage = False Then
                    bmpImage = Me.Generic05
                Else
                    bmpImage = Me.Generic05_small
                End If

            Case _strGENERIC06_IMAGE_NAME
                If pblnSmallImage = False Then
                    bmpImage = Me.Generic06
                Else
                    bmpImage = Me.Generic06_small
                End If

            Case _strGENERIC07_IMAGE_NAME
                If pblnSmallImage = False Then
                    bmpImage = Me.Generic07
                Else
                    bmpImage = Me.Generic07_small
                End If

            Case _strGENERIC08_IMAGE_NAME
                If pblnSmallImage = False Then
                    bmpImage = Me.Generic08
                Else
                    bmpImage = Me.Generic08_small
                End If

            Case _strGENERIC09_IMAGE_NAME
                If pblnSmallImage = False Then
                    bmpImage = Me.Generic09
                Else
                    bmpImage = Me.Generic09_small
                End If

            Case _strGENERIC10_IMAGE_NAME
                If pblnSmallImage = False Then
                    bmpImage = Me.Generic10
                Else
                    bmpImage = Me.Generic10_small
                End If

            Case _strGENERIC11_IMAGE_NAME
                If pblnSmallImage = False Then
                    bmpImage = Me.Generic11
                Else
                    bmpImage = Me.Generic11_small
                End If

        End Select

        ' The result is either a shared cached bitmap or Nothing; no new Bitmap is ever created
        ' here.
        Return bmpImage
    End Function
#End Region

#Region "Private Methods"

#End Region

#Region "IDisposable Support"
    ''' <summary>
    ''' Becomes True after the first Dispose call, so later calls see it already set.
    ''' </summary>
    Private disposedValue As Boolean ' To detect redundant calls

    ''' <summary>
    ''' Overridable so a derived class can add its own cleanup and call this base version. The
    ''' disposing argument is not consulted, so both the explicit and any finalizer-driven path
    ''' behave the same.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
        End If
        ' Set outside the If, so the flag ends up True whatever the prior state was.
        Me.disposedValue = True
    End Sub

    ''' <summary>
    ''' Entry point for Using blocks and explicit disposal; it routes through the overridable
    ''' overload with disposing set to True.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        ' Tells the garbage collector not to run a finalizer for this object, since disposal has
        ' already been done through the explicit call.
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
