''' <summary>
''' Informe de Ventas por Fecha de Caducidad: las ventas y pedidos de view_ventas de la entidad cuya fecha de
''' caducidad cae entre dos fechas, de la primera en caducar a la ultima; se imprime con
''' AbroReporte_INFORME_VENTAS (rep_ventas).
''' </summary>
Public Class Ventas_LIST_CADUCIDAD
    Private rep_titulo As String = ""

    Private Sub Ventas_LIST_CADUCIDAD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fecha1.Value = Today
        fecha2.Value = Today.AddMonths(1)
    End Sub

    ''' <summary>Filtros de la grilla y del informe; valores recibe el de cada ?, en orden.</summary>
    Private Function Condiciones(ByVal valores As List(Of Object)) As String
        valores.AddRange(New Object() {vclass_login.ent_id, fecha1.Value.Date, fecha2.Value.Date})
        rep_titulo = "por Fecha de Caducidad del " & Format(fecha1.Value, "dd/MM/yyyy") & " al " & Format(fecha2.Value, "dd/MM/yyyy")
        Return " WHERE ent_id = ? AND fecha_caduca >= ? AND fecha_caduca <= ? "
    End Function

    Private Sub EjecutoConsulta()
        Try
            Dim valores As New List(Of Object)
            Dim dt As DataTable = LlenoGrilla(grilla, "SELECT Numero, Fecha, fecha_caduca AS Caduca, cliente AS Cliente, fact_tipo AS Tipo, fact_estado AS Estado, Total FROM view_ventas " & Condiciones(valores) & " ORDER BY fecha_caduca, Numero", valores)
            grilla.Columns("Total").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            lcant.Text = "Cantidad de Registros: " & grilla.RowCount.ToString & "     Total $ " & TotalColumna(dt, "Total")
        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        EjecutoConsulta()
    End Sub

    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        ExportoGrilla(grilla, "ventas_caducidad")
    End Sub

    Private Sub menuImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImprimir.Click
        Dim valores As New List(Of Object)
        Dim sql As String = ConsultaLiteral("SELECT * FROM view_ventas " & Condiciones(valores) & " ORDER BY fecha_caduca, Numero", valores)
        CrystalReport.AbroReporte_INFORME_VENTAS(sql, rep_titulo)
        CrystalReport.Show()
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub
End Class
