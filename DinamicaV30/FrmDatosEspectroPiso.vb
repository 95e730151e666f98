''' <summary>
''' Modal dialog that asks for the damping ratio Xhi used for a floor spectrum. A click on
''' BtnCalcular reads TextBox1 and accepts only 0 &lt; Xhi &lt; 1. On success it closes with Aceptar
''' set, and the caller then reads OpcionCalcular to decide whether to proceed and Amortiguamiento
''' for the value.
''' </summary>
Public Class FrmDatosEspectroPiso

    Private ObjetoTexto As ClaseValidacion

    Private Aceptar As Boolean
    Private Xhi As Single


    Public Function OpcionCalcular() As Boolean
        Return Aceptar
    End Function

    Public Function Amortiguamiento() As Single
        Return Xhi
    End Function

    Private Sub FrmDatosEspectroPiso_Load(ByVal sender As System.Object, _
                                          ByVal e As System.EventArgs) Handles MyBase.Load

        If ObjetoTexto Is Nothing Then
            ObjetoTexto = New ClaseValidacion(TextBox1, "0.123456789")
        End If

        ' Reset on every load, so a form shown again after an earlier acceptance reports False
        ' unless Calcular succeeds again.
        Aceptar = False

    End Sub

    Private Sub BtnCalcular_Click(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) Handles BtnCalcular.Click


        Xhi = TextBox1.Text
        If ValidacionDatos() = True Then
            Aceptar = True
            Close()
        Else
            MsgBox("Los valores del amortiguamiento deben estar dentro del rango de 0 < Xhi < 1", _
                   MsgBoxStyle.Exclamation, version)
        End If

    End Sub

    Private Sub BtnCancelar_Click(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) Handles BtnCancelar.Click
        Aceptar = False
        Close()
    End Sub

    Private Function ValidacionDatos() As Boolean

        ' Both bounds are excluded: 0.05 passes, while 0 or 1 fail.
        If Xhi <= 0 OrElse Xhi >= 1 Then
            ValidacionDatos = False
        Else
            ValidacionDatos = True
        End If

    End Function

End Class
