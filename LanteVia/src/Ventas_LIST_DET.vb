' Lists detailed sales lines, one row per product and receipt, for the session's point of sale and
' entity, filtered by the combos, product text and date range on the form. EjecutoConsulta calls
' Condiciones to build a WHERE clause, runs it over the sales view and the credit-note view
' through ODBC, shows the result in grilla and adds a closing total row. The export, report and
' row actions all read the grid by column index: 0 is the product code, 6 the receipt number and
' 12 the client id. Exclusions build up across refreshes until menuNuevo clears them.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Public Class Ventas_LIST_DET
    Private bindingSource1 As New BindingSource()
    Private AdaptadorDeDatos As New SqlDataAdapter()
    ''' <summary>
    ''' Used as the form caption and as the title of the profit report.
    ''' </summary>
    Private vtitulo As String = "Listado de Ventas Detallado"
    ''' <summary>
    ''' Set only as a side effect of Condiciones. When several filters apply, the last one wins: a
    ''' chosen seller overwrites the payment-method title.
    ''' </summary>
    Private rep_titulo As String = ""
    ''' <summary>
    ''' Holds quoted, escaped codes, each followed by a comma, e.g. " 'A1', 'B2',". Condiciones
    ''' trims the trailing comma before using the list inside NOT IN.
    ''' </summary>
    Private vCondExcluirProducto As String = ""
    Private vCondExcluirCliente As String = ""
    Private Sub Logs_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = vtitulo
        LIBRERIAS.LlenoCombo_Formas_de_Pago_normal(cfpago)
        LIBRERIAS.LlenoCombo_Vendedores_NomYApellido(cvend)
        cvend.Items.Add("Todos")
        cvend.Text = "Todos"
        LIBRERIAS.LlenoCombo_RUBROS(crub, vclass_login.VPS_ID)
        crub.Items.Add("Todos")
        crub.Text = "Todos"

        LIBRERIAS.LlenoCombo_MARCAS(cmar, vclass_login.VPS_ID)
        cmar.Items.Add("Todos")
        cmar.Text = "Todos"

        LIBRERIAS.LlenoCombo_CLIENTES(cclie)
        LIBRERIAS.LlenoCombo_Tipo_de_Venta_Sin_Presup(ctipo)
        LIBRERIAS.LlenoCombo_Estados_Factura(cest, "Sin Estado")
        LIBRERIAS.LlenoCombo_CategoriasClientes(ccat)
        ccat.Text = "Todos"
        ' Users with permission level 3 cannot print the report that shows profit.
        If vclass_login.PermisosUsuario = 3 Then
            bImprimirGanancia.Enabled = False
        End If

        ' The format uses a literal "01", so on the 17th the range runs from the 1st of the month
        ' at 00:00:00 to the 17th at 23:59:59.
        fecha1.Value = Format(Now, "01/MM/yyyy 00:00:00")
        fecha2.Value = Format(Now, "dd/MM/yyyy 23:59:59")
    End Sub
    Private Sub EjecutoConsulta()

        Try
            Dim lconsul As String

            Dim adap As Odbc.OdbcDataAdapter
            Dim dtable As DataTable
            Dim fila As DataRow
            Dim vtitvend As String = ", Cliente "
            Dim vsqlselect As String
            vsqlselect = ""

            ' Reopens the shared connection if it is closed. The adapter below is built from the
            ' connection string.
            If class_ConexionODBC.CONN.State = ConnectionState.Closed Then
                Call class_ConexionODBC.CrearConexion()
            End If

            ' Adds two columns: the fiscal number padded to 8 digits ('123' becomes '00000123'),
            ' and a net amount that uses the price without VAT only for FACTURA A and FACTURA B.
            If cClienteCompletos.Checked = True Then
                vsqlselect = " , LPAD(trim(fiscal_numero),8, '0') as NroFact, (if (fact_tipo = 'FACTURA A' OR fact_tipo='FACTURA B',(prod_preciou_sin_iva* sum(prod_cant) ),prod_preciou* sum(prod_cant))) as Neto "

            End If

            ' Both halves use the same Condiciones filters. The credit-note half negates PTot and
            ' sets Ganancia to -(sales + cost). The column order fixes the indexes used elsewhere:
            ' 3 PTot, 6 RemitoNro, 8 Cliente, 9 Costo, 10 Ganancia, 12 clie_id.
            lconsul = "SELECT prod_id as Codigo, prod_desc as Producto, sum(prod_cant) as Cant, sum(prod_preciou*prod_cant) as PTot, fact_estado as Estado,formapago as Fpago,numero as RemitoNro,fecha as Fecha   " & vtitvend & " , sum(prod_precos*prod_cant) as Costo, (sum(prod_preciou*prod_cant)-sum(prod_precos*prod_cant)) as Ganancia , sum(cant_ponderada_unit *prod_cant) as CantPond, clie_id " & vsqlselect & " FROM view_ventas_detalle " & Condiciones() & "      group by ent_id, prod_id, numero UNION ALL SELECT prod_id as Codigo, prod_desc as Producto, sum(prod_cant) as Cant, sum(prod_preciou*prod_cant)*-1 as PTot, fact_estado as Estado,formapago as Fpago,numero as RemitoNro,fecha as Fecha   " & vtitvend & " , sum(prod_precos*prod_cant) as Costo, (sum(prod_preciou*prod_cant)+sum(prod_precos*prod_cant))*-1 as Ganancia , sum(cant_ponderada_unit *prod_cant) as CantPond, clie_id  " & vsqlselect & " FROM view_ventas_detalle_nc " & Condiciones() & "  group by ent_id, prod_id, numero "

            adap = New Odbc.OdbcDataAdapter(lconsul, class_ConexionODBC.CONN_STRING)

            dtable = New DataTable()
            ' The empty row is created before Fill but added after it, so it ends up last and
            ' becomes the total row.
            fila = dtable.NewRow()
            adap.Fill(dtable)
            dtable.Rows.Add(fila)
            grilla.DataSource = dtable
            ' Label and code are set first. The sum columns of this row are still DBNull when
            ' SumoColumna runs, so the row does not count itself.
            grilla(1, grilla.RowCount - 1).Value = "TOTAL"
            grilla(0, grilla.RowCount - 1).Value = "0"
            grilla(3, grilla.RowCount - 1).Value = SumoColumna(3)
            grilla(9, grilla.RowCount - 1).Value = SumoColumna(9)
            grilla(10, grilla.RowCount - 1).Value = SumoColumna(10)
            TamanioColumnas()
            ' The total row is not counted.
            lcant.Text = "Cantidad de Registros: " & (grilla.RowCount - 1).ToString
        Catch ex As Exception
            ' Any failure, including a bad query, only shows a message and leaves the grid as it
            ' was.
            MessageBox.Show("Error al abrir la base de datos" & Chr(13) & Chr(10) & ex.Message)
        End Try
    End Sub

    Private Function EscapoSql(ByVal valor As String) As String
        ' Doubles backslashes first and then single quotes, so text can go inside a quoted SQL
        ' literal: O'Brien\x becomes O''Brien\\x.
        Return Replace(Replace(valor, "\", "\\"), "'", "''")
    End Function

    Private Function Condiciones() As String
        Dim aux As String
        Dim x2, x3 As String
        x2 = vCondExcluirProducto
        x3 = vCondExcluirCliente
        x2 = x2.TrimEnd(",")
        x3 = x3.TrimEnd(",")

        rep_titulo = ""
        ' Every query starts from this base: the session's vps_id and ent_id, no 'Agrupado'
        ' documents, the listed document types left out, then inicioCentral.vCondicionAdmin.
        aux = " WHERE 1= 1  AND vps_id = " & vclass_login.VPS_ID & " AND ent_id = " & vclass_login.ent_id & " and fact_estado <> 'Agrupado'  AND fact_tipo not in ('PRESUPUESTO','NOTA DE CREDITO','ENTREGA','ENTREGA SUCURSAL','BAJA POR DEFECTO','ALQUILER')  " & inicioCentral.vCondicionAdmin
        If Not (LCase(cfpago.Text) = LCase("Todos")) Then
            aux = aux & " AND FormaPago = '" & EscapoSql(cfpago.Text) & "' "
            rep_titulo = " por Forma de Pago " & cfpago.Text
        End If
        If Not (LCase(cvend.Text) = LCase("Todos")) Then
            aux = aux & " AND vendedor = '" & EscapoSql(cvend.Text) & "' "
            rep_titulo = " de " & cvend.Text
        End If
        ' Filters by the client's SelectedValue, not its text. An empty combo adds no filter
        ' either.
        If Not (LCase(cclie.Text) = LCase("Todos")) And Not (cclie.Text = "") Then
            aux = aux & " AND clie_id = '" & EscapoSql(Convert.ToString(cclie.SelectedValue)) & "' "
        End If
        If Not (LCase(ctipo.Text) = LCase("Todos")) Then
            aux = aux & " AND fact_tipo = '" & EscapoSql(ctipo.Text) & "' "
        End If
        If Not (LCase(cest.Text) = LCase("Todos")) Then
            aux = aux & " AND fact_estado = '" & EscapoSql(cest.Text) & "' "
        End If
        ' Prefix match: "LIMP" also matches "LIMPIEZA HOGAR".
        If (crub.Text <> "Todos") Then
            aux = aux & " and (rubro like '" & EscapoSql(crub.Text) & "%' ) "
        End If

        If (cmar.Text <> "Todos") Then
            aux = aux & " and (marca like '" & EscapoSql(cmar.Text) & "%' ) "
        End If

        If Not (LCase(ccat.Text) = LCase("Todos")) And Not (ccat.Text = "") Then
            aux = aux & " AND clie_cat = '" & EscapoSql(ccat.Text) & "' "
        End If

        ' The values are already quoted and escaped when they are added to the list, so they are
        ' inserted as they stand.
        If x2 <> "" Then
            aux = aux & " AND prod_id not in (" & x2 & ") "
        End If
        If x3 <> "" Then
            aux = aux & " AND clie_id not in (" & x3 & ") "
        End If
        ' Always added. An empty box gives LIKE '%%', which matches every description that is not
        ' null.
        aux = aux & " AND prod_desc like '%" & EscapoSql(tprod.Text) & "%' "
        ' Minute precision: the start's seconds are forced to 00 and the end's to 59, so 10:15:42
        ' to 18:30:10 becomes 10:15:00 to 18:30:59.
        aux = aux & " and fecha >= '" & Format(fecha1.Value, "yyyy-MM-dd HH:mm:00") & "'  and fecha <=  '" & Format(fecha2.Value, "yyyy-MM-dd HH:mm:59") & "' "
        Return aux
    End Function
    ''' <summary>
    ''' Sets widths by position, so it depends on the column order of the query. Column 12 (clie_id)
    ''' is hidden but is still read when excluding a client.
    ''' </summary>
    Private Sub TamanioColumnas()
        grilla.Font = New Font("Arial ", 9, FontStyle.Regular)
        grilla.Columns(0).Width = 90
        grilla.Columns(1).Width = 250
        grilla.Columns(2).Width = 50
        grilla.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(3).Width = 70
        grilla.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(4).Width = 90
        grilla.Columns(5).Width = 100
        grilla.Columns(6).Width = 70
        grilla.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(7).Width = 130
        grilla.Columns(8).Width = 160

        grilla.Columns(9).Width = 85
        grilla.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(10).Width = 85
        grilla.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        grilla.Columns(11).Width = 80

        grilla.Columns(12).Width = 370
        grilla.Columns(12).Visible = False
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        vCondExcluirProducto = ""
        vCondExcluirCliente = ""
        EjecutoConsulta()
    End Sub
    Private Sub menuExportar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub
    Private Sub Exportar()
        Dim Ruta As String
        Dim nfilas As Integer
        Dim ncolumnas As Integer
        Dim hourStr As String
        Dim z, j
        hourStr = Format(Now, "HHmmss").ToString()
        ' Named from the current time, so an export in the same second overwrites the previous
        ' file.
        Ruta = System.IO.Path.GetTempPath() & "\ventas_det_" & hourStr & ".csv"
        nfilas = grilla.Rows.Count
        ncolumnas = grilla.Columns.Count

        ' Nothing is written for an empty grid.
        If grilla.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim Escribir As Object
        Dim fichero As System.IO.Stream
        Dim sr As System.IO.StreamWriter

        ' OpenWrite does not truncate an existing file, so deleting it first keeps bytes from a
        ' longer earlier export out of the new file.
        System.IO.File.Delete(Ruta)
        fichero = System.IO.File.OpenWrite(Ruta)
        sr = New System.IO.StreamWriter(fichero, System.Text.Encoding.UTF8)
        Escribir = ""
        For j = 0 To ncolumnas - 1
            ' The header uses the column names, joined by semicolons.
            Escribir = Escribir & grilla.Columns(j).Name & ";"
        Next
        ' Drops the trailing semicolon. The same is done for each data row, which includes the
        ' total row.
        Escribir = Mid(Escribir, 1, Escribir.ToString.Length - 1)
        sr.WriteLine(Escribir)
        Escribir = Nothing
        For z = 0 To nfilas - 1
            For j = 0 To ncolumnas - 1
                Escribir = Escribir & CampoCsv(grilla.Item(j, z).Value) & ";"
            Next
            Escribir = Mid(Escribir, 1, Escribir.ToString.Length - 1)
            sr.WriteLine(Escribir)
            Escribir = Nothing
        Next

        sr.Close()
        Try
            ' Opens the CSV with the program registered for that file type.
            Process.Start(Ruta)
        Catch myException As Exception
            MsgBox(myException.Message, MsgBoxStyle.Critical, myException.Source)
        End Try
    End Sub
    Private Sub menuImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImprimir.Click

        Dim lconsulrep As String
        ' Only the sales view is queried here, without credit notes. Calling Condiciones also
        ' refreshes rep_titulo before it is passed on.
        lconsulrep = "SELECT * FROM view_ventas_detalle " & Condiciones()

        CrystalReport.AbroReporte_INFORME_VENTAS_DETALLE(lconsulrep, rep_titulo)
        CrystalReport.Show()
    End Sub

    Private Sub VerResumenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerResumenToolStripMenuItem.Click

        ' The total row has DBNull in column 6, so choosing it does nothing.
        If grilla.Rows.Count = 0 OrElse IsDBNull(grilla(6, grilla.CurrentRow.Index).Value) Then
            Exit Sub
        End If
        Dim vorden As Double
        ' The receipt number is converted to Double and then placed into the query as quoted text.
        vorden = grilla(6, grilla.CurrentRow.Index).Value
        Dim lconsulrep As String
        lconsulrep = "SELECT * FROM view_ventas_detalle where numero = '" & vorden & "' "

        CrystalReport.AbroReporte_VENTAS_DETALLE(lconsulrep)
        CrystalReport.Show()
    End Sub


    Private Sub ImprimirPedidoXToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirPedidoXToolStripMenuItem.Click
        If grilla.Rows.Count = 0 OrElse IsDBNull(grilla(6, grilla.CurrentRow.Index).Value) Then
            Exit Sub
        End If
        ' Prints the receipt of the selected row using the printer setting from
        ' inicioCentral.imp_rem_pre.
        Configuracion_IMPRESION.ImpresionREMITO_v2(grilla(6, grilla.CurrentRow.Index).Value, "Imp", "", inicioCentral.imp_rem_pre)
    End Sub

    Private Sub VerGestionDeVentaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerGestionDeVentaToolStripMenuItem.Click
        If grilla.Rows.Count = 0 OrElse IsDBNull(grilla(6, grilla.CurrentRow.Index).Value) Then
            Exit Sub
        End If
        ' The form is shown first; then the search type is set to "INT" and the receipt is
        ' selected in it.
        Ventas_GESTION.Show()
        Ventas_GESTION.tipobus.Text = "INT"
        Ventas_GESTION.SeleccionoVentaRemotamente(grilla(6, grilla.CurrentRow.Index).Value)
    End Sub

    Private Sub cest_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cest.SelectedIndexChanged

    End Sub
    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub

    Private Sub bImprimirGanancia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bImprimirGanancia.Click
        Dim lconsulrep As String

        ' Uses the same filters as the printed list but titles the report with vtitulo.
        lconsulrep = "SELECT * FROM view_ventas_detalle " & Condiciones()

        CrystalReport.AbroReporte_INFORME_VENTAS_DETALLE_CON_GANANCIAS(lconsulrep, vtitulo)
        CrystalReport.Show()
    End Sub

    Private Sub AbrirProductoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirProductoToolStripMenuItem.Click
        AbroProducto()
    End Sub
    Private Sub AbroProducto()
        If grilla.Rows.Count = 0 Then
            Exit Sub
        End If
        ' Only permission level 1 may open the product editor.
        If vclass_login.PermisosUsuario <> 1 Then
            MsgBox("No posee permisos para la operacion que desea realizar", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        Dim unaVentana As New Productos_ABM
        unaVentana.Show()
        ' Loads the product whose code is in column 0 of the current row.
        unaVentana.RecuperoDatosProducto(grilla.Item(0, grilla.CurrentRow.Index).Value, vclass_login.VPS_ID)
        unaVentana.Focus()

    End Sub


    ''' <summary>
    ''' Adds the cells of a column with Val, skips DBNull cells and rounds to
    ''' inicioCentral.sys_cant_dec decimals. With 2 decimals, 1.234 + 2.5 gives 3.73. A grid with no
    ''' rows gives 0.
    ''' </summary>
    Private Function SumoColumna(ByVal unaCol As Integer) As Double

        Dim I As Integer
        Dim vacum As Double
        Dim s As Double
        Dim fila As DataGridViewRow

        If grilla.RowCount = 0 Then
            Return 0
        End If
        I = grilla.CurrentCell.ColumnIndex
        For Each fila In grilla.Rows

            If Not IsDBNull(fila.Cells(unaCol).Value) Then
                s = Val(fila.Cells(unaCol).Value)
                vacum = vacum + s
            End If
        Next
        Return Math.Round(vacum, inicioCentral.sys_cant_dec)
    End Function

    Private Sub ExluriProductoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExluriProductoToolStripMenuItem.Click
        If grilla.Rows.Count = 0 Then
            Exit Sub
        End If
        ' Appends the escaped code of the current row and reruns the query. Earlier exclusions
        ' stay in effect until menuNuevo resets the list.
        vCondExcluirProducto = vCondExcluirProducto + " '" + EscapoSql(Convert.ToString(grilla(0, grilla.CurrentRow.Index).Value)) + "',"
        EjecutoConsulta()
    End Sub

    Private Sub ExcluirClienteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcluirClienteToolStripMenuItem.Click
        If grilla.Rows.Count = 0 Then
            Exit Sub
        End If
        ' Takes the client id from hidden column 12 and adds it to the client exclusion list in
        ' the same way as product exclusions.
        vCondExcluirCliente = vCondExcluirCliente & " '" & EscapoSql(Convert.ToString(grilla(12, grilla.CurrentRow.Index).Value)) & "',"
        EjecutoConsulta()
    End Sub
End Class
