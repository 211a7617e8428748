' Lists sales for the accounting report: the filter controls are turned into a WHERE clause, the
' matching rows are loaded from the database over ODBC, and the result is shown in the grid.
' Condiciones builds the filter, and both EjecutoConsulta and the print handlers use it. The date
' selector cFecTip decides which date column is filtered and which SQL branch runs, so the two
' must stay in step. The per-row actions read the hidden sale number in grid column 0 and pass it
' to report or editing forms.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Text

Public Class Ventas_CONTABLES_LIST

    Dim bindingSource1 As New BindingSource()
    Dim AdaptadorDeDatos As New SqlDataAdapter()

    Private vtitulo As String = "INFORME DE VENTAS CONTABLES"
    Private rep_titulo As String = ""

    Private Sub Logs_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ltitulo.Text = vtitulo
        Me.Text = vtitulo

        LIBRERIAS.LlenoCombo_CLIENTES(cclie)
        LIBRERIAS.LlenoCombo_Tipo_de_Venta(ctipo)

        ' This default makes EjecutoConsulta and Condiciones use the delivery-note date and
        ' numbering branch until the user picks another option.
        cFecTip.Text = "Fecha Remito"

    End Sub

    ''' <summary>
    ''' Fills the grid from the current filters and then resizes the columns; any failure is shown
    ''' in a message box and the grid keeps its previous data.
    ''' </summary>
    Private Sub EjecutoConsulta()
        Try
            Dim sql As String

            ' The text must match the check in Condiciones exactly, so the WHERE clause filters
            ' the same date column that this branch selects.
            If cFecTip.Text = "Fecha Remito" Then

                ' Each side of the UNION takes normal sales from view_ventas, with credit notes
                ' excluded, plus the rows of view_ventas_nc. UNION also drops identical rows. The
                ' number shows an empty pto_venta as 0001 and pads numero to 8 digits, so 123
                ' becomes 0001-00000123. The net amounts come from VAT-inclusive totals: an iva21
                ' of 121.00 divided by 1.21 gives 100.00.
                sql = _
                    "   SELECT numero, Fecha         ,  " & _
                    "cast(concat(IF(pto_venta ='','0001',pto_venta),'-',LPAD(numero,'8','0')) as CHAR) as " & _
                    "   RemitoNro,fact_tipo as Tipo, Cliente as Cliente, clie_cuit as Cuit, " & _
                    "(total) as TotalRemito, " & _
                    "fiscal_iva as TotIVA, round(iva21/1.21,2) as Neto21, round(iva10/1.105,2) as Neto105, round(iva27/1.27,2) as Neto27, iva0 as NoGrav ," & _
                    "fiscal_total as TotalFiscal FROM view_ventas " & Condiciones() & " AND (fact_tipo <> 'NOTA DE CREDITO') " & _
                    "  UNION SELECT numero, Fecha as Fecha, " & _
                    " cast(concat(IF(pto_venta ='','0001',pto_venta),'-',LPAD(numero,'8','0')) as CHAR) as    " & _
                    "RemitoNro,fact_tipo as Tipo, Cliente as Cliente, clie_cuit as Cuit, " & _
                    "(total) as TotalRemito, " & _
                    "fiscal_iva as TotIVA, round(iva21/1.21,2) as Neto21, round(iva10/1.105,2) as Neto105, round(iva27/1.27,2) as Neto27, iva0 as NoGrav ," & _
                    "fiscal_total as TotalFiscal FROM view_ventas_nc " & Condiciones() & "  "
            Else
                ' The invoice branch uses fiscal_numero and the billing date, and it shows the net
                ' amount as fiscal_total minus fiscal_iva. For example, 121 minus 21 gives 100.
                ' Both branches return 13 columns in the same order, which TamanioColumnas depends
                ' on.
                sql = _
                    "SELECT numero, fact_fecha_facturacion as Fecha, " & _
                    " cast(concat(IF(pto_venta ='','0001',pto_venta),'-',LPAD(fiscal_numero,'8','0')) as CHAR) as    " & _
                    "FactNumero,fact_tipo as Tipo, Cliente as Cliente, clie_cuit as Cuit, " & _
                    "(fiscal_total- fiscal_iva) as TotalNeto, " & _
                    "fiscal_iva as TotIVA, round(iva21/1.21,2) as Neto21, round(iva10/1.105,2) as Neto105, round(iva27/1.27,2) as Neto27, iva0 as NoGrav ," & _
                    "fiscal_total as TotalFiscal FROM view_ventas " & Condiciones() & "  AND (fact_tipo <> 'NOTA DE CREDITO')  " & _
                    "  UNION SELECT numero, fact_fecha_facturacion as Fecha, " & _
                    " cast(concat(IF(pto_venta ='','0001',pto_venta),'-',LPAD(fiscal_numero,'8','0')) as CHAR) as " & _
                    "FactNumero,fact_tipo as Tipo, Cliente as Cliente, clie_cuit as Cuit, " & _
                    "(fiscal_total- fiscal_iva) as TotalNeto, " & _
                    "fiscal_iva as TotIVA, round(iva21/1.21,2) as Neto21, round(iva10/1.105,2) as Neto105, round(iva27/1.27,2) as Neto27, iva0 as NoGrav ," & _
                    "fiscal_total as TotalFiscal FROM view_ventas_nc " & Condiciones() & "  "
            End If


            Dim adapter As New Odbc.OdbcDataAdapter(sql, class_ConexionODBC.CONN_STRING)
            Dim tds As New DataTable()

            adapter.Fill(tds)

            ' The new DataTable replaces the grid's source, and the column widths are then applied
            ' to its freshly generated columns.
            grilla.DataSource = tds
            TamanioColumnas()

            lcant.Text = "Cantidad de Registros: " & grilla.RowCount.ToString


        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" + vbNewLine & ex.Message)
        End Try

    End Sub
    Private Function Condiciones() As String

        rep_titulo = ""
        Condiciones = " WHERE 1= 1 and fact_estado <> 'Eliminado'  "


        'Clientes
        If LCase(cclie.Text) <> LCase("Todos") Then
            ' The list shows "name (Cod.id)": the sales are found by the id behind it.
            Condiciones = Condiciones & " AND clie_id = '" & Convert.ToString(cclie.SelectedValue) & "' "
        End If
        'Tipo de Venta
        If LCase(ctipo.Text) <> LCase("Todos") Then
            ' Backslashes are doubled before single quotes are doubled, so a value such as O'X
            ' becomes O''X inside the quoted literal.
            Condiciones = Condiciones & " AND fact_tipo = '" & Replace(Replace(ctipo.Text, "\", "\\"), "'", "''") & "' "
        End If

        If cFecTip.Text = "Fecha Remito" Then
            ' The range covers both days in full: from midnight on fecha1 to 23:59:59 on fecha2.
            ' When both pickers show the same day, that whole day is included.
            Condiciones = Condiciones & " and fecha >= '" & Format(fecha1.Value, "yyyy-MM-dd 00:00:00") & "' " & _
                                      " and fecha <=  '" & Format(fecha2.Value, "yyyy-MM-dd 23:59:59") & "' "
        Else
            Condiciones = Condiciones & " and fact_fecha_facturacion >= '" & Format(fecha1.Value, "yyyy-MM-dd 00:00:00") & "' " & _
                                      " and fact_fecha_facturacion <=  '" & Format(fecha2.Value, "yyyy-MM-dd 23:59:59") & "' "
        End If

    End Function
    ''' <summary>
    ''' The column indexes assume the 13-column order produced by EjecutoConsulta, and any change to
    ''' the SELECT lists must be matched here.
    ''' </summary>
    Private Sub TamanioColumnas()
        grilla.Font = New Font("Arial ", 9, FontStyle.Regular)

        grilla.Columns(0).Width = 60        'numero
        ' The column is hidden but not removed, because the row actions below read the sale number
        ' from index 0.
        grilla.Columns(0).Visible = False

        grilla.Columns(1).Width = 150        'fecha

        grilla.Columns(2).Width = 110        'numero de comprobante
        grilla.Columns(3).Width = 120        'tipo
        grilla.Columns(4).Width = 240        'cliente
        grilla.Columns(5).Width = 100        'cuit

        grilla.Columns(6).Width = 70        'total
        grilla.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(7).Width = 70        'iva
        grilla.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(8).Width = 70        'neto 21
        grilla.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(9).Width = 70        'neto 10.5
        grilla.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(10).Width = 70        'neto 27
        grilla.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(11).Width = 70        'no gravado
        grilla.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(12).Width = 70        'total fiscal
        grilla.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight


    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click

        EjecutoConsulta()
    End Sub

    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub
    ''' <summary>
    ''' Writes the grid to a semicolon-separated UTF-8 file in the temp folder and opens it with the
    ''' program associated with .csv files.
    ''' </summary>
    Private Sub Exportar()
        Dim archivo As String
        Dim filas As Integer, fila As Object
        Dim columnas As Integer, columna As Object
        Dim linea As Object

        filas = grilla.Rows.Count
        columnas = grilla.Columns.Count
        Dim stamp As String
        ' Using the hour, minute and second as the name means that two exports in the same second
        ' share one file, and the Delete below clears the earlier one.
        stamp = Format(Now, "HHmmss").ToString()

        archivo = System.IO.Path.GetTempPath & "\export_" & stamp & ".csv"

        ' If the grid is empty, the method returns before it touches any file.
        If grilla.Rows.Count = 0 Then Exit Sub
        File.Delete(archivo)

        Dim ArchivoExcel As Stream = File.OpenWrite(archivo)
        Dim gw As New StreamWriter(ArchivoExcel, System.Text.Encoding.UTF8)
        linea = ""
        For columna = 0 To columnas - 1
            linea = linea & grilla.Columns(columna).Name & ";"
        Next

        ' Removes the last separator, so a header of three names ends as A;B;C and not A;B;C;.
        linea = Mid(linea, 1, linea.ToString.Length - 1)
        gw.WriteLine(linea)
        linea = Nothing

        For fila = 0 To filas - 1
            For columna = 0 To columnas - 1
                ' Each cell value goes through CampoCsv before it is joined into the line.
                linea = linea & CampoCsv(grilla.Item(columna, fila).Value) & ";"
            Next
            linea = Mid(linea, 1, linea.ToString.Length - 1)
            gw.WriteLine(linea)
            linea = Nothing
        Next fila

        gw.Close()

        Try
            System.Diagnostics.Process.Start(archivo)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try
    End Sub

    Private Sub menuImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImprimir.Click

        Dim sql As String

        ' The report queries only view_ventas with the current filters, so it does not include the
        ' view_ventas_nc rows that the grid adds.
        sql = "SELECT * FROM view_ventas " & Condiciones()

        Call CrystalReport.AbroReporte_INFORME_FISCAL(sql, rep_titulo)
        CrystalReport.Show()
    End Sub

    Private Sub VerResumenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerResumenToolStripMenuItem.Click


        If grilla.Rows.Count = 0 Then Exit Sub

        Dim idremito As Double
        ' The hidden sale number of the selected row is read into a Double and written into a
        ' quoted literal in the detail query.
        idremito = grilla.Item(0, grilla.CurrentRow.Index).Value

        Dim sql As String
        sql = "SELECT * FROM view_ventas_detalle where numero = '" & idremito & "' "

        Call CrystalReport.AbroReporte_VENTAS_DETALLE(sql)
        CrystalReport.Show()

    End Sub

    Private Sub ImprimirPedidoXToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirPedidoXToolStripMenuItem.Click

        If grilla.Rows.Count = 0 Then Exit Sub

        Dim sql As String
        ' The same hidden number is used here, but it goes into the SQL unquoted.
        sql = "SELECT * FROM view_ventas_detalle  WHERE   numero= " & grilla.Item(0, grilla.CurrentRow.Index).Value & " "

        Call CrystalReport.AbroReporte_REMITO_CLIENTE(sql, "PEDIDO (X)")
        CrystalReport.Show()


    End Sub

    Private Sub VerGestionDeVentaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerGestionDeVentaToolStripMenuItem.Click


        If grilla.Rows.Count = 0 Then Exit Sub
        ' The form is shown first and the search type is set to Remito, and only then is the sale
        ' selected by its number.
        Ventas_GESTION.Show()
        Ventas_GESTION.tipobus.Text = "Remito"
        Call Ventas_GESTION.SeleccionoVentaRemotamente(grilla.Item(0, grilla.CurrentRow.Index).Value)


    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Prints a wide sheet-style sales report with the same filters as menuImprimir, through the
    ''' view_ventas query.
    ''' </summary>
    Private Sub ImprimirListaSabana_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim sql As String

        sql = "SELECT * FROM view_ventas " & Condiciones()

        Call CrystalReport.AbroReporte_INFORME_VENTAS_SABANA(sql, rep_titulo)
        CrystalReport.Show()
    End Sub

    Private Sub ModificarDatosFiscalesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarDatosFiscalesToolStripMenuItem.Click

        If grilla.Rows.Count = 0 Then Exit Sub

        ' The ID is assigned before ShowDialog, which blocks until the editor closes. The grid is
        ' not queried again afterwards, so it keeps showing the old values until the next search.
        VENTAS_Libro_IVA_MOD.unaVentaID = grilla.Item(0, grilla.CurrentRow.Index).Value
        VENTAS_Libro_IVA_MOD.ShowDialog()

    End Sub
End Class
