' Draws grid-backed signal plots into a PictureBox. Most constructors make a new bitmap the size
' of the box, set it as the box image, and draw on it through Graphics.FromImage, so the drawing
' lives in the bitmap. dibujafondo draws the grid around Posicionmedia and reads Posicionmedia,
' MitadAltura and NumLineas, so each constructor sets those fields before calling it. Some
' constructors return the bitmap through Btmp so the segment constructor can later add lines to
' that same bitmap.
Imports Microsoft.VisualBasic
Imports System

Public Class GraficarSeñal
    ''' <summary>
    ''' Shared loop counter for dibujafondo; the even-count branch there reads its value after a
    ''' loop has ended.
    ''' </summary>
    Private i As Integer
    ''' <summary>
    ''' Worked example for the first constructor with Height 220 and Sy 20: Posicionmedia 120,
    ''' MitadAltura 100, NumLineas 5. CLng(Sy) rounds, so an Sy below 0.5 makes the divisor zero.
    ''' </summary>
    Private Posicionmedia, MitadAltura, NumLineas As Integer
    ''' <summary>
    ''' Alpha 40 and 25 let the white background show through the gray plot tint and the bands.
    ''' </summary>
    Private relleno As New SolidBrush(Color.FromArgb(40, Color.Gray))
    Private relleno2 As New SolidBrush(Color.FromArgb(25, Color.Gray))
    ''' <summary>
    ''' A width of 0 draws one-pixel lines.
    ''' </summary>
    Private lapiz As New Pen(Color.FromArgb(95, Color.Gray), 0)
    Private lapiz1 As New Pen(Color.Green)
    Private lapiz2 As New Pen(Color.FromArgb(150, Color.Red), 0)
    Private fuenteN As New Font("Arial", 8, FontStyle.Bold)

#Region "Implementaciones"

    ''' <summary>
    ''' Draws only the background, with a 20-pixel top strip (CoordY 20). Posicionmedia =
    ''' (Height+20)/2 is the middle of the area below that strip: with Height 220 it is 120, halfway
    ''' between 20 and 220.
    ''' </summary>
    Sub New(ByVal pic As PictureBox, ByVal texto As String, ByVal Sx As Single, ByVal Sy As Single)
        ' The bitmap is assigned to pic.Image, and all later drawing goes into it through
        ' Graphics.FromImage.
        Dim mapg As New Bitmap(pic.Width, pic.Height)
        Dim Mapa As Graphics = pic.CreateGraphics
        pic.Image = mapg
        Mapa.Dispose()
        Mapa = Graphics.FromImage(mapg)
        Posicionmedia = CInt((pic.Height + 20) / 2)
        MitadAltura = CInt((pic.Height - 20) / 2)
        ' NumLineas is the number of grid lines drawn on each side of the centre line.
        NumLineas = MitadAltura \ CLng(Sy)
        Me.dibujafondo(pic, Mapa, Sx, Sy, 20)
        Mapa.DrawLine(lapiz2, CoordX, Posicionmedia, pic.Width, Posicionmedia)
        Dim Pestaña1 As New Pestaña(Mapa, pic, CoordX)
        Dim Marcador2 As New TextoHorizontal(NumLineas, CInt((pic.Height / 2) + 10), Sy, Mapa, texto, CoordX)
        Mapa.Dispose()
    End Sub 'Crea el fondo de la ventana con titulo

    ''' <summary>
    ''' Same layout as the first constructor, plus the green DatosSeñal polyline in bitmap pixel
    ''' coordinates. DrawLines needs at least two points.
    ''' </summary>
    Sub New(ByVal pic As PictureBox, ByVal texto As String, ByVal Sx As Single, ByVal Sy As Single, ByVal DatosSeñal() As PointF, ByVal FEV As Double, ByVal Tiempo As String)
        Dim mapg As New Bitmap(pic.Width, pic.Height)
        Dim Mapa As Graphics = pic.CreateGraphics
        pic.Image = mapg
        Mapa.Dispose()
        Mapa = Graphics.FromImage(mapg)
        ' Gives the same value as (Height+20)/2 in the first constructor.
        Posicionmedia = CInt((pic.Height / 2) + 10)
        MitadAltura = CInt((pic.Height - 20) / 2)
        NumLineas = MitadAltura \ CLng(Sy)
        Me.dibujafondo(pic, Mapa, Sx, Sy, 20)
        Mapa.DrawLines(lapiz1, DatosSeñal)
        Mapa.DrawLine(lapiz2, CoordX, Posicionmedia, pic.Width, Posicionmedia)
        Dim Pestaña1 As New Pestaña(Mapa, pic, CoordX)
        ' The time label is placed 70 pixels from the right edge. The title goes in the top strip
        ' at CoordX+5.
        Dim Marcador1 As New TextoHorizontal(NumLineas, Posicionmedia, Sy, FEV, Mapa, "t = " + Tiempo, pic.Width - 70)
        Mapa.DrawString(texto, fuenteN, Brushes.Black, CoordX + 5, 5)
        Mapa.Dispose()
    End Sub

    ''' <summary>
    ''' Full-height grid (CoordY 0) centred at Height/2. With Height 200 and Sy 25, Posicionmedia is
    ''' 100 and NumLineas is 4.
    ''' </summary>
    Sub New(ByVal pic As PictureBox, ByVal texto As String, ByVal Sx As Single, ByVal Sy As Single, ByVal FE As Double, ByVal puntos() As PointF, ByVal ColorLapiz As Color, ByVal Grueso As Integer, ByRef Btmp As Bitmap)
        Dim mapg As New Bitmap(pic.Width, pic.Height)
        Dim Mapa As Graphics = pic.CreateGraphics
        pic.Image = mapg
        Mapa.Dispose()
        Mapa = Graphics.FromImage(mapg)
        Posicionmedia = CInt(pic.Height / 2)
        MitadAltura = CInt(pic.Height / 2)
        NumLineas = MitadAltura \ CLng(Sy)
        Me.dibujafondo(pic, Mapa, Sx, Sy, 0)
        ' Btmp refers to the same bitmap object, so the curve and lines drawn after this
        ' assignment end up in it too.
        Btmp = mapg
        ' This local pen, in the chosen colour and width, hides the grid field lapiz for the rest
        ' of the constructor.
        Dim lapiz As New Pen(ColorLapiz, Grueso)
        Mapa.DrawLines(lapiz, puntos)
        Mapa.DrawLine(lapiz2, CoordX, Posicionmedia, pic.Width, Posicionmedia)
        Dim Marcador5 As New TextoHorizontal(NumLineas, CInt(pic.Height / 2), Sy, FE, Mapa, texto, CoordX)
        lapiz.Dispose()
        Mapa.Dispose()
    End Sub

    ''' <summary>
    ''' Draws only the polyline on a fresh transparent bitmap, with no grid, replacing the previous
    ''' image.
    ''' </summary>
    Sub New(ByVal pic As PictureBox, ByVal puntos() As PointF, ByVal ColorLapiz As Color, ByVal Grueso As Integer)
        Dim lapiz As New Pen(ColorLapiz, Grueso)
        Dim mapag As New Bitmap(pic.Width, pic.Height)
        Dim Mapa As Graphics = pic.CreateGraphics
        pic.Image = mapag
        Mapa.Dispose()
        Mapa = Graphics.FromImage(mapag)
        Mapa.DrawLines(lapiz, puntos)
        lapiz.Dispose()
        Mapa.Dispose()
    End Sub

    ''' <summary>
    ''' Same as the constructor above but without a curve. It hands the grid bitmap back so segments
    ''' can be added later.
    ''' </summary>
    Sub New(ByVal pic As PictureBox, ByVal texto As String, ByVal Sx As Single, ByVal Sy As Single, ByVal FE As Double, ByRef Btmp As Bitmap)
        Dim mapg As New Bitmap(pic.Width, pic.Height)
        Dim Mapa As Graphics = pic.CreateGraphics
        pic.Image = mapg
        Mapa.Dispose()
        Mapa = Graphics.FromImage(mapg)
        Posicionmedia = CInt(pic.Height / 2)
        MitadAltura = CInt(pic.Height / 2)
        NumLineas = MitadAltura \ CLng(Sy)
        Me.dibujafondo(pic, Mapa, Sx, Sy, 0)
        Mapa.DrawLine(lapiz2, CoordX, Posicionmedia, pic.Width, Posicionmedia)
        Dim Marcador5 As New TextoHorizontal(NumLineas, CInt(pic.Height / 2), Sy, FE, Mapa, texto, CoordX)
        Btmp = mapg
        Mapa.Dispose()
    End Sub
    ''' <summary>
    ''' Full-height grid and centre line; an empty string is passed as the label text.
    ''' </summary>
    Sub New(ByVal pic As PictureBox, ByVal Sx As Single, ByVal Sy As Single)
        Dim texto As String = ""
        Dim mapg As New Bitmap(pic.Width, pic.Height)
        Dim Mapa As Graphics = pic.CreateGraphics
        pic.Image = mapg
        Mapa.Dispose()
        Mapa = Graphics.FromImage(mapg)
        Posicionmedia = CInt(pic.Height / 2)
        MitadAltura = CInt(pic.Height / 2)
        NumLineas = MitadAltura \ CLng(Sy)
        Me.dibujafondo(pic, Mapa, Sx, Sy, 0)
        Mapa.DrawLine(lapiz2, CoordX, Posicionmedia, pic.Width, Posicionmedia)
        Dim Marcador5 As New TextoHorizontal(NumLineas, CInt(pic.Height / 2), Sy, Mapa, texto, CoordX)
        Mapa.Dispose()
    End Sub

    ''' <summary>
    ''' Adds one segment to the bitmap kept from an earlier drawing and shows it, so a curve grows
    ''' step by step.
    ''' </summary>
    Sub New(ByVal pic As PictureBox, ByVal Btmp As Bitmap, ByVal X1 As Single, ByVal Y1 As Single, ByVal X2 As Single, ByVal Y2 As Single, ByVal ColorLapiz As Color, ByVal Grueso As Integer)
        ' Draws on the caller's bitmap without creating a new one, so earlier segments remain.
        ' Refresh repaints the box at once, so each segment shows as it is added.
        Dim Mapa As Graphics = Graphics.FromImage(Btmp)
        Dim lapiz As New Pen(ColorLapiz, Grueso)
        Mapa.DrawLine(lapiz, X1, Y1, X2, Y2)
        pic.Image = Btmp
        pic.Refresh()
        lapiz.Dispose()
        Mapa.Dispose()
    End Sub

#End Region

#Region "Rutinas"

    ''' <summary>
    ''' CoordY is the height of the top strip left out of the tinted area, 20 or 0 depending on the
    ''' caller.
    ''' </summary>
    Private Sub dibujafondo(ByVal Pic As PictureBox, ByVal mapa As Graphics, ByVal Sx As Single, ByVal Sy As Single, ByVal CoordY As Integer)
        With mapa
            .FillRectangle(Brushes.Transparent, 0, 0, Pic.Width, Pic.Height)
            ' Only the part right of CoordX is painted white; the new bitmap's pixels to the left
            ' stay transparent.
            .FillRectangle(Brushes.White, CoordX, 0, Pic.Width - CoordX, Pic.Height)
            .FillRectangle(relleno, CoordX, CoordY, Pic.Width - CoordX, Pic.Height - CoordY)
            ' The size is reduced by one so the right and bottom edges of the border stay inside
            ' the bitmap.
            .DrawRectangle(Pens.Black, CoordX, CoordY, Pic.Width - (CoordX + 1), Pic.Height - (CoordY + 1))
            'dibuja las lineas verticales  --
            For i = 1 To Pic.Width
                ' Lines are spaced Sx pixels apart starting at CoordX+Sx. The loop exits once the
                ' next line would pass the right edge, and Pic.Width caps the count.
                .DrawLine(lapiz, CoordX + (i * Sx), CoordY, CoordX + (i * Sx), Pic.Height)
                If CoordX + (i + 1) * Sx > Pic.Width Then Exit For
            Next i
            'dibuja las lineas horizontal superior--
            For i = NumLineas To 1 Step -1
                ' Posicionmedia + i*Sy lies below the centre line, because y grows downward.
                .DrawLine(lapiz, CoordX, Posicionmedia + i * Sy, Pic.Width, Posicionmedia + i * Sy)
            Next i
            'Dibuja las lineas horizontales inferiores --
            For i = NumLineas To 1 Step -1
                ' These lines lie at Posicionmedia - i*Sy, above the centre line.
                .DrawLine(lapiz, CoordX, Posicionmedia - i * Sy, Pic.Width, Posicionmedia - i * Sy)
            Next i
            'pintar rectangulos
            Dim EsPar As Boolean = NumerosPar(NumLineas)
            If EsPar = False Then
                'NUMERO de LINEAS HORIZONTALES (impar)
                'pinta el primer rectangulo superior desde cero hasta el ultimo rectangulo inferior-
                For i = 0 To MitadAltura \ CLng(Sy) \ 2
                    .FillRectangle(relleno2, CoordX, Posicionmedia + i * 2 * Sy, Pic.Width, Sy)
                Next i
                'pinta el primer rectangulo inferior desde cero hasta el ultimo rectangulo superior-
                For i = 0 To MitadAltura \ CLng(Sy) \ 2
                    ' Bands above the centre begin one Sy higher. Continuing the example, they
                    ' start at offsets -20, -60 and -100.
                    .FillRectangle(relleno2, CoordX, (Posicionmedia - Sy) - (i * 2 * Sy), Pic.Width, Sy)
                Next i
                'NUMERO de LINEAS HORIZONTALES (par)
            Else
                'pinta el primer rectangulo superior desde cero hasta el ultimo rectangulo inferior-
                For i = 0 To MitadAltura \ CLng(Sy) \ 2
                    .FillRectangle(relleno2, CoordX, Posicionmedia + i * 2 * Sy, Pic.Width, Sy)
                Next i
                'pinta el primer rectangulo superior desde cero hasta el ultimo rectangulo inferior-
                i = i + 1
                .FillRectangle(relleno2, CoordX, Posicionmedia + i * 2 * Sy, Pic.Width, CInt(Posicionmedia + i * 2 * Sy - Pic.Height))
                'pinta el primer rectangulo inferior desde cero hasta el ultimo rectangulo superior-
                For i = 0 To MitadAltura \ CLng(Sy) \ 2 - 1
                    .FillRectangle(relleno2, CoordX, (Posicionmedia - Sy) - (i * 2 * Sy), Pic.Width, Sy)
                Next i
                ' When Sy does not divide MitadAltura evenly, the leftover strip at the top is
                ' tinted. With MitadAltura 100 and Sy 24, NumLineas is 4 and the strip is 4 pixels
                ' tall.
                If NumLineas * Sy <> MitadAltura Then
                    .FillRectangle(relleno2, CoordX, CoordY, Pic.Width, MitadAltura - NumLineas * Sy)
                End If
            End If
        End With
    End Sub

#End Region

End Class
