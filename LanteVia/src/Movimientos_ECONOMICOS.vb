''' <summary>
''' Movimientos Economicos (Informes / Movimientos Economicos): ingresos y egresos de la entidad entre dos fechas
''' por tipo de movimiento (view_movim_caja: ventas, cobros, ingresos, retiros, gastos, pagos y compras a
''' proveedores), con el saldo; se imprime el detalle con AbroReporte_MOVIMIENTOS_CAJA (rep_movim_caja).
''' </summary>
Public Class Movimientos_ECONOMICOS

    Private Sub Movimientos_ECONOMICOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fecha1.Value = New Date(Today.Year, Today.Month, 1)
        fecha2.Value = Today
    End Sub

    ''' <summary>Filtros de la grilla y del informe; valores recibe el de cada ?, en orden.</summary>
    Private Function Condiciones(ByVal valores As List(Of Object)) As String
        valores.AddRange(New Object() {vclass_login.ent_id, fecha1.Value.Date, fecha2.Value.Date.AddDays(1)})
        Return " WHERE ent_id = ? AND fecha >= ? AND fecha < ? "
    End Function

    Private Sub EjecutoConsulta()
        Try
            ' Income is stored positive and expenses negative in view_movim_caja.
            Dim valores As New List(Of Object)
            Dim dt As DataTable = LlenoGrilla(grilla, "SELECT Tipo, SUM(IF(monto > 0, monto, 0)) AS Ingresos, SUM(IF(monto < 0, -monto, 0)) AS Egresos, SUM(monto) AS Saldo FROM view_movim_caja " & Condiciones(valores) & " GROUP BY Tipo ORDER BY Tipo", valores)
            For i As Integer = 1 To 3
                grilla.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Next
            lcant.Text = "Ingresos $ " & TotalColumna(dt, "Ingresos") & "     Egresos $ " & TotalColumna(dt, "Egresos") & "     Saldo $ " & TotalColumna(dt, "Saldo")
        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        EjecutoConsulta()
    End Sub

    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        ExportoGrilla(grilla, "movimientos_economicos")
    End Sub

    Private Sub menuImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImprimir.Click
        Dim valores As New List(Of Object)
        Dim sql As String = ConsultaLiteral("SELECT * FROM view_movim_caja " & Condiciones(valores) & " ORDER BY fecha", valores)
        CrystalReport.AbroReporte_MOVIMIENTOS_CAJA(sql, "Movimientos Economicos del " & Format(fecha1.Value, "dd/MM/yyyy") & " al " & Format(fecha2.Value, "dd/MM/yyyy"))
        CrystalReport.Show()
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub
End Class
