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
    ''' <summary>
    ''' BroadsideStripline2S and 3S are the first two fields, so they are also the first two entries
    ''' of StructuresList, at index 0 and 1. The other three BroadsideCoupled structures (1E2S, 1E3S
    ''' and WithoutGnd2S) are declared much further down. The five broadside entries are therefore
    ''' not next to each other in the list.
    ''' </summary>
    Private _BroadsideStripline3S As New CStructure()
    ''' <summary>
    ''' Each field gets its object from its own New initializer. Field initializers run before the
    ''' body of Sub New, so InitialiseAll always finds an object in each field and only sets
    ''' properties on it. No code in this class assigns another object to any of these fields. A
    ''' reference taken from StructuresList or from GetStructureObjByNumber therefore stays the one
    ''' the catalogue keeps using.
    ''' </summary>
    Private _CoatedCoplanarStrips1B As New CStructure()
    Private _CoatedCoplanarStrips2B As New CStructure()
    ''' <summary>
    ''' Fields named WithGround are numbered, named and looked up through constants spelled
    ''' WITHLOWERGND, for example kintCOATEDCOPLANARSTRIPSWITHLOWERGND1B for this field. A text
    ''' search for the field name will not reach its constants, so follow the assignments in the
    ''' three setters instead.
    ''' </summary>
    Private _CoatedCoplanarStripsWithGround1B As New CStructure()
    Private _CoatedCoplanarStripsWithGround2B As New CStructure()
    Private _CoatedCoplanarWaveguide1B As New CStructure()
    Private _CoatedCoplanarWaveguide2B As New CStructure()
    Private _CoatedCoplanarWaveguideWithGround1B As New CStructure()
    Private _CoatedCoplanarWaveguideWithGround2B As New CStructure()
    ''' <summary>
    ''' Coated microstrip 1B and 2B take plain SingleEnded. The coupled form of the same family,
    ''' EdgeCoupledCoatedMicrostrip, is declared in the edge-coupled block and takes Differential.
    ''' </summary>
    Private _CoatedMicrostrip1B As New CStructure()
    Private _CoatedMicrostrip2B As New CStructure()
    ''' <summary>
    ''' The Diff coated coplanar block mirrors the eight coated coplanar fields above it, suffix for
    ''' suffix and in the same order. The same order holds in every table of the class, so comparing
    ''' a Diff entry with its partner means looking eight lines back in each setter.
    ''' </summary>
    Private _DiffCoatedCoplanarStrips1B As New CStructure()
    Private _DiffCoatedCoplanarStrips2B As New CStructure()
    Private _DiffCoatedCoplanarStripsWithGround1B As New CStructure()
    Private _DiffCoatedCoplanarStripsWithGround2B As New CStructure()
    Private _DiffCoatedCoplanarWaveguide1B As New CStructure()
    Private _DiffCoatedCoplanarWaveguide2B As New CStructure()
    Private _DiffCoatedCoplanarWaveguideWithGround1B As New CStructure()
    Private _DiffCoatedCoplanarWaveguideWithGround2B As New CStructure()
    ''' <summary>
    ''' Diff embedded coplanar entries carry only the 1A layer suffix, as 1B1A and 2B1A. The
    ''' single-ended embedded coplanar fields declared later match this, and neither set has a 2A
    ''' form in this class.
    ''' </summary>
    Private _DiffEmbeddedCoplanarStrips1B1A As New CStructure()
    Private _DiffEmbeddedCoplanarStrips2B1A As New CStructure()
    Private _DiffEmbeddedCoplanarStripsWithGround1B1A As New CStructure()
    Private _DiffEmbeddedCoplanarStripsWithGround2B1A As New CStructure()
    Private _DiffEmbeddedCoplanarWaveguide1B1A As New CStructure()
    Private _DiffEmbeddedCoplanarWaveguide2B1A As New CStructure()
    Private _DiffEmbeddedCoplanarWaveguideWithGround1B1A As New CStructure()
    Private _DiffEmbeddedCoplanarWaveguideWithGround2B1A As New CStructure()
    ''' <summary>
    ''' The offset coplanar families, Diff and single-ended, carry all four combinations of 1B or 2B
    ''' with 1A or 2A, always in the order 1B1A, 2B1A, 1B2A, 2B2A. Every table of the class repeats
    ''' that order, so list positions within the group follow it as well.
    ''' </summary>
    Private _DiffOffsetCoplanarStrips1B1A As New CStructure()
    Private _DiffOffsetCoplanarStrips2B1A As New CStructure()
    Private _DiffOffsetCoplanarStrips1B2A As New CStructure()
    Private _DiffOffsetCoplanarStrips2B2A As New CStructure()
    Private _DiffOffsetCoplanarWaveguide1B1A As New CStructure()
    Private _DiffOffsetCoplanarWaveguide2B1A As New CStructure()
    Private _DiffOffsetCoplanarWaveguide1B2A As New CStructure()
    Private _DiffOffsetCoplanarWaveguide2B2A As New CStructure()
    ''' <summary>
    ''' Surface coplanar fields, Diff here and single-ended further down, carry only a B suffix with
    ''' no A part. Each set holds eight fields, four given a strips type and four a waveguide type.
    ''' </summary>
    Private _DiffSurfaceCoplanarStrips1B As New CStructure()
    Private _DiffSurfaceCoplanarStrips2B As New CStructure()
    Private _DiffSurfaceCoplanarStripsWithGround1B As New CStructure()
    Private _DiffSurfaceCoplanarStripsWithGround2B As New CStructure()
    Private _DiffSurfaceCoplanarWaveguide1B As New CStructure()
    Private _DiffSurfaceCoplanarWaveguide2B As New CStructure()
    Private _DiffSurfaceCoplanarWaveguideWithGround1B As New CStructure()
    Private _DiffSurfaceCoplanarWaveguideWithGround2B As New CStructure()
    ''' <summary>
    ''' Edge-coupled fields make up most of the Differential group. Of the 42 Differential
    ''' assignments in SetStructureType, 32 go to fields whose name begins with EdgeCoupled. The
    ''' other 10 go to the four Diff dual coated fields and the six Diff cutout fields.
    ''' </summary>
    Private _EdgeCoupledCoatedMicrostrip1B As New CStructure()
    Private _EdgeCoupledCoatedMicrostrip2B As New CStructure()
    Private _EdgeCoupledEmbeddedMicrostrip1B1A As New CStructure()
    ''' <summary>
    ''' The 1R suffix is found only on edge-coupled embedded microstrip and edge-coupled offset
    ''' stripline fields. The single-line embedded microstrip and offset stripline families have no
    ''' 1R form.
    ''' </summary>
    Private _EdgeCoupledEmbeddedMicrostrip1B1A1R As New CStructure()
    Private _EdgeCoupledEmbeddedMicrostrip1B2A As New CStructure()
    ''' <summary>
    ''' The 1E prefix appears only on embedded microstrip fields, single-line and edge-coupled, and
    ''' on the broadside 1E2S and 1E3S fields.
    ''' </summary>
    Private _EdgeCoupledEmbeddedMicrostrip1E1B2A As New CStructure()
    Private _EdgeCoupledEmbeddedMicrostrip2B1A As New CStructure()
    Private _EdgeCoupledEmbeddedMicrostrip2B1A1R As New CStructure()
    Private _EdgeCoupledEmbeddedMicrostrip2B2A As New CStructure()
    Private _EdgeCoupledEmbeddedMicrostrip2B2A1R As New CStructure()
    ''' <summary>
    ''' Edge-coupled offset stripline covers all eight combinations of 1B or 2B, 1A or 2A, and with
    ''' or without 1R, and each 1R field is declared straight after its partner. Its single-line
    ''' counterpart, OffsetStripline, has only the four combinations without 1R.
    ''' </summary>
    Private _EdgeCoupledOffsetStripline1B1A As New CStructure()
    Private _EdgeCoupledOffsetStripline1B1A1R As New CStructure()
    Private _EdgeCoupledOffsetStripline1B2A As New CStructure()
    Private _EdgeCoupledOffsetStripline1B2A1R As New CStructure()
    Private _EdgeCoupledOffsetStripline2B1A As New CStructure()
    Private _EdgeCoupledOffsetStripline2B1A1R As New CStructure()
    Private _EdgeCoupledOffsetStripline2B2A As New CStructure()
    Private _EdgeCoupledOffsetStripline2B2A1R As New CStructure()
    ''' <summary>
    ''' EdgeCoupledSurfaceMicrostrip 1B and 2B each have a Without Gnd partner with the same suffix,
    ''' declared later. All four take Differential.
    ''' </summary>
    Private _EdgeCoupledSurfaceMicrostrip1B As New CStructure()
    Private _EdgeCoupledSurfaceMicrostrip2B As New CStructure()
    ''' <summary>
    ''' These two edge-coupled embedded fields are declared after the surface pair rather than with
    ''' the other edge-coupled embedded fields. Every table in the class repeats that placement:
    ''' numbers, names, types, list order and lookup Cases.
    ''' </summary>
    Private _EdgeCoupledEmbeddedMicrostrip1B2A1R As New CStructure()
    Private _EdgeCoupledEmbeddedMicrostrip1E1B1A As New CStructure()
    ''' <summary>
    ''' Embedded coplanar strips and waveguide, with and without the lower ground, all use the 1A
    ''' suffix only. Their Diff partners, with the same suffixes, were declared earlier in the Diff
    ''' embedded block.
    ''' </summary>
    Private _EmbeddedCoplanarStrips1B1A As New CStructure()
    Private _EmbeddedCoplanarStrips2B1A As New CStructure()
    Private _EmbeddedCoplanarStripsWithGround1B1A As New CStructure()
    Private _EmbeddedCoplanarStripsWithGround2B1A As New CStructure()
    Private _EmbeddedCoplanarWaveguide1B1A As New CStructure()
    Private _EmbeddedCoplanarWaveguide2B1A As New CStructure()
    Private _EmbeddedCoplanarWaveguideWithGround1B1A As New CStructure()
    Private _EmbeddedCoplanarWaveguideWithGround2B1A As New CStructure()
    ''' <summary>
    ''' Embedded microstrip has six single-line forms. Each has an edge-coupled field with the same
    ''' suffix in the edge-coupled block, so a single line and its coupled form sit far apart in
    ''' StructuresList.
    ''' </summary>
    Private _EmbeddedMicrostrip1B1A As New CStructure()
    Private _EmbeddedMicrostrip1B2A As New CStructure()
    Private _EmbeddedMicrostrip1E1B1A As New CStructure()
    Private _EmbeddedMicrostrip1E1B2A As New CStructure()
    Private _EmbeddedMicrostrip2B1A As New CStructure()
    Private _EmbeddedMicrostrip2B2A As New CStructure()
    ''' <summary>
    ''' Single-ended offset coplanar fields come in two sets of four, strips then waveguide. They
    ''' mirror the Diff offset coplanar fields declared earlier, suffix for suffix.
    ''' </summary>
    Private _OffsetCoplanarStrips1B1A As New CStructure()
    Private _OffsetCoplanarStrips2B1A As New CStructure()
    Private _OffsetCoplanarStrips1B2A As New CStructure()
    Private _OffsetCoplanarStrips2B2A As New CStructure()
    Private _OffsetCoplanarWaveguide1B1A As New CStructure()
    Private _OffsetCoplanarWaveguide2B1A As New CStructure()
    Private _OffsetCoplanarWaveguide1B2A As New CStructure()
    Private _OffsetCoplanarWaveguide2B2A As New CStructure()
    ''' <summary>
    ''' Offset stripline is the only stripline family typed SingleEnded; broadside striplines are
    ''' BroadsideCoupled and edge-coupled offset striplines are Differential. Its four forms use the
    ''' same 1B/2B and 1A/2A combinations as the offset coplanar fields, with no 1R form.
    ''' </summary>
    Private _OffsetStripline1B1A As New CStructure()
    Private _OffsetStripline1B2A As New CStructure()
    Private _OffsetStripline2B1A As New CStructure()
    Private _OffsetStripline2B2A As New CStructure()
    ''' <summary>
    ''' Single-ended surface coplanar fields follow the same eight-field pattern as their Diff
    ''' partners declared earlier. The 1B and 2B forms of each pair sit side by side in every table.
    ''' </summary>
    Private _SurfaceCoplanarStrips1B As New CStructure()
    Private _SurfaceCoplanarStrips2B As New CStructure()
    Private _SurfaceCoplanarStripsWithGround1B As New CStructure()
    Private _SurfaceCoplanarStripsWithGround2B As New CStructure()
    Private _SurfaceCoplanarWaveguide1B As New CStructure()
    Private _SurfaceCoplanarWaveguide2B As New CStructure()
    Private _SurfaceCoplanarWaveguideWithGround1B As New CStructure()
    Private _SurfaceCoplanarWaveguideWithGround2B As New CStructure()
    ''' <summary>
    ''' Surface microstrip 1B and 2B are typed SingleEnded and sit at list indices 100 and 101.
    ''' </summary>
    Private _SurfaceMicrostrip1B As New CStructure()
    Private _SurfaceMicrostrip2B As New CStructure()
    ''' <summary>
    ''' Dual coated microstrip 1B and 2B end the run of single-line microstrip fields and take list
    ''' indices 102 and 103. Their edge-coupled pair follows directly.
    ''' </summary>
    Private _DualCoatedMicrostrip1B As New CStructure()
    Private _DualCoatedMicrostrip2B As New CStructure()

    ''' <summary>
    ''' From here to DiffDualCoatedCoplanarStripsWithLowerGnd2B the field names say WithLowerGnd,
    ''' where the older coplanar fields say WithGround. The constants for both spell the ground part
    ''' WITHLOWERGND.
    ''' </summary>
    Private _EdgeCoupledDualCoatedMicrostrip1B As New CStructure()
    Private _EdgeCoupledDualCoatedMicrostrip2B As New CStructure()
    ''' <summary>
    ''' Dual coated coplanar fields come in four pairs: single-ended waveguide, Diff waveguide,
    ''' single-ended strips, Diff strips. This order differs from the older coplanar blocks, which
    ''' group all Diff fields together ahead of the single-ended ones.
    ''' </summary>
    Private _DualCoatedCoplanarWaveguideWithLowerGnd1B As New CStructure()
    Private _DualCoatedCoplanarWaveguideWithLowerGnd2B As New CStructure()
    Private _DiffDualCoatedCoplanarWaveguideWithLowerGnd1B As New CStructure()
    Private _DiffDualCoatedCoplanarWaveguideWithLowerGnd2B As New CStructure()
    Private _DualCoatedCoplanarStripsWithLowerGnd1B As New CStructure()
    Private _DualCoatedCoplanarStripsWithLowerGnd2B As New CStructure()
    Private _DiffDualCoatedCoplanarStripsWithLowerGnd1B As New CStructure()
    Private _DiffDualCoatedCoplanarStripsWithLowerGnd2B As New CStructure()

    ''' <summary>
    ''' Each of the five edge-coupled Without Gnd fields has a grounded edge-coupled field with the
    ''' same suffix, declared earlier. All of them are typed Differential, like those partners.
    ''' </summary>
    Private _EdgeCoupledSurfaceMicrostripWithoutGnd1B As New CStructure()
    Private _EdgeCoupledSurfaceMicrostripWithoutGnd2B As New CStructure()
    Private _EdgeCoupledEmbeddedMicrostripWithoutGnd1B1A As New CStructure()
    Private _EdgeCoupledEmbeddedMicrostripWithoutGnd2B1A As New CStructure()
    Private _EdgeCoupledEmbeddedMicrostripWithoutGnd1B2A As New CStructure()
    ''' <summary>
    ''' The later broadside fields take list indices 119, 120 and 121, far from BroadsideStripline2S
    ''' and 3S at indices 0 and 1.
    ''' </summary>
    Private _BroadsideStripline1E2S As New CStructure()
    Private _BroadsideStripline1E3S As New CStructure()
    Private _BroadsideStriplineWithoutGnd2S As New CStructure()
    ''' <summary>
    ''' These are the Without Gnd forms of edge-coupled coated microstrip. Their grounded partners
    ''' are EdgeCoupledCoatedMicrostrip1B and 2B, and all four take Differential.
    ''' </summary>
    Private _EdgeCoupledCoatedMicrostripWithoutGnd1B As New CStructure()
    Private _EdgeCoupledCoatedMicrostripWithoutGnd2B As New CStructure()

    ''' <summary>
    ''' Microcoax has one suffix form, 1B1A, for both its single and edge-coupled fields. The single
    ''' one is SingleEnded and the coupled one Differential, at list indices 124 and 125. Their
    ''' constants are spelled kintMICROCOAXA1B1A and kintEDGECOUPLEDMICROCOAXA1B1A.
    ''' </summary>
    Private _Microcoax1B1A As New CStructure()
    Private _EdgeCoupledMicrocoax1B1A As New CStructure()

    ''' <summary>
    ''' Cutout-ground fields combine suffixes unlike the other coplanar families. The embedded one
    ''' is 1B2A, the offset ones are 2B1A, 1B2A and 2B2A, and the coated ones are 2B and 3B. The 3B
    ''' suffix occurs only in this set and its Diff mirror.
    ''' </summary>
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
    ''' <summary>
    ''' These are declared in the same order as the single-ended cutout set, so in StructuresList
    ''' each Diff entry sits exactly six places after its partner. The single-ended set fills
    ''' indices 126 to 131 and this set fills 132 to 137.
    ''' </summary>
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
            ' AddStructuresToMasterCollection clears and refills this same field instead of
            ' assigning a new list. A reference a caller saved earlier therefore shows the rebuilt
            ' contents after a later InitialiseAll.
            Return _structuresList
        End Get
    End Property

    ''' <summary>
    ''' The whole catalogue is built here, so an instance is complete as soon as New returns and
    ''' needs no separate load step.
    ''' </summary>
    Public Sub New()
        ' When this runs, the field initializers have already created all 138 CStructure objects
        ' and the empty list. InitialiseAll therefore only sets properties and adds references.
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
        ' GetStructureObjByNumber never reads Structure_Number; it compares the argument with the
        ' constants directly. If a caller changes a structure's Structure_Number, a lookup by the
        ' original constant still returns that object. Code that reads Structure_Number from a
        ' list entry, though, sees the changed value until InitialiseAll writes it back.
        SetStructureNumbers()
        ' Straight after this call the 138 fields carry 42 Differential, 27 SingleEnded, 16 of
        ' each of the four coplanar types and 5 BroadsideCoupled. A filter on one main type over
        ' StructuresList returns that many entries, unless a caller has changed the list or the
        ' types since.
        SetStructureType()
        ' The list stores references to the field objects, so each entry added here is the very
        ' object GetStructureObjByNumber returns for its code. The class keeps no second copy of
        ' any structure.
        AddStructuresToMasterCollection()
    End Sub

    ''' <summary>
    ''' This is private and called only from InitialiseAll, so the list is never rebuilt apart from
    ''' the three setters.
    ''' </summary>
    Private Sub AddStructuresToMasterCollection()
        ' Emptying first keeps a repeated InitialiseAll call from listing every structure twice
        ' (276 entries instead of 138).
        _structuresList.Clear()

        ' List order follows the field declarations, not code or name order: the list starts 1132,
        ' 1133, 851, 852, 451. Anything that shows or walks StructuresList in order sees this
        ' sequence. Each field is added exactly once.
        _structuresList.Add(_BroadsideStripline2S)
        ' Each Add appends at the end, so the object from the n-th Add sits at index n minus 1.
        ' BroadsideStripline2S is index 0, this entry is index 1 and CoatedCoplanarStrips1B is
        ' index 2.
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
        ' The Diff coated coplanar entries fill indices 12 to 19, right after the two broadside
        ' and ten coated entries at 0 to 11.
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
        ' The main edge-coupled run begins at index 44 and ends at index 63 with
        ' EdgeCoupledSurfaceMicrostrip2B.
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
        ' These two land at indices 64 and 65, after the surface pair. A walk over the list that
        ' expects all edge-coupled embedded entries to be contiguous will find them split between
        ' 46 to 53 and 64 to 65.
        _structuresList.Add(_EdgeCoupledEmbeddedMicrostrip1B2A1R)
        _structuresList.Add(_EdgeCoupledEmbeddedMicrostrip1E1B1A)
        ' Single-ended embedded coplanar entries take indices 66 to 73, and the embedded
        ' microstrip entries 74 to 79.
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
        ' Offset coplanar strips and waveguide fill indices 80 to 87, followed by offset stripline
        ' at 88 to 91.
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
        ' Surface coplanar entries fill indices 92 to 99.
        _structuresList.Add(_SurfaceCoplanarStrips1B)
        _structuresList.Add(_SurfaceCoplanarStrips2B)
        _structuresList.Add(_SurfaceCoplanarStripsWithGround1B)
        _structuresList.Add(_SurfaceCoplanarStripsWithGround2B)
        _structuresList.Add(_SurfaceCoplanarWaveguide1B)
        _structuresList.Add(_SurfaceCoplanarWaveguide2B)
        _structuresList.Add(_SurfaceCoplanarWaveguideWithGround1B)
        _structuresList.Add(_SurfaceCoplanarWaveguideWithGround2B)
        ' SurfaceMicrostrip1B is index 100. GetStructureObjByNumber(kintSURFACEMICROSTRIP1B)
        ' returns this same object, so while the list is unchanged StructuresList(100) and that
        ' lookup result are one instance.
        _structuresList.Add(_SurfaceMicrostrip1B)
        _structuresList.Add(_SurfaceMicrostrip2B)
        _structuresList.Add(_DualCoatedMicrostrip1B)
        _structuresList.Add(_DualCoatedMicrostrip2B)
        _structuresList.Add(_EdgeCoupledDualCoatedMicrostrip1B)
        _structuresList.Add(_EdgeCoupledDualCoatedMicrostrip2B)
        ' The dual coated coplanar entries take indices 106 to 113, alternating single-ended and
        ' Diff pairs as in the declarations.
        _structuresList.Add(_DualCoatedCoplanarWaveguideWithLowerGnd1B)
        _structuresList.Add(_DualCoatedCoplanarWaveguideWithLowerGnd2B)
        _structuresList.Add(_DiffDualCoatedCoplanarWaveguideWithLowerGnd1B)
        _structuresList.Add(_DiffDualCoatedCoplanarWaveguideWithLowerGnd2B)
        _structuresList.Add(_DualCoatedCoplanarStripsWithLowerGnd1B)
        _structuresList.Add(_DualCoatedCoplanarStripsWithLowerGnd2B)
        _structuresList.Add(_DiffDualCoatedCoplanarStripsWithLowerGnd1B)
        _structuresList.Add(_DiffDualCoatedCoplanarStripsWithLowerGnd2B)
        ' Edge-coupled Without Gnd entries are indices 114 to 118.
        _structuresList.Add(_EdgeCoupledSurfaceMicrostripWithoutGnd1B)
        _structuresList.Add(_EdgeCoupledSurfaceMicrostripWithoutGnd2B)
        _structuresList.Add(_EdgeCoupledEmbeddedMicrostripWithoutGnd1B1A)
        _structuresList.Add(_EdgeCoupledEmbeddedMicrostripWithoutGnd2B1A)
        _structuresList.Add(_EdgeCoupledEmbeddedMicrostripWithoutGnd1B2A)
        _structuresList.Add(_BroadsideStripline1E2S)
        _structuresList.Add(_BroadsideStripline1E3S)
        _structuresList.Add(_BroadsideStriplineWithoutGnd2S)
        ' Edge-coupled coated Without Gnd entries are indices 122 and 123. They are not next to
        ' the other Without Gnd entries at 114 to 118, because the broadside entries at 119 to 121
        ' sit between them.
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
        ' This is the last Add, at index 137, which leaves Count at 138. That is one entry per
        ' field and the same total as the Cases in GetStructureObjByNumber.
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
        ' Each line copies one kint constant into Structure_Number. The same constant labels this
        ' field's Case in GetStructureObjByNumber, so right after InitialiseAll a lookup of any
        ' structure's Structure_Number returns that structure.
        _BroadsideStripline2S.Structure_Number = kintBROADSIDESTRIPLINE2S
        _BroadsideStripline3S.Structure_Number = kintBROADSIDESTRIPLINE3S
        _CoatedCoplanarStrips1B.Structure_Number = kintCOATEDCOPLANARSTRIPS1B
        _CoatedCoplanarStrips2B.Structure_Number = kintCOATEDCOPLANARSTRIPS2B
        ' The two WithGround fields take WITHLOWERGND constants. In the lookup table their Cases
        ' appear 2B first, which has no effect on the result as long as the two constants differ.
        _CoatedCoplanarStripsWithGround1B.Structure_Number = kintCOATEDCOPLANARSTRIPSWITHLOWERGND1B
        _CoatedCoplanarStripsWithGround2B.Structure_Number = kintCOATEDCOPLANARSTRIPSWITHLOWERGND2B
        _CoatedCoplanarWaveguide1B.Structure_Number = kintCOATEDCOPLANARWAVEGUIDE1B
        _CoatedCoplanarWaveguide2B.Structure_Number = kintCOATEDCOPLANARWAVEGUIDE2B
        _CoatedCoplanarWaveguideWithGround1B.Structure_Number = kintCOATEDCOPLANARWAVEGUIDEWITHLOWERGND1B
        _CoatedCoplanarWaveguideWithGround2B.Structure_Number = kintCOATEDCOPLANARWAVEGUIDEWITHLOWERGND2B
        _CoatedMicrostrip1B.Structure_Number = kintCOATEDMICROSTRIP1B
        _CoatedMicrostrip2B.Structure_Number = kintCOATEDMICROSTRIP2B
        ' Diff coated coplanar numbers come from DIFF constants whose names mirror the
        ' single-ended ones line for line. Any relation between the two values is kept by the
        ' constants themselves, not by arithmetic in this class.
        _DiffCoatedCoplanarStrips1B.Structure_Number = kintDIFFCOATEDCOPLANARSTRIPS1B
        _DiffCoatedCoplanarStrips2B.Structure_Number = kintDIFFCOATEDCOPLANARSTRIPS2B
        _DiffCoatedCoplanarStripsWithGround1B.Structure_Number = kintDIFFCOATEDCOPLANARSTRIPSWITHLOWERGND1B
        _DiffCoatedCoplanarStripsWithGround2B.Structure_Number = kintDIFFCOATEDCOPLANARSTRIPSWITHLOWERGND2B
        _DiffCoatedCoplanarWaveguide1B.Structure_Number = kintDIFFCOATEDCOPLANARWAVEGUIDE1B
        _DiffCoatedCoplanarWaveguide2B.Structure_Number = kintDIFFCOATEDCOPLANARWAVEGUIDE2B
        _DiffCoatedCoplanarWaveguideWithGround1B.Structure_Number = kintDIFFCOATEDCOPLANARWAVEGUIDEWITHLOWERGND1B
        _DiffCoatedCoplanarWaveguideWithGround2B.Structure_Number = kintDIFFCOATEDCOPLANARWAVEGUIDEWITHLOWERGND2B
        _DiffEmbeddedCoplanarStrips1B1A.Structure_Number = kintDIFFEMBEDDEDCOPLANARSTRIPS1B1A
        _DiffEmbeddedCoplanarStrips2B1A.Structure_Number = kintDIFFEMBEDDEDCOPLANARSTRIPS2B1A
        _DiffEmbeddedCoplanarStripsWithGround1B1A.Structure_Number = kintDIFFEMBEDDEDCOPLANARSTRIPSWITHLOWERGND1B1A
        _DiffEmbeddedCoplanarStripsWithGround2B1A.Structure_Number = kintDIFFEMBEDDEDCOPLANARSTRIPSWITHLOWERGND2B1A
        _DiffEmbeddedCoplanarWaveguide1B1A.Structure_Number = kintDIFFEMBEDDEDCOPLANARWAVEGUIDE1B1A
        _DiffEmbeddedCoplanarWaveguide2B1A.Structure_Number = kintDIFFEMBEDDEDCOPLANARWAVEGUIDE2B1A
        _DiffEmbeddedCoplanarWaveguideWithGround1B1A.Structure_Number = kintDIFFEMBEDDEDCOPLANARWAVEGUIDEWITHLOWERGND1B1A
        _DiffEmbeddedCoplanarWaveguideWithGround2B1A.Structure_Number = kintDIFFEMBEDDEDCOPLANARWAVEGUIDEWITHLOWERGND2B1A
        _DiffOffsetCoplanarStrips1B1A.Structure_Number = kintDIFFOFFSETCOPLANARSTRIPS1B1A
        _DiffOffsetCoplanarStrips2B1A.Structure_Number = kintDIFFOFFSETCOPLANARSTRIPS2B1A
        _DiffOffsetCoplanarStrips1B2A.Structure_Number = kintDIFFOFFSETCOPLANARSTRIPS1B2A
        _DiffOffsetCoplanarStrips2B2A.Structure_Number = kintDIFFOFFSETCOPLANARSTRIPS2B2A
        _DiffOffsetCoplanarWaveguide1B1A.Structure_Number = kintDIFFOFFSETCOPLANARWAVEGUIDE1B1A
        _DiffOffsetCoplanarWaveguide2B1A.Structure_Number = kintDIFFOFFSETCOPLANARWAVEGUIDE2B1A
        _DiffOffsetCoplanarWaveguide1B2A.Structure_Number = kintDIFFOFFSETCOPLANARWAVEGUIDE1B2A
        _DiffOffsetCoplanarWaveguide2B2A.Structure_Number = kintDIFFOFFSETCOPLANARWAVEGUIDE2B2A
        _DiffSurfaceCoplanarStrips1B.Structure_Number = kintDIFFSURFACECOPLANARSTRIPS1B
        _DiffSurfaceCoplanarStrips2B.Structure_Number = kintDIFFSURFACECOPLANARSTRIPS2B
        _DiffSurfaceCoplanarStripsWithGround1B.Structure_Number = kintDIFFSURFACECOPLANARSTRIPSWITHLOWERGND1B
        _DiffSurfaceCoplanarStripsWithGround2B.Structure_Number = kintDIFFSURFACECOPLANARSTRIPSWITHLOWERGND2B
        _DiffSurfaceCoplanarWaveguide1B.Structure_Number = kintDIFFSURFACECOPLANARWAVEGUIDE1B
        _DiffSurfaceCoplanarWaveguide2B.Structure_Number = kintDIFFSURFACECOPLANARWAVEGUIDE2B
        _DiffSurfaceCoplanarWaveguideWithGround1B.Structure_Number = kintDIFFSURFACECOPLANARWAVEGUIDEWITHLOWERGND1B
        _DiffSurfaceCoplanarWaveguideWithGround2B.Structure_Number = kintDIFFSURFACECOPLANARWAVEGUIDEWITHLOWERGND2B
        ' From here the edge-coupled numbers are set in declaration order. The class never derives
        ' an edge-coupled code from a single-line code, so every relation between them lives only
        ' in the constant values.
        _EdgeCoupledCoatedMicrostrip1B.Structure_Number = kintEDGECOUPLEDCOATEDMICROSTRIP1B
        _EdgeCoupledCoatedMicrostrip2B.Structure_Number = kintEDGECOUPLEDCOATEDMICROSTRIP2B
        _EdgeCoupledEmbeddedMicrostrip1B1A.Structure_Number = kintEDGECOUPLEDEMBEDDEDMICROSTRIP1B1A
        ' The 1R variants do not follow the +100 step: 1B1A1R is 128 while 1B1A is 122. Look codes
        ' up in this table rather than working them out from names.
        _EdgeCoupledEmbeddedMicrostrip1B1A1R.Structure_Number = kintEDGECOUPLEDEMBEDDEDMICROSTRIP1B1A1R
        _EdgeCoupledEmbeddedMicrostrip1B2A.Structure_Number = kintEDGECOUPLEDEMBEDDEDMICROSTRIP1B2A
        ' 1E1B2A follows 1B2A here. Its sibling 1E1B1A is set much later, after the surface pair,
        ' matching where it is declared.
        _EdgeCoupledEmbeddedMicrostrip1E1B2A.Structure_Number = kintEDGECOUPLEDEMBEDDEDMICROSTRIP1E1B2A
        _EdgeCoupledEmbeddedMicrostrip2B1A.Structure_Number = kintEDGECOUPLEDEMBEDDEDMICROSTRIP2B1A
        _EdgeCoupledEmbeddedMicrostrip2B1A1R.Structure_Number = kintEDGECOUPLEDEMBEDDEDMICROSTRIP2B1A1R
        _EdgeCoupledEmbeddedMicrostrip2B2A.Structure_Number = kintEDGECOUPLEDEMBEDDEDMICROSTRIP2B2A
        ' 2B2A1R takes 194, away from the 12x run of the other edge-coupled embedded entries.
        _EdgeCoupledEmbeddedMicrostrip2B2A1R.Structure_Number = kintEDGECOUPLEDEMBEDDEDMICROSTRIP2B2A1R
        _EdgeCoupledOffsetStripline1B1A.Structure_Number = kintEDGECOUPLEDOFFSETSTRIPLINE1B1A
        _EdgeCoupledOffsetStripline1B1A1R.Structure_Number = kintEDGECOUPLEDOFFSETSTRIPLINE1B1A1R
        _EdgeCoupledOffsetStripline1B2A.Structure_Number = kintEDGECOUPLEDOFFSETSTRIPLINE1B2A
        _EdgeCoupledOffsetStripline1B2A1R.Structure_Number = kintEDGECOUPLEDOFFSETSTRIPLINE1B2A1R
        _EdgeCoupledOffsetStripline2B1A.Structure_Number = kintEDGECOUPLEDOFFSETSTRIPLINE2B1A
        _EdgeCoupledOffsetStripline2B1A1R.Structure_Number = kintEDGECOUPLEDOFFSETSTRIPLINE2B1A1R
        _EdgeCoupledOffsetStripline2B2A.Structure_Number = kintEDGECOUPLEDOFFSETSTRIPLINE2B2A
        _EdgeCoupledOffsetStripline2B2A1R.Structure_Number = kintEDGECOUPLEDOFFSETSTRIPLINE2B2A1R
        _EdgeCoupledSurfaceMicrostrip1B.Structure_Number = kintEDGECOUPLEDSURFACEMICROSTRIP1B
        _EdgeCoupledSurfaceMicrostrip2B.Structure_Number = kintEDGECOUPLEDSURFACEMICROSTRIP2B
        _EdgeCoupledEmbeddedMicrostrip1B2A1R.Structure_Number = kintEDGECOUPLEDEMBEDDEDMICROSTRIP1B2A1R
        _EdgeCoupledEmbeddedMicrostrip1E1B1A.Structure_Number = kintEDGECOUPLEDEMBEDDEDMICROSTRIP1E1B1A
        _EmbeddedCoplanarStrips1B1A.Structure_Number = kintEMBEDDEDCOPLANARSTRIPS1B1A
        _EmbeddedCoplanarStrips2B1A.Structure_Number = kintEMBEDDEDCOPLANARSTRIPS2B1A
        _EmbeddedCoplanarStripsWithGround1B1A.Structure_Number = kintEMBEDDEDCOPLANARSTRIPSWITHLOWERGND1B1A
        _EmbeddedCoplanarStripsWithGround2B1A.Structure_Number = kintEMBEDDEDCOPLANARSTRIPSWITHLOWERGND2B1A
        _EmbeddedCoplanarWaveguide1B1A.Structure_Number = kintEMBEDDEDCOPLANARWAVEGUIDE1B1A
        _EmbeddedCoplanarWaveguide2B1A.Structure_Number = kintEMBEDDEDCOPLANARWAVEGUIDE2B1A
        _EmbeddedCoplanarWaveguideWithGround1B1A.Structure_Number = kintEMBEDDEDCOPLANARWAVEGUIDEWITHLOWERGND1B1A
        _EmbeddedCoplanarWaveguideWithGround2B1A.Structure_Number = kintEMBEDDEDCOPLANARWAVEGUIDEWITHLOWERGND2B1A
        ' All six single-line embedded microstrip forms get their codes here. None of them is
        ' computed from the edge-coupled codes set above; each comes straight from its own
        ' constant.
        _EmbeddedMicrostrip1B1A.Structure_Number = kintEMBEDDEDMICROSTRIP1B1A
        _EmbeddedMicrostrip1B2A.Structure_Number = kintEMBEDDEDMICROSTRIP1B2A
        _EmbeddedMicrostrip1E1B1A.Structure_Number = kintEMBEDDEDMICROSTRIP1E1B1A
        _EmbeddedMicrostrip1E1B2A.Structure_Number = kintEMBEDDEDMICROSTRIP1E1B2A
        _EmbeddedMicrostrip2B1A.Structure_Number = kintEMBEDDEDMICROSTRIP2B1A
        _EmbeddedMicrostrip2B2A.Structure_Number = kintEMBEDDEDMICROSTRIP2B2A
        _OffsetCoplanarStrips1B1A.Structure_Number = kintOFFSETCOPLANARSTRIPS1B1A
        _OffsetCoplanarStrips2B1A.Structure_Number = kintOFFSETCOPLANARSTRIPS2B1A
        _OffsetCoplanarStrips1B2A.Structure_Number = kintOFFSETCOPLANARSTRIPS1B2A
        _OffsetCoplanarStrips2B2A.Structure_Number = kintOFFSETCOPLANARSTRIPS2B2A
        _OffsetCoplanarWaveguide1B1A.Structure_Number = kintOFFSETCOPLANARWAVEGUIDE1B1A
        _OffsetCoplanarWaveguide2B1A.Structure_Number = kintOFFSETCOPLANARWAVEGUIDE2B1A
        _OffsetCoplanarWaveguide1B2A.Structure_Number = kintOFFSETCOPLANARWAVEGUIDE1B2A
        _OffsetCoplanarWaveguide2B2A.Structure_Number = kintOFFSETCOPLANARWAVEGUIDE2B2A
        ' These are the four single-line offset stripline numbers; their constant names carry no
        ' 1R part.
        _OffsetStripline1B1A.Structure_Number = kintOFFSETSTRIPLINE1B1A
        _OffsetStripline1B2A.Structure_Number = kintOFFSETSTRIPLINE1B2A
        _OffsetStripline2B1A.Structure_Number = kintOFFSETSTRIPLINE2B1A
        _OffsetStripline2B2A.Structure_Number = kintOFFSETSTRIPLINE2B2A
        _SurfaceCoplanarStrips1B.Structure_Number = kintSURFACECOPLANARSTRIPS1B
        _SurfaceCoplanarStrips2B.Structure_Number = kintSURFACECOPLANARSTRIPS2B
        _SurfaceCoplanarStripsWithGround1B.Structure_Number = kintSURFACECOPLANARSTRIPSWITHLOWERGND1B
        _SurfaceCoplanarStripsWithGround2B.Structure_Number = kintSURFACECOPLANARSTRIPSWITHLOWERGND2B
        _SurfaceCoplanarWaveguide1B.Structure_Number = kintSURFACECOPLANARWAVEGUIDE1B
        _SurfaceCoplanarWaveguide2B.Structure_Number = kintSURFACECOPLANARWAVEGUIDE2B
        _SurfaceCoplanarWaveguideWithGround1B.Structure_Number = kintSURFACECOPLANARWAVEGUIDEWITHLOWERGND1B
        _SurfaceCoplanarWaveguideWithGround2B.Structure_Number = kintSURFACECOPLANARWAVEGUIDEWITHLOWERGND2B
        _SurfaceMicrostrip1B.Structure_Number = kintSURFACEMICROSTRIP1B
        _SurfaceMicrostrip2B.Structure_Number = kintSURFACEMICROSTRIP2B
        ' Dual coated codes begin here. In this group the field names and the constants both say
        ' lower ground, so they can be matched by name.
        _DualCoatedMicrostrip1B.Structure_Number = kintDUALCOATEDMICROSTRIP1B
        _DualCoatedMicrostrip2B.Structure_Number = kintDUALCOATEDMICROSTRIP2B
        _EdgeCoupledDualCoatedMicrostrip1B.Structure_Number = kintEDGECOUPLEDDUALCOATEDMICROSTRIP1B
        _EdgeCoupledDualCoatedMicrostrip2B.Structure_Number = kintEDGECOUPLEDDUALCOATEDMICROSTRIP2B
        _DualCoatedCoplanarWaveguideWithLowerGnd1B.Structure_Number = kintDUALCOATEDCOPLANARWAVEGUIDEWITHLOWERGND1B
        _DualCoatedCoplanarWaveguideWithLowerGnd2B.Structure_Number = kintDUALCOATEDCOPLANARWAVEGUIDEWITHLOWERGND2B
        _DiffDualCoatedCoplanarWaveguideWithLowerGnd1B.Structure_Number = kintDIFFDUALCOATEDCOPLANARWAVEGUIDEWITHLOWERGND1B
        _DiffDualCoatedCoplanarWaveguideWithLowerGnd2B.Structure_Number = kintDIFFDUALCOATEDCOPLANARWAVEGUIDEWITHLOWERGND2B
        _DualCoatedCoplanarStripsWithLowerGnd1B.Structure_Number = kintDUALCOATEDCOPLANARSTRIPSWITHLOWERGND1B
        _DualCoatedCoplanarStripsWithLowerGnd2B.Structure_Number = kintDUALCOATEDCOPLANARSTRIPSWITHLOWERGND2B
        _DiffDualCoatedCoplanarStripsWithLowerGnd1B.Structure_Number = kintDIFFDUALCOATEDCOPLANARSTRIPSWITHLOWERGND1B
        _DiffDualCoatedCoplanarStripsWithLowerGnd2B.Structure_Number = kintDIFFDUALCOATEDCOPLANARSTRIPSWITHLOWERGND2B
        ' Each Without Gnd edge-coupled code is the grounded edge-coupled code plus 1000: 111
        ' becomes 1111, 122 becomes 1122, 151 becomes 1151.
        _EdgeCoupledSurfaceMicrostripWithoutGnd1B.Structure_Number = kintEDGECOUPLEDSURFACEMICROSTRIPWITHOUTGND1B
        _EdgeCoupledSurfaceMicrostripWithoutGnd2B.Structure_Number = kintEDGECOUPLEDSURFACEMICROSTRIPWITHOUTGND2B
        _EdgeCoupledEmbeddedMicrostripWithoutGnd1B1A.Structure_Number = kintEDGECOUPLEDEMBEDDEDMICROSTRIPWITHOUTGND1B1A
        _EdgeCoupledEmbeddedMicrostripWithoutGnd2B1A.Structure_Number = kintEDGECOUPLEDEMBEDDEDMICROSTRIPWITHOUTGND2B1A
        _EdgeCoupledEmbeddedMicrostripWithoutGnd1B2A.Structure_Number = kintEDGECOUPLEDEMBEDDEDMICROSTRIPWITHOUTGND1B2A
        ' The further broadside variants continue the 113x run after 1132 and 1133, and the
        ' Without Gnd broadside entry takes the next code, 1136.
        _BroadsideStripline1E2S.Structure_Number = kintBROADSIDESTRIPLINE1E2S
        _BroadsideStripline1E3S.Structure_Number = kintBROADSIDESTRIPLINE1E3S
        _BroadsideStriplineWithoutGnd2S.Structure_Number = kintBROADSIDESTRIPLINEWITHOUTGND2S
        ' The edge-coupled coated Without Gnd pair is numbered after the broadside entries,
        ' following declaration order.
        _EdgeCoupledCoatedMicrostripWithoutGnd1B.Structure_Number = kintEDGECOUPLEDCOATEDMICROSTRIPWITHOUTGND1B
        _EdgeCoupledCoatedMicrostripWithoutGnd2B.Structure_Number = kintEDGECOUPLEDCOATEDMICROSTRIPWITHOUTGND2B
        ' The microcoax pair differs by 10 (1512, 1522), not by the 100 that separates single and
        ' edge-coupled forms elsewhere.
        _Microcoax1B1A.Structure_Number = kintMICROCOAXA1B1A
        _EdgeCoupledMicrocoax1B1A.Structure_Number = kintEDGECOUPLEDMICROCOAXA1B1A
        ' These are the numbers for the single-ended cutout set. The six Diff numbers below pair
        ' with them one for one, in the same order.
        _EmbeddedCoplanarWithCutoutGround1B2A.Structure_Number = kintEMBEDDEDCOPLANARWITHCUTOUTGROUND1B2A
        _OffsetCoplanarWithCutoutGround2B1A.Structure_Number = kintOFFSETCOPLANARWITHCUTOUTGROUND2B1A
        _OffsetCoplanarWithCutoutGround1B2A.Structure_Number = kintOFFSETCOPLANARWITHCUTOUTGROUND1B2A
        _OffsetCoplanarWithCutoutGround2B2A.Structure_Number = kintOFFSETCOPLANARWITHCUTOUTGROUND2B2A
        _CoatedCoplanarWithCutoutGround2B.Structure_Number = kintCOATEDCOPLANARWITHCUTOUTGROUND2B
        _CoatedCoplanarWithCutoutGround3B.Structure_Number = kintCOATEDCOPLANARWITHCUTOUTGROUND3B
        _DiffEmbeddedCoplanarWithCutoutGround1B2A.Structure_Number = kintDIFFEMBEDDEDCOPLANARWITHCUTOUTGROUND1B2A
        _DiffOffsetCoplanarWithCutoutGround2B1A.Structure_Number = kintDIFFOFFSETCOPLANARWITHCUTOUTGROUND2B1A
        _DiffOffsetCoplanarWithCutoutGround1B2A.Structure_Number = kintDIFFOFFSETCOPLANARWITHCUTOUTGROUND1B2A
        _DiffOffsetCoplanarWithCutoutGround2B2A.Structure_Number = kintDIFFOFFSETCOPLANARWITHCUTOUTGROUND2B2A
        _DiffCoatedCoplanarWithCutoutGround2B.Structure_Number = kintDIFFCOATEDCOPLANARWITHCUTOUTGROUND2B
        _DiffCoatedCoplanarWithCutoutGround3B.Structure_Number = kintDIFFCOATEDCOPLANARWITHCUTOUTGROUND3B
    End Sub
    ''' <summary>
    ''' Display text for each structure. Each name ends with the same suffix as its field name.
    ''' </summary>
    Private Sub SetStructureNames()
        ' Each name comes from a kstr constant whose name pairs with the kint constant used for
        ' the same field. Nothing in this class checks that a name and a number belong together,
        ' so changing one constant without the other shows one structure's label under another's
        ' code.
        _BroadsideStripline2S.Structure_Name = kstrBROADSIDESTRIPLINE2S
        _BroadsideStripline3S.Structure_Name = kstrBROADSIDESTRIPLINE3S
        _CoatedCoplanarStrips1B.Structure_Name = kstrCOATEDCOPLANARSTRIPS1B
        _CoatedCoplanarStrips2B.Structure_Name = kstrCOATEDCOPLANARSTRIPS2B
        ' Fields named WithGround display as "With Lower GND", not "With Ground".
        _CoatedCoplanarStripsWithGround1B.Structure_Name = kstrCOATEDCOPLANARSTRIPSWITHLOWERGND1B
        _CoatedCoplanarStripsWithGround2B.Structure_Name = kstrCOATEDCOPLANARSTRIPSWITHLOWERGND2B
        _CoatedCoplanarWaveguide1B.Structure_Name = kstrCOATEDCOPLANARWAVEGUIDE1B
        _CoatedCoplanarWaveguide2B.Structure_Name = kstrCOATEDCOPLANARWAVEGUIDE2B
        _CoatedCoplanarWaveguideWithGround1B.Structure_Name = kstrCOATEDCOPLANARWAVEGUIDEWITHLOWERGND1B
        _CoatedCoplanarWaveguideWithGround2B.Structure_Name = kstrCOATEDCOPLANARWAVEGUIDEWITHLOWERGND2B
        _CoatedMicrostrip1B.Structure_Name = kstrCOATEDMICROSTRIP1B
        _CoatedMicrostrip2B.Structure_Name = kstrCOATEDMICROSTRIP2B
        ' Diff coated coplanar names are set in the same order as their numbers and types. Keeping
        ' that order lets the three setters be compared line by line when an entry is added.
        _DiffCoatedCoplanarStrips1B.Structure_Name = kstrDIFFCOATEDCOPLANARSTRIPS1B
        _DiffCoatedCoplanarStrips2B.Structure_Name = kstrDIFFCOATEDCOPLANARSTRIPS2B
        _DiffCoatedCoplanarStripsWithGround1B.Structure_Name = kstrDIFFCOATEDCOPLANARSTRIPSWITHLOWERGND1B
        _DiffCoatedCoplanarStripsWithGround2B.Structure_Name = kstrDIFFCOATEDCOPLANARSTRIPSWITHLOWERGND2B
        _DiffCoatedCoplanarWaveguide1B.Structure_Name = kstrDIFFCOATEDCOPLANARWAVEGUIDE1B
        _DiffCoatedCoplanarWaveguide2B.Structure_Name = kstrDIFFCOATEDCOPLANARWAVEGUIDE2B
        _DiffCoatedCoplanarWaveguideWithGround1B.Structure_Name = kstrDIFFCOATEDCOPLANARWAVEGUIDEWITHLOWERGND1B
        _DiffCoatedCoplanarWaveguideWithGround2B.Structure_Name = kstrDIFFCOATEDCOPLANARWAVEGUIDEWITHLOWERGND2B
        ' GetStructureObjByNumber never reads Structure_Name, so a name put on the wrong field
        ' here does not change what a code returns. It only changes the label that code carries in
        ' StructuresList.
        _DiffEmbeddedCoplanarStrips1B1A.Structure_Name = kstrDIFFEMBEDDEDCOPLANARSTRIPS1B1A
        _DiffEmbeddedCoplanarStrips2B1A.Structure_Name = kstrDIFFEMBEDDEDCOPLANARSTRIPS2B1A
        _DiffEmbeddedCoplanarStripsWithGround1B1A.Structure_Name = kstrDIFFEMBEDDEDCOPLANARSTRIPSWITHLOWERGND1B1A
        _DiffEmbeddedCoplanarStripsWithGround2B1A.Structure_Name = kstrDIFFEMBEDDEDCOPLANARSTRIPSWITHLOWERGND2B1A
        _DiffEmbeddedCoplanarWaveguide1B1A.Structure_Name = kstrDIFFEMBEDDEDCOPLANARWAVEGUIDE1B1A
        _DiffEmbeddedCoplanarWaveguide2B1A.Structure_Name = kstrDIFFEMBEDDEDCOPLANARWAVEGUIDE2B1A
        _DiffEmbeddedCoplanarWaveguideWithGround1B1A.Structure_Name = kstrDIFFEMBEDDEDCOPLANARWAVEGUIDEWITHLOWERGND1B1A
        _DiffEmbeddedCoplanarWaveguideWithGround2B1A.Structure_Name = kstrDIFFEMBEDDEDCOPLANARWAVEGUIDEWITHLOWERGND2B1A
        _DiffOffsetCoplanarStrips1B1A.Structure_Name = kstrDIFFOFFSETCOPLANARSTRIPS1B1A
        _DiffOffsetCoplanarStrips2B1A.Structure_Name = kstrDIFFOFFSETCOPLANARSTRIPS2B1A
        _DiffOffsetCoplanarStrips1B2A.Structure_Name = kstrDIFFOFFSETCOPLANARSTRIPS1B2A
        _DiffOffsetCoplanarStrips2B2A.Structure_Name = kstrDIFFOFFSETCOPLANARSTRIPS2B2A
        _DiffOffsetCoplanarWaveguide1B1A.Structure_Name = kstrDIFFOFFSETCOPLANARWAVEGUIDE1B1A
        _DiffOffsetCoplanarWaveguide2B1A.Structure_Name = kstrDIFFOFFSETCOPLANARWAVEGUIDE2B1A
        _DiffOffsetCoplanarWaveguide1B2A.Structure_Name = kstrDIFFOFFSETCOPLANARWAVEGUIDE1B2A
        _DiffOffsetCoplanarWaveguide2B2A.Structure_Name = kstrDIFFOFFSETCOPLANARWAVEGUIDE2B2A
        _DiffSurfaceCoplanarStrips1B.Structure_Name = kstrDIFFSURFACECOPLANARSTRIPS1B
        _DiffSurfaceCoplanarStrips2B.Structure_Name = kstrDIFFSURFACECOPLANARSTRIPS2B
        _DiffSurfaceCoplanarStripsWithGround1B.Structure_Name = kstrDIFFSURFACECOPLANARSTRIPSWITHLOWERGND1B
        _DiffSurfaceCoplanarStripsWithGround2B.Structure_Name = kstrDIFFSURFACECOPLANARSTRIPSWITHLOWERGND2B
        _DiffSurfaceCoplanarWaveguide1B.Structure_Name = kstrDIFFSURFACECOPLANARWAVEGUIDE1B
        _DiffSurfaceCoplanarWaveguide2B.Structure_Name = kstrDIFFSURFACECOPLANARWAVEGUIDE2B
        _DiffSurfaceCoplanarWaveguideWithGround1B.Structure_Name = kstrDIFFSURFACECOPLANARWAVEGUIDEWITHLOWERGND1B
        _DiffSurfaceCoplanarWaveguideWithGround2B.Structure_Name = kstrDIFFSURFACECOPLANARWAVEGUIDEWITHLOWERGND2B
        _EdgeCoupledCoatedMicrostrip1B.Structure_Name = kstrEDGECOUPLEDCOATEDMICROSTRIP1B
        _EdgeCoupledCoatedMicrostrip2B.Structure_Name = kstrEDGECOUPLEDCOATEDMICROSTRIP2B
        _EdgeCoupledEmbeddedMicrostrip1B1A.Structure_Name = kstrEDGECOUPLEDEMBEDDEDMICROSTRIP1B1A
        _EdgeCoupledEmbeddedMicrostrip1B1A1R.Structure_Name = kstrEDGECOUPLEDEMBEDDEDMICROSTRIP1B1A1R
        _EdgeCoupledEmbeddedMicrostrip1B2A.Structure_Name = kstrEDGECOUPLEDEMBEDDEDMICROSTRIP1B2A
        _EdgeCoupledEmbeddedMicrostrip1E1B2A.Structure_Name = kstrEDGECOUPLEDEMBEDDEDMICROSTRIP1E1B2A

        _EdgeCoupledEmbeddedMicrostrip2B1A.Structure_Name = kstrEDGECOUPLEDEMBEDDEDMICROSTRIP2B1A
        _EdgeCoupledEmbeddedMicrostrip2B1A1R.Structure_Name = kstrEDGECOUPLEDEMBEDDEDMICROSTRIP2B1A1R
        _EdgeCoupledEmbeddedMicrostrip2B2A.Structure_Name = kstrEDGECOUPLEDEMBEDDEDMICROSTRIP2B2A
        _EdgeCoupledEmbeddedMicrostrip2B2A1R.Structure_Name = kstrEDGECOUPLEDEMBEDDEDMICROSTRIP2B2A1R
        _EdgeCoupledOffsetStripline1B1A.Structure_Name = kstrEDGECOUPLEDOFFSETSTRIPLINE1B1A
        _EdgeCoupledOffsetStripline1B1A1R.Structure_Name = kstrEDGECOUPLEDOFFSETSTRIPLINE1B1A1R
        _EdgeCoupledOffsetStripline1B2A.Structure_Name = kstrEDGECOUPLEDOFFSETSTRIPLINE1B2A
        _EdgeCoupledOffsetStripline1B2A1R.Structure_Name = kstrEDGECOUPLEDOFFSETSTRIPLINE1B2A1R
        _EdgeCoupledOffsetStripline2B1A.Structure_Name = kstrEDGECOUPLEDOFFSETSTRIPLINE2B1A
        _EdgeCoupledOffsetStripline2B1A1R.Structure_Name = kstrEDGECOUPLEDOFFSETSTRIPLINE2B1A1R
        _EdgeCoupledOffsetStripline2B2A.Structure_Name = kstrEDGECOUPLEDOFFSETSTRIPLINE2B2A
        _EdgeCoupledOffsetStripline2B2A1R.Structure_Name = kstrEDGECOUPLEDOFFSETSTRIPLINE2B2A1R
        _EdgeCoupledSurfaceMicrostrip1B.Structure_Name = kstrEDGECOUPLEDSURFACEMICROSTRIP1B
        _EdgeCoupledSurfaceMicrostrip2B.Structure_Name = kstrEDGECOUPLEDSURFACEMICROSTRIP2B
        _EdgeCoupledEmbeddedMicrostrip1B2A1R.Structure_Name = kstrEDGECOUPLEDEMBEDDEDMICROSTRIP1B2A1R
        _EdgeCoupledEmbeddedMicrostrip1E1B1A.Structure_Name = kstrEDGECOUPLEDEMBEDDEDMICROSTRIP1E1B1A
        _EmbeddedCoplanarStrips1B1A.Structure_Name = kstrEMBEDDEDCOPLANARSTRIPS1B1A
        _EmbeddedCoplanarStrips2B1A.Structure_Name = kstrEMBEDDEDCOPLANARSTRIPS2B1A
        _EmbeddedCoplanarStripsWithGround1B1A.Structure_Name = kstrEMBEDDEDCOPLANARSTRIPSWITHLOWERGND1B1A
        _EmbeddedCoplanarStripsWithGround2B1A.Structure_Name = kstrEMBEDDEDCOPLANARSTRIPSWITHLOWERGND2B1A
        _EmbeddedCoplanarWaveguide1B1A.Structure_Name = kstrEMBEDDEDCOPLANARWAVEGUIDE1B1A
        _EmbeddedCoplanarWaveguide2B1A.Structure_Name = kstrEMBEDDEDCOPLANARWAVEGUIDE2B1A
        _EmbeddedCoplanarWaveguideWithGround1B1A.Structure_Name = kstrEMBEDDEDCOPLANARWAVEGUIDEWITHLOWERGND1B1A
        _EmbeddedCoplanarWaveguideWithGround2B1A.Structure_Name = kstrEMBEDDEDCOPLANARWAVEGUIDEWITHLOWERGND2B1A
        _EmbeddedMicrostrip1B1A.Structure_Name = kstrEMBEDDEDMICROSTRIP1B1A
        _EmbeddedMicrostrip1B2A.Structure_Name = kstrEMBEDDEDMICROSTRIP1B2A
        _EmbeddedMicrostrip1E1B1A.Structure_Name = kstrEMBEDDEDMICROSTRIP1E1B1A
        _EmbeddedMicrostrip1E1B2A.Structure_Name = kstrEMBEDDEDMICROSTRIP1E1B2A
        _EmbeddedMicrostrip2B1A.Structure_Name = kstrEMBEDDEDMICROSTRIP2B1A
        _EmbeddedMicrostrip2B2A.Structure_Name = kstrEMBEDDEDMICROSTRIP2B2A
        _OffsetCoplanarStrips1B1A.Structure_Name = kstrOFFSETCOPLANARSTRIPS1B1A
        _OffsetCoplanarStrips2B1A.Structure_Name = kstrOFFSETCOPLANARSTRIPS2B1A
        _OffsetCoplanarStrips1B2A.Structure_Name = kstrOFFSETCOPLANARSTRIPS1B2A
        _OffsetCoplanarStrips2B2A.Structure_Name = kstrOFFSETCOPLANARSTRIPS2B2A
        _OffsetCoplanarWaveguide1B1A.Structure_Name = kstrOFFSETCOPLANARWAVEGUIDE1B1A
        _OffsetCoplanarWaveguide2B1A.Structure_Name = kstrOFFSETCOPLANARWAVEGUIDE2B1A
        _OffsetCoplanarWaveguide1B2A.Structure_Name = kstrOFFSETCOPLANARWAVEGUIDE1B2A
        _OffsetCoplanarWaveguide2B2A.Structure_Name = kstrOFFSETCOPLANARWAVEGUIDE2B2A
        _OffsetStripline1B1A.Structure_Name = kstrOFFSETSTRIPLINE1B1A
        _OffsetStripline1B2A.Structure_Name = kstrOFFSETSTRIPLINE1B2A
        _OffsetStripline2B1A.Structure_Name = kstrOFFSETSTRIPLINE2B1A
        _OffsetStripline2B2A.Structure_Name = kstrOFFSETSTRIPLINE2B2A
        _SurfaceCoplanarStrips1B.Structure_Name = kstrSURFACECOPLANARSTRIPS1B
        _SurfaceCoplanarStrips2B.Structure_Name = kstrSURFACECOPLANARSTRIPS2B
        _SurfaceCoplanarStripsWithGround1B.Structure_Name = kstrSURFACECOPLANARSTRIPSWITHLOWERGND1B
        _SurfaceCoplanarStripsWithGround2B.Structure_Name = kstrSURFACECOPLANARSTRIPSWITHLOWERGND2B
        _SurfaceCoplanarWaveguide1B.Structure_Name = kstrSURFACECOPLANARWAVEGUIDE1B
        _SurfaceCoplanarWaveguide2B.Structure_Name = kstrSURFACECOPLANARWAVEGUIDE2B
        _SurfaceCoplanarWaveguideWithGround1B.Structure_Name = kstrSURFACECOPLANARWAVEGUIDEWITHLOWERGND1B
        _SurfaceCoplanarWaveguideWithGround2B.Structure_Name = kstrSURFACECOPLANARWAVEGUIDEWITHLOWERGND2B
        _SurfaceMicrostrip1B.Structure_Name = kstrSURFACEMICROSTRIP1B
        _SurfaceMicrostrip2B.Structure_Name = kstrSURFACEMICROSTRIP2B
        _DualCoatedMicrostrip1B.Structure_Name = kstrDUALCOATEDMICROSTRIP1B
        _DualCoatedMicrostrip2B.Structure_Name = kstrDUALCOATEDMICROSTRIP2B

        _EdgeCoupledDualCoatedMicrostrip1B.Structure_Name = kstrEDGECOUPLEDDUALCOATEDMICROSTRIP1B
        _EdgeCoupledDualCoatedMicrostrip2B.Structure_Name = kstrEDGECOUPLEDDUALCOATEDMICROSTRIP2B
        ' The Dual Coated entries are written "With Lower Gnd", where the earlier entries use
        ' "GND". The strings differ in letter case, so an exact string comparison treats the two
        ' spellings as different.
        _DualCoatedCoplanarWaveguideWithLowerGnd1B.Structure_Name = kstrDUALCOATEDCOPLANARWAVEGUIDEWITHLOWERGND1B
        _DualCoatedCoplanarWaveguideWithLowerGnd2B.Structure_Name = kstrDUALCOATEDCOPLANARWAVEGUIDEWITHLOWERGND2B
        _DiffDualCoatedCoplanarWaveguideWithLowerGnd1B.Structure_Name = kstrDIFFDUALCOATEDCOPLANARWAVEGUIDEWITHLOWERGND1B
        _DiffDualCoatedCoplanarWaveguideWithLowerGnd2B.Structure_Name = kstrDIFFDUALCOATEDCOPLANARWAVEGUIDEWITHLOWERGND2B
        _DualCoatedCoplanarStripsWithLowerGnd1B.Structure_Name = kstrDUALCOATEDCOPLANARSTRIPSWITHLOWERGND1B
        _DualCoatedCoplanarStripsWithLowerGnd2B.Structure_Name = kstrDUALCOATEDCOPLANARSTRIPSWITHLOWERGND2B
        _DiffDualCoatedCoplanarStripsWithLowerGnd1B.Structure_Name = kstrDIFFDUALCOATEDCOPLANARSTRIPSWITHLOWERGND1B
        _DiffDualCoatedCoplanarStripsWithLowerGnd2B.Structure_Name = kstrDIFFDUALCOATEDCOPLANARSTRIPSWITHLOWERGND2B

        _EdgeCoupledSurfaceMicrostripWithoutGnd1B.Structure_Name = kstrEDGECOUPLEDSURFACEMICROSTRIPWITHOUTGND1B
        _EdgeCoupledSurfaceMicrostripWithoutGnd2B.Structure_Name = kstrEDGECOUPLEDSURFACEMICROSTRIPWITHOUTGND2B
        _EdgeCoupledEmbeddedMicrostripWithoutGnd1B1A.Structure_Name = kstrEDGECOUPLEDEMBEDDEDMICROSTRIPWITHOUTGND1B1A
        _EdgeCoupledEmbeddedMicrostripWithoutGnd2B1A.Structure_Name = kstrEDGECOUPLEDEMBEDDEDMICROSTRIPWITHOUTGND2B1A
        _EdgeCoupledEmbeddedMicrostripWithoutGnd1B2A.Structure_Name = kstrEDGECOUPLEDEMBEDDEDMICROSTRIPWITHOUTGND1B2A
        _BroadsideStripline1E2S.Structure_Name = kstrBROADSIDESTRIPLINE1E2S
        _BroadsideStripline1E3S.Structure_Name = kstrBROADSIDESTRIPLINE1E3S
        _BroadsideStriplineWithoutGnd2S.Structure_Name = kstrBROADSIDESTRIPLINEWITHOUTGND2S

        _EdgeCoupledCoatedMicrostripWithoutGnd1B.Structure_Name = kstrEDGECOUPLEDCOATEDMICROSTRIPWITHOUTGND1B
        _EdgeCoupledCoatedMicrostripWithoutGnd2B.Structure_Name = kstrEDGECOUPLEDCOATEDMICROSTRIPWITHOUTGND2B

        ' Microcoax names use kstr constants spelled MICROCOAXA, the same spelling as their number
        ' constants.
        _Microcoax1B1A.Structure_Name = kstrMICROCOAXA1B1A
        _EdgeCoupledMicrocoax1B1A.Structure_Name = kstrEDGECOUPLEDMICROCOAXA1B1A

        ' The single-ended and Diff cutout names are set as two runs of six, in the same order as
        ' the fields.
        _EmbeddedCoplanarWithCutoutGround1B2A.Structure_Name = kstrEMBEDDEDCOPLANARWITHCUTOUTGROUND1B2A
        _OffsetCoplanarWithCutoutGround2B1A.Structure_Name = kstrOFFSETCOPLANARWITHCUTOUTGROUND2B1A
        _OffsetCoplanarWithCutoutGround1B2A.Structure_Name = kstrOFFSETCOPLANARWITHCUTOUTGROUND1B2A
        _OffsetCoplanarWithCutoutGround2B2A.Structure_Name = kstrOFFSETCOPLANARWITHCUTOUTGROUND2B2A
        _CoatedCoplanarWithCutoutGround2B.Structure_Name = kstrCOATEDCOPLANARWITHCUTOUTGROUND2B
        _CoatedCoplanarWithCutoutGround3B.Structure_Name = kstrCOATEDCOPLANARWITHCUTOUTGROUND3B

        _DiffEmbeddedCoplanarWithCutoutGround1B2A.Structure_Name = kstrDIFFEMBEDDEDCOPLANARWITHCUTOUTGROUND1B2A
        _DiffOffsetCoplanarWithCutoutGround2B1A.Structure_Name = kstrDIFFOFFSETCOPLANARWITHCUTOUTGROUND2B1A
        _DiffOffsetCoplanarWithCutoutGround1B2A.Structure_Name = kstrDIFFOFFSETCOPLANARWITHCUTOUTGROUND1B2A
        _DiffOffsetCoplanarWithCutoutGround2B2A.Structure_Name = kstrDIFFOFFSETCOPLANARWITHCUTOUTGROUND2B2A
        _DiffCoatedCoplanarWithCutoutGround2B.Structure_Name = kstrDIFFCOATEDCOPLANARWITHCUTOUTGROUND2B
        _DiffCoatedCoplanarWithCutoutGround3B.Structure_Name = kstrDIFFCOATEDCOPLANARWITHCUTOUTGROUND3B
    End Sub
    ''' <summary>
    ''' Main type for each structure. Single-ended coplanar families take SingleEndedCoplanarStrips
    ''' or SingleEndedCoplanarWaveguide, and their Diff forms take the matching Differential types.
    ''' Edge-coupled lines, the coupled microcoax, and the Diff dual coated and Diff cutout entries
    ''' take plain Differential. Broadside lines take BroadsideCoupled.
    ''' </summary>
    Private Sub SetStructureType()

        ' The five BroadsideCoupled assignments are split between this pair and the 1E2S, 1E3S and
        ' WithoutGnd2S lines further down. No other field receives BroadsideCoupled.
        _BroadsideStripline2S.Structure_MainType = eSTRUCTURE_MAINTYPE.BroadsideCoupled
        _BroadsideStripline3S.Structure_MainType = eSTRUCTURE_MAINTYPE.BroadsideCoupled
        ' Coated coplanar strips with and without the lower ground share
        ' SingleEndedCoplanarStrips, so the main type cannot tell the grounded form from the plain
        ' one. The structure number or the name has to make that distinction.
        _CoatedCoplanarStrips1B.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarStrips
        _CoatedCoplanarStrips2B.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarStrips
        _CoatedCoplanarStripsWithGround1B.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarStrips
        _CoatedCoplanarStripsWithGround2B.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarStrips
        _CoatedCoplanarWaveguide1B.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarWaveguide
        _CoatedCoplanarWaveguide2B.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarWaveguide
        _CoatedCoplanarWaveguideWithGround1B.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarWaveguide
        _CoatedCoplanarWaveguideWithGround2B.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarWaveguide
        ' Coated microstrip is plain SingleEnded, even though the coated coplanar entries around
        ' it use coplanar types.
        _CoatedMicrostrip1B.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEnded
        _CoatedMicrostrip2B.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEnded
        ' Diff coated coplanar types pair with the single-ended types above: strips map to
        ' DifferentialCoplanarStrips and waveguide to DifferentialCoplanarWaveguide.
        _DiffCoatedCoplanarStrips1B.Structure_MainType = eSTRUCTURE_MAINTYPE.DifferentialCoplanarStrips
        _DiffCoatedCoplanarStrips2B.Structure_MainType = eSTRUCTURE_MAINTYPE.DifferentialCoplanarStrips
        _DiffCoatedCoplanarStripsWithGround1B.Structure_MainType = eSTRUCTURE_MAINTYPE.DifferentialCoplanarStrips
        _DiffCoatedCoplanarStripsWithGround2B.Structure_MainType = eSTRUCTURE_MAINTYPE.DifferentialCoplanarStrips
        _DiffCoatedCoplanarWaveguide1B.Structure_MainType = eSTRUCTURE_MAINTYPE.DifferentialCoplanarWaveguide
        _DiffCoatedCoplanarWaveguide2B.Structure_MainType = eSTRUCTURE_MAINTYPE.DifferentialCoplanarWaveguide
        _DiffCoatedCoplanarWaveguideWithGround1B.Structure_MainType = eSTRUCTURE_MAINTYPE.DifferentialCoplanarWaveguide
        _DiffCoatedCoplanarWaveguideWithGround2B.Structure_MainType = eSTRUCTURE_MAINTYPE.DifferentialCoplanarWaveguide
        ' Diff embedded, offset and surface coplanar entries follow the same strips and waveguide
        ' split. Together with the coated ones this gives 16 DifferentialCoplanarStrips and 16
        ' DifferentialCoplanarWaveguide fields.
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
        ' Single-ended embedded coplanar entries take SingleEndedCoplanarStrips or
        ' SingleEndedCoplanarWaveguide by family, the same split as their Diff partners.
        _EmbeddedCoplanarStrips1B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarStrips
        _EmbeddedCoplanarStrips2B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarStrips
        _EmbeddedCoplanarStripsWithGround1B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarStrips
        _EmbeddedCoplanarStripsWithGround2B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarStrips
        _EmbeddedCoplanarWaveguide1B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarWaveguide
        _EmbeddedCoplanarWaveguide2B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarWaveguide
        _EmbeddedCoplanarWaveguideWithGround1B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarWaveguide
        _EmbeddedCoplanarWaveguideWithGround2B1A.Structure_MainType = eSTRUCTURE_MAINTYPE.SingleEndedCoplanarWaveguide
        ' All six embedded microstrip forms, the 1E ones included, take plain SingleEnded, while
        ' their edge-coupled forms above take Differential.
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
        ' Offset stripline is SingleEnded, while its edge-coupled forms above are Differential.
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
        ' Dual coated microstrip joins the SingleEnded group. The edge-coupled pair just below it
        ' is Differential, the same split as between other single and coupled forms.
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

        ' Without Gnd edge-coupled entries keep the Differential type of their grounded partners,
        ' so the main type does not show whether the ground is present.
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

        ' Microcoax follows the single versus coupled split: SingleEnded for the single line and
        ' Differential for the edge-coupled one.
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

        ' The six Diff cutout assignments are the last of the 42 Differential ones. With them, the
        ' setter has typed all 138 fields.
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
    Public Function GetStructureObjByNumber(ByVal p_intStructureNumber As Integer) As CStructure
        Dim structureret As New CStructure

        ' Select Case takes the first matching Case, so a code listed twice would make the later
        ' entry unreachable. Case order has no other effect. This table repeats SetStructureNumbers
        ' with the same constants, so a structure left out here cannot be looked up by its code.
        Select Case p_intStructureNumber
            ' Each Case compares the Integer argument with one kint constant for equality. The
            ' matched branch assigns the field itself, so the caller receives the catalogue's own
            ' object.
            Case kintBROADSIDESTRIPLINE2S
                structureret = _BroadsideStripline2S
            Case kintBROADSIDESTRIPLINE3S
                structureret = _BroadsideStripline3S
            Case kintCOATEDCOPLANARSTRIPS1B
                structureret = _CoatedCoplanarStrips1B
            Case kintCOATEDCOPLANARSTRIPS2B
                structureret = _CoatedCoplanarStrips2B
            Case kintCOATEDCOPLANARSTRIPSWITHLOWERGND2B
                structureret = _CoatedCoplanarStripsWithGround2B
            Case kintCOATEDCOPLANARSTRIPSWITHLOWERGND1B
                structureret = _CoatedCoplanarStripsWithGround1B
            Case kintCOATEDCOPLANARWAVEGUIDE1B
                structureret = _CoatedCoplanarWaveguide1B
            Case kintCOATEDCOPLANARWAVEGUIDE2B
                structureret = _CoatedCoplanarWaveguide2B
            Case kintCOATEDCOPLANARWAVEGUIDEWITHLOWERGND1B
                structureret = _CoatedCoplanarWaveguideWithGround1B
            Case kintCOATEDCOPLANARWAVEGUIDEWITHLOWERGND2B
                structureret = _CoatedCoplanarWaveguideWithGround2B
            ' The argument must equal a constant exactly. There is no range or family match, so a
            ' code close to a valid one still falls through to Case Else.
            Case kintCOATEDMICROSTRIP1B
                structureret = _CoatedMicrostrip1B
            Case kintCOATEDMICROSTRIP2B
                structureret = _CoatedMicrostrip2B
            Case kintDIFFCOATEDCOPLANARSTRIPS1B
                structureret = _DiffCoatedCoplanarStrips1B
            Case kintDIFFCOATEDCOPLANARSTRIPS2B
                structureret = _DiffCoatedCoplanarStrips2B
            Case kintDIFFCOATEDCOPLANARSTRIPSWITHLOWERGND1B
                structureret = _DiffCoatedCoplanarStripsWithGround1B
            Case kintDIFFCOATEDCOPLANARSTRIPSWITHLOWERGND2B
                structureret = _DiffCoatedCoplanarStripsWithGround2B
            Case kintDIFFCOATEDCOPLANARWAVEGUIDE1B
                structureret = _DiffCoatedCoplanarWaveguide1B
            Case kintDIFFCOATEDCOPLANARWAVEGUIDE2B
                structureret = _DiffCoatedCoplanarWaveguide2B
            Case kintDIFFCOATEDCOPLANARWAVEGUIDEWITHLOWERGND1B
                structureret = _DiffCoatedCoplanarWaveguideWithGround1B
            Case kintDIFFCOATEDCOPLANARWAVEGUIDEWITHLOWERGND2B
                structureret = _DiffCoatedCoplanarWaveguideWithGround2B
            Case kintDIFFEMBEDDEDCOPLANARSTRIPS1B1A
                structureret = _DiffEmbeddedCoplanarStrips1B1A
            Case kintDIFFEMBEDDEDCOPLANARSTRIPS2B1A
                structureret = _DiffEmbeddedCoplanarStrips2B1A
            Case kintDIFFEMBEDDEDCOPLANARSTRIPSWITHLOWERGND1B1A
                structureret = _DiffEmbeddedCoplanarStripsWithGround1B1A
            Case kintDIFFEMBEDDEDCOPLANARSTRIPSWITHLOWERGND2B1A
                structureret = _DiffEmbeddedCoplanarStripsWithGround2B1A
            Case kintDIFFEMBEDDEDCOPLANARWAVEGUIDE1B1A
                structureret = _DiffEmbeddedCoplanarWaveguide1B1A
            Case kintDIFFEMBEDDEDCOPLANARWAVEGUIDE2B1A
                structureret = _DiffEmbeddedCoplanarWaveguide2B1A
            Case kintDIFFEMBEDDEDCOPLANARWAVEGUIDEWITHLOWERGND1B1A
                structureret = _DiffEmbeddedCoplanarWaveguideWithGround1B1A
            Case kintDIFFEMBEDDEDCOPLANARWAVEGUIDEWITHLOWERGND2B1A
                structureret = _DiffEmbeddedCoplanarWaveguideWithGround2B1A
            Case kintDIFFOFFSETCOPLANARSTRIPS1B1A
                structureret = _DiffOffsetCoplanarStrips1B1A
            Case kintDIFFOFFSETCOPLANARSTRIPS2B1A
                structureret = _DiffOffsetCoplanarStrips2B1A
            Case kintDIFFOFFSETCOPLANARSTRIPS1B2A
                structureret = _DiffOffsetCoplanarStrips1B2A
            Case kintDIFFOFFSETCOPLANARSTRIPS2B2A
                structureret = _DiffOffsetCoplanarStrips2B2A
            Case kintDIFFOFFSETCOPLANARWAVEGUIDE1B1A
                structureret = _DiffOffsetCoplanarWaveguide1B1A
            Case kintDIFFOFFSETCOPLANARWAVEGUIDE2B1A
                structureret = _DiffOffsetCoplanarWaveguide2B1A
            Case kintDIFFOFFSETCOPLANARWAVEGUIDE1B2A
                structureret = _DiffOffsetCoplanarWaveguide1B2A
            Case kintDIFFOFFSETCOPLANARWAVEGUIDE2B2A
                structureret = _DiffOffsetCoplanarWaveguide2B2A
            Case kintDIFFSURFACECOPLANARSTRIPS1B
                structureret = _DiffSurfaceCoplanarStrips1B
            Case kintDIFFSURFACECOPLANARSTRIPS2B
                structureret = _DiffSurfaceCoplanarStrips2B
            Case kintDIFFSURFACECOPLANARSTRIPSWITHLOWERGND1B
                structureret = _DiffSurfaceCoplanarStripsWithGround1B
            Case kintDIFFSURFACECOPLANARSTRIPSWITHLOWERGND2B
                structureret = _DiffSurfaceCoplanarStripsWithGround2B
            Case kintDIFFSURFACECOPLANARWAVEGUIDE1B
                structureret = _DiffSurfaceCoplanarWaveguide1B
            Case kintDIFFSURFACECOPLANARWAVEGUIDE2B
                structureret = _DiffSurfaceCoplanarWaveguide2B
            Case kintDIFFSURFACECOPLANARWAVEGUIDEWITHLOWERGND1B
                structureret = _DiffSurfaceCoplanarWaveguideWithGround1B
            Case kintDIFFSURFACECOPLANARWAVEGUIDEWITHLOWERGND2B
                structureret = _DiffSurfaceCoplanarWaveguideWithGround2B
            Case kintEDGECOUPLEDCOATEDMICROSTRIP1B
                structureret = _EdgeCoupledCoatedMicrostrip1B
            Case kintEDGECOUPLEDCOATEDMICROSTRIP2B
                structureret = _EdgeCoupledCoatedMicrostrip2B
            ' The 1R Cases sit beside their partners here. A lookup of 1B1A and a lookup of 1B1A1R
            ' land on two different fields, even though their names differ only in the suffix.
            Case kintEDGECOUPLEDEMBEDDEDMICROSTRIP1B1A
                structureret = _EdgeCoupledEmbeddedMicrostrip1B1A
            Case kintEDGECOUPLEDEMBEDDEDMICROSTRIP1B1A1R
                structureret = _EdgeCoupledEmbeddedMicrostrip1B1A1R

            Case kintEDGECOUPLEDEMBEDDEDMICROSTRIP1B2A
                structureret = _EdgeCoupledEmbeddedMicrostrip1B2A
            Case kintEDGECOUPLEDEMBEDDEDMICROSTRIP1E1B2A
                structureret = _EdgeCoupledEmbeddedMicrostrip1E1B2A

            Case kintEDGECOUPLEDEMBEDDEDMICROSTRIP2B1A
                structureret = _EdgeCoupledEmbeddedMicrostrip2B1A
            Case kintEDGECOUPLEDEMBEDDEDMICROSTRIP2B1A1R
                structureret = _EdgeCoupledEmbeddedMicrostrip2B1A1R
            Case kintEDGECOUPLEDEMBEDDEDMICROSTRIP2B2A
                structureret = _EdgeCoupledEmbeddedMicrostrip2B2A
            Case kintEDGECOUPLEDEMBEDDEDMICROSTRIP2B2A1R
                structureret = _EdgeCoupledEmbeddedMicrostrip2B2A1R
            Case kintEDGECOUPLEDOFFSETSTRIPLINE1B1A
                structureret = _EdgeCoupledOffsetStripline1B1A
            Case kintEDGECOUPLEDOFFSETSTRIPLINE1B1A1R
                structureret = _EdgeCoupledOffsetStripline1B1A1R
            Case kintEDGECOUPLEDOFFSETSTRIPLINE1B2A
                structureret = _EdgeCoupledOffsetStripline1B2A
            Case kintEDGECOUPLEDOFFSETSTRIPLINE1B2A1R
                structureret = _EdgeCoupledOffsetStripline1B2A1R
            Case kintEDGECOUPLEDOFFSETSTRIPLINE2B1A
                structureret = _EdgeCoupledOffsetStripline2B1A
            Case kintEDGECOUPLEDOFFSETSTRIPLINE2B1A1R
                structureret = _EdgeCoupledOffsetStripline2B1A1R
            Case kintEDGECOUPLEDOFFSETSTRIPLINE2B2A
                structureret = _EdgeCoupledOffsetStripline2B2A
            Case kintEDGECOUPLEDOFFSETSTRIPLINE2B2A1R
                structureret = _EdgeCoupledOffsetStripline2B2A1R
            Case kintEDGECOUPLEDSURFACEMICROSTRIP1B
                structureret = _EdgeCoupledSurfaceMicrostrip1B
            Case kintEDGECOUPLEDSURFACEMICROSTRIP2B
                structureret = _EdgeCoupledSurfaceMicrostrip2B
            Case kintEDGECOUPLEDEMBEDDEDMICROSTRIP1B2A1R
                structureret = _EdgeCoupledEmbeddedMicrostrip1B2A1R
            Case kintEDGECOUPLEDEMBEDDEDMICROSTRIP1E1B1A
                structureret = _EdgeCoupledEmbeddedMicrostrip1E1B1A
            Case kintEMBEDDEDCOPLANARSTRIPS1B1A
                structureret = _EmbeddedCoplanarStrips1B1A
            Case kintEMBEDDEDCOPLANARSTRIPS2B1A
                structureret = _EmbeddedCoplanarStrips2B1A
            Case kintEMBEDDEDCOPLANARSTRIPSWITHLOWERGND1B1A
                structureret = _EmbeddedCoplanarStripsWithGround1B1A
            Case kintEMBEDDEDCOPLANARSTRIPSWITHLOWERGND2B1A
                structureret = _EmbeddedCoplanarStripsWithGround2B1A
            Case kintEMBEDDEDCOPLANARWAVEGUIDE1B1A
                structureret = _EmbeddedCoplanarWaveguide1B1A
            Case kintEMBEDDEDCOPLANARWAVEGUIDE2B1A
                structureret = _EmbeddedCoplanarWaveguide2B1A
            Case kintEMBEDDEDCOPLANARWAVEGUIDEWITHLOWERGND1B1A
                structureret = _EmbeddedCoplanarWaveguideWithGround1B1A
            Case kintEMBEDDEDCOPLANARWAVEGUIDEWITHLOWERGND2B1A
                structureret = _EmbeddedCoplanarWaveguideWithGround2B1A
            Case kintEMBEDDEDMICROSTRIP1B1A
                structureret = _EmbeddedMicrostrip1B1A
            Case kintEMBEDDEDMICROSTRIP1B2A
                structureret = _EmbeddedMicrostrip1B2A
            Case kintEMBEDDEDMICROSTRIP1E1B1A
                structureret = _EmbeddedMicrostrip1E1B1A
            Case kintEMBEDDEDMICROSTRIP1E1B2A
                structureret = _EmbeddedMicrostrip1E1B2A
            Case kintEMBEDDEDMICROSTRIP2B1A
                structureret = _EmbeddedMicrostrip2B1A
            Case kintEMBEDDEDMICROSTRIP2B2A
                structureret = _EmbeddedMicrostrip2B2A
            Case kintOFFSETCOPLANARSTRIPS1B1A
                structureret = _OffsetCoplanarStrips1B1A
            Case kintOFFSETCOPLANARSTRIPS2B1A
                structureret = _OffsetCoplanarStrips2B1A
            Case kintOFFSETCOPLANARSTRIPS1B2A
                structureret = _OffsetCoplanarStrips1B2A
            Case kintOFFSETCOPLANARSTRIPS2B2A
                structureret = _OffsetCoplanarStrips2B2A
            Case kintOFFSETCOPLANARWAVEGUIDE1B1A
                structureret = _OffsetCoplanarWaveguide1B1A
            Case kintOFFSETCOPLANARWAVEGUIDE2B1A
                structureret = _OffsetCoplanarWaveguide2B1A
            Case kintOFFSETCOPLANARWAVEGUIDE1B2A
                structureret = _OffsetCoplanarWaveguide1B2A
            Case kintOFFSETCOPLANARWAVEGUIDE2B2A
                structureret = _OffsetCoplanarWaveguide2B2A
            Case kintOFFSETSTRIPLINE1B1A
                structureret = _OffsetStripline1B1A
            Case kintOFFSETSTRIPLINE1B2A
                structureret = _OffsetStripline1B2A
            Case kintOFFSETSTRIPLINE2B1A
                structureret = _OffsetStripline2B1A
            Case kintOFFSETSTRIPLINE2B2A
                structureret = _OffsetStripline2B2A
            ' The surface coplanar Cases use WITHLOWERGND constants for the fields named
            ' WithGround, the same pairing as in the setters.
            Case kintSURFACECOPLANARSTRIPS1B
                structureret = _SurfaceCoplanarStrips1B
            Case kintSURFACECOPLANARSTRIPS2B
                structureret = _SurfaceCoplanarStrips2B
            Case kintSURFACECOPLANARSTRIPSWITHLOWERGND1B
                structureret = _SurfaceCoplanarStripsWithGround1B
            Case kintSURFACECOPLANARSTRIPSWITHLOWERGND2B
                structureret = _SurfaceCoplanarStripsWithGround2B
            Case kintSURFACECOPLANARWAVEGUIDE1B
                structureret = _SurfaceCoplanarWaveguide1B
            Case kintSURFACECOPLANARWAVEGUIDE2B
                structureret = _SurfaceCoplanarWaveguide2B
            Case kintSURFACECOPLANARWAVEGUIDEWITHLOWERGND1B
                structureret = _SurfaceCoplanarWaveguideWithGround1B
            Case kintSURFACECOPLANARWAVEGUIDEWITHLOWERGND2B
                structureret = _SurfaceCoplanarWaveguideWithGround2B
            Case kintSURFACEMICROSTRIP1B
                structureret = _SurfaceMicrostrip1B
            Case kintSURFACEMICROSTRIP2B
                structureret = _SurfaceMicrostrip2B
            ' Dual coated Cases begin here and run through the Diff dual coated strips. Each has a
            ' matching Add, so every object these Cases return is also in StructuresList.
            Case kintDUALCOATEDMICROSTRIP1B
                structureret = _DualCoatedMicrostrip1B
            Case kintDUALCOATEDMICROSTRIP2B
                structureret = _DualCoatedMicrostrip2B

            Case kintEDGECOUPLEDDUALCOATEDMICROSTRIP1B
                structureret = _EdgeCoupledDualCoatedMicrostrip1B
            Case kintEDGECOUPLEDDUALCOATEDMICROSTRIP2B
                structureret = _EdgeCoupledDualCoatedMicrostrip2B
            Case kintDUALCOATEDCOPLANARWAVEGUIDEWITHLOWERGND1B
                structureret = _DualCoatedCoplanarWaveguideWithLowerGnd1B
            Case kintDUALCOATEDCOPLANARWAVEGUIDEWITHLOWERGND2B
                structureret = _DualCoatedCoplanarWaveguideWithLowerGnd2B
            Case kintDIFFDUALCOATEDCOPLANARWAVEGUIDEWITHLOWERGND1B
                structureret = _DiffDualCoatedCoplanarWaveguideWithLowerGnd1B
            Case kintDIFFDUALCOATEDCOPLANARWAVEGUIDEWITHLOWERGND2B
                structureret = _DiffDualCoatedCoplanarWaveguideWithLowerGnd2B
            Case kintDUALCOATEDCOPLANARSTRIPSWITHLOWERGND1B
                structureret = _DualCoatedCoplanarStripsWithLowerGnd1B
            Case kintDUALCOATEDCOPLANARSTRIPSWITHLOWERGND2B
                structureret = _DualCoatedCoplanarStripsWithLowerGnd2B
            Case kintDIFFDUALCOATEDCOPLANARSTRIPSWITHLOWERGND1B
                structureret = _DiffDualCoatedCoplanarStripsWithLowerGnd1B
            Case kintDIFFDUALCOATEDCOPLANARSTRIPSWITHLOWERGND2B
                structureret = _DiffDualCoatedCoplanarStripsWithLowerGnd2B


            ' Without Gnd Cases return fields distinct from their grounded partners, so a Without
            ' Gnd code and its grounded code give two separate objects.
            Case kintEDGECOUPLEDSURFACEMICROSTRIPWITHOUTGND1B
                structureret = _EdgeCoupledSurfaceMicrostripWithoutGnd1B
            Case kintEDGECOUPLEDSURFACEMICROSTRIPWITHOUTGND2B
                structureret = _EdgeCoupledSurfaceMicrostripWithoutGnd2B
            Case kintEDGECOUPLEDEMBEDDEDMICROSTRIPWITHOUTGND1B1A
                structureret = _EdgeCoupledEmbeddedMicrostripWithoutGnd1B1A
            Case kintEDGECOUPLEDEMBEDDEDMICROSTRIPWITHOUTGND2B1A
                structureret = _EdgeCoupledEmbeddedMicrostripWithoutGnd2B1A
            Case kintEDGECOUPLEDEMBEDDEDMICROSTRIPWITHOUTGND1B2A
                structureret = _EdgeCoupledEmbeddedMicrostripWithoutGnd1B2A
            ' These are the Cases for the later broadside variants. Together with the two at the
            ' top of this Select they cover all five BroadsideCoupled fields.
            Case kintBROADSIDESTRIPLINE1E2S
                structureret = _BroadsideStripline1E2S
            Case kintBROADSIDESTRIPLINE1E3S
                structureret = _BroadsideStripline1E3S
            Case kintBROADSIDESTRIPLINEWITHOUTGND2S
                structureret = _BroadsideStriplineWithoutGnd2S

            Case kintEDGECOUPLEDCOATEDMICROSTRIPWITHOUTGND1B
                structureret = _EdgeCoupledCoatedMicrostripWithoutGnd1B
            Case kintEDGECOUPLEDCOATEDMICROSTRIPWITHOUTGND2B
                structureret = _EdgeCoupledCoatedMicrostripWithoutGnd2B


            ' Microcoax lookups use the same MICROCOAXA constants as SetStructureNumbers. A code
            ' read from either microcoax object's Structure_Number therefore finds that object
            ' again here.
            Case kintMICROCOAXA1B1A
                structureret = _Microcoax1B1A
            Case kintEDGECOUPLEDMICROCOAXA1B1A
                structureret = _EdgeCoupledMicrocoax1B1A

            ' The six single-ended cutout Cases come first, then the six Diff ones. These twelve
            ' close the table of 138 Cases before Case Else.
            Case kintEMBEDDEDCOPLANARWITHCUTOUTGROUND1B2A
                structureret = _EmbeddedCoplanarWithCutoutGround1B2A
            Case kintOFFSETCOPLANARWITHCUTOUTGROUND2B1A
                structureret = _OffsetCoplanarWithCutoutGround2B1A
            Case kintOFFSETCOPLANARWITHCUTOUTGROUND1B2A
                structureret = _OffsetCoplanarWithCutoutGround1B2A
            Case kintOFFSETCOPLANARWITHCUTOUTGROUND2B2A
                structureret = _OffsetCoplanarWithCutoutGround2B2A
            Case kintCOATEDCOPLANARWITHCUTOUTGROUND2B
                structureret = _CoatedCoplanarWithCutoutGround2B
            Case kintCOATEDCOPLANARWITHCUTOUTGROUND3B
                structureret = _CoatedCoplanarWithCutoutGround3B

            Case kintDIFFEMBEDDEDCOPLANARWITHCUTOUTGROUND1B2A
                structureret = _DiffEmbeddedCoplanarWithCutoutGround1B2A
            Case kintDIFFOFFSETCOPLANARWITHCUTOUTGROUND2B1A
                structureret = _DiffOffsetCoplanarWithCutoutGround2B1A
            Case kintDIFFOFFSETCOPLANARWITHCUTOUTGROUND1B2A
                structureret = _DiffOffsetCoplanarWithCutoutGround1B2A
            Case kintDIFFOFFSETCOPLANARWITHCUTOUTGROUND2B2A
                structureret = _DiffOffsetCoplanarWithCutoutGround2B2A
            Case kintDIFFCOATEDCOPLANARWITHCUTOUTGROUND2B
                structureret = _DiffCoatedCoplanarWithCutoutGround2B
            Case kintDIFFCOATEDCOPLANARWITHCUTOUTGROUND3B
                structureret = _DiffCoatedCoplanarWithCutoutGround3B

            ' Fallback for any code not listed above. It returns a new CStructure with none of the
            ' name, number or type values set in this class. The object is not part of
            ' StructuresList, and each call returns a different one.
            Case Else
                structureret = New CStructure

        End Select

        ' For every matched Case the return value is a catalogue field that also sits in
        ' StructuresList, so a caller changing its properties changes what the list shows. The
        ' object from Case Else has no such link.
        Return structureret

    End Function

End Class
