Imports System.Data.Odbc

''' <summary>
''' Edits the fiscal figures of the sale unaVentaID for the sales VAT book: invoicing date, point
''' of sale, fiscal number and the amounts by VAT rate (IVA included), non-taxed and internal
''' taxes; the total is their sum. One UPDATE of factura, logged in its history.
''' </summary>
Public Class VENTAS_Libro_IVA_MOD
    ''' <summary>
    ''' Set before each ShowDialog; the row is read every time the form is shown.
    ''' </summary>
    Public unaVentaID As Double

    ''' <summary>
    ''' With sys_decim_fisc = 1 fiscal_total is stored in hundredths, as the book reads it.
    ''' </summary>
    Private Function Escala() As Double
        Return IIf(inicioCentral.sys_decim_fisc = 1, 100, 1)
    End Function

    Private Sub VENTAS_Libro_IVA_MOD_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        Dim cm As New OdbcCommand("SELECT f.*, fc.clie_nomyape FROM factura f INNER JOIN factura_cliente fc ON f.fact_id = fc.fact_id WHERE f.fact_id = ?", CONN)
        cm.Parameters.AddWithValue("fact_id", CStr(unaVentaID))
        Dim rs As OdbcDataReader = cm.ExecuteReader
        If rs.Read Then
            ldatos.Text = Convert.ToString(rs("fact_tipo")) & " | Nro Interno: " & unaVentaID.ToString & " | Cliente: " & Convert.ToString(rs("clie_nomyape"))
            If Not IsDBNull(rs("fact_fecha_facturacion")) Then tfec.Value = rs("fact_fecha_facturacion")
            tpto.Text = Convert.ToString(rs("pto_venta"))
            tnro.Text = Convert.ToString(rs("fiscal_numero"))
            t21.Text = Convert.ToString(rs("iva21"))
            t10.Text = Convert.ToString(rs("iva10"))
            t27.Text = Convert.ToString(rs("iva27"))
            tnograv.Text = Convert.ToString(rs("iva0"))
            timpint.Text = Convert.ToString(rs("imp_int_tot"))
        End If
        rs.Close()
    End Sub

    Private Function Importe(ByVal unaCaja As TextBox) As Double
        Return Val(Convertir(unaCaja.Text))
    End Function

    Private Sub CalculoTotalFactura() Handles t21.TextChanged, t10.TextChanged, t27.TextChanged, tnograv.TextChanged, timpint.TextChanged
        ttot.Text = Math.Round(Importe(t21) + Importe(t10) + Importe(t27) + Importe(tnograv) + Importe(timpint), 2)
    End Sub

    Private Sub menuGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGuardar.Click
        Dim vIva As Double = Math.Round(Importe(t21) - Importe(t21) / 1.21 + Importe(t10) - Importe(t10) / 1.105 + Importe(t27) - Importe(t27) / 1.27, 2)
        Dim vSql As String = "UPDATE factura SET fact_fecha_facturacion = ?, pto_venta = ?, fiscal_numero = ?, iva21 = ?, iva10 = ?, iva27 = ?, iva0 = ?, imp_int_tot = ?, fiscal_total = ?, fiscal_iva = ? WHERE fact_id = ?"

        If MessageBox.Show("MODIFICACION DE DATOS FISCALES" & Chr(13) & "¿Esta seguro de reemplazar los datos?", vsistema_nombre,
                           MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

        Dim trans As OdbcTransaction = CONN.BeginTransaction
        Try
            Dim cm As New OdbcCommand(vSql, CONN, trans)
            cm.Parameters.AddWithValue("fecha", Format(tfec.Value, "yyyy-MM-dd HH:mm:ss"))
            cm.Parameters.AddWithValue("pto", tpto.Text)
            cm.Parameters.AddWithValue("nro", Convertir(CStr(Importe(tnro))))
            cm.Parameters.AddWithValue("iva21", Convertir(CStr(Importe(t21))))
            cm.Parameters.AddWithValue("iva10", Convertir(CStr(Importe(t10))))
            cm.Parameters.AddWithValue("iva27", Convertir(CStr(Importe(t27))))
            cm.Parameters.AddWithValue("iva0", Convertir(CStr(Importe(tnograv))))
            cm.Parameters.AddWithValue("impint", Convertir(CStr(Importe(timpint))))
            cm.Parameters.AddWithValue("total", Convertir(CStr(Importe(ttot) * Escala())))
            cm.Parameters.AddWithValue("fiva", Convertir(CStr(vIva)))
            cm.Parameters.AddWithValue("fact_id", CStr(unaVentaID))
            cm.ExecuteNonQuery()
            trans.Commit()

            Dim miComentario As String = "Modificacion de datos fiscales. Venta: " & unaVentaID & " | Comprobante: " & tpto.Text & "-" & tnro.Text & " | Total: " & ttot.Text & " | IVA: " & vIva.ToString
            CargoLogFacturaHIST(unaVentaID, miComentario)
            CargoEventoLogQuery("Modificacion de datos fiscales de Ventas", miComentario, vSql)
            MsgBox("Los datos fiscales de la venta fueron actualizados correctamente", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, vsistema_nombre)
            Me.Close()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ATENCION")
            Try
                trans.Rollback()
            Catch
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' The callers show the default instance and never dispose it; letting go of the owner on close
    ''' keeps its later finalization from laying out the owner's disposed controls (Mono does).
    ''' </summary>
    Private Sub VENTAS_Libro_IVA_MOD_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Owner = Nothing
    End Sub

    Private Sub VENTAS_Libro_IVA_MOD_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub
End Class
