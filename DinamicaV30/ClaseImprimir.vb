''' <summary>
''' Writes a table of doubles to a text stream as tab-separated rows, one row per point, all inside
''' the constructor. Each row can start with an ID column computed from a start value and a step.
''' </summary>
Public Class ClaseImprimir
    Private ValorInicio As Single = 0
    Private Incremento As Double = 0
    Private Dato As String
    Public Sub New(ByVal ArchivoSalida As System.IO.StreamWriter, ByVal Columnas As Integer, ByVal Datos()() As Double, _
                   ByVal formato As String, ByVal NumeroPuntos As Integer, ByVal ColumnaID As Boolean, _
                   ByVal inicio As Single, ByVal Incremento As Single)

        Me.ValorInicio = inicio
        Me.Incremento = Incremento
        For NPuntos = 1 To NumeroPuntos
            If ColumnaID = True Then
                ' For example, with inicio 0 and a step of 0.5, the third point gives 0 + 2*0.5 =
                ' 1.000.
                ArchivoSalida.Write((ValorInicio + (NPuntos - 1) * Incremento).ToString("0.000"))
                ArchivoSalida.Write(vbTab)
            End If

            ' Both indices start at 1, so Datos must hold columns 1 to Columnas and points 1 to
            ' NumeroPuntos.
            For Valor = 1 To Columnas
                If Datos(Valor)(NPuntos) >= 0 Then
                    Dato = " " & Datos(Valor)(NPuntos).ToString(formato)    'Imprime con un espacio, para que se alineen
                Else
                    Dato = Datos(Valor)(NPuntos).ToString(formato)
                End If
                ArchivoSalida.Write(Dato)
                ArchivoSalida.Write(vbTab)
            Next

            ArchivoSalida.Write(vbCrLf)
        Next
    End Sub
End Class
