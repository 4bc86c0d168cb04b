''' <summary>
''' Holds one conductor material's electrical data (resistivity, derived conductivity, reference and
''' operating temperatures, temperature coefficient) with its geometry (W1, W2, T1, Length), an
''' image with its file name, and tags for the structure and Si application it belongs to. The
''' constructor sets the material and geometry values and gives the structure, application and
''' impedance fields fixed defaults, which callers then replace through the properties. Every
''' property is a plain get/set on its own field, so no setter recalculates any other value.
''' ToString joins all fields into one text line.
''' </summary>
Public Class CMaterial
  'Private variables for the Material properties 
  Private _strUID As String
  Private _strMaterialName As String
  Private _dblResistivity As Double
  ''' <summary>
  ''' Derived as 1/resistivity in the constructor only. The Resistivity and Conductivity setters
  ''' each change just their own field, so a caller that changes one must also set the other to keep
  ''' them consistent.
  ''' </summary>
  Private _dblConductivity As Double
  Private _dblRefTemperature As Double
  Private _dblOperatingTemperature As Double
  Private _dblTempCoefficient As Double

  Private _dblW1 As Double
  Private _dblW2 As Double
  Private _dblT1 As Double
  Private _dblLength As Double
  Private _intStructureNumber As Integer
  Private _strStructureName As String
  Private _eStructureType As mConstants.eSTRUCTURE_MAINTYPE

  ''' <summary>
  ''' Starts at -9999.0 (see constructor) and keeps that value until a caller assigns
  ''' CalculatedImpedance_ZoZDiff.
  ''' </summary>
  Private _dblCalculatedImpedance_Zo_ZDiff As Double

  ''' <summary>
  ''' Starts as Unknown, and only the FromSiApplication setter changes it.
  ''' </summary>
  Private _eSiApplication As mConstants.eSI_APPLICATION

  ''' <summary>
  ''' The image and its file name are separate fields, and neither is loaded or derived from the
  ''' other here.
  ''' </summary>
  Private _bmpMaterialImage As Bitmap
  Private _strMaterialImageName As String

  'Public properties of the Material Objects
  Public Property UID() As String
    Get
      Return _strUID
    End Get
    Set(ByVal value As String)
      _strUID = value
    End Set
  End Property

  Public Property MaterialName() As String
    Get
      Return _strMaterialName
    End Get
    Set(ByVal value As String)
      _strMaterialName = value
    End Set
  End Property

  Public Property Resistivity() As Double
    Get
      Return _dblResistivity
    End Get
    Set(ByVal value As Double)
      _dblResistivity = value
    End Set
  End Property

  Public Property Conductivity() As Double
    Get
      Return _dblConductivity
    End Get
    Set(ByVal value As Double)
      _dblConductivity = value
    End Set
  End Property

  Public Property ReferenceTemperature() As Double
    Get
      Return _dblRefTemperature
    End Get
    Set(ByVal value As Double)
      _dblRefTemperature = value
    End Set
  End Property

  Public Property OperatingTemperature() As Double
    Get
      Return _dblOperatingTemperature
    End Get
    Set(ByVal value As Double)
      _dblOperatingTemperature = value
    End Set
  End Property

  Public Property TemperatureCoefficient() As Double
    Get
      Return _dblTempCoefficient
    End Get
    Set(ByVal value As Double)
      _dblTempCoefficient = value
    End Set
  End Property

  Public Property W1() As Double
    Get
      Return _dblW1
    End Get
    Set(ByVal value As Double)
      _dblW1 = value
    End Set
  End Property

  Public Property W2() As Double
    Get
      Return _dblW2
    End Get
    Set(ByVal value As Double)
      _dblW2 = value
    End Set
  End Property

  Public Property T1() As Double
    Get
      Return _dblT1
    End Get
    Set(ByVal value As Double)
      _dblT1 = value
    End Set
  End Property

  Public Property Length() As Double
    Get
      Return _dblLength
    End Get
    Set(ByVal value As Double)
      _dblLength = value
    End Set
  End Property

  Public Property CalculatedImpedance_ZoZDiff() As Double
    Get
      Return _dblCalculatedImpedance_Zo_ZDiff
    End Get
    Set(ByVal value As Double)
      _dblCalculatedImpedance_Zo_ZDiff = value
    End Set
  End Property

  Public Property MaterialImage() As Bitmap
    Get
      Return _bmpMaterialImage
    End Get
    Set(ByVal value As Bitmap)
      _bmpMaterialImage = value
    End Set
  End Property

  Public Property MaterialImageFileName() As String
    Get
      Return _strMaterialImageName
    End Get
    Set(ByVal value As String)
      _strMaterialImageName = value
    End Set
  End Property

  Public Property StructureNumber() As Integer
    Get
      Return _intStructureNumber
    End Get
    Set(ByVal value As Integer)
      _intStructureNumber = value
    End Set
  End Property

  Public Property StructureName() As String
    Get
      Return _strStructureName
    End Get
    Set(ByVal value As String)
      _strStructureName = value
    End Set
  End Property

  Public Property StructureType() As mConstants.eSTRUCTURE_MAINTYPE
    Get
      Return _eStructureType
    End Get
    Set(ByVal value As mConstants.eSTRUCTURE_MAINTYPE)
      _eStructureType = value
    End Set
  End Property

  Public Property FromSiApplication() As mConstants.eSI_APPLICATION
    Get
      Return _eSiApplication
    End Get
    Set(ByVal value As mConstants.eSI_APPLICATION)
      _eSiApplication = value
    End Set
  End Property

  'Public Sub for constructing a CMaterial object
  Public Sub New(ByVal pstrUID As String, ByVal pstrName As String, ByVal pdblResistivity As Double, ByVal pdblRefTemp As Double, ByVal pdblOpTemp As Double, ByVal pdblTempCoeff As Double, ByVal pImage As Bitmap, ByVal pstrImageName As String,
                 ByVal pdblW1 As Double, ByVal pdblW2 As Double, ByVal pdblT1 As Double, ByVal pdblLength As Double)
    _strUID = pstrUID
    _strMaterialName = pstrName
    _dblResistivity = pdblResistivity
    ' Conductivity is the reciprocal of resistivity, so 1.72E-8 gives about 5.81E7. A zero
    ' resistivity does not throw in Double division; it yields positive infinity.
    _dblConductivity = 1.0 / pdblResistivity
    _dblRefTemperature = pdblRefTemp
    _dblOperatingTemperature = pdblOpTemp
    _dblTempCoefficient = pdblTempCoeff
    _dblW1 = pdblW1
    _dblW2 = pdblW2
    _dblT1 = pdblT1
    _dblLength = pdblLength
    ' A negative placeholder rather than zero, so an impedance that no caller has stored yet is
    ' not mistaken for a computed result.
    _dblCalculatedImpedance_Zo_ZDiff = -9999.0
    ' The structure and application tags are not constructor parameters. They start as 0, Unknown,
    ' None and Unknown and are filled in later through their properties.
    _intStructureNumber = 0
    _strStructureName = "Unknown"
    _eStructureType = mConstants.eSTRUCTURE_MAINTYPE.None
    _eSiApplication = mConstants.eSI_APPLICATION.Unknown
    _bmpMaterialImage = pImage
    _strMaterialImageName = pstrImageName
  End Sub

  'Public overriden ToString for displaying a CMaterial object as a string
  Public Overrides Function ToString() As String
    ' Resistivity and conductivity each appear twice, once as the default Double text and again
    ' through their format strings. The enums use ToString, so their names rather than their
    ' numbers are shown.
    Return "UID = " & _strUID & ", " & _
         "Material : " & _strMaterialName & ", " & _
         "Resistivity : " & _dblResistivity & " (" & Format(_dblResistivity, _strRESISTIVITYFORMAT) & "), " & _
         "Conductivity : " & _dblConductivity & " (" & Format(_dblConductivity, _strCONDUCTIVITYFORMAT) & ")" & _
         "W1 = " & _dblW1 & _
         "W2 = " & _dblW2 & _
         "T1 = " & _dblT1 & _
         "Length = " & _dblLength & _
         "Ref Temp = " & _dblRefTemperature & _
         "Op Temp = " & _dblOperatingTemperature & _
         "Temp Coeff. = " & _dblTempCoefficient & _
         "Calculated Imp = " & _dblCalculatedImpedance_Zo_ZDiff & _
         "Structure Number = " & _intStructureNumber & _
         "Structure Name = " & _strStructureName & _
         "structure type = " & _eStructureType.ToString & _
         "si App = " & _eSiApplication.ToString
  End Function
End Class
