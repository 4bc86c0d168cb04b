''' <summary>
''' Catalogue of every cross-section the calculator offers. Each one is a field holding a
''' CStructure. InitialiseAll gives it a display name, a numeric code and a main type, gathers it
''' into StructuresList, and GetStructureObjByNumber matches it by code. Adding a cross-section
''' takes six matching edits: the field, its name, its number, its type, an Add in
''' AddStructuresToMasterCollection and a Case in GetStructureObjByNumber. Without the Add it is
''' absent from StructuresList. Without the Case, a lookup by its code returns a blank object.
''' Without one of the setters, that property stays at the CStructure default.
''' </summary>
Public Class CStructuresMain
    ''' <summary>
    ''' One field per cross-section, 138 in all. The suffix of each field name (1B, 2B1A, 1E2S,
    ''' 1B2A1R and so on) is repeated unchanged at the end of its display name. These are instance
    ''' fields, so every CStructuresMain holds its own set of objects.
    ''' </summary>
    Private _BroadsideStripline2S As New CStructure()
    Private _BroadsideStripline3S As New CStructure()
    Private _CoatedCoplanarStrips1B As New CStructure()
    Private _CoatedCoplanarStrips2B As New CStructure()
    Private _CoatedCoplanarStripsWithGround1B As New CStructure()
    Private _CoatedCoplanarStripsWithGround2B As New CStructure()
    Private _CoatedCoplanarWaveguide1B As New CStructure()
    Private _CoatedCoplanarWaveguide2B As New CStructure()
    Private _CoatedCoplanarWaveguideWithGround1B As New CStructure()
    Private _CoatedCoplanarWaveguideWithGround2B As New CStructure()
    Private _CoatedMicrostrip1B As New CStructure()
    Private _CoatedMicrostrip2B As New CStructure()
    Private _DiffCoatedCoplanarStrips1B As New CStructure()
    Private _DiffCoatedCoplanarStrips2B As New CStructure()
    Private _DiffCoatedCoplanarStripsWithGround1B As New CStructure()
    Private _DiffCoatedCoplanarStripsWithGround2B As New CStructure()
    Private _DiffCoatedCoplanarWaveguide1B As New CStructure()
    Private _DiffCoatedCoplanarWaveguide2B As New CStructure()
    Private _DiffCoatedCoplanarWaveguideWithGround1B As New CStructure()
    Private _DiffCoatedCoplanarWaveguideWithGround2B As New CStructure()
    Private _DiffEmbeddedCoplanarStrips1B1A As New CStructure()
    Private _DiffEmbeddedCoplanarStrips2B1A As New CStructure()
    Private _DiffEmbeddedCoplanarStripsWithGround1B1A As New CStructure()
    Private _DiffEmbeddedCoplanarStripsWithGround2B1A As New CStructure()
    Private _DiffEmbeddedCoplanarWaveguide1B1A As New CStructure()
    Private _DiffEmbeddedCoplanarWaveguide2B1A As New CStructure()
    Private _DiffEmbeddedCoplanarWaveguideWithGround1B1A As New CStructure()
    Private _DiffEmbeddedCoplanarWaveguideWithGround2B1A As New CStructure()
    Private _DiffOffsetCoplanarStrips1B1A As New CStructure()
    Private _DiffOffsetCoplanarStrips2B1A As New CStructure()
    Private _DiffOffsetCoplanarStrips1B2A As New CStructure()
    Private _DiffOffsetCoplanarStrips2B2A As New CStructure()
    Private _DiffOffsetCoplanarWaveguide1B1A As New CStructure()
    Private _DiffOffsetCoplanarWaveguide2B1A As New CStructure()
    Private _DiffOffsetCoplanarWaveguide1B2A As New CStructure()
    Private _DiffOffsetCoplanarWaveguide2B2A As New CStructure()
    Private _DiffSurfaceCoplanarStrips1B As New CStructure()
    Private _DiffSurfaceCoplanarStrips2B As New CStructure()
    Private _DiffSurfaceCoplanarStripsWithGround1B As New CStructure()
    Private _DiffSurfaceCoplanarStripsWithGround2B As New CStructure()
    Private _DiffSurfaceCoplanarWaveguide1B As New CStructure()
    Private _DiffSurfaceCoplanarWaveguide2B As New CStructure()
    Private _DiffSurfaceCoplanarWaveguideWithGround1B As New CStructure()
    Private _DiffSurfaceCoplanarWaveguideWithGround2B As New CStructure()
    Private _EdgeCoupledCoatedMicrostrip1B As New CStructure()
    Private _EdgeCoupledCoatedMicrostrip2B As New CStructure()
    Private _EdgeCoupledEmbeddedMicrostrip1B1A As New CStructure()
    Private _EdgeCoupledEmbeddedMicrostrip1B1A1R As New CStructure()
    Private _EdgeCoupledEmbeddedMicrostrip1B2A As New CStructure()
    Private _EdgeCoupledEmbeddedMicrostrip1E1B2A As New CStructure()
    Private _EdgeCoupledEmbeddedMicrostrip2B1A As New CStructure()
    Private _EdgeCoupledEmbeddedMicrostrip2B1A1R As New CStructure()
    Private _EdgeCoupledEmbeddedMicrostrip2B2A As New CStructure()
    Private _EdgeCoupledEmbeddedMicrostrip2B2A1R As New CStructure()
    Private _EdgeCoupledOffsetStripline1B1A As New CStructure()
    Private _EdgeCoupledOffsetStripline1B1A1R As New CStructure()
    Private _EdgeCoupledOffsetStripline1B2A As New CStructure()
    Private _EdgeCoupledOffsetStripline1B2A1R As New CStructure()
    Private _EdgeCoupledOffsetStripline2B1A As New CStructure()
    Private _EdgeCoupledOffsetStripline2B1A1R As New CStructure()
    Private _EdgeCoupledOffsetStripline2B2A As New CStructure()
    Private _EdgeCoupledOffsetStripline2B2A1R As New CStructure()
    Private _EdgeCoupledSurfaceMicrostrip1B As New CStructure()
    Private _EdgeCoupledSurfaceMicrostrip2B As New CStructure()
    Private _EdgeCoupledEmbeddedMicrostrip1B2A1R As New CStructure()
    Private _EdgeCoupledEmbeddedMicrostrip1E1B1A As New CStructure()
    Private _EmbeddedCoplanarStrips1B1A As New CStructure()
    Private _EmbeddedCoplanarStrips2B1A As New CStructure()
    Private _EmbeddedCoplanarStripsWithGround1B1A As New CStructure()
    Private _EmbeddedCoplanarStripsWithGround2B1A As New CStructure()
    Private _EmbeddedCoplanarWaveguide1B1A As New CStructure()
    Private _EmbeddedCoplanarWaveguide2B1A As New CStructure()
    Private _EmbeddedCoplanarWaveguideWithGround1B1A As New CStructure()
    Private _EmbeddedCoplanarWaveguideWithGround2B1A As New CStructure()
    Private _EmbeddedMicrostrip1B1A As New CStructure()
    Private _EmbeddedMicrostrip1B2A As New CStructure()
    Private _EmbeddedMicrostrip1E1B1A As New CStructure()
    Private _EmbeddedMicrostrip1E1B2A As New CStructure()
    Private _EmbeddedMicrostrip2B1A As New CStructure()
    Private _EmbeddedMicrostrip2B2A As New CStructure()
    Private _OffsetCoplanarStrips1B1A As New CStructure()
    Private _OffsetCoplanarStrips2B1A As New CStructure()
    Private _OffsetCoplanarStrips1B2A As New CStructure()
    Private _OffsetCoplanarStrips2B2A As New CStructure()
    Private _OffsetCoplanarWaveguide1B1A As New CStructure()
    Private _OffsetCoplanarWaveguide2B1A As New CStructure()
    Private _OffsetCoplanarWaveguide1B2A As New CStructure()
    Private _OffsetCoplanarWaveguide2B2A As New CStructure()
    Private _OffsetStripline1B1A As New CStructure()
    Private _OffsetStripline1B2A As New CStructure()
    Private _OffsetStripline2B1A As New CStructure()
    Private _OffsetStripline2B2A As New CStructure()
    Private _SurfaceCoplanarStrips1B As New CStructure()
    Private _SurfaceCoplanarStrips2B As New CStructure()
    Private _SurfaceCoplanarStripsWithGround1B As New CStructure()
    Private _SurfaceCoplanarStripsWithGround2B As New CStructure()
    Private _SurfaceCoplanarWaveguide1B As New CStructure()
    Private _SurfaceCoplanarWaveguide2B As New CStructure()
    Private _SurfaceCoplanarWaveguideWithGround1B As New CStructure()
    Private _SurfaceCoplanarWaveguideWithGround2B As New CStructure()
    Private _SurfaceMicrostrip1B As New CStructure()
    Private _SurfaceMicrostrip2B As New CStructure()
    Private _DualCoatedMicrostrip1B As New CStructure()
    Private _DualCoatedMicrostrip2B As New CStructure()

    Private _EdgeCoupledDualCoatedMicrostrip1B As New CStructure()
    Private _EdgeCoupledDualCoatedMicrostrip2B As New CStructure()
    Private _DualCoatedCoplanarWaveguideWithLowerGnd1B As New CStructure()
    Private _DualCoatedCoplanarWaveguideWithLowerGnd2B As New CStructure()
    Private _DiffDualCoatedCoplanarWaveguideWithLowerGnd1B As New CStructure()
    Private _DiffDualCoatedCoplanarWaveguideWithLowerGnd2B As New CStructure()
    Private _DualCoatedCoplanarStripsWithLowerGnd1B As New CStructure()
    Private _DualCoatedCoplanarStripsWithLowerGnd2B As New CStructure()
    Private _DiffDualCoatedCoplanarStripsWithLowerGnd1B As New CStructure()
    Private _DiffDualCoatedCoplanarStripsWithLowerGnd2B As New CStructure()

    Private _EdgeCoupledSurfaceMicrostripWithoutGnd1B As New CStructure()
    Private _EdgeCoupledSurfaceMicrostripWithoutGnd2B As New CStructure()
    Private _EdgeCoupledEmbeddedMicrostripWithoutGnd1B1A As New CStructure()
    Private _EdgeCoupledEmbeddedMicrostripWithoutGnd2B1A As New CStructure()
    Private _EdgeCoupledEmbeddedMicrostripWithoutGnd1B2A As New CStructure()
    Private _BroadsideStripline1E2S As New CStructure()
    Private _BroadsideStripline1E3S As New CStructure()
    Private _BroadsideStriplineWithoutGnd2S As New CStructure()
    Private _EdgeCoupledCoatedMicrostripWithoutGnd1B As New CStructure()
    Private _EdgeCoupledCoatedMicrostripWithoutGnd2B As New CStructure()

    Private _Microcoax1B1A As New CStructure()
    Private _EdgeCoupledMicrocoax1B1A As New CStructure()

    Private _EmbeddedCoplanarWithCutoutGround1B2A As New CStructure()
    Private _OffsetCoplanarWithCutoutGround2B1A As New CStructure()
    Private _OffsetCoplanarWithCutoutGround1B2A As New CStructure()
    Private _OffsetCoplanarWithCutoutGround2B2A As New CStructure()
    Private _CoatedCoplanarWithCutoutGround2B As New CStructure()
    Private _CoatedCoplanarWithCutoutGround3B As New CStructure()

    ''' <summary>
    ''' The Diff cutout-ground set mirrors the set above one for one, with the same suffixes. Each
    ''' code is 100 above its single-ended partner, e.g. 8233 becomes 8333 and 8252 becomes 8352.
    ''' </summary>
    Private _DiffEmbeddedCoplanarWithCutoutGround1B2A As New CStructure()
    Private _DiffOffsetCoplanarWithCutoutGround2B1A As New CStructure()
    Private _DiffOffsetCoplanarWithCutoutGround1B2A As New CStructure()
    Private _DiffOffsetCoplanarWithCutoutGround2B2A As New CStructure()
    Private _DiffCoatedCoplanarWithCutoutGround2B As New CStructure()
    Private _DiffCoatedCoplanarWithCutoutGround3B As New CStructure()

    ''' <summary>
    ''' Master list exposed through StructuresList. AddStructuresToMasterCollection fills it and
    ''' empties it first.
    ''' </summary>
    Private _structuresList As New List(Of CStructure)

    ''' <summary>
    ''' ReadOnly only stops callers from replacing the list, not from changing it. The same List
    ''' instance comes back on every read, so an Add, Remove or Sort made by a caller is seen by
    ''' every later reader until InitialiseAll clears and refills it.
    ''' </summary>
    Public ReadOnly Property StructuresList As List(Of CStructure)
        Get
            Return _structuresList
        End Get
    End Property

    ''' <summary>
    ''' The whole catalogue is built here, so an instance is complete as soon as New returns and
    ''' needs no separate load step.
    ''' </summary>
    Public Sub New()
        InitialiseAll()
    End Sub

    ''' <summary>
    ''' Public so the catalogue can be rebuilt. It writes name, number and type again onto the
    ''' existing field objects and rebuilds the list. It creates no new objects, so any change to
    ''' those three properties since the last run is overwritten.
    ''' </summary>
    Public Sub InitialiseAll()
        ' Each of the three setters writes one property and reads none of the others. The list is
        ' filled last, once every field has its name, number and type.
        SetStructureNames()
        SetStructureNumbers()
        SetStructureType()
        AddStructuresToMasterCollection()
    End Sub

    Private Sub AddStructuresToMasterCollection()
        ' Emptying first keeps a repeated InitialiseAll call from listing every structure twice
        ' (276 entries instead of 138).
        _structuresList.Clear()

        ' List order follows the field declarations, not code or name order: the list starts 1132,
        ' 1133, 851, 852, 451. Anything that shows or walks StructuresList in order sees this
        ' sequence. Each field is added exactly once.
        _structuresList.Add(_BroadsideStripline2S)
        _structuresList.Add(_BroadsideStripline3S)
        _structuresList.Add(_CoatedCoplanarStrips1B)
        _structuresList.Add(_CoatedCoplanarStrips2B)
        _structuresList.Add(_CoatedCoplanarStripsWithGround1B)
        _structuresList.Add(_CoatedCoplanarStripsWithGround2B)
        _structuresList.Add(_CoatedCoplanarWaveguide1B)
        _structuresList.Add(_CoatedCoplanarWaveguide2B)
        _structuresList.Add(_CoatedCoplanarWaveguideWithGround1B)
        _structuresList.Add(_CoatedCoplanarWaveguideWithGround2B)
        _structuresList.Add(_CoatedMicrostrip1B)
        _structuresList.Add(_CoatedMicrostrip2B)
        _structuresList.Add(_DiffCoatedCoplanarStrips1B)
        _structuresList.Add(_DiffCoatedCoplanarStrips2B)
        _structuresList.Add(_DiffCoatedCoplanarStripsWithGround1B)
        _structuresList.Add(_DiffCoatedCoplanarStripsWithGround2B)
        _structuresList.Add(_DiffCoatedCoplanarWaveguide1B)
        _structuresList.Add(_DiffCoatedCoplanarWaveguide2B)
        _structuresList.Add(_DiffCoatedCoplanarWaveguideWithGround1B)
        _structuresList.Add(_DiffCoatedCoplanarWaveguideWithGround2B)
        _structuresList.Add(_DiffEmbeddedCoplanarStrips1B1A)
        _structuresList.Add(_DiffEmbeddedCoplanarStrips2B1A)
        _structuresList.Add(_DiffEmbeddedCoplanarStripsWithGround1B1A)
        _structuresList.Add(_DiffEmbeddedCoplanarStripsWithGround2B1A)
        _structuresList.Add(_DiffEmbeddedCoplanarWaveguide1B1A)
        _structuresList.Add(_DiffEmbeddedCoplanarWaveguide2B1A)
        _structuresList.Add(_DiffEmbeddedCoplanarWaveguideWithGround1B1A)
        _structuresList.Add(_DiffEmbeddedCoplanarWaveguideWithGround2B1A)
        _structuresList.Add(_DiffOffsetCoplanarStrips1B1A)
        _structuresList.Add(_DiffOffsetCoplanarStrips2B1A)
        _structuresList.Add(_DiffOffsetCoplanarStrips1B2A)
        _structuresList.Add(_DiffOffsetCoplanarStrips2B2A)
        _structuresList.Add(_DiffOffsetCoplanarWaveguide1B1A)
        _structuresList.Add(_DiffOffsetCoplanarWaveguide2B1A)
        _structuresList.Add(_DiffOffsetCoplanarWaveguide1B2A)
        _structuresList.Add(_DiffOffsetCoplanarWaveguide2B2A)
        _structuresList.Add(_DiffSurfaceCoplanarStrips1B)
        _structuresList.Add(_DiffSurfaceCoplanarStrips2B)
        _structuresList.Add(_DiffSurfaceCoplanarStripsWithGround1B)
        _structuresList.Add(_DiffSurfaceCoplanarStripsWithGround2B)
        _structuresList.Add(_DiffSurfaceCoplanarWaveguide1B)
        _structuresList.Add(_DiffSurfaceCoplanarWaveguide2B)
        _structuresList.Add(_DiffSurfaceCoplanarWaveguideWithGround1B)
        _structuresList.Add(_DiffSurfaceCoplanarWaveguideWithGround2B)
        _structuresList.Add(_EdgeCoupledCoatedMicrostrip1B)
        _structuresList.Add(_EdgeCoupledCoatedMicrostrip2B)
        _structuresList.Add(_EdgeCoupledEmbeddedMicrostrip1B1A)
        _structuresList.Add(_EdgeCoupledEmbeddedMicrostrip1B1A1R)
        _structuresList.Add(_EdgeCoupledEmbeddedMicrostrip1B2A)
        _structuresList.Add(_EdgeCoupledEmbeddedMicrostrip1E1B2A)
        _structuresList.Add(_EdgeCoupledEmbeddedMicrostrip2B1A)
        _structuresList.Add(_EdgeCoupledEmbeddedMicrostrip2B1A1R)
        _structuresList.Add(_EdgeCoupledEmbeddedMicrostrip2B2A)
        _structuresList.Add(_EdgeCoupledEmbeddedMicrostrip2B2A1R)
        _structuresList.Add(_EdgeCoupledOffsetStripline1B1A)
        _structuresList.Add(_EdgeCoupledOffsetStripline1B1A1R)
        _structuresList.Add(_EdgeCoupledOffsetStripline1B2A)
        _structuresList.Add(_EdgeCoupledOffsetStripline1B2A1R)
        _structuresList.Add(_EdgeCoupledOffsetStripline2B1A)
        _structuresList.Add(_EdgeCoupledOffsetStripline2B1A1R)
        _structuresList.Add(_EdgeCoupledOffsetStripline2B2A)
        _structuresList.Add(_EdgeCoupledOffsetStripline2B2A1R)
        _structuresList.Add(_EdgeCoupledSurfaceMicrostrip1B)
        _structuresList.Add(_EdgeCoupledSurfaceMicrostrip2B)
        _structuresList.Add(_EdgeCoupledEmbeddedMicrostrip1B2A1R)
        _structuresList.Add(_EdgeCoupledEmbeddedMicrostrip1E1B1A)
        _structuresList.Add(_EmbeddedCoplanarStrips1B1A)
        _structuresList.Add(_EmbeddedCoplanarStrips2B1A)
        _structuresList.Add(_EmbeddedCoplanarStripsWithGround1B1A)
        _structuresList.Add(_EmbeddedCoplanarStripsWithGround2B1A)
        _structuresList.Add(_EmbeddedCoplanarWaveguide1B1A)
        _structuresList.Add(_EmbeddedCoplanarWaveguide2B1A)
        _structuresList.Add(_EmbeddedCoplanarWaveguideWithGround1B1A)
        _structuresList.Add(_EmbeddedCoplanarWaveguideWithGround2B1A)
        _structuresList.Add(_EmbeddedMicrostrip1B1A)
        _structuresList.Add(_EmbeddedMicrostrip1B2A)
        _structuresList.Add(_EmbeddedMicrostrip1E1B1A)
        _structuresList.Add(_EmbeddedMicrostrip1E1B2A)
        _structuresList.Add(_EmbeddedMicrostrip2B1A)
        _structuresList.Add(_EmbeddedMicrostrip2B2A)
        _structuresList.Add(_OffsetCoplanarStrips1B1A)
        _structuresList.Add(_OffsetCoplanarStrips2B1A)
        _structuresList.Add(_OffsetCoplanarStrips1B2A)
        _structuresList.Add(_OffsetCoplanarStrips2B2A)
        _structuresList.Add(_OffsetCoplanarWaveguide1B1A)
        _structuresList.Add(_OffsetCoplanarWaveguide2B1A)
        _structuresList.Add(_OffsetCoplanarWaveguide1B2A)
        _structuresList.Add(_OffsetCoplanarWaveguide2B2A)
        _structuresList.Add(_OffsetStripline1B1A)
        _structuresList.Add(_OffsetStripline1B2A)
        _structuresList.Add(_OffsetStripline2B1A)
        _structuresList.Add(_OffsetStripline2B2A)
        _structuresList.Add(_SurfaceCoplanarStrips1B)
        _structuresList.Add(_SurfaceCoplanarStrips2B)
        _structuresList.Add(_SurfaceCoplanarStripsWithGround1B)
        _structuresList.Add(_SurfaceCoplanarStripsWithGround2B)
        _structuresList.Add(_SurfaceCoplanarWaveguide1B)
        _structuresList.Add(_SurfaceCoplanarWaveguide2B)
        _structuresList.Add(_SurfaceCoplanarWaveguideWithGround1B)
        _structuresList.Add(_SurfaceCoplanarWaveguideWithGround2B)
        _structuresList.Add(_SurfaceMicrostrip1B)
        _structuresList.Add(_SurfaceMicrostrip2B)
        _structuresList.Add(_DualCoatedMicrostrip1B)
        _structuresList.Add(_DualCoatedMicrostrip2B)
        _structuresList.Add(_EdgeCoupledDualCoatedMicrostrip1B)
        _structuresList.Add(_EdgeCoupledDualCoatedMicrostrip2B)
        _structuresList.Add(_DualCoatedCoplanarWaveguideWithLowerGnd1B)
        _structuresList.Add(_DualCoatedCoplanarWaveguideWithLowerGnd2B)
        _structuresList.Add(_DiffDualCoatedCoplanarWaveguideWithLowerGnd1B)
        _structuresList.Add(_DiffDualCoatedCoplanarWaveguideWithLowerGnd2B)
        _structuresList.Add(_DualCoatedCoplanarStripsWithLowerGnd1B)
        _structuresList.Add(_DualCoatedCoplanarStripsWithLowerGnd2B)
        _structuresList.Add(_DiffDualCoatedCoplanarStripsWithLowerGnd1B)
        _structuresList.Add(_DiffDualCoatedCoplanarStripsWithLowerGnd2B)
        _structuresList.Add(_EdgeCoupledSurfaceMicrostripWithoutGnd1B)
        _structuresList.Add(_EdgeCoupledSurfaceMicrostripWithoutGnd2B)
        _structuresList.Add(_EdgeCoupledEmbeddedMicrostripWithoutGnd1B1A)
        _structuresList.Add(_EdgeCoupledEmbeddedMicrostripWithoutGnd2B1A)
        _structuresList.Add(_EdgeCoupledEmbeddedMicrostripWithoutGnd1B2A)
        _structuresList.Add(_BroadsideStripline1E2S)
        _structuresList.Add(_BroadsideStripline1E3S)
        _structuresList.Add(_BroadsideStriplineWithoutGnd2S)
        _structuresList.Add(_EdgeCoupledCoatedMicrostripWithoutGnd1B)
        _structuresList.Add(_EdgeCoupledCoatedMicrostripWithoutGnd2B)
        _structuresList.Add(_Microcoax1B1A)
        _structuresList.Add(_EdgeCoupledMicrocoax1B1A)
        _structuresList.Add(_EmbeddedCoplanarWithCutoutGround1B2A)
        _structuresList.Add(_OffsetCoplanarWithCutoutGround2B1A)
        _structuresList.Add(_OffsetCoplanarWithCutoutGround1B2A)
        _structuresList.Add(_OffsetCoplanarWithCutoutGround2B2A)
        _structuresList.Add(_CoatedCoplanarWithCutoutGround2B)
        _structuresList.Add(_CoatedCoplanarWithCutoutGround3B)
        _structuresList.Add(_DiffEmbeddedCoplanarWithCutoutGround1B2A)
        _structuresList.Add(_DiffOffsetCoplanarWithCutoutGround2B1A)
        _structuresList.Add(_DiffOffsetCoplanarWithCutoutGround1B2A)
        _structuresList.Add(_DiffOffsetCoplanarWithCutoutGround2B2A)
        _structuresList.Add(_DiffCoatedCoplanarWithCutoutGround2B)
        _structuresList.Add(_DiffCoatedCoplanarWithCutoutGround3B)

    End Sub
    ''' <summary>
    ''' Codes are the only key GetStructureObjByNumber accepts, so each must be unique and must have
    ''' a matching Case there. Most codes follow a visible scheme. The 1B and 2B forms of a family
    ''' take consecutive codes (651, 652). A Diff coplanar family sits 100 above its single-ended
    ''' form (651 to 751, 811 to 911, 251 to 351). An edge-coupled microstrip or stripline sits 100
    ''' above the single line (51 to 151, 22 to 122, 32 to 132).
    ''' </summary>
    Private Sub SetStructureNumbers()
        _BroadsideStripline2S.Structure_Number = 1132
        _BroadsideStripline3S.Structure_Number = 1133
        _CoatedCoplanarStrips1B.Structure_Number = 851
        _CoatedCoplanarStrips2B.Structure_Number = 852
        _CoatedCoplanarStripsWithGround1B.Structure_Number = 451
        _CoatedCoplanarStripsWithGround2B.Structure_Number = 452
        _CoatedCoplanarWaveguide1B.Structure_Number = 651
        _CoatedCoplanarWaveguide2B.Structure_Number = 652
        _CoatedCoplanarWaveguideWithGround1B.Structure_Number = 251
        _CoatedCoplanarWaveguideWithGround2B.Structure_Number = 252
        _CoatedMicrostrip1B.Structure_Number = 51
        _CoatedMicrostrip2B.Structure_Number = 52
        _DiffCoatedCoplanarStrips1B.Structure_Number = 951
        _DiffCoatedCoplanarStrips2B.Structure_Number = 952
        _DiffCoatedCoplanarStripsWithGround1B.Structure_Number = 551
        _DiffCoatedCoplanarStripsWithGround2B.Structure_Number = 552
        _DiffCoatedCoplanarWaveguide1B.Structure_Number = 751
        _DiffCoatedCoplanarWaveguide2B.Structure_Number = 752
        _DiffCoatedCoplanarWaveguideWithGround1B.Structure_Number = 351
        _DiffCoatedCoplanarWaveguideWithGround2B.Structure_Number = 352
        _DiffEmbeddedCoplanarStrips1B1A.Structure_Number = 922
        _DiffEmbeddedCoplanarStrips2B1A.Structure_Number = 923
        _DiffEmbeddedCoplanarStripsWithGround1B1A.Structure_Number = 522
        _DiffEmbeddedCoplanarStripsWithGround2B1A.Structure_Number = 523
        _DiffEmbeddedCoplanarWaveguide1B1A.Structure_Number = 722
        _DiffEmbeddedCoplanarWaveguide2B1A.Structure_Number = 723
        _DiffEmbeddedCoplanarWaveguideWithGround1B1A.Structure_Number = 322
        _DiffEmbeddedCoplanarWaveguideWithGround2B1A.Structure_Number = 323
        _DiffOffsetCoplanarStrips1B1A.Structure_Number = 532
        _DiffOffsetCoplanarStrips2B1A.Structure_Number = 533
        _DiffOffsetCoplanarStrips1B2A.Structure_Number = 534
        _DiffOffsetCoplanarStrips2B2A.Structure_Number = 535
        _DiffOffsetCoplanarWaveguide1B1A.Structure_Number = 332
        _DiffOffsetCoplanarWaveguide2B1A.Structure_Number = 333
        _DiffOffsetCoplanarWaveguide1B2A.Structure_Number = 334
        _DiffOffsetCoplanarWaveguide2B2A.Structure_Number = 335
        _DiffSurfaceCoplanarStrips1B.Structure_Number = 911
        _DiffSurfaceCoplanarStrips2B.Structure_Number = 912
        _DiffSurfaceCoplanarStripsWithGround1B.Structure_Number = 511
        _DiffSurfaceCoplanarStripsWithGround2B.Structure_Number = 512
        _DiffSurfaceCoplanarWaveguide1B.Structure_Number = 711
        _DiffSurfaceCoplanarWaveguide2B.Structure_Number = 712
        _DiffSurfaceCoplanarWaveguideWithGround1B.Structure_Number = 311
        _DiffSurfaceCoplanarWaveguideWithGround2B.Structure_Number = 312
        _EdgeCoupledCoatedMicrostrip1B.Structure_Number = 151
        _EdgeCoupledCoatedMicrostrip2B.Structure_Number = 152
        _EdgeCoupledEmbeddedMicrostrip1B1A.Structure_Number = 122
        ' The 1R variants do not follow the +100 step: 1B1A1R is 128 while 1B1A is 122. Look codes
        ' up in this table rather than working them out from names.
        _EdgeCoupledEmbeddedMicrostrip1B1A1R.Structure_Number = 128
        _EdgeCoupledEmbeddedMicrostrip1B2A.Structure_Number = 125
        _EdgeCoupledEmbeddedMicrostrip1E1B2A.Structure_Number = 165
        _EdgeCoupledEmbeddedMicrostrip2B1A.Structure_Number = 123
        _EdgeCoupledEmbeddedMicrostrip2B1A1R.Structure_Number = 129
        _EdgeCoupledEmbeddedMicrostrip2B2A.Structure_Number = 124
        ' 2B2A1R takes 194, away from the 12x run of the other edge-coupled embedded entries.
        _EdgeCoupledEmbeddedMicrostrip2B2A1R.Structure_Number = 194
        _EdgeCoupledOffsetStripline1B1A.Structure_Number = 132
        _EdgeCoupledOffsetStripline1B1A1R.Structure_Number = 137
        _EdgeCoupledOffsetStripline1B2A.Structure_Number = 135
        _EdgeCoupledOffsetStripline1B2A1R.Structure_Number = 139
        _EdgeCoupledOffsetStripline2B1A.Structure_Number = 133
        _EdgeCoupledOffsetStripline2B1A1R.Structure_Number = 138
        _EdgeCoupledOffsetStripline2B2A.Structure_Number = 134
        _EdgeCoupledOffsetStripline2B2A1R.Structure_Number = 140
        _EdgeCoupledSurfaceMicrostrip1B.Structure_Number = 111
        _EdgeCoupledSurfaceMicrostrip2B.Structure_Number = 112
        _EdgeCoupledEmbeddedMicrostrip1B2A1R.Structure_Number = 127
        _EdgeCoupledEmbeddedMicrostrip1E1B1A.Structure_Number = 164
        _EmbeddedCoplanarStrips1B1A.Structure_Number = 822
        _EmbeddedCoplanarStrips2B1A.Structure_Number = 823
        _EmbeddedCoplanarStripsWithGround1B1A.Structure_Number = 422
        _EmbeddedCoplanarStripsWithGround2B1A.Structure_Number = 423
        _EmbeddedCoplanarWaveguide1B1A.Structure_Number = 622
        _EmbeddedCoplanarWaveguide2B1A.Structure_Number = 623
        _EmbeddedCoplanarWaveguideWithGround1B1A.Structure_Number = 222
        _EmbeddedCoplanarWaveguideWithGround2B1A.Structure_Number = 223
        _EmbeddedMicrostrip1B1A.Structure_Number = 22
        _EmbeddedMicrostrip1B2A.Structure_Number = 25
        _EmbeddedMicrostrip1E1B1A.Structure_Number = 64
        _EmbeddedMicrostrip1E1B2A.Structure_Number = 65
        _EmbeddedMicrostrip2B1A.Structure_Number = 23
        _EmbeddedMicrostrip2B2A.Structure_Number = 24
        _OffsetCoplanarStrips1B1A.Structure_Number = 432
        _OffsetCoplanarStrips2B1A.Structure_Number = 433
        _OffsetCoplanarStrips1B2A.Structure_Number = 434
        _OffsetCoplanarStrips2B2A.Structure_Number = 435
        _OffsetCoplanarWaveguide1B1A.Structure_Number = 232
        _OffsetCoplanarWaveguide2B1A.Structure_Number = 233
        _OffsetCoplanarWaveguide1B2A.Structure_Number = 234
        _OffsetCoplanarWaveguide2B2A.Structure_Number = 235
        _OffsetStripline1B1A.Structure_Number = 32
        _OffsetStripline1B2A.Structure_Number = 35
        _OffsetStripline2B1A.Structure_Number = 33
        _OffsetStripline2B2A.Structure_Number = 34
        _SurfaceCoplanarStrips1B.Structure_Number = 811
        _SurfaceCoplanarStrips2B.Structure_Number = 812
        _SurfaceCoplanarStripsWithGround1B.Structure_Number = 411
        _SurfaceCoplanarStripsWithGround2B.Structure_Number = 412
        _SurfaceCoplanarWaveguide1B.Structure_Number = 611
        _SurfaceCoplanarWaveguide2B.Structure_Number = 612
        _SurfaceCoplanarWaveguideWithGround1B.Structure_Number = 211
        _SurfaceCoplanarWaveguideWithGround2B.Structure_Number = 212
        _SurfaceMicrostrip1B.Structure_Number = 11
        _SurfaceMicrostrip2B.Structure_Number = 12
        _DualCoatedMicrostrip1B.Structure_Number = 55
        _DualCoatedMicrostrip2B.Structure_Number = 56
        _EdgeCoupledDualCoatedMicrostrip1B.Structure_Number = 155
        _EdgeCoupledDualCoatedMicrostrip2B.Structure_Number = 156
        _DualCoatedCoplanarWaveguideWithLowerGnd1B.Structure_Number = 255
        _DualCoatedCoplanarWaveguideWithLowerGnd2B.Structure_Number = 256
        _DiffDualCoatedCoplanarWaveguideWithLowerGnd1B.Structure_Number = 355
        _DiffDualCoatedCoplanarWaveguideWithLowerGnd2B.Structure_Number = 356
        _DualCoatedCoplanarStripsWithLowerGnd1B.Structure_Number = 455
        _DualCoatedCoplanarStripsWithLowerGnd2B.Structure_Number = 456
        _DiffDualCoatedCoplanarStripsWithLowerGnd1B.Structure_Number = 555
        _DiffDualCoatedCoplanarStripsWithLowerGnd2B.Structure_Number = 556
        ' Each Without Gnd edge-coupled code is the grounded edge-coupled code plus 1000: 111
        ' becomes 1111, 122 becomes 1122, 151 becomes 1151.
        _EdgeCoupledSurfaceMicrostripWithoutGnd1B.Structure_Number = 1111
        _EdgeCoupledSurfaceMicrostripWithoutGnd2B.Structure_Number = 1112
        _EdgeCoupledEmbeddedMicrostripWithoutGnd1B1A.Structure_Number = 1122
        _EdgeCoupledEmbeddedMicrostripWithoutGnd2B1A.Structure_Number = 1123
        _EdgeCoupledEmbeddedMicrostripWithoutGnd1B2A.Structure_Number = 1125
        ' The further broadside variants continue the 113x run after 1132 and 1133, and the
        ' Without Gnd broadside entry takes the next code, 1136.
        _BroadsideStripline1E2S.Structure_Number = 1134
        _BroadsideStripline1E3S.Structure_Number = 1135
        _BroadsideStriplineWithoutGnd2S.Structure_Number = 1136
        _EdgeCoupledCoatedMicrostripWithoutGnd1B.Structure_Number = 1151
        _EdgeCoupledCoatedMicrostripWithoutGnd2B.Structure_Number = 1152
        ' The microcoax pair differs by 10 (1512, 1522), not by the 100 that separates single and
        ' edge-coupled forms elsewhere.
        _Microcoax1B1A.Structure_Number = 1512
        _EdgeCoupledMicrocoax1B1A.Structure_Number = 1522
        _EmbeddedCoplanarWithCutoutGround1B2A.Structure_Number = 8223
        _OffsetCoplanarWithCutoutGround2B1A.Structure_Number = 8233
        _OffsetCoplanarWithCutoutGround1B2A.Structure_Number = 8234
        _OffsetCoplanarWithCutoutGround2B2A.Structure_Number = 8235
        _CoatedCoplanarWithCutoutGround2B.Structure_Number = 8252
        _CoatedCoplanarWithCutoutGround3B.Structure_Number = 8253
        _DiffEmbeddedCoplanarWithCutoutGround1B2A.Structure_Number = 8323
        _DiffOffsetCoplanarWithCutoutGround2B1A.Structure_Number = 8333
        _DiffOffsetCoplanarWithCutoutGround1B2A.Structure_Number = 8334
        _DiffOffsetCoplanarWithCutoutGround2B2A.Structure_Number = 8335
        _DiffCoatedCoplanarWithCutoutGround2B.Structure_Number = 8352
        _DiffCoatedCoplanarWithCutoutGround3B.Structure_Number = 8353
    End Sub
    ''' <summary>
    ''' Display text for each structure. Each name ends with the same suffix as its field name.
    ''' </summary>
    Private Sub SetStructureNames()
        _BroadsideStripline2S.Structure_Name = "Broadside Stripline 2S"
        _BroadsideStripline3S.Structure_Name = "Broadside Stripline 3S"
        _CoatedCoplanarStrips1B.Structure_Name = "Coated Coplanar Strips 1B"
        _CoatedCoplanarStrips2B.Structure_Name = "Coated Coplanar Strips 2B"
        ' Fields named WithGround display as "With Lower GND", not "With Ground".
        _CoatedCoplanarStripsWithGround1B.Structure_Name = "Coated Coplanar Strips With Lower GND 1B"
        _CoatedCoplanarStripsWithGround2B.Structure_Name = "Coated Coplanar Strips With Lower GND 2B"
        _CoatedCoplanarWaveguide1B.Structure_Name = "Coated Coplanar Waveguide 1B"
        _CoatedCoplanarWaveguide2B.Structure_Name = "Coated Coplanar Waveguide 2B"
        _CoatedCoplanarWaveguideWithGround1B.Structure_Name = "Coated Coplanar Waveguide With Lower GND 1B"
        _CoatedCoplanarWaveguideWithGround2B.Structure_Name = "Coated Coplanar Waveguide With Lower GND 2B"
        _CoatedMicrostrip1B.Structure_Name = "Coated Microstrip 1B"
        _CoatedMicrostrip2B.Structure_Name = "Coated Microstrip 2B"
        _DiffCoatedCoplanarStrips1B.Structure_Name = "Diff Coated Coplanar Strips 1B"
        _DiffCoatedCoplanarStrips2B.Structure_Name = "Diff Coated Coplanar Strips 2B"
        _DiffCoatedCoplanarStripsWithGround1B.Structure_Name = "Diff Coated Coplanar Strips With Lower GND 1B"
        _DiffCoatedCoplanarStripsWithGround2B.Structure_Name = "Diff Coated Coplanar Strips With Lower GND 2B"
        _DiffCoatedCoplanarWaveguide1B.Structure_Name = "Diff Coated Coplanar Waveguide 1B"
        _DiffCoatedCoplanarWaveguide2B.Structure_Name = "Diff Coated Coplanar Waveguide 2B"
        _DiffCoatedCoplanarWaveguideWithGround1B.Structure_Name = "Diff Coated Coplanar Waveguide With Lower GND 1B"
        _DiffCoatedCoplanarWaveguideWithGround2B.Structure_Name = "Diff Coated Coplanar Waveguide With Lower GND 2B"
        _DiffEmbeddedCoplanarStrips1B1A.Structure_Name = "Diff Embedded Coplanar Strips 1B1A"
        _DiffEmbeddedCoplanarStrips2B1A.Structure_Name = "Diff Embedded Coplanar Strips 2B1A"
        _DiffEmbeddedCoplanarStripsWithGround1B1A.Structure_Name = "Diff Embedded Coplanar Strips With Lower GND 1B1A"
        _DiffEmbeddedCoplanarStripsWithGround2B1A.Structure_Name = "Diff Embedded Coplanar Strips With Lower GND 2B1A"
        _DiffEmbeddedCoplanarWaveguide1B1A.Structure_Name = "Diff Embedded Coplanar Waveguide 1B1A"
        _DiffEmbeddedCoplanarWaveguide2B1A.Structure_Name = "Diff Embedded Coplanar Waveguide 2B1A"
        _DiffEmbeddedCoplanarWaveguideWithGround1B1A.Structure_Name = "Diff Embedded Coplanar Waveguide With Lower GND 1B1A"
        _DiffEmbeddedCoplanarWaveguideWithGround2B1A.Structure_Name = "Diff Embedded Coplanar Waveguide With Lower GND 2B1A"
        _DiffOffsetCoplanarStrips1B1A.Structure_Name = "Diff Offset Coplanar Strips 1B1A"
        _DiffOffsetCoplanarStrips2B1A.Structure_Name = "Diff Offset Coplanar Strips 2B1A"
        _DiffOffsetCoplanarStrips1B2A.Structure_Name = "Diff Offset Coplanar Strips 1B2A"
        _DiffOffsetCoplanarStrips2B2A.Structure_Name = "Diff Offset Coplanar Strips 2B2A"
        _DiffOffsetCoplanarWaveguide1B1A.Structure_Name = "Diff Offset Coplanar Waveguide 1B1A"
        _DiffOffsetCoplanarWaveguide2B1A.Structure_Name = "Diff Offset Coplanar Waveguide 2B1A"
        _DiffOffsetCoplanarWaveguide1B2A.Structure_Name = "Diff Offset Coplanar Waveguide 1B2A"
        _DiffOffsetCoplanarWaveguide2B2A.Structure_Name = "Diff Offset Coplanar Waveguide 2B2A"
        _DiffSurfaceCoplanarStrips1B.Structure_Name = "Diff Surface Coplanar Strips 1B"
        _DiffSurfaceCoplanarStrips2B.Structure_Name = "Diff Surface Coplanar Strips 2B"
        _DiffSurfaceCoplanarStripsWithGround1B.Structure_Name = "Diff Surface Coplanar Strips With Lower GND 1B"
        _DiffSurfaceCoplanarStripsWithGround2B.Structure_Name = "Diff Surface Coplanar Strips With Lower GND 2B"
        _DiffSurfaceCoplanarWaveguide1B.Structure_Name = "Diff Surface Coplanar Waveguide 1B"
        _DiffSurfaceCoplanarWaveguide2B.Structure_Name = "Diff Surface Coplanar Waveguide 2B"
        _DiffSurfaceCoplanarWaveguideWithGround1B.Structure_Name = "Diff Surface Coplanar Waveguide With Lower GND 1B"
        _DiffSurfaceCoplanarWaveguideWithGround2B.Structure_Name = "Diff Surface Coplanar Waveguide With Lower GND 2B"
        _EdgeCoupledCoatedMicrostrip1B.Structure_Name = "Edge Coupled Coated Microstrip 1B"
        _EdgeCoupledCoatedMicrostrip2B.Structure_Name = "Edge Coupled Coated Microstrip 2B"
        _EdgeCoupledEmbeddedMicrostrip1B1A.Structure_Name = "Edge Coupled Embedded Microstrip 1B1A"
        _EdgeCoupledEmbeddedMicrostrip1B1A1R.Structure_Name = "Edge Coupled Embedded Microstrip 1B1A1R"
        _EdgeCoupledEmbeddedMicrostrip1B2A.Structure_Name = "Edge Coupled Embedded Microstrip 1B2A"
        _EdgeCoupledEmbeddedMicrostrip1E1B2A.Structure_Name = "Edge Coupled Embedded Microstrip 1E1B2A"

        _EdgeCoupledEmbeddedMicrostrip2B1A.Structure_Name = "Edge Coupled Embedded Microstrip 2B1A"
        _EdgeCoupledEmbeddedMicrostrip2B1A1R.Structure_Name = "Edge Coupled Embedded Microstrip 2B1A1R"
        _EdgeCoupledEmbeddedMicrostrip2B2A.Structure_Name = "Edge Coupled Embedded Microstrip 2B2A"
        _EdgeCoupledEmbeddedMicrostrip2B2A1R.Structure_Name = "Edge Coupled Embedded Microstrip 2B2A1R"
        _EdgeCoupledOffsetStripline1B1A.Structure_Name = "Edge Coupled Offset Stripline 1B1A"
        _EdgeCoupledOffsetStripline1B1A1R.Structure_Name = "Edge Coupled Offset Stripline 1B1A1R"
        _EdgeCoupledOffsetStripline1B2A.Structure_Name = "Edge Coupled Offset Stripline 1B2A"
        _EdgeCoupledOffsetStripline1B2A1R.Structure_Name = "Edge Coupled Offset Stripline 1B2A1R"
        _EdgeCoupledOffsetStripline2B1A.Structure_Name = "Edge Coupled Offset Stripline 2B1A"
        _EdgeCoupledOffsetStripline2B1A1R.Structure_Name = "Edge Coupled Offset Stripline 2B1A1R"
        _EdgeCoupledOffsetStripline2B2A.Structure_Name = "Edge Coupled Offset Stripline 2B2A"
        _EdgeCoupledOffsetStripline2B2A1R.Structure_Name = "Edge Coupled Offset Stripline 2B2A1R"
        _EdgeCoupledSurfaceMicrostrip1B.Structure_Name = "Edge Coupled Surface Microstrip 1B"
        _EdgeCoupledSurfaceMicrostrip2B.Structure_Name = "Edge Coupled Surface Microstrip 2B"
        _EdgeCoupledEmbeddedMicrostrip1B2A1R.Structure_Name = "Edge Coupled Embedded Microstrip 1B2A1R"
        _EdgeCoupledEmbeddedMicrostrip1E1B1A.Structure_Name = "Edge Coupled Embedded Microstrip 1E1B1A"
        _EmbeddedCoplanarStrips1B1A.Structure_Name = "Embedded Coplanar Strips 1B1A"
        _EmbeddedCoplanarStrips2B1A.Structure_Name = "Embedded Coplanar Strips 2B1A"
        _EmbeddedCoplanarStripsWithGround1B1A.Structure_Name = "Embedded Coplanar Strips With Lower GND 1B1A"
        _EmbeddedCoplanarStripsWithGround2B1A.Structure_Name = "Embedded Coplanar Strips With Lower GND 2B1A"
        _EmbeddedCoplanarWaveguide1B1A.Structure_Name = "Embedded Coplanar Waveguide 1B1A"
        _EmbeddedCoplanarWaveguide2B1A.Structure_Name = "Embedded Coplanar Waveguide 2B1A"
        _EmbeddedCoplanarWaveguideWithGround1B1A.Structure_Name = "Embedded Coplanar Waveguide With Lower GND 1B1A"
        _EmbeddedCoplanarWaveguideWithGround2B1A.Structure_Name = "Embedded Coplanar Waveguide With Lower GND 2B1A"
        _EmbeddedMicrostrip1B1A.Structure_Name = "Embedded Microstrip 1B1A"
        _EmbeddedMicrostrip1B2A.Structure_Name = "Embedded Microstrip 1B2A"
        _EmbeddedMicrostrip1E1B1A.Structure_Name = "Embedded Microstrip 1E1B1A"
        _EmbeddedMicrostrip1E1B2A.Structure_Name = "Embedded Microstrip 1E1B2A"
        _EmbeddedMicrostrip2B1A.Structure_Name = "Embedded Microstrip 2B1A"
        _EmbeddedMicrostrip2B2A.Structure_Name = "Embedded Microstrip 2B2A"
        _OffsetCoplanarStrips1B1A.Structure_Name = "Offset Coplanar Strips 1B1A"
        _OffsetCoplanarStrips2B1A.Structure_Name = "Offset Coplanar Strips 2B1A"
        _OffsetCoplanarStrips1B2A.Structure_Name = "Offset Coplanar Strips 1B2A"
        _OffsetCoplanarStrips2B2A.Structure_Name = "Offset Coplanar Strips 2B2A"
        _OffsetCoplanarWaveguide1B1A.Structure_Name = "Offset Coplanar Waveguide 1B1A"
        _OffsetCoplanarWaveguide2B1A.Structure_Name = "Offset Coplanar Waveguide 2B1A"
        _OffsetCoplanarWaveguide1B2A.Structure_Name = "Offset Coplanar Waveguide 1B2A"
        _OffsetCoplanarWaveguide2B2A.Structure_Name = "Offset Coplanar Waveguide 2B2A"
        _OffsetStripline1B1A.Structure_Name = "Offset Stripline 1B1A"
        _OffsetStripline1B2A.Structure_Name = "Offset Stripline 1B2A"
        _OffsetStripline2B1A.Structure_Name = "Offset Stripline 2B1A"
        _OffsetStripline2B2A.Structure_Name = "Offset Stripline 2B2A"
        _SurfaceCoplanarStrips1B.Structure_Name = "Surface Coplanar Strips 1B"
        _SurfaceCoplanarStrips2B.Structure_Name = "Surface Coplanar Strips 2B"
        _SurfaceCoplanarStripsWithGround1B.Structure_Name = "Surface Coplanar Strips With Lower GND 1B"
        _SurfaceCoplanarStripsWithGround2B.Structure_Name = "Surface Coplanar Strips With Lower GND 2B"
        _SurfaceCoplanarWaveguide1B.Structure_Name = "Surface Coplanar Waveguide 1B"
        _SurfaceCoplanarWaveguide2B.Structure_Name = "Surface Coplanar Waveguide 2B"
        _SurfaceCoplanarWaveguideWithGround1B.Structure_Name = "Surface Coplanar Waveguide With Lower GND 1B"
        _SurfaceCoplanarWaveguideWithGround2B.Structure_Name = "Surface Coplanar Waveguide With Lower GND 2B"
        _SurfaceMicrostrip1B.Structure_Name = "Surface Microstrip 1B"
        _SurfaceMicrostrip2B.Structure_Name = "Surface Microstrip 2B"
        _DualCoatedMicrostrip1B.Structure_Name = "Dual Coated Microstrip 1B"
        _DualCoatedMicrostrip2B.Structure_Name = "Dual Coated Microstrip 2B"

        _EdgeCoupledDualCoatedMicrostrip1B.Structure_Name = "Edge Coupled Dual Coated Microstrip 1B"
        _EdgeCoupledDualCoatedMicrostrip2B.Structure_Name = "Edge Coupled Dual Coated Microstrip 2B"
        ' The Dual Coated entries are written "With Lower Gnd", where the earlier entries use
        ' "GND". The strings differ in letter case, so an exact string comparison treats the two
        ' spellings as different.
        _DualCoatedCoplanarWaveguideWithLowerGnd1B.Structure_Name = "Dual Coated Coplanar Waveguide With Lower Gnd 1B"
        _DualCoatedCoplanarWaveguideWithLowerGnd2B.Structure_Name = "Dual Coated Coplanar Waveguide With Lower Gnd 2B"
        _DiffDualCoatedCoplanarWaveguideWithLowerGnd1B.Structure_Name = "Diff Dual Coated Coplanar Waveguide With Lower Gnd 1B"
        _DiffDualCoatedCoplanarWaveguideWithLowerGnd2B.Structure_Name = "Diff Dual Coated Coplanar Waveguide With Lower Gnd 2B"
        _DualCoatedCoplanarStripsWithLowerGnd1B.Structure_Name = "Dual Coated Coplanar Strips With Lower Gnd 1B"
        _DualCoatedCoplanarStripsWithLowerGnd2B.Structure_Name = "Dual Coated Coplanar Strips With Lower Gnd 2B"
        _DiffDualCoatedCoplanarStripsWithLowerGnd1B.Structure_Name = "Diff Dual Coated Coplanar Strips With Lower Gnd 1B"
        _DiffDualCoatedCoplanarStripsWithLowerGnd2B.Structure_Name = "Diff Dual Coated Coplanar Strips With Lower Gnd 2B"

        _EdgeCoupledSurfaceMicrostripWithoutGnd1B.Structure_Name = "Edge Coupled Surface Microstrip Without Gnd 1B"
        _EdgeCoupledSurfaceMicrostripWithoutGnd2B.Structure_Name = "Edge Coupled Surface Microstrip Without Gnd 2B"
        _EdgeCoupledEmbeddedMicrostripWithoutGnd1B1A.Structure_Name = "Edge Coupled Embedded Microstrip Without Gnd 1B1A"
        _EdgeCoupledEmbeddedMicrostripWithoutGnd2B1A.Structure_Name = "Edge Coupled Embedded Microstrip Without Gnd 2B1A"
        _EdgeCoupledEmbeddedMicrostripWithoutGnd1B2A.Structure_Name = "Edge Coupled Embedded Microstrip Without Gnd 1B2A"
        _BroadsideStripline1E2S.Structure_Name = "Broadside Stripline 1E2S"
        _BroadsideStripline1E3S.Structure_Name = "Broadside Stripline 1E3S"
        _BroadsideStriplineWithoutGnd2S.Structure_Name = "Broadside Stripline Without Gnd 2S"

        _EdgeCoupledCoatedMicrostripWithoutGnd1B.Structure_Name = "Edge Coupled Coated Microstrip Without Gnd 1B"
        _EdgeCoupledCoatedMicrostripWithoutGnd2B.Structure_Name = "Edge Coupled Coated Microstrip Without Gnd 2B"

        _Microcoax1B1A.Structure_Name = "Microcoax 1B1A"
        _EdgeCoupledMicrocoax1B1A.Structure_Name = "Edge Coupled Microcoax 1B1A"

        _EmbeddedCoplanarWithCutoutGround1B2A.Structure_Name = "Embedded Coplanar With Cutout Ground 1B2A"
        _OffsetCoplanarWithCutoutGround2B1A.Structure_Name = "Offset Coplanar With Cutout Ground 2B1A"
        _OffsetCoplanarWithCutoutGround1B2A.Structure_Name = "Offset Coplanar With Cutout Ground 1B2A"
        _OffsetCoplanarWithCutoutGround2B2A.Structure_Name = "Offset Coplanar With Cutout Ground 2B2A"
        _CoatedCoplanarWithCutoutGround2B.Structure_Name = "Coated Coplanar With Cutout Ground 2B"
        _CoatedCoplanarWithCutoutGround3B.Structure_Name = "Coated Coplanar With Cutout Ground 3B"

        _DiffEmbeddedCoplanarWithCutoutGround1B2A.Structure_Name = "Diff Embedded Coplanar With Cutout Ground 1B2A"
        _DiffOffsetCoplanarWithCutoutGround2B1A.Structure_Name = "Diff Offset Coplanar With Cutout Ground 2B1A"
        _DiffOffsetCoplanarWithCutoutGround1B2A.Structure_Name = "Diff Offset Coplanar With Cutout Ground 1B2A"
        _DiffOffsetCoplanarWithCutoutGround2B2A.Structure_Name = "Diff Offset Coplanar With Cutout Ground 2B2A"
        _DiffCoatedCoplanarWithCutoutGround2B.Structure_Name = "Diff Coated Coplanar With Cutout Ground 2B"
        _DiffCoatedCoplanarWithCutoutGround3B.Structure_Name = "Diff Coated Coplanar With Cutout Ground 3B"
    End Sub
    ''' <summary>
    ''' Main type for each structure. Single-ended coplanar families take SingleEndedCoplanarStrips
    ''' or SingleEndedCoplanarWaveguide, and their Diff forms take the matching Differential types.
    ''' Edge-coupled lines, the coupled microcoax, and the Diff dual coated and Diff cutout entries
    ''' take plain Differential. Broadside lines take BroadsideCoupled.
    ''' </summary>
    Private Sub SetStructureType()

        _BroadsideStripline2S.Structure_MainType = eSTRUCTURE_MAINTYPE.BroadsideCoupled
        _BroadsideStripline3S.Structure_MainType = eSTRUCTURE_MAINTYPE.BroadsideCoupled
        _CoatedCoplanarStrips1B.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarStrips
        _CoatedCoplanarStrips2B.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarStrips
        _CoatedCoplanarStripsWithGround1B.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarStrips
        _CoatedCoplanarStripsWithGround2B.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarStrips
        _CoatedCoplanarWaveguide1B.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarWaveguide
        _CoatedCoplanarWaveguide2B.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarWaveguide
        _CoatedCoplanarWaveguideWithGround1B.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarWaveguide
        _CoatedCoplanarWaveguideWithGround2B.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarWaveguide
        _CoatedMicrostrip1B.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEnded
        _CoatedMicrostrip2B.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEnded
        _DiffCoatedCoplanarStrips1B.Structure_MainType = eSTRUCTURE_MAINTYPE.DifferentialCoplanarStrips
        _DiffCoatedCoplanarStrips2B.Structure_MainType = eSTRUCTURE_MAINTYPE.DifferentialCoplanarStrips
        _DiffCoatedCoplanarStripsWithGround1B.Structure_MainType = eSTRUCTURE_MAINTYPE.DifferentialCoplanarStrips
        _DiffCoatedCoplanarStripsWithGround2B.Structure_MainType = eSTRUCTURE_MAINTYPE.DifferentialCoplanarStrips
        _DiffCoatedCoplanarWaveguide1B.Structure_MainType = eSTRUCTURE_MAINTYPE.DifferentialCoplanarWaveguide
        _DiffCoatedCoplanarWaveguide2B.Structure_MainType = eSTRUCTURE_MAINTYPE.DifferentialCoplanarWaveguide
        _DiffCoatedCoplanarWaveguideWithGround1B.Structure_MainType = eSTRUCTURE_MAINTYPE.DifferentialCoplanarWaveguide
        _DiffCoatedCoplanarWaveguideWithGround2B.Structure_MainType = eSTRUCTURE_MAINTYPE.DifferentialCoplanarWaveguide
        _DiffEmbeddedCoplanarStrips1B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.DifferentialCoplanarStrips
        _DiffEmbeddedCoplanarStrips2B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.DifferentialCoplanarStrips
        _DiffEmbeddedCoplanarStripsWithGround1B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.DifferentialCoplanarStrips
        _DiffEmbeddedCoplanarStripsWithGround2B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.DifferentialCoplanarStrips
        _DiffEmbeddedCoplanarWaveguide1B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.DifferentialCoplanarWaveguide
        _DiffEmbeddedCoplanarWaveguide2B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.DifferentialCoplanarWaveguide
        _DiffEmbeddedCoplanarWaveguideWithGround1B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.DifferentialCoplanarWaveguide
        _DiffEmbeddedCoplanarWaveguideWithGround2B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.DifferentialCoplanarWaveguide
        _DiffOffsetCoplanarStrips1B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.DifferentialCoplanarStrips
        _DiffOffsetCoplanarStrips2B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.DifferentialCoplanarStrips
        _DiffOffsetCoplanarStrips1B2A.Structure_MainType = eSTRUCTURE_MAINTYPE.DifferentialCoplanarStrips
        _DiffOffsetCoplanarStrips2B2A.Structure_MainType = eSTRUCTURE_MAINTYPE.DifferentialCoplanarStrips
        _DiffOffsetCoplanarWaveguide1B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.DifferentialCoplanarWaveguide
        _DiffOffsetCoplanarWaveguide2B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.DifferentialCoplanarWaveguide
        _DiffOffsetCoplanarWaveguide1B2A.Structure_MainType = eSTRUCTURE_MAINTYPE.DifferentialCoplanarWaveguide
        _DiffOffsetCoplanarWaveguide2B2A.Structure_MainType = eSTRUCTURE_MAINTYPE.DifferentialCoplanarWaveguide
        _DiffSurfaceCoplanarStrips1B.Structure_MainType = eSTRUCTURE_MAINTYPE.DifferentialCoplanarStrips
        _DiffSurfaceCoplanarStrips2B.Structure_MainType = eSTRUCTURE_MAINTYPE.DifferentialCoplanarStrips
        _DiffSurfaceCoplanarStripsWithGround1B.Structure_MainType = eSTRUCTURE_MAINTYPE.DifferentialCoplanarStrips
        _DiffSurfaceCoplanarStripsWithGround2B.Structure_MainType = eSTRUCTURE_MAINTYPE.DifferentialCoplanarStrips
        _DiffSurfaceCoplanarWaveguide1B.Structure_MainType = eSTRUCTURE_MAINTYPE.DifferentialCoplanarWaveguide
        _DiffSurfaceCoplanarWaveguide2B.Structure_MainType = eSTRUCTURE_MAINTYPE.DifferentialCoplanarWaveguide
        _DiffSurfaceCoplanarWaveguideWithGround1B.Structure_MainType = eSTRUCTURE_MAINTYPE.DifferentialCoplanarWaveguide
        _DiffSurfaceCoplanarWaveguideWithGround2B.Structure_MainType = eSTRUCTURE_MAINTYPE.DifferentialCoplanarWaveguide
        ' Every edge-coupled microstrip and stripline, with or without ground, takes plain
        ' Differential rather than a coplanar type.
        _EdgeCoupledCoatedMicrostrip1B.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential
        _EdgeCoupledCoatedMicrostrip2B.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential
        _EdgeCoupledEmbeddedMicrostrip1B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential
        _EdgeCoupledEmbeddedMicrostrip1B1A1R.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential
        _EdgeCoupledEmbeddedMicrostrip1B2A.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential
        _EdgeCoupledEmbeddedMicrostrip1E1B2A.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential

        _EdgeCoupledEmbeddedMicrostrip2B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential
        _EdgeCoupledEmbeddedMicrostrip2B1A1R.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential
        _EdgeCoupledEmbeddedMicrostrip2B2A.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential
        _EdgeCoupledEmbeddedMicrostrip2B2A1R.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential
        _EdgeCoupledOffsetStripline1B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential
        _EdgeCoupledOffsetStripline1B1A1R.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential
        _EdgeCoupledOffsetStripline1B2A.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential
        _EdgeCoupledOffsetStripline1B2A1R.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential
        _EdgeCoupledOffsetStripline2B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential
        _EdgeCoupledOffsetStripline2B1A1R.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential
        _EdgeCoupledOffsetStripline2B2A.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential
        _EdgeCoupledOffsetStripline2B2A1R.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential
        _EdgeCoupledSurfaceMicrostrip1B.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential
        _EdgeCoupledSurfaceMicrostrip2B.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential
        _EdgeCoupledEmbeddedMicrostrip1B2A1R.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential
        _EdgeCoupledEmbeddedMicrostrip1E1B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential
        _EmbeddedCoplanarStrips1B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarStrips
        _EmbeddedCoplanarStrips2B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarStrips
        _EmbeddedCoplanarStripsWithGround1B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarStrips
        _EmbeddedCoplanarStripsWithGround2B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarStrips
        _EmbeddedCoplanarWaveguide1B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarWaveguide
        _EmbeddedCoplanarWaveguide2B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarWaveguide
        _EmbeddedCoplanarWaveguideWithGround1B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarWaveguide
        _EmbeddedCoplanarWaveguideWithGround2B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarWaveguide
        _EmbeddedMicrostrip1B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEnded
        _EmbeddedMicrostrip1B2A.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEnded
        _EmbeddedMicrostrip1E1B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEnded
        _EmbeddedMicrostrip1E1B2A.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEnded
        _EmbeddedMicrostrip2B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEnded
        _EmbeddedMicrostrip2B2A.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEnded
        _OffsetCoplanarStrips1B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarStrips
        _OffsetCoplanarStrips2B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarStrips
        _OffsetCoplanarStrips1B2A.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarStrips
        _OffsetCoplanarStrips2B2A.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarStrips
        _OffsetCoplanarWaveguide1B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarWaveguide
        _OffsetCoplanarWaveguide2B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarWaveguide
        _OffsetCoplanarWaveguide1B2A.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarWaveguide
        _OffsetCoplanarWaveguide2B2A.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarWaveguide
        _OffsetStripline1B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEnded
        _OffsetStripline1B2A.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEnded
        _OffsetStripline2B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEnded
        _OffsetStripline2B2A.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEnded
        _SurfaceCoplanarStrips1B.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarStrips
        _SurfaceCoplanarStrips2B.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarStrips
        _SurfaceCoplanarStripsWithGround1B.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarStrips
        _SurfaceCoplanarStripsWithGround2B.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarStrips
        _SurfaceCoplanarWaveguide1B.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarWaveguide
        _SurfaceCoplanarWaveguide2B.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarWaveguide
        _SurfaceCoplanarWaveguideWithGround1B.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarWaveguide
        _SurfaceCoplanarWaveguideWithGround2B.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarWaveguide
        _SurfaceMicrostrip1B.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEnded
        _SurfaceMicrostrip2B.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEnded
        _DualCoatedMicrostrip1B.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEnded
        _DualCoatedMicrostrip2B.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEnded

        _EdgeCoupledDualCoatedMicrostrip1B.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential
        _EdgeCoupledDualCoatedMicrostrip2B.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential
        ' The Dual Coated coplanar entries take plain SingleEnded, and their Diff forms plain
        ' Differential, not the coplanar types used by the other coplanar families. A test for
        ' SingleEndedCoplanarWaveguide or DifferentialCoplanarStrips therefore does not match
        ' them.
        _DualCoatedCoplanarWaveguideWithLowerGnd1B.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEnded
        _DualCoatedCoplanarWaveguideWithLowerGnd2B.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEnded
        _DiffDualCoatedCoplanarWaveguideWithLowerGnd1B.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential
        _DiffDualCoatedCoplanarWaveguideWithLowerGnd2B.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential
        _DualCoatedCoplanarStripsWithLowerGnd1B.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEnded
        _DualCoatedCoplanarStripsWithLowerGnd2B.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEnded
        _DiffDualCoatedCoplanarStripsWithLowerGnd1B.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential
        _DiffDualCoatedCoplanarStripsWithLowerGnd2B.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential

        _EdgeCoupledSurfaceMicrostripWithoutGnd1B.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential
        _EdgeCoupledSurfaceMicrostripWithoutGnd2B.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential
        _EdgeCoupledEmbeddedMicrostripWithoutGnd1B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential
        _EdgeCoupledEmbeddedMicrostripWithoutGnd2B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential
        _EdgeCoupledEmbeddedMicrostripWithoutGnd1B2A.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential
        _BroadsideStripline1E2S.Structure_MainType = eSTRUCTURE_MAINTYPE.BroadsideCoupled
        _BroadsideStripline1E3S.Structure_MainType = eSTRUCTURE_MAINTYPE.BroadsideCoupled
        _BroadsideStriplineWithoutGnd2S.Structure_MainType = eSTRUCTURE_MAINTYPE.BroadsideCoupled

        _EdgeCoupledCoatedMicrostripWithoutGnd1B.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential
        _EdgeCoupledCoatedMicrostripWithoutGnd2B.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential

        _Microcoax1B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEnded
        _EdgeCoupledMicrocoax1B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential

        ' The cutout-ground entries likewise take plain SingleEnded, and their Diff forms below
        ' take plain Differential.
        _EmbeddedCoplanarWithCutoutGround1B2A.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEnded
        _OffsetCoplanarWithCutoutGround2B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEnded
        _OffsetCoplanarWithCutoutGround1B2A.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEnded
        _OffsetCoplanarWithCutoutGround2B2A.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEnded
        _CoatedCoplanarWithCutoutGround2B.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEnded
        _CoatedCoplanarWithCutoutGround3B.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEnded

        _DiffEmbeddedCoplanarWithCutoutGround1B2A.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential
        _DiffOffsetCoplanarWithCutoutGround2B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential
        _DiffOffsetCoplanarWithCutoutGround1B2A.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential
        _DiffOffsetCoplanarWithCutoutGround2B2A.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential
        _DiffCoatedCoplanarWithCutoutGround2B.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential
        _DiffCoatedCoplanarWithCutoutGround3B.Structure_MainType = eSTRUCTURE_MAINTYPE.Differential
    End Sub
    ''' <summary>
    ''' Returns the field whose code matches the argument. An unknown code, including 0 or a
    ''' negative value, does not throw and does not return Nothing; it gets a fresh CStructure from
    ''' Case Else.
    ''' </summary>
    Public Function GetStructureObjByNumber(ByVal p_strStructureNumber As Integer) As CStructure
        Dim structureret As New CStructure

        ' Select Case takes the first matching Case, so a code listed twice would make the later
        ' entry unreachable. Case order has no other effect; 452 coming before 451 changes
        ' nothing. This table repeats SetStructureNumbers by hand, so changing a code there
        ' without changing it here breaks the lookup for that structure.
        Select Case p_strStructureNumber
            Case 1132
                structureret = _BroadsideStripline2S
            Case 1133
                structureret = _BroadsideStripline3S
            Case 851
                structureret = _CoatedCoplanarStrips1B
            Case 852
                structureret = _CoatedCoplanarStrips2B
            Case 452
                structureret = _CoatedCoplanarStripsWithGround2B
            Case 451
                structureret = _CoatedCoplanarStripsWithGround1B
            Case 651
                structureret = _CoatedCoplanarWaveguide1B
            Case 652
                structureret = _CoatedCoplanarWaveguide2B
            Case 251
                structureret = _CoatedCoplanarWaveguideWithGround1B
            Case 252
                structureret = _CoatedCoplanarWaveguideWithGround2B
            Case 51
                structureret = _CoatedMicrostrip1B
            Case 52
                structureret = _CoatedMicrostrip2B
            Case 951
                structureret = _DiffCoatedCoplanarStrips1B
            Case 952
                structureret = _DiffCoatedCoplanarStrips2B
            Case 551
                structureret = _DiffCoatedCoplanarStripsWithGround1B
            Case 552
                structureret = _DiffCoatedCoplanarStripsWithGround2B
            Case 751
                structureret = _DiffCoatedCoplanarWaveguide1B
            Case 752
                structureret = _DiffCoatedCoplanarWaveguide2B
            Case 351
                structureret = _DiffCoatedCoplanarWaveguideWithGround1B
            Case 352
                structureret = _DiffCoatedCoplanarWaveguideWithGround2B
            Case 922
                structureret = _DiffEmbeddedCoplanarStrips1B1A
            Case 923
                structureret = _DiffEmbeddedCoplanarStrips2B1A
            Case 522
                structureret = _DiffEmbeddedCoplanarStripsWithGround1B1A
            Case 523
                structureret = _DiffEmbeddedCoplanarStripsWithGround2B1A
            Case 722
                structureret = _DiffEmbeddedCoplanarWaveguide1B1A
            Case 723
                structureret = _DiffEmbeddedCoplanarWaveguide2B1A
            Case 322
                structureret = _DiffEmbeddedCoplanarWaveguideWithGround1B1A
            Case 323
                structureret = _DiffEmbeddedCoplanarWaveguideWithGround2B1A
            Case 532
                structureret = _DiffOffsetCoplanarStrips1B1A
            Case 533
                structureret = _DiffOffsetCoplanarStrips2B1A
            Case 534
                structureret = _DiffOffsetCoplanarStrips1B2A
            Case 535
                structureret = _DiffOffsetCoplanarStrips2B2A
            Case 332
                structureret = _DiffOffsetCoplanarWaveguide1B1A
            Case 333
                structureret = _DiffOffsetCoplanarWaveguide2B1A
            Case 334
                structureret = _DiffOffsetCoplanarWaveguide1B2A
            Case 335
                structureret = _DiffOffsetCoplanarWaveguide2B2A
            Case 911
                structureret = _DiffSurfaceCoplanarStrips1B
            Case 912
                structureret = _DiffSurfaceCoplanarStrips2B
            Case 511
                structureret = _DiffSurfaceCoplanarStripsWithGround1B
            Case 512
                structureret = _DiffSurfaceCoplanarStripsWithGround2B
            Case 711
                structureret = _DiffSurfaceCoplanarWaveguide1B
            Case 712
                structureret = _DiffSurfaceCoplanarWaveguide2B
            Case 311
                structureret = _DiffSurfaceCoplanarWaveguideWithGround1B
            Case 312
                structureret = _DiffSurfaceCoplanarWaveguideWithGround2B
            Case 151
                structureret = _EdgeCoupledCoatedMicrostrip1B
            Case 152
                structureret = _EdgeCoupledCoatedMicrostrip2B
            Case 122
                structureret = _EdgeCoupledEmbeddedMicrostrip1B1A
            Case 128
                structureret = _EdgeCoupledEmbeddedMicrostrip1B1A1R

            Case 125
                structureret = _EdgeCoupledEmbeddedMicrostrip1B2A
            Case 165
                structureret = _EdgeCoupledEmbeddedMicrostrip1E1B2A

            Case 123
                structureret = _EdgeCoupledEmbeddedMicrostrip2B1A
            Case 129
                structureret = _EdgeCoupledEmbeddedMicrostrip2B1A1R
            Case 124
                structureret = _EdgeCoupledEmbeddedMicrostrip2B2A
            Case 194
                structureret = _EdgeCoupledEmbeddedMicrostrip2B2A1R
            Case 132
                structureret = _EdgeCoupledOffsetStripline1B1A
            Case 137
                structureret = _EdgeCoupledOffsetStripline1B1A1R
            Case 135
                structureret = _EdgeCoupledOffsetStripline1B2A
            Case 139
                structureret = _EdgeCoupledOffsetStripline1B2A1R
            Case 133
                structureret = _EdgeCoupledOffsetStripline2B1A
            Case 138
                structureret = _EdgeCoupledOffsetStripline2B1A1R
            Case 134
                structureret = _EdgeCoupledOffsetStripline2B2A
            Case 140
                structureret = _EdgeCoupledOffsetStripline2B2A1R
            Case 111
                structureret = _EdgeCoupledSurfaceMicrostrip1B
            Case 112
                structureret = _EdgeCoupledSurfaceMicrostrip2B
            Case 127
                structureret = _EdgeCoupledEmbeddedMicrostrip1B2A1R
            Case 164
                structureret = _EdgeCoupledEmbeddedMicrostrip1E1B1A
            Case 822
                structureret = _EmbeddedCoplanarStrips1B1A
            Case 823
                structureret = _EmbeddedCoplanarStrips2B1A
            Case 422
                structureret = _EmbeddedCoplanarStripsWithGround1B1A
            Case 423
                structureret = _EmbeddedCoplanarStripsWithGround2B1A
            Case 622
                structureret = _EmbeddedCoplanarWaveguide1B1A
            Case 623
                structureret = _EmbeddedCoplanarWaveguide2B1A
            Case 222
                structureret = _EmbeddedCoplanarWaveguideWithGround1B1A
            Case 223
                structureret = _EmbeddedCoplanarWaveguideWithGround2B1A
            Case 22
                structureret = _EmbeddedMicrostrip1B1A
            Case 25
                structureret = _EmbeddedMicrostrip1B2A
            Case 64
                structureret = _EmbeddedMicrostrip1E1B1A
            Case 65
                structureret = _EmbeddedMicrostrip1E1B2A
            Case 23
                structureret = _EmbeddedMicrostrip2B1A
            Case 24
                structureret = _EmbeddedMicrostrip2B2A
            Case 432
                structureret = _OffsetCoplanarStrips1B1A
            Case 433
                structureret = _OffsetCoplanarStrips2B1A
            Case 434
                structureret = _OffsetCoplanarStrips1B2A
            Case 435
                structureret = _OffsetCoplanarStrips2B2A
            Case 232
                structureret = _OffsetCoplanarWaveguide1B1A
            Case 233
                structureret = _OffsetCoplanarWaveguide2B1A
            Case 234
                structureret = _OffsetCoplanarWaveguide1B2A
            Case 235
                structureret = _OffsetCoplanarWaveguide2B2A
            Case 32
                structureret = _OffsetStripline1B1A
            Case 35
                structureret = _OffsetStripline1B2A
            Case 33
                structureret = _OffsetStripline2B1A
            Case 34
                structureret = _OffsetStripline2B2A
            Case 811
                structureret = _SurfaceCoplanarStrips1B
            Case 812
                structureret = _SurfaceCoplanarStrips2B
            Case 411
                structureret = _SurfaceCoplanarStripsWithGround1B
            Case 412
                structureret = _SurfaceCoplanarStripsWithGround2B
            Case 611
                structureret = _SurfaceCoplanarWaveguide1B
            Case 612
                structureret = _SurfaceCoplanarWaveguide2B
            Case 211
                structureret = _SurfaceCoplanarWaveguideWithGround1B
            Case 212
                structureret = _SurfaceCoplanarWaveguideWithGround2B
            Case 11
                structureret = _SurfaceMicrostrip1B
            Case 12
                structureret = _SurfaceMicrostrip2B
            Case 55
                structureret = _DualCoatedMicrostrip1B
            Case 56
                structureret = _DualCoatedMicrostrip2B

            Case 155
                structureret = _EdgeCoupledDualCoatedMicrostrip1B
            Case 156
                structureret = _EdgeCoupledDualCoatedMicrostrip2B
            Case 255
                structureret = _DualCoatedCoplanarWaveguideWithLowerGnd1B
            Case 256
                structureret = _DualCoatedCoplanarWaveguideWithLowerGnd2B
            Case 355
                structureret = _DiffDualCoatedCoplanarWaveguideWithLowerGnd1B
            Case 356
                structureret = _DiffDualCoatedCoplanarWaveguideWithLowerGnd2B
            Case 455
                structureret = _DualCoatedCoplanarStripsWithLowerGnd1B
            Case 456
                structureret = _DualCoatedCoplanarStripsWithLowerGnd2B
            Case 555
                structureret = _DiffDualCoatedCoplanarStripsWithLowerGnd1B
            Case 556
                structureret = _DiffDualCoatedCoplanarStripsWithLowerGnd2B


            Case 1111
                structureret = _EdgeCoupledSurfaceMicrostripWithoutGnd1B
            Case 1112
                structureret = _EdgeCoupledSurfaceMicrostripWithoutGnd2B
            Case 1122
                structureret = _EdgeCoupledEmbeddedMicrostripWithoutGnd1B1A
            Case 1123
                structureret = _EdgeCoupledEmbeddedMicrostripWithoutGnd2B1A
            Case 1125
                structureret = _EdgeCoupledEmbeddedMicrostripWithoutGnd1B2A
            Case 1134
                structureret = _BroadsideStripline1E2S
            Case 1135
                structureret = _BroadsideStripline1E3S
            Case 1136
                structureret = _BroadsideStriplineWithoutGnd2S

            Case 1151
                structureret = _EdgeCoupledCoatedMicrostripWithoutGnd1B
            Case 1152
                structureret = _EdgeCoupledCoatedMicrostripWithoutGnd2B


            Case 1512
                structureret = _Microcoax1B1A
            Case 1522
                structureret = _EdgeCoupledMicrocoax1B1A

            Case 8223
                structureret = _EmbeddedCoplanarWithCutoutGround1B2A
            Case 8233
                structureret = _OffsetCoplanarWithCutoutGround2B1A
            Case 8234
                structureret = _OffsetCoplanarWithCutoutGround1B2A
            Case 8235
                structureret = _OffsetCoplanarWithCutoutGround2B2A
            Case 8252
                structureret = _CoatedCoplanarWithCutoutGround2B
            Case 8253
                structureret = _CoatedCoplanarWithCutoutGround3B

            Case 8323
                structureret = _DiffEmbeddedCoplanarWithCutoutGround1B2A
            Case 8333
                structureret = _DiffOffsetCoplanarWithCutoutGround2B1A
            Case 8334
                structureret = _DiffOffsetCoplanarWithCutoutGround1B2A
            Case 8335
                structureret = _DiffOffsetCoplanarWithCutoutGround2B2A
            Case 8352
                structureret = _DiffCoatedCoplanarWithCutoutGround2B
            Case 8353
                structureret = _DiffCoatedCoplanarWithCutoutGround3B

            ' Fallback for any code not listed above. It returns a new CStructure with none of the
            ' name, number or type values set in this class. The object is not part of
            ' StructuresList, and each call returns a different one.
            Case Else
                structureret = New CStructure

        End Select

        Return structureret

    End Function

End Class
