''' <summary>
''' Fills the about dialog from the assembly's metadata when it loads. The labels are first moved
''' inside the picture box and made transparent, so the image shows behind their text. The window
''' caption, product, version, company and description are then read from My.Application.Info.
''' </summary>
Public NotInheritable Class AboutBox1

    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A transparent label paints its parent's background, so the labels must be children of
        ' the picture box rather than the form for the image to show through.
        PictureBox1.Controls.Clear()
        PictureBox1.Controls.Add(Me.LabelProductName)
        PictureBox1.Controls.Add(Me.LabelVersion)
        PictureBox1.Controls.Add(Me.LabelCompanyName)
        PictureBox1.Controls.Add(Me.LabelAutor)
        PictureBox1.Controls.Add(Me.LabelFecha)
        Me.LabelCompanyName.BackColor = Color.Transparent
        Me.LabelProductName.BackColor = Color.Transparent
        Me.LabelVersion.BackColor = Color.Transparent
        Me.LabelAutor.BackColor = Color.Transparent
        Me.LabelFecha.BackColor = Color.Transparent

        'Titulo de la ventana
        Dim ApplicationTitle As String
        ' When no title is set, the assembly name without its extension is used instead.
        If My.Application.Info.Title <> "" Then
            ApplicationTitle = My.Application.Info.Title
        Else
            ApplicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("Acerca de {0}", ApplicationTitle)

        'Nombre del producto
        Me.LabelProductName.Text = My.Application.Info.ProductName

        'Version del Software
        Me.LabelVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)

        'Nombre de la compañia
        Me.LabelCompanyName.Text = My.Application.Info.CompanyName

        'Descripcion
        Me.TextBoxDescription.Text = My.Application.Info.Description
    End Sub

End Class
