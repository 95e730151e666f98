' Lets the user move imported data columns into a list of named signals, save each one as a text
' record in a Registros folder, and browse, rename, delete or pick existing records. Entra and
' Sale hold the source column numbers for the rows of LBColumnas and LBSeñales, and ControlSeñales
' keeps them in step on every move between the lists. VerificarCarpeta must set PathCompleto
' before any file call. CargarBaseDatos rebuilds Archivos so that row k of LBRegistros names
' Archivos(k). A name must pass VerificaNombre before a signal enters LBSeñales or is renamed, and
' ArchivoSeleccionado returns the chosen record once the form closes.
Imports System.IO

Public Class FrmBasedatos
    Private WithEvents TextBox1 As New TextBox
    Private WithEvents TextBox2 As New TextBox
    Dim NuevoTexto As String
    Dim PathCompleto As String
    ''' <summary>
    ''' Column numbers of the rows still in LBColumnas, in the same order, so that index k in the
    ''' list and in Entra refer to the same column.
    ''' </summary>
    Dim Entra As New ArrayList
    ''' <summary>
    ''' Column numbers of the rows in LBSeñales, in row order; BtnAceptar reads Sale(i - 1) to find
    ''' the data behind row i.
    ''' </summary>
    Dim Sale As New ArrayList
    ''' <summary>
    ''' Full paths from the last CargarBaseDatos, in the same order as LBRegistros, so SelectedIndex
    ''' can index it directly.
    ''' </summary>
    Dim Archivos() As String
    Dim Seleccion As String
    ''' <summary>
    ''' Sample interval given by the caller; BtnAceptar passes it to every saved signal.
    ''' MostrarPropiedades declares its own local DeltaT, so reading a record never changes this
    ''' field.
    ''' </summary>
    Dim DeltaT As Single
    Dim Unidades As String
    Public Sub New(ByVal delta As Single)

        InitializeComponent()
        DeltaT = delta

    End Sub


    ''' <summary>
    ''' Holds the record name without extension, set only by BtnSeleccionar; it stays unset if the
    ''' form was closed any other way.
    ''' </summary>
    Public Function ArchivoSeleccionado() As String
        Return Seleccion
    End Function

    Private Sub FrmBasedatos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LBColumnas.Items.Clear()
        LBSeñales.Items.Clear()
        TCOpciones.SelectTab(HojaBD)
        Entra.Clear()
        Sale.Clear()
        BtnAceptar.Enabled = False
        LBSeñales.Enabled = False
        LbPropiedades.Text = "Propiedades"
        'Para cargar los datos importados
        If HojaBD = 1 Then
            CargarDatos()
        End If

        BloquearMenu()
        BloquearMenu2()
        ' VerificarCarpeta must run before CargarBaseDatos, because it sets PathCompleto and makes
        ' sure the folder exists for GetFiles.
        VerificarCarpeta()
        CargarBaseDatos()


    End Sub

    Private Sub CargarDatos()

        ' A single column shows the bare file name, while several get numbered suffixes; for
        ' example, 3 columns give "name C-1" to "name C-3" with Entra = 1, 2, 3.
        If ColumnasDatos = 1 Then

            LBColumnas.Items.Add(FileNameDatos)
            Entra.Add(1)

        Else

            For i = 1 To ColumnasDatos

                LBColumnas.Items.Add(FileNameDatos + " C-" + CStr(i))
                Entra.Add(i)

            Next
        End If

        LBColumnas.SelectedIndex = 0

    End Sub

    Private Sub BtPasaUno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtPasaUno.Click
        Try
            ' No row of LBSeñales is skipped by the repeat check: the column keeps no name there.
            LBSeñales.ClearSelected()
            If VerificaNombre(LBColumnas.SelectedItem) = False Then
                LBSeñales.Items.Add(LBColumnas.SelectedItem)
                ' ControlSeñales is called before the Remove, while SelectedIndex still points at
                ' the moved row and at its matching Entra entry.
                ControlSeñales(1, LBColumnas.SelectedIndex)
                LBColumnas.Items.Remove(LBColumnas.SelectedItem)
                LBSeñales.Enabled = True
                ' Once the last column has moved, index 0 no longer exists, and the empty Catch
                ' absorbs the error after the move is already complete.
                LBColumnas.SelectedIndex = 0
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub BtPasatodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtPasatodos.Click

        ' Takes item j, which each pass removes unless its name is refused, as BtPasaUno refuses
        ' it; the loop runs Count + 1 times, and the last pass throws past the list and is absorbed.
        Dim j As Integer = 0
        LBSeñales.ClearSelected()
        For i = 0 To LBColumnas.Items.Count
            Try
                ' Example: with A, B, C and B refused, pass 0 moves A at j=0, pass 1 keeps B and
                ' sets j=1, pass 2 moves C from j=1, and pass 3 throws.
                If VerificaNombre(LBColumnas.Items.Item(j)) Then
                    j += 1
                Else
                    LBSeñales.Items.Add(LBColumnas.Items.Item(j))
                    ControlSeñales(1, j)
                    LBColumnas.Items.Remove(LBColumnas.Items.Item(j))
                    LBSeñales.Enabled = True
                End If
            Catch ex As Exception

            End Try
        Next
    End Sub

    Private Sub BtRegresaUno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtRegresaUno.Click
        Try
            ' Rows come back without any name check and are added to the end of LBColumnas, just
            ' as ControlSeñales adds to the end of Entra, so both stay in the same order.
            LBColumnas.Items.Add(LBSeñales.SelectedItem)
            ControlSeñales(2, LBSeñales.SelectedIndex)
            LBSeñales.Items.Remove(LBSeñales.SelectedItem)
            LBSeñales.SelectedIndex = 0
        Catch ex As Exception
        End Try

    End Sub

    Private Sub BtRegresatodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtRegresatodos.Click
        ' Always takes row 0, so each pass shortens the list; the extra pass finds it empty and
        ' its error is absorbed.
        For i = 0 To LBSeñales.Items.Count
            Try
                LBColumnas.Items.Add(LBSeñales.Items.Item(0))
                ControlSeñales(2, 0)
                LBSeñales.Items.Remove(LBSeñales.Items.Item(0))

            Catch ex As Exception

            End Try
        Next
    End Sub

    Private Sub MnCambiarNombre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnCambiarNombre.Click

        LBSeñales.Controls.Clear()
        LBSeñales.Controls.Add(TextBox1)
        With TextBox1
            .Left = 0
            ' Places the edit box over the selected row on the basis of 13-pixel rows; for
            ' example, index 2 puts it at Top 26. The new text is applied in TextBox1_LostFocus.
            .Top = LBSeñales.SelectedIndex * 13
            .Height = 10
            .Width = LBSeñales.Width
            .Visible = True
            .BringToFront()
            .Text = LBSeñales.Text
            .Focus()
        End With

    End Sub

    Private Sub MnBorrarUno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnBorrarUno.Click

        If LBRegistros.SelectedIndex <> -1 Then
            ' Archivos is indexed by the list position, which matches because CargarBaseDatos
            ' filled both in the same order.
            Dim Guardado As String = System.IO.Path.GetFileNameWithoutExtension(Archivos(LBRegistros.SelectedIndex))


            If MsgBox("¿Está seguro de borrar el registro: " + Guardado + " ?", MsgBoxStyle.Question + MsgBoxStyle.OkCancel + vbCritical, version) = vbOK Then
                Try
                    System.IO.File.Delete(Archivos(LBRegistros.SelectedIndex))
                    CargarBaseDatos()
                    MostrarPropiedades("")
                Catch ex As Exception

                End Try
            End If
        End If

    End Sub

    Private Sub MnBorrarTodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnBorrarTodos.Click

        If MsgBox("¿Está seguro de borrar todos los registros?", MsgBoxStyle.Question + MsgBoxStyle.OkCancel + vbCritical, version) = vbOK Then
            ' Deletes the folder and everything in it; VerificarCarpeta then recreates it empty,
            ' because GetFiles throws on a missing folder.
            System.IO.Directory.Delete(PathCompleto, True)
            VerificarCarpeta()
            CargarBaseDatos()
            MostrarPropiedades("")
        End If
    End Sub

    Private Sub MnCambiarNombre2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnCambiarNombre2.Click

        LBRegistros.Controls.Clear()
        LBRegistros.Controls.Add(TextBox2)
        With TextBox2
            .Left = 0
            ' Same 13-pixel overlay for records; TextBox2_LostFocus turns the edit into a file
            ' rename.
            .Top = LBRegistros.SelectedIndex * 13
            .Height = 10
            .Width = LBRegistros.Width
            .Visible = True
            .BringToFront()
            .Text = LBRegistros.Text
            .Focus()
        End With


    End Sub

    Private Sub TextBox1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.LostFocus
        NuevoTexto = TextBox1.Text
        LBSeñales.Controls.Clear()
        TextBox1.Visible = False
        CargarBaseDatos()
        ' When VerificaNombre refuses the name, the row keeps its old text. Sale is not touched,
        ' so the column number stays with the row under its new name.
        If VerificaNombre(NuevoTexto) = False Then
            LBSeñales.Items(LBSeñales.SelectedIndex) = NuevoTexto
        End If
    End Sub

    Private Sub TextBox2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.LostFocus


        NuevoTexto = TextBox2.Text
        LBRegistros.Controls.Clear()
        TextBox2.Visible = False

        Try
            ' Renames the record file on disk. If the move fails, for example because the name is
            ' taken or invalid, a message is shown and the list is not reloaded.
            System.IO.File.Move(Archivos(LBRegistros.SelectedIndex), PathCompleto + "\" + NuevoTexto + ".txt")
            CargarBaseDatos()
        Catch ex As Exception
            MsgBox("Nombre del registro no válido", MsgBoxStyle.Exclamation, version)
        End Try


    End Sub

    Private Sub BtnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click

        ' One units string is applied to every signal saved in this pass.
        Unidades = TextBox3.Text

        For i = 1 To LBSeñales.Items.Count

            ' Row i is saved under its own text as the file name, with data read from column
            ' Sale(i - 1); the last argument is the last index, so 501 values pass 500.
            ImprimirSeñalUnica(PathCompleto + "\" & LBSeñales.Items(i - 1) & ".txt", LecturaValores(CInt(Sale(i - 1))), DeltaT, LecturaValores(CInt(Sale(i - 1))).Length - 1, Unidades)

        Next

        Close()

    End Sub

    Private Sub BtnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click

        Close()

    End Sub

    Private Sub CargarBaseDatos()


        ' Only .txt files are listed; an empty folder disables LBRegistros.
        Archivos = System.IO.Directory.GetFiles(PathCompleto, "*.txt")
        LBRegistros.Items.Clear()
        For i = 1 To Archivos.Length
            LBRegistros.Items.Add(System.IO.Path.GetFileNameWithoutExtension(Archivos(i - 1)))
        Next
        If Archivos.Length = 0 Then
            LBRegistros.Enabled = False
        Else
            LBRegistros.Enabled = True
        End If

    End Sub

    Private Sub ControlSeñales(ByVal Opcion As Integer, ByVal Item As Integer)
        Select Case Opcion
            Case 1
                ' Example: with Entra = 1, 2, 3, moving index 1 leaves Entra = 1, 3 and adds 2 to
                ' the end of Sale. Accept is enabled only while Sale has entries.
                Sale.Add(Entra(Item))
                Entra.RemoveAt(Item)
            Case 2
                Entra.Add(Sale(Item))
                Sale.RemoveAt(Item)
        End Select

        If Sale.Count <> 0 Then
            BtnAceptar.Enabled = True
        Else
            BtnAceptar.Enabled = False
        End If

    End Sub

    Private Sub BtnActualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnActualizar.Click

        CargarBaseDatos()
        LbPropiedades.Text = "Propiedades"

    End Sub

    Private Sub LBSeñales_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LBSeñales.SelectedIndexChanged

        If LBSeñales.Items.Count <> 0 Then
            LBSeñales.Enabled = True
            BloquearMenu()
        Else
            LBSeñales.Enabled = False
            MnCambiarNombre.Enabled = False
        End If
    End Sub

    Private Sub LBRegistros_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LBRegistros.SelectedIndexChanged

        BloquearMenu2()
        MostrarPropiedades(LBRegistros.SelectedItem)

    End Sub

    Private Sub BloquearMenu()

        If LBSeñales.SelectedItem <> "" Then
            MnCambiarNombre.Enabled = True
        Else
            MnCambiarNombre.Enabled = False
        End If
    End Sub

    Private Sub BloquearMenu2()

        If LBRegistros.SelectedItem <> "" Then
            MnCambiarNombre2.Enabled = True
        Else
            MnCambiarNombre2.Enabled = False
        End If
    End Sub

    Private Sub MostrarPropiedades(ByVal nombre As String)

        Dim UnidadesRegistro As String
        Dim fecha As String
        Dim DeltaT As Single
        Dim puntos As Integer
        Dim Mostrar(4) As String

        LbPropiedades.Text = "Propiedades"
        Try
            ' Reads the first three fields of the record in order: sample interval, point count
            ' and units.
            FileOpen(1, PathCompleto + "\" + nombre + ".txt", OpenMode.Input)
            Input(1, DeltaT)
            Input(1, puntos)
            Input(1, UnidadesRegistro)
            FileClose(1)
            fecha = System.IO.File.GetCreationTime(PathCompleto + "\" + nombre + ".txt")
        Catch ex As Exception
            ' Closes file number 1 here as well, so a failed read does not leave it open for the
            ' next call.
            FileClose(1)
            LbPropiedades.Text = "El Registro no tiene el formato correcto "
            If nombre = "" Then
                LbPropiedades.Text = "Propiedades"
            End If
            Exit Sub
        End Try



        ' Accepts only records with an interval of at most 1 and at least 100 points; for example,
        ' 0.01 with 2000 points is shown, while 50 points is rejected.
        If DeltaT > 1 Then
            LbPropiedades.Text = "El Registro no tiene el formato correcto "
            Exit Sub
        End If
        If puntos < 100 Then
            LbPropiedades.Text = "El Registro no tiene el formato correcto "
            Exit Sub
        End If
        Mostrar(1) = "Número de puntos : " + CStr(puntos)
        Mostrar(2) = "Delta T : " + CStr(DeltaT)
        Mostrar(3) = "Fecha de creación " + fecha
        Mostrar(4) = "Unidades : " + UnidadesRegistro

        ' Mostrar(0) is never filled; each of the four lines is added after a blank line.
        For i = 1 To 4
            LbPropiedades.Text = LbPropiedades.Text + vbNewLine + vbNewLine + Mostrar(i)
        Next

    End Sub

    ''' <summary>
    ''' Returns True when the name is refused. The checks run in order and stop at the first
    ''' refusal; each check can show its own message.
    ''' </summary>
    Public Function VerificaNombre(ByVal Nombre As String) As Boolean
        If VerificaExistenciaArchivo(Nombre) = True Then
            Return True
        End If
        If VerificaRepeticionNombre(Nombre) = True Then
            Return True
        End If
        If VerificaNombreCorrecto(Nombre) = True Then
            Return True
        End If
        Return False
    End Function

    Public Function VerificaExistenciaArchivo(ByVal Nombre As String) As Boolean

        If System.IO.File.Exists(PathCompleto + "\" + Nombre + ".txt") = True Then
            ' Answering Yes accepts the name, and the existing record with that name will be
            ' overwritten.
            If MsgBox("Ya existe un registro con ese nombre, ¿desea sustituirlo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + vbCritical, version) = vbYes Then
                Return False
            Else
                Return True
            End If
        Else
            Return False
        End If

    End Function

    Public Function VerificaRepeticionNombre(ByVal Nombre As String) As Boolean
        Dim Multiplica As Boolean

        For i = 1 To LBSeñales.Items.Count
            ' The match ignores case, and the selected row is exempt, so a row can be renamed to
            ' its own name. Multiplica becomes True only on the early return.
            If (Nombre.ToUpper = LBSeñales.Items.Item(i - 1).ToString().ToUpper) Then

                If LBSeñales.SelectedIndex <> i - 1 Then
                    MsgBox("No se puede repetir el nombre de un registro", MsgBoxStyle.Exclamation, version)
                    Multiplica = True
                    Return Multiplica
                End If
            Else
                Multiplica = False
            End If
        Next i
        Return Multiplica
    End Function

    Public Function VerificaNombreCorrecto(ByVal Nombre As String) As Boolean

        Try
            ' Relies on GetFileInfo throwing for a path it cannot form, such as a name with
            ' invalid characters; no file is created.
            My.Computer.FileSystem.GetFileInfo(PathCompleto + "\" + Nombre + ".txt")
            Return False
        Catch ex As Exception
            MsgBox("El nombre del registro no es válido", MsgBoxStyle.Exclamation, version)
            Return True
        End Try

    End Function

    Private Sub VerificarCarpeta()

        ' Every file operation in the form builds its path from PathCompleto, which is set only
        ' here.
        PathCompleto = PathRegistros + "\Registros"

        If System.IO.Directory.Exists(PathCompleto) = False Then
            System.IO.Directory.CreateDirectory(PathCompleto)
        End If


    End Sub

    Private Sub BtnSeleccionar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeleccionar.Click
        Seleccion = LBRegistros.SelectedItem

        ' Without a selection the form stays open and shows a prompt; otherwise it closes, leaving
        ' the name for ArchivoSeleccionado.
        If Seleccion = "" Then

            MsgBox("Debe seleccionar un registro", MsgBoxStyle.Information, version)

        Else

            Me.Close()
        End If

    End Sub
End Class
