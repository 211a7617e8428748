Namespace OutlookStyleControls

    ''' <summary>
    ''' A button of the OutlookBar: its image, text and state.
    ''' </summary>
    Public Class OutlookBarButton
        ''' <summary>
        ''' A disabled button is drawn with gray text and never takes the hover colors, and a click
        ''' on it is ignored. It still shows the selected colors if it is assigned through
        ''' SelectedButton.
        ''' </summary>
        Public Enabled As Boolean = True
        Public Image As Image
        Public Tag As Object
        Public Text As String = ""
    End Class

    ''' <summary>
    ''' A column of buttons, one under the other, as the left-hand bar of Configuracion_ABM. A click on
    ''' an enabled button selects it and raises Click with that button.
    ''' </summary>
    Public Class OutlookBar
        Inherits Control

        Public Class ButtonClickEventArgs
            Inherits EventArgs
            Public ReadOnly SelectedButton As OutlookBarButton
            Public Sub New(ByVal unBoton As OutlookBarButton)
                SelectedButton = unBoton
            End Sub
        End Class

        ''' <summary>
        ''' Shadows Control.Click so that handlers receive the chosen button. It is raised only from
        ''' OnMouseClick, never from the SelectedButton setter.
        ''' </summary>
        Public Shadows Event Click(ByVal sender As Object, ByVal e As ButtonClickEventArgs)

        ''' <summary>
        ''' List order is the vertical order: button i occupies y from i*ButtonHeight up to
        ''' (i+1)*ButtonHeight-1. Changing the list does not repaint the control.
        ''' </summary>
        Public ReadOnly Buttons As New List(Of OutlookBarButton)
        ''' <summary>
        ''' BotonEn divides by this value, so it must stay above zero.
        ''' </summary>
        Public ButtonHeight As Integer = 30
        Public GradientButtonHoverDark As Color = Color.Orange
        Public GradientButtonHoverLight As Color = Color.LightYellow
        Public GradientButtonNormalDark As Color = Color.DarkKhaki
        Public GradientButtonNormalLight As Color = Color.Beige
        Public GradientButtonSelectedDark As Color = Color.DarkOrange
        Public GradientButtonSelectedLight As Color = Color.Khaki
        ''' <summary>
        ''' OnPaint compares this by reference. Nothing, or a button not in Buttons, highlights no
        ''' button.
        ''' </summary>
        Private vSeleccionado As OutlookBarButton
        ''' <summary>
        ''' Index of the button under the mouse, or -1 when the mouse is over none.
        ''' </summary>
        Private vSobre As Integer = -1

        Public Sub New()
            DoubleBuffered = True
        End Sub

        Public Property SelectedButton() As OutlookBarButton
            Get
                Return vSeleccionado
            End Get
            Set(ByVal value As OutlookBarButton)
                vSeleccionado = value
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' With ButtonHeight 30 and three buttons, y=75 gives 2 and y=95 gives 3, which is out of
        ''' range, so it returns -1. Integer division truncates toward zero, so y=-10 would give 0;
        ''' the y&lt;0 check rejects it.
        ''' </summary>
        Private Function BotonEn(ByVal y As Integer) As Integer
            Dim i As Integer = y \ ButtonHeight
            If y < 0 Or i >= Buttons.Count Then Return -1
            Return i
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            For i As Integer = 0 To Buttons.Count - 1
                Dim b As OutlookBarButton = Buttons(i)
                ' Width-1 and ButtonHeight-1 keep the DrawRectangle outline inside the button's
                ' own band.
                Dim r As New Rectangle(0, i * ButtonHeight, Width - 1, ButtonHeight - 1)
                Dim claro As Color = GradientButtonNormalLight, oscuro As Color = GradientButtonNormalDark
                ' The selected colors take precedence over the hover colors.
                If b Is vSeleccionado Then
                    claro = GradientButtonSelectedLight : oscuro = GradientButtonSelectedDark
                ElseIf i = vSobre And b.Enabled Then
                    claro = GradientButtonHoverLight : oscuro = GradientButtonHoverDark
                End If
                Using g As New Drawing2D.LinearGradientBrush(r, claro, oscuro, Drawing2D.LinearGradientMode.Vertical)
                    e.Graphics.FillRectangle(g, r)
                End Using
                e.Graphics.DrawRectangle(Pens.Gray, r)
                Dim x As Integer = 4
                If b.Image IsNot Nothing Then
                    ' The image is a square four pixels inside the band. With height 30 it is 22
                    ' pixels wide, so the text starts at x=30.
                    Dim lado As Integer = ButtonHeight - 8
                    e.Graphics.DrawImage(b.Image, x, r.Top + 4, lado, lado)
                    x += lado + 4
                End If
                TextRenderer.DrawText(e.Graphics, b.Text, Font, New Rectangle(x, r.Top, Width - x, ButtonHeight), _
                    IIf(b.Enabled, ForeColor, SystemColors.GrayText), TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
            Next
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim i As Integer = BotonEn(e.Y)
            ' Repaints only when the hovered index changes, not on every mouse move.
            If i <> vSobre Then
                vSobre = i
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            MyBase.OnMouseLeave(e)
            vSobre = -1
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            Dim i As Integer = BotonEn(e.Y)
            ' The selection is updated before Click is raised, so handlers already see the new
            ' SelectedButton.
            If i < 0 OrElse Not Buttons(i).Enabled Then Exit Sub
            SelectedButton = Buttons(i)
            RaiseEvent Click(Me, New ButtonClickEventArgs(Buttons(i)))
        End Sub
    End Class

End Namespace
