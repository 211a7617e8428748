''' <summary>
''' Informe de Ganancia por Marcas (Informes / Informe de Ganancia por Marcas), como Ventas_GANANCIA_RUBRO: costo,
''' venta y ganancia de lo vendido de cada marca (view_ventas_detalle) entre dos fechas; se imprime con
''' AbroReporte_INFORME_GANANCIA_PROV_MAR_RUB (rep_ganancias_prov_mar_rub).
''' </summary>
Public Class Ventas_GANANCIA_MARCAS
    Private vtitulo As String = "INFORME DE GANANCIA POR MARCAS"

    Private Sub Ventas_GANANCIA_MARCAS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LIBRERIAS.LlenoCombo_MARCAS_selec(cmar, vclass_login.VPS_ID)
        cmar.SelectedIndex = 0
        fecha1.Value = New Date(Today.Year, Today.Month, 1)
        fecha2.Value = Today
    End Sub

    ''' <summary>
    ''' Budgets, credit notes and grouped invoices are not counted as sales, as in Ventas_GANANCIA_RUBRO.
    ''' "Seleccione" is no brand filter. valores recibe el de cada ?, en orden.
    ''' </summary>
    Private Function Condiciones(ByVal valores As List(Of Object)) As String
        Dim sql As String = " WHERE fact_tipo <> 'PRESUPUESTO' AND fact_tipo <> 'NOTA DE CREDITO' AND fact_estado <> 'Agrupado' AND ent_id = ? AND fecha >= ? AND fecha < ? "
        valores.AddRange(New Object() {vclass_login.ent_id, fecha1.Value.Date, fecha2.Value.Date.AddDays(1)})
        If cmar.Text <> "Seleccione" Then sql = sql & " AND marca = ? " : valores.Add(cmar.Text)
        Return sql
    End Function

    Private Sub EjecutoConsulta()
        Try
            Dim valores As New List(Of Object)
            Dim dt As DataTable = LlenoGrilla(grilla, "SELECT marca AS Marcas, SUM(prod_cant) AS Cantidad, SUM(prod_cant * prod_precos) AS Costo, SUM(prod_cant * prod_preciou) AS Ventas, SUM((prod_preciou*prod_cant) - (prod_precos*prod_cant)) AS Ganancia FROM view_ventas_detalle " & Condiciones(valores) & " GROUP BY marca ORDER BY Ganancia DESC", valores)
            For i As Integer = 1 To 4
                grilla.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Next
            lcant.Text = "Cantidad de Registros: " & grilla.RowCount.ToString & "     Ventas $ " & TotalColumna(dt, "Ventas") & "     Ganancia $ " & TotalColumna(dt, "Ganancia")
        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        EjecutoConsulta()
    End Sub

    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        ExportoGrilla(grilla, "inf_gan_mar")
    End Sub

    Private Sub menuImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImprimir.Click
        ' Only brand and profit are printed, as for categories and suppliers.
        Dim valores As New List(Of Object)
        Dim sql As String = ConsultaLiteral("SELECT marca AS prod_desc, SUM((prod_preciou*prod_cant) - (prod_precos*prod_cant)) AS prod_cant FROM view_ventas_detalle " & Condiciones(valores) & " GROUP BY marca ORDER BY SUM((prod_preciou*prod_cant) - (prod_precos*prod_cant)) DESC", valores)
        CrystalReport.AbroReporte_INFORME_GANANCIA_PROV_MAR_RUB(sql, vtitulo)
        CrystalReport.Show()
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub
End Class
