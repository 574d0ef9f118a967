''' <summary>
''' Arithmetic on amounts that arrive as text or numbers; Val reads text that is no number as 0.
''' </summary>
Public Module CommModule
    Public Function Calc_Add(ByVal a As Object, ByVal b As Object) As Double
        Return Val(a) + Val(b)
    End Function

    ''' <summary>
    ''' a / b, and 0 when b is 0.
    ''' </summary>
    Public Function Calc_Divide(ByVal a As Object, ByVal b As Object) As Double
        If Val(b) = 0 Then Return 0
        Return Val(a) / Val(b)
    End Function
End Module
