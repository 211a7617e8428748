Imports System.Data.Odbc

''' <summary>
''' Total or partial credit note (NOTA CREDITO R) of the sale unaVenta_id. The amount to credit
''' goes in tcant (the whole total when the caller passes 0). Aplicar only accepts the amount;
''' GuardoNotaCredito, called by Ventas_GESTION after the dialog is disposed, saves it through
''' Guardo_Nota_de_Credito with the sale's lines scaled to that amount and returns the amount
''' credited. Leaving without Aplicar saves nothing and returns what the caller passed in.
''' </summary>
Public Class Ventas_NOTA_CREDITO
    Public unaVenta_id As Double
    Private vAplicado As Boolean = False
    Private vMontoOrig As Double
    Private vMonto As Double
    Private unaVenta As New VENTAS_Class(0)
    Private vDetalle As New DataTable

    Private Sub Ventas_NOTA_CREDITO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        vMontoOrig = Val(Convertir(tcant.Text))
        unaVenta.buscarUnaVenta(unaVenta_id)
        ldatos.Text = unaVenta.venta_tipo & " Nro Interno: " & unaVenta_id.ToString & " | Cliente: " & unaVenta.cliente_desc_venta & " | Total $ " & unaVenta.total_venta.ToString
        If vMontoOrig = 0 Then tcant.Text = unaVenta.total_venta

        Dim da As New OdbcDataAdapter("SELECT prod_id as Codigo, prod_desc as Descripcion, prod_cant as Cant, prod_preciou as PUnitario, prod_cant*prod_preciou as PTotal, prod_iva_xcant, prod_preciou_sin_iva, prod_precos, cant_ponderada_unit FROM factura_detalle WHERE fact_id = ?", CONN_STRING)
        da.SelectCommand.Parameters.AddWithValue("fact_id", CStr(unaVenta_id))
        da.Fill(vDetalle)
        grilla.DataSource = vDetalle

        If Tiene_Nota_Credito(unaVenta_id) <> "" Then
            MsgBox("La venta actual ya posee una Nota de Credito generada.", MsgBoxStyle.Exclamation, vsistema_nombre)
            menuAplicar.Enabled = False
        End If
    End Sub

    Private Sub menuAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuAplicar.Click
        vMonto = Val(Convertir(tcant.Text))
        If vMonto <= 0 Or vMonto > unaVenta.total_venta Then
            MsgBox("El importe de la Nota de Credito debe ser mayor a 0 y no superar el total de la venta.", MsgBoxStyle.Critical, vsistema_nombre)
            tcant.Focus()
            Exit Sub
        End If
        vAplicado = True
        Me.Close()
    End Sub

    Private Sub Ventas_NOTA_CREDITO_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not vAplicado Then CheckBox1.Checked = False
    End Sub

    Public Function GuardoNotaCredito() As Double
        If Not vAplicado Then Return vMontoOrig

        ' Each line keeps its quantity and gets its prices scaled by amount / sum of the lines, so
        ' the lines add up to the credited amount: 300 of lines worth 1000 scales every price by 0.3.
        Dim vSumaLineas As Object = vDetalle.Compute("SUM(PTotal)", "")
        Dim vFactor As Double = If(IsDBNull(vSumaLineas) OrElse CDbl(vSumaLineas) = 0, 1, vMonto / CDbl(vSumaLineas))
        Dim unaGrilla As New DataGridView
        unaGrilla.AllowUserToAddRows = False
        unaGrilla.ColumnCount = 11
        For Each r As DataRow In vDetalle.Rows
            unaGrilla.Rows.Add(r("Codigo"), r("Descripcion"), r("Cant"), Math.Round(r("PUnitario") * vFactor, 2), Math.Round(r("PTotal") * vFactor, 2),
                               Math.Round(r("prod_iva_xcant") * vFactor, 2), Math.Round(r("prod_preciou_sin_iva") * vFactor, 2), r("prod_precos"), 0, 0, r("cant_ponderada_unit"))
        Next

        If Not Guardo_Nota_de_Credito(unaVenta_id, vMonto, Math.Round(unaVenta.total_iva_venta * vMonto / unaVenta.total_venta, 2), unaVenta_id, "NOTA CREDITO R", unaGrilla, "", "", "", unaVenta, "", 0, Now) Then Return vMontoOrig

        CargoLogFacturaHIST(unaVenta_id, "Generacion de Nota de Credito R " & IIf(vMonto < unaVenta.total_venta, "Parcial", "Total") & " Importe $ " & vMonto.ToString)
        Return vMonto
    End Function

    Private Sub Ventas_NOTA_CREDITO_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub
End Class
