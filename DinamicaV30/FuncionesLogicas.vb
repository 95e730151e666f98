''' <summary>
''' Reports whether a number is even by checking that it is exactly twice its rounded half.
''' </summary>
Module FuncionesLogicas
    Private num As Integer
    Public Function NumerosPar(ByVal numero As Double) As Boolean
        ' Example: 6 gives num 3 and 6 / 3 = 2; 7 gives false.
        num = Math.Round(numero) \ 2
        ' Inputs 0 and 1 give num 0, so this division never equals 2.
        If numero / num = 2 Then
            Return True
        Else
            Return False
        End If
    End Function
End Module
