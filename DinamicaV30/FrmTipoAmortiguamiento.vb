''' <summary>
''' A dialog for choosing a damping type: when the second radio option is selected, accepting reads
''' two Single coefficients from the text boxes. After the form closes, the caller checks
''' OpcionAceptar, then OpcionCoeficientes, and only then reads the values through Coeficientes.
''' Load clears the accept flag each time the form is shown.
''' </summary>
Public Class FrmTipoAmortiguamiento
    Private Alfa, beta As Single
    Private AceptarCoeficientes As Boolean

    Private Aceptar As Boolean = False

    Private TextBoxAlfa As ClaseValidacion

    Public Function OpcionAceptar() As Boolean
        Return Aceptar
    End Function
    Public Function OpcionCoeficientes() As Boolean
        Return AceptarCoeficientes
    End Function
    Private Sub FrmTipoAmortiguamiento_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The Nothing check means the validators are attached only once, even if the same form
        ' instance is loaded again.
        If TextBoxAlfa Is Nothing Then
            TextBoxAlfa = New ClaseValidacion(TbAlfa, "0.123456789")
            Dim TextBoxBeta As ClaseValidacion
            TextBoxBeta = New ClaseValidacion(TbBeta, "0.123456789")
        End If
        Aceptar = False
    End Sub

    Public Sub Coeficientes(ByRef Alfa As Single, ByRef Beta As Single)
        Alfa = Me.Alfa
        Beta = Me.beta
    End Sub
    Private Sub RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbOpcion1.CheckedChanged, RbOpcion2.CheckedChanged
        ' Both boxes become editable only while option 1 is unchecked.
        TbAlfa.Enabled = Not (RbOpcion1.Checked)
        TbBeta.Enabled = Not (RbOpcion1.Checked)
    End Sub
    Private Sub BtnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click
        If RbOpcion1.Checked = False Then
            Alfa = CType(TbAlfa.Text, Single)
            beta = CType(TbBeta.Text, Single)
            AceptarCoeficientes = True
        Else
            AceptarCoeficientes = False
        End If
        ' Aceptar is set only here, so closing the form any other way leaves it False.
        Aceptar = True
        Me.Close()
    End Sub
End Class
