''' <summary>
''' Dialog that lists five price lists in a combo box and returns the chosen one as text;
''' LlenarCombos must fill the combo before it is shown, and Aplicar, Enter or Escape close it.
''' </summary>
Public Class Ventas_CAMBIO_LISTA
    Public Function RetornoListaPrecios() As String
        ' Returns the combo's current text, which is empty if nothing was chosen.
        Return clista.Text
    End Function
    Private Sub menuAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuAplicar.Click
        RetornoListaPrecios()
        Me.Close()
    End Sub
    Public Sub LlenarCombos()
        'Llenar las listas de precios en el combo
        clista.Items.Add(inicioCentral.ven_lista1)
        clista.Items.Add(inicioCentral.ven_lista2)
        clista.Items.Add(inicioCentral.ven_lista3)
        clista.Items.Add(inicioCentral.ven_lista4)
        clista.Items.Add(inicioCentral.ven_lista5)
        ' The label always shows the first list, whatever the combo later holds.
        lListaPrecioActual.Text = inicioCentral.ven_lista1
    End Sub
    Private Sub cest_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles clista.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
        If e.KeyChar = ChrW(Keys.Enter) Then
            RetornoListaPrecios()
            Me.Close()
        End If
    End Sub
End Class
