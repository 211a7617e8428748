Imports System.IO
Imports System.Data.Odbc

''' <summary>
''' Builds a purchase VAT ledger for the logged-in entity, filtered by supplier, invoice type,
''' invoice number and either invoice date or accounting period. Condiciones turns the filter
''' controls into one shared WHERE clause, which the grid query and both printed reports use, so
''' they all cover the same rows. EjecutoConsulta binds the results to grilla and appends a totals
''' row filled by SumoColumna; Exportar dumps that grid to a semicolon CSV. Deleting a purchase
''' reverses its stock, records product history and removes detail, header and supplier account rows
''' in one transaction. The City export runs a stored procedure to fill two export tables, then
''' writes them to two text files.
''' </summary>
Public Class Proveedores_LIBRO_IVA_COMPRAS
    Dim bindingSource1 As New BindingSource

    'Titulo de la Ventana
    Private vtitulo As String = "LIBRO IVA COMPRAS"

    ''' <summary>
    ''' Sets up the filter controls. The supplier list gets a "SELECCIONE" entry, which Condiciones
    ''' reads as "no supplier filter". The type entries must match the Case labels in Condiciones
    ''' character for character, because any text without its own Case is sent to SQL as a single
    ''' fact_tipo value.
    ''' </summary>
    Private Sub Logs_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ltitulo.Text = vtitulo
        Me.Text = vtitulo

        LlenoCombo_PROVEEDORES_SELECCIONE(cprov)
        cprov.Text = "SELECCIONE"

        ctipo.Items.Add("TODOS")
        ctipo.Items.Add("A")
        ctipo.Items.Add("B")
        ctipo.Items.Add("C")
        ctipo.Items.Add("A y B y C")
        ctipo.Items.Add("R")
        ctipo.Items.Add("M")
        ctipo.Items.Add("E")
        ctipo.Items.Add("NCA")
        ctipo.Items.Add("NCB")
        ctipo.Items.Add("NCC")
        ctipo.Items.Add("NDA")
        ctipo.Items.Add("NDB")
        ctipo.Items.Add("NDC")
        ctipo.Items.Add("NCA y NCB y NCC")
        ctipo.Items.Add("NDA y NDB y NDC")
        ctipo.Items.Add("A, B, C, NCA, NCB, NCC, NDA, NDB")
        ctipo.Text = "TODOS"

        ' "Fecha Factura" is the exact text every date branch compares against. Any other cfecha
        ' selection switches filtering to whole months of fecha_periodo.
        cfecha.Text = "Fecha Factura"
    End Sub

    ''' <summary>
    ''' The column order of this SELECT fixes the grid indexes used throughout the form: 0 Nro, 2
    ''' Proveedor, 4 FacturaNro, 5 Tipo, 6 to 16 amounts, 17 prov_id. On any failure a message box
    ''' is shown and the grid keeps its previous contents.
    ''' </summary>
    Private Sub EjecutoConsulta()
        Try
            Dim st As String = "SELECT compra_id as Nro, compra_fecha as Fecha, prov_razsoc as Proveedor, prov_cuit as Cuit ,compra_fact as FacturaNro, fact_tipo as Tipo," & _
                "neto21 as Neto21,neto10 as Neto105,neto27 as Neto27,iva21 as IVA21,iva10 as IVA105,iva27 as IVA27,nogravado as NoGrav,periva as PerIVA,periibb as PerIIBB, imp_int as ImpInt, compra_monto_fact as Total, c.prov_id  FROM compras c INNER JOIN proveedores pp ON c.prov_id = pp.prov_id " & Condiciones() & " order by compra_fecha"
            Dim da As New System.Data.Odbc.OdbcDataAdapter(st, class_ConexionODBC.CONN_STRING)
            Dim dt As New DataTable
            da.Fill(dt)

            ' An empty row is added before binding so that it becomes the last grid row, which
            ' then receives the totals. It is counted in RowCount, which is why the record count
            ' subtracts one.
            Dim r As DataRow = dt.NewRow
            dt.Rows.Add(r)


            grilla.DataSource = dt

            ' The label goes in the supplier column, and "0" is written into Nro. Row actions that
            ' read column 0, such as viewing or deleting, get 0 when this row is selected.
            grilla.Item(2, grilla.RowCount - 1).Value = "TOTAL"
            grilla.Item(0, grilla.RowCount - 1).Value = "0"

            ' Each amount cell of the totals row is still DBNull when its own column is summed, so
            ' SumoColumna skips it. For example, Neto21 values 100.5 and 200 give 300.5, rounded
            ' to sys_cant_dec decimals.
            grilla.Item(6, grilla.RowCount - 1).Value = SumoColumna(6)
            grilla.Item(7, grilla.RowCount - 1).Value = SumoColumna(7)
            grilla.Item(8, grilla.RowCount - 1).Value = SumoColumna(8)
            grilla.Item(9, grilla.RowCount - 1).Value = SumoColumna(9)
            grilla.Item(10, grilla.RowCount - 1).Value = SumoColumna(10)
            grilla.Item(11, grilla.RowCount - 1).Value = SumoColumna(11)
            grilla.Item(12, grilla.RowCount - 1).Value = SumoColumna(12)
            grilla.Item(13, grilla.RowCount - 1).Value = SumoColumna(13)
            grilla.Item(14, grilla.RowCount - 1).Value = SumoColumna(14)
            grilla.Item(15, grilla.RowCount - 1).Value = SumoColumna(15)
            grilla.Item(16, grilla.RowCount - 1).Value = SumoColumna(16)
            grilla.Item(17, grilla.RowCount - 1).Value = "0"

            TamanioColumnas()
            ' Subtracts the totals row, so a query returning 3 purchases shows 3.
            lcant.Text = "Cantidad de Registros: " & ((grilla.RowCount) - 1).ToString()
        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The clause starts with "WHERE 1= 1" and the entity filter, so every later condition can
    ''' simply begin with "and". The result starts with a space and is appended directly after the
    ''' JOIN by each caller.
    ''' </summary>
    Private Function Condiciones() As String
        Dim condicion = " WHERE 1= 1  AND c.ent_id = " & vclass_login.ent_id & " "
        ' The supplier filter uses the combo's SelectedValue (the prov_id), not its displayed
        ' name.
        If cprov.Text <> "SELECCIONE" Then condicion = condicion & " and c.prov_id = '" & cprov.SelectedValue & "' "

        Select Case ctipo.Text
            Case "TODOS"
                condicion = condicion & " and fact_tipo in ('A','B','C','NCA','NCB','NCC','M','E','NDA','NDB','NDC') "
            Case "A y B y C"
                condicion = condicion & " and fact_tipo in ('A','B','C') "
            Case "NCA y NCB y NCC"
                condicion = condicion & " and fact_tipo in ('NCA','NCB','NCC') "
            Case "NDA y NDB y NDC"
                condicion = condicion & " and fact_tipo in ('NDA','NDB','NDC') "
            Case "A, B, C, NCA, NCB, NCC, NDA, NDB"
                condicion = condicion & " and fact_tipo in ('A','B','C','NCA','NCB','NCC','NDA','NDB','NDC') "
            Case Else
                condicion = condicion & " and fact_tipo = '" & ctipo.Text & "' "
        End Select
        ' The invoice number must match exactly. Single quotes are doubled, so typing O'1 becomes
        ' the literal 'O''1'.
        If Len(tfac.Text) <> 0 Then condicion = condicion & " and compra_fact ='" & Replace(tfac.Text, "'", "''") & "' "

        Dim vfecha, vultimodia As Date
        ' Invoice-date mode covers fecha1 from 00:00:00 through fecha2 until 23:59:59, inclusive.
        ' Period mode widens both ends to whole months and filters fecha_periodo instead of
        ' compra_fecha.
        If cfecha.Text = "Fecha Factura" Then

            condicion &= " and compra_fecha >= '" & Format(fecha1.Value, "yyyy-MM-dd 00:00:00") & "'  and compra_fecha <=  '" & Format(fecha2.Value, "yyyy-MM-dd 23:59:59") & "' "
        Else
            ' Day 1 of fecha1's month is the lower bound of the period.
            vfecha = DateSerial(Year(fecha1.Value), Month(fecha1.Value), 1)
            ' Day 0 of the following month is the last day of fecha2's month: month 2 of a leap
            ' year gives day 29, and month 12 rolls to month 13 and yields day 31 of month 12.
            vultimodia = DateSerial(Year(fecha2.Value), Month(fecha2.Value) + 1, 0)
            ' The lower bound's format already forces day 01, so it would still start at the first
            ' of the month even without the DateSerial above.
            condicion &= " and fecha_periodo >= '" & Format(vfecha, "yyyy-MM-01 00:00:00") & "'  and fecha_periodo <=  '" & Format(vultimodia, "yyyy-MM-dd 23:59:59") & "' "
        End If

        Return condicion
    End Function

    ''' <summary>
    ''' Widths and alignments are set by position, so they depend on the SELECT column order in
    ''' EjecutoConsulta. Column 17 (prov_id) is hidden but stays in the grid and in the CSV export.
    ''' </summary>
    Private Sub TamanioColumnas()
        grilla.Columns(0).Width = 50
        grilla.Columns(0).Width = 5
        grilla.Columns(1).Width = 100
        grilla.Columns(2).Width = 150
        grilla.Columns(3).Width = 80
        grilla.Columns(4).Width = 100
        grilla.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        grilla.Columns(5).Width = 40
        grilla.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        grilla.Columns(6).Width = 70
        grilla.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        grilla.Columns(7).Width = 70
        grilla.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        grilla.Columns(8).Width = 70
        grilla.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        grilla.Columns(9).Width = 70
        grilla.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        grilla.Columns(10).Width = 70
        grilla.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        grilla.Columns(11).Width = 70
        grilla.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        grilla.Columns(12).Width = 70
        grilla.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(13).Width = 70
        grilla.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(14).Width = 70
        grilla.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(15).Width = 70
        grilla.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(16).Width = 80
        grilla.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(17).Width = 5
        grilla.Columns(17).Visible = 0

    End Sub

    ''' <summary>
    ''' This menu item is the only shown trigger that runs the grid query with the current filters.
    ''' </summary>
    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        EjecutoConsulta()
    End Sub

    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub

    ''' <summary>
    ''' Writes a header line of grid column names, then every grid row including the totals row.
    ''' Cells are separated by ";" after each value passes through CampoCsv. The file is UTF-8 in
    ''' the temp folder, named by the current HHmmss time, and is then opened with the program
    ''' associated with .csv.
    ''' </summary>
    Private Sub Exportar()
        Dim itemCount As Integer = 0
        Dim mycol As Object
        Dim FilasMax As Object
        Dim MyCantCol As Integer
        Dim ElTexto As Object
        itemCount = grilla.Rows.Count
        MyCantCol = grilla.Columns.Count
        Dim HoraActual As String = Format(Now, "HHmmss").ToString
        Dim NombreArchivo As String = Path.GetTempPath & "\LibroIvaCompras_" & HoraActual & ".csv"
        ' With no columns (no query run yet) nothing is written.
        If grilla.ColumnCount = 0 Then Exit Sub
        ' File.OpenWrite does not truncate an existing file, so a file with the same name is
        ' deleted first to keep shorter output from leaving old bytes at the end.
        System.IO.File.Delete(NombreArchivo)
        Dim stream = File.OpenWrite(NombreArchivo)
        Dim escritor = New StreamWriter(stream, System.Text.Encoding.UTF8)
        ElTexto = ""
        For mycol = 0 To MyCantCol - 1
            ElTexto = ElTexto & grilla.Columns(mycol).Name & ";"
        Next
        ' Drops the trailing ";" left by the loop. Setting ElTexto to Nothing afterwards works as
        ' an empty string for the next & concatenation.
        ElTexto = Mid(ElTexto, 1, ElTexto.ToString.Length - 1)
        escritor.WriteLine(ElTexto)
        ElTexto = Nothing
        For FilasMax = 0 To itemCount - 1
            For mycol = 0 To MyCantCol - 1
                ElTexto = ElTexto & CampoCsv(grilla.Item(mycol, FilasMax).Value) & ";"
            Next
            ElTexto = Mid(ElTexto, 1, ElTexto.ToString.Length - 1)
            escritor.WriteLine(ElTexto)
            ElTexto = Nothing
        Next
        escritor.Close()
        Try
            ' If no program opens .csv files, the error is shown and the written file remains in
            ' the temp folder.
            System.Diagnostics.Process.Start(NombreArchivo)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the purchase in the selected row after a Yes/No warning that defaults to No and a
    ''' password dialog. Only ConfirmacionCorrecta lets it proceed. All statements share one
    ''' transaction on class_ConexionODBC.CONN.
    ''' </summary>
    Private Sub MenuContextualEliminoPedido_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuContextualEliminaPedido.Click
        'Elimino el Item de la COMPRA. Para igualar stock debo ACTUALIZAR el STOCK ACTUAL y la tabla IMPORTES DEL PROVEEDOR. 
        'SI ELIMINO EL PEDIDO (compra_det) debo DEVOLVER el stock de todos los items del pedido (item seleccionado y los NO seleccionados)
        Dim comm As New OdbcCommand
        Dim mensaje As MsgBoxResult
        Dim Laconsulta As String

        If grilla.CurrentRow Is Nothing Then Exit Sub
        ' Column 0 holds the purchase id. On the totals row it is 0.
        Dim nrocompra As Double = grilla.Item(0, grilla.CurrentRow.Index).Value
        ' This text is only passed to the event log as the recorded query. The actual deletes run
        ' inside the transaction below.
        Laconsulta = "DELETE FROM compras where compra_id = '" & nrocompra & "' "
        Dim ComentCH As String = "Eliminacion de Compra a Proveedor"
        Dim ComenBD As String
        Dim tran As OdbcTransaction
        mensaje = MessageBox.Show("Esta seguro que desea eliminar la Compra Nro " & nrocompra.ToString & "? (Factura Nro: " & grilla.Item(4, grilla.CurrentRow.Index).Value.ToString & " )" & vbCrLf & vbCrLf & " -Al eliminar la compra se restablecera el stock" & vbCrLf & vbCrLf & " -Se eliminaran las deudas asociadas a esta compra", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
        If mensaje = CType(MsgBoxResult.Yes, MsgBoxResult) Then
            Dim frmclave As New Password_CONF
            frmclave.ShowDialog()
            If Not frmclave.ConfirmacionCorrecta Then
                frmclave.Dispose()
                MessageBox.Show("La clave ingresada es incorrecta, Ud. no posee permisos", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            frmclave.Dispose()

            comm.Connection = class_ConexionODBC.CONN
            tran = class_ConexionODBC.CONN.BeginTransaction
            Try
                comm.Connection = class_ConexionODBC.CONN
                comm.Transaction = tran

                'Actualizoo historial de productos
                ComenBD = "Eliminacion Compra Nro: " & nrocompra.ToString
                ' History runs before the stock update so that stock_ant is read before the
                ' change. It writes one history row per detail line, with stock_nue equal to the
                ' current stock minus that line's prod_cant.
                comm.CommandText = "INSERT INTO productos_hist (prod_id,forma_act,stock_ant, stock_nue,usuario,host, vps_id) " & _
                                    "SELECT prod_id, '" & ComenBD & "', (select prod_stock_act from productos where prod_id=compras_det.prod_id)," & _
                                    " (select prod_stock_act from productos where prod_id=compras_det.prod_id)- prod_cant, '" & vclass_login.NombreUsuario & "','" & vclass_login.HostUsuario & "', '" & vclass_login.VPS_ID & "' from compras_det where compra_id='" & nrocompra & "' "
                comm.ExecuteNonQuery()

                'Se actualizo el stock de todos los productos
                comm.CommandText = "UPDATE productos set prod_stock_act=prod_stock_act- (select sum(prod_cant) from compras_det c where c.prod_id= productos.prod_id and compra_id='" & nrocompra & "' ) " & _
                                    "where prod_id in (select prod_id from compras_det where compra_id='" & nrocompra & "')  "

                comm.ExecuteNonQuery()

                'Elimino el detalle de la compra
                comm.CommandText = "DELETE FROM compras_det where compra_id = '" & nrocompra & "' "
                comm.ExecuteNonQuery()

                'Elimino la compra
                comm.CommandText = "DELETE FROM compras where compra_id = '" & nrocompra & "' "
                comm.ExecuteNonQuery()

                ' Removes the supplier account entries tied to this purchase, the "deudas"
                ' mentioned in the confirmation.
                comm.CommandText = "DELETE FROM cuenta_corriente_prov where compra_id = '" & nrocompra & "'  "
                comm.ExecuteNonQuery()

                tran.Commit()
                ' The log text is built from the still-selected grid row, before EjecutoConsulta
                ' replaces the grid contents.
                ComenBD = "Eliminacion de Compra: " & nrocompra & " | Proveedor: " & grilla.Item(2, grilla.CurrentRow.Index).Value.ToString & " | Importe: " & grilla.Item(16, grilla.CurrentRow.Index).Value.ToString & "  | Factura: " & grilla.Item(4, grilla.CurrentRow.Index).Value.ToString & "  | Tipo: " & grilla.Item(5, grilla.CurrentRow.Index).Value.ToString

                'Debo generar el Log del sistema
                class_ConexionODBC.CargoEventoLogQuery(ComentCH, ComenBD, Laconsulta)

                EjecutoConsulta()
                MsgBox("La operación fue realizada correctamente", MsgBoxStyle.Information, vsistema_nombre)
            Catch ex As Exception
                ' Errors raised after the commit, such as while logging or refreshing, also land
                ' here. The rollback then throws and is swallowed, and the deletion stays
                ' committed.
                MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
                Try
                    tran.Rollback()
                Catch
                End Try
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Runs inside a caller-supplied transaction on class_ConexionODBC.CONN. For each view_compras
    ''' row of the purchase it lowers the product stock by prod_cant and records the before and
    ''' after values in productos_hist. It is not called anywhere in the shown code.
    ''' </summary>
    Public Sub Actualizo_Stock(ByVal unaCompra As Double, ByVal tran As OdbcTransaction)
        Dim st As String = "SELECT *  FROM view_compras where compra_id='" & unaCompra & "' "
        Dim comm As New OdbcCommand(st, class_ConexionODBC.CONN)
        Dim CommActualizaStock As New OdbcCommand

        Dim coment As String
        Dim vFORMA_CAMBIO As String = ""
        comm.Transaction = tran
        CommActualizaStock.Connection = class_ConexionODBC.CONN
        Dim rd As OdbcDataReader = comm.ExecuteReader
        CommActualizaStock.Transaction = tran
        While rd.Read()
            ' Each row reads the stock afresh. If Stock_Producto sees the uncommitted updates in
            ' tran, a product on two rows (3 then 2 units, starting at 10) is logged as 10→7 and
            ' then 7→5.
            Dim UnStockAnterior As Double = Stock_Producto(rd.Item("prod_id"), 0, tran)
            Dim UnStockNuevo As Double = UnStockAnterior - rd.Item("prod_cant")
            coment = "UPDATE productos SET prod_stock_act = prod_stock_act- '" & rd.Item("prod_cant") & "' " + _
                                                             "WHERE prod_id = '" + rd.Item("prod_id") + "' "
            CommActualizaStock.CommandText = coment
            CommActualizaStock.ExecuteNonQuery()

            vFORMA_CAMBIO = "Eliminacion de Compra Nro " & unaCompra.ToString
            coment = "INSERT INTO productos_hist (prod_id,forma_act,stock_ant, stock_nue,usuario,host, vps_id) " + _
                                                      "VALUES ('" + rd.Item("prod_id") + "','" + vFORMA_CAMBIO + "', '" & Convertir(UnStockAnterior) & "', '" & Convertir(UnStockNuevo) & _
                                                      "','" + vclass_login.NombreUsuario + "','" + vclass_login.HostUsuario + "', " & vclass_login.VPS_ID & ")"
            CommActualizaStock.CommandText = coment
            CommActualizaStock.ExecuteNonQuery()
            'FIN ACTUALIZACION HISTORIAL
        End While
        rd.Close()
    End Sub

    ''' <summary>
    ''' Opens the purchase report for the selected row's id. On the totals row that id is 0.
    ''' </summary>
    Private Sub VerResumenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerResumenToolStripMenuItem.Click
        If grilla.CurrentRow Is Nothing Then Exit Sub
        Dim nrocompra As Double = grilla.Item(0, grilla.CurrentRow.Index).Value
        CrystalReport.AbroReporte_COMPRA_PROVEEDOR(nrocompra)
        CrystalReport.Show()

    End Sub

    ''' <summary>
    ''' The dialog returns a date and a vseleccion flag. Both are read from the form object after
    ''' Dispose, and the report is opened only when vseleccion is True.
    ''' </summary>
    Private Sub boton_Resumen_diario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles boton_Resumen_diario.Click

        Dim variable1 As Date = Now
        Dim pantalla1 As New Proveedores_Resumen_Diario
        pantalla1.ShowDialog()
        variable1 = pantalla1.RetornoFecha
        pantalla1.Dispose()
        If Not pantalla1.vseleccion Then Exit Sub
        CrystalReport.AbroReporte_PEDIDO_PROVEEDOR_RESUMEN_DIARIO(variable1)
        CrystalReport.Show()


    End Sub

    ''' <summary>
    ''' The id is placed on the form's default instance before it is shown modally. After a query
    ''' the grid has at least the totals row, so the count check only blocks an empty grid.
    ''' </summary>
    Private Sub ModificarCompraToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarCompraToolStripMenuItem.Click
        If grilla.Rows.Count = 0 Then Exit Sub
        Proveedores_LIBRO_IVA_MODIF.unaCompra_ID = grilla.Item(0, grilla.CurrentRow.Index).Value
        Proveedores_LIBRO_IVA_MODIF.ShowDialog()

    End Sub

    ''' <summary>
    ''' Writes each compras_exp_comp row as its 25 fields joined with no separator, so the line
    ''' layout depends entirely on the text the table holds. Cancelling the save dialog returns an
    ''' empty name and skips both this file and the alícuotas file.
    ''' </summary>
    Public Sub ExportarTXT_COMPRAS()
        Dim Laconsulta = "SELECT * FROM compras_exp_comp"
        Dim comm As New OdbcCommand(Laconsulta, class_ConexionODBC.CONN)
        Dim datos As OdbcDataReader
        Dim arrDatos() As Object

        Dim nombreArchivo As String = ""
        Dim nombreArchivoAli As String = ""
        ' The suggested name carries fecha1 as ddMMyy.
        nombreArchivo = RutaDeArhivo("TXT", "CityCompras_" & Format(fecha1.Value, "ddMMyy").ToString & ".txt")
        If nombreArchivo = "" Then Exit Sub
        ' The alícuotas file sits beside the main one: X.txt becomes X_alicuotas.txt.
        nombreArchivoAli = Replace(nombreArchivo, ".txt", "_alicuotas.txt")
        Dim myWriter As New StreamWriter(nombreArchivo)
        datos = comm.ExecuteReader
        While datos.Read
            ReDim arrDatos(datos.FieldCount - 1)
            myWriter.WriteLine(datos(0) + datos(1) + datos(2) + datos(3) + datos(4) + datos(5) + datos(6) + datos(7) + datos(8) + datos(9) + datos(10) + datos(11) + datos(12) + datos(13) + datos(14) + datos(15) + datos(16) _
                            + datos(17) + datos(18) + datos(19) + datos(20) + datos(21) + datos(22) + datos(23) + datos(24))
        End While
        datos.Close()
        myWriter.Close()
        ExportarTXT_COMPRAS_ALI(nombreArchivoAli)
    End Sub

    ''' <summary>
    ''' Same approach for compras_exp_alic, joining 8 fields per line into the given path.
    ''' </summary>
    Public Sub ExportarTXT_COMPRAS_ALI(ByVal unArchName As String)
        Dim Laconsulta = "SELECT * FROM compras_exp_alic"
        Dim comm As New OdbcCommand(Laconsulta, class_ConexionODBC.CONN)
        Dim datos As OdbcDataReader
        Dim arrDatos() As Object

        Dim nombreArchivo As String = ""
        nombreArchivo = unArchName

        Dim myWriter As New StreamWriter(nombreArchivo)
        datos = comm.ExecuteReader
        While datos.Read
            ReDim arrDatos(datos.FieldCount - 1)
            myWriter.WriteLine(datos(0) + datos(1) + datos(2) + datos(3) + datos(4) + datos(5) + datos(6) + datos(7))
        End While

        'Cerramos los archivos
        datos.Close()

        myWriter.Close()


    End Sub

    ''' <summary>
    ''' Shows a save dialog starting on the desktop with a single filter for the given extension.
    ''' Returns the chosen path, or "" when cancelled, which callers treat as "do nothing".
    ''' </summary>
    Private Function RutaDeArhivo(ByVal unTipo As String, ByVal unNombreArch As String) As String
        Dim Ruta As New SaveFileDialog
        Dim FILENAME As String
        Ruta.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        Ruta.Title = "Guardar Archivo " & unTipo
        Ruta.CheckFileExists = False
        Ruta.CheckPathExists = True
        Ruta.DefaultExt = unTipo
        Ruta.FileName = unNombreArch

        Ruta.Filter = "Archivos de (*." & unTipo & ")|*." & unTipo & ""
        Ruta.FilterIndex = 2
        Ruta.RestoreDirectory = True

        If Ruta.ShowDialog() = DialogResult.OK Then
            FILENAME = Ruta.FileName
        Else
            FILENAME = ""
        End If
        Return FILENAME
    End Function

    ''' <summary>
    ''' Runs only when the City module validation returns True. The stored procedure receives the
    ''' range and a mode, 'Fecha' or 'Periodo', and must fill the export tables before
    ''' ExportarTXT_COMPRAS reads them. Both bounds are sent at 00:00:00, unlike the 23:59:59 upper
    ''' bound in Condiciones.
    ''' </summary>
    Private Sub ExportarArchivo1ToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarArchivo1ToolStripMenuItem.Click
        If Not LIBRERIA_MODULO_SCC.RecuperoValidacionCITY Then
            MsgBox("El modulo para City Compras y Ventas NO esta activo." & vbCrLf & vbCrLf & "Contacto: info@soporte.example", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        Dim vconsulta As String = ""
        Dim vfecha, vultimodia As Date
        If cfecha.Text = "Fecha Factura" Then
            vconsulta = " CALL sp_compras_exp_comp('" & Format(fecha1.Value, "yyyy-MM-dd 00:00:00") & "' ,  '" & Format(fecha2.Value, "yyyy-MM-dd 00:00:00") & "', 'Fecha'); "
        Else
            vfecha = DateSerial(Year(fecha1.Value), Month(fecha1.Value), 1)
            vultimodia = DateSerial(Year(fecha2.Value), Month(fecha2.Value) + 1, 0)
            vconsulta = " CALL sp_compras_exp_comp('" & Format(vfecha, "yyyy-MM-dd 00:00:00") & "' ,  '" & Format(vultimodia, "yyyy-MM-dd 00:00:00") & "', 'Periodo'); "
        End If
        class_ConexionODBC.ExecuteSimple(vconsulta)
        ExportarTXT_COMPRAS()
    End Sub

    ''' <summary>
    ''' Adds Val of every non-null cell in the column across all grid rows and rounds to
    ''' inicioCentral.sys_cant_dec decimals. An empty grid returns 0.
    ''' </summary>
    Private Function SumoColumna(ByVal unaCol As Integer) As Double
        Dim fila As DataGridViewRow
        Dim colactual As Integer
        Dim elvalor As Double
        Dim sumotodo As Double
        If grilla.RowCount = 0 Then Return elvalor
        colactual = grilla.CurrentCell.ColumnIndex

        For Each fila In grilla.Rows

            If Not IsDBNull(fila.Cells(unaCol).Value) Then
                sumotodo = sumotodo + Val(fila.Cells(unaCol).Value)
            End If
        Next
        Return Math.Round(sumotodo, inicioCentral.sys_cant_dec)

    End Function

    ''' <summary>
    ''' The printed listing uses the same Condiciones clause as the grid, so it covers the same
    ''' purchases, but it selects every column of both tables.
    ''' </summary>
    Private Sub menuImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImprimirListadoIVA.Click
        Dim vConsulta As String
        vConsulta = "SELECT *  FROM compras c INNER JOIN proveedores  ON " & _
            "c.prov_id = proveedores.prov_id " & Condiciones() & " order by compra_fecha"

        CrystalReport.AbroReporte_LISTADO_IVA_COMPRAS(vConsulta, "LISTADO DETALLADO DE IVA COMPRAS")
        CrystalReport.Show()
    End Sub

    ''' <summary>
    ''' The Libro IVA report joins conf_com row 1 onto every purchase row and receives a caption for
    ''' the range. In period mode the caption shows months (MM/yyyy) rather than days.
    ''' </summary>
    Private Sub ImprimirLibroIVA_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton2.Click
        Dim vConsulta As String
        Dim vfechas As String

        vConsulta = "SELECT *  FROM compras c INNER JOIN proveedores  ON " &
            "c.prov_id = proveedores.prov_id INNER JOIN conf_com cc ON cc.com_id=1  " & Condiciones() & " order by compra_fecha"

        vfechas = ""
        Dim vfecha, vultimodia As Date

        If cfecha.Text = "Fecha Factura" Then
            vfechas = "De " & Format(fecha1.Value, "dd/MM/yyyy").ToString & " al " & Format(fecha2.Value, "dd/MM/yyyy").ToString
        Else
            vfecha = DateSerial(Year(fecha1.Value), Month(fecha1.Value), 1)
            vultimodia = DateSerial(Year(fecha2.Value), Month(fecha2.Value) + 1, 0)
            vfechas = "De " & Format(fecha1.Value, "MM/yyyy").ToString & " al " & Format(fecha2.Value, "MM/yyyy").ToString
        End If
        CrystalReport.AbroReporte_LIBRO_IVA_COMPRAS(vConsulta, "LIBRO IVA COMPRAS.", vfechas)
        CrystalReport.Show()
    End Sub

    ''' <summary>
    ''' Only the picker display changes; the values stay full dates, and Condiciones widens them to
    ''' whole months in period mode. In invoice-date mode fecha1 uses the system short date format,
    ''' so its CustomFormat has no effect there.
    ''' </summary>
    Private Sub cfecha_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cfecha.SelectedIndexChanged
        If cfecha.Text = "Fecha Factura" Then
            With fecha1
                .Format = DateTimePickerFormat.Short
                .CustomFormat = "dd/MM/yyyy"
            End With
            With fecha2
                .Format = DateTimePickerFormat.Custom
                .CustomFormat = "dd/MM/yyyy"
            End With
        Else
            With fecha1
                .Format = DateTimePickerFormat.Custom
                .CustomFormat = "MM/yyyy"
            End With
            With fecha2
                .Format = DateTimePickerFormat.Custom
                .CustomFormat = "MM/yyyy"
            End With
        End If
    End Sub
End Class
