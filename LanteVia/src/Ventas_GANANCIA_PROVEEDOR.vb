' Reports each supplier's summed cost, sales and profit from sales detail lines, limited to the
' logged-in entity, a date range and optionally one supplier. Condiciones supplies the WHERE
' clause to both the grid query and the printed report, so both use the same filters.
' EjecutoConsulta fills the grid and appends a TOTAL row from SumoColumna. Exportar writes the
' grid as shown, totals included, to a semicolon-separated file and opens it.
Imports System.IO
Imports System.Text
Imports System.Data.Odbc
Public Class Ventas_GANANCIA_PROVEEDOR
    Private bindingSource1 As New BindingSource()
    Private AdaptadorDeDatos As New SqlClient.SqlDataAdapter
    Dim vtitulo As String = "GANANCIA DE VENTAS POR PROVEEDOR"

    Private Sub Logs_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ltitulo.Text = vtitulo
        Me.Text = vtitulo
        LlenoCombo_PROVEEDORES_SELECCIONE(Me.cprov)
        ' "Seleccione" is the value Condiciones reads as no supplier filter.
        Me.cprov.Text = "Seleccione"
    End Sub
    Private Sub EjecutoConsulta()
        Try
            ' Profit is computed per line as (price minus cost) times quantity before summing, and
            ' suppliers are listed from highest to lowest profit.
            Dim sql As String = "SELECT prov_razsoc as Proveedor, sum(prod_cant * prod_precos) as Costo , sum(prod_cant * prod_preciou) as Ventas ,sum((prod_preciou*prod_cant)- (prod_precos*prod_cant)) as Ganancia  FROM view_ventas_detalle " & Condiciones() & "  GROUP by prov_razsoc ORDER BY sum((prod_preciou*prod_cant)- (prod_precos*prod_cant)) desc"
            Dim da As OdbcDataAdapter = New OdbcDataAdapter(sql, class_ConexionODBC.CONN_STRING)
            Dim dt As New DataTable
            ' The blank row is created before Fill but added after it, so it lands below every
            ' supplier row and becomes the TOTAL row.
            Dim dr As DataRow = dt.NewRow()
            da.Fill(dt)
            dt.Rows.Add(dr)
            grilla.DataSource = dt
            grilla.Item(0, grilla.RowCount - 1).Value = "TOTAL"
            ' Each sum runs before its own total cell is written, so that cell is still DBNull and
            ' skipped; with supplier profits of 300 and 200 the TOTAL profit is 500.
            grilla.Item(1, grilla.RowCount - 1).Value = SumoColumna(1)
            grilla.Item(2, grilla.RowCount - 1).Value = SumoColumna(2)
            grilla.Item(3, grilla.RowCount - 1).Value = SumoColumna(3)
            TamanioColumnas()
            ' The TOTAL row is not counted, so it is the number of suppliers.
            lcant.Text = "Cantidad de Registros: " & (grilla.RowCount - 1).ToString

        Catch ex As Exception

            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)
        End Try
    End Sub
    Private Function Condiciones() As String
        ' "1= 1" lets each later clause begin with "and". Quotes, credit notes and grouped
        ' invoices are excluded, and only the logged-in entity's rows count.
        Dim vcondiciones As String = " WHERE 1= 1 AND fact_tipo<>'PRESUPUESTO'   AND fact_tipo<>'NOTA DE CREDITO' and fact_estado <> 'Agrupado' AND ent_id = " & vclass_login.ent_id & "  "
        'PROVEEDORES
        If cprov.Text <> "Seleccione" Then
            ' Doubling single quotes keeps a supplier name containing an apostrophe inside the SQL
            ' literal.
            vcondiciones = vcondiciones & " and prov_razsoc = '" & Replace(cprov.Text, "'", "''") & "' "
        End If
        ' Fixed times make the range cover whole days, from midnight of fecha1 through 23:59:59 of
        ' fecha2.
        vcondiciones = vcondiciones & " and fecha >= '" & Format(fecha1.Value, "yyyy-MM-dd 00:00:00") & "'  and fecha <=  '" & Format(fecha2.Value, "yyyy-MM-dd 23:59:59") & "' "
        Return vcondiciones
    End Function
    Private Sub TamanioColumnas()
        grilla.Font = New Font("Arial ", 10, FontStyle.Regular)
        grilla.Columns(0).Width = 500
        grilla.Columns.Item(1).Width = 100
        grilla.Columns.Item(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(2).Width = 100
        grilla.Columns.Item(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(3).Width = 100
        grilla.Columns.Item(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

    End Sub
    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        EjecutoConsulta()
    End Sub

    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub
    Private Sub Exportar()
        Dim nombre_archivo As String
        Dim fila As Integer = grilla.Rows.Count
        Dim columna As Integer = Me.grilla.Columns.Count
        Dim hora_actual As String = Format(Now(), "HHmmss").ToString
        ' The name depends only on the time to the second, so two exports within one second reuse
        ' the same file.
        nombre_archivo = Path.GetTempPath() & "\export_" & hora_actual & ".csv"
        If grilla.Rows.Count = 0 Then
            Return
        End If
        ' File.OpenWrite does not truncate an existing file, so deleting first keeps leftover
        ' bytes from a longer earlier export out of the output.
        File.Delete(nombre_archivo)
        Dim flujo As Stream = File.OpenWrite(nombre_archivo)
        Dim sw As New StreamWriter(flujo, System.Text.Encoding.UTF8)
        Dim fila_actual As String = ""
        For y As Integer = 0 To columna - 1
            fila_actual = fila_actual & Me.grilla.Columns.Item(y).Name & ";"
        Next
        ' Drops the trailing semicolon left by the loop.
        fila_actual = Mid(fila_actual, 1, fila_actual.ToString.Length - 1)
        sw.WriteLine(fila_actual)
        fila_actual = Nothing
        For x As Integer = 0 To fila - 1
            For y As Integer = 0 To columna - 1
                fila_actual = fila_actual & CampoCsv(Me.grilla.Item(y, x).Value) & ";"
            Next
            fila_actual = Mid(fila_actual, 1, fila_actual.ToString.Length - 1)
            sw.WriteLine(fila_actual)
            fila_actual = Nothing
        Next
        sw.Close()
        Try
            ' Opens the CSV with the program the system associates with the extension.
            Process.Start(nombre_archivo)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try
    End Sub

    Private Sub grilla_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla.CellContentClick

    End Sub

    Private Sub menuImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImprimir.Click
        Dim unTitulo As String = "INFORME DE GANANCIA DE PROVEEDORES"
        ' Uses the grid's filters but returns only supplier and profit, aliased as prod_desc and
        ' prod_cant for the report routine.
        Dim unSql As String = "SELECT prov_razsoc as prod_desc, sum((prod_preciou*prod_cant)- (prod_precos*prod_cant)) as prod_cant  FROM view_ventas_detalle " & Condiciones() & "  GROUP by prov_razsoc ORDER BY sum((prod_preciou*prod_cant)- (prod_precos*prod_cant)) desc"
        CrystalReport.AbroReporte_INFORME_GANANCIA_PROV_MAR_RUB(unSql, unTitulo)
        CrystalReport.Show()
    End Sub
    ''' <summary>
    ''' Adds up a grid column with Val, skipping DBNull cells, and rounds to
    ''' inicioCentral.sys_cant_dec decimals; an empty grid gives 0.
    ''' </summary>
    Private Function SumoColumna(ByVal unaCol As Integer) As Double
        Dim sumo As Double
        If grilla.RowCount = 0 Then
            Return 0
        End If
        Dim ColActual As Integer = grilla.CurrentCell.ColumnIndex
        For Each row As DataGridViewRow In grilla.Rows
            If Not IsDBNull(row.Cells(unaCol).Value) Then
                sumo = sumo + Val(row.Cells(unaCol).Value)
            End If
        Next
        sumo = Math.Round(sumo, inicioCentral.sys_cant_dec)
        Return sumo
    End Function

End Class
