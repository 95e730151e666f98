Imports System.Reflection
Imports DinamicaV3._0

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program as a user does: starts its main window, opens windows from its menu and
''' answers the modal windows that open meanwhile.
''' </summary>
Module Ayudas
    ''' <summary>
    ''' Texts of the message boxes shown during the last Usar.
    ''' </summary>
    Public ReadOnly Mensajes As New List(Of String)
    Private ReadOnly Pendientes As New Queue(Of Action(Of Form))
    Private ReadOnly Atendidos As New HashSet(Of Form)
    Private WithEvents Reloj As New Timer With {.Interval = 50}

    ''' <summary>
    ''' Runs accion; each modal form that opens meanwhile gets the next of respuestas, and every
    ''' message box is accepted after its text is kept in Mensajes.
    ''' </summary>
    Public Sub Usar(ByVal accion As Action, ByVal ParamArray respuestas() As Action(Of Form))
        Mensajes.Clear()
        Pendientes.Clear()
        For Each Respuesta In respuestas
            Pendientes.Enqueue(Respuesta)
        Next
        Reloj.Start()
        Try
            accion()
            Application.DoEvents()
        Finally
            Reloj.Stop()
        End Try
    End Sub

    Private Sub Reloj_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Reloj.Tick
        ' A dialog closed since is forgotten: the windows keep their dialogs and may show them again.
        Atendidos.RemoveWhere(Function(Ventana) Not Ventana.Visible)
        For Each Ventana As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form))
            If Ventana.Modal AndAlso Ventana.Visible AndAlso Atendidos.Add(Ventana) Then
                If Ventana.GetType.Name = "MessageBoxForm" Then
                    Mensajes.Add(CStr(Campo(Ventana, "msgbox_text")))
                    Ventana.DialogResult = DialogResult.OK
                ElseIf Pendientes.Count > 0 Then
                    ' Run after this tick, so the timer answers the windows the answer opens.
                    Ventana.BeginInvoke(Pendientes.Dequeue(), Ventana)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' A private field of the program's code or of the framework, read as the test needs it.
    ''' </summary>
    Public Function Campo(ByVal Objeto As Object, ByVal Nombre As String) As Object
        Dim Tipo As Type = Objeto.GetType
        Do Until Tipo.GetField(Nombre, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public) IsNot Nothing
            Tipo = Tipo.BaseType
        Loop
        Return Tipo.GetField(Nombre, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(Objeto)
    End Function

    ''' <summary>
    ''' Answers Mono's file dialog with the path given, as a user types it and presses Abrir or
    ''' Guardar.
    ''' </summary>
    Public Function Archivo(ByVal Ruta As String) As Action(Of Form)
        Return Sub(Ventana)
                   Dim Dialogo As Object = Campo(Ventana, "owner")
                   CType(Campo(Dialogo, "fileNameComboBox"), ComboBox).Text = Ruta
                   CType(Campo(Dialogo, "openSaveButton"), Button).PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Lets the program's message loop run, with its timers, until Condicion holds or Segundos pass.
    ''' </summary>
    Public Function Esperar(ByVal Condicion As Func(Of Boolean), Optional ByVal Segundos As Double = 10) As Boolean
        Dim Fin As Date = Date.Now.AddSeconds(Segundos)
        Do Until Condicion() OrElse Date.Now > Fin
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
        Return Condicion()
    End Function

    ''' <summary>
    ''' Answers Acerca de of either window: its title and the program's version, then closes it.
    ''' </summary>
    Public Sub CerrarAcercaDe(ByVal Dialogo As Form)
        Assert.Equal("Acerca de Dinámica", Dialogo.Text)
        Assert.Equal("Version 3.1.0.0", CType(Dialogo, AboutBox1).LabelVersion.Text)
        Dialogo.Close()
    End Sub

    ''' <summary>
    ''' A click on a control that has no PerformClick, such as the program's image buttons.
    ''' </summary>
    Public Sub Pulsar(ByVal Control As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Control, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Starts the main window, as the program does, and opens one of its windows from Menu.
    ''' </summary>
    Public Function Abrir(Of T As Form)(ByVal Principal As FrmPrincipal, ByVal Opcion As ToolStripMenuItem) As T
        Principal.Show()
        Opcion.PerformClick()
        Application.DoEvents()
        Return CType(Principal.ActiveMdiChild, T)
    End Function
End Module
