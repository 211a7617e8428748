' Lists invoices, debit notes and credit notes for a date range as a sales VAT book, splitting
' each VAT bucket into net and tax amounts and negating credit notes. Condiciones builds the
' shared WHERE clause from the form's filter controls, and the grid query, the printed reports and
' the book report all append it. EjecutoConsulta fills the grid and adds a totals row as the last
' row. The consistency check, the CSV export and the per-row menu actions all read that grid. The
' text export first runs a stored procedure, then writes one file from ventas_exp_comp and a
' second from ventas_exp_alic.
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.IO
Imports System.Text

Public Class Ventas_LIBRO_IVA
    Private bindingSource1 As New BindingSource()
    Private AdaptadorDeDatos As New SqlDataAdapter()
    ''' <summary>
    ''' Caption for both the title label and the window, set on load.
    ''' </summary>
    Dim vtitulo As String = "LIBRO DE IVA VENTAS"
    ''' <summary>
    ''' Report subtitle passed to the Crystal reports; Condiciones resets it to empty on every call.
    ''' </summary>
    Dim rep_titulo As String = ""

    ''' <summary>
    ''' Loads the client and receipt-type combos, and shows the bInfoFE button only when the
    ''' invoicing mode is "FACTURA ELECTRONICA".
    ''' </summary>
    Private Sub Logs_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ltitulo.Text = vtitulo
        Me.Text = vtitulo
        LIBRERIAS.LlenoCombo_CLIENTES(cclie)
        LIBRERIAS.LlenoCombo_LIBRO_IVA_VENTAS(ctipo)

        If inicioCentral.sys_FormaFactura = "FACTURA ELECTRONICA" Then
            bInfoFE.Visible = True
        Else
            bInfoFE.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Runs the book query into the grid, then appends one extra row that holds the column totals.
    ''' </summary>
    Private Sub EjecutoConsulta()
        Try
            Dim consulta As String
            ' When sys_decim_fisc is 1, fiscal_total is divided by 100 (12345 becomes 123.45);
            ' otherwise it is used as stored.
            If inicioCentral.sys_decim_fisc = 1 Then
                ' Each VAT column holds a gross amount split into net and tax; for iva10 = 110.50
                ' that gives Neto10 = 100.00 and Iva10 = 10.50, and for iva21 = 121 it gives
                ' Neto21 = 100 and Iva21 = 21. NroComprob joins point of sale and number, so an
                ' empty pto_venta with fiscal_numero 123 gives 0001-00000123. The second SELECT
                ' reads credit notes and negates their net, tax and non-taxed amounts. UNION drops
                ' rows that come out identical in both halves.
                consulta = "   SELECT numero, fact_fecha_facturacion as Fecha,fact_tipo as TipoComprob, " _
                    & " cast(concat(IF(pto_venta ='','0001',pto_venta),'-',LPAD(fiscal_numero,'8','0')) as CHAR) as NroComprob, " _
                    & "Cliente as RazonSocial, clie_cuit as Cuit, " _
                    & "   round(iva10/1.105,2) as Neto10," _
                    & "round(iva10-round(iva10/1.105,2),2) as Iva10," _
                    & "   round(iva21/1.21,2) as Neto21, round(iva21-round(iva21/1.21,2),2) as Iva21, " _
                    & "  round(iva27/1.27,2) as Neto27,round(iva27-round(iva27/1.27,2),2) as Iva27," _
                    & " iva0 as NoGrav, imp_int_tot as ImpInterno" _
                    & "   ,(fiscal_total/100) as ImpTotal" _
                    & " FROM view_ventas " & Condiciones() _
                    & "   UNION SELECT numero, fact_fecha_facturacion as Fecha,fact_tipo as TipoComprob, " _
                    & " cast(concat(IF(pto_venta ='','0001',pto_venta),'-',LPAD(fiscal_numero,'8','0')) as CHAR) as NroComprob, " _
                    & "Cliente as RazonSocial, clie_cuit as Cuit, " _
                    & "   round(iva10/1.105,2)*-1 as Neto10," _
                    & "round(iva10-round(iva10/1.105,2),2)*-1 as Iva10," _
                    & "   round(iva21/1.21,2)*-1 as Neto21, round(iva21-round(iva21/1.21,2),2)*-1 as Iva21, " _
                    & "  round(iva27/1.27,2)*-1 as Neto27,round(iva27-round(iva27/1.27,2),2)*-1 as Iva27," _
                    & " iva0 *-1 as NoGrav, imp_int_tot as ImpInterno" _
                    & "   ,(fiscal_total/100) as ImpTotal" _
                    & " FROM view_ventas_nc " & Condiciones() _
                    & "  "
            Else
                consulta = "   SELECT numero, fact_fecha_facturacion as Fecha,fact_tipo as TipoComprob, " _
                    & " cast(concat(IF(pto_venta ='','0001',pto_venta),'-',LPAD(fiscal_numero,'8','0')) as CHAR) as NroComprob, " _
                    & "Cliente as RazonSocial, clie_cuit as Cuit, " _
                    & "   round(iva10/1.105,2) as Neto10, round(iva10-round(iva10/1.105,2),2) as Iva10," _
                    & "   round(iva21/1.21,2) as Neto21,round(iva21-round(iva21/1.21,2),2) as Iva21, " _
                    & "  round(iva27/1.27,2) as Neto27,round(iva27-round(iva27/1.27,2),2) as Iva27," _
                    & " iva0 as NoGrav, imp_int_tot as ImpInterno" _
                    & "   ,fiscal_total as ImpTotal" _
                    & " FROM view_ventas " & Condiciones() _
                    & "   UNION SELECT numero, fact_fecha_facturacion as Fecha,fact_tipo as TipoComprob, " _
                    & " cast(concat(IF(pto_venta ='','0001',pto_venta),'-',LPAD(fiscal_numero,'8','0')) as CHAR) as NroComprob, " _
                    & "Cliente as RazonSocial, clie_cuit as Cuit, " _
                    & "   round(iva10/1.105,2)*-1 as Neto10, round(iva10-round(iva10/1.105,2),2)*-1 as Iva10," _
                    & "   round(iva21/1.21,2)*-1 as Neto21,round(iva21-round(iva21/1.21,2),2)*-1 as Iva21, " _
                    & "  round(iva27/1.27,2)*-1 as Neto27,round(iva27-round(iva27/1.27,2),2)*-1 as Iva27," _
                    & " iva0 *-1 as NoGrav, imp_int_tot as ImpInterno" _
                    & "   ,fiscal_total as ImpTotal" _
                    & " FROM view_ventas_nc " & Condiciones() _
                    & "  "
            End If

            ' Condiciones was called once for each half of the UNION, so both halves share the
            ' same filters.
            Dim miAdaptador As New System.Data.Odbc.OdbcDataAdapter(consulta, class_ConexionODBC.CONN_STRING)
            Dim dt As New DataTable
            Dim dr As DataRow

            ' An empty row is created here and added after Fill, so it lands last in the grid and
            ' holds the totals.
            dr = dt.NewRow
            miAdaptador.Fill(dt)

            dt.Rows.Add(dr)
            grilla.DataSource = dt

            ' Marks the totals row with TOTAL and gives it numero 0 in the hidden id column.
            grilla.Item(2, grilla.RowCount - 1).Value = "TOTAL"
            grilla.Item(0, grilla.RowCount - 1).Value = "0"

            ' Columns 6 to 14 are Neto10 through ImpTotal. Each column is summed while its own
            ' cell in the totals row is still DBNull, so SumoColumna skips that cell.
            grilla.Item(6, grilla.RowCount - 1).Value = SumoColumna(6)
            grilla.Item(7, grilla.RowCount - 1).Value = SumoColumna(7)
            grilla.Item(8, grilla.RowCount - 1).Value = SumoColumna(8)
            grilla.Item(9, grilla.RowCount - 1).Value = SumoColumna(9)
            grilla.Item(10, grilla.RowCount - 1).Value = SumoColumna(10)
            grilla.Item(11, grilla.RowCount - 1).Value = SumoColumna(11)
            grilla.Item(12, grilla.RowCount - 1).Value = SumoColumna(12)
            grilla.Item(13, grilla.RowCount - 1).Value = SumoColumna(13)
            grilla.Item(14, grilla.RowCount - 1).Value = SumoColumna(14)

            Call TamanioColumnas()
            ' Subtracts one so the totals row is not counted.
            lcant.Text = "Cantidad de Registros: " & (grilla.RowCount - 1).ToString

        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & Chr(13) & Chr(10) & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the WHERE clause from the filters, always limited to the nine invoice, credit-note
    ''' and debit-note types and excluding rows whose state is Eliminado.
    ''' </summary>
    Private Function Condiciones() As String

        rep_titulo = ""
        Dim cadena As String = " WHERE 1= 1 and fact_estado <> 'Eliminado' and (fact_tipo = 'FACTURA A' or fact_tipo='FACTURA B' or fact_tipo='FACTURA C' or fact_tipo='NOTA CREDITO C' or fact_tipo='NOTA CREDITO B' or fact_tipo='NOTA CREDITO A' or fact_tipo='NOTA DEBITO A' or fact_tipo='NOTA DEBITO B' or fact_tipo='NOTA DEBITO C') "
        If LCase(cclie.Text) <> LCase("Todos") And cclie.Text <> "" Then
            cadena = cadena & " AND clie_id = '" & cclie.SelectedValue & "' "
        End If
        If tptoventa.Text <> "" Then
            cadena = cadena & " AND pto_venta = '" & EscaparSQL(tptoventa.Text) & "' "
        End If
        If LCase(ctipo.Text) <> LCase("Todos") Then
            cadena = cadena & " AND fact_tipo = '" & EscaparSQL(ctipo.Text) & "' "
        End If
        ' The range spans whole days, so picking the same date in both pickers covers 00:00:00 to
        ' 23:59:59 of that day.
        cadena = cadena & " and fact_fecha_facturacion >= '" & Format(fecha1.Value, "yyyy-MM-dd 00:00:00") _
        & "'  and fact_fecha_facturacion <=  '" & Format(fecha2.Value, "yyyy-MM-dd 23:59:59") & "' "
        Return cadena

    End Function

    ''' <summary>
    ''' Doubles backslashes and single quotes so the text stays inside a quoted literal; A'B\
    ''' becomes A''B\\.
    ''' </summary>
    Private Function EscaparSQL(ByVal unValor As String) As String
        Return Replace(Replace(unValor, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Hides the numero id column and right-aligns the nine amount columns.
    ''' </summary>
    Private Sub TamanioColumnas()
        grilla.Font = New Font("Arial ", 9, FontStyle.Regular)
        grilla.Columns(0).Width = 60 : grilla.Columns(0).Visible = False
        grilla.Columns(1).Width = 140
        grilla.Columns(2).Width = 120
        grilla.Columns(3).Width = 130
        grilla.Columns(4).Width = 250
        grilla.Columns(5).Width = 100

        grilla.Columns(6).Width = 80
        grilla.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(7).Width = 80
        grilla.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(8).Width = 80
        grilla.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(9).Width = 80
        grilla.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(10).Width = 80
        grilla.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(11).Width = 80
        grilla.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(12).Width = 80
        grilla.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(13).Width = 80
        grilla.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(14).Width = 80
        grilla.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        Call EjecutoConsulta()
    End Sub

    Private Sub menuExportar_Click(sender As System.Object, e As System.EventArgs) Handles menuExportar.Click
        Call Exportar()
    End Sub

    ''' <summary>
    ''' Writes every grid row to a semicolon-separated UTF-8 file in the temp folder, including the
    ''' totals row, then opens it with the associated program.
    ''' </summary>
    Private Sub Exportar()
        Dim fila As Object
        Dim i As Object
        Dim j As Object

        Dim numeroFilas As Integer = grilla.Rows.Count
        Dim numeroColumnas As Integer = grilla.Columns.Count

        ' The HHmmss suffix gives a different file name for exports made in different seconds.
        Dim hora As String = Format(Now(), "HHmmss").ToString()
        Dim rutaArchivo As String = System.IO.Path.GetTempPath() & "\ventas_libro_" & hora & ".csv"
        If grilla.Rows.Count = 0 Then
            Exit Sub
        End If

        ' Removes a leftover file with the same name; File.Delete does not fail when the file is
        ' absent.
        File.Delete(rutaArchivo)

        Dim archivo As Stream = File.OpenWrite(rutaArchivo)
        Dim escritor As New StreamWriter(archivo, System.Text.Encoding.UTF8)

        fila = ""
        For j = 0 To numeroColumnas - 1
            fila &= grilla.Columns(j).Name & ";"
        Next
        ' Cuts the trailing semicolon; the data rows below do the same.
        fila = Mid(fila, 1, fila.ToString.Length - 1)
        escritor.WriteLine(fila)
        fila = Nothing
        For i = 0 To numeroFilas - 1
            For j = 0 To numeroColumnas - 1
                ' CampoCsv formats each cell value before it is joined.
                fila &= CampoCsv(grilla(j, i).Value) & ";"
            Next
            fila = Mid(fila, 1, fila.ToString.Length - 1)
            escritor.WriteLine(fila)
            fila = Nothing
        Next

        escritor.Close()

        Try
            System.Diagnostics.Process.Start(rutaArchivo)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try

    End Sub

    ''' <summary>
    ''' Prints the fiscal report over view_ventas using the same filters; rep_titulo is empty at
    ''' this point because Condiciones has just reset it.
    ''' </summary>
    Private Sub menuImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim cadenasql As String = "SELECT * FROM view_ventas " & Condiciones()
        CrystalReport.AbroReporte_INFORME_FISCAL(cadenasql, rep_titulo)
        CrystalReport.Show()
    End Sub

    Private Sub VerResumenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles VerResumenToolStripMenuItem.Click
        If grilla.Rows.Count = 0 Then
            Exit Sub
        End If
        ' Uses the hidden numero of the selected row; on the totals row this is 0.
        Dim ID As Double = grilla.Item(0, grilla.CurrentRow.Index).Value
        Dim cadenaSQL As String
        cadenaSQL = "SELECT * FROM view_ventas_detalle where numero = '" & ID & "' "

        CrystalReport.AbroReporte_VENTAS_DETALLE(cadenaSQL)
        CrystalReport.Show()
    End Sub

    Private Sub ImprimirPedidoXToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ImprimirPedidoXToolStripMenuItem.Click
        If grilla.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim cadenaSQL As String
        cadenaSQL = "SELECT * FROM view_ventas_detalle  WHERE   numero= " & grilla.Item(0, grilla.CurrentRow.Index).Value & " "
        CrystalReport.AbroReporte_REMITO_CLIENTE(cadenaSQL, "PEDIDO (X)")
        CrystalReport.Show()
    End Sub

    Private Sub VerGestionDeVentaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles VerGestionDeVentaToolStripMenuItem.Click
        If grilla.Rows.Count = 0 Then
            Exit Sub
        End If
        ' tipobus is set to INT before SeleccionoVentaRemotamente is called with the selected sale
        ' id.
        Ventas_GESTION.Show()
        Ventas_GESTION.tipobus.Text = "INT"
        Ventas_GESTION.SeleccionoVentaRemotamente(grilla.Item(0, grilla.CurrentRow.Index).Value)
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub

    Private Sub ImprimirListaSabana_Click(sender As System.Object, e As System.EventArgs)
        Dim cadenasql As String = "SELECT * FROM view_ventas " & Condiciones()
        CrystalReport.AbroReporte_INFORME_VENTAS_SABANA(cadenasql, rep_titulo)
        CrystalReport.Show()
    End Sub

    Private Sub bInfoFE_Click(sender As Object, e As EventArgs) Handles bInfoFE.Click
        ' Disposing after the modal closes means the next click gets a fresh default instance of
        ' the form.
        VENTAS_FISCAL_BUSCO_AFIP.ShowDialog()
        Call VENTAS_FISCAL_BUSCO_AFIP.Dispose()
    End Sub

    ''' <summary>
    ''' Adds the numeric values of one column across all grid rows, skipping DBNull cells, and
    ''' rounds to sys_cant_dec decimals. With no rows the function returns 0.
    ''' </summary>
    Private Function SumoColumna(ByVal unaCol As Integer) As Double
        If grilla.RowCount <> 0 Then
            Dim intIndex As Integer = grilla.CurrentCell.ColumnIndex
            Dim vsuma As Double
            For Each Fila As DataGridViewRow In grilla.Rows
                If Not IsDBNull(Fila.Cells(unaCol).Value) Then
                    ' Val reads the leading number of the cell value and gives 0 when there is
                    ' none.
                    vsuma = vsuma + Val(Fila.Cells(unaCol).Value)
                End If
            Next

            Return Math.Round(vsuma, inicioCentral.sys_cant_dec)
        End If
    End Function

    ''' <summary>
    ''' Opens the VAT book report from the raw gross VAT amounts, with credit notes negated, joined
    ''' to conf_com on ent_id. The second argument gives the date range as dd/MM/yyyy to dd/MM/yyyy.
    ''' </summary>
    Private Sub BImprimirLibroIVA_Click(sender As Object, e As EventArgs) Handles bImprimirLibroIva.Click
        Dim cadena As String
        Dim cadenasql As String
        If inicioCentral.sys_decim_fisc = 1 Then
            cadenasql = "   SELECT numero, fact_fecha_facturacion as Fecha,fact_tipo , " _
                & " fiscal_numero,pto_venta , Cliente , clie_cuit , " _
                & " iva10 ,iva21, iva27, iva0   " _
                & " ,(fiscal_total/100) as fiscal_total" _
                & " FROM view_ventas INNER JOIN conf_com ON conf_com.ent_id=view_ventas.ent_id " & Condiciones() _
                & "   UNION SELECT numero, fact_fecha_facturacion as Fecha,fact_tipo , " _
                & " fiscal_numero,pto_venta , Cliente  , clie_cuit , " _
                & " iva10 *-1,iva21 *-1, iva27 *-1, iva0 *-1   " _
                & " ,(fiscal_total/100) as fiscal_total" _
                & " FROM view_ventas_nc INNER JOIN conf_com ON conf_com.ent_id=view_ventas_nc.ent_id " & Condiciones() _
                & "  "
        Else
            cadenasql = "   SELECT numero, fact_fecha_facturacion as Fecha,fact_tipo , " _
                & " fiscal_numero,pto_venta, Cliente , clie_cuit , " _
                & "  " _
                & "  iva10 ,iva21, iva27, iva0   " _
                & " , fiscal_total" _
                & " FROM view_ventas  INNER JOIN conf_com ON conf_com.ent_id=view_ventas.ent_id  " & Condiciones() _
                & "   UNION SELECT numero, fact_fecha_facturacion as Fecha,fact_tipo , " _
                & " fiscal_numero,pto_venta, Cliente , clie_cuit , " _
                & " " _
                & "  iva10 *-1,iva21*-1, iva27*-1, iva0 *-1   " _
                & " , fiscal_total" _
                & " FROM view_ventas_nc  INNER JOIN conf_com ON conf_com.ent_id=view_ventas_nc.ent_id " & Condiciones() _
                & "  "
        End If
        cadena = "Fecha: " & Format(fecha1.Value, "dd/MM/yyyy").ToString & " al " & Format(fecha2.Value, "dd/MM/yyyy").ToString

        CrystalReport.AbroReporte_LIBRO_IVA_VENTAS(cadenasql, "LIBRO IVA VENTAS", cadena)
        CrystalReport.Show()
    End Sub


    Private Sub ModificarValoresToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ModificarValoresToolStripMenuItem.Click
        If grilla.Rows.Count = 0 Then
            Exit Sub
        End If
        VENTAS_Libro_IVA_MOD.unaVentaID = grilla.Item(0, grilla.CurrentRow.Index).Value
        VENTAS_Libro_IVA_MOD.ShowDialog()
    End Sub

    ''' <summary>
    ''' Shades each data row salmon when its amount columns 6 to 13, rounded to 2 decimals, do not
    ''' add up to ImpTotal, and white otherwise. Neto21 100 plus Iva21 21 against ImpTotal 121 stays
    ''' white.
    ''' </summary>
    Private Sub bControlConsistencias_Click(sender As Object, e As EventArgs) Handles bControlConsistencias.Click

        Dim suma As Double = 0
        ' Stops at Count - 2 so the totals row is left out.
        For fila As Integer = 0 To grilla.Rows.Count - 2
            suma = grilla.Item(6, fila).Value + grilla.Item(7, fila).Value + grilla.Item(8, fila).Value + grilla.Item(9, fila).Value + grilla.Item(10, fila).Value + grilla.Item(11, fila).Value + grilla.Item(12, fila).Value + grilla.Item(13, fila).Value
            If Math.Round(suma, 2) <> grilla.Item(14, fila).Value Then
                grilla.Rows(fila).DefaultCellStyle.BackColor = Color.Salmon
            Else
                grilla.Rows(fila).DefaultCellStyle.BackColor = Color.White
            End If

        Next
    End Sub

    ''' <summary>
    ''' Runs sp_ventas_exp_comp for the picked range, ending at 23:59:00, before the text export
    ''' reads its tables.
    ''' </summary>
    Private Sub ExportarArchivo1ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportarArchivo1ToolStripMenuItem.Click
        Dim Consulta As String = ""
        Consulta = " CALL sp_ventas_exp_comp('" & Format(fecha1.Value, "yyyy-MM-dd 00:00:00") _
        & "' ,  '" & Format(fecha2.Value, "yyyy-MM-dd 23:59:00") & "'); "
        class_ConexionODBC.ExecuteSimple(Consulta)
        ExportarTXT_VENTAS()
    End Sub


    ''' <summary>
    ''' Writes one line for each row of ventas_exp_comp to a file the user chooses, then writes the
    ''' rate lines to a sibling file. The error handler also catches failures raised inside
    ''' ExportarTXT_VENTAS_ALI.
    ''' </summary>
    Public Sub ExportarTXT_VENTAS()
        On Error GoTo ERR1
        Dim cmd As OdbcCommand
        Dim Wrr As System.Data.Odbc.OdbcDataReader
        Dim SqlConsultaVentas As String = ""
        Dim ArchName As String = ""
        Dim ArchNameAlicuotas As String = ""
        ArchName = ""
        ArchNameAlicuotas = ""
        If tptoventa.Text <> "" Then
            ' Adds a leading zero to the typed point of sale, so 0002 is matched as 00002.
            SqlConsultaVentas = SqlConsultaVentas & " WHERE pto_venta = '0" & EscaparSQL(tptoventa.Text) & "' "
        End If
        Dim sqlAls = "SELECT * FROM ventas_exp_comp " & SqlConsultaVentas
        cmd = New OdbcCommand(sqlAls, class_ConexionODBC.CONN)
        ArchName = RutaDeArhivo("TXT", "CityVentas_" & Format(fecha1.Value, "ddMMyy").ToString & ".txt")
        ' An empty path means the save dialog was cancelled, and nothing is written.
        If ArchName = "" Then
            Exit Sub
        End If
        ' Case-insensitive replace of every .txt occurrence; ventas.txt becomes
        ' ventas_alicuotas.txt.
        ArchNameAlicuotas = Replace(ArchName, ".txt", "_alicuotas.txt", 1, -1, CompareMethod.Text)
        Dim Al1 As New StreamWriter(ArchName)
        Wrr = cmd.ExecuteReader
        Do While Wrr.Read
            Dim Al As Object
            ReDim Al(Wrr.FieldCount - 1)
            ' Joins fields 0 to 21 of the row with no separator between them.
            Al1.WriteLine(Wrr(0) + Wrr(1) + Wrr(2) + Wrr(3) + Wrr(4) + Wrr(5) + Wrr(6) + Wrr(7) + Wrr(8) + Wrr(9) + Wrr(10) + Wrr(11) + Wrr(12) + Wrr(13) + Wrr(14) + Wrr(15) + Wrr(16) + Wrr(17) + Wrr(18) + Wrr(19) + Wrr(20) + Wrr(21))
        Loop
        Wrr.Close()
        Al1.Close()
        ExportarTXT_VENTAS_ALI(ArchNameAlicuotas)
        Exit Sub
ERR1:
        MsgBox("Se produjo el siguiente error: " & Err.Description, MsgBoxStyle.Critical, vsistema_nombre)
        Exit Sub
    End Sub

    ''' <summary>
    ''' Writes fields 0 to 5 of each ventas_exp_alic row, joined with no separator, to the given
    ''' path. It has no error handler of its own, so errors reach the caller's handler.
    ''' </summary>
    Public Sub ExportarTXT_VENTAS_ALI(unArchName As String)
        Dim Wrr As System.Data.Odbc.OdbcDataReader
        Dim cmdAlicuotas As OdbcCommand
        Dim SqlConsultaAlicuotas As String = ""
        Dim ArchNameAlicuotas As String = ""
        ArchNameAlicuotas = ""
        If tptoventa.Text <> "" Then
            SqlConsultaAlicuotas = SqlConsultaAlicuotas & " WHERE pto_venta = '0" & EscaparSQL(tptoventa.Text) & "' "
        End If
        Dim sqlAlicuotas = "SELECT * FROM ventas_exp_alic " & SqlConsultaAlicuotas
        cmdAlicuotas = New OdbcCommand(sqlAlicuotas, class_ConexionODBC.CONN)
        ArchNameAlicuotas = unArchName
        Dim Al1 As New StreamWriter(ArchNameAlicuotas)
        Wrr = cmdAlicuotas.ExecuteReader
        Do While Wrr.Read
            Dim Al As Object
            ReDim Al(Wrr.FieldCount - 1)
            Al1.WriteLine(Wrr(0).ToString & Wrr(1).ToString & Wrr(2).ToString & Wrr(3).ToString & Wrr(4).ToString & Wrr(5).ToString)
        Loop
        Wrr.Close()
        Al1.Close()
    End Sub

    ''' <summary>
    ''' Asks for a save path starting on the desktop, with the given extension as default, and
    ''' returns an empty string when the user cancels.
    ''' </summary>
    Private Function RutaDeArhivo(ByVal unTipo As String, ByVal unNombreArch As String) As String
        Dim StDialogSalvar As New SaveFileDialog()
        StDialogSalvar.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        StDialogSalvar.Title = "Guardar Archivo " & unTipo
        StDialogSalvar.CheckFileExists = False
        StDialogSalvar.CheckPathExists = True
        StDialogSalvar.DefaultExt = unTipo
        StDialogSalvar.FileName() = unNombreArch
        StDialogSalvar.Filter = "Archivos de (*." & unTipo & ")|*." & unTipo & ""
        StDialogSalvar.FilterIndex = 2
        StDialogSalvar.RestoreDirectory = True
        If StDialogSalvar.ShowDialog() = DialogResult.OK Then
            Return StDialogSalvar.FileName()
        Else
            Return ""
        End If
    End Function

End Class
