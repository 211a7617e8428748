''' <summary>
''' Informe de Movimientos de Stock (Informes / Informe de Movimientos de Stock): lo vendido y lo comprado de
''' cada producto (view_stock_mov) entre dos fechas, por codigo o descripcion; se imprime el detalle con
''' AbroReporte_STOCK_MOV (rep_stock_MOV).
''' </summary>
Public Class Informe_Stock_MOV

    Private Sub Informe_Stock_MOV_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The default range runs from the first day of the current month to today.
        fecha1.Value = New Date(Today.Year, Today.Month, 1)
        fecha2.Value = Today
    End Sub

    ''' <summary>Filtros de la grilla y del informe; valores recibe el de cada ?, en orden.</summary>
    Private Function Condiciones(ByVal valores As List(Of Object)) As String
        ' The upper bound is exclusive and one day past fecha2, so every time on fecha2 is
        ' included. Picking 1 to 15 March gives fecha >= 1 March and fecha < 16 March.
        Dim sql As String = " WHERE fecha >= ? AND fecha < ? "
        ' Values are appended in the same order as the placeholders, so the caller must pass an
        ' empty list.
        valores.AddRange(New Object() {fecha1.Value.Date, fecha2.Value.Date.AddDays(1)})
        ' The product text is bound twice: as an exact code and as a description substring, so
        ' "cam" becomes "%cam%".
        If tprod.Text.Trim <> "" Then sql = sql & " AND (prod_id = ? OR prod_desc LIKE ?) " : valores.Add(tprod.Text.Trim) : valores.Add("%" & tprod.Text.Trim & "%")
        Return sql
    End Function

    Private Sub EjecutoConsulta()
        Try
            Dim valores As New List(Of Object)
            ' The string concatenation calls Condiciones first, so valores is filled before
            ' LlenoGrilla receives it. Rows are grouped per product with sold and bought totals.
            LlenoGrilla(grilla, "SELECT prod_id AS Codigo, prod_desc AS Producto, SUM(CantVend) AS Vendido, SUM(CantComp) AS Comprado FROM view_stock_mov " & Condiciones(valores) & " GROUP BY prod_id ORDER BY prod_desc", valores)
            ' The columns are found by their SQL aliases, so renaming Vendido or Comprado breaks
            ' these lines.
            grilla.Columns("Vendido").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            grilla.Columns("Comprado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            lcant.Text = "Cantidad de Registros: " & grilla.RowCount.ToString
        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        EjecutoConsulta()
    End Sub

    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        ExportoGrilla(grilla, "stock_mov")
    End Sub

    Private Sub menuImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImprimir.Click
        Dim valores As New List(Of Object)
        ' This uses the same filters and values as the grid but returns ungrouped detail rows,
        ' ordered by product and then date.
        Dim sql As String = ConsultaLiteral("SELECT * FROM view_stock_mov " & Condiciones(valores) & " ORDER BY prod_desc, fecha", valores)
        CrystalReport.AbroReporte_STOCK_MOV(sql, "Movimientos de Stock del " & Format(fecha1.Value, "dd/MM/yyyy") & " al " & Format(fecha2.Value, "dd/MM/yyyy"))
        CrystalReport.Show()
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub
End Class
