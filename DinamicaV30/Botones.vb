Namespace Global.Botones

    ''' <summary>
    ''' A button drawn from its background image: raised under the mouse, sunken while pressed, and
    ''' left sunken after a click until activar returns it to the normal look.
    ''' </summary>
    Public Class BotonImagen
        Inherits Control

        Private Resaltado As Boolean
        Private Presionado As Boolean
        Private Seleccionado As Boolean

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or _
                     ControlStyles.SupportsTransparentBackColor, True)
        End Sub

        ''' <summary>
        ''' Colour behind the image; Empty leaves the control's BackColor.
        ''' </summary>
        Public Property BotonBackColor() As Color

        ''' <summary>
        ''' Back to the normal look, after this or another button was clicked.
        ''' </summary>
        Public Sub activar()
            Seleccionado = False
            Presionado = False
            Resaltado = False
            Invalidate()
        End Sub

        ''' <summary>
        ''' Called while the mouse moves over the container: drops the highlight of the button.
        ''' </summary>
        Public Sub QuitarResaltado()
            If Resaltado Then
                Resaltado = False
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
            Resaltado = True
            Invalidate()
            MyBase.OnMouseEnter(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            QuitarResaltado()
            MyBase.OnMouseLeave(e)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            Presionado = True
            Invalidate()
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            Presionado = False
            Invalidate()
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            Seleccionado = True
            MyBase.OnClick(e)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim Area As New Rectangle(0, 0, Width, Height)
            If Not BotonBackColor.IsEmpty Then e.Graphics.FillRectangle(New SolidBrush(BotonBackColor), Area)
            If BackgroundImage IsNot Nothing Then
                If Enabled Then
                    e.Graphics.DrawImage(BackgroundImage, Area)
                Else
                    ControlPaint.DrawImageDisabled(e.Graphics, BackgroundImage, 0, 0, BackColor)
                End If
            End If
            If Presionado Or Seleccionado Then
                ControlPaint.DrawBorder3D(e.Graphics, Area, Border3DStyle.Sunken)
            ElseIf Resaltado And Enabled Then
                ControlPaint.DrawBorder3D(e.Graphics, Area, Border3DStyle.Raised)
            Else
                ControlPaint.DrawBorder3D(e.Graphics, Area, Border3DStyle.RaisedInner)
            End If
        End Sub

        Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
            Invalidate()
            MyBase.OnEnabledChanged(e)
        End Sub
    End Class

    Public Class BotonPlay
        Inherits BotonImagen
    End Class

    Public Class BotonStop
        Inherits BotonImagen
    End Class

    Public Class BotonPausa
        Inherits BotonImagen
    End Class

End Namespace
