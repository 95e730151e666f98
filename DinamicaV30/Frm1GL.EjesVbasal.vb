' Marks each active graph's peak with reference axes, runs a mouse crosshair along the spectrum
' curves and shows the Vbasal drawing layers. State passes through shared fields: ColocarMaximo
' stores the peak's pixel column in EjeX, which DibujarVbasal turns back into a sample index.
' DibujoEjesEspectros stores the cursor column in XejesEspectros, which CapasEjesEspectros reuses
' to redraw. Clicking a spectrum layer flips its anchor flag, and an anchored layer ignores mouse
' movement.
Imports System.Drawing.Image
Imports System.Drawing.Graphics
Imports System.Drawing.Color


Imports DinamicaV3._0.ModuloGeneral

Partial Public Class Frm1GL
    Inherits System.Windows.Forms.Form

#Region "   PROGRAMACIÓN  ESPECTROS"

#Region "   CAPA EJE ESPECTROS"

    Private Sub EjesValorMaximoSeñal()
        ' Slot 0 is the load graph and slots 1 to the active count hold the other graphs, so these
        ' four-slot arrays allow at most three active graphs.
        Dim PuntoEjeCarga() As Integer = New Integer(3) {}
        Dim MaxAmplComb() As Double = New Double(3) {}
        PuntoEjeCarga(0) = Array.IndexOf(DatosGraficaSeñal, AmplitudMaxCarga)       ' Determinamos el indice del valor de tiempo máximo
        ColocarMaximo(Capa2Carga, PuntoEjeCarga(0), AmplitudMaxCarga, puntoCarga, New Point(5, AreaGrafica(0).Height - 15), 0)         ' para el enlace del EJE con el cursor con el punto máximo.
        For i = 1 To CInt(NUDGraficasAct.Value)
            MaxAmplComb(i) = RespMax(CInt(NumeroGrafica(i).Value), CInt(TiposGraficas(i).SelectedIndex + 1))
            PuntoEjeCarga(i) = Array.IndexOf(R(i), MaxAmplComb(i))
            Me.ColocarMaximo(DirectCast(ColeccionEjesGraf(i + 1), PictureBox), PuntoEjeCarga(i), MaxAmplComb(i), puntoXY, puntoXYdown, i)
        Next i
    End Sub

    'Coordenada x, y ; Coordenada de maximo up ; coordenada del maximo down
    Private Sub ColocarMaximo(ByVal pic As PictureBox, ByVal tiempo As Integer, ByVal amplitud As Double, ByVal CoordXYup As Point, _
                             ByVal CoordXYdown As Point, ByVal Graf As Integer)
        ' Converts the sample index to pixels; y stays 0, so only the x column locates the peak.
        Dim SeñalCx As Integer = CInt(tiempo * FacEscalaHoriz)      ' posicion en pixels del punto máximo    
        Dim SeñalCy As Integer = 0                                                                    ' posicion en pixels del punto máximo    
        Dim PuntoMaximo = New Point(SeñalCx, SeñalCy)
        ' ColocarVBasal and colocarVbasalIndependiente draw only on anchored graphs, which these
        ' flags now mark.
        AnclarEjes(0) = True : AnclarEjes(1) = True : AnclarEjes(2) = True : AnclarEjes(3) = True
        ' The label turns the index into time, e.g. index 200 with deltaT 0.01 reads "t = 2.00".
        Dim objetaux1 As New ClaseEjesReferencia(pic, PuntoMaximo, "= " & Format(amplitud, "0.00 E00"), CoordXYup, "t = " & Format(tiempo * deltaT, "0.00"), CoordXYdown)
        ' DibujarVbasal divides this pixel column by FacEscalaHoriz to recover the sample index of
        ' the peak.
        EjeX(Graf) = SeñalCx                ' coordenadas con un clic
        EjeY(Graf) = SeñalCy                ' coordenadas con un clik
    End Sub

    ''' <summary>
    ''' Sizes each spectrum overlay to its oscillator area and, when shown, redraws the crosshairs
    ''' at their last stored columns.
    ''' </summary>
    Private Sub PosicionCapasEjesEspectros(ByVal visibles As Boolean, ByVal Graficas As Integer)
        For i = 1 To Graficas
            With ColeccionEjesEsp.Item(i)
                .Visible = visibles
                .Width = AreaOscilador(i).Width
                .Height = AreaOscilador(i).Height
            End With
        Next i
        If visibles Then CapasEjesEspectros(NUDGraficasAct.Value)
    End Sub

    ' Dibuja en el momento del iniciarse la APP y Actualizar datos, los valores máximos de las oscilaciones.
    Private Sub CapasEjesEspectros(ByVal GrafActv As Integer)
        For i = 1 To GrafActv
            DibujoEjesEspectros(XejesEspectros(i), ColeccionEjesEsp.Item(i), CInt(TiposGraficas.Item(i).SelectedIndex), CInt(NumeroGrafica.Item(i).Value), i)
        Next i
    End Sub

#Region "EVENTOS RATÓN ESPECTROS"
    Private Sub PictureboxOscil_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CapaEjeEspectro3.MouseMove, CapaEjeEspectro2.MouseMove, CapaEjeEspectro1.MouseMove
        If (sender Is CapaEjeEspectro1) And (Not AnclarEjesEspectros(1)) Then
            DibujoEjesEspectros(e.X, CapaEjeEspectro1, CbGrafica1.SelectedIndex, CInt(NUDGrafica1.Value), 1)
        ElseIf (sender Is CapaEjeEspectro2) And (Not AnclarEjesEspectros(2)) Then
            DibujoEjesEspectros(e.X, CapaEjeEspectro2, CbGrafica2.SelectedIndex, CInt(NUDGrafica2.Value), 2)
        ElseIf (sender Is CapaEjeEspectro3) And (Not AnclarEjesEspectros(3)) Then
            DibujoEjesEspectros(e.X, CapaEjeEspectro3, CbGrafica3.SelectedIndex, CInt(NUDGrafica3.Value), 3)
        End If
    End Sub

    Private Sub DibujoEjesEspectros(ByVal X As Double, ByVal pic As PictureBox, ByVal Grafica As Integer, ByVal Noscil As Integer, ByVal q As Integer)
        Dim P1, P2 As Single
        Dim PuntoEje As PointF
        Dim INTeS As Single
        Dim NumPuntoClick As Single = CSng(Format(X / FactEscalaHorizEsp + ListaPuntosEsp(1), "0.00"))
        ' This is a 1-based index that assumes the periods are evenly spaced by IntervaloT.
        ' Example: with ListaPuntosEsp(1) = 0.05 and IntervaloT = 0.05, a column mapping to T =
        ' 0.12 gives cociente = (0.12 − 0.05)/0.05 + 1 = 2.4 and Trunc = 2, between points 2 and
        ' 3.
        Dim cociente As Decimal = CDec((NumPuntoClick - ListaPuntosEsp(1)) / IntervaloT + 1)              ' indice (aun con decimales) del gráfico para el tiempo obtenido (NumPuntoClick necesita tb
        Dim Trunc As Integer = CInt(Decimal.Truncate(CDec((NumPuntoClick - ListaPuntosEsp(1)) / IntervaloT + 1)))
        ' Below the last listed period the value may be interpolated; at or past UBound the value
        ' at Trunc is used as it stands.
        If (Trunc < UBound(ListaPuntosEsp)) Then
            If (cociente = Trunc) Then
                P1 = CSng(PuntosMax(Noscil)(Grafica + 1)(Trunc))
            Else    ' si es un punto intermedio entre el punto indice Trunc y el siguiente
                INTeS = ListaPuntosEsp(Trunc)        ' Tiempo en esta coordenada  (en el array de datos tiempo punto en que cambia.
                P2 = ListaPuntosEsp(Trunc + 1)                   'Esto es muy importante porque no se si podrá ser superior a 1024
                P1 = CSng(PuntosMax(Noscil)(Grafica + 1)(Trunc))
                Dim p22 = CSng(PuntosMax(Noscil)(Grafica + 1)(Trunc + 1))
                ' Linear interpolation between points Trunc and Trunc + 1. Continuing the example,
                ' between T 0.10 and 0.15: P1 becomes P1 + 0.02 × (p22 − P1)/0.05.
                P1 = P1 + (NumPuntoClick - INTeS) * (p22 - P1) / (P2 - INTeS)
            End If
        Else
            P1 = CSng(PuntosMax(Noscil)(Grafica + 1)(Trunc))
        End If

        ' Screen y grows downward, so the value rises from a baseline 10 pixels above the bottom,
        ' scaled by this graph's vertical factor.
        Dim Yexacta As Integer = CInt(pic.Height - 10 - P1 * FactEscalaVertEsp(q))
        PuntoEje = New PointF(CSng(X), CSng(Yexacta))
        Dim CoordenadasY As New Point(Me.CapaEjeEspectro1.Width - 55, 5)
        Dim CoordenadasX As New Point(5, 20)
        Dim LineaReferencia = New ClaseEjesReferencia(pic, PuntoEje, Format(P1, "0.00 E00"), CoordenadasY, "T = " & Format(NumPuntoClick, "0.00"), CoordenadasX)
        ' CapasEjesEspectros redraws this crosshair from the stored column after a resize or a
        ' data update.
        XejesEspectros(q) = CInt(X)
        MostrarMáximosValoresToolStripMenuEspectros.Checked = False
    End Sub

    Private Sub Espectros_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CapaEjeEspectro3.Click, CapaEjeEspectro2.Click, CapaEjeEspectro1.Click
        If sender Is CapaEjeEspectro1 Then
            AnclarEjesEspectros(1) = Not AnclarEjesEspectros(1)
        ElseIf sender Is CapaEjeEspectro2 Then
            AnclarEjesEspectros(2) = Not AnclarEjesEspectros(2)
        ElseIf sender Is CapaEjeEspectro3 Then
            AnclarEjesEspectros(3) = Not AnclarEjesEspectros(3)
        End If
    End Sub

#End Region

#End Region

#Region "V real"

    ''' <summary>
    ''' Hides every layer first and then draws only graphs of type index 4, and only while graph 1's
    ''' axes are anchored.
    ''' </summary>
    Private Sub ColocarVBasal()
        If AnclarEjes(1) Then
            ComprobarGraficaVbasal()
            If GrafFv > 0 Then
                ApagarTodas()
                For i = 1 To GrafFv
                    DibujarVbasal(NumFv(i))
                Next i
            Else
                ApagarTodas()
            End If
        Else : ApagarTodas()
        End If
    End Sub

    ''' <summary>
    ''' A zero index does nothing, and an unanchored graph's layer is hidden. An anchored graph is
    ''' drawn only when its type index is 4.
    ''' </summary>
    Private Sub colocarVbasalIndependiente(ByVal Grafica As Integer)
        If Grafica > 0 Then
            If (AnclarEjes(Grafica)) Then
                If (Me.TiposGraficas(Grafica).SelectedIndex = 4) Then
                    DibujarVbasal(Grafica)
                End If
            Else
                Me.CapaVbasal(Grafica).Visible = False
            End If
        End If
    End Sub

    Private Sub DibujarVbasal(ByVal g As Integer)
        If MnVBasal.Checked Then
            Dim x As Integer
            Dim Noscil As Integer = CInt(NumeroGrafica(g).value)
            ' Reverses ColocarMaximo's scaling: an EjeX of 300 with a FacEscalaHoriz of 1.5 gives
            ' sample 200.
            x = CInt(Me.EjeX(g) / Me.FacEscalaHoriz)
            CalcularMasa(ModuloGeneral.K1GL, NumOscil)
            Me.CapaVbasal(g).Visible = True
            ' Draws with this oscillator's M and K and the response from series Noscil * 5 at
            ' sample x.
            Dim objetaux As New ClaseDibujoVbasal1(Me.CapaVbasal(g), ModuloGeneral.M1GL(Noscil), ModuloGeneral.K1GL(Noscil), ModuloGeneral.Respuestas(Noscil * 5)(x))
        End If
    End Sub

    ''' <summary>
    ''' Returns the graph number of one of the three Capa2 boxes; any other object falls through and
    ''' returns 0, the Integer default.
    ''' </summary>
    Private Function GraficaVbasal(ByVal Grafica) As Integer
        If Grafica Is Capa2PictureBox1 Then
            Return 1
        ElseIf Grafica Is Capa2PictureBox2 Then
            Return 2
        ElseIf Grafica Is Capa2PictureBox3 Then
            Return 3
        End If
    End Function

    Private Sub ApagarTodas()
        ' Every graph's layer, since graphs may outnumber the oscillators shown.
        For i = 1 To 3
            Me.CapaVbasal(i).Visible = False
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds NumFv as a 1-based list of the active graphs whose type index is 4, with GrafFv as
    ''' its count. For example, types 4, 0, 4 give NumFv(1) = 1, NumFv(2) = 3 and GrafFv = 2.
    ''' </summary>
    Private Sub ComprobarGraficaVbasal()
        GrafFv = 0
        For i = 1 To CInt(Me.NUDGraficasAct.Value)
            If (Me.TiposGraficas(i).SelectedIndex = 4) Then
                Me.GrafFv += 1
                Me.NumFv(Me.GrafFv) = i
            End If
        Next i
    End Sub

#End Region

#End Region

End Class
