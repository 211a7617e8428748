''' <summary>
''' Informe de Productos Vendidos (Informes / Informe de Productos Vendidos): la cantidad vendida de cada
''' producto (view_productos_vendidos) de la entidad entre dos fechas, por rubro y marca, de la mas vendida a la
''' menos; se imprime con Impresion_REPORTE_RANKING_PROD (rep_ranking_prod).
''' </summary>
Public Class Ventas_RANKING_PRODUCTOS

    Private Sub Ventas_RANKING_PRODUCTOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LIBRERIAS.LlenoCombo_RUBROS_selec(crub, vclass_login.VPS_ID)
        crub.SelectedIndex = 0
        LIBRERIAS.LlenoCombo_MARCAS_selec(cmar, vclass_login.VPS_ID)
        cmar.SelectedIndex = 0
        fecha1.Value = New Date(Today.Year, Today.Month, 1)
        fecha2.Value = Today
    End Sub

    ''' <summary>
    ''' Una fila por producto con los campos dados; "Seleccione" en rubro o marca es sin filtro. valores
    ''' recibe el de cada ?, en orden.
    ''' </summary>
    Private Function Consulta(ByVal campos As String, ByVal valores As List(Of Object)) As String
        Dim sql As String = "SELECT " & campos & " FROM view_productos_vendidos WHERE ent_id = ? AND Fecha >= ? AND Fecha < ? "
        valores.AddRange(New Object() {vclass_login.ent_id, fecha1.Value.Date, fecha2.Value.Date.AddDays(1)})
        If crub.Text <> "Seleccione" Then sql = sql & " AND Rubro = ? " : valores.Add(crub.Text)
        If cmar.Text <> "Seleccione" Then sql = sql & " AND Marca = ? " : valores.Add(cmar.Text)
        Return sql & " GROUP BY prod_id ORDER BY SUM(prod_cant) DESC, prod_desc"
    End Function

    Private Sub EjecutoConsulta()
        Try
            Dim valores As New List(Of Object)
            Dim dt As DataTable = LlenoGrilla(grilla, Consulta("prod_id AS Codigo, prod_desc AS Producto, Rubro, Marca, SUM(prod_cant) AS Cantidad", valores), valores)
            grilla.Columns("Cantidad").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            lcant.Text = "Cantidad de Registros: " & grilla.RowCount.ToString & "     Unidades vendidas: " & TotalColumna(dt, "Cantidad")
        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        EjecutoConsulta()
    End Sub

    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        ExportoGrilla(grilla, "ranking_productos")
    End Sub

    Private Sub menuImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImprimir.Click
        Dim valores As New List(Of Object)
        Dim sql As String = ConsultaLiteral(Consulta("prod_id, prod_desc, Rubro, Marca, SUM(prod_cant) AS prod_cant", valores), valores)
        CrystalReport.Impresion_REPORTE_RANKING_PROD(sql)
        CrystalReport.Show()
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub
End Class
