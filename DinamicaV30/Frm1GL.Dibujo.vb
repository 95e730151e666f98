' Lays out and draws the form's picture boxes: a load area and up to three response graph areas
' stacked in Panel2, up to three oscillator or spectrum areas below them, and the transparent
' layers on top for animation, reference lines and the Vbasal layers. CreaAreasGraficasRespuestas
' must run before ActivarAreasOsciladores, because it clears Panel2 and would remove the
' oscillator areas. Each area also needs its layers before anything is drawn on it. The
' scale-factor routines fill shared arrays such as FactoresEscalaVert and FactEscalaVertEsp, which
' the later ArmarPuntos calls read. The mouse handlers share the AnclarEjes flags and the
' EjeX/EjeY positions to move, freeze and restore the reference lines.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports CalculoRes1GL
Imports MaxValorSeñal

Partial Public Class Frm1GL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sizes and places the active graph areas so that every layout ends at about AlturaGraf*4+50.
    ''' With AlturaGraf = 100, one graph is 310 tall from y 140 to 450. Two graphs are 152 tall
    ''' each, at 140 and 297. Three graphs are 100 tall, at 140, 245 and 350.
    ''' </summary>
    Private Sub DibujarAreasGraficas()
        Dim Alturas() As Integer = {0, 0, 0, 0}
        Dim alturaMax As Integer
        Dim Incremento As Integer = AlturaGraf + 40
        Dim EspMaxSimul As Integer = AlturaGraf * 4 + 50
        Alturas(0) = 0
        ' Alturas is indexed by the number of active graphs, so NUDGraficasAct.Value must stay
        ' between 0 and 3.
        Alturas(1) = EspMaxSimul - Incremento
        Alturas(2) = (EspMaxSimul - Incremento - 5) / 2
        Alturas(3) = AlturaGraf
        alturaMax = Alturas(CInt(NUDGraficasAct.Value))
        ' The stack starts 40 below AlturaGraf, just under the load area, which runs from y 10 to
        ' AlturaGraf+35.
        Dim Desplazamiento As Integer = AlturaGraf + 40

        For i = 1 To CInt(NUDGraficasAct.Value)
            With AreaGrafica(i)
                .Location = New Point(10, Desplazamiento + (i - 1) * (alturaMax + 5))
                .Width = X1
                .Height = alturaMax
                .Visible = True
            End With
        Next
        ' Recomputed only after the height is chosen, so the spacing matches the areas that were
        ' just resized.
        SeparacionY = CalculaSeparacion(alturaMax)
        ' Areas beyond the active count are hidden but keep their old size and position.
        For i = NUDGraficasAct.Value + 1 To 3
            AreaGrafica(i).Visible = False
        Next
    End Sub

    ''' <summary>
    ''' Positions the oscillator areas, shows their layers, then draws a background on each active
    ''' oscillator layer with that oscillator's CCenOsc and CExtOsc values.
    ''' </summary>
    Private Sub DibujarOsciladores()

        PosicionOsciladores(CInt(NUD.Value))
        ColocarOscilador(True)
        For i = 1 To CInt(NUD.Value)
            Dim ob As New FondoOscilador(CapaOscilador(i), CInt(NUDTamañoOscil.Value), CCenOsc(i), CExtOsc(i), 0, 0, 0)
        Next
    End Sub

    ''' <summary>
    ''' With TipoMenu 1, point arrays are built for all three responses, but only the first graficas
    ''' (1 to 3) are drawn. With TipoMenu 2, only the graph chosen by Tipograf is drawn. Any other
    ''' value draws nothing. Each GraficarSeñal is a discarded local, so only the work done by its
    ''' constructor counts.
    ''' </summary>
    Private Sub DibujoOnLine(ByVal Paso As Integer, ByVal TipoMenu As Integer, ByVal graficas As Integer, ByVal Tipograf As Integer)

        If TipoMenu = 1 Then
            ' The arrays sized by Paso are replaced by the arrays ArmarPuntos returns.
            Dim pun1(Paso) As PointF
            Dim pun2(Paso) As PointF
            Dim pun3(Paso) As PointF
            pun1 = ArmarPuntos(AreaGrafica(1), 0, R(1), Factor(1), FacEscalaHoriz, n)
            pun2 = ArmarPuntos(AreaGrafica(2), 0, R(2), Factor(2), FacEscalaHoriz, n)
            pun3 = ArmarPuntos(AreaGrafica(3), 0, R(3), Factor(3), FacEscalaHoriz, n)
            If graficas = 1 Then
                Dim ob1 As New GraficarSeñal(AreaGrafica(1), titulo(1), SeparacionX, SeparacionY, Factor(1), pun1, LapizGrafica(1), Grueso(1), BtmpGraf(1))
            ElseIf graficas = 2 Then
                Dim ob1 As New GraficarSeñal(AreaGrafica(1), titulo(1), SeparacionX, SeparacionY, Factor(1), pun1, LapizGrafica(1), Grueso(1), BtmpGraf(1))
                Dim ob2 As New GraficarSeñal(AreaGrafica(2), titulo(2), SeparacionX, SeparacionY, Factor(2), pun2, LapizGrafica(2), Grueso(2), BtmpGraf(2))
            ElseIf graficas = 3 Then
                Dim ob1 As New GraficarSeñal(AreaGrafica(1), titulo(1), SeparacionX, SeparacionY, Factor(1), pun1, LapizGrafica(1), Grueso(1), BtmpGraf(1))
                Dim ob2 As New GraficarSeñal(AreaGrafica(2), titulo(2), SeparacionX, SeparacionY, Factor(2), pun2, LapizGrafica(2), Grueso(2), BtmpGraf(2))
                Dim ob3 As New GraficarSeñal(AreaGrafica(3), titulo(3), SeparacionX, SeparacionY, Factor(3), pun3, LapizGrafica(3), Grueso(3), BtmpGraf(3))
            End If
        ElseIf TipoMenu = 2 Then

            Dim pun(Paso) As PointF
            If Tipograf = 1 Then
                pun = ArmarPuntos(AreaGrafica(1), 0, R(1), Factor(1), FacEscalaHoriz, n)
                Dim ob1 As New GraficarSeñal(AreaGrafica(1), titulo(1), SeparacionX, SeparacionY, Factor(1), pun, LapizGrafica(1), Grueso(1), BtmpGraf(1))
            ElseIf Tipograf = 2 Then
                pun = ArmarPuntos(AreaGrafica(2), 0, R(2), Factor(2), FacEscalaHoriz, n)
                Dim ob1 As New GraficarSeñal(AreaGrafica(2), titulo(2), SeparacionX, SeparacionY, Factor(2), pun, LapizGrafica(2), Grueso(2), BtmpGraf(2))
            ElseIf Tipograf = 3 Then
                pun = ArmarPuntos(AreaGrafica(3), 0, R(3), Factor(3), FacEscalaHoriz, n)
                Dim ob1 As New GraficarSeñal(AreaGrafica(3), titulo(3), SeparacionX, SeparacionY, Factor(3), pun, LapizGrafica(3), Grueso(3), BtmpGraf(3))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Draws each active response on its animation layer, using the vertical factors from
    ''' FactoresEscalaVertical or FactoresEscalaVerticalAnimacion. One of those must have run for at
    ''' least graficas graphs.
    ''' </summary>
    Private Sub ColocarGraficasEspectros(ByVal graficas As Integer)
        ' Jagged array indexed 1 to 3 to match the graph numbers; slot 0 is not used.
        Dim punAnima(3)() As PointF
        MatrisDatosRespuesta()
        For i = 1 To graficas
            ' Respuestas holds five types per graph number. For NumeroGrafica 2 and SelectedIndex
            ' 3 the index is 5*(2-1)+3+1 = 9.
            Rtemp(i) = Respuestas(5 * (NumeroGrafica(i).value - 1) + TiposGraficas(i).SelectedIndex + 1)
            punAnima(i) = ArmarPuntos(AreaGrafica(i), 0, Rtemp(i), FactoresEscalaVert(i), FacEscalaHoriz, maxpuntos)
        Next
        ' All point sets are built before any is drawn.
        For i = 1 To graficas
            Dim ob As New GraficarSeñal(CapaAnimacionSeñal(i), punAnima(i), LapizGrafica(i), Grueso(i))
        Next
    End Sub

    ''' <summary>
    ''' Needs AreaGrafica(0..3) to exist already. The axis layer for area k is ColeccionEjesGraf(k +
    ''' 1), the same offset the mouse handlers and PosicionCapasEjesSeñal use.
    ''' </summary>
    Private Sub CrearTodosPicturebox()
        AreaGrafica(0).Controls.Add(Capa2Carga)
        With Capa2Carga
            .BackColor = Color.Transparent
            .Visible = False
        End With
        For i = 1 To 3
            CapaAnimacionSeñal(i) = New PictureBox
            AreaGrafica(i).Controls.Add(CapaAnimacionSeñal(i))
            With CapaAnimacionSeñal(i)
                .BackColor = Color.Transparent
                .Visible = False
            End With
            AreaGrafica(i).Controls.Add(ColeccionEjesGraf(i + 1))
            ColeccionEjesGraf(i + 1).BackColor = Color.Transparent
            ColeccionEjesGraf(i + 1).Visible = False
        Next
    End Sub

    ''' <summary>
    ''' Adds one hidden, transparent spectrum-axis layer to each oscillator area, then builds the
    ''' spectrum menus.
    ''' </summary>
    Private Sub CreaPictureboxOsc()
        AreaOscilador(1).Controls.Add(CapaEjeEspectro1)
        With CapaEjeEspectro1
            .BackColor = Color.Transparent
            .Visible = False
        End With
        AreaOscilador(2).Controls.Add(CapaEjeEspectro2)
        With CapaEjeEspectro2
            .BackColor = System.Drawing.Color.Transparent
            .Visible = False
        End With
        AreaOscilador(3).Controls.Add(CapaEjeEspectro3)
        With CapaEjeEspectro3
            .BackColor = System.Drawing.Color.Transparent
            .Visible = False
        End With
        ColocaMenusEspectros()
    End Sub

    Private Sub CreaAreasGraficasRespuestas()
        ' Clearing Panel2 also removes oscillator areas added earlier, so ActivarAreasOsciladores
        ' has to run again after this.
        Panel2.Controls.Clear()
        ' Index 0 is the load area; indexes 1 to 3 are the response graphs.
        For i = 0 To 3
            AreaGrafica(i) = New PictureBox
            Panel2.Controls.Add(AreaGrafica(i))
        Next
        ActivarAreaGrafica = True
        DibujarAreaCarga()
        CrearTodosPicturebox()
    End Sub

    Private Sub DibujarAreaCarga()

        With AreaGrafica(0)
            .Location = New Point(10, 10)
            .Width = X1
            ' The load area is 25 pixels taller than one graph height.
            .Height = AlturaGraf + 25
        End With
        Dim ob As New GraficarSeñal(AreaGrafica(0), "Seleccione un tipo de Carga", SeparacionX, 18)
    End Sub

    ''' <summary>
    ''' Centers one, two or three 200-pixel oscillator areas on CentroX, in a row 20 pixels below
    ''' the graph stack.
    ''' </summary>
    Private Sub PosicionOsciladores(ByVal Oscil As Integer)
        Dim Mov As Integer
        Dim CentroX As Integer = X1 / 2 + 32
        Dim CentroY As Integer = AlturaGraf * 4 + 70

        If Oscil = 1 Then
            AreaOscilador(2).Visible = False
            AreaOscilador(3).Visible = False
            With AreaOscilador(1)
                ' A 200-wide area at CentroX-100 is centered on CentroX.
                .Location = New Point(CentroX - 100, CentroY)
            End With
        End If
        If Oscil = 2 Then
            AreaOscilador(2).Visible = True
            AreaOscilador(3).Visible = False
            With AreaOscilador(1)
                ' Two areas with a 40-pixel gap between them, centered on CentroX.
                .Location = New Point(CentroX - 220, CentroY)
            End With
            With AreaOscilador(2)
                .Location = New Point(CentroX + 20, CentroY)
            End With
        End If
        If Oscil = 3 Then
            ' Extra spread for three areas, capped at 40. With X1 = 700 the spread is (700-654)/2
            ' = 23, so the areas sit at CentroX-323, CentroX-100 and CentroX+123. A width under
            ' 654 makes the spread negative, which pulls the side areas inward.
            Mov = (X1 - 664 + 10) / 2
            If Mov > 40 Then
                Mov = 40
            End If
            CentroX = X1 / 2 + 32
            AreaOscilador(2).Visible = True
            AreaOscilador(3).Visible = True
            With AreaOscilador(1)
                .Location = New Point(CentroX - 300 - Mov, CentroY)
            End With
            With AreaOscilador(2)
                .Location = New Point(CentroX - 100, CentroY)
            End With
            With AreaOscilador(3)
                .Location = New Point(CentroX + 100 + Mov, CentroY)
            End With
        End If
        ' Labels are drawn for NUD.Value areas, whatever Oscil was passed.
        For i = 1 To CInt(NUD.Value)
            Dim Oscilador As New FondoOscilador(AreaOscilador(i), "Osc " & i, 12, 20)
        Next

    End Sub

    ''' <summary>
    ''' Creates the three oscillator areas at default positions, which PosicionOsciladores later
    ''' overrides. The layers are added in order: spectrum axes, oscillator layers, then Vbasal
    ''' layers, which become children of the oscillator layers.
    ''' </summary>
    Private Sub ActivarAreasOsciladores()

        For i = 1 To 3
            AreaOscilador(i) = New PictureBox
            With AreaOscilador(i)
                .Location = New Point(65 + (i - 1) * 200, 460)
                .Width = 200
                .Height = 200
            End With
            Panel2.Controls.Add(AreaOscilador(i))
        Next
        CreaPictureboxOsc()
        ColocarCapasOsciladores()
        ColocarCapasVbasal()
    End Sub

    Private Sub ColocarCapasOsciladores()

        For i = 1 To 3
            CapaOscilador(i) = New PictureBox
            AreaOscilador(i).Controls.Add(CapaOscilador(i))
            With CapaOscilador(i)
                .BackColor = Color.Transparent
                .Visible = True
                .Width = AreaOscilador(i).Width
                .Height = AreaOscilador(i).Height
            End With
        Next
    End Sub

    ''' <summary>
    ''' Shows or hides all three oscillator layers, whatever the current oscillator count.
    ''' </summary>
    Private Sub ColocarOscilador(ByVal visibles As Boolean)

        For i = 1 To 3
            CapaOscilador(i).Visible = visibles
        Next

    End Sub

    ''' <summary>
    ''' Redraws the background of all three graph areas into BtmpGraf and sizes each animation layer
    ''' to cover its whole area.
    ''' </summary>
    Private Sub PosiciónCapasAnimacionSeñal(ByVal visibles As Boolean, ByVal graficas As Integer)
        Dim ob As GraficarSeñal
        For i = 1 To 3
            ob = New GraficarSeñal(AreaGrafica(i), titulo(i), SeparacionX, SeparacionY, Factor(i), BtmpGraf(i))
            CapaAnimacionSeñal(i).Visible = visibles
            CapaAnimacionSeñal(i).Width = AreaGrafica(i).Width
            CapaAnimacionSeñal(i).Height = AreaGrafica(i).Height
        Next

    End Sub

    ''' <summary>
    ''' Draws an empty spectrum frame, labelled with its index, in each of the first graficas areas,
    ''' using BtmpEsp.
    ''' </summary>
    Private Sub VerEspectros(ByVal graficas As Integer)

        PosicionOsciladores(graficas)
        For i = 1 To graficas
            Dim Oscilador As New FondoEspectro(AreaOscilador(i), "Esp " & i, 12, 20, BtmpEsp(i))
        Next
    End Sub

    Private Sub DibujarEspectros(ByVal graficas As Integer, ByVal escala As Boolean)
        PosicionOsciladores(graficas)
        FactoresEscalaEspectros(graficas, escala)
        For i = 1 To graficas
            ' Er(i) is kept so DibujarEspectrosPorpasos can later draw the same points one segment
            ' at a time.
            Er(i) = ArmarPuntosEspectros(AreaOscilador(i), PuntosMax(NumeroGrafica(i).value)(TiposGraficas(i).SelectedIndex + 1), ListaPuntosEsp, FactEscalaVertEsp(i), FactEscalaHorizEsp, PuntosEsp)
            Dim Oscilador As New FondoEspectro(AreaOscilador(i), TiposGraficas(i).Text & " " & NumeroGrafica(i).Value, 12, 20, Er(i))
        Next
    End Sub

    ''' <summary>
    ''' Draws the segment from point m to point m+1 of each stored spectrum. m must be at most the
    ''' point count minus 2, and NUDGraficasAct.Value must not exceed the count last passed to
    ''' DibujarEspectros.
    ''' </summary>
    Private Sub DibujarEspectrosPorpasos(ByVal m As Integer)
        For i = 1 To NUDGraficasAct.Value
            Dim pas As New FondoEspectro(AreaOscilador(i), BtmpEsp(i), Er(i)(m).X, Er(i)(m).Y, Er(i)(m + 1).X, Er(i)(m + 1).Y)
        Next
    End Sub

    Private Sub ColocarCapasVbasal()
        For i = 1 To 3
            CapaVbasal(i) = New PictureBox
            ' Clearing first means a repeat call replaces the Vbasal layer rather than stacking a
            ' second one.
            CapaOscilador(i).Controls.Clear()
            CapaOscilador(i).Controls.Add(CapaVbasal(i))
            With CapaVbasal(i)
                .BackColor = Color.Transparent
                .Visible = False
                .Width = AreaOscilador(i).Width
                .Height = AreaOscilador(i).Height
            End With
        Next i
    End Sub

    ''' <summary>
    ''' Fits each graph's largest absolute response to half the area height minus 5 pixels. With
    ''' height 200 and a peak of 50, the factor is (100-5)/50 = 1.9. A zero peak gives factor 0, a
    ''' flat line.
    ''' </summary>
    Private Sub FactoresEscalaVertical(ByVal graficas As Integer)
        Dim altura As Double
        ReDim FactoresEscalaVert(graficas)
        For i = 1 To graficas
            altura = Math.Abs(RespMax(CInt(NumeroGrafica(i).value), CInt(TiposGraficas(i).SelectedIndex + 1)))
            If altura <> 0 Then
                FactoresEscalaVert(i) = ((AreaGrafica(i).Height / 2 - 5) / altura)
            Else
                FactoresEscalaVert(i) = 0
            End If

        Next
    End Sub

    ''' <summary>
    ''' Fits each spectrum's peak to the area height minus 40. The horizontal factor spreads
    ''' TFinal-Tinicial over the width of area 1.
    ''' </summary>
    Private Sub FactoresEscalaEspectros(ByVal Graficas As Integer, ByVal escala As Boolean)
        Dim altura As Double
        Dim Maxi As ValorMaxSeñal(Of Single, Calculadora)
        Dim Mini As ValorMaxSeñal(Of Single, Calculadora)
        ReDim FactEscalaVertEsp(Graficas)
        For i = 1 To Graficas
            altura = Math.Abs(MaxAmplitudEspectros(CInt(NumeroGrafica(i).value), CInt(TiposGraficas(i).SelectedIndex + 1)))
            If altura <> 0 Then
                FactEscalaVertEsp(i) = ((AreaOscilador(i).Height - 40) / altura)
            Else
                FactEscalaVertEsp(i) = 0
            End If
        Next
        ' For a common scale, zero factors are first set to the largest factor. Then every factor
        ' becomes the smallest one, so the spectrum with the tallest peak still fits and the
        ' others share its scale.
        If escala = True Then
            Mini = New ValorMaxSeñal(Of Single, Calculadora)(FactEscalaVertEsp)
            If Mini.ValorMinimo = 0 Then
                For i = 1 To Graficas
                    If FactEscalaVertEsp(i) = 0 Then
                        FactEscalaVertEsp(i) = Mini.ValorMaximo
                    End If
                Next
            End If
            Maxi = New ValorMaxSeñal(Of Single, Calculadora)(FactEscalaVertEsp)
            For i = 1 To Graficas
                FactEscalaVertEsp(i) = Maxi.ValorMinimo
            Next
        End If
        FactEscalaHorizEsp = AreaOscilador(1).Width / (TFinal - Tinicial)
    End Sub

    ''' <summary>
    ''' Sets the horizontal travel of the oscillators from HScrollBar1 in hundredths of the usable
    ''' half width. With width 200 and point size 10, the step is (100-5-5)/100 = 0.9 per unit, so
    ''' 50 units give 45 pixels. Each oscillator's factor is 45 divided by its absolute RespMax(i,
    ''' 1), and the smallest factor is used.
    ''' </summary>
    Private Sub FactorEscalaHorizontalOsciladores(ByVal Osciladores As Integer)
        Dim Contador As Integer
        Dim FactorXMinimo As Double
        Dim FacEscAux() As Single = New Single(Osciladores) {}
        Dim FacEscAuxiliar As Single
        Dim MitadPunto As Integer = NUDTamañoOscil.Value / 2
        Dim FacEscalaHorizOscilAuxiliar As Double = (AreaOscilador(1).Width / 2 - 5 - MitadPunto) / 100
        FactorXMinimo = FacEscalaHorizOscilAuxiliar * (HScrollBar1.Value)
        For i = 1 To Osciladores

            If RespMax(i, 1) <> 0 Then
                FacEscAux(i) = FactorXMinimo / Math.Abs(RespMax(i, 1))
            Else
                FacEscAux(i) = 0
                Contador = Contador + 1
            End If
        Next
        Dim Mini As New ValorMaxSeñal(Of Single, Calculadora)(FacEscAux)
        FactorEscalaHorizOscil = Mini.ValorMinimo

        FacEscAuxiliar = Mini.ValorMaximo
        ' When one or two oscillators have a zero response, their factors are set to the largest
        ' factor before the minimum is taken again.
        If Contador = 1 Or Contador = 2 Then

            For i = 1 To Osciladores
                If FacEscAux(i) = 0 Then
                    FacEscAux(i) = FacEscAuxiliar
                End If
            Next
            Dim Mini1 As New ValorMaxSeñal(Of Single, Calculadora)(FacEscAux)
            FactorEscalaHorizOscil = Mini1.ValorMinimo
        End If
    End Sub

    Private Sub FactoresEscalaVerticalAnimacion(ByVal graficas As Integer)

        ReDim FactoresEscalaVert(graficas)

        ' With MnMismaEscala checked, every graph is scaled by the largest amplitude of all
        ' graphs, stored in coleccion(0). Otherwise each graph is fitted to its own amplitude.
        ' Both branches use half the height minus 5.
        If MnMismaEscala.Checked = True Then
            Dim Maximo As ValorMaxSeñal(Of Single, Calculadora)
            Dim coleccion(graficas) As Single
            For i = 1 To graficas
                coleccion(i) = Math.Abs(MaxAmplitudEspectros(CInt(NumeroGrafica(i).value), CInt(TiposGraficas(i).SelectedIndex + 1)))
            Next
            Maximo = New ValorMaxSeñal(Of Single, Calculadora)(coleccion)
            coleccion(0) = Maximo.ValorMaximo
            For i = 1 To graficas
                If Math.Abs(coleccion(0)) <> 0 Then
                    FactoresEscalaVert(i) = ((AreaGrafica(i).Height / 2 - 5) / Math.Abs(coleccion(0)))
                Else
                    FactoresEscalaVert(i) = 0
                End If
            Next
        Else

            For i = 1 To graficas
                If Math.Abs(MaxAmplitudEspectros(CInt(NumeroGrafica(i).value), CInt(TiposGraficas(i).SelectedIndex + 1))) <> 0 Then
                    FactoresEscalaVert(i) = ((AreaGrafica(i).Height / 2 - 5) / Math.Abs(MaxAmplitudEspectros(CInt(NumeroGrafica(i).value), CInt(TiposGraficas(i).SelectedIndex + 1))))
                Else
                    FactoresEscalaVert(i) = 0
                End If
            Next

        End If

    End Sub

    Private Sub PictureBoxes_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Capa2PictureBox1.MouseMove, Capa2PictureBox2.MouseMove, Capa2PictureBox3.MouseMove, Capa2Carga.MouseMove
        ' Independent axes are handled under Case True, and linked axes under Case False.
        Select Case MnEjesInd.Checked
            Case False
                ' In linked mode the lines keep following the mouse unless graphs 1, 2 and 3 are
                ' all anchored. The load flag AnclarEjes(0) is not checked here.
                If Not AnclarEjes(1) Or Not AnclarEjes(2) Or Not AnclarEjes(3) Then
                    ColocarEjes(e.X, e.Y, CInt(NUDGraficasAct.Value))
                End If
            Case True
                If sender Is Capa2Carga Then
                    If Not AnclarEjes(0) Then
                        ColocarEjesCarga(e.X, e.Y)
                    End If
                Else
                    ' The sender is matched to its graph by ColeccionEjesGraf(j + 1). An anchored
                    ' graph and an updated graph both stop the search.
                    For j As Integer = 1 To 3
                        If sender Is ColeccionEjesGraf(j + 1) Then
                            If AnclarEjes(j) Then
                                Exit For
                            Else
                                ColocarEjesPorGrafica(e.X, e.Y, j, ColeccionEjesGraf(j + 1))
                            End If
                            Exit For
                        End If
                    Next

                End If
        End Select
    End Sub

    Private Sub Picturebox_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Capa2PictureBox1.Click, Capa2PictureBox2.Click, Capa2PictureBox3.Click, Capa2Carga.Click
        Select Case MnEjesInd.Checked
            Case False
                ' Linked mode flips all four anchors together, so they stay in step as long as
                ' they started equal.
                For i = 0 To 3
                    AnclarEjes(i) = Not AnclarEjes(i)
                Next i
                ColocarVBasal()
            Case True
                For i = 0 To 3
                    ' In independent mode, only the flag of the clicked layer is flipped, at index
                    ' i for ColeccionEjesGraf(i + 1).
                    If sender Is ColeccionEjesGraf(i + 1) Then
                        AnclarEjes(i) = Not AnclarEjes(i)
                        colocarVbasalIndependiente(i)
                        Exit For
                    End If
                Next
        End Select
    End Sub

    Private Sub ColocarEjesCarga(ByVal X As Integer, ByVal Y As Integer)
        Dim AlturaY As Single
        Dim PosX As Single
        ' Converts the layer X into a sample index. With FacEscalaHoriz 2 and X 101, PosX is 50.5,
        ' CInt reads sample 50, and the time shown is 50.5*deltaT. An X past the last sample gives
        ' an index outside the data.
        PosX = X / FacEscalaHoriz
        AlturaY = DatosGraficaSeñal(CInt(PosX))
        Dim LineaReferencia As New ClaseEjesReferencia(Capa2Carga, X, "= " & Format(AlturaY, "0.00 E00"), puntoCarga, "t = " & Format((PosX * deltaT), "0.00"), New Point(5, AreaGrafica(0).Height - 15))
        ' Stored so PosicionCapasEjesSeñal and the click handlers can restore the line where it
        ' was left.
        EjeX(0) = X
        EjeY(0) = Y
    End Sub

    Private Sub ColocarEjesPorGrafica(ByVal X As Integer, ByVal Y As Integer, ByVal Tipo As Integer, ByVal Pic As PictureBox)
        Dim AlturaY As Single
        Dim PosX As Single
        PosX = X / FacEscalaHoriz
        ' Reads the value from the response array R(Tipo) that DibujoOnLine plots, so Tipo must be
        ' 1 to 3.
        AlturaY = R(Tipo)(CInt(PosX))
        Dim LineaReferencia As New ClaseEjesReferencia(Pic, X, "= " & Format(AlturaY, "0.00 E00"), puntoXY, "t = " & Format((PosX * deltaT), "0.00"), puntoXYdown)
        EjeX(Tipo) = X
        EjeY(Tipo) = Y
    End Sub

    ''' <summary>
    ''' Shows or hides the layers of the reference lines over the load and the graphs, sized to the
    ''' graphs right of CoordX, and enables the options that work on them.
    ''' </summary>
    Private Sub PosicionCapasEjesSeñal(ByVal visibles As Boolean)
        ' Layer i covers area i-1 to the right of CoordX. Mouse X values on it are therefore
        ' measured from CoordX, not from the area's left edge.
        For i As Integer = 1 To ColeccionEjesGraf.Count
            With ColeccionEjesGraf(i)
                .Visible = visibles
                .Width = AreaGrafica(i - 1).Width - CoordX
                .Height = AreaGrafica(i - 1).Height
                .Location = New Point(CoordX, 0)
            End With
        Next
        MnMostrar.Checked = visibles
        MnEjesInd.Enabled = visibles
        MnRespmaximas.Enabled = visibles
        MnVBasal.Enabled = visibles
        If visibles Then
            ' The load's value follows its name; the graphs' values go to their top right corner.
            puntoCarga = TrasTitulo(NombreCarga)
            puntoXY = New Point(Capa2PictureBox1.Width - 90, 5)
            puntoXYdown = New Point(5, AreaGrafica(1).Height - 15)
            ' Restores the linked lines at the position last stored for graph 1.
            ColocarEjes(EjeX(1), EjeY(1), NUDGraficasAct.Value)
        End If
    End Sub

    ''' <summary>
    ''' Linked reference lines: the same instant on the load and on every active graph.
    ''' </summary>
    Private Sub ColocarEjes(ByVal X As Integer, ByVal Y As Integer, ByVal Graficas As Integer)
        ' The load line is placed first, then one line for each active graph, all at the same X.
        ColocarEjesCarga(X, Y)
        For i As Integer = 1 To Graficas
            ColocarEjesPorGrafica(X, Y, i, ColeccionEjesGraf(i + 1))
        Next
    End Sub

    ''' <summary>
    ''' Draws the load in its area, its largest magnitude 5 pixels from the edge, with its name and
    ''' duration.
    ''' </summary>
    Private Sub DibujaSeñalCarga(ByVal nombre As String)
        Dim FactorCarga As Double
        ' Refreshes AmplitudMaxCarga before the factor is computed.
        AmplitudMaximaCarga()
        ' With an area height of 125 and a peak of 10, the factor is ((125-20)/2-5)/10 = 4.75. A
        ' zero peak leaves the factor at 0, which draws a flat line.
        If AmplitudMaxCarga <> 0 Then FactorCarga = ((AreaGrafica(0).Height - 20) / 2 - 5) / Math.Abs(AmplitudMaxCarga)
        Dim Puntos() As PointF = ArmarPuntos(AreaGrafica(0), 10, DatosGraficaSeñal, FactorCarga, FacEscalaHoriz, maxpuntos)
        Dim Carga As New GraficarSeñal(AreaGrafica(0), nombre, SeparacionX, 18, Puntos, FactorCarga, Format(Duracion, "0.00"))
    End Sub

End Class
