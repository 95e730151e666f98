''' <summary>
''' Writes a graph's text at X + 5 on the top line and, when a scale FE is given, the value of each
''' horizontal grid line in the left margin: the line i * Sy pixels above the axis at Posicion
''' reads i * Sy / FE.
''' </summary>
Public Class TextoHorizontal
    Private fuenteN As New Font("Arial", 8, FontStyle.Bold)
    Private fuenteEscala As New Font("Arial", 7)

    Public Sub New(ByVal NumLineas As Integer, ByVal Posicion As Integer, ByVal Sy As Single, ByVal mapa As Graphics, _
                   ByVal Texto As String, ByVal X As Integer)
        mapa.DrawString(Texto, fuenteN, Brushes.Black, X + 5, 5)
    End Sub

    Public Sub New(ByVal NumLineas As Integer, ByVal Posicion As Integer, ByVal Sy As Single, ByVal FE As Double, _
                   ByVal mapa As Graphics, ByVal Texto As String, ByVal X As Integer)
        Me.New(NumLineas, Posicion, Sy, mapa, Texto, X)
        ' A zero scale belongs to a series that is zero throughout, which gets no values.
        If FE = 0 Then Exit Sub
        For i As Integer = -NumLineas To NumLineas
            mapa.DrawString(Format(i * Sy / FE, "0.00E00"), fuenteEscala, Brushes.Black, 1, Posicion - i * Sy - 6)
        Next
    End Sub
End Class
