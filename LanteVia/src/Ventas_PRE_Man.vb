''' <summary>
''' Quantity, unit price and description of a product sold at a manual price. The Retorno
''' functions give the values in the boxes; closing without Aplicar puts back the values the
''' caller passed in.
''' </summary>
Public Class Ventas_PRE_Man
    ''' <summary>
    ''' Dialog for the quantity, unit price and description of a manually priced line. The caller
    ''' fills the boxes, shows it, and then reads the Retorno functions. Load saves the passed
    ''' values, and Aplicar checks both numbers before closing. FormClosing restores the saved
    ''' values unless Aplicar ran, so after a cancel the Retorno functions return what came in.
    ''' </summary>
    Private vAplicado As Boolean = False
    Private vCantidadOrig As String, vPrecioOrig As String, vDescOrig As String

    Public Function RetornoCantidad() As Double
        Return Val(Convertir(tcantidad.Text))
    End Function

    Public Function RetornoPrecio() As Double
        Return Val(Convertir(tprecio.Text))
    End Function

    Public Function RetornoDescripcion() As String
        Return tdes.Text
    End Function

    Private Sub Ventas_PRE_Man_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        vCantidadOrig = tcantidad.Text : vPrecioOrig = tprecio.Text : vDescOrig = tdes.Text
        ' An empty quantity defaults to 1. Because the original is saved first, a cancel restores
        ' it as empty.
        If tcantidad.Text = "" Then tcantidad.Text = "1"
    End Sub

    Private Sub menuAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuAplicar.Click
        ' The description is not checked and may be empty.
        If Not IsNumeric(tcantidad.Text) Or Not IsNumeric(tprecio.Text) Then
            MsgBox("Verifique la cantidad y el precio ingresados.", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        vAplicado = True
        Me.Close()
    End Sub

    Private Sub Ventas_PRE_Man_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not vAplicado Then
            tcantidad.Text = vCantidadOrig : tprecio.Text = vPrecioOrig : tdes.Text = vDescOrig
        End If
    End Sub

    Private Sub Ventas_PRE_Man_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        ElseIf e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            menuAplicar.PerformClick()
        End If
    End Sub
End Class
