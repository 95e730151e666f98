''' <summary>
''' Draws a tab-shaped marker on the given Graphics, all within the constructor. The shape is a
''' 20-pixel-high pentagon that runs from X1 to the right edge of pic, with its top-left corner cut
''' diagonally from (X1, 10) to (X1 + 10, 0). The cut-off triangle is painted in the control colour,
''' the shape is tinted translucent yellow and outlined in dark red, and the pens and brushes are
''' then disposed.
''' </summary>
Public Class Pestaña
    Sub New(ByVal mapa As Graphics, ByVal pic As PictureBox, ByVal X1 As Integer)
        Dim brochaAmarillaTrans As New SolidBrush(Color.FromArgb(50, Color.Yellow))
        Dim lapizRojo As New Drawing.Pen(Color.FromArgb(250, Color.DarkRed), 1)
        Dim brochaGris As New SolidBrush(SystemColors.Control)
        Dim lapizGris As New Drawing.Pen(SystemColors.Control, 1)
        Dim puntos() As Point
        Dim puntoTriangulo() As Point

        ReDim puntos(4)
        puntos(0) = New Point(X1, 10)
        puntos(1) = New Point(X1 + 10, 0)
        puntos(2) = New Point(pic.Width - 1, 0)
        puntos(3) = New Point(pic.Width - 1, 20)
        puntos(4) = New Point(X1, 20)
        ReDim puntoTriangulo(2)
        puntoTriangulo(0) = New Point(X1, 0)
        puntoTriangulo(1) = New Point(X1, 10)
        puntoTriangulo(2) = New Point(X1 + 10, 0)
        mapa.FillPolygon(brochaGris, puntoTriangulo)
        mapa.DrawPolygon(lapizGris, puntos)
        mapa.FillPolygon(brochaAmarillaTrans, puntos)
        mapa.DrawPolygon(lapizRojo, puntos)
        brochaAmarillaTrans.Dispose()
        lapizRojo.Dispose()
        brochaGris.Dispose()
        lapizGris.Dispose()
    End Sub
End Class
