''' <summary>
''' Turns a data minimum, maximum and tick limit into chart axis limits and a tick spacing of 1, 2,
''' 2.5, 5 or 10 times a power of ten. Each constructor and setter stores its inputs and runs
''' calculate, which rounds the span up with niceNum, rounds span/(maxTicks-1) to a nice step, then
''' widens min and max out to multiples of that step. The getters only read these results.
''' CStringFunctions splits file paths, and CStructure holds a structure's name, number and type
''' with defaults.
''' </summary>
Public Class CNiceScale
  Private _dblMinPoint As Double
  Private _dblMaxPoint As Double
  ''' <summary>
  ''' The initializer value 20 is kept only by the two-argument constructor; the parameterless
  ''' constructor replaces it with 10.
  ''' </summary>
  Private _intMaxTicks As Integer = 20
  Private _dblTickSpacing As Double
  Private _dblRange As Double
  Private _dblNiceMin As Double
  Private _dblNiceMax As Double

  Public Sub New()
    _dblMinPoint = 0.0
    _dblMaxPoint = 10.0
    _intMaxTicks = 10
    calculate()
  End Sub

  Public Sub New(ByVal min As Double, ByVal max As Double, ByVal maxTicks As Integer)
    _dblMinPoint = min
    _dblMaxPoint = max
    _intMaxTicks = maxTicks
    calculate()
  End Sub

  Public Sub New(ByVal min As Double, ByVal max As Double)
    _dblMinPoint = min
    _dblMaxPoint = max
    calculate()
  End Sub

  Private Sub calculate()
    _dblRange = niceNum(_dblMaxPoint - _dblMinPoint, False)
    ' Example: min 0, max 95 and maxTicks 10 round the span to 100 and the step 100/9 = 11.1 to
    ' 10, giving limits 0 and 100. Max must exceed min and maxTicks must be at least 2, otherwise
    ' niceNum gets input that Log10 cannot turn into finite results.
    _dblTickSpacing = niceNum(_dblRange / (_intMaxTicks - 1), True)
    _dblNiceMin = Math.Floor(_dblMinPoint / _dblTickSpacing) * _dblTickSpacing
    _dblNiceMax = Math.Ceiling(_dblMaxPoint / _dblTickSpacing) * _dblTickSpacing
  End Sub


  Public Sub calculate(ByVal min As Double, ByVal max As Double, ByVal maxTicks As Integer)
    _dblMinPoint = min
    _dblMaxPoint = max
    _intMaxTicks = maxTicks
    _dblRange = niceNum(_dblMaxPoint - _dblMinPoint, False)
    _dblTickSpacing = niceNum(_dblRange / (_intMaxTicks - 1), True)
    _dblNiceMin = Math.Floor(_dblMinPoint / _dblTickSpacing) * _dblTickSpacing
    _dblNiceMax = Math.Ceiling(_dblMaxPoint / _dblTickSpacing) * _dblTickSpacing
  End Sub

  Private Function niceNum(ByVal range As Double, ByVal round As Boolean) As Double
    Dim fraction As Double
    Dim niceFraction As Double
    Dim exponent As Double
    exponent = Math.Floor(Math.Log10(range))
    fraction = range / Math.Pow(10, exponent)
    ' The round branch picks a nearby nice fraction, so 3.7 becomes 5. The other branch picks the
    ' smallest nice fraction not below the input, so 9.5 becomes 10 and the span is never shrunk.
    If (round = True) Then
      If (fraction < 1.5) Then
        niceFraction = 1
      ElseIf (fraction < 2) Then
        niceFraction = 2
      ElseIf (fraction < 2.5) Then
        niceFraction = 2
      ElseIf (fraction < 3) Then
        niceFraction = 2.5
      ElseIf (fraction < 7) Then
        niceFraction = 5
      Else
        niceFraction = 10
      End If
    Else
      If (fraction <= 1) Then
        niceFraction = 1
      ElseIf fraction <= 2 Then
        niceFraction = 2
      ElseIf (fraction <= 5) Then
        niceFraction = 5
      Else
        niceFraction = 10
      End If
    End If

    Return niceFraction * Math.Pow(10, exponent)
  End Function

  Public Sub setMinMaxPoints(ByVal minPoint As Double, ByVal maxPoint As Double)
    _dblMinPoint = minPoint
    _dblMaxPoint = maxPoint
    calculate()
  End Sub

  Public Sub setMaxTicks(ByVal maxTicks As Double)
    _intMaxTicks = CInt(maxTicks)
    calculate()
  End Sub

  Public Function getTickSpacing() As Double
    Return _dblTickSpacing
  End Function

  Public Function getTickCount() As Double
    ' Counts intervals between the nice limits, not tick marks, so 0 to 100 with spacing 10 gives
    ' 10. CInt absorbs small floating-point error in the division.
    Return CInt((_dblNiceMax - _dblNiceMin) / _dblTickSpacing)
  End Function

  Public Function getNiceMin() As Double
    Return _dblNiceMin
  End Function

  Public Function getNiceMax() As Double
    Return _dblNiceMax
  End Function

End Class

Public NotInheritable Class CStringFunctions

  Private Sub New()
  End Sub

  Public Shared Function GetFilePath_No_Filename(ByVal Full As String) As String

    Dim Temp As String = ""

    'Parse Full file name to extract path name
    For ix As Integer = Full.Length - 1 To 0 Step -1
      ' Finds the last slash or backslash. The result always ends in a backslash, so
      ' C:/data/file.txt gives C:/data\ and a name with no slash gives an empty string.
      If (Full.Substring(ix, 1) = "\") OrElse (Full.Substring(ix, 1) = "/") Then
        Temp = Full.Substring(0, ix) & "\"
        Exit For
      End If
    Next ix
    Return Temp

  End Function

  Public Shared Function GetFileName_And_Ext_Only(ByVal Full As String) As String

    ' The path length is one past the last separator, so this returns the text after it, for
    ' example file.txt, or the whole input when there is no separator.
    GetFileName_And_Ext_Only = Full.Substring(GetFilePath_No_Filename(Full).Length)

  End Function

End Class

Public Class CStructure

  Private _StructureName As String
  Private _StructureNumber As Integer
  Private _StructureMainType As mConstants.eSTRUCTURE_MAINTYPE

  Public Property Structure_Name() As String
    Get
      Return _StructureName
    End Get
    Set(value As String)
      _StructureName = value
    End Set
  End Property

  Public Property Structure_Number() As Integer
    Get
      Return _StructureNumber
    End Get
    Set(value As Integer)
      _StructureNumber = value
    End Set
  End Property

  Public Property Structure_MainType() As mConstants.eSTRUCTURE_MAINTYPE
    Get
      Return _StructureMainType
    End Get
    Set(value As mConstants.eSTRUCTURE_MAINTYPE)
      _StructureMainType = value
    End Set
  End Property

  Public Sub New()
    _StructureName = "Unknown"
    _StructureNumber = 0
    _StructureMainType = mConstants.eSTRUCTURE_MAINTYPE.None
  End Sub

  'Overrides 'ToSTring'
  Public Overrides Function ToString() As String
    Dim Output As New System.Text.StringBuilder(String.Empty)
    Dim delimField As String = " | "

    Output.Append("Structure Name=" & _StructureName & delimField)
    Output.Append("Structure Number=" & _StructureNumber & delimField)
    ' Concatenating the enum with & writes its numeric value, not its name.
    Output.Append("Structure Type=" & _StructureMainType & delimField)

    Return Output.ToString
  End Function

End Class
