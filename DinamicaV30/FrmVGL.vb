Option Strict Off
Option Explicit On
Imports Botones
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmVGL
#Region "variables de la aplicación "
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' This array is rectangular, unlike the jagged ones below. Every row has the same length, and
    ''' ReDim can only resize it as a whole; ReDim Preserve can change only the last dimension.
    ''' </summary>
    Dim P_Espectros(,) As Double

    ''' <summary>
    ''' Fields declared with plain Dim rather than WithEvents cannot use Handles clauses. Any event
    ''' of these objects has to be wired with AddHandler.
    ''' </summary>
    Dim FormLeerArchivo As FrmLeerArchivo
    Dim FormSenoide As FrmSenoide
    Dim FormTipoXhi As FrmTipoAmortiguamiento
    Dim ObjetoForm As FrmEspectroPiso
    Dim FormEspectros As FrmEspectros
    Dim FormCalcular As FrmCalculando
    ''' <summary>
    ''' Arrays declared without bounds stay Nothing until ReDim or assignment. Each array field here
    ''' must be sized before it is first indexed, or a NullReferenceException follows.
    ''' </summary>
    Dim AreaGrafica() As PictureBox
    Dim AreaOscilador As PictureBox

    Dim CapaVbasal As PictureBox
    Friend WithEvents CapaLineaReferenciaSeñal3 As System.Windows.Forms.PictureBox
    Friend WithEvents CapaLineaReferenciaSeñal4 As System.Windows.Forms.PictureBox
    Friend WithEvents CapaLineaReferenciaCarga As System.Windows.Forms.PictureBox
    Dim BtmpGraf() As Bitmap
    ''' <summary>
    ''' With no other Collection type in scope, this is the Visual Basic Collection, whose item
    ''' indexes start at 1, not 0.
    ''' </summary>
    Dim TiposGraficas As Collection
    Dim NumeroGrafica As Collection
    Dim ColeccionEjesGraf As Collection
    Dim ColeccionTipoCarga As Collection
    Dim Ctrl As Control

    'Arrays de calculos y respuestas
    Dim R()() As Double 'para archivo de datos
    Dim Rr()() As PointF
    Dim RespuestaModal()() As Double
    ''' <summary>
    ''' Jagged arrays are arrays of arrays. Each inner array is allocated separately, may differ in
    ''' length, and is Nothing until it is created itself.
    ''' </summary>
    Dim PuntosEspPiso()()() As Double
    Dim DatosEspectrosPiso() As Single
    Dim VectorPiso() As PointF
    Dim ListaPuntosEsp() As Single
    Dim GL As Integer
    Dim X1 As Integer 'posiciones INICIALES 
    Dim Y As Integer  'de las gráficas
    Dim AlturaGraf As Integer
    Dim Grueso() As Integer
    Dim tamañoM As Single ' incremento de longitud del resorte
    Dim SeparacionX As Single
    Dim SeparacionY As Double
    Dim Factor() As Double
    Dim FacEscalaVert() As Double 'Factor de Escala Vertical
    Dim FacEscalaHoriz As Double 'Factor de escala horizontal 
    Dim FactorEscala As Double 'Factor de escala original
    Dim UnicaEscala As Double 'Factor de escala en Modo Todas las gráficas misma Escala
    ''' <summary>
    ''' In a Dim list, a name without its own As clause takes the type of the next one given, so
    ''' both of these are Single.
    ''' </summary>
    Dim FEH, FEV As Single
    Dim RespMaxModos() As Double

    'COORDENADAS de las ventanas de graficación (Puntos: EjeY,EjeX,PuntoXYDown,PuntoCArga)    
    Dim EjeX As Single
    Dim EjeY As Single
    Dim puntoXYdown As Point
    Dim puntoCarga As Point
    Dim puntoXY As Point

    'Propiedades de la CARGA VIBRATORIA 
    Dim AmplitudMaxCarga As Double
    Dim Duracion As Single
    Dim maxpuntos As Integer
    Dim DatosGraficaSeñal() As Double
    Dim deltaT As Single
    Dim Alfa As Single
    Dim Beta As Single
    Dim MasaIndex As Integer
    ''' <summary>
    ''' Both names are Integer, for the same reason.
    ''' </summary>
    Dim Xpiso, Ypiso As Integer
    Dim NombreCarga As String

    'CARACTERISTICAS Y HERRAMIENTAS PARA GRAFICAR
    Dim titulo() As String 'Texto del título de gráfica señal
    Dim TituloModos() As String 'Texto del Modo Y valor del MODO
    Dim LapizGrafica() As Color 'color del lápiz para trazar las señales
    ''' <summary>
    ''' Boolean fields start as False and numeric fields start at 0 when the form is created, so
    ''' every flag here is off until code sets it.
    ''' </summary>
    Dim MismaEscala As Boolean
    Dim ActivarAreaGrafica As Boolean
    Dim Activar As Boolean
    Dim ActivarMismEscala As Boolean
    Dim OnPLay As Boolean
    Dim Pausa As Boolean
    Dim CalcularSx As Boolean
    Dim Comenzar As Boolean
    Dim ProcesoCalculado As Boolean
    Dim AnclarEjes() As Boolean
    Dim Coef As Boolean
    Dim Flecha As String
    Dim AceptarEspectros As Boolean
    Dim VerEspectros As Boolean
    ''' <summary>
    ''' These fields keep their values between calls. They are shared by every method and timer
    ''' handler of the form, so a value set in one handler is still there when another runs.
    ''' </summary>
    Dim n As Integer
    Dim m As Integer 'Dimensión de orden 
    Dim i As Integer
    Dim z As Integer
    Dim p As Integer
    Dim q As Integer
    Dim q1 As Integer

    'Instanciación de Objetos
    Dim ObjetoData As ClaseValidacion
#End Region

#Region " Código generado por el Diseñador de Windows Forms "

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Creates the dialogs, the drawing layers, the collections and the arrays of the load and up
    ''' to four graphs, with their initial colours, sizes, numbering and counters.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        FormLeerArchivo = New FrmLeerArchivo
        FormSenoide = New FrmSenoide
        FormTipoXhi = New FrmTipoAmortiguamiento
        FormEspectros = New FrmEspectros

        ReDim AreaGrafica(4), BtmpGraf(4), R(4), Rr(4), Factor(4), titulo(4), AnclarEjes(4)
        AreaOscilador = New PictureBox
        CapaOscilador = New PictureBox
        CapaVbasal = New PictureBox
        CapaLineaReferenciaSeñal1 = New PictureBox
        CapaLineaReferenciaSeñal2 = New PictureBox
        CapaLineaReferenciaSeñal3 = New PictureBox
        CapaLineaReferenciaSeñal4 = New PictureBox
        CapaLineaReferenciaCarga = New PictureBox

        TiposGraficas = New Collection
        NumeroGrafica = New Collection
        ColeccionEjesGraf = New Collection
        ColeccionTipoCarga = New Collection

        Grueso = New Integer() {1, 1, 1, 1, 1}
        LapizGrafica = New Color() {Color.Blue, Color.Blue, Color.DarkGreen, Color.DarkRed, Color.DarkViolet}

        X1 = 540
        Y = 635
        SeparacionX = 50
        ' The arrow shown at first, FlechaDown2, stands for this numbering.
        Flecha = "Arriba"
        EjeX = -1
        VerEspectros = True
        n = 1
        m = 1
        p = 1
        q1 = 1

        AddHandler Load, AddressOf FrmVGL_Load
        AddHandler FormClosing, AddressOf FrmVGL_FormClosing
    End Sub

#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even when disposing the designer components
        ' throws, so the form's window handle is still released.
        Try
            ' Components are disposed only on an explicit Dispose. When disposing is False the
            ' call comes from the finalizer, and other managed objects must not be touched there.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
