Public Class FrmSenoide
    Private Amplitud As Double
    Private i As Integer
    Private Dt As Single
    Private DatosSeñal() As Double
    Private maxPp As Integer
    Private Ctrl As Control

    ''' <summary>
    ''' Holds the three boxes that get the validator with the unsigned sample text; it is cleared on
    ''' each load so repeated showings don't add them twice.
    ''' </summary>
    Private TextBox As New Collection
    Private ArchivoEncontrado As Boolean
    Private ObjetoTextBox As ClaseValidacion
    Public Function OpcionArchivo() As Boolean
        Return ArchivoEncontrado
    End Function
    Public Function NumeroPuntos() As Integer
        Return maxPp
    End Function
    Public Function DeltaT() As Single
        Return Dt
    End Function
    Public Function Señal() As Double()
        Return DatosSeñal
    End Function

    Private Sub FrmSenoide_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reset on every showing, so closing by the title bar reports no signal.
        ArchivoEncontrado = False
        TextBox.Clear()
        TextBox.Add(TbDeltaT) : TextBox.Add(TbDuracion) : TextBox.Add(TbPeriodo)
        Dim Validacion As ClaseValidacion
        ' Validators are attached only once per form instance, since ObjetoTextBox stays set after
        ' the first load.
        If ObjetoTextBox Is Nothing Then
            ObjetoTextBox = New ClaseValidacion(TbAmplitud, "-0.123456789")
            For Each Ctrl In TextBox
                Validacion = New ClaseValidacion(Ctrl, "0.123456789")
            Next
        End If
    End Sub

    Private Sub BtnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click
        calculos()
        ' When calculos rejects the input, the form stays open after its message so the values can
        ' be corrected.
        If ArchivoEncontrado Then Me.Close()
    End Sub
    Private Sub BtnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click
        ArchivoEncontrado = False
        Me.Close()
    End Sub

    Private Sub calculos()
        Dim w As Double
        If (CDec(TbDeltaT.Text) = 0 Or CDec(TbPeriodo.Text) = 0 Or CDec(TbAmplitud.Text) = 0) Then
            ArchivoEncontrado = False
            MsgBox("Ninguno de los datos puede ser menor o igual a CERO", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, version)
        Else
            ' Point count is duration over step, converted to Integer; for example 10 / 0.01 gives
            ' 1000. A zero duration gives 0 and is rejected below.
            maxPp = CDec(TbDuracion.Text) / CDec(TbDeltaT.Text)
            If (maxPp <= 49 Or maxPp > 12000) Then
                ArchivoEncontrado = False
                MsgBox("Número de puntos: " & maxPp & vbNewLine & "La señal debe tener como mínimo 50 puntos y " & vbNewLine & "como máximo 12000 puntos", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, version)
            Else
                Dt = TbDeltaT.Text
                w = 2 * pi / TbPeriodo.Text
                ' Index 0 stays unused; sample i holds the value at time (i - 1) * Dt, so index 1
                ' is time zero.
                ReDim DatosSeñal(0 To maxPp)
                DatosSeñal(1) = Math.Sin(0 * Dt * w) * TbAmplitud.Text
                ' With Dt 0.01 and period 1, w is 2π and sample 26 falls at t 0.25, giving the
                ' full amplitude.
                For i = 2 To maxPp
                    DatosSeñal(i) = (Math.Sin((i - 1) * Dt * w)) * TbAmplitud.Text
                Next
                ' This is the only place the flag read by OpcionArchivo turns true; the point
                ' count, step and signal come from a completed calculation only once it is set.
                ArchivoEncontrado = True
            End If
        End If
    End Sub
End Class
