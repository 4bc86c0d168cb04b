' Program-wide enums and constants with no runtime code: selectors for units, accuracy, structure
' type, language and application; column headers and configuration keys for material settings;
' large and small image file names per material; numeric format strings; unit multipliers relative
' to the inch; and the default resistivity, temperature coefficient and geometry values for
' materials.
Option Strict On
Option Explicit On
Option Infer Off

Public Module mConstants
    Public Enum eUNITS
        ''' <summary>
        ''' Implicit values run Thou_Mils 0, Inch 1, Micron 2, Millimetre 3, so inserting a member
        ''' shifts every later number.
        ''' </summary>
        Thou_Mils = 0 'These don't match up with the menu item ID numbers in the frmMain menu structure
        Inch
        Micron
        Millimetre
    End Enum

    Public Enum eACCURACY
        NONE = 0 'These should not be changed as they're saved with the ini file numerically and therefore we would get into trouble if they were numerically out of sync as they made get new ID numbers.
        ''' <summary>
        ''' Values run 0 to 8 in declaration order; converting a stored number outside that range to
        ''' this enum does not fail, it just yields an unnamed value.
        ''' </summary>
        ONE_DEC_PLACES
        TWO_DEC_PLACES
        THREE_DEC_PLACES
        FOUR_DEC_PLACES
        FIVE_DEC_PLACES
        SIX_DEC_PLACES
        SEVEN_DEC_PLACES
        EIGHT_DEC_PLACES
    End Enum


    Public Enum eSTRUCTURE_MAINTYPE
        None = 0
        SingleEnded = 1
        ''' <summary>
        ''' SingleEnded is pinned to 1 and later members count up from it, Differential 2 through
        ''' BroadsideCoupled 7, while None keeps 0, the value of an unset field.
        ''' </summary>
        Differential
        SingleEndedCoplanarStrips
        DifferentialCoplanarStrips
        SingleEndedCoplanarWaveguide
        DifferentialCoplanarWaveguide
        BroadsideCoupled
    End Enum

    Public Enum eLANGUAGE
        ENGLISH = 0
        GERMAN
        JAPANESE
        CHINESE_SIMPLIFIED
        CHINESE_TRADITIONAL
        KOREAN
    End Enum

    Public Enum eSI_APPLICATION
        Unknown = -1
        ''' <summary>
        ''' Unknown is -1, outside the 0-based application values, yet an unset field of this type
        ''' still holds Si8000 (0) rather than Unknown.
        ''' </summary>
        Si8000 = 0
        Si9000
    End Enum
    Public Const _strSIAPP_UID As String = "M0000000000000000"

    'User strings
    Public Const _strHEADER_UID As String = "UID"
    ''' <summary>
    ''' These header texts differ in case and spelling from the _strCONFIG_ keys for the same
    ''' quantity, such as ReferenceTemperature against REFERENCE_TEMPERATURE, so the two sets are
    ''' not interchangeable.
    ''' </summary>
    Public Const _strHEADER_MATERIALNAME As String = "MaterialName"
    Public Const _strHEADER_RESISTIVITY As String = "Resistivity"
    Public Const _strHEADER_CONDUCTIVITY As String = "Conductivity"
    Public Const _strHEADER_REFERENCETEMPERATURE As String = "ReferenceTemperature"
    Public Const _strHEADER_OPERATINGTEMPERATURE As String = "OperatingTemperature"
    Public Const _strHEADER_TEMPERATURECOEFFICIENT As String = "TemperatureCoefficient"
    Public Const _strHEADER_LL As String = "LL"

    Public Const _strHEADER_T1 As String = "T1"
    Public Const _strHEADER_W1 As String = "W1"
    Public Const _strHEADER_W2 As String = "W2"
    Public Const _strHEADER_IMAGE_FILENAME As String = "Image File Name"

    ''' <summary>
    ''' Two to three mantissa decimals and a two-digit exponent; E- shows the exponent sign only
    ''' when negative and E+ always, so copper's 1.68E-08 prints as 1.68E-08 and its conductivity
    ''' 1/1.68E-08 prints as 5.952E+07.
    ''' </summary>
    Public Const _strRESISTIVITYFORMAT As String = "0.00#E-00"
    Public Const _strCONDUCTIVITYFORMAT As String = "0.00#E+00"
    ''' <summary>
    ''' Unit labels to pair with the two formats above, conductivity being the reciprocal of
    ''' resistivity.
    ''' </summary>
    Public Const _strOHM_METRE As String = "Ωm"
    Public Const _strSEIMENS_PER_METRE As String = "S/m"

    'Material structure image file name
    Public Const _strSI_MATERIAL_IMAGE_NAME As String = "_si_material.png"
    ''' <summary>
    ''' Each large name has a small counterpart below, formed by inserting _small before .png.
    ''' </summary>
    Public Const _strSI_MATERIAL_DIFF_IMAGE_NAME As String = "_si_material_diff.png"
    Public Const _strALUMINIUM_IMAGE_NAME As String = "_aluminium.png"
    Public Const _strBRONZE_IMAGE_NAME As String = "_bronze.png"
    Public Const _strCOPPER_IMAGE_NAME As String = "_copper.png"
    Public Const _strGOLD_IMAGE_NAME As String = "_gold.png"
    Public Const _strLEAD_IMAGE_NAME As String = "_lead.png"
    Public Const _strNICKEL_IMAGE_NAME As String = "_nickel.png"
    Public Const _strSILVER_IMAGE_NAME As String = "_silver.png"
    Public Const _strTIN_IMAGE_NAME As String = "_tin.png"
    Public Const _strTITANIUM_IMAGE_NAME As String = "_titanium.png"
    Public Const _strGENERIC01_IMAGE_NAME As String = "generic01.png"
    Public Const _strGENERIC02_IMAGE_NAME As String = "generic02.png"
    Public Const _strGENERIC03_IMAGE_NAME As String = "generic03.png"
    Public Const _strGENERIC04_IMAGE_NAME As String = "generic04.png"
    Public Const _strGENERIC05_IMAGE_NAME As String = "generic05.png"
    Public Const _strGENERIC06_IMAGE_NAME As String = "generic06.png"
    Public Const _strGENERIC07_IMAGE_NAME As String = "generic07.png"
    Public Const _strGENERIC08_IMAGE_NAME As String = "generic08.png"
    Public Const _strGENERIC09_IMAGE_NAME As String = "generic09.png"
    Public Const _strGENERIC10_IMAGE_NAME As String = "generic10.png"
    Public Const _strGENERIC11_IMAGE_NAME As String = "generic11.png"
    'Small
    Public Const _strSI_MATERIAL_SMALL_IMAGE_NAME As String = "_si_material_small.png"
    Public Const _strSI_MATERIAL_DIFF_SMALL_IMAGE_NAME As String = "_si_material_diff_small.png"
    Public Const _strALUMINIUM_SMALL_IMAGE_NAME As String = "_aluminium_small.png"
    Public Const _strBRONZE_SMALL_IMAGE_NAME As String = "_bronze_small.png"
    Public Const _strCOPPER_SMALL_IMAGE_NAME As String = "_copper_small.png"
    Public Const _strGOLD_SMALL_IMAGE_NAME As String = "_gold_small.png"
    Public Const _strLEAD_SMALL_IMAGE_NAME As String = "_lead_small.png"
    Public Const _strNICKEL_SMALL_IMAGE_NAME As String = "_nickel_small.png"
    Public Const _strSILVER_SMALL_IMAGE_NAME As String = "_silver_small.png"
    Public Const _strTIN_SMALL_IMAGE_NAME As String = "_tin_small.png"
    Public Const _strTITANIUM_SMALL_IMAGE_NAME As String = "_titanium_small.png"
    Public Const _strGENERIC01_SMALL_IMAGE_NAME As String = "generic01_small.png"
    Public Const _strGENERIC02_SMALL_IMAGE_NAME As String = "generic02_small.png"
    Public Const _strGENERIC03_SMALL_IMAGE_NAME As String = "generic03_small.png"
    Public Const _strGENERIC04_SMALL_IMAGE_NAME As String = "generic04_small.png"
    Public Const _strGENERIC05_SMALL_IMAGE_NAME As String = "generic05_small.png"
    Public Const _strGENERIC06_SMALL_IMAGE_NAME As String = "generic06_small.png"
    Public Const _strGENERIC07_SMALL_IMAGE_NAME As String = "generic07_small.png"
    Public Const _strGENERIC08_SMALL_IMAGE_NAME As String = "generic08_small.png"
    Public Const _strGENERIC09_SMALL_IMAGE_NAME As String = "generic09_small.png"
    Public Const _strGENERIC10_SMALL_IMAGE_NAME As String = "generic10_small.png"
    Public Const _strGENERIC11_SMALL_IMAGE_NAME As String = "generic11_small.png"

    'These constant values should never change? They're being used as a text replace in the preference files folders. If any multiplier is added then woould change.
    Public Const _sngMULTIPLIER_INCH As Double = 1
    ''' <summary>
    ''' Each multiplier gives units per inch, so 2 inches × 25.4 = 50.8 mm; between two other units
    ''' divide by one and multiply by the other, e.g. 100 µm / 25400 × 1000 ≈ 3.937 thou.
    ''' </summary>
    Public Const _sngMULTIPLIER_MICRON As Double = 25400
    Public Const _sngMULTIPLIER_MILLIMETER As Double = 25.4
    Public Const _sngMULTIPLIER_THOU_MILS As Double = 1000
    Public Const _sngMULTIPLIER_PIXEL As Double = 1

    ''' <summary>
    ''' Changing the text of any key changes what is written to the configuration file, so files
    ''' saved with the old text no longer contain the new key.
    ''' </summary>
    Public Const _strCONFIG_HEADER_MATERIAL_PROPERTIES As String = "TRC_MATERIAL_PROPERTIES"
    Public Const _strCONFIG_HEADER_VERSION As String = "VERSION"
    Public Const _strCONFIG_HEADER_LANGUAGE As String = "LANGUAGE"
    Public Const _strCONFIG_HEADER_UNITS As String = "UNITS"
    Public Const _strCONFIG_HEADER_RESISTANCE_ACCURACY As String = "RESISTANCE_ACCURACY"
    Public Const _strCONFIG_HEADER_BGCOLOR As String = "BGCOLOR"
    Public Const _strCONFIG_HEADER_PARAM_ENTRY As String = "PARAM_ENTRY"
    Public Const _strCONFIG_MATERIALS_SECTION As String = "MATERIALS_SECTION"
    Public Const _strCONFIG_MATERIAL As String = "MATERIAL"

    Public Const _strCONFIG_MATERIAL_UID As String = "UID"
    Public Const _strCONFIG_MATERIAL_NAME As String = "NAME"
    Public Const _strCONFIG_MATERIAL_RESISTIVITY As String = "RESISTIVITY"

    Public Const _strCONFIG_W1 As String = "W1"
    Public Const _strCONFIG_W2 As String = "W2"
    Public Const _strCONFIG_T1 As String = "T1"
    Public Const _strCONFIG_LENGTH As String = "LENGTH"
    Public Const _strCONFIG_REF_TEMPERATURE As String = "REFERENCE_TEMPERATURE"
    Public Const _strCONFIG_OP_TEMPERATURE As String = "OPERATING_TEMPERATURE"
    Public Const _strCONFIG_TEMPERATURE_COEFFICIENT As String = "TEMPERATURE_COEFFICIENT"
    Public Const _strCONFIG_HEADER_CURRENT As String = "CURRENT"
    Public Const _strCONFIG_MATERIAL_IMAGE_NAME As String = "IMAGE_NAME"

    Public Const _strDEFAULTPCONFIGFILE As String = "trcplussconfig.cfg"
    Public Const _strDEFAULTPCONFIGFILE_LEGACY As String = "trcconfig.cfg"

    ''' <summary>
    ''' One digit either side of the point, so 12345 prints as 1.2E4.
    ''' </summary>
    Public Const _strACCURACY_SCIENTIFIC_E As String = "0.0E0"
    ''' <summary>
    ''' Nine fixed formats, 0 to 8 decimals, as many as the eACCURACY members; the leading # add
    ''' nothing beyond the one forced integer digit, so 0.5 with ###0.00 prints 0.50 and 1234.567
    ''' prints 1234.57.
    ''' </summary>
    Public Const _strACCURACY_0_DEC_PLACES As String = "###0"
    Public Const _strACCURACY_1_DEC_PLACES As String = "###0.0"
    Public Const _strACCURACY_2_DEC_PLACES As String = "###0.00"
    Public Const _strACCURACY_3_DEC_PLACES As String = "###0.000"
    Public Const _strACCURACY_4_DEC_PLACES As String = "###0.0000"
    Public Const _strACCURACY_5_DEC_PLACES As String = "###0.00000"
    Public Const _strACCURACY_6_DEC_PLACES As String = "###0.000000"
    Public Const _strACCURACY_7_DEC_PLACES As String = "###0.0000000"
    Public Const _strACCURACY_8_DEC_PLACES As String = "###0.00000000"

    ''' <summary>
    ''' Both fragments begin and end with a backslash, so they fit between a base path without a
    ''' trailing separator and a file name such as _strDEFAULTPCONFIGFILE.
    ''' </summary>
    Public Const _strTRCPlusAppDataFolder As String = "\Contoso\TRCPlus\"
    Public Const _strTRCLegacyAppDataFolder As String = "\Contoso\TRC\"

    ''' <summary>
    ''' Index of the materials list entry to select; eDT_Weight is entry 0, the one that receives
    ''' the handed-over values.
    ''' </summary>
    Public Enum eDT_TYPE
        eDT_Weight = 0
    End Enum

    'This is public to hide the ability to change the background and put it in the preference dialog
    Public Enum ePARAM_ENTRY
        ''' <summary>
        ''' GLOBAL_ALL_MATERIALS is 0, so an unset field of this type holds it.
        ''' </summary>
        GLOBAL_ALL_MATERIALS = 0
        INDIVIDUAL_CURRENT_MATERIAL = 1
    End Enum

    ''' <summary>
    ''' The inclusive range 0 to 10 spans eleven indexes, the same count as the generic image names.
    ''' </summary>
    Public Const _imageIndexMIN As Integer = 0
    Public Const _imageIndexMAX As Integer = 10


    'Default material values
    Public Const DEFAULT_REFERENCETEMPERATURE As Double = 20
    ''' <summary>
    ''' Equal defaults mean a new material starts with no gap between reference and operating
    ''' temperature.
    ''' </summary>
    Public Const DEFAULT_OPERATINGTEMPERATURE As Double = 20

    ''' <summary>
    ''' Values are in ohm-metres, the unit _strOHM_METRE labels; electrodeposited copper at 2.2E-08
    ''' sits above plain copper's 1.68E-08.
    ''' </summary>
    Public Const DEFAULT_RESISTIVITY_ALUMINIUM As Double = 0.0000000265
    Public Const DEFAULT_RESISTIVITY_COPPER As Double = 0.0000000168
    Public Const DEFAULT_RESISTIVITY_ELECTRODEPOSITED_COPPER As Double = 0.000000022
    Public Const DEFAULT_RESISTIVITY_GOLD As Double = 0.0000000244
    Public Const DEFAULT_RESISTIVITY_LEAD As Double = 0.00000022
    Public Const DEFAULT_RESISTIVITY_NICKEL As Double = 0.0000000699
    Public Const DEFAULT_RESISTIVITY_SILVER As Double = 0.0000000159
    Public Const DEFAULT_RESISTIVITY_TIN As Double = 0.000000109

    'Ref resitivities
    'http://en.wikipedia.org/wiki/Electrical_resistivity
    Public Const DEFAULT_TCOEFFICIENT_ALUMINIUM As Double = 0.00429 '4.29 x 10-3
    ''' <summary>
    ''' Decimal forms of the x 10-3 figures in the trailing comments; electrodeposited copper reuses
    ''' copper's 0.00386 although its resistivity differs.
    ''' </summary>
    Public Const DEFAULT_TCOEFFICIENT_COPPER As Double = 0.00386 '3.86 x 10-3
    Public Const DEFAULT_TCOEFFICIENT_ELECTRODEPOSITED_COPPER As Double = 0.00386 '3.86 x 10-3
    Public Const DEFAULT_TCOEFFICIENT_GOLD As Double = 0.0034 '3.4 x 10-3
    Public Const DEFAULT_TCOEFFICIENT_LEAD As Double = 0.0039 '3.9 x 10-3
    Public Const DEFAULT_TCOEFFICIENT_NICKEL As Double = 0.005866 '5.866 x 10-3
    Public Const DEFAULT_TCOEFFICIENT_SILVER As Double = 0.003819 ' 3.819 x 10-3
    Public Const DEFAULT_TCOEFFICIENT_TIN As Double = 0.0045 '4.5 x 10-3

    Public Const DEFAULT_W1 As Double = 7
    Public Const DEFAULT_W2 As Double = 6
    Public Const DEFAULT_T1 As Double = 1.2
    Public Const DEFAULT_LL As Double = 6000

    Public Const _sngDEFAULTBORDER_LEFT As Single = 22
    Public Const _sngDEFAULTBORDER_BOTTOM As Single = 15
End Module
