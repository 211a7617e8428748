''' <summary>
''' Pagos importados de PagoFacil / Rapipago (Clientes / Pagos Importados): los pagos de import_rapipago que
''' Pagos_IMPORT_PAGOFACIL acredito, por fecha de pago y por cliente (nombre o identificacion), con el total.
''' </summary>
Public Class PAGOS_IMORT_LIST_RAPIPAGO

    ''' <summary>
    ''' The list opens already queried for the current month's first day through today.
    ''' </summary>
    Private Sub PAGOS_IMORT_LIST_RAPIPAGO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fecha1.Value = New Date(Today.Year, Today.Month, 1)
        fecha2.Value = Today
        EjecutoConsulta()
    End Sub

    Private Sub EjecutoConsulta()
        Try
            ' Values are added in the same order as the ? markers: the two dates first, then the
            ' optional client filter.
            Dim valores As New List(Of Object) From {fecha1.Value.Date, fecha2.Value.Date}
            Dim sql As String = "SELECT fecpay AS FechaPago, hspay AS Hora, terminal AS Terminal, secterm AS Secuencia, identclie AS IdentCliente, cliente AS Cliente, importe AS Importe, barcode AS CodigoBarras, fecproc AS FechaProceso " &
                                "FROM import_rapipago WHERE fecpay >= ? AND fecpay <= ? "
            ' The filter text matches cliente as a substring or identclie exactly. An empty box
            ' adds neither the condition nor its two values.
            If tcli.Text.Trim <> "" Then sql &= " AND (cliente LIKE ? OR identclie = ?) " : valores.Add("%" & tcli.Text.Trim & "%") : valores.Add(tcli.Text.Trim)
            Dim dt As DataTable = LlenoGrilla(grilla, sql & " ORDER BY fecpay, hspay", valores)
            grilla.Columns("Importe").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' The count comes from the returned DataTable. The total of Importe is shown with two
            ' decimals.
            lcant.Text = "Cantidad de Pagos: " & dt.Rows.Count.ToString & " | Total: " & Format(TotalColumna(dt, "Importe"), "0.00")
        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        EjecutoConsulta()
    End Sub

    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        ExportoGrilla(grilla, "pagos_importados")
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub
End Class
