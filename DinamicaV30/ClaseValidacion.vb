''' <summary>
''' Attaches input checking to a caller's text box or grid, and the constructor chosen decides which
''' control is watched and which limits apply. Assigning the passed control to a WithEvents field
''' moves the Handles subscriptions to it, so the handlers below react to that control's events.
''' Text boxes get key filtering, a numeric check on leaving, and select-all on focus or click.
''' Grids get a per-cell chain of numeric, integer, range and repeat checks that stops at the first
''' failure.
''' </summary>
Public Class ClaseValidacion
    Private WithEvents TextBox As New System.Windows.Forms.TextBox
    Private WithEvents DataGrid As New System.Windows.Forms.DataGridView
    Private TextoValido As String

    Private RevisionEntero As Boolean
    Private ValorMinimo As Single
    Private ValorMaximo As Single
    Private RepetirValor As Boolean
    Private LimitarValorMaximo As Boolean
    Private LimitarValorMinimo As Boolean

    'Revision de caracteres validos
    Public Sub New(ByVal TextBox As System.Windows.Forms.TextBox, ByVal TextoValido As String)
        Me.TextBox = TextBox
        Me.TextoValido = TextoValido
    End Sub

    'para revision de columnas
    Public Sub New(ByVal DataGrid As System.Windows.Forms.DataGridView, ByVal Entero As Boolean, ByVal ValorMinimo As Single, _
                   ByVal ValorMaximo As Single, ByVal RepetirValorFila As Boolean)

        Me.DataGrid = DataGrid
        RevisionEntero = Entero
        Me.ValorMaximo = ValorMaximo
        Me.ValorMinimo = ValorMinimo
        RepetirValor = RepetirValorFila
        ' Both limits are checked, so with limits 1 and 10 both 0 and 11 are rejected.
        LimitarValorMaximo = True
        LimitarValorMinimo = True

    End Sub

    Public Sub New(ByVal DataGrid As System.Windows.Forms.DataGridView, ByVal Entero As Boolean, ByVal ValorMinimo As Single, _
                   ByVal RepetirValorFila As Boolean)

        Me.DataGrid = DataGrid
        RevisionEntero = Entero
        Me.ValorMinimo = ValorMinimo
        RepetirValor = RepetirValorFila
        ' Only the lower bound is enforced, and ValorMaximo stays at zero without being read.
        LimitarValorMaximo = False
        LimitarValorMinimo = True

    End Sub

    Public Sub New(ByVal DataGrid As System.Windows.Forms.DataGridView, ByVal Entero As Boolean, _
                                        ByVal RepetirValorFila As Boolean)

        Me.DataGrid = DataGrid
        RevisionEntero = Entero
        RepetirValor = RepetirValorFila
        ' No range check runs, so only the numeric, integer and repeat rules apply.
        LimitarValorMinimo = False
        LimitarValorMaximo = False

    End Sub

    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox.KeyPress
        ' Backspace is appended so deleting always works. InStr returns 0 when the typed character
        ' is absent, so with TextoValido "0123456789" a letter is swallowed and beeps.
        If InStr(TextoValido & vbBack, e.KeyChar) = 0 Then
            e.Handled = True
            Beep()
        End If
    End Sub

    Private Sub TextBox_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox.Validating
        ' Cancelling keeps focus in the text box until its text is numeric.
        If Not IsNumeric(TextBox.Text) Then
            MsgBox("Valor no aceptable, revisa tus datos", MsgBoxStyle.Exclamation, version)
            e.Cancel = True
        End If
    End Sub

    Private Sub TextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox.GotFocus
        TextBox.SelectionStart = 0
        TextBox.SelectionLength = Len(TextBox.Text)
    End Sub

    Private Sub TextBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox.Click
        TextBox.SelectionStart = 0
        TextBox.SelectionLength = Len(TextBox.Text)
    End Sub

    Private Sub DataGridView_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGrid.CellValidating
        Dim DatoValor As String = e.FormattedValue.ToString
        Dim ValorEntero As Integer

        ' Clearing first means a value that passes every check removes the message left by an
        ' earlier failure.
        DataGrid.Rows(e.RowIndex).ErrorText = ""
        'revision de que sea un valor numerico
        If Not IsNumeric(DatoValor) Then
            ' Each failure also calls CancelEdit, which discards the typed text so the cell
            ' returns to its value before editing.
            e.Cancel = True
            MensajeError("El dato no es un valor númerico", e.RowIndex)
            DataGrid.CancelEdit()
            Exit Sub
        End If

        'revision de que sea un valor entero
        If RevisionEntero AndAlso Not Integer.TryParse(DatoValor, ValorEntero) Then
            e.Cancel = True
            MensajeError("El valor debe ser un valor ENTERO", e.RowIndex)
            DataGrid.CancelEdit()
            Exit Sub
        End If

        'Revision de que el valor no exceda en su limite minimo
        If LimitarValorMinimo Then
            If CDbl(DatoValor) < ValorMinimo Then
                e.Cancel = True
                MensajeError("El valor MÍNIMO es: " & ValorMinimo, e.RowIndex)
                DataGrid.CancelEdit()
                Exit Sub
            End If
        End If

        'revision de que no se exceda en el maximo valor
        If LimitarValorMaximo Then
            If CDbl(DatoValor) > ValorMaximo Then
                e.Cancel = True
                MensajeError("El valor MÁXIMO es: " & ValorMaximo, e.RowIndex)
                DataGrid.CancelEdit()
                Exit Sub
            End If
        End If

        'revision de que no se repita algun valor igual 
        If RepetirValor Then
            ' Repeats are only looked for across the numeric cells of the same row.
            For colum = 0 To DataGrid.ColumnCount - 1
                ' AndAlso skips non-numeric cells before the comparison. The edited column is
                ' excluded, so a cell is never compared against itself.
                If IsNumeric(DataGrid.Item(colum, e.RowIndex).Value) AndAlso CDbl(DatoValor) = DataGrid.Item(colum, e.RowIndex).Value AndAlso colum <> e.ColumnIndex Then
                    e.Cancel = True
                    MensajeError("No se pueden repetir los valores en la tabla", e.RowIndex)
                    DataGrid.CancelEdit()
                    Exit Sub
                End If
            Next colum
        End If

    End Sub
    'para detener revision si es que se cancela el relleno de tabla de datos
    Public Sub DetenerValidacionDataGrid()
        ' Discards the uncommitted cell text, returning the cell to its previous value.
        DataGrid.CancelEdit()
    End Sub
    Private Sub MensajeError(ByVal Mensaje As String, ByVal fila As Integer)
        Beep()
        ' The row's error icon carries the message before the modal box appears.
        DataGrid.Rows(fila).ErrorText = Mensaje
        MsgBox(Mensaje, MsgBoxStyle.Exclamation, version)   'Mensaje que se le muestra al usuario
    End Sub

End Class
