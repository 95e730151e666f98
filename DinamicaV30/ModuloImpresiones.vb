''' <summary>
''' Writes the program's results as tab-separated text reports. Each public routine opens a
''' StreamWriter on the given path, then writes labels and column headings, and passes the numeric
''' body to a ClaseImprimir built on the same writer. Every routine except ImprimirSeñalUnica first
''' writes a starred banner with a title and the current date and time. The numbers come from shared
''' arrays such as Propiedades, Respuestas and Dvgl. The private builders copy references to those
''' arrays into Matris or MatrisTipo, starting at slot 1 and leaving slot 0 empty. Each build
''' overwrites these shared arrays, so every build must be printed before the next one runs.
''' </summary>
Module ModuloImpresiones

    ' estructura de sangrin de los archivos 
    Private Sangria As String = vbTab + vbTab
    ''' <summary>
    ''' Column array shared by the builders and the print calls. Matris(c) is the c-th printed
    ''' column, slot 0 is left Nothing, and every ReDim in a builder discards the previous contents.
    ''' </summary>
    Private Matris As Double()()
    ''' <summary>
    ''' Plays the same role as Matris but is filled only by ConstruirMatrisTipo, with one column per
    ''' degree of freedom, for ImprimirRespuestaVGLTipo.
    ''' </summary>
    Private MatrisTipo As Double()()

    ' función que imprime los archivos de los espectros de respuesta 
    Public Sub ImprimirEspectros(ByVal Direccion As String, _
    ByVal PuntosEsp As Integer, ByVal Tinicial As Single, ByVal IntervaloT As Single, _
    ByVal NumEspectros As Integer)
        ' Creating the writer on an existing path replaces that file's contents. The writer is
        ' closed only at the end of the routine.
        Dim ArchivoSalida As New System.IO.StreamWriter(Direccion)
        ArchivoSalida.WriteLine(Sangria + "* * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * *")
        ArchivoSalida.WriteLine(Sangria + "*                  D I N Á M I C A                                      *")
        ArchivoSalida.WriteLine(Sangria + "* Archivo: Espectros de respuestas                                      *")
        ' This WriteLine overload treats the text as a composite format string, so {0} is replaced
        ' by NumEspectros.
        ArchivoSalida.WriteLine(Sangria + "* Grupos de Espectros: {0}                                                *", NumEspectros)
        ' Today and TimeOfDay are converted with CStr, so the date and time text follows the
        ' current culture. The seven tabs push the closing star toward the banner's right edge.
        ArchivoSalida.WriteLine(Sangria + "* Fecha: " + CStr(Today) + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + "*")
        ArchivoSalida.WriteLine(Sangria + "* Hora: " + CStr(TimeOfDay) + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + "*")
        ArchivoSalida.WriteLine(Sangria + "* * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * *")
        ' Writing vbCrLf through WriteLine emits that break plus the writer's own line terminator,
        ' which leaves two empty lines after the banner.
        ArchivoSalida.WriteLine(vbCrLf)
        Dim i As Integer
        ' Groups are numbered from 1. Row i of Propiedades supplies the damping, initial
        ' displacement and initial velocity for group i in columns 2, 3 and 4.
        For i = 1 To NumEspectros
            With ArchivoSalida
                .WriteLine("**************************************************************************")
                .WriteLine("Grupo de Espectro:      " + CStr(i))
                .WriteLine("Amortiguamiento:        " + CStr(Propiedades(i, 2)))
                .WriteLine("Desplazamiento Inicial: " + CStr(Propiedades(i, 3)))
                .WriteLine("Velocidad Inicial:      " + CStr(Propiedades(i, 4)))
                .WriteLine(" ")
                .Write("Periodo" + vbTab + "Desplazamiento" + vbTab + "Velocidad" + vbTab + "Acel. Relativa" + vbTab + "Acel. Absoluta" + vbCrLf)
                .WriteLine(" ")
                Dim ClaseImpri As ClaseImprimir
                ' ClaseImpri is never used after construction, so the table body depends on what
                ' its constructor does with ArchivoSalida. It receives 4 columns, PuntosMax(i) in
                ' the data position where other routines pass a column array, PuntosEsp rows, and
                ' Tinicial and IntervaloT as the two time arguments.
                ClaseImpri = New ClaseImprimir(ArchivoSalida, 4, PuntosMax(i), "0.0000E+00", PuntosEsp, True, Tinicial, IntervaloT)
                .WriteLine(" ")
                .WriteLine(" ")
            End With
        Next
        ArchivoSalida.WriteLine("-------------------------------------------- <Fin del archivo ---------------------------------------- ")
        ' Closing flushes the buffered text to the file; without it the end of the report could be
        ' lost.
        ArchivoSalida.Close()
    End Sub

    ' función que imprime los archivos de las respuestas de los osciladores de 1GL 
    Public Sub ImprimirRespuesta(ByVal Direccion As String, ByVal Maxpuntos As Integer, ByVal DeltaT As Single, ByVal NumOscil As Integer)
        Dim ArchivoSalida As New System.IO.StreamWriter(Direccion)
        ArchivoSalida.WriteLine(Sangria + "* * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * *")
        ArchivoSalida.WriteLine(Sangria + "*                  D I N Á M I C A                                      *")
        ArchivoSalida.WriteLine(Sangria + "* Archivo: Respuestas de Osciladores de 1GL                             *")
        ArchivoSalida.WriteLine(Sangria + "* Número de Osciladores: {0}                                              *", NumOscil)
        ArchivoSalida.WriteLine(Sangria + "* Fecha: " + CStr(Today) + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + "*")
        ArchivoSalida.WriteLine(Sangria + "* Hora: " + CStr(TimeOfDay) + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + "*")
        ArchivoSalida.WriteLine(Sangria + "* * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * *")
        ArchivoSalida.WriteLine(vbCrLf)
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        For i = 1 To NumOscil
            With ArchivoSalida
                .WriteLine("Oscilador:               " + CStr(i))
                ' Column 1 of Propiedades holds the period of oscillator i. Columns 2 to 4 have
                ' the same meaning as in the spectra report.
                .WriteLine("Periodo Natural        T  = {0} s", Propiedades(i, 1))
                .WriteLine("K definida             K  = {0} ", K1GL(i))
                .WriteLine("Masa calculada         M  = {0} ", M1GL(i))
                .WriteLine("Amortiguamiento        Xi = {0} ", Propiedades(i, 2))
                .WriteLine("Desplazamiento Inicial Xo = {0} ", Propiedades(i, 3))
                .WriteLine("Velocidad Inicial      Vo = {0} ", Propiedades(i, 4))
                .WriteLine(" ")
                .WriteLine("**********************************************")
                .WriteLine("Constantes de desplazamiento")
                For j = 1 To 4
                    ' Non-negative constants get an extra space after the equals sign so their
                    ' digits line up with negative ones, whose minus sign takes that place: 0.25
                    ' prints as "D1= 0.2500000000" and -0.25 prints as "D1=-0.2500000000".
                    If Constantes1GL(i, j) >= 0 Then
                        .WriteLine("D{0}= {1} ", j, Format(Constantes1GL(i, j), "0.0000000000"))
                    Else
                        .WriteLine("D{0}={1} ", j, Format(Constantes1GL(i, j), "0.0000000000"))
                    End If
                Next
                .WriteLine(" ")
                .WriteLine("Constantes de velocidad")
                ' Columns 5 to 8 of Constantes1GL hold the velocity constants, and k - 4 renumbers
                ' them V1 to V4; for example, column 6 prints as V2.
                For k = 5 To 8
                    If Constantes1GL(i, k) >= 0 Then
                        .WriteLine("V{0}= {1} ", k - 4, Format(Constantes1GL(i, k), "0.0000000000"))
                    Else
                        .WriteLine("V{0}={1} ", k - 4, Format(Constantes1GL(i, k), "0.0000000000"))
                    End If
                Next
                .WriteLine(" ")
                .Write("Tiempo" + vbTab + "Desplazamiento" + vbTab + "Velocidad" + vbTab + "Acel. Relativa" + vbTab + "Acel. Absoluta" + vbTab + "Fza cortante" + vbCrLf)
                .WriteLine(" ")
                ' This must run just before the print call, because it replaces Matris with the
                ' five response columns of oscillator i.
                ConstruirMatris(i)
                Dim ClaseImpri As ClaseImprimir
                ' The five columns match the five quantity headings after Tiempo. DeltaT is passed
                ' as both time arguments.
                ClaseImpri = New ClaseImprimir(ArchivoSalida, 5, Matris, "0.0000E+00", Maxpuntos, True, DeltaT, DeltaT)
                .WriteLine(" ")
                .WriteLine(" ")
            End With
        Next
        ArchivoSalida.WriteLine("-------------------------------------------- <Fin del archivo ---------------------------------------- ")
        ArchivoSalida.Close()
    End Sub

    ' crear matriz a partir de las respuestas 
    Private Sub ConstruirMatris(ByVal Oscilador As Integer)
        ' ReDim to 5 gives slots 0 to 5. Slot 0 stays Nothing and slots 1 to 5 take the columns.
        ReDim Matris(5)
        Dim i As Integer
        For i = 1 To 5
            ' Respuestas stores five consecutive arrays per oscillator, with oscillator n
            ' occupying slots 5n-4 to 5n; for oscillator 2, i = 1 to 5 reads Respuestas(6) to
            ' Respuestas(10). The arrays are assigned by reference, so Matris shares them rather
            ' than copying them.
            Matris(i) = Respuestas(5 * Oscilador - (5 - i))
        Next
    End Sub

    ''' <summary>
    ''' Splits a 2D array Datos(row, column) into one array per column, so that Matris(c)(r) =
    ''' Datos(r, c). For example, with two rows and columns, Datos(1,1)=1, Datos(1,2)=2,
    ''' Datos(2,1)=3 and Datos(2,2)=4 give Matris(1) = 1, 3 and Matris(2) = 2, 4, starting at slot
    ''' 1. Row 0 and column 0 of Datos are never read.
    ''' </summary>
    Private Sub ConstruirMatrisGeneral(ByVal NColum As Integer, ByVal Nfilas As Integer, ByVal Datos As Double(,))
        ReDim Matris(NColum)
        Dim i As Integer
        For i = 1 To NColum
            ' A declaration with bounds allocates a new array on every pass, sized 0 to Nfilas, so
            ' no two columns share storage.
            Dim Aux(Nfilas) As Double
            Matris(i) = Aux
            Dim r As Integer
            For r = 1 To Nfilas
                Matris(i)(r) = Datos(r, i)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Builds four columns for degree Grado, in the order displacement, velocity, relative
    ''' acceleration and absolute acceleration, which matches the headings written by
    ''' imprimirRespuestaVGL. The arrays are shared by reference.
    ''' </summary>
    Private Sub ConstruirMatrisVGL(ByVal Grado As Integer)
        ReDim Matris(4)
        Matris(1) = Dvgl(Grado)
        Matris(2) = Vvgl(Grado)
        Matris(3) = Arvgl(Grado)
        Matris(4) = Aavgl(Grado)
    End Sub

    ''' <summary>
    ''' Writes the multi-degree model data into one file: the property table, the mass and stiffness
    ''' matrices, the periods, the mode shapes and the participation factors, all sized by NGL.
    ''' </summary>
    Public Sub ImprimirTabla(ByVal Direccion As String, ByVal DeltaT As Single)
        Dim ArchivoSalida As New System.IO.StreamWriter(Direccion)
        ArchivoSalida.WriteLine(Sangria + "* * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * *")
        ArchivoSalida.WriteLine(Sangria + "*                  D I N Á M I C A                                      *")
        ArchivoSalida.WriteLine(Sangria + "* Archivo: Tablas de Propiedades                                        *")
        ArchivoSalida.WriteLine(Sangria + "* Fecha: " + CStr(Today) + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + "*")
        ArchivoSalida.WriteLine(Sangria + "* Hora: " + CStr(TimeOfDay) + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + "*")
        ArchivoSalida.WriteLine(Sangria + "* * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * *")
        ArchivoSalida.WriteLine(vbCrLf)
        Dim i As Integer, j As Integer
        With ArchivoSalida
            .WriteLine("Oscilador VGL")
            ' NGL sets the size of every table and matrix below. In this routine NMS is only
            ' printed.
            .WriteLine("Grados de libertad:    GL = {0} ", NGL)
            .WriteLine("Modos a superponer:    NMS= {0} ", NMS)
            .WriteLine(" ")
            .WriteLine("Tabla de Datos del Oscilador")
            .WriteLine("GL" + vbTab + "Masa" + vbTab + "Rigidez" + vbTab + "Xhi" + vbTab + "J" + vbTab + "Xo" + vbTab + "Vo")
            ' Row i of PropiedadesVGL holds six values for degree i, printed in the order of the
            ' heading above.
            For i = 1 To NGL
                .Write(CStr(i) + vbTab)
                .Write(CStr(PropiedadesVGL(i, 1)) + vbTab)
                .Write(CStr(PropiedadesVGL(i, 2)) + vbTab)
                .Write(CStr(PropiedadesVGL(i, 3)) + vbTab)
                .Write(CStr(PropiedadesVGL(i, 4)) + vbTab)
                .Write(CStr(PropiedadesVGL(i, 5)) + vbTab)
                .Write(CStr(PropiedadesVGL(i, 6)) + vbCrLf)
            Next
            .WriteLine(" ")
            .WriteLine("Matriz de Masas")
            ' Each matrix is rebuilt into Matris and printed at once, because the next
            ' ConstruirMatrisGeneral call overwrites it. The print uses NGL columns by NGL rows
            ' with the flag set to False.
            ConstruirMatrisGeneral(NGL, NGL, MasaVGL)
            Dim ClaseImpri1 As ClaseImprimir
            ClaseImpri1 = New ClaseImprimir(ArchivoSalida, NGL, Matris, "0.000", NGL, False, DeltaT, DeltaT)
            .WriteLine(" ")
            .WriteLine("Matriz de Rigidez")
            ConstruirMatrisGeneral(NGL, NGL, KVGL)
            Dim ClaseImpri2 As ClaseImprimir
            ' Stiffness uses a scientific format, unlike the fixed three decimals used for masses
            ' and modes.
            ClaseImpri2 = New ClaseImprimir(ArchivoSalida, NGL, Matris, "0.00E+00", NGL, False, DeltaT, DeltaT)
            .WriteLine(" ")
            .WriteLine("Vectores de Periodos y Frecuencias")
            .WriteLine("T(s)" + vbTab + "F(Hz)")
            ' Tvgl(j) and OmegasVGL(j) are written side by side, one degree per line, each with
            ' three decimals.
            For j = 1 To NGL
                .Write(Format(Tvgl(j), "0.000") + vbTab)
                .Write(Format(OmegasVGL(j), "0.000") + vbTab)
                .Write(vbCrLf)
            Next
            .WriteLine(" ")
            .WriteLine("Modos de Vibrar Normalizados")
            ConstruirMatrisGeneral(NGL, NGL, Fi)
            Dim ClaseImpri3 As ClaseImprimir
            ClaseImpri3 = New ClaseImprimir(ArchivoSalida, NGL, Matris, "0.000", NGL, False, DeltaT, DeltaT)
            .WriteLine(" ")
            .WriteLine("Factores de Participación")
            ' FP is read as a single column of NGL rows, so only FP(r, 1) for r from 1 to NGL is
            ' printed.
            ConstruirMatrisGeneral(1, NGL, FP)
            Dim ClaseImpri4 As ClaseImprimir
            ClaseImpri4 = New ClaseImprimir(ArchivoSalida, 1, Matris, "0.000", NGL, False, DeltaT, DeltaT)
            ArchivoSalida.WriteLine("-------------------------------------------- <Fin del archivo ---------------------------------------- ")
        End With
        ' The end marker is already written inside the With block, and closing then flushes every
        ' section to the file.
        ArchivoSalida.Close()
    End Sub

    ''' <summary>
    ''' Writes one file per degree of freedom, each named from Direccion by AgregarNombre and
    ''' holding the four response histories of that degree.
    ''' </summary>
    Public Sub imprimirRespuestaVGL(ByVal Direccion As String, ByVal Maxpuntos As Integer, ByVal DeltaT As Single)
        Dim i As Integer
        Dim ArchivoSalida As System.IO.StreamWriter
        Dim DireccionArch As String
        For i = 1 To NGL
            ' For Direccion "salida.txt" and i = 2, this yields "salida Grado 2.txt".
            DireccionArch = AgregarNombre(Direccion, " Grado " + CStr(i))
            ArchivoSalida = New System.IO.StreamWriter(DireccionArch)
            ArchivoSalida.WriteLine(Sangria + "* * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * *")
            ArchivoSalida.WriteLine(Sangria + "*                  D I N Á M I C A                                      *")
            ArchivoSalida.WriteLine(Sangria + "* Archivo: Respuesta del Oscilador de VGL                                     *")
            ArchivoSalida.WriteLine(Sangria + "* Fecha: " + CStr(Today) + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + "*")
            ArchivoSalida.WriteLine(Sangria + "* Hora: " + CStr(TimeOfDay) + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + "*")
            ArchivoSalida.WriteLine(Sangria + "* * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * *")
            ArchivoSalida.WriteLine(vbCrLf)
            With ArchivoSalida
                .WriteLine("Grado de Libertad : " + CStr(i))
                .WriteLine(" ")
                .Write("Tiempo" + vbTab + "Desplazamiento" + vbTab + "Velocidad" + vbTab + "Acel. Relativa" + vbTab + "Acel. Absoluta" + vbCrLf)
                .WriteLine(" ")
                ConstruirMatrisVGL(i)
                Dim clasImp As ClaseImprimir
                clasImp = New ClaseImprimir(ArchivoSalida, 4, Matris, "0.0000E+00", Maxpuntos, True, DeltaT, DeltaT)
                .WriteLine(" ")
                .WriteLine("-------------------------------------------- <Fin del archivo ---------------------------------------- ")
            End With
            ' Each file is closed before the next pass opens a new writer on ArchivoSalida.
            ArchivoSalida.Close()
        Next
    End Sub

    ''' <summary>
    ''' Inserts InsertarTexto just before the last dot of the path, so the extension stays at the
    ''' end. The path must contain a dot: otherwise LastIndexOf returns -1 and Insert rejects the
    ''' negative index with ArgumentOutOfRangeException.
    ''' </summary>
    Private Function AgregarNombre(ByVal TextoOriginal As String, ByVal InsertarTexto As String) As String
        Dim i As Integer
        i = TextoOriginal.LastIndexOf(".")
        Return TextoOriginal.Insert(i, InsertarTexto)
    End Function

    ''' <summary>
    ''' Writes a single series with no banner. The interval, the point count and the units each go
    ''' on their own line, followed by the values as one column.
    ''' </summary>
    Public Sub ImprimirSeñalUnica(ByVal Direccion As String, ByVal VectorDatos() As Double, _
    ByVal Intervalo As Single, ByVal NumPuntos As Integer, ByVal Unidades As String)
        ' imprime el archivo de una señal unica 
        Dim ArchivosalidaD As System.IO.StreamWriter
        ArchivosalidaD = New System.IO.StreamWriter(Direccion)
        ' crear matriz de resultados y enviarla a imprimir 
        Dim D As Double()()
        ' Bounds 0 to 1 put the data in slot 1, as in the other column arrays, and slot 0 stays
        ' Nothing.
        ReDim D(0 To 1)
        D(1) = VectorDatos
        ArchivosalidaD.WriteLine(Intervalo)
        ArchivosalidaD.WriteLine(NumPuntos)
        ArchivosalidaD.WriteLine(Unidades)
        Dim ClaseImpri As ClaseImprimir
        ' The row count is VectorDatos.Length - 1 because slot 0 is not counted: an array with
        ' bounds 0 to 100 gives 100 rows. The flag is False and both time arguments are 0.
        ClaseImpri = New ClaseImprimir(ArchivosalidaD, 1, D, "0.0000E+00", VectorDatos.Length - 1, False, 0, 0)
        ArchivosalidaD.Close()
    End Sub

    ''' <summary>
    ''' Writes the FuerzasV histories under a Tiempo column, with one column per degree of freedom.
    ''' </summary>
    Public Sub ImprimeVbasal(ByVal Direccion As String, ByVal MaxPuntos As Integer, ByVal DeltaT As Single)
        Dim ArchivoSalida As System.IO.StreamWriter = New System.IO.StreamWriter(Direccion)
        ArchivoSalida.WriteLine(Sangria + "* * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * *")
        ArchivoSalida.WriteLine(Sangria + "*                  D I N Á M I C A                                      *")
        ArchivoSalida.WriteLine(Sangria + "* Archivo: Fuerza Cortante en cada Grado de libertad                    *")
        ArchivoSalida.WriteLine(Sangria + "* Fecha: " + CStr(Today) + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + "*")
        ArchivoSalida.WriteLine(Sangria + "* Hora: " + CStr(TimeOfDay) + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + "*")
        ArchivoSalida.WriteLine(Sangria + "* * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * *")
        ArchivoSalida.WriteLine(vbCrLf)
        Dim i As Integer
        With ArchivoSalida
            .WriteLine("**************************************************************************")
            .WriteLine(" ")
            .Write("Tiempo" + vbTab)
            For i = 1 To NGL
                ' Each degree gets the heading "GL= i" followed by a tab, so the heading row lines
                ' up with NGL data columns after Tiempo.
                .Write("   " + "GL= " + CStr(i) + vbTab)
            Next
            .WriteLine(" ")
            Dim Aux As ClaseImprimir
            ' FuerzasV goes straight to the printer without a builder. Here the first time
            ' argument is 0, whereas the single-degree and per-degree reports pass DeltaT for both
            ' time arguments.
            Aux = New ClaseImprimir(ArchivoSalida, NGL, FuerzasV, "0.0000E+00", MaxPuntos, True, 0, DeltaT)
            .WriteLine(" ")
            .WriteLine("-------------------------------------------- <Fin del archivo ---------------------------------------- ")
        End With
        ArchivoSalida.Close()
    End Sub

    ''' <summary>
    ''' Works like ImprimeVbasal, but its columns hold one response quantity, chosen by Tipo, for
    ''' every degree of freedom.
    ''' </summary>
    Public Sub ImprimirRespuestaVGLTipo(ByVal Tipo As String, ByVal Direccion As String, _
        ByVal MaxPuntos As Integer, ByVal DeltaT As Single)
        Dim ArchivoSalida As System.IO.StreamWriter = New System.IO.StreamWriter(Direccion)
        ArchivoSalida.WriteLine(Sangria + "* * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * *")
        ArchivoSalida.WriteLine(Sangria + "*                  D I N Á M I C A                                      *")
        ' Tipo appears in the banner title, and the same string selects the data in
        ' ConstruirMatrisTipo, so it must be one of the four names matched there.
        ArchivoSalida.WriteLine(Sangria + "* Archivo: {0} total de cada Grado de libertad ", Tipo)
        ArchivoSalida.WriteLine(Sangria + "* Fecha: " + CStr(Today) + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + "*")
        ArchivoSalida.WriteLine(Sangria + "* Hora: " + CStr(TimeOfDay) + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + "*")
        ArchivoSalida.WriteLine(Sangria + "* * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * *")
        ArchivoSalida.WriteLine(vbCrLf)
        Dim i As Integer
        With ArchivoSalida
            .WriteLine("**************************************************************************")
            .WriteLine(" ")
            .Write("Tiempo" + vbTab)
            For i = 1 To NGL
                .Write("   " + "GL= " + CStr(i) + vbTab)
            Next
            .WriteLine(" ")
            ' Rebuilds MatrisTipo immediately before printing, with column i holding degree i.
            ConstruirMatrisTipo(Tipo)
            Dim Aux As ClaseImprimir
            Aux = New ClaseImprimir(ArchivoSalida, NGL, MatrisTipo, "0.0000E+00", MaxPuntos, True, 0, DeltaT)
            .WriteLine(" ")
            .WriteLine("-------------------------------------------- <Fin del archivo ---------------------------------------- ")
        End With
        ArchivoSalida.Close()
    End Sub

    ''' <summary>
    ''' Sets MatrisTipo(i) to the chosen quantity's array for degree i, by reference, for i from 1
    ''' to NGL.
    ''' </summary>
    Private Sub ConstruirMatrisTipo(ByVal Tipo As String)
        ReDim MatrisTipo(NGL)
        ' Matching is exact and case-sensitive. A Tipo that matches no case leaves every slot
        ' Nothing after the ReDim.
        Select Case Tipo
            Case "Desplazamiento"
                Dim i As Integer
                For i = 1 To NGL
                    MatrisTipo(i) = Dvgl(i)
                Next
            Case "Velocidad"
                Dim j As Integer
                For j = 1 To NGL
                    MatrisTipo(j) = Vvgl(j)
                Next
            Case "Acel. Relativa"
                Dim k As Integer
                For k = 1 To NGL
                    MatrisTipo(k) = Arvgl(k)
                Next
            Case "Acel. Absoluta"
                Dim z As Integer
                For z = 1 To NGL
                    MatrisTipo(z) = Aavgl(z)
                Next
        End Select
    End Sub

End Module
