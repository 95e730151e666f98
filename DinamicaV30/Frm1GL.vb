' Declares the controls and the shared state of the Frm1GL window, and sets that state up before
' the window is shown. The constructor first builds the designer controls. It then creates three
' helper dialogs, the picture-box layers, five collections and the per-graph arrays, and finally
' fixes layout numbers and counters. Most per-graph arrays get four slots, indexes 0 to 3, and the
' colour arrays leave slot 0 empty, so slots 1 to 3 carry the per-graph colours. Load and
' FormClosing are wired by AddHandler in the constructor, and Dispose releases the designer
' component container.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm1GL
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EjesDeReferenciaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnMostrar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnEjesInd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnRespmaximas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMenuEspectros As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MismaEscalaToolStripMenuEspectros As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatosDeRespuestaToolStripMenuEspectros As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MostrarMáximosValoresToolStripMenuEspectros As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TutorialToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnAyuda As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnPantalla As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnAcercade As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents MnVBasal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnDefinirK As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HScrollBar2 As System.Windows.Forms.HScrollBar
    Friend WithEvents MnBaseDatosCombo As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents MnVerRegistros As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnAjustar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnTamañoOrig As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnCerrar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Lbvelocidad As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

#Region "Variables"
    'Variables Datos externos
    Dim P_Espectros(,) As Double

    ''' <summary>
    ''' These three dialogs are created once in the constructor, so each field holds the same
    ''' instance from construction onward.
    ''' </summary>
    Private FormLeerArchivo As FrmLeerArchivo
    Private FormSenoide As FrmSenoide
    Private FormEspectros As FrmEspectros

    'Variables PictureBoxes
    Private AreaGrafica() As PictureBox
    Private AreaOscilador() As PictureBox
    Private CapaOscilador() As PictureBox
    Private CapaAnimacionSeñal() As PictureBox
    Private CapaAnimacionEspectro() As PictureBox
    Private CapaVbasal() As PictureBox
    ''' <summary>
    ''' Declared WithEvents so that any Handles clause on these picture boxes is attached when the
    ''' constructor assigns a new PictureBox to the field; assigning another instance later moves
    ''' those handlers to the new object.
    ''' </summary>
    Private WithEvents Capa2PictureBox1 As PictureBox
    Private WithEvents Capa2PictureBox2 As PictureBox
    Private WithEvents Capa2PictureBox3 As PictureBox
    Private WithEvents Capa2Carga As PictureBox
    Private WithEvents CapaEjeEspectro1 As PictureBox
    Private WithEvents CapaEjeEspectro2 As PictureBox
    Private WithEvents CapaEjeEspectro3 As PictureBox

    'Variables bitmaps
    Private BtmpGraf() As Bitmap
    Private BtmpOsc() As Bitmap
    Private BtmpEsp() As Bitmap

    'Variables Colecciones
    Private TiposGraficas As Collection
    ''' <summary>
    ''' Visual Basic Collection objects are indexed from 1, not 0.
    ''' </summary>
    Private NumeroGrafica As Collection
    Private ColeccionEjesEsp As Collection
    Private ColeccionEjesGraf As Collection
    Private ColeccionTipoCarga As Collection

    Dim Ctrl As Control
    Private MaxAmplitudEspectros(,) As Double
    Private RespMax(,) As Double
    Private Grueso() As Integer
    Private Factor() As Single
    ''' <summary>
    ''' Jagged arrays: the constructor only sizes the outer array to four slots, and each inner
    ''' array stays Nothing until assigned, so indexing R(k)(j) before that raises a
    ''' NullReferenceException.
    ''' </summary>
    Private R()() As Double
    Private RD()() As Double
    Private Rr()() As PointF
    Private Er()() As PointF
    Private puntoXY As Point

    'Variables FactoresEscala
    Private FactoresEscalaVert() As Single
    Private FactoresEscalaAnim() As Single
    Private FactEscalaVertEsp() As Single
    Private Rtemp()() As Double
    Private PosFEV() As Integer
    Private FEV(,) As Single

    'Posicion eje X espectros
    Private XejesEspectros() As Integer

    'Variables de maximas amplitudes
    Private AmplitudMaxCarga As Double
    Private Fs1() As Double
    Private Fs2() As Double
    Private Fs3() As Double

    'Otras Variables
    Private maxpuntos As Integer
    Private DatosGraficaSeñal() As Double
    Private deltaT As Single
    Private SeparacionX As Single
    Private SeparacionY As Double
    Private FactorEscalaHorizOscil As Double
    Private FacEscalaHoriz As Double
    Private FactEscalaHorizEsp As Single
    Private UnicaEscala As Single
    Private EjeX() As Single
    Private EjeY() As Single
    Private puntoXYdown As Point
    Private puntoCarga As Point
    Private PuntoAcel As Single
    Private GrafFv As Integer
    Private NumFv() As Integer
    Private Duracion As Single
    Private Tinicial As Single
    Private TFinal As Single
    Private IntervaloT As Single
    Private PuntosEsp As Integer
    Private NumEspectros As Integer
    Private ListaPuntosEsp As Single()
    Private NumOscil As Integer
    Private X1 As Integer
    Private Y As Integer
    Private AlturaGraf As Integer
    Private NombreCarga As String
    Private titulo() As String
    Private LapizGrafica() As Color
    Private CCenOsc() As Color
    Private CExtOsc() As Color

    'Booleano de Inicialización
    Private ActivarAreaGrafica As Boolean
    ''' <summary>
    ''' None of these flags is set in the constructor, so all of them start False; the AnclarEjes
    ''' arrays sized there also hold False in every slot.
    ''' </summary>
    Private Activar As Boolean
    Private Pausa As Boolean
    Private Comenzar As Boolean
    Private CalcularSx As Boolean
    Private OnPLay As Boolean
    Private OnPlayEsp As Boolean
    Private ActivarEspectros As Boolean
    Private EspectrosOnline As Boolean
    Private AceptarEspectros As Boolean
    Private FinCalculoEspectro As Boolean
    Private MismaEscala As Boolean
    Private ActivarMismaEscala As Boolean
    Private RunPlay As Boolean
    Private AnclarEjes() As Boolean
    Private AnclarEjesEspectros() As Boolean

    'Inicialización de Contadores
    Private n As Integer
    ''' <summary>
    ''' n, m and p are set to 1 in the constructor, while i keeps its default of 0.
    ''' </summary>
    Private m As Integer
    Private i As Integer
    Private p As Integer

    'Globales
    Private ObjetoData As ClaseValidacion

#End Region

    ''' <summary>
    ''' Creates the dialogs, the drawing layers, the collections and the arrays of up to three
    ''' oscillators and graphs, with their initial colours, sizes and counters.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' The dialogs are built after InitializeComponent, so the form's own controls already
        ' exist when they are created.
        FormLeerArchivo = New FrmLeerArchivo
        FormSenoide = New FrmSenoide
        FormEspectros = New FrmEspectros

        ' ReDim with upper bound 3 gives indexes 0 to 3, four elements each, and every element is
        ' Nothing until a picture box or bitmap is assigned.
        ReDim AreaGrafica(3), AreaOscilador(3), CapaOscilador(3), CapaAnimacionSeñal(3), CapaVbasal(3), BtmpGraf(3), BtmpEsp(3)
        Capa2PictureBox1 = New PictureBox
        Capa2PictureBox2 = New PictureBox
        Capa2PictureBox3 = New PictureBox
        Capa2Carga = New PictureBox
        CapaEjeEspectro1 = New PictureBox
        CapaEjeEspectro2 = New PictureBox
        CapaEjeEspectro3 = New PictureBox

        TiposGraficas = New Collection
        NumeroGrafica = New Collection
        ColeccionEjesEsp = New Collection
        ColeccionEjesGraf = New Collection
        ColeccionTipoCarga = New Collection

        ' Same upper bound 3 for the data, axis and label arrays; numeric elements start at 0, and
        ' the strings and inner arrays start as Nothing.
        ReDim R(3), RD(3), Rr(3), Er(3), Rtemp(3), Factor(3), titulo(3), EjeX(3), EjeY(3), NumFv(3), XejesEspectros(3)
        ReDim AnclarEjes(3), AnclarEjesEspectros(3)
        ' The explicit four-element initialisers match the four slots that ReDim(3) gives the
        ' other per-graph arrays.
        Grueso = New Integer() {1, 1, 1, 1}
        LapizGrafica = New Color() {Color.Blue, Color.Blue, Color.DarkGreen, Color.DarkRed}
        ' Slot 0 is Color.Empty in both oscillator colour arrays, so only slots 1 to 3 carry real
        ' fill and outline colours.
        CCenOsc = New Color() {Color.Empty, Color.LightGreen, Color.LightSkyBlue, Color.LightSalmon}
        CExtOsc = New Color() {Color.Empty, Color.DarkGreen, Color.DarkBlue, Color.DarkRed}

        X1 = 670
        Y = 660
        ' With Y = 660 this gives (660 - 280) / 4 = 95. The / operator divides as Double and the
        ' result is converted to Integer, which would round, to the even neighbour on a .5 tie, if
        ' Y left a remainder.
        AlturaGraf = (Y - 280) / 4
        SeparacionX = 50
        ' NUD is read only after InitializeComponent has run; its Decimal Value is converted
        ' implicitly to Integer, so a fractional value would be rounded.
        NumOscil = NUD.Value
        n = 1
        m = 1
        p = 1

        ' Handlers are attached here rather than by Handles clauses, and attaching them again
        ' elsewhere would make each event run its handler twice.
        AddHandler Load, AddressOf Frm1GL_Load
        AddHandler FormClosing, AddressOf Frm1GL_FormClosing
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Form disposal runs even if releasing the
        ' components throws.
        Try
            ' Components are released only on an explicit Dispose call, where disposing is True,
            ' not on the finalizer path, and only if the container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
