''' <summary>
''' Approximates treats equal Doubles as matching; otherwise the difference must be under left's
''' magnitude divided by 10^(sigfigs-1), or 1E+15 by default.
''' </summary>
Module mDoubleExtensionMethods

    <System.Runtime.CompilerServices.Extension()>
    Public Function Approximates(left As Double, right As Double, Optional sigfigs As Integer = 15) As Boolean
        If left = right Then Return True
        Dim divisor As Double = If(sigfigs = 15, 1E+15, 10 ^ (sigfigs - 1))
        Return Math.Abs(left - right) < Math.Abs(left / divisor)
    End Function

End Module
