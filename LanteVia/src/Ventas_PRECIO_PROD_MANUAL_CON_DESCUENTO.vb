''' <summary>
''' Edits a sale line: quantity, description, unit price (IVA included) and discount %. The caller
''' passes the price already discounted together with its discount, so the box shows the price
''' before the discount. Closing without Aplicar returns what the caller passed in.
''' </summary>
Public Class Ventas_PRECIO_PROD_MANUAL_CON_DESCUENTO
    ''' <summary>
    ''' Edits one sale line in a dialog. The caller fills the boxes before showing it, Load turns
    ''' the discounted price back into the price before discount, and the label recalculates the
    ''' discounted price whenever the price or discount box changes. Aplicar validates, stores the
    ''' discounted price and marks the edit applied. FormClosing restores quantity, description and
    ''' discount when Aplicar did not run. The caller then reads the Retorno functions, which read
    ''' the boxes, and retornoPrecioDescuento, which holds the price as passed in until Aplicar
    ''' succeeds.
    ''' </summary>
    Private vAplicado As Boolean = False
    Private vPrecioDescuento As Double
    Private vCantidadOrig As String, vDescripcionOrig As String, vDescuentoOrig As String

    Public Function retornoPrecioDescuento() As Double
        Return vPrecioDescuento
    End Function

    Public Function RetornoDescuento() As Double
        Return Val(Convertir(tdescuento.Text))
    End Function

    Public Function RetornoCantidad() As Double
        Return Val(Convertir(tcantidad.Text))
    End Function

    Public Function RetornoDescripcion() As String
        Return tdes.Text
    End Function

    ''' <summary>
    ''' Rounded to sys_cant_dec decimals: 121 at 10% gives 108.9.
    ''' </summary>
    Private Function PrecioConDescuento() As Double
        Return Math.Round(Val(Convertir(tprecio.Text)) * (1 - Val(Convertir(tdescuento.Text)) / 100), inicioCentral.sys_cant_dec)
    End Function

    Private Sub Ventas_PRECIO_PROD_MANUAL_CON_DESCUENTO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim vDesc As Double = Val(Convertir(tdescuento.Text))
        vPrecioDescuento = Val(Convertir(tprecio.Text))
        ' The originals are saved before the "0" default is applied, so closing without Aplicar
        ' gives back an empty discount as empty.
        vCantidadOrig = tcantidad.Text : vDescripcionOrig = tdes.Text : vDescuentoOrig = tdescuento.Text
        If tdescuento.Text = "" Then tdescuento.Text = "0"
        ' Reverses the discount only for 0 < d < 100; 100 would divide by zero. 90 at 10% shows 90
        ' / 0.9 = 100. Rounding can make the round trip differ in the last decimal.
        If vDesc > 0 And vDesc < 100 Then
            tprecio.Text = Math.Round(vPrecioDescuento / (1 - vDesc / 100), inicioCentral.sys_cant_dec)
        End If
        ' Called directly because TextChanged fires only when a box's text actually changes.
        MuestroPrecioFinal()
    End Sub

    Private Sub MuestroPrecioFinal() Handles tprecio.TextChanged, tdescuento.TextChanged
        lfinal.Text = "Precio con Descuento $ " & PrecioConDescuento().ToString
    End Sub

    Private Sub menuAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuAplicar.Click
        If Not IsNumeric(tcantidad.Text) Or Not IsNumeric(tprecio.Text) Or Not IsNumeric(tdescuento.Text) Then
            MsgBox("Verifique la cantidad, el precio y el descuento ingresados.", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        ' Keeps the discount in the range Load can reverse: 0 up to, but not including, 100.
        If RetornoDescuento() < 0 Or RetornoDescuento() >= 100 Then
            MsgBox("El descuento debe ser menor al 100%.", MsgBoxStyle.Critical, vsistema_nombre)
            tdescuento.Focus()
            Exit Sub
        End If
        ' Stored before vAplicado is set, so retornoPrecioDescuento gives the new price only after
        ' a successful Aplicar.
        vPrecioDescuento = PrecioConDescuento()
        vAplicado = True
        Me.Close()
    End Sub

    Private Sub Ventas_PRECIO_PROD_MANUAL_CON_DESCUENTO_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not vAplicado Then
            ' tprecio is not restored because the caller gets the price from vPrecioDescuento,
            ' which still holds the value passed in.
            tcantidad.Text = vCantidadOrig : tdes.Text = vDescripcionOrig : tdescuento.Text = vDescuentoOrig
        End If
    End Sub

    Private Sub Ventas_PRECIO_PROD_MANUAL_CON_DESCUENTO_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        ElseIf e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            menuAplicar.PerformClick()
        End If
    End Sub
End Class
