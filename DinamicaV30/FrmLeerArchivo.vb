''' <summary>
''' Lets the user pick a text data file, shows its lines in an editable box and, on acceptance,
''' parses the box as numeric columns into the shared LecturaValores arrays. Load runs the file
''' dialog and fills the box; Aceptar writes the box to an auxiliary file, reads it back value by
''' value, trims each column to its count and requires at least 50 points per column. The selected
''' column, its point count and the time step stay in fields that callers read through the public
''' functions after the form closes.
''' </summary>
Public Class FrmLeerArchivo

    ' Códigos auxiliares 

    Private RutaArchivo As String
    Private Longitudes() As Integer

    Private ArchivoEncontrado As Boolean
    Private AceptarBDatos As Boolean
    Private ArchivoCorrecto As Boolean

    Private Dt As Single 'Delta de tiempo 

    Private DatosSeñal() As Double 'Parámetros de la señal de entrada         
    Private maxPp As Integer

    Dim Objeto As ClaseValidacion

    'FUNCIONES PERSONALES
    Private Sub FrmLeerArchivo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        If Objeto Is Nothing Then Objeto = New ClaseValidacion(TbDeltaT, "0.123456789")

        abrir_archivo()

        NUDColumnas.Value = 1
        If ArchivoEncontrado Then
            cargar_datos()
        Else
            ' With no file chosen the form closes during Load, and both result flags stay False.
            Close()
        End If

    End Sub
    Private Sub FrmLeerArchivo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Every close clears the flag, including Cancel and the window's close box, so
        ' OpcionArchivo is True afterwards only because BtnAceptar sets it again after its own
        ' Close.
        ArchivoEncontrado = False
    End Sub

    'FUNCIONES PUBLICAS

    Public Function OpcionArchivo() As Boolean
        Return ArchivoEncontrado
    End Function
    Public Function OpcionBaseDatos() As Boolean
        Return AceptarBDatos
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

    'FUNCIONES PRIVADAS
    Private Sub BtnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click

        ColumnasDatos = NUDColumnas.Value
        ProcesoLectura()

        If ArchivoCorrecto Then
            ' A negative value also fails the Dt > 0 test and gets the zero message.
            Dt = CSng(CDec(TbDeltaT.Text))

            If Dt > 0 Then
                ' Columns are numbered from 1, matching NUDDibujar, whose maximum follows the
                ' column count. The chosen array keeps an unused element 0, so maxPp is its last
                ' index and the number of data points.
                maxPp = Longitudes(NUDDibujar.Value)
                DatosSeñal = LecturaValores(NUDDibujar.Value)
                AceptarBDatos = ChBaseDatos.Checked
                Close()
                ' This must follow Close, because the FormClosing handler clears the flag.
                ArchivoEncontrado = True
            Else
                MsgBox("El intervalo de tiempo no puede ser CERO", MsgBoxStyle.Information, version)
            End If
        End If
    End Sub
    Private Sub BtnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click
        ArchivoEncontrado = False
        AceptarBDatos = False
        Close()
    End Sub

    Private Sub cargar_datos()

        Try
            Dim Part() As String

            Part = System.IO.File.ReadAllLines(RutaArchivo)

            Text = RutaArchivo
            RichTextBox1.Lines = Part
            NUDDibujar.Maximum = NUDColumnas.Value

        Catch ex As Exception
            MsgBox("No se puede abrir el archivo", MsgBoxStyle.Exclamation, version)
            ArchivoEncontrado = False
            AceptarBDatos = False
            Close()
        End Try
    End Sub
    Private Sub abrir_archivo()

        With OFDialog1
            .Filter = "Archivos de texto TXT|*.txt|Archivos PRN|*.prn|Archivos de datos DAT|*.dat|Todos los archivos *.*|*.*"
            .Title = "Abrir archivo de Texto"
            .InitialDirectory = "C:\"
        End With

        If OFDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            RutaArchivo = OFDialog1.FileName
            FileNameDatos = System.IO.Path.GetFileNameWithoutExtension(RutaArchivo)
            ArchivoEncontrado = True
        Else
            ArchivoEncontrado = False
            AceptarBDatos = False
        End If

    End Sub

    Private Sub ProcesoLectura()

        ' Both arrays get indices 0 to N, and slot 0 is never filled. Each column starts with
        ' 12001 elements, so up to 12000 values fit at indices 1 to 12000.
        ReDim LecturaValores(CInt(NUDColumnas.Value))
        ReDim Longitudes(CInt(NUDColumnas.Value))
        For Columna As Decimal = 1 To NUDColumnas.Value
            Dim x(12000) As Double

            LecturaValores(CInt(Columna)) = x
        Next
        ' The box's current lines, with any user edits, are what get parsed through the auxiliary
        ' file.
        ImprimirArchivo()
        ObtenerDatosNumerico(PathRegistros + "\DinamicaAux.txt")
        FixMatrix()

    End Sub
    Private Sub ImprimirArchivo()

        FileOpen(1, PathRegistros + "\DinamicaAux.txt", OpenMode.Output)

        Print(1, RichTextBox1.Lines)

        FileClose(1)

    End Sub
    Private Sub ObtenerDatosNumerico(ByVal direccion As String)

        FileOpen(1, direccion, OpenMode.Input)

        Dim colnum As Integer = 1

        ' Fields are read in file order and dealt to the columns in turn, so with 3 columns the
        ' 4th value goes to column 1 of row 2, whatever the line breaks. Longitudes(M) is set to
        ' colnum before each read, so it counts the value being stored.
        Do Until EOF(1)

            For M As Decimal = 1 To NUDColumnas.Value

                Longitudes(CInt(M)) = colnum
                Try
                    ' Error 9 means the index passed 12000, so the column keeps 12000 values. The
                    ' user alone decides whether to accept them, without the 50-point check.
                    Input(1, LecturaValores(CInt(M))(colnum))

                Catch ex As Exception When Err.Number = 9
                    If MsgBox("La señal tiene más de 12000 datos " & vbNewLine & _
                                           "¿Desea cargar los datos?", CInt(MsgBoxStyle.OkCancel) + CInt(MsgBoxStyle.Critical) + _
                                           CInt(MsgBoxStyle.Question), version) = MsgBoxResult.Cancel Then
                        ArchivoCorrecto = False
                    Else
                        ArchivoCorrecto = True
                    End If

                    Longitudes(CInt(M)) = colnum - 1

                    FileClose(1)

                    Exit Sub

                Catch ex As Exception When Err.Number = 13

                    ' The row that failed is not counted before the 50-point check.
                    Longitudes(CInt(M)) = colnum - 1
                    ' A non-numeric field triggers this branch. The user is offered the partial
                    ' data only if every column still has 50 values.
                    VerificarDatosCapturados()

                    If ArchivoCorrecto Then
                        If MsgBox("Se interrumpió la lectura debido a que se encontraron datos NO numéricos" & vbNewLine & _
                                  "Datos cargados: " & CStr(colnum - 1) & vbNewLine & _
                                  "¿Desea cargar los datos capturados hasta este momento?", CInt(MsgBoxStyle.OkCancel) + CInt(MsgBoxStyle.Critical) + _
                                  CInt(MsgBoxStyle.Question), version) = MsgBoxResult.Cancel Then

                            ArchivoCorrecto = False

                        End If

                    ElseIf colnum - 1 > 0 Then

                        MsgBox("Se interrumpió la lectura debido a que se encontraron datos NO numéricos" & vbNewLine & _
                            "Datos cargados: " & CStr(colnum - 1) & vbNewLine & _
                            "No se pueden cargar señales con menos de 50 puntos", MsgBoxStyle.Exclamation, version)
                    Else
                        MsgBox("No se capturó ningún valor debido a que la señal tiene datos que NO SON numéricos", MsgBoxStyle.Exclamation, version)
                    End If

                    FileClose(1)

                    Exit Sub

                Catch ex As Exception When Err.Number = 62
                    ' This is input past end of file, raised when the last row is short. The loop
                    ' carries on and the EOF test then ends it. For example, 3 columns and 7
                    ' values give lengths 3, 2 and 2.
                    Longitudes(CInt(M)) = colnum - 1

                End Try

            Next M

            colnum += 1
        Loop

        FileClose(1)

        ' This only runs after a full read.
        VerificarDatosCapturados()

        If ArchivoCorrecto <> True Then
            MsgBox("La señal debe de contener mínimo 50 puntos", MsgBoxStyle.Exclamation, version)
        End If

    End Sub

    Private Sub FixMatrix()

        For Columna As Decimal = 1 To NUDColumnas.Value
            ' A 100-value column becomes 101 elements with its data in 1 to 100. Full columns
            ' already have 12001 elements, so every column ends up with the same layout.
            If Longitudes(CInt(Columna)) < 12000 Then
                ReDim Preserve LecturaValores(CInt(Columna))(Longitudes(CInt(Columna)))
            End If
        Next

    End Sub

    Private Sub NUDColumnas_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDColumnas.ValueChanged
        NUDDibujar.Maximum = NUDColumnas.Value
    End Sub

    Private Sub VerificarDatosCapturados()
        For Columna As Decimal = 1 To NUDColumnas.Value
            ' The loop stops at the first short column, so a later long column cannot set the flag
            ' back to True.
            If Longitudes(CInt(Columna)) < 50 Then
                ArchivoCorrecto = False
                Exit Sub
            Else
                ArchivoCorrecto = True
            End If
        Next
    End Sub

End Class
