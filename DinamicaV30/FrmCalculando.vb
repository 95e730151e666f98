''' <summary>
''' Shows progress by polling the shared ContadorEspectros on each timer tick, with the bar scaled
''' to PuntosEsp. When the counter reaches PuntosEsp, the timer either starts the next repetition,
''' retitling the window and resetting the counter, or stops, resets the counter and closes the
''' window. The one-argument constructor leaves Repeticiones at 1, so only one pass is run.
''' </summary>
Public Class FrmCalculando
    Private i As Integer    ' Contador hasta 1024 en cada calculo
    Private r As Integer = 1    ' Contador del numero de repeticiones
    Private PuntosEsp As Integer
    Private Repeticiones As Integer = 1

    Public Sub New(ByVal Puntos As Integer, ByVal Num As Integer)
        InitializeComponent()
        PuntosEsp = Puntos
        Repeticiones = Num
    End Sub

    Public Sub New(ByVal Puntos As Integer)
        InitializeComponent()
        PuntosEsp = Puntos
    End Sub

    Private Sub FrmCalculando_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ProgressBar1.Maximum = PuntosEsp
        Me.ProgressBar1.Minimum = 0
        Me.Text = "Calculando GL= 1"
        Me.Timer1.Start()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If ContadorEspectros < PuntosEsp Then
            Me.ProgressBar1.Value = ContadorEspectros
        ElseIf r < Repeticiones Then
            r += 1
            Me.Text = "Calculando GL= " & r
            ContadorEspectros = 0
        Else
            Me.Timer1.Stop()
            ContadorEspectros = 0
            Me.Close()
        End If
    End Sub
End Class
