''' <summary>
''' A spectrum panel: the oscillator's grid background with its tab and title, and the spectrum
''' drawn over it whole or one segment at a time.
''' </summary>
Public Class FondoEspectro
    Private lapiz As New Pen(Color.DarkBlue, 2)

    ''' <summary>
    ''' Empty background; Btmp gets its bitmap, for the segments drawn later.
    ''' </summary>
    Public Sub New(ByVal pic As PictureBox, ByVal texto As String, ByVal Sx As Integer, ByVal Sy As Integer, ByRef Btmp As Bitmap)
        Dim Fondo As New FondoOscilador(pic, texto, Sx, Sy)
        Btmp = pic.Image
    End Sub

    Public Sub New(ByVal pic As PictureBox, ByVal texto As String, ByVal Sx As Integer, ByVal Sy As Integer, ByVal Puntos() As PointF)
        Dim Fondo As New FondoOscilador(pic, texto, Sx, Sy)
        Dim Mapa As Graphics = Graphics.FromImage(pic.Image)
        Mapa.DrawLines(lapiz, Puntos)
        Mapa.Dispose()
    End Sub

    Public Sub New(ByVal pic As PictureBox, ByVal Btmp As Bitmap, ByVal X1 As Single, ByVal Y1 As Single, ByVal X2 As Single, ByVal Y2 As Single)
        Dim Segmento As New GraficarSeñal(pic, Btmp, X1, Y1, X2, Y2, lapiz.Color, CInt(lapiz.Width))
    End Sub
End Class
