''' <summary>
''' Values shared by the forms and the calculation modules, and the routines that turn them into
''' drawings. Arrays are used from index 1, as everywhere in the program.
''' </summary>
Module ModuloGeneral

    'Generales
    Public pi As Double = Math.PI
    Public version As String = "Dinámica Versión 3.1 "
    ''' <summary>
    ''' Left margin of every graph, where the values of the grid lines are written.
    ''' </summary>
    Public CoordX As Integer = 53
    Public PathRegistros As String
    ''' <summary>
    ''' True while no window of that kind is open, so the main menu may open one.
    ''' </summary>
    Public Cerrar1gl As Boolean = True
    Public CerrarVgl As Boolean = True

    'Registros y lectura de archivos
    Public HojaBD As Integer
    Public ColumnasDatos As Integer
    Public FileNameDatos As String
    Public LecturaValores()() As Double
    Public Etiqueta As String
    Public ContadorEspectros As Integer

    'Osciladores de 1 GL: T, Xhi, Xo, Vo por oscilador
    Public Propiedades(,) As Double = {{0, 0, 0, 0, 0}, {0, 1, 0.05, 0, 0}, {0, 2, 0.05, 0, 0}, {0, 3, 0.05, 0, 0}}
    Public K1GL() As Single = {0, 1, 1, 1}
    Public M1GL(3) As Single
    Public Constantes1GL(,) As Double
    ''' <summary>
    ''' Five series per oscillator: X, V, relative A, absolute A and base shear.
    ''' </summary>
    Public Respuestas As New Collection
    Public RX1(), RX2(), RX3() As Double
    Public RV1(), RV2(), RV3() As Double
    Public RAr1(), RAr2(), RAr3() As Double
    Public RAa1(), RAa2(), RAa3() As Double
    Public D1gl(), V1gl(), Ar1gl(), Aa1gl() As Double
    ''' <summary>
    ''' Spectrum group, type 1 to 4, period point.
    ''' </summary>
    Public PuntosMax()()() As Double

    'Oscilador de varios GL
    Public NGL As Integer
    Public NMS As Integer
    Public NP As Integer
    ''' <summary>
    ''' M, K, Xhi, J, X0, V0 por nivel.
    ''' </summary>
    Public PropiedadesVGL(,) As Double
    Public Rigidez() As Double
    Public MasaVGL(,) As Double
    Public KVGL(,) As Double
    Public XhiVGL() As Double
    Public Vj(,) As Double
    Public XoVGL(,) As Double
    Public VoVGL(,) As Double
    Public Fi(,) As Double
    Public FP(,) As Double
    Public qXo(,) As Double
    Public qVo(,) As Double
    Public Tvgl() As Double
    Public OmegasVGL() As Double
    Public Omegas2VGL() As Double
    Public auxD()(), auxV()(), auxAr()(), auxAa()() As Double
    Public ConstantesVGL(,) As Double
    Public Dvgl()(), Vvgl()(), Arvgl()(), Aavgl()() As Double
    Public FuerzasV()() As Double
    ''' <summary>
    ''' Quantity 1 to 5 (X, V, relative A, absolute A, storey shear), then level, then point.
    ''' </summary>
    Public RespuestaVGL(5)()() As Double
    Public RespMaxVGL(5)() As Double

    ''' <summary>
    ''' Points 0 to Puntos of a series in the pixels of pic: point j is at CoordX + j * FEH, with the
    ''' zero of the series Desplazamiento pixels below the middle of the picture.
    ''' </summary>
    Public Function ArmarPuntos(ByVal pic As PictureBox, ByVal Desplazamiento As Integer, ByVal Datos() As Double, _
                                ByVal FEV As Double, ByVal FEH As Double, ByVal Puntos As Integer) As PointF()
        Dim Resultado(Puntos) As PointF
        For j As Integer = 0 To Puntos
            Resultado(j) = New PointF(CSng(CoordX + j * FEH), CSng(pic.Height / 2 + Desplazamiento - Datos(j) * FEV))
        Next
        Return Resultado
    End Function

    ''' <summary>
    ''' Points 1 to Puntos of a spectrum over its periods, from the left edge and 10 pixels above the
    ''' bottom of pic. Point 0 repeats point 1, so the curve starts there.
    ''' </summary>
    Public Function ArmarPuntosEspectros(ByVal pic As PictureBox, ByVal Datos() As Double, ByVal Periodos() As Single, _
                                         ByVal FEV As Double, ByVal FEH As Double, ByVal Puntos As Integer) As PointF()
        Dim Resultado(Puntos) As PointF
        For j As Integer = 1 To Puntos
            Resultado(j) = New PointF(CSng((Periodos(j) - Periodos(1)) * FEH), CSng(pic.Height - 10 - Datos(j) * FEV))
        Next
        Resultado(0) = Resultado(1)
        Return Resultado
    End Function

    Public Function TituloGrafica(ByVal Tipo As String, ByVal Numero As Integer) As String
        Return Tipo & " " & Numero
    End Function

    Private FuenteTitulo As New Font("Arial", 8, FontStyle.Bold)

    ''' <summary>
    ''' Where a value read on a graph goes, on the layer that starts at CoordX: just after the
    ''' graph's title, which is written 5 pixels right of CoordX.
    ''' </summary>
    Public Function TrasTitulo(ByVal Titulo As String) As Point
        Return New Point(TextRenderer.MeasureText(Titulo, FuenteTitulo).Width + 5, 5)
    End Function

    ''' <summary>
    ''' m = k / w², with w = 2π / T of each oscillator.
    ''' </summary>
    Public Function CalcularMasa(ByVal K() As Single, ByVal Osciladores As Integer) As Single()
        For i As Integer = 1 To Osciladores
            M1GL(i) = CSng(K(i) / (2 * pi / Propiedades(i, 1)) ^ 2)
        Next
        Return M1GL
    End Function

    Public Sub LlenarMatrizVGL(ByVal Niveles As Integer)
        ReDim PropiedadesVGL(Niveles, 6)
        For i As Integer = 1 To Niveles
            PropiedadesVGL(i, 1) = 1
            PropiedadesVGL(i, 2) = 100
            PropiedadesVGL(i, 3) = 0.05
            PropiedadesVGL(i, 4) = 1
        Next
    End Sub

    Public Sub MatrisDatosRespuesta()
        RespuestaVGL(1) = Dvgl
        RespuestaVGL(2) = Vvgl
        RespuestaVGL(3) = Arvgl
        RespuestaVGL(4) = Aavgl
        RespuestaVGL(5) = FuerzasV
    End Sub

    ''' <summary>
    ''' Diameter of the masses when Niveles of them, 2.5 diameters apart, fill the picture's height.
    ''' </summary>
    Public Function TamañoMasa(ByVal Niveles As Integer, ByVal pic As PictureBox) As Single
        Return CSng((pic.Height - 50) / (2.5 * Niveles))
    End Function

    ''' <summary>
    ''' Pixels per unit of the mode shape, so its largest component reaches 5 pixels from the edge.
    ''' </summary>
    Public Function FactorEscModal(ByVal pic As PictureBox, ByVal tamaño As Single, ByVal modo As Integer, ByVal Niveles As Integer) As Double
        Dim Maximo As Double
        For i As Integer = 1 To Niveles
            Maximo = Math.Max(Maximo, Math.Abs(Fi(i, modo)))
        Next
        Return (pic.Width / 2 - 5 - tamaño / 2) / Maximo
    End Function

End Module
