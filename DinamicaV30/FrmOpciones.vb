' A settings dialog for pen color, line thickness and grid spacing. The constructor stores the
' caller's values in fields, and Load copies them into the controls. While the user edits, the
' fields stay in sync and a sample line is redrawn. Accept or Cancel sets a flag and closes the
' form, and the caller then reads AceptarCambios and the getters.
Imports System.Drawing.Drawing2D
Public Class FrmOpciones
    Dim Grosor As Integer
    Dim Duracion As Single
    Dim ColorLapiz As Color
    Dim SeparacionX As Integer
    ''' <summary>
    ''' Stays False unless BtnAceptar is clicked, so closing the window any other way reads as a
    ''' cancel.
    ''' </summary>
    Dim Aceptar As Boolean

    Public Sub New(ByVal Lapiz As Color, ByVal Grosor As Integer, ByVal Duracion As Single, ByVal SepMalla As Integer)
        ' Llamada necesaria al inicializador de componentes.
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.Grosor = Grosor
        ColorLapiz = Lapiz
        Me.Duracion = Duracion
        SeparacionX = SepMalla
    End Sub

    Public Function AceptarCambios() As Boolean
        Return Aceptar
    End Function

    Public Function ObtenerColorLapiz() As Color
        Return ColorLapiz
    End Function

    Public Function ObtenerGrosor() As Integer
        Return Grosor
    End Function

    Public Function ObtenerSepMalla() As Integer
        ' Unlike the other getters, this reads the spinner directly, so SeparacionX is only its
        ' starting value.
        Return CInt(NUDSeparacionX.Value)
    End Function

    Private Sub FrmOpciones_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The spacing is capped at the whole part of Duracion, e.g. 7.8 gives a maximum of 7. A
        ' zero or negative duration pins both the maximum and the value to 0.
        Dim Dur As Decimal = Decimal.Truncate(Duracion)

        If Dur <= 0 Then
            NUDSeparacionX.Maximum = 0
            NUDSeparacionX.Value = 0
        Else
            NUDSeparacionX.Maximum = Dur
            NUDSeparacionX.Value = SeparacionX
        End If
        NUDGrueso.Value = Grosor

        pic1.BackColor = ColorLapiz
        DibujaLinea(CInt(NUDGrueso.Value))
    End Sub

    ''' <summary>
    ''' Replaces pic2's image with a fresh bitmap holding one horizontal line through the middle,
    ''' e.g. a height of 41 gives y = CInt(20.5) = 20 under banker's rounding.
    ''' </summary>
    Private Sub DibujaLinea(ByVal G As Integer)
        'linea de prueba
        Dim Bmp As New Bitmap(pic2.Width, pic2.Height)
        Dim G2D As Graphics = pic2.CreateGraphics
        Dim pluma As New Pen(ColorLapiz, G)

        ' The sample line shown before is only kept in pic2.
        If pic2.Image IsNot Nothing Then pic2.Image.Dispose()
        pic2.Image = Bmp
        G2D.Dispose()
        G2D = Graphics.FromImage(Bmp)

        G2D.DrawLine(pluma, 0, CInt(pic2.Height / 2), pic2.Width, CInt(pic2.Height / 2))
        G2D.Dispose()
        pluma.Dispose()
    End Sub

    Private Sub NUDGrueso_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDGrueso.ValueChanged
        DibujaLinea(CInt(NUDGrueso.Value))
        ' Keeps Grosor matching the spinner so ObtenerGrosor returns the latest thickness.
        Grosor = CInt(NUDGrueso.Value)
    End Sub

    Private Sub pic1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pic1.Click
        If ColorDialog1.ShowDialog = DialogResult.OK Then
            pic1.BackColor = ColorDialog1.Color
            ColorLapiz = pic1.BackColor
        End If

        ' Redraws even when the color dialog is cancelled; the line then keeps its current color.
        DibujaLinea(CInt(NUDGrueso.Value))
    End Sub

    Private Sub BtnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click
        Aceptar = True
        Close()
    End Sub

    Private Sub BtnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click
        Aceptar = False
        Close()
    End Sub

End Class
