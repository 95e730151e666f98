''' <summary>
''' Each instance puts a new blank bitmap into the PictureBox image, so earlier plots and axes on it
''' are replaced.
''' </summary>
Public Class ClaseEjesReferencia
    Private X, Y As Single
    Dim pic As System.Windows.Forms.PictureBox

    Public Sub New(ByVal pic As PictureBox, ByVal X As Integer, ByVal TextUp As String, ByVal XYup As System.Drawing.Point, _
                                         ByVal TextDown As String, ByVal XYdown As System.Drawing.Point)
        ' The vertical line is drawn at this x and runs the full height of the picture.
        Me.X = X
        Me.pic = pic
        Dim Picture1 As New Bitmap(pic.Width, pic.Height)
        Dim g As Graphics
        g = pic.CreateGraphics      'Obtiene el area de dibujo del picture
        ' Assigning the image before drawing still shows the lines, because the PictureBox
        ' repaints after this constructor returns.
        pic.Image = Picture1        'Copia el bitmap a la pantalla
        g.Dispose()
        ' From here on, all drawing goes into the bitmap rather than straight to the screen.
        g = Graphics.FromImage(Picture1)    'Obtiene los graficos en el bitmap
        g.DrawLine(Pens.DarkBlue, Me.X, 0, Me.X, pic.Height)
        ValorPantalla(g, XYup.X, XYup.Y, TextUp)
        ValorPantalla(g, XYdown.X, XYdown.Y, TextDown)
        g.Dispose()
    End Sub

    ''' <summary>
    ''' This overload draws both a vertical line at XY.X and a horizontal line at XY.Y, crossing at
    ''' XY.
    ''' </summary>
    Public Sub New(ByVal pic As PictureBox, ByVal XY As PointF, ByVal TextUp As String, ByVal XYup As System.Drawing.Point, _
                                         ByVal TextDown As String, ByVal XYdown As System.Drawing.Point)
        Me.X = XY.X
        Me.Y = XY.Y
        Me.pic = pic
        Dim Picture1 As New Bitmap(pic.Width, pic.Height)
        Dim g As Graphics
        g = pic.CreateGraphics      'Obtiene el area de dibujo del picture
        pic.Image = Picture1        'Copia el bitmap a la pantalla
        g.Dispose()
        g = Graphics.FromImage(Picture1)    'Obtiene los graficos en el bitmap
        g.DrawLine(Pens.DarkBlue, Me.X, 0, Me.X, pic.Height)
        g.DrawLine(Pens.DarkBlue, 0, Me.Y, pic.Width, Me.Y)
        ValorPantalla(g, XYup.X, XYup.Y, TextUp)
        ValorPantalla(g, XYdown.X, XYdown.Y, TextDown)
        g.Dispose()
    End Sub
    ''' <summary>
    ''' The text is drawn in bold black Arial 8, and (x1, y1) is its top-left corner.
    ''' </summary>
    Private Sub ValorPantalla(ByVal mapa As System.Drawing.Graphics, ByVal x1 As Single, ByVal y1 As Single, ByVal Texto As String)
        Dim fnBold As New Font("Arial", 8, FontStyle.Bold)
        mapa.DrawString(Texto, fnBold, Brushes.Black, x1, y1)
        fnBold.Dispose()
    End Sub
End Class
