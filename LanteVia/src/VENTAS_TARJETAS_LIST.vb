''' <summary>
''' Listado de Ventas con Tarjetas de Credito (Informes / Informe de Ventas con Tarjetas de Credito): las ventas
''' de view_ventas de la entidad entre dos fechas pagadas con tarjeta (las formas de pago que VENTAS_FORMA_PAGO
''' trata como tarjeta), por tarjeta, con lo cobrado con tarjeta; se imprime con AbroReporte_INFORME_VENTAS_TARJETA
''' (rep_ventas_tarjetas).
''' </summary>
Public Class VENTAS_TARJETAS_LIST
    Private rep_titulo As String = ""

    Private Sub VENTAS_TARJETAS_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The blank first entry is every card.
        LIBRERIAS.LlenoCombo_TARJETAS(ctarjeta)
        fecha1.Value = New Date(Today.Year, Today.Month, 1)
        fecha2.Value = Today
    End Sub

    ''' <summary>Filtros de la grilla y del informe; valores recibe el de cada ?, en orden.</summary>
    Private Function Condiciones(ByVal valores As List(Of Object)) As String
        Dim sql As String = " WHERE ent_id = ? AND Fecha >= ? AND Fecha < ? AND (FormaPago LIKE 'TARJETA%' OR FormaPago = 'PAGO COMBINADO') AND fact_tipo NOT IN ('PRESUPUESTO','NOTA DE CREDITO') " & inicioCentral.vCondicionAdmin
        valores.AddRange(New Object() {vclass_login.ent_id, fecha1.Value.Date, fecha2.Value.Date.AddDays(1)})
        rep_titulo = "del " & Format(fecha1.Value, "dd/MM/yyyy") & " al " & Format(fecha2.Value, "dd/MM/yyyy")
        If ctarjeta.Text <> "" Then sql = sql & " AND tarjeta = ? " : valores.Add(ctarjeta.Text) : rep_titulo = rep_titulo & " - " & ctarjeta.Text
        Return sql
    End Function

    Private Sub EjecutoConsulta()
        Try
            Dim valores As New List(Of Object)
            Dim dt As DataTable = LlenoGrilla(grilla, "SELECT Numero, Fecha, cliente AS Cliente, FormaPago, tarjeta AS Tarjeta, postnet AS Posnet, fact_fpago_det AS Detalle, Total, IF(FormaPago = 'PAGO COMBINADO', combinado_tar, Total) AS MontoTarjeta FROM view_ventas " & Condiciones(valores) & " ORDER BY Fecha", valores)
            grilla.Columns("Total").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            grilla.Columns("MontoTarjeta").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' With PAGO COMBINADO only the card part is a card sale.
            lcant.Text = "Cantidad de Registros: " & grilla.RowCount.ToString & "     Total con Tarjeta $ " & TotalColumna(dt, "MontoTarjeta")
        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        EjecutoConsulta()
    End Sub

    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        ExportoGrilla(grilla, "ventas_tarjetas")
    End Sub

    Private Sub menuImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImprimir.Click
        Dim valores As New List(Of Object)
        Dim sql As String = ConsultaLiteral("SELECT * FROM view_ventas " & Condiciones(valores) & " ORDER BY Fecha", valores)
        CrystalReport.AbroReporte_INFORME_VENTAS_TARJETA(sql, rep_titulo)
        CrystalReport.Show()
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub
End Class
