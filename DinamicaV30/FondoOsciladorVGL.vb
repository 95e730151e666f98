' Draws into a fresh bitmap that becomes the PictureBox image, using one of three layouts picked
' by the constructor: a grid background with a centre line and title, a vertical stack of masses
' shifted by given offsets and optionally labelled, or the same stack on the centre line with two
' symmetric scale lines. Each constructor disposes its CreateGraphics object at once, then draws
' through Graphics.FromImage. The helpers share TamañoMasa and nGL, set before they are called,
' and the field i as a loop counter.
Imports System.Drawing.Drawing2D
Public Class FondoOsciladorVGL
    Dim MitadAncho, NumLineas As Integer
    Dim relleno As New SolidBrush(Color.FromArgb(40, Color.Gray))
    Dim relleno2 As New SolidBrush(Color.FromArgb(25, Color.Gray))
    Dim lapiz1 As New Pen(Color.FromArgb(95, Color.Gray), 0)
    Dim lapiz2 As New Pen(Color.FromArgb(250, Color.Red), 2)
    Dim lapiz3 As New Pen(Color.FromArgb(150, Color.Red), 0)
    Dim fuenteN As New Font("Arial", 8, FontStyle.Bold)
    Dim formato As New StringFormat(StringFormatFlags.DirectionRightToLeft)
    Dim Sx, Sy As Integer
    Dim pic As PictureBox
    Dim Texto As String
    Dim ColorCentro As Color = Color.LightGreen
    Dim ColorExt As Color = Color.DarkGreen
    Dim TamañoMasa As Double
    Dim nGL, i As Integer
    Public Sub New(ByVal pic As PictureBox, ByVal Sx As Integer, ByVal Sy As Integer, ByVal nGL As Integer)
        Me.Sx = Sx
        Me.Sy = Sy
        Me.pic = pic
        Texto = "GL= " & nGL
        Dim mapabase As Drawing.Bitmap
        mapabase = New Drawing.Bitmap(pic.Width, pic.Height)
        Dim mapa As Drawing.Graphics
        mapa = pic.CreateGraphics
        pic.Image = mapabase
        mapa.Dispose()
        mapa = Drawing.Graphics.FromImage(mapabase)
        ' MitadAncho and NumLineas must be set before dibujafondo runs. For example, width 401 and
        ' Sx 30 give 200 and 6 grid lines per side.
        MitadAncho = pic.Width \ 2
        NumLineas = MitadAncho \ Sx
        dibujafondo(mapa)
        dibujaPestaña(mapa, 0)
        mapa.Dispose()
    End Sub
    Public Sub New(ByVal pic As PictureBox, ByVal Texto As String, ByVal tamaño As Single, ByVal Puntos As Double(), ByVal Valores As Double(), ByVal nGL As Integer, ByVal MostrarVals As Boolean, ByVal N As Integer)
        Me.pic = pic
        TamañoMasa = tamaño
        Me.nGL = nGL
        Dim mapabase As Drawing.Bitmap
        Dim mapa As Graphics
        Dim pos As Double()
        Dim EjeY, CoorY, Distancia As Double
        Dim cy, cx As Single
        mapabase = New Drawing.Bitmap(pic.Width, pic.Height)
        mapa = pic.CreateGraphics
        pic.Image = mapabase
        mapa.Dispose()
        mapa = Graphics.FromImage(mapabase)
        ReDim pos(nGL)
        For i = 0 To nGL - 1
            ' Puntos is read from index 1, so pos(i) is the centre shifted by Puntos(i+1).
            pos(i) = pic.Width / 2 + Puntos(i + 1)
        Next
        ' Mass i starts at y = 40 + 2.5*i*TamañoMasa, and EjeY and Distancia track the bottom of
        ' one mass and the top of the next. With size 20, mass 0 spans 40-60, the first column
        ' runs 59.8 to 90.2, mass 1 spans 90-110, and the next column starts at 109.8.
        EjeY = 40 + TamañoMasa * 0.99
        CoorY = 1.5 * TamañoMasa
        CoorY += TamañoMasa * 0.02
        Distancia = EjeY + CoorY
        For i = 0 To nGL - 1
            ' The last mass is joined to the centre of the baseline at Height-10 instead of to
            ' another mass.
            If i = nGL - 1 Then
                dibujaColumna(mapa, pos(i), EjeY, pic.Width / 2, pic.Height - 10)
            Else
                dibujaColumna(mapa, pos(i), EjeY, pos(i + 1), Distancia)
                EjeY = Distancia + TamañoMasa * 0.98
                Distancia = EjeY + CoorY
            End If
            dibujamasa(mapa, pos(i), 40 + i * TamañoMasa * 2.5)
            If MostrarVals Then
                ' Labels sit about 8 px above the mass centre. Non-positive values go right of the
                ' mass; positive ones are drawn right-to-left, ending left of it.
                cy = 32 + TamañoMasa / 2 + i * TamañoMasa * 2.5
                If Valores(i + 1) <= 0 Then
                    cx = pos(i) + TamañoMasa / 2 + 5
                    mapa.DrawString(Format(Valores(i + 1), "0.00E00"), fuenteN, Brushes.Black, cx, cy)
                Else
                    cx = pos(i) - TamañoMasa / 2 - 5
                    mapa.DrawString(Format(Valores(i + 1), "0.00E00"), fuenteN, Brushes.Black, cx, cy, formato)
                End If
            End If
        Next
        ' With the right-to-left format, x = Width-10 marks the right end of the text.
        mapa.DrawString(Texto, fuenteN, Brushes.DarkRed, pic.Width - 10, 4, formato)
        mapa.Dispose()
    End Sub
    Public Sub New(ByVal pic As PictureBox, ByVal Texto As String, ByVal tamaño As Single, ByVal nGL As Integer, ByVal ValorX As Integer)
        Me.pic = pic
        TamañoMasa = tamaño
        Me.nGL = nGL
        ' Every mass sits on the centre line, with the same vertical spacing as the shifted
        ' layout.
        Dim CentroX As Double = pic.Width / 2
        Dim EjeY As Double = 40 + TamañoMasa * 0.99
        Dim CoorY As Double = 1.5 * TamañoMasa
        CoorY += TamañoMasa * 0.02
        Dim Distancia As Double = EjeY + CoorY
        Dim mapabase As Drawing.Bitmap
        Dim mapa As Graphics
        mapabase = New Drawing.Bitmap(pic.Width, pic.Height)
        mapa = pic.CreateGraphics
        pic.Image = mapabase
        mapa.Dispose()
        mapa = Graphics.FromImage(mapabase)
        For i = 0 To nGL - 1
            If i = nGL - 1 Then
                dibujaColumna(mapa, CentroX, EjeY, pic.Width / 2, pic.Height - 10)
            Else
                dibujaColumna(mapa, CentroX, EjeY, CentroX, Distancia)
                EjeY = Distancia + TamañoMasa * 0.98
                Distancia = EjeY + CoorY
            End If
            dibujamasa(mapa, CentroX, 40 + i * TamañoMasa * 2.5)
        Next
        mapa.DrawString(Texto, fuenteN, Brushes.DarkRed, pic.Width - 10, 4, formato)
        dibujaLineasEscala(mapa, ValorX)
        mapa.Dispose()
    End Sub
    ''' <summary>
    ''' Paints the grid using Sx, Sy, MitadAncho and NumLineas, which only the first constructor
    ''' sets.
    ''' </summary>
    Private Sub dibujafondo(ByVal mapa As Graphics)
        With mapa
            .FillRectangle(Brushes.White, 0, 0, pic.Width, pic.Height)
            .FillRectangle(relleno, 0, 20, pic.Width, pic.Height - 20)
            .DrawRectangle(Pens.Black, 0, 20, pic.Width - 1, pic.Height - 21)
            For i = 1 To NumLineas
                .DrawLine(lapiz1, MitadAncho + i * Sx, pic.Height, MitadAncho + i * Sx, 20)
                .DrawLine(lapiz1, MitadAncho - i * Sx, pic.Height, MitadAncho - i * Sx, 20)
            Next
            ' Horizontal lines step up from the baseline at Height-10. The count (Height-30)\Sy
            ' keeps the top line at or below the header strip at y=20.
            For i = 1 To (pic.Height - 30) \ Sy
                .DrawLine(lapiz1, 0, pic.Height - 10 - i * Sy, pic.Width, pic.Height - 10 - i * Sy)
            Next
            Dim maxcol As Integer
            Dim est As Boolean = NumerosPar(NumLineas)
            If est = False Then
                ' / yields a Double, which is rounded when stored in the Integer maxcol.
                maxcol = ((NumLineas + 1) / 2)
            Else
                maxcol = (NumLineas / 2)
            End If
            ' Shades the two columns beside the centre, then every other column outward. For
            ' example, MitadAncho 200 and Sx 30 shade 170-200 and 200-230, then 110-140 and
            ' 260-290.
            .FillRectangle(relleno2, MitadAncho - Sx, 20, Sx, pic.Height - 20)
            .FillRectangle(relleno2, MitadAncho, 20, Sx, pic.Height - 20)
            For i = 1 To maxcol
                .FillRectangle(relleno2, MitadAncho - (i * 2 + 1) * Sx, 20, Sx, pic.Height - 20)
                .FillRectangle(relleno2, MitadAncho + (i * 2) * Sx, 20, Sx, pic.Height - 20)
            Next
            .DrawLine(lapiz2, 0, pic.Height - 10, pic.Width, pic.Height - 10)
            .DrawLine(lapiz3, CSng(pic.Width / 2), pic.Height - 10, CSng(pic.Width / 2), 20)
        End With
    End Sub
    Private Sub dibujaPestaña(ByVal mapa As Graphics, ByVal n As Integer)
        ' The Pestaña object is built from mapa, pic and 0 and is not kept.
        Dim PestañaC As New Pestaña(mapa, pic, 0)
        mapa.DrawString(Texto, fuenteN, Brushes.Black, 5, 5)
    End Sub
    Private Sub dibujamasa(ByVal mapa As Graphics, ByVal X As Double, ByVal Y As Double)
        Dim path As New GraphicsPath
        ' The circle's top edge is at Y and it is centred on X; the gradient's centre is the
        ' circle's centre.
        Dim rect As New RectangleF(X - TamañoMasa / 2, Y, TamañoMasa, TamañoMasa)
        path.AddEllipse(rect)
        Dim pathBrush As New PathGradientBrush(path)
        pathBrush.CenterPoint = New PointF(X, Y + TamañoMasa / 2)
        pathBrush.CenterColor = ColorCentro
        pathBrush.SurroundColors = {ColorExt}
        mapa.FillPath(pathBrush, path)
        mapa.DrawEllipse(lapiz1, rect)
        pathBrush.Dispose()
        path.Dispose()
    End Sub
    Private Sub dibujaColumna(ByVal mapa As Graphics, ByVal X1 As Double, ByVal Y1 As Double, ByVal X2 As Double, ByVal Y2 As Double)
        Dim pLapiz As Pen
        Dim w As Integer
        ' Pen width depends on nGL: 6 below 9, 4 for 9-11, 2 for 12-14, and the default 0 from 15
        ' up.
        If nGL < 15 Then
            w = 2
        End If
        If nGL < 12 Then
            w = 4
        End If
        If nGL < 9 Then
            w = 6
        End If
        pLapiz = New Pen(ColorExt, w)
        Dim CoorPC, CoorPC2, CoorPC1, CoorPC3 As PointF
        ' Both control points lie at the vertical midpoint, one above each end. The curve
        ' therefore leaves each end vertically and bends in an S between the two X positions.
        Dim PosComuY As Single = (Y1 - Y2) / 2 + Y2
        CoorPC = New PointF(X2, Y2)
        CoorPC1 = New PointF(X2, PosComuY)
        CoorPC2 = New PointF(X1, PosComuY)
        CoorPC3 = New PointF(X1, Y1)
        mapa.DrawBezier(pLapiz, CoorPC, CoorPC1, CoorPC2, CoorPC3)
        pLapiz.Dispose()
    End Sub
    Private Sub dibujaLineasEscala(ByVal mapa As Graphics, ByVal ValorX As Integer)
        ' ajuste is pixels per unit of ValorX, and at 100 the lines sit where a mass would touch 5
        ' px from the border. For example, width 400 and size 20 give ajuste 1.85, so ValorX 50
        ' draws lines at x 107.5 and 292.5.
        Dim ajuste As Double = (((pic.Width / 2) - 5) - (TamañoMasa / 2)) / 100
        Dim val As Double = ajuste * ValorX
        mapa.DrawLine(lapiz3, CSng((pic.Width / 2) + val), pic.Height, CSng((pic.Width / 2) + val), 20)
        mapa.DrawLine(lapiz3, CSng((pic.Width / 2) - val), pic.Height, CSng((pic.Width / 2) - val), 20)
    End Sub
End Class
