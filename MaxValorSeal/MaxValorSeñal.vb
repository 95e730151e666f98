''' <summary>
''' Copies a signal array, sorts every element except index 0, and caches the smallest and largest
''' of that sorted range, plus whichever of the two has the greater magnitude as chosen by the C
''' instance's Comparar. Element 0 is left out of the sort and out of both extremes, and the
''' reported point count is Length - 1. All values are computed once in the constructor, and the
''' getters only return them.
''' </summary>
Public Class ValorMaxSeñal(Of T, C As {ICalculo(Of T), New})
    Private CopyMatris() As T
    Private datomin As T
    Private datomax As T
    Private Max As T
    Private MaxP As Integer
    Private calc As C = New C
    Public Sub New(ByVal DatosSeñal() As T)
        MaxP = DatosSeñal.Length - 1
        ReDim CopyMatris(MaxP)
        Array.Copy(DatosSeñal, CopyMatris, DatosSeñal.Length)
        ' Sorts MaxP elements starting at index 1, so the input needs at least two elements. For
        ' example, {9, 3, -5, 2} becomes {9, -5, 2, 3}, giving a minimum of -5 and a maximum of 3.
        Array.Sort(Of T)(CopyMatris, 1, MaxP)
        datomin = CopyMatris(1)
        datomax = CopyMatris(MaxP)
        ' Continuing the example, Comparar(-5, 3) returns -5 because its magnitude is larger.
        Max = calc.Comparar(datomin, datomax)
    End Sub

    Public Function ValorMinimo() As T
        Return datomin
    End Function

    Public Function ValorMaximo() As T
        Return datomax
    End Function

    Public Function ValorMaximoAbsoluto() As T
        Return Max
    End Function

    Public Function NumeroPuntos() As Integer
        Return MaxP
    End Function

End Class

Public Class Calculadora
    Implements ICalculo(Of Integer), ICalculo(Of Single), ICalculo(Of Double)
    Public Function Comparar(ByVal n1 As Integer, ByVal n2 As Integer) As Integer Implements ICalculo(Of Integer).Comparar
        ' When the magnitudes are equal, n2 is returned, so Comparar(-4, 4) yields 4.
        If Math.Abs(n1) > Math.Abs(n2) Then
            Return n1
        Else
            Return n2
        End If
    End Function

    Public Function Comparar(ByVal n1 As Single, ByVal n2 As Single) As Single Implements ICalculo(Of Single).Comparar
        If Math.Abs(n1) > Math.Abs(n2) Then
            Return n1
        Else
            Return n2
        End If
    End Function

    Public Function Comparar(ByVal n1 As Double, ByVal n2 As Double) As Double Implements ICalculo(Of Double).Comparar
        If Math.Abs(n1) > Math.Abs(n2) Then
            Return n1
        Else
            Return n2
        End If
    End Function

End Class

Public Interface ICalculo(Of T1)

    Function Comparar(ByVal n1 As T1, ByVal n2 As T1) As T1

End Interface
