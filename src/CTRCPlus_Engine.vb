' Holds a list of materials and the display settings for a resistance calculator, and does the
' arithmetic. Resistance comes from resistivity, the cross-section (the mean of W1 and W2 times
' T1) and Length, scaled by a linear temperature term; the inverse gives length, and there are
' also resistivity at another temperature and voltage drop from the stored current. The
' constructor makes sure the application-data folder exists, then ReadTRCData loads the XML config
' there. If that file is missing or malformed, nine default materials are built and written
' instead. WriteConfigContent and ReadConfigContent share one layout in which each material's
' image-name element comes last and triggers UpdateOrAddSingleMaterial. A config at the legacy
' path can be imported once, with fresh UIDs, and is then renamed aside.
Imports System.Xml

Public Class CTRCPlus_Engine
    Implements IDisposable

#Region " Variables "

    ''' <summary>
    ''' Holds the enum's default value until the constructor sets Thou_Mils before any config is
    ''' read, so ReadConfigContent has a known unit to convert from.
    ''' </summary>
    Private _eUnits As eUNITS

    ''' <summary>
    ''' Only passed through the config file here: ReadConfigContent reads it and WriteConfigContent
    ''' writes it back.
    ''' </summary>
    Private _language As eLANGUAGE = eLANGUAGE.ENGLISH

    ''' <summary>
    ''' Supplies the default bitmaps, the image lookup by file name, and the background colour that
    ''' is saved in the config.
    ''' </summary>
    Private _MaterialImages As New CImages()

    Private _MaterialCollection As New CMaterial_Collection()

    Private _eNumberAccuracy As eACCURACY = eACCURACY.FOUR_DEC_PLACES

    Private _eParameterEntry As ePARAM_ENTRY = ePARAM_ENTRY.GLOBAL_ALL_MATERIALS

    ''' <summary>
    ''' The multiplier used by CalculateVoltageDrop; it stays 1 unless the config or a caller
    ''' changes it.
    ''' </summary>
    Private _sngCurrent As Double = 1

    ''' <summary>
    ''' Loaded by name as a field initialiser, so a missing assembly makes construction fail before
    ''' any folder or config file is touched.
    ''' </summary>
    Private ReadOnly _myResources As Reflection.Assembly = Reflection.Assembly.Load("TRCPlus")
    ''' <summary>
    ''' All message text and default material names come from this manager, so names created by
    ''' Initialise_Default_Materials follow the UI culture in effect at that moment.
    ''' </summary>
    Private _locStringResource As New Resources.ResourceManager("TRCPlus.TRCStrings", _myResources)

#End Region

#Region " Properties "

    ''' <summary>
    ''' Setting this only changes how the stored numbers are labelled; it does not rescale any
    ''' material dimensions, which is what ConvertUnits does.
    ''' </summary>
    Public Property Units() As eUNITS
        Get
            Return _eUnits
        End Get
        Set(value As eUNITS)
            _eUnits = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the field itself rather than a copy, so changes made by callers show up directly in
    ''' the calculations and in the next save.
    ''' </summary>
    Public ReadOnly Property MaterialCollection() As CMaterial_Collection
        Get
            Return _MaterialCollection
        End Get
    End Property

    Public ReadOnly Property MaterialImages() As CImages
        Get
            Return _MaterialImages
        End Get
    End Property

    Public Property ResistanceNumberAccuracy() As eACCURACY
        Get
            Return _eNumberAccuracy
        End Get
        Set(ByVal value As eACCURACY)
            _eNumberAccuracy = value
        End Set
    End Property

    Public Property ParameterEntry() As ePARAM_ENTRY
        Get
            Return _eParameterEntry
        End Get
        Set(ByVal value As ePARAM_ENTRY)
            _eParameterEntry = value
        End Set
    End Property

    ''' <summary>
    ''' Used only as the multiplier in CalculateVoltageDrop; ReadConfigContent sets it from the
    ''' stored value.
    ''' </summary>
    Public Property Current() As Double
        Get
            Return _sngCurrent
        End Get
        Set(ByVal value As Double)
            _sngCurrent = value
        End Set
    End Property


#End Region


#Region " Public Methods "
    Public Sub New()
        ' Set before the config is read, so that when the units element is reached, ConvertUnits
        ' converts from mils to the stored unit.
        Units = eUNITS.Thou_Mils

        ' The folder must exist before ReadTRCData runs, because that call may write a fresh
        ' config file into it.
        If DirectoryExists(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & _strTRCPlusAppDataFolder) = False Then
            CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & _strTRCPlusAppDataFolder)
        End If

        ReadTRCData(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & _strTRCPlusAppDataFolder & _strDEFAULTPCONFIGFILE)

        ' A file at the legacy path is offered for import; whether or not the user accepts, it is
        ' then renamed with a time-stamp suffix so the prompt does not appear on the next start.
        If IO.File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & _strTRCLegacyAppDataFolder & _strDEFAULTPCONFIGFILE_LEGACY) = True Then
            If MsgBox(_locStringResource.GetString("_STR_PREVIOUS_TRC_FILE_FOUND1") & vbCrLf & vbCrLf & _locStringResource.GetString("_STR_PREVIOUS_TRC_FILE_FOUND2"), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' Runs after ReadTRCData, so imported materials are appended to the ones already
                ' loaded; the constructor does not save after importing.
                ImportLegacyTRCConfigFile()
            End If
            Try
                ' Only a missing file is caught here; any other I/O failure in the rename
                ' propagates out of the constructor.
                My.Computer.FileSystem.RenameFile(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & _strTRCLegacyAppDataFolder & _strDEFAULTPCONFIGFILE_LEGACY, "trcconfig.cfg_bak_" & CGenericMethods.GenerateDateTimeNowAsString)
            Catch ex As IO.FileNotFoundException
                MsgBox(ex.Message)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Builds a DirectoryInfo and reads Exists, which gives False both for a missing folder and for
    ''' a path that names a file.
    ''' </summary>
    Public Function DirectoryExists(ByVal FolderPath As String) As Boolean
        Dim thisDirInfo As New IO.DirectoryInfo(FolderPath)
        Return thisDirInfo.Exists
    End Function

    ''' <summary>
    ''' Directory.CreateDirectory creates every missing parent folder and does nothing if the folder
    ''' already exists; only DirectoryNotFoundException is reported here, and any other failure
    ''' propagates.
    ''' </summary>
    Public Sub CreateDirectory(ByVal FolderPath As String)
        Try
            IO.Directory.CreateDirectory(FolderPath)
        Catch ex As IO.DirectoryNotFoundException
            MsgBox("Error creating directory" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds nine materials that share the default temperatures and default dimensions; they differ
    ''' only in UID, name, resistivity, temperature coefficient and image.
    ''' </summary>
    Private Sub Initialise_Default_Materials()
        Dim dblReferenceTemperature As Double = DEFAULT_REFERENCETEMPERATURE
        Dim dblOperatingTemperature As Double = DEFAULT_OPERATINGTEMPERATURE
        Dim dblDefaultResistivity_Aluminium As Double = DEFAULT_RESISTIVITY_ALUMINIUM
        Dim dblDefaultResistivity_Copper As Double = DEFAULT_RESISTIVITY_COPPER
        Dim dblDefaultResistivity_ElectroDepositedCopper As Double = DEFAULT_RESISTIVITY_ELECTRODEPOSITED_COPPER
        Dim dblDefaultResistivity_Gold As Double = DEFAULT_RESISTIVITY_GOLD
        Dim dblDefaultResistivity_Lead As Double = DEFAULT_RESISTIVITY_LEAD
        Dim dblDefaultResistivity_Nickel As Double = DEFAULT_RESISTIVITY_NICKEL
        Dim dblDefaultResistivity_Silver As Double = DEFAULT_RESISTIVITY_SILVER
        Dim dblDefaultResistivity_Tin As Double = DEFAULT_RESISTIVITY_TIN
        Dim dblDefaultTemperatureCoefficient_Aluminium As Double = DEFAULT_TCOEFFICIENT_ALUMINIUM
        Dim dblDefaultTemperatureCoefficient_Copper As Double = DEFAULT_TCOEFFICIENT_COPPER
        Dim dblDefaultTemperatureCoefficient_ElectroDepositedCopper As Double = DEFAULT_TCOEFFICIENT_ELECTRODEPOSITED_COPPER
        Dim dblDefaultTemperatureCoefficient_Gold As Double = DEFAULT_TCOEFFICIENT_GOLD
        Dim dblDefaultTemperatureCoefficient_Lead As Double = DEFAULT_TCOEFFICIENT_LEAD
        Dim dblDefaultTemperatureCoefficient_Nickel As Double = DEFAULT_TCOEFFICIENT_NICKEL
        Dim dblDefaultTemperatureCoefficient_Silver As Double = DEFAULT_TCOEFFICIENT_SILVER
        Dim dblDefaultTemperatureCoefficient_Tin As Double = DEFAULT_TCOEFFICIENT_TIN
        Dim dblDefaultW1 As Double = DEFAULT_W1
        Dim dblDefaultW2 As Double = DEFAULT_W2
        Dim dblDefaultT1 As Double = DEFAULT_T1
        Dim dblDefaultLength As Double = DEFAULT_LL

        ' The loop runs for iCounter 0 through 8, so nine IDs are generated; entries 1 to 8 become
        ' the UIDs of the materials built below.
        Dim materialIDarray As New ArrayList()
        Dim iCounter As Integer = 0
        Do While iCounter <= 8
            materialIDarray.Add(CGenericMethods.GenerateUniqueID())
            iCounter += 1
        Loop


        ' This material takes a fixed UID rather than a generated one, so it keeps the same UID
        ' every time defaults are rebuilt; it borrows copper's resistivity and temperature
        ' coefficient.
        Dim Material_Si As New CMaterial(_strSIAPP_UID,
                                         _locStringResource.GetString("_STR_MATERIAL_SI_IMPORT"),
                                         dblDefaultResistivity_Copper,
                                         dblReferenceTemperature, dblOperatingTemperature,
                                         dblDefaultTemperatureCoefficient_Copper,
                                         _MaterialImages.Def_SI_Material, _strSI_MATERIAL_IMAGE_NAME, dblDefaultW1, dblDefaultW2, dblDefaultT1, dblDefaultLength)

        Dim Material_Aluminium As New CMaterial(CStr(materialIDarray.Item(1)),
                                                _locStringResource.GetString("_STR_MATERIAL_ALUMINIUM"),
                                                dblDefaultResistivity_Aluminium,
                                                dblReferenceTemperature,
                                                dblOperatingTemperature,
                                                dblDefaultTemperatureCoefficient_Aluminium,
                                                _MaterialImages.Def_Aluminium, _strALUMINIUM_IMAGE_NAME, dblDefaultW1, dblDefaultW2, dblDefaultT1, dblDefaultLength)

        Dim Material_Copper As New CMaterial(CStr(materialIDarray.Item(2)),
                                             _locStringResource.GetString("_STR_MATERIAL_COPPER"),
                                             dblDefaultResistivity_Copper,
                                             dblReferenceTemperature,
                                             dblOperatingTemperature,
                                             dblDefaultTemperatureCoefficient_Copper,
                                             _MaterialImages.Def_Copper, _strCOPPER_IMAGE_NAME, dblDefaultW1, dblDefaultW2, dblDefaultT1, dblDefaultLength)

        ' Reuses the copper image and copper image name.
        Dim Material_ElectroDepositedCopper As New CMaterial(CStr(materialIDarray.Item(3)),
                                                             _locStringResource.GetString("_STR_MATERIAL_ELECTRO_DEPOSITED_COPPER"),
                                                             dblDefaultResistivity_ElectroDepositedCopper,
                                                             dblReferenceTemperature,
                                                             dblOperatingTemperature,
                                                             dblDefaultTemperatureCoefficient_ElectroDepositedCopper,
                                                             _MaterialImages.Def_Copper, _strCOPPER_IMAGE_NAME, dblDefaultW1, dblDefaultW2, dblDefaultT1, dblDefaultLength)

        Dim Material_Gold As New CMaterial(CStr(materialIDarray.Item(4)),
                                           _locStringResource.GetString("_STR_MATERIAL_GOLD"),
                                           dblDefaultResistivity_Gold,
                                           dblReferenceTemperature,
                                           dblOperatingTemperature,
                                           dblDefaultTemperatureCoefficient_Gold,
                                           _MaterialImages.Def_Gold, _strGOLD_IMAGE_NAME, dblDefaultW1, dblDefaultW2, dblDefaultT1, dblDefaultLength)

        Dim Material_Lead As New CMaterial(CStr(materialIDarray.Item(5)),
                                           _locStringResource.GetString("_STR_MATERIAL_LEAD"),
                                           dblDefaultResistivity_Lead,
                                           dblReferenceTemperature,
                                           dblOperatingTemperature,
                                           dblDefaultTemperatureCoefficient_Lead,
                                           MaterialImages.Def_Lead, _strLEAD_IMAGE_NAME, dblDefaultW1, dblDefaultW2, dblDefaultT1, dblDefaultLength)

        Dim Material_Nickel As New CMaterial(CStr(materialIDarray.Item(6)),
                                             _locStringResource.GetString("_STR_MATERIAL_NICKEL"),
                                             dblDefaultResistivity_Nickel,
                                             dblReferenceTemperature,
                                             dblOperatingTemperature,
                                             dblDefaultTemperatureCoefficient_Nickel,
                                             _MaterialImages.Def_Nickel, _strNICKEL_IMAGE_NAME, dblDefaultW1, dblDefaultW2, dblDefaultT1, dblDefaultLength)

        Dim Material_Silver As New CMaterial(CStr(materialIDarray.Item(7)),
                                             _locStringResource.GetString("_STR_MATERIAL_SILVER"),
                                             dblDefaultResistivity_Silver,
                                             dblReferenceTemperature,
                                             dblOperatingTemperature,
                                             dblDefaultTemperatureCoefficient_Silver,
                                             _MaterialImages.Def_Silver, _strSILVER_IMAGE_NAME, dblDefaultW1, dblDefaultW2, dblDefaultT1, dblDefaultLength)

        Dim Material_Tin As New CMaterial(CStr(materialIDarray.Item(8)),
                                          _locStringResource.GetString("_STR_MATERIAL_TIN"),
                                          dblDefaultResistivity_Tin,
                                          dblReferenceTemperature,
                                          dblOperatingTemperature,
                                          dblDefaultTemperatureCoefficient_Tin,
                                          _MaterialImages.Def_Tin, _strTIN_IMAGE_NAME, dblDefaultW1, dblDefaultW2, dblDefaultT1, dblDefaultLength)

        ' Insertion order sets the indices that callers pass to the calculation methods, so when
        ' the collection starts empty, the fixed-UID material ends up at index 0.
        _MaterialCollection.Add(Material_Si)
        _MaterialCollection.Add(Material_Aluminium)
        _MaterialCollection.Add(Material_Copper)
        _MaterialCollection.Add(Material_ElectroDepositedCopper)
        _MaterialCollection.Add(Material_Gold)
        _MaterialCollection.Add(Material_Lead)
        _MaterialCollection.Add(Material_Nickel)
        _MaterialCollection.Add(Material_Silver)
        _MaterialCollection.Add(Material_Tin)
    End Sub

    ''' <summary>
    ''' Rescales W1, W2, T1 and Length of every material in two passes: first divide by the original
    ''' unit's multiplier, then multiply by the target unit's multiplier. With multipliers M1 and
    ''' M2, each value is scaled by M2/M1; when both units are the same, the values come back
    ''' unchanged apart from rounding. Resistivity and temperatures are not touched.
    ''' </summary>
    Sub ConvertUnits(ByVal OriginalUnits As eUNITS, ByVal TargetUnits As eUNITS)
        Dim iMaterial As Integer
        Dim sngConvert As Double

        'First of all convert units to Inches.
        Select Case OriginalUnits
            Case eUNITS.Thou_Mils
                sngConvert = _sngMULTIPLIER_THOU_MILS
            Case eUNITS.Inch
                sngConvert = _sngMULTIPLIER_INCH
            Case eUNITS.Micron
                sngConvert = _sngMULTIPLIER_MICRON
            Case eUNITS.Millimetre
                sngConvert = _sngMULTIPLIER_MILLIMETER
        End Select

        For iMaterial = 0 To _MaterialCollection.Count - 1
            _MaterialCollection.Item(iMaterial).W1 = _MaterialCollection.Item(iMaterial).W1 / sngConvert
            _MaterialCollection.Item(iMaterial).W2 = _MaterialCollection.Item(iMaterial).W2 / sngConvert
            _MaterialCollection.Item(iMaterial).T1 = _MaterialCollection.Item(iMaterial).T1 / sngConvert
            _MaterialCollection.Item(iMaterial).Length = _MaterialCollection.Item(iMaterial).Length / sngConvert
        Next

        '...then convert to target units.
        Select Case TargetUnits
            Case eUNITS.Thou_Mils
                sngConvert = _sngMULTIPLIER_THOU_MILS
            Case eUNITS.Inch
                sngConvert = _sngMULTIPLIER_INCH
            Case eUNITS.Micron
                sngConvert = _sngMULTIPLIER_MICRON
            Case eUNITS.Millimetre
                sngConvert = _sngMULTIPLIER_MILLIMETER
        End Select

        For iMaterial = 0 To _MaterialCollection.Count - 1
            _MaterialCollection.Item(iMaterial).W1 = _MaterialCollection.Item(iMaterial).W1 * sngConvert
            _MaterialCollection.Item(iMaterial).W2 = _MaterialCollection.Item(iMaterial).W2 * sngConvert
            _MaterialCollection.Item(iMaterial).T1 = _MaterialCollection.Item(iMaterial).T1 * sngConvert
            _MaterialCollection.Item(iMaterial).Length = _MaterialCollection.Item(iMaterial).Length * sngConvert
        Next

    End Sub

    ''' <summary>
    ''' Linear search that returns the first index whose UID matches exactly, or -1 if none does;
    ''' check for -1 before passing the result to the calculation methods, which index the
    ''' collection directly.
    ''' </summary>
    Public Function GetMaterialIndex_ByUID(ByVal pstrUID As String) As Integer
        Dim iReturnIndex As Integer = -1
        For iCounter As Integer = 0 To _MaterialCollection.Count - 1
            If _MaterialCollection.Item(iCounter).UID = pstrUID Then
                iReturnIndex = iCounter
                Exit For
            End If
        Next
        Return iReturnIndex
    End Function

    ''' <summary>
    ''' Computes resistance as unit factor times Length divided by area, then applies the
    ''' temperature term. The factor scales resistivity to match dimensions given in the current
    ''' Units, and the area is the mean of W1 and W2 times T1.
    ''' </summary>
    Public Function CalculateResistance(ByVal pintMaterialIndex As Integer) As Double
        Try
            Dim dblConversionValue As Double = 0
            Dim dblCrossSectionalArea As Double = 0
            Dim dblTemperatureCoefficient As Double = 0
            Dim dblLength As Double = 0
            Dim dblOperatingTemperature As Double = 0
            Dim dblReferenceTemperature As Double = 0
            Dim dblResistance As Double = 0

            Select Case Units
                Case eUNITS.Thou_Mils
                    dblConversionValue = MaterialCollection.Item(pintMaterialIndex).Resistivity * 1000 * 39.37
                Case eUNITS.Inch
                    dblConversionValue = MaterialCollection.Item(pintMaterialIndex).Resistivity * 1000 * 0.03937
                Case eUNITS.Micron
                    dblConversionValue = MaterialCollection.Item(pintMaterialIndex).Resistivity * 1000 * 1000
                Case eUNITS.Millimetre
                    dblConversionValue = MaterialCollection.Item(pintMaterialIndex).Resistivity * (1000)
            End Select

            dblLength = MaterialCollection.Item(pintMaterialIndex).Length

            ' Averaging W1 and W2 lets the two differ; when they are equal, the area is simply W1
            ' times T1.
            dblCrossSectionalArea = (0.5 * (MaterialCollection.Item(pintMaterialIndex).W1 + MaterialCollection.Item(pintMaterialIndex).W2)) * MaterialCollection.Item(pintMaterialIndex).T1

            dblTemperatureCoefficient = MaterialCollection.Item(pintMaterialIndex).TemperatureCoefficient

            dblReferenceTemperature = MaterialCollection.Item(pintMaterialIndex).ReferenceTemperature

            dblOperatingTemperature = MaterialCollection.Item(pintMaterialIndex).OperatingTemperature

            ' In mils with the copper defaults: 1.68E-08 * 1000 * 39.37 = 6.614E-04, times length
            ' 6000, divided by area 0.5 * (7 + 6) * 1.2 = 7.8, gives about 0.5088 ohm.
            dblResistance = (dblConversionValue * dblLength) / dblCrossSectionalArea
            ' With a coefficient of 0.004, an operating temperature of 45 and a reference of 20,
            ' the factor is 1 + 0.004 * 25 = 1.1, so 0.5088 becomes about 0.5597; equal
            ' temperatures leave the value unchanged.
            dblResistance *= 1 + (dblTemperatureCoefficient * (dblOperatingTemperature - dblReferenceTemperature))
            ' Double division does not throw on a zero area: 0/0 gives NaN, which is mapped to 0
            ' here, while a non-zero numerator over zero gives infinity, which is returned as it
            ' is.
            If Double.IsNaN(dblResistance) Then dblResistance = 0
            Return dblResistance
        Catch ex As DivideByZeroException
            MsgBox("CalculateResistance() : " & ex.TargetSite.ToString() & ex.Message)
            Return 0
        Catch ex As OverflowException
            MsgBox("CalculateResistance() : " & ex.TargetSite.ToString() & ex.Message)
            Return 0
        Catch ex As NullReferenceException
            MsgBox("CalculateResistance() : " & ex.TargetSite.ToString() & ex.Message)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Inverts CalculateResistance. It divides the requested resistance by the temperature factor,
    ''' multiplies by the area and divides by the unit factor, giving a Length in the current Units.
    ''' Nothing is caught here, and the material itself is left unchanged.
    ''' </summary>
    Public Function CalculateLengthFromResistance(ByVal pintMaterialIndex As Integer, ByVal dblNewResistanceValue As Double) As Double
        Dim dblConversionValue As Double = 0
        Dim dblCrossSectionalArea As Double = 0
        Dim dblTemperatureCoefficient As Double = 0
        Dim dblOperatingTemperature As Double = 0
        Dim dblReferenceTemperature As Double = 0


        Select Case Units
            Case eUNITS.Thou_Mils
                dblConversionValue = MaterialCollection.Item(pintMaterialIndex).Resistivity * 1000 * 39.37
            Case eUNITS.Inch
                dblConversionValue = MaterialCollection.Item(pintMaterialIndex).Resistivity * 1000 * 0.03937
            Case eUNITS.Micron
                dblConversionValue = MaterialCollection.Item(pintMaterialIndex).Resistivity * 1000 * 1000
            Case eUNITS.Millimetre
                dblConversionValue = MaterialCollection.Item(pintMaterialIndex).Resistivity * (1000)
        End Select


        dblCrossSectionalArea = (0.5 * (MaterialCollection.Item(pintMaterialIndex).W1 + MaterialCollection.Item(pintMaterialIndex).W2)) * MaterialCollection.Item(pintMaterialIndex).T1

        dblTemperatureCoefficient = MaterialCollection.Item(pintMaterialIndex).TemperatureCoefficient

        dblReferenceTemperature = MaterialCollection.Item(pintMaterialIndex).ReferenceTemperature

        dblOperatingTemperature = MaterialCollection.Item(pintMaterialIndex).OperatingTemperature

        ' Going back from 0.5088 at equal temperatures with the same copper figures: 0.5088 * 7.8
        ' / 6.614E-04 is about 6000. A zero unit factor or zero resistivity gives infinity or NaN
        ' instead.
        Return ((dblNewResistanceValue / (1 + (dblTemperatureCoefficient * (dblOperatingTemperature - dblReferenceTemperature)))) * dblCrossSectionalArea) / dblConversionValue
    End Function

    ''' <summary>
    ''' Applies the linear temperature term against the material's reference temperature, using the
    ''' passed temperature rather than the stored operating one. For example, 2E-08 with coefficient
    ''' 0.004 at 70 against a reference of 20 gives 2E-08 * 1.2 = 2.4E-08.
    ''' </summary>
    Public Function CalculateResistivityAtNewTemperature(ByVal pintMaterialIndex As Integer, ByVal pdblNewTemperature As Double) As Double
        Dim dblResistivity As Double = MaterialCollection.Item(pintMaterialIndex).Resistivity
        Dim dblReferenceTemperature As Double = MaterialCollection.Item(pintMaterialIndex).ReferenceTemperature
        Dim dblTemperatureCoefficient As Double = MaterialCollection.Item(pintMaterialIndex).TemperatureCoefficient

        Return dblResistivity * ((dblTemperatureCoefficient * (pdblNewTemperature - dblReferenceTemperature)) + 1)
    End Function

    ''' <summary>
    ''' Multiplies the resistance by the stored Current; because there is no As clause, the Double
    ''' comes back typed as Object. With the default current of 1, the drop equals the resistance.
    ''' </summary>
    Public Function CalculateVoltageDrop(ByVal psngResistance As Double)
        Return psngResistance * Current
    End Function

    ''' <summary>
    ''' Creates the file, or overwrites it if it exists, and passing Nothing for the encoding makes
    ''' the writer use UTF-8. Only XmlException is caught, so I/O errors such as a missing folder
    ''' propagate to the caller.
    ''' </summary>
    Public Sub SaveTRCData(ByVal pstrFileName As String)
        Dim thisWriter As New XmlTextWriter(pstrFileName, Nothing)
        Try
            With thisWriter
                .WriteStartDocument()
                ' Set before any element is written, so the whole tree comes out indented.
                .Formatting = Formatting.Indented
                WriteConfigContent(thisWriter)
                .WriteEndDocument()
                .Close()
            End With
        Catch ex As XmlException
            MsgBox(_locStringResource.GetString("STR_CONFIG_FILE_NOT_SAVED"))
            If Not thisWriter Is Nothing Then
                thisWriter.Flush()
                thisWriter.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Writes the root element with the header settings first and the materials section last. Each
    ''' material's image-name element is written last because ReadMaterials_Section adds or updates
    ''' the material when it reaches that element.
    ''' </summary>
    Public Sub WriteConfigContent(ByVal a_xmlwriter As XmlTextWriter)
        With a_xmlwriter
            .WriteStartElement(_strCONFIG_HEADER_MATERIAL_PROPERTIES)

            .WriteStartElement(_strCONFIG_HEADER_LANGUAGE)
            .WriteValue(_language.ToString())
            .WriteFullEndElement()

            .WriteStartElement(_strCONFIG_HEADER_UNITS)
            .WriteValue(_eUnits.ToString())
            .WriteFullEndElement()

            .WriteStartElement(_strCONFIG_HEADER_RESISTANCE_ACCURACY)
            .WriteValue(_eNumberAccuracy.ToString())
            .WriteFullEndElement()

            .WriteStartElement(_strCONFIG_HEADER_BGCOLOR)
            ' Stored as the signed ARGB integer, so ReadConfigContent can rebuild the colour with
            ' Color.FromArgb(CInt(...)).
            .WriteValue(_MaterialImages.BgColor.ToArgb.ToString)
            .WriteFullEndElement()

            .WriteStartElement(_strCONFIG_HEADER_PARAM_ENTRY)
            .WriteValue(_eParameterEntry.ToString())
            .WriteFullEndElement()

            .WriteStartElement(_strCONFIG_HEADER_CURRENT)
            ' The invariant culture keeps the decimal separator a period whatever the system
            ' locale, which is what the XML decimal read of this value expects.
            .WriteValue(_sngCurrent.ToString(Globalization.CultureInfo.InvariantCulture))
            .WriteFullEndElement()

            .WriteStartElement(_strCONFIG_MATERIALS_SECTION)

            For Each iMaterial As CMaterial In MaterialCollection
                .WriteStartElement(_strCONFIG_MATERIAL)

                .WriteStartElement(_strCONFIG_MATERIAL_UID)
                .WriteValue(iMaterial.UID)
                .WriteFullEndElement()

                .WriteStartElement(_strCONFIG_MATERIAL_NAME)
                .WriteValue(iMaterial.MaterialName)
                .WriteFullEndElement()

                .WriteStartElement(_strCONFIG_MATERIAL_RESISTIVITY)
                ' Written as Decimal so the text carries no exponent: a value this small could
                ' otherwise come out in exponent form, which the decimal read used when loading
                ' does not accept.
                .WriteValue(CDec(iMaterial.Resistivity))
                .WriteFullEndElement()

                .WriteStartElement(_strCONFIG_W1)
                .WriteValue(iMaterial.W1)
                .WriteFullEndElement()

                .WriteStartElement(_strCONFIG_W2)
                .WriteValue(iMaterial.W2)
                .WriteFullEndElement()

                .WriteStartElement(_strCONFIG_T1)
                .WriteValue(iMaterial.T1)
                .WriteFullEndElement()

                .WriteStartElement(_strCONFIG_LENGTH)
                .WriteValue(iMaterial.Length)
                .WriteFullEndElement()

                .WriteStartElement(_strCONFIG_REF_TEMPERATURE)
                .WriteValue(iMaterial.ReferenceTemperature)
                .WriteFullEndElement()

                .WriteStartElement(_strCONFIG_OP_TEMPERATURE)
                .WriteValue(iMaterial.OperatingTemperature)
                .WriteFullEndElement()

                .WriteStartElement(_strCONFIG_TEMPERATURE_COEFFICIENT)
                .WriteValue(iMaterial.TemperatureCoefficient)
                .WriteFullEndElement()

                .WriteStartElement(_strCONFIG_MATERIAL_IMAGE_NAME)
                .WriteValue(iMaterial.MaterialImageFileName)
                .WriteFullEndElement()

                .WriteFullEndElement()
            Next
            .WriteFullEndElement()

            ' Closes the root element; its end tag is what ends the read loop in
            ' ReadConfigContent.
            .WriteEndElement()
        End With
    End Sub

    ''' <summary>
    ''' Loads settings and materials from an XML config, creating the file from defaults if it is
    ''' missing. Materials from the file are merged into the collection by UID, so calling this
    ''' again updates matching materials and adds the rest.
    ''' </summary>
    Public Sub ReadTRCData(ByVal pstrFileName As String)
        ' did for past error with vb6 TRC config file, so deleting config file will allow user to start anew.
        Dim errorreadin As Boolean = False

        ' A missing file is written out from the defaults and the read is skipped, since the same
        ' data is already in memory.
        If Not IO.File.Exists(pstrFileName) Then
            Initialise_Default_Materials()
            SaveTRCData(pstrFileName)
            errorreadin = True  'skip the readbin of config file.
        End If

        If errorreadin = False Then
            Dim thisXMLReader As New XmlTextReader(pstrFileName)
            Try
                With thisXMLReader
                    ' Dropping whitespace nodes means each Read after a start element lands
                    ' directly on that element's text.
                    .WhitespaceHandling = WhitespaceHandling.None
                    ' ReadConfigContent closes the reader itself once it reaches the root end tag.
                    ReadConfigContent(thisXMLReader)
                End With
            Catch ex As XmlException
                ' Recovery path: the bad file is renamed aside with a time-stamp suffix, then the
                ' state is rebuilt from defaults and saved, so the next start finds a readable
                ' file.
                If Not thisXMLReader Is Nothing Then
                    thisXMLReader.Close()
                    MsgBox(_locStringResource.GetString("_STR_ERROR_READING_CONFIG_FILE")) 'If already opening data to read...

                    Dim strAppDataPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & _strTRCPlusAppDataFolder

                    ' Any file already at the plain backup name is deleted before the rename.
                    If IO.File.Exists(strAppDataPath & "trcplussconfig.cfg_bak") Then
                        IO.File.Delete(strAppDataPath & "trcplussconfig.cfg_bak")
                    End If
                    My.Computer.FileSystem.RenameFile(strAppDataPath & _strDEFAULTPCONFIGFILE, "trcplussconfig.cfg_bak" & CGenericMethods.GenerateDateTimeNowAsString)

                    ' Rebuilt as for a missing file: only the defaults, in mils.
                    _MaterialCollection.Clear()
                    _eUnits = eUNITS.Thou_Mils
                    Initialise_Default_Materials()
                    SaveTRCData(pstrFileName)
                End If
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Reads the file at the legacy path but imports only its materials section; header settings in
    ''' that file are ignored. If the XML is malformed, the file is renamed to a fixed backup name
    ''' after any earlier file with that name is deleted.
    ''' </summary>
    Private Sub ImportLegacyTRCConfigFile()
        Dim strAppDataPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & _strTRCLegacyAppDataFolder
        Dim strConfigFileFullPath As String = strAppDataPath & _strDEFAULTPCONFIGFILE_LEGACY

        Dim thisXMLReader As New XmlTextReader(strConfigFileFullPath)
        Try
            With thisXMLReader
                .WhitespaceHandling = WhitespaceHandling.None
                ' The loop ends at the root end tag, which uses the same element name as the
                ' current layout.
                Do While .Read
                    If thisXMLReader.NodeType <> XmlNodeType.EndElement Then
                        Select Case .Name
                            Case _strCONFIG_MATERIALS_SECTION
                                ImportMaterials_Section(thisXMLReader)
                        End Select
                    Else
                        If .Name = _strCONFIG_HEADER_MATERIAL_PROPERTIES Then
                            Exit Do
                        End If
                    End If
                Loop
                .Close()
            End With
        Catch ex As XmlException
            If Not thisXMLReader Is Nothing Then
                thisXMLReader.Close()
                MsgBox(_locStringResource.GetString("_STR_ERROR_IMPORTING_CONFIG_FILE")) 'If already opening data to read...
                If IO.File.Exists(strAppDataPath & "trcconfig.cfg_bak") Then
                    IO.File.Delete(strAppDataPath & "trcconfig.cfg_bak")
                End If
                My.Computer.FileSystem.RenameFile(strAppDataPath & _strDEFAULTPCONFIGFILE_LEGACY, "trcconfig.cfg_bak")
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Gathers fields into locals until it reaches the image-name element, then adds the material.
    ''' Each import gets a new UID, so it never overwrites an existing material. The name gains an "
    ''' (import)" suffix, and the temperatures and coefficient take defaults or a fixed value,
    ''' because this file does not supply them.
    ''' </summary>
    Private Sub ImportMaterials_Section(ByRef xmlReader As XmlTextReader)
        Dim dblW1 As Double
        Dim dblW2 As Double
        Dim dblT1 As Double
        Dim dblLength As Double
        Dim dblResistivity As Double
        Dim strUID As String = ""
        Dim strMaterialName As String = ""

        Dim strImageFileName As String
        Dim dblReferenceTemperature As Double
        Dim dblOperatingTemperature As Double
        Dim dblTemperatureCoefficient As Double

        With xmlReader
            ' The locals are not reset between materials, so a field missing from one material
            ' keeps the previous material's value, and a missing name element appends the suffix a
            ' second time to the previous name.
            Do While .Read
                If xmlReader.NodeType <> XmlNodeType.EndElement Then
                    Select Case .Name
                        Case _strCONFIG_MATERIAL
                        Case _strCONFIG_MATERIAL_NAME
                            xmlReader.Read()
                            strMaterialName = .ReadContentAsString

                        Case _strCONFIG_MATERIAL_RESISTIVITY
                            xmlReader.Read()
                            dblResistivity = .ReadContentAsDecimal

                        Case _strCONFIG_W1
                            xmlReader.Read()
                            dblW1 = .ReadContentAsDecimal

                        Case _strCONFIG_W2
                            xmlReader.Read()
                            dblW2 = .ReadContentAsDecimal

                        Case _strCONFIG_T1
                            xmlReader.Read()
                            dblT1 = .ReadContentAsDecimal

                        Case _strCONFIG_LENGTH
                            xmlReader.Read()
                            dblLength = .ReadContentAsDecimal

                        Case _strCONFIG_MATERIAL_IMAGE_NAME
                            xmlReader.Read()
                            strImageFileName = .ReadContentAsString
                            ' A fresh UID for each material means importing the same file twice
                            ' adds a second copy of every material.
                            strUID = CGenericMethods.GenerateUniqueID
                            strMaterialName &= " (import)"
                            dblReferenceTemperature = DEFAULT_REFERENCETEMPERATURE
                            dblOperatingTemperature = DEFAULT_OPERATINGTEMPERATURE
                            dblTemperatureCoefficient = 0.00123
                            Dim bmpThisMaterialsImage = MaterialImages.GetImage_From_ImageName(strImageFileName, False)
                            UpdateOrAddSingleMaterial(strUID, strMaterialName, dblResistivity, dblReferenceTemperature,
                                                              dblOperatingTemperature, dblTemperatureCoefficient,
                                                              bmpThisMaterialsImage, strImageFileName,
                                                              dblW1, dblW2, dblT1, dblLength)
                    End Select
                Else
                    ' Stops at the materials section end tag and hands control back to the loop in
                    ' ImportLegacyTRCConfigFile.
                    If .NodeType = XmlNodeType.EndElement And .Name = _strCONFIG_MATERIALS_SECTION Then Exit Do
                End If
            Loop
        End With
    End Sub

    ''' <summary>
    ''' Reads header settings and the materials section from the reader's current position until the
    ''' root end tag, then closes the reader, so the caller cannot use it afterwards. For each
    ''' recognised element it reads one more node to reach the text. A text value that matches no
    ''' case leaves that setting as it was.
    ''' </summary>
    Public Sub ReadConfigContent(ByVal xmlReader As XmlTextReader)
        With xmlReader
            Do While .Read
                If xmlReader.NodeType <> XmlNodeType.EndElement Then
                    ' Text nodes and other non-end nodes also reach this Select, but their names
                    ' match none of the cases.
                    Select Case .Name

                        Case _strCONFIG_HEADER_LANGUAGE
                            xmlReader.Read()
                            Select Case .Value
                                Case eLANGUAGE.ENGLISH.ToString
                                    _language = eLANGUAGE.ENGLISH
                                Case eLANGUAGE.GERMAN.ToString
                                    _language = eLANGUAGE.GERMAN
                                Case eLANGUAGE.JAPANESE.ToString
                                    _language = eLANGUAGE.JAPANESE
                                Case eLANGUAGE.CHINESE_SIMPLIFIED.ToString
                                    _language = eLANGUAGE.CHINESE_SIMPLIFIED
                                Case eLANGUAGE.CHINESE_TRADITIONAL.ToString
                                    _language = eLANGUAGE.CHINESE_TRADITIONAL
                                Case eLANGUAGE.KOREAN.ToString
                                    _language = eLANGUAGE.KOREAN
                            End Select

                        Case _strCONFIG_HEADER_UNITS
                            xmlReader.Read()
                            ' Captured before the switch so ConvertUnits can rescale any materials
                            ' already in the collection from the previous unit. In the layout
                            ' written by WriteConfigContent, the units come before the materials
                            ' section, so materials read from the file are taken as already being
                            ' in the file's units.
                            Dim eOldUnits As eUNITS = _eUnits
                            Select Case .Value
                                Case eUNITS.Micron.ToString
                                    _eUnits = eUNITS.Micron
                                Case eUNITS.Thou_Mils.ToString
                                    _eUnits = eUNITS.Thou_Mils
                                Case eUNITS.Millimetre.ToString
                                    _eUnits = eUNITS.Millimetre
                                Case eUNITS.Inch.ToString
                                    _eUnits = eUNITS.Inch
                            End Select
                            ConvertUnits(eOldUnits, _eUnits)

                        Case _strCONFIG_HEADER_RESISTANCE_ACCURACY
                            xmlReader.Read()
                            Select Case .Value
                                Case eACCURACY.ONE_DEC_PLACES.ToString
                                    _eNumberAccuracy = eACCURACY.ONE_DEC_PLACES
                                Case eACCURACY.TWO_DEC_PLACES.ToString
                                    _eNumberAccuracy = eACCURACY.TWO_DEC_PLACES
                                Case eACCURACY.THREE_DEC_PLACES.ToString
                                    _eNumberAccuracy = eACCURACY.THREE_DEC_PLACES
                                Case eACCURACY.FOUR_DEC_PLACES.ToString
                                    _eNumberAccuracy = eACCURACY.FOUR_DEC_PLACES
                                Case eACCURACY.FIVE_DEC_PLACES.ToString
                                    _eNumberAccuracy = eACCURACY.FIVE_DEC_PLACES
                                Case eACCURACY.SIX_DEC_PLACES.ToString
                                    _eNumberAccuracy = eACCURACY.SIX_DEC_PLACES
                                Case eACCURACY.SEVEN_DEC_PLACES.ToString
                                    _eNumberAccuracy = eACCURACY.SEVEN_DEC_PLACES
                                Case eACCURACY.EIGHT_DEC_PLACES.ToString
                                    _eNumberAccuracy = eACCURACY.EIGHT_DEC_PLACES
                            End Select

                        Case _strCONFIG_HEADER_BGCOLOR
                            xmlReader.Read()
                            ' Expects the integer written by WriteConfigContent; CInt throws on
                            ' any other text, and that exception is not an XmlException.
                            _MaterialImages.BgColor = Color.FromArgb(CInt(.Value))

                        Case _strCONFIG_HEADER_PARAM_ENTRY
                            xmlReader.Read()
                            ' Upper-casing makes this match case-insensitive, since both enum
                            ' names are all upper case; the other settings are matched exactly.
                            Select Case .Value.ToUpper
                                Case ePARAM_ENTRY.GLOBAL_ALL_MATERIALS.ToString
                                    _eParameterEntry = ePARAM_ENTRY.GLOBAL_ALL_MATERIALS
                                Case ePARAM_ENTRY.INDIVIDUAL_CURRENT_MATERIAL.ToString
                                    _eParameterEntry = ePARAM_ENTRY.INDIVIDUAL_CURRENT_MATERIAL
                            End Select

                        Case _strCONFIG_HEADER_CURRENT
                            xmlReader.Read()
                            ' Read as Decimal and widened to Double, which relies on the invariant
                            ' format written by WriteConfigContent.
                            Current = .ReadContentAsDecimal

                        Case _strCONFIG_MATERIALS_SECTION
                            ' Passes the shared reader along; it comes back positioned on the
                            ' materials section end tag, and this loop then carries on with any
                            ' later header elements.
                            ReadMaterials_Section(xmlReader)
                    End Select
                Else
                    If .Name = _strCONFIG_HEADER_MATERIAL_PROPERTIES Then
                        Exit Do
                    End If
                End If
            Loop
            .Close()
        End With
    End Sub


    ''' <summary>
    ''' Follows the same field-gathering pattern as ImportMaterials_Section but keeps the stored
    ''' UID, temperatures and coefficient, so a material whose UID is already present is updated in
    ''' place instead of duplicated.
    ''' </summary>
    Private Sub ReadMaterials_Section(ByRef xmlReader As XmlTextReader)
        Dim strUID As String = ""
        Dim strMaterialName As String = ""
        Dim dblResistivity As Double
        Dim dblReferenceTemperature As Double
        Dim dblOperatingTemperature As Double
        Dim dblTemperatureCoefficient As Double
        Dim dblW1 As Double
        Dim dblW2 As Double
        Dim dblT1 As Double
        Dim dblLength As Double
        Dim strImageFileName As String
        With xmlReader
            Do While .Read
                If xmlReader.NodeType <> XmlNodeType.EndElement Then
                    Select Case .Name
                        Case _strCONFIG_MATERIAL
                        Case _strCONFIG_MATERIAL_UID
                            xmlReader.Read()
                            strUID = .ReadContentAsString
                        Case _strCONFIG_MATERIAL_NAME
                            xmlReader.Read()
                            strMaterialName = .ReadContentAsString
                            ' Either of two fixed stored names is replaced by the localised name
                            ' that the fixed-UID default material uses.
                            If strMaterialName = "-- From Si9000 --" OrElse strMaterialName = "-- From Si8000 --" Then
                                strMaterialName = _locStringResource.GetString("_STR_MATERIAL_SI_IMPORT")
                            End If
                        Case _strCONFIG_MATERIAL_RESISTIVITY
                            xmlReader.Read()
                            dblResistivity = .ReadContentAsDecimal
                        Case _strCONFIG_W1
                            xmlReader.Read()
                            dblW1 = .ReadContentAsDecimal
                        Case _strCONFIG_W2
                            xmlReader.Read()
                            dblW2 = .ReadContentAsDecimal
                        Case _strCONFIG_T1
                            xmlReader.Read()
                            dblT1 = .ReadContentAsDecimal
                        Case _strCONFIG_LENGTH
                            xmlReader.Read()
                            dblLength = .ReadContentAsDecimal
                        Case _strCONFIG_REF_TEMPERATURE
                            xmlReader.Read()
                            dblReferenceTemperature = .ReadContentAsDecimal
                        Case _strCONFIG_OP_TEMPERATURE
                            xmlReader.Read()
                            dblOperatingTemperature = .ReadContentAsDecimal
                        Case _strCONFIG_TEMPERATURE_COEFFICIENT
                            xmlReader.Read()
                            dblTemperatureCoefficient = .ReadContentAsDecimal
                        Case _strCONFIG_MATERIAL_IMAGE_NAME
                            xmlReader.Read()
                            strImageFileName = .ReadContentAsString
                            Dim bmpThisMaterialsImage = MaterialImages.GetImage_From_ImageName(strImageFileName, False)
                            ' The locals are not reset between materials, so a material without a
                            ' UID element reuses the previous UID and overwrites that material
                            ' instead of adding a new one.
                            UpdateOrAddSingleMaterial(strUID, strMaterialName, dblResistivity, dblReferenceTemperature,
                                                              dblOperatingTemperature, dblTemperatureCoefficient,
                                                              bmpThisMaterialsImage, strImageFileName,
                                                              dblW1, dblW2, dblT1, dblLength)
                    End Select
                Else
                    If .NodeType = XmlNodeType.EndElement And .Name = _strCONFIG_MATERIALS_SECTION Then Exit Do
                End If
            Loop
        End With
    End Sub

    ''' <summary>
    ''' Removes only the first material with the given UID. The Exit For is required because
    ''' RemoveAt shifts later items down while the loop bound was fixed at the start, so carrying on
    ''' could index past the end. An unknown UID leaves the collection unchanged.
    ''' </summary>
    Public Sub DeleteExistingMaterial(ByVal pstrUID As String)
        For iCounter As Integer = 0 To MaterialCollection.Count - 1
            If MaterialCollection.Item(iCounter).UID = pstrUID Then
                MaterialCollection.RemoveAt(iCounter)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Matches on UID: the first material with that UID has every field overwritten, and if none
    ''' matches, a new CMaterial is appended. Any later materials sharing the same UID are left
    ''' untouched.
    ''' </summary>
    Public Sub UpdateOrAddSingleMaterial(ByVal pstrUID As String, ByVal pstrMaterialName As String, ByVal pdblResistivity As Double,
                                         ByVal pdblReferenceTemperature As Double, ByVal pdblOperatingTemperature As Double,
                                         ByVal pdblTemperatureCoefficient As Double, ByVal pbmpMaterialImage As Bitmap,
                                         ByVal pstrMaterialImageFileName As String, ByVal pdblW1 As Double, ByVal pdblW2 As Double,
                                         ByVal pdblT1 As Double, ByVal pdblLength As Double)
        ''''''
        ' Update an existing material.
        ' Or adds a new material.
        ''''''
        Dim bMaterialNotFound As Boolean = True
        ' Still True after the loop, no material had this UID and a new one is added.
        For Each iMaterial As CMaterial In MaterialCollection
            ' On update, Conductivity is recomputed as the reciprocal of the resistivity; a zero
            ' resistivity gives infinity rather than an exception.
            If iMaterial.UID = pstrUID Then
                ' No need to create a new material entry and add, but just update records
                ' 1. Name...
                iMaterial.MaterialName = pstrMaterialName
                ' 2. Get Resistivity...
                iMaterial.Resistivity = pdblResistivity
                ' 3. ... calculate Conductivity.   
                iMaterial.Conductivity = 1 / pdblResistivity
                ' 4. Reference and operating temperatures...
                iMaterial.ReferenceTemperature = pdblReferenceTemperature
                iMaterial.OperatingTemperature = pdblOperatingTemperature
                ' 5. and thermal coefficient.
                iMaterial.TemperatureCoefficient = pdblTemperatureCoefficient
                iMaterial.MaterialImage = pbmpMaterialImage
                iMaterial.MaterialImageFileName = pstrMaterialImageFileName
                iMaterial.W1 = pdblW1
                iMaterial.W2 = pdblW2
                iMaterial.T1 = pdblT1
                iMaterial.Length = pdblLength
                bMaterialNotFound = False
                Exit For
            End If
        Next

        If bMaterialNotFound Then
            ' Create a new material.
            Dim newMaterialImported As New CMaterial(pstrUID, pstrMaterialName, pdblResistivity, pdblReferenceTemperature,
                                 pdblOperatingTemperature, pdblTemperatureCoefficient,
                                 pbmpMaterialImage, pstrMaterialImageFileName,
                                 pdblW1, pdblW2, pdblT1, pdblLength)
            MaterialCollection.Add(newMaterialImported)
        End If

    End Sub

    ''' <summary>
    ''' Maps the accuracy setting to one of the format string constants used to show resistance;
    ''' only the three- to eight-place settings have a case, and any other setting returns the empty
    ''' starting value.
    ''' </summary>
    Public Function ResistanceNumberAccuracyFormat() As String
        ' Defines the numerical accuracy non-integer data should be displayed as.
        Dim strNumberFormat As String = ""

        Select Case _eNumberAccuracy
            Case eACCURACY.THREE_DEC_PLACES
                strNumberFormat = _strACCURACY_3_DEC_PLACES
            Case eACCURACY.FOUR_DEC_PLACES
                strNumberFormat = _strACCURACY_4_DEC_PLACES
            Case eACCURACY.FIVE_DEC_PLACES
                strNumberFormat = _strACCURACY_5_DEC_PLACES
            Case eACCURACY.SIX_DEC_PLACES
                strNumberFormat = _strACCURACY_6_DEC_PLACES
            Case eACCURACY.SEVEN_DEC_PLACES
                strNumberFormat = _strACCURACY_7_DEC_PLACES
            Case eACCURACY.EIGHT_DEC_PLACES
                strNumberFormat = _strACCURACY_8_DEC_PLACES
        End Select
        Return strNumberFormat
    End Function


#End Region

#Region "IDisposable Support"
    ''' <summary>
    ''' Guards Dispose(Boolean) so its body runs only once; that body releases nothing.
    ''' </summary>
    Private disposedValue As Boolean

    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not disposedValue Then

            disposedValue = True
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region

End Class
