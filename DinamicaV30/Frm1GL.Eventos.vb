' Event handlers for the form that rebuild and redraw the oscillator, response and spectrum
' displays when it loads, closes or a control changes. Most handlers do nothing while the shared
' flag Activar is false. Load builds the control arrays, graphic areas and data once, unless
' ActivarAreaGrafica is already set. Edits to NUD, the grid cells or the graph selectors lead to
' recalculation, and then to redrawing in a fixed order.
Imports Botones
Imports System.Drawing.Text
Imports System.Data.OleDb
Imports MaxValorSeñal
Imports System.Drawing.Drawing2D

Partial Public Class Frm1GL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Permite que se termine completamente el proceso.
    ''' </summary>
    Private Sub Frm1GL_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)

        ' Clearing AceptarEspectros and setting Cerrar1gl leaves flags for other code to read, and
        ' then grid validation is stopped.
        AceptarEspectros = False
        Cerrar1gl = True
        ObjetoData.DetenerValidacionDataGrid()

    End Sub

    Private Sub Frm1GL_Load(ByVal sender As Object, ByVal e As EventArgs)

        ' The validation object is created only on the first load and reused after that.
        If ObjetoData Is Nothing Then ObjetoData = New ClaseValidacion(DataGrid2, False, False)

        ' Setup runs in this order: control matrix, graphic areas, oscillator areas, database,
        ' then data display.
        If Not ActivarAreaGrafica Then

            CreaMatrisControles()
            CreaAreasGraficasRespuestas()
            ActivarAreasOsciladores()
            CargarBaseDatos()
            mostrarDatos(False)

            MnMenu.Visible = False

            ' Each of the three graph selectors starts on a different index (0, 1 and 2).
            CbGrafica1.SelectedIndex = 0
            CbGrafica2.SelectedIndex = 1
            CbGrafica3.SelectedIndex = 2

        End If

    End Sub

    Private Sub NUD_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NUD.ValueChanged

        If Activar Then

            NumOscil = NUD.Value
            EstableceNumOscil()
            ' NumOscil and its dependent data are always updated, even when drawing is skipped.
            If Not AceptarEspectros Then DibujarOsciladores() 'No dibuja si cambiamos en el NUD en espectro
            mostrarDatos(False)

        End If

    End Sub

    Private Sub NUDTamañoOscil_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDTamañoOscil.ValueChanged

        If Activar Then
            DibujarOsciladores()
        End If

    End Sub

    Private Sub DataGrid2_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid2.CellValueChanged

        If Activar Then
            If Not EspectrosOnline Then
                ' The new cell text is converted with CSng. Data reload, response recalculation
                ' and mass recalculation run only when ValidarTyXhi accepts it, and none of them
                ' run while EspectrosOnline is set.
                If ValidarTyXhi(e.ColumnIndex, e.RowIndex, CSng(sender.CurrentCell.FormattedValue)) Then
                    cargardatos()
                    DatosPreliminaresRespuesta(NUDGraficasAct.Value, False)
                    CalcularMasa(K1GL, NUD.Value)
                End If
            End If
        End If

    End Sub

    Private Sub HScrollBar1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar1.Scroll


        Dim t As Integer = NUDTamañoOscil.Value
        ' The current oscillator size and scroll position are passed with the index 1 layer and
        ' centre values.
        Dim FondoOscilador As New FondoOscilador(CapaOscilador(1), 12, 20, t, CCenOsc(1), CExtOsc(1), HScrollBar1.Value)


    End Sub

    Private Sub GpBAnimacionOsc_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GpBAnimacionOsc.MouseMove
        ' Moving over the group box clears the highlight on all three playback buttons.
        BotonPlay1.QuitarResaltado()
        BotonPausa1.QuitarResaltado()
        BotonStop1.QuitarResaltado()
    End Sub

    Private Sub GBEspectros_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GBEspectros.MouseMove
        BotonPlay2.QuitarResaltado()
        BotonPausa2.QuitarResaltado()
        BotonStop2.QuitarResaltado()
    End Sub

    Private Sub NUDEspectros_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDespectros.ValueChanged

        ' Changing NUDGraficasAct here fires Presionar through its ValueChanged handler.
        If AceptarEspectros Then NUDGraficasAct.Value = NUDespectros.Value

    End Sub

    Private Sub Presionar(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbGrafica1.SelectedIndexChanged, _
    CbGrafica2.SelectedIndexChanged, CbGrafica3.SelectedIndexChanged, NUDGrafica1.ValueChanged, NUDGrafica2.ValueChanged, NUDGrafica3.ValueChanged, NUDGraficasAct.ValueChanged

        If Activar Then
            ActivarMismaEscalaGraficas()

            For i = 1 To 3
                ' Each graph number is clamped to NumOscil; for example, with NumOscil = 3 a graph
                ' set to 5 becomes 3.
                If NumOscil < NumeroGrafica(i).value Then NumeroGrafica(i).value = NumOscil
            Next
            DatosPreliminaresRespuesta(NUDGraficasAct.Value, False)
            PosicionCapasEjesSeñal(MnMostrar.Checked)
            FactorEscalaHorizontalOsciladores(NUD.Value)
            ColocarVBasal()
            If OnPLay Then DibujoOnLine(n, 1, NUDGraficasAct.Value, 0)

            ' Spectra are redrawn only after their calculation has finished. Setting NUDespectros
            ' fires its handler, which writes the same value back, so no further change event
            ' follows.
            If FinCalculoEspectro Then
                RevisionMismaEscalaEspectros(NUDGraficasAct.Value)
                NUDespectros.Value = NUDGraficasAct.Value
                DibujarEspectros(NUDGraficasAct.Value, MismaEscalaToolStripMenuEspectros.Checked) 'Volvemos a dibujar en los espectros
                PosicionCapasEjesEspectros(True, NUDGraficasAct.Value) 'Se reubican los valores al cambiar de valor del Nud
            End If

        End If

    End Sub

    Private Sub MnVBasal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnVBasal.Click
        ' The check state is toggled first so that ColocarVBasal reads the new state.
        MnVBasal.Checked = Not MnVBasal.Checked
        ColocarVBasal()
    End Sub

End Class
