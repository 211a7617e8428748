' Builds a profit-by-category sales report for the logged-in entity, shows it in a grid with a
' totals row, and can export that grid to a semicolon-separated file or send a reduced query to a
' report viewer. Condiciones turns the category combo and the two date pickers into the WHERE
' clause shared by the grid query and the print query. EjecutoConsulta fills the grid, appends a
' blank row and fills it with SumoColumna totals. Exportar writes whatever the grid currently
' holds, so the query should be run first.
Imports System.Data.SqlClient
Imports System.IO

Public Class Ventas_GANANCIA_RUBRO
    Dim bindingSource1 As New BindingSource
    Dim AdaptadorDeDatos As New SqlDataAdapter
    Dim vtitulo As String = "INFORME DE GANANCIA POR RUBROS"

    Private Sub Logs_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ltitulo.Text = vtitulo
        Me.Text = vtitulo

        ' The combo is filled with the entity's categories, and the text "Seleccione" acts as the
        ' "no category filter" marker that Condiciones checks.
        LIBRERIAS.LlenoCombo_RUBROS_selec(Me.crub, vclass_login.ent_id)
        crub.Text = "Seleccione"
    End Sub

    Private Sub EjecutoConsulta()
        Try
            Dim sql As String = ""
            ' Ganancia per category is sales minus cost. For example, 3 units sold at 10 with cost
            ' 6 give Ventas 30, Costo 18 and Ganancia 12. Rows are ordered by that profit, highest
            ' first.
            sql = "SELECT rubro as Rubros, sum(prod_cant) as Cantidad, sum(prod_cant * prod_precos) as Costo , sum(prod_cant * prod_preciou) as Ventas ,sum((prod_preciou*prod_cant)- (prod_precos*prod_cant)) as Ganancia  FROM view_ventas_detalle " & Condiciones() & "  GROUP by rubro ORDER BY sum((prod_preciou*prod_cant)- (prod_precos*prod_cant)) desc"
            Dim ADAPTADER As New Odbc.OdbcDataAdapter(sql, class_ConexionODBC.CONN_STRING)
            Dim DATATABLE As New DataTable
            ' The empty row is created before Fill but added after it, so it becomes the last row
            ' and holds the totals.
            Dim rowS As DataRow = DATATABLE.NewRow

            ADAPTADER.Fill(DATATABLE)
            DATATABLE.Rows.Add(rowS)
            grilla.DataSource = DATATABLE

            grilla.Item(0, grilla.RowCount - 1).Value = "TOTAL"
            ' When each total is computed, the last row's numeric cells are still DBNull.
            ' SumoColumna skips them, so a total never includes itself.
            grilla.Item(1, grilla.RowCount - 1).Value = SumoColumna(1)
            grilla.Item(2, grilla.RowCount - 1).Value = SumoColumna(2)
            grilla.Item(3, grilla.RowCount - 1).Value = SumoColumna(3)
            grilla.Item(4, grilla.RowCount - 1).Value = SumoColumna(4)

            TamanioColumnas()
            ' One is subtracted so the totals row is not counted as a record.
            lcant.Text = "Cantidad de Registros: " & (grilla.RowCount - 1).ToString
        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & Chr(13) & Chr(10) & ex.Message)
        End Try
    End Sub

    Private Function Condiciones() As String
        Dim condSQL As String
        ' Quotes, credit notes and rows in state 'Agrupado' are always excluded, and results are
        ' limited to the current entity.
        condSQL = " WHERE 1= 1 AND fact_tipo<>'PRESUPUESTO'   AND fact_tipo<>'NOTA DE CREDITO'  and fact_estado <> 'Agrupado' AND ent_id = " & vclass_login.ent_id & " "
        If crub.Text <> "Seleccione" Then
            ' Single quotes in the category text are doubled so the SQL string literal stays
            ' closed.
            condSQL = condSQL & " and rubro = '" & crub.Text.Replace("'", "''") & "' "
        End If
        ' The range runs from the start of fecha1's day to the last second of fecha2's day, so
        ' both chosen days are fully included.
        condSQL = condSQL & " and fecha >= '" & Format(fecha1.Value, "yyyy-MM-dd 00:00:00") & "'  and fecha <=  '" & Format(fecha2.Value, "yyyy-MM-dd 23:59:59") & "' "
        Return condSQL
    End Function

    Private Sub TamanioColumnas()
        grilla.Font = New Font("Arial ", 10, FontStyle.Regular)
        grilla.Columns(0).Width = 430
        grilla.Columns(1).Width = 100
        grilla.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        grilla.Columns(2).Width = 100
        grilla.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(3).Width = 100
        grilla.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(4).Width = 100
        grilla.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        EjecutoConsulta()
    End Sub
    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub

    Private Sub Exportar()
        Dim CSVFILE As String
        Dim strLinea As Object
        Dim Row As Object
        Dim Col As Object
        ' CantCol holds the row count and CantRow the column count, and the loops below use them
        ' that way.
        Dim CantCol As Integer = grilla.Rows.Count
        Dim CantRow As Integer = grilla.Columns.Count

        Dim HoraString As String = Format(Now, "HHmmss").ToString

        ' The file name carries the current time down to the second, so exports made in different
        ' seconds get different files.
        CSVFILE = Path.GetTempPath() & "\" & "inf_gan_rub_" & HoraString & ".csv"

        If grilla.Rows.Count = 0 Then
            Exit Sub
        End If

        'Borro archivo temporal si es que existe
        File.Delete(CSVFILE)

        'Creo el archivo vacío
        Dim fs As Stream
        Dim s As StreamWriter

        fs = File.OpenWrite(CSVFILE)

        s = New StreamWriter(fs, System.Text.Encoding.UTF8)

        strLinea = ""
        'Creo los encabezados
        For Col = 0 To CantRow - 1
            strLinea = strLinea & grilla.Columns.Item(Col).Name & ";"

        Next Col

        ' Mid drops the trailing semicolon left by the loop.
        strLinea = Mid(strLinea, 1, strLinea.ToString().Length - 1)
        s.WriteLine(strLinea)
        strLinea = Nothing
        'Creo las filas
        For Row = 0 To CantCol - 1
            For Col = 0 To CantRow - 1
                ' Every grid cell, including the TOTAL row, goes through CampoCsv before being
                ' joined with semicolons.
                strLinea = strLinea & CampoCsv(grilla.Item(Col, Row).Value) & ";"
            Next

            strLinea = Mid(strLinea, 1, strLinea.ToString().Length - 1)

            s.WriteLine(strLinea)
            strLinea = Nothing
        Next Row

        s.Close()

        'Creo un proceso nuevo de windows para abrir el archivo y comenzar las transacciones propias de ese tipo de archivo
        'Ahora podra utlizar la hoja de calculos Calc o Microsoft Excel si teni instalado el Office

        Try
            ' Starting the file path opens it with the program associated with .csv files.
            Process.Start(CSVFILE)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, ex.Source)
        End Try
    End Sub

    Private Sub grilla_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla.CellContentClick

    End Sub

    Private Sub menuImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImprimir.Click
        Dim vtitulo As String = "INFORME DE GANANCIA POR RUBROS"
        ' Category and profit are aliased as prod_desc and prod_cant so they fit the report's
        ' fields. The report gets the same filter as the grid but only those two values.
        Dim sql As String = "SELECT rubro as prod_desc, sum((prod_preciou*prod_cant)- (prod_precos*prod_cant)) as prod_cant  FROM view_ventas_detalle " & Condiciones() & "  GROUP by rubro ORDER BY sum((prod_preciou*prod_cant)- (prod_precos*prod_cant)) desc"
        CrystalReport.AbroReporte_INFORME_GANANCIA_PROV_MAR_RUB(sql, vtitulo)
        CrystalReport.Show()
    End Sub

    Private Function SumoColumna(ByVal unaCol As Integer) As Double
        Dim vTotal As Double
        If grilla.RowCount <> 0 Then
            Dim elegido As Integer
            Dim row As DataGridViewRow
            elegido = grilla.CurrentCell.ColumnIndex
            For Each row In grilla.Rows
                If Not IsDBNull(row.Cells(unaCol).Value) Then
                    vTotal = vTotal + Val(row.Cells(unaCol).Value)
                End If
            Next
            ' Val reads the cell's leading number, and the sum is rounded to
            ' inicioCentral.sys_cant_dec decimals. An empty grid returns 0.
            Return Math.Round(vTotal, inicioCentral.sys_cant_dec)
        Else
            Return vTotal
        End If

    End Function
End Class
