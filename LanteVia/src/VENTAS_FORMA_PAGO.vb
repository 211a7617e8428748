''' <summary>
''' Payment method of the sale being entered in VENTAS_ABM: method and detail (the detail's value
''' is the surcharge %, e.g. instalments), card and postnet number, discount %, the cash part of a
''' combined payment or the amount paid now on current account. Aplicar writes the choice into
''' VENTAS_ABM.vventa (RESTO_FORMA_PAGO: RESTO_ABM.vventa); leaving otherwise changes nothing.
''' </summary>
Public Class VENTAS_FORMA_PAGO
    Public vFormaPago As String
    Public vFormaPagoDet As String
    Public vPosnet As String
    Public vTarjeta As String
    Public vCombinadoEfectivo As Double

    ''' <summary>
    ''' Run before CARGO_VALORES_INICIALES.
    ''' </summary>
    Public Sub INCIALIZO_COMBOS()
        LIBRERIAS.LlenoCombo_Formas_de_Pago(cfpago)
        LIBRERIAS.LlenoCombo_TARJETAS(ctar)
    End Sub

    ''' <summary>
    ''' Setting cfpago rebuilds cfpagodet, so the detail is set afterwards.
    ''' </summary>
    Public Sub CARGO_VALORES_INICIALES()
        cfpago.Text = vFormaPago
        cfpagodet.Text = vFormaPagoDet
        tpostnet.Text = vPosnet
        ctar.Text = vTarjeta
        If vFormaPago = "PAGO COMBINADO" Then tmonto.Text = vCombinadoEfectivo
        If vFormaPago = "CUENTA CORRIENTE" Then tmonto.Text = Venta().abona_ctacte_monto
    End Sub

    Private Sub cfpago_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cfpago.SelectedIndexChanged
        LIBRERIAS.LlenoCombo_Formas_de_Pago_Detalle(cfpagodet, CInt(cfpago.SelectedValue))
        Dim esTarjeta As Boolean = (cfpago.Text Like "TARJETA*" Or cfpago.Text = "PAGO COMBINADO")
        Dim vControl As Boolean = (cfpago.Text = "EFECTIVO PEDIDOS YA" Or cfpago.Text = "EFECTIVO RAPPI")
        frame_tar.Text = cfpago.Text
        l1.Visible = esTarjeta : ctar.Visible = esTarjeta
        l2.Visible = esTarjeta Or vControl : tpostnet.Visible = esTarjeta Or vControl
        l2.Text = IIf(vControl, "Nro de Control", "Postnet Nro #")
        l3.Visible = (cfpago.Text = "PAGO COMBINADO" Or cfpago.Text = "CUENTA CORRIENTE")
        l3.Text = IIf(cfpago.Text = "PAGO COMBINADO", "Efectivo $", "Entrega $")
        tmonto.Visible = l3.Visible
        If Not esTarjeta Then ctar.Text = ""
        If Not l2.Visible Then tpostnet.Text = ""
        If Not tmonto.Visible Then tmonto.Text = ""
    End Sub

    ''' <summary>
    ''' The sale the dialog reads and writes.
    ''' </summary>
    Protected Overridable Function Venta() As VENTAS_Class
        Return VENTAS_ABM.vventa
    End Function

    Private Function Subtotal() As Double
        Return CDbl(Venta().subtotal_venta)
    End Function

    Private Function Recargo() As Double
        If Not cfpagodet.Enabled Then Return 0
        Return Val(Convertir(CStr(cfpagodet.SelectedValue)))
    End Function

    Private Sub menuAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuAplicar.Click
        Dim vDesc As Double = Val(Convertir(tdesc.Text))
        Dim vMonto As Double = Val(Convertir(tmonto.Text))
        Dim vTotal As Double = Subtotal() * (1 + (Recargo() - vDesc) / 100)

        If ctar.Visible And ctar.Text = "" Then
            MsgBox("Seleccione una tarjeta", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, vsistema_nombre)
            ctar.Focus()
            Exit Sub
        End If
        If vDesc < 0 Or vDesc >= 100 Then
            MsgBox("Verifique el descuento ingresado.", MsgBoxStyle.Critical, vsistema_nombre)
            tdesc.Focus()
            Exit Sub
        End If
        If tmonto.Visible And (vMonto < 0 Or vMonto > vTotal) Then
            MsgBox("El importe debe estar entre 0 y el total de la venta.", MsgBoxStyle.Critical, vsistema_nombre)
            tmonto.Focus()
            Exit Sub
        End If

        With Venta()
            .forma_de_pago = cfpago.Text
            .forma_de_pago_det = IIf(cfpagodet.Enabled, cfpagodet.Text, "")
            .tarjeta = ctar.Text
            .POSTNET = tpostnet.Text
            .descuentos_porc = vDesc
            .intereses_porc = Recargo()
            .combinado_efectivo = 0
            .combinado_tarjeta = 0
            .abona_ctacte_monto = 0
            If cfpago.Text = "PAGO COMBINADO" Then
                ' The surcharge applies only to the card part, so it is turned into the share of
                ' the whole subtotal: subtotal 1000, cash 400, 10% gives 60, that is 6%.
                .intereses_porc = IIf(Subtotal() = 0, 0, Math.Round((Subtotal() * (1 - vDesc / 100) - vMonto) * Recargo() / Subtotal(), 2))
                .combinado_efectivo = vMonto
                .combinado_tarjeta = .total_venta_CALC() - vMonto
            End If
            If cfpago.Text = "CUENTA CORRIENTE" Then .abona_ctacte_monto = vMonto
        End With
        Me.Close()
    End Sub

    Private Sub VENTAS_FORMA_PAGO_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        ElseIf e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            menuAplicar.PerformClick()
        End If
    End Sub
End Class
