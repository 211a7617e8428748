''' <summary>
''' Listado de Ventas (Informes / Informe de Ventas): las ventas de view_ventas de la entidad entre dos fechas,
''' por forma de pago, vendedor y tipo, con su total. Se imprime con AbroReporte_INFORME_VENTAS (rep_ventas) y,
''' con la ganancia de cada venta, con AbroReporte_INFORME_VENTAS_GANANCIA (rep_ventas_ganancia).
''' </summary>
Public Class VENTAS_LIST
    ''' <summary>
    ''' Set by each call to Condiciones, so the report title describes the filters of the query just
    ''' built.
    ''' </summary>
    Private rep_titulo As String = ""

    Private Sub VENTAS_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LIBRERIAS.LlenoCombo_Formas_de_Pago_Seleccione(cfpago)
        LIBRERIAS.LlenoCombo_Vendedores_NomYApellido(cvend)
        cvend.Items.Add("Todos")
        cvend.Text = "Todos"
        LIBRERIAS.LlenoCombo_Tipo_de_Venta_Sin_Presup(ctipo)
        ' Permission level 3 cannot print the profit report, as in Ventas_LIST_DET.
        If vclass_login.PermisosUsuario = 3 Then menuImprimirGanancia.Enabled = False
        ' Default range: first day of the current month to today.
        fecha1.Value = New Date(Today.Year, Today.Month, 1)
        fecha2.Value = Today
    End Sub

    ''' <summary>Filtros de la grilla y de los informes; valores recibe el de cada ?, en orden.</summary>
    Private Function Condiciones(ByVal valores As List(Of Object)) As String
        ' fecha2 is taken as a date and one day is added, so with < every sale on the last day, up
        ' to its final minute, is included. vCondicionAdmin is appended as literal SQL.
        Dim sql As String = " WHERE ent_id = ? AND Fecha >= ? AND Fecha < ? AND fact_estado <> 'Agrupado' AND fact_tipo NOT IN ('PRESUPUESTO','NOTA DE CREDITO','ENTREGA','ENTREGA SUCURSAL','BAJA POR DEFECTO','ALQUILER') " & inicioCentral.vCondicionAdmin
        ' The three values match the first three ? in order. Each filter below adds its ? and its
        ' value on the same line, so the positions stay aligned.
        valores.AddRange(New Object() {vclass_login.ent_id, fecha1.Value.Date, fecha2.Value.Date.AddDays(1)})
        rep_titulo = "del " & Format(fecha1.Value, "dd/MM/yyyy") & " al " & Format(fecha2.Value, "dd/MM/yyyy")
        If cfpago.Text <> "Seleccione" Then sql = sql & " AND FormaPago = ? " : valores.Add(cfpago.Text) : rep_titulo = rep_titulo & " por Forma de Pago " & cfpago.Text
        If cvend.Text <> "Todos" Then sql = sql & " AND vendedor = ? " : valores.Add(cvend.Text) : rep_titulo = rep_titulo & " de " & cvend.Text
        ' The type filter narrows the query but is not added to the title.
        If ctipo.Text <> "Todos" Then sql = sql & " AND fact_tipo = ? " : valores.Add(ctipo.Text)
        Return sql
    End Function

    Private Sub EjecutoConsulta()
        Try
            Dim valores As New List(Of Object)
            ' The same Condiciones feeds the grid and both reports, so each applies the filters
            ' built from the controls at the moment it runs.
            Dim dt As DataTable = LlenoGrilla(grilla, "SELECT Numero, Fecha, cliente AS Cliente, fact_tipo AS Tipo, FormaPago, vendedor AS Vendedor, fact_estado AS Estado, Total FROM view_ventas " & Condiciones(valores) & " ORDER BY Fecha", valores)
            grilla.Columns("Total").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' The total is summed from the returned table's Total column, next to the row count.
            lcant.Text = "Cantidad de Registros: " & grilla.RowCount.ToString & "     Total $ " & TotalColumna(dt, "Total")
        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        EjecutoConsulta()
    End Sub

    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        ExportoGrilla(grilla, "ventas")
    End Sub

    Private Sub menuImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImprimir.Click
        Dim valores As New List(Of Object)
        ' ConsultaLiteral gives one SQL string built from the query and its values, and that
        ' string is what the report receives.
        Dim sql As String = ConsultaLiteral("SELECT * FROM view_ventas " & Condiciones(valores) & " ORDER BY Fecha", valores)
        CrystalReport.AbroReporte_INFORME_VENTAS(sql, rep_titulo)
        CrystalReport.Show()
    End Sub

    Private Sub menuImprimirGanancia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImprimirGanancia.Click
        Dim valores As New List(Of Object)
        ' Profit per sale is Total minus fact_costo, e.g. 1200 - 900 = 300.
        Dim sql As String = ConsultaLiteral("SELECT *, Total - fact_costo AS Ganancia FROM view_ventas " & Condiciones(valores) & " ORDER BY Fecha", valores)
        CrystalReport.AbroReporte_INFORME_VENTAS_GANANCIA(sql, "Listado de Ventas con Ganancia " & rep_titulo)
        CrystalReport.Show()
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub
End Class
