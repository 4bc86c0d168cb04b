''' <summary>
''' Right-angled triangle solver for the chart's tracking point. Side a is opposite angle A, side b
''' is the side adjacent to angle A, and the right angle lies between a and b. Angles are in
''' radians.
''' </summary>
Public Class CTrig

    Private _sngSideA As Single
    Private _sngSideB As Single
    Private _sngAngleA As Single

    ''' <summary>
    ''' Solves the triangle from its two short sides: angle A = atan(a / b).
    ''' </summary>
    Public Sub Calc_Triangle_With_a_And_b_Sides(ByVal psngSideA As Single, ByVal psngSideB As Single)
        _sngSideA = psngSideA
        _sngSideB = psngSideB
        _sngAngleA = CSng(Math.Atan2(psngSideA, psngSideB))
    End Sub

    ''' <summary>
    ''' Solves the triangle from angle A and its adjacent side b: a = b * tan(A).
    ''' </summary>
    Public Sub Calc_Triangle_With_AngleA_AdjSideB(ByVal psngAngleA As Single, ByVal psngSideB As Single)
        _sngAngleA = psngAngleA
        _sngSideB = psngSideB
        _sngSideA = CSng(psngSideB * Math.Tan(psngAngleA))
    End Sub

    Public Function Get_Angle_A() As Single
        Return _sngAngleA
    End Function

    Public Function Get_SideA() As Single
        Return _sngSideA
    End Function

End Class
