''' <summary>
''' Draws on the oscillator's top layer the base shear V of the instant shown, as an arrow at the
''' base of the spring pointing the way V acts, with the mass and stiffness that give it.
''' </summary>
Public Class ClaseDibujoVbasal1
    Private fuenteN As New Font("Arial", 8, FontStyle.Bold)
    Private lapiz As New Pen(Color.DarkBlue, 3)

    Public Sub New(ByVal pic As PictureBox, ByVal M As Single, ByVal K As Single, ByVal V As Double)
        Dim Imagen As New Bitmap(pic.Width, pic.Height)
        Dim mapa As Graphics = Graphics.FromImage(Imagen)
        Dim Centro As Single = CSng(pic.Width / 2)
        Dim Base As Single = pic.Height - 25
        lapiz.CustomEndCap = New Drawing2D.AdjustableArrowCap(4, 4)
        mapa.DrawLine(lapiz, Centro, Base, Centro + 40 * Math.Sign(V), Base)
        mapa.DrawString("V = " & Format(V, "0.00E00"), fuenteN, Brushes.DarkBlue, 5, Base - 20)
        mapa.DrawString("M = " & Format(M, "0.00E00") & "   K = " & Format(K, "0.00E00"), fuenteN, Brushes.Black, 5, 25)
        pic.Image = Imagen
        mapa.Dispose()
    End Sub
End Class
