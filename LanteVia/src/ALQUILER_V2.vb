' Records an equipment rental as a pending 'factura' with its client, line items and history rows
' in one ODBC transaction, and lets the user print or export the saved rental. The user picks a
' client through a search or new-client dialog into unCliente, looks up a product into the
' tcod/tdes/timporte/tobs boxes, and bAgregar copies it into the grid 'grilla', whose total feeds
' tsubtotal and then ttotal. menuGuardar reads the grid, garantía and seña, writes everything, and
' keeps the new id in vALQUILER_ID. Export and print are enabled only after a successful save, and
' 'Nuevo' turns them off again.
Imports System.Drawing.Imaging
Imports System.Drawing.Bitmap
Imports System.Drawing.Printing

Imports System.Data.Odbc
Imports System.IO.IOException
Imports System.Data.OleDb
Imports System.IO
Imports System.Text
Imports System.Data.SqlClient
Public Class ALQUILER_V2
    ''' <summary>
    ''' Unsaved-changes flag read by the closing handler; it is set to True only in
    ''' grilla_CellValueChanged and cleared on load and by 'Nuevo'.
    ''' </summary>
    Dim vedicion As Boolean
    ''' <summary>
    ''' Column positions in grilla; they must match the order in which TamanioColumnas adds the
    ''' columns, because every read and write of the grid uses these indexes.
    ''' </summary>
    Dim vCodigo As Integer = 0, vCant As Integer = 1, vDescrip As Integer = 2, vcol_observaciones As Integer = 3, vPreVen As Integer = 4, vPreCos As Integer = 5, vcolIVA As Integer = 6
    ''' <summary>
    ''' Id of the last rental saved, taken from LastInsertID; it survives nuevo() so the PDF and
    ''' print actions can use it after the form has been cleared.
    ''' </summary>
    Dim vALQUILER_ID As Double = 0
    ''' <summary>
    ''' Client name of the last saved rental, copied after commit; RutaDeArhivo uses it to build the
    ''' suggested file name.
    ''' </summary>
    Dim vALQUILER_CLIENTE As String = ""
    Dim vtitulo As String = "ALQUILER DE MERCADERIA"
    Dim vlog As String = "Alquiler de Mercaderia"

    ''' <summary>
    ''' Client whose data is copied into factura_cliente on save; it is replaced by the search or
    ''' new-client dialogs and reset to Clientes_CLASS(0) by load and nuevo().
    ''' </summary>
    Dim unCliente As Clientes_CLASS
    ''' <summary>
    ''' Id of the pedidos_web row that the save marks 'Finalizado'; nuevo() resets it to 0.
    ''' </summary>
    Dim vImportacion_ID As Double = 0

    Private Sub ALQUILER_ABM_LOAD(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Dim unTipoFondo As String = ""


        ' Chooses the header logo by matching the fund-type string against a fixed set of values;
        ' the last Else sets the default logo when no value matches.
        If unTipoFondo = "SELVIVO" Then
            PictureBox1.Image = My.Resources.logo_rentero
        Else


            If unTipoFondo = "VALVITO" Then
                PictureBox1.Image = My.Resources.logo_renvavik5
            Else

                If unTipoFondo = "GESTION" Then
                    PictureBox1.Image = My.Resources.logo_gestion
                Else

                    If unTipoFondo = "LANRERIX" Then
                        PictureBox1.Image = My.Resources.logo_lanrerix2
                    Else
                        If unTipoFondo = "DALRITOR" Then
                            PictureBox1.Image = My.Resources.logo_dalritor_300x100
                        Else
                            PictureBox1.Image = My.Resources.logo_mini_scc
                        End If


                    End If

                End If

            End If

        End If

        Me.Text = vtitulo


        ' Help text shown beside the form, listing the steps in the order the save expects: dates,
        ' client, items, then garantía and seña.
        lAyuda.Text = "Alquiler de Mercaderia " & vbNewLine & vbNewLine & " - Ingrese la fecha de Alquiler y fecha de devolucion, ya viene por defecto configurada." _
         & vbNewLine & " - Debera seleccionar o dar de alta un cliente a quien se hara responsable de la mercaderia" _
         & vbNewLine & " - Ingresar el/los articulos los cuales estaran en alquiler, el sistema calculara el total." _
         & vbNewLine & " - Una vez ingresados todos los parametros podra modificar la garantia y seña." _
         & vbNewLine & " - Para finalizar la operacion presione el boton Guardar el cual registrara el alquiler.."

        unCliente = New Clientes_CLASS(0)

        ' Default rental window is today to tomorrow; the user can change both pickers before
        ' saving.
        fechaRetiro.Value = Format(Now, "dd/MM/yyyy")
        fechaDevolucion.Value = Format(Now.AddDays(1), "dd/MM/yyyy")
        ' PDF export and printing need a saved vALQUILER_ID, so they stay disabled until
        ' menuGuardar succeeds.
        menuExportarPDF.Enabled = False
        bImprimir.Enabled = False
        TamanioColumnas()
        vedicion = False
        ActivoPermisos()

    End Sub

    ''' <summary>
    ''' Turns the open-product menu on or off from the logged-in user's permission code: codes 2, 3
    ''' and 4 disable it, and any other code enables it.
    ''' </summary>
    Private Sub ActivoPermisos()

        Dim vpermiso As String = vclass_login.PermisosUsuario

        ' vpermiso is a string, but VB converts it so it can be compared with the integer Case
        ' values.
        Select Case vpermiso

            Case 3 'SOLO VENTAS
                menuAbrirProducto.Enabled = False

            Case 4 'SOLO ALQUILER
                menuAbrirProducto.Enabled = False

            Case 2 'SOLO COMPRAS
                menuAbrirProducto.Enabled = False

            Case Else
                menuAbrirProducto.Enabled = True


        End Select
    End Sub
    ''' <summary>
    ''' F1 opens the product search and F2 the client search. The form's KeyDown sees these keys
    ''' while a child control has focus only when the form's KeyPreview is on.
    ''' </summary>
    Private Sub CAPTURO_TECLAS_ESPECIALES_EN_FORMULARIO(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown

        ' LLAMO FUNCIONES POR TECLAS

        If e.KeyCode = Keys.F1 Then
            BuscoProducto_Incorporo_Grilla("BUSQUEDA_FORM", "")

        End If
        If e.KeyCode = Keys.F2 Then

            BuscoCliente()

        End If

    End Sub

    ''' <summary>
    ''' Asks before closing only when vedicion is True; answering No cancels the close and keeps the
    ''' form open.
    ''' </summary>
    Private Sub Productos_MOD_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing


        If vedicion = True Then
            Dim rpta As MsgBoxResult

            rpta = MessageBox.Show("NO SE HAN GUARDADO LOS CAMBIOS," & vbCr & " ¿Esta seguro que desea salir?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
            If rpta = MsgBoxResult.No Then
                e.Cancel = True
            End If
        Else
            e.Cancel = False

        End If


    End Sub

    ''' <summary>
    ''' '+' raises and '/' lowers the quantity box tcant by one, and the quantity never goes below
    ''' 1. Example: with tcant at 3, '/' gives 2; with tcant at 1, '/' leaves it at 1. A non-numeric
    ''' value is reset to '1'.
    ''' </summary>
    Private Sub Productos_MOD_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress

        If e.KeyChar = "+" Then
            If Not IsNumeric(tcant.Text) Then
                tcant.Text = "1"
            Else
                tcant.Text = CDbl(tcant.Text) + 1
                e.Handled = True

            End If
        End If

        If e.KeyChar = "/" Then
            If Not IsNumeric(tcant.Text) Then
                tcant.Text = "1"
            Else
                If CDbl(tcant.Text) > 1 Then
                    tcant.Text = CDbl(tcant.Text) - 1
                End If
                e.Handled = True

            End If
        End If

    End Sub

   
    ''' <summary>
    ''' Rebuilds grilla from scratch with seven unbound columns; the Add order fixes the positions
    ''' that the index fields rely on.
    ''' </summary>
    Private Sub TamanioColumnas()
        Dim RowHdr As New DataGridViewCellStyle

        ' The data source is removed before the rows and columns are cleared, because a bound grid
        ' cannot have its rows cleared directly.
        grilla.DataSource = Nothing
        grilla.Font = New Font("Arial ", 12, FontStyle.Regular)

        grilla.Rows.Clear()
        grilla.Columns.Clear()
        grilla.Columns.Add("Codigo", "Codigo")
        grilla.Columns.Add("Cant", "Cant")
        grilla.Columns.Add("Producto", "Producto")
        grilla.Columns.Add("Observaciones", "Observaciones")
        grilla.Columns.Add("PVenta", "PVenta")
        grilla.Columns.Add("PCosto", "PCosto")
        grilla.Columns.Add("IVAPROD", "IVAPROD")


        grilla.Columns(vCodigo).Width = 140
        grilla.Columns(vCodigo).ReadOnly = True
        grilla.Columns(vDescrip).Width = 250
        grilla.Columns(vDescrip).ReadOnly = True

        grilla.Columns(vCant).Width = 60
        grilla.Columns(vCant).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Only the quantity column is editable. Code, description and observations are read-only,
        ' and the cost and IVA columns are hidden but still read when saving.
        grilla.Columns(vCant).ReadOnly = False


        grilla.Columns(vPreVen).Width = 80
        grilla.Columns(vPreVen).Visible = True
        grilla.Columns(vPreCos).Width = 80
        grilla.Columns(vPreCos).Visible = False

        grilla.Columns(vcol_observaciones).Width = 480
        grilla.Columns(vcol_observaciones).Visible = True
        grilla.Columns(vcol_observaciones).ReadOnly = True

        grilla.Columns(vcolIVA).Width = 80
        grilla.Columns(vcolIVA).Visible = False

    End Sub


    ''' <summary>
    ''' Shows a Save dialog on the desktop with the given extension and returns the chosen full
    ''' path, or an empty string if the user cancels; callers treat the empty string as a signal to
    ''' stop.
    ''' </summary>
    Private Function RutaDeArhivo(ByVal unTipo As String) As String

        Dim mipath As String
        Dim saveFile1 As New SaveFileDialog()

        saveFile1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        saveFile1.Title = "Guardar Archivo " & unTipo

        saveFile1.CheckFileExists = False
        saveFile1.CheckPathExists = True

        ' Default file extension
        saveFile1.DefaultExt = unTipo
        ' Suggested name is client and rental id joined by an underscore, e.g. 'Cliente_152' for
        ' client 'Cliente' and id 152.
        saveFile1.FileName = vALQUILER_CLIENTE & "_" & vALQUILER_ID

        ' Available file extensions
        saveFile1.Filter = "Archivos de (*." & unTipo & ")|*." & unTipo & ""

        saveFile1.FilterIndex = 2

        ' Restores the selected directory, next time
        saveFile1.RestoreDirectory = True

        ' Muestro el cuadro de dialogo para guardar
        If saveFile1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            mipath = saveFile1.FileName


        Else
            Return ""

        End If


        Return mipath

    End Function

    ''' <summary>
    ''' Asks for a PDF path and, unless cancelled, passes the current vALQUILER_ID and that path to
    ''' the delivery-note report for export.
    ''' </summary>
    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim mirutaDestino As String = ""
        Dim MIArchivoDestino As String
        mirutaDestino = RutaDeArhivo("PDF")


        If mirutaDestino = "" Then Exit Sub

        MIArchivoDestino = unCliente.nombre_cliente & "_" & vALQUILER_ID.ToString


        Configuracion_IMPRESION.ImpresionREMITO_ENTREGA_v2(vALQUILER_ID, "PDF", mirutaDestino, 0)
    End Sub


    ''' <summary>
    ''' Writes every grid cell to a CSV file in the temp folder, separated by semicolons, then opens
    ''' it with the program associated with .csv.
    ''' </summary>
    Private Sub Exportar()

        Dim TextoParaArchivo As String

        Dim i, j, k As Object
        Dim sql As Object
        Dim rows As Integer = grilla.Rows.Count
        Dim cols As Integer = grilla.Columns.Count


        TextoParaArchivo = Format(Now, "HHmmss").ToString()
        ' The file name carries the current time as HHmmss, e.g. 'export_143005.csv', so exports
        ' made in different seconds do not overwrite each other.
        TextoParaArchivo = System.IO.Path.GetTempPath & "\" & "export_" & TextoParaArchivo & ".csv"

        If grilla.Rows.Count = 0 Then
            Exit Sub
        End If

        ' Any file with the same name is removed first; File.Delete does not throw when the file
        ' is missing.
        System.IO.File.Delete(TextoParaArchivo)

        Dim archivo As System.IO.Stream

        archivo = System.IO.File.OpenWrite(TextoParaArchivo)

        Dim escritor As System.IO.StreamWriter = New System.IO.StreamWriter(archivo, Encoding.UTF8)

        sql = ""
        'CABECERA
        For i = 0 To cols - 1
            sql = sql & grilla.Columns.Item(i).Name & ";"
        Next
        ' The loop leaves a trailing ';', which Mid removes by keeping all but the last character;
        ' the same trimming is applied to each data row below.
        sql = Mid(sql, 1, (sql.ToString.Length) - 1)
        escritor.WriteLine(sql)

        sql = Nothing

        ' Outer loop is rows and inner loop is columns; grilla.Item takes (column, row), so i is
        ' passed first.
        For j = 0 To rows - 1
            For i = 0 To cols - 1
                sql = sql & CampoCsv(grilla.Item(i, j).Value) & ";"

            Next
            sql = Mid(sql, 1, (sql.ToString.Length) - 1)
            escritor.WriteLine(sql)

            sql = Nothing
        Next


        ' Closing the writer flushes and releases the file before Process.Start tries to open it.
        escritor.Close()

        Try
            Process.Start(TextoParaArchivo)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try


    End Sub


    ''' <summary>
    ''' Escape in the search box closes the form; Handled stops the key from reaching the text box.
    ''' </summary>
    Private Sub tbus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' CIERRA FORM
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Shows a general grid error, then a second message naming the stage (commit, cell change,
    ''' parsing or leaving the cell) where the bad value was found.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs)


        MessageBox.Show("Error, verifique algun dato ingresado", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)

        If (e.Context = DataGridViewDataErrorContexts.Commit) Then
            MessageBox.Show("Error al Guardar", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If
        If (e.Context = DataGridViewDataErrorContexts.CurrentCellChange) Then
            MessageBox.Show("Error durante el cambio de celda", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        If (e.Context = DataGridViewDataErrorContexts.Parsing) Then
            MessageBox.Show("Error de Analisis", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        If (e.Context = DataGridViewDataErrorContexts.LeaveControl) Then
            MessageBox.Show("Error al salir de la celda", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        ' For a ConstraintException, the row and cell are marked with error text and
        ' ThrowException is cleared, so the grid does not rethrow the exception.
        If (TypeOf (e.Exception) Is ConstraintException) Then

            Dim view As DataGridView = CType(sender, DataGridView)


            view.Rows(e.RowIndex).ErrorText = "an error"

            view.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = "an error"

            e.ThrowException = False

        End If


    End Sub


    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        ' Close can be cancelled by the unsaved-changes prompt; the form is disposed only if it
        ' really closed, that is, it is no longer visible and not already disposed.
        If Not Me.IsDisposed AndAlso Not Me.Visible Then Me.Dispose()

    End Sub


    ''' <summary>
    ''' Attaches ValidarPunto to the editing control each time a cell editor is shown, so key
    ''' filtering applies while a cell is being edited.
    ''' </summary>
    Private Sub DGLineas_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs)

        ' valido el punto decimal
        AddHandler e.Control.KeyPress, AddressOf ValidarPunto

    End Sub


    ''' <summary>
    ''' Filters keys only for columns whose header text exactly equals one of the listed price or
    ''' rent names. In those columns, both '.' and ',' become ',', and only digits and Backspace are
    ''' otherwise allowed.
    ''' </summary>
    Public Sub ValidarPunto(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)


        Dim descripcion As String


        If String.Equals(grilla.Columns(grilla.CurrentCellAddress.X).HeaderText, "Precio") = True Or _
           String.Equals(grilla.Columns(grilla.CurrentCellAddress.X).HeaderText, "Precio2") = True Or _
           String.Equals(grilla.Columns(grilla.CurrentCellAddress.X).HeaderText, "Precio3") = True Or _
           String.Equals(grilla.Columns(grilla.CurrentCellAddress.X).HeaderText, "Rent1") = True Or _
           String.Equals(grilla.Columns(grilla.CurrentCellAddress.X).HeaderText, "Rent2") = True Or _
           String.Equals(grilla.Columns(grilla.CurrentCellAddress.X).HeaderText, "Rent3") = True Or _
           String.Equals(grilla.Columns(grilla.CurrentCellAddress.X).HeaderText, "Costo") = True Then


            If e.KeyChar = "." Or e.KeyChar = "," Then

                e.KeyChar = ","

            ElseIf Not (Char.IsNumber(e.KeyChar)) And _
            Not e.KeyChar = ChrW(Keys.Back) Then
                e.Handled = True

            End If
        End If
    End Sub

    ''' <summary>
    ''' Turns '.' into ',' so the typed decimal uses the comma separator.
    ''' </summary>
    Private Sub tval_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = "." Then
            e.KeyChar = ","

        End If

    End Sub


    ''' <summary>
    ''' Starts a new rental: clears the form, turns export and print off, enables Save again, and
    ''' resets the unsaved flag.
    ''' </summary>
    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
       
        nuevo()
        menuExportarPDF.Enabled = False
        bImprimir.Enabled = False
        menuGuardar.Enabled = True
        vedicion = False
    End Sub

    ''' <summary>
    ''' Clears the client, amounts and grid for a new entry. vALQUILER_ID is not reset here, so it
    ''' still points at the last saved rental.
    ''' </summary>
    Private Sub nuevo()

        grilla.DataSource = Nothing
        tcliente.Text = ""
        unCliente = New Clientes_CLASS(0)
        ttotal.Text = "0"
        tgarantia.Text = "0"
        tsenia.Text = "0"
        ' Setting tsubtotal and tgarantia raises their TextChanged handlers, which recompute
        ' ttotal.
        tsubtotal.Text = "0"

        Dim vPDescuentoMonto As Double = 0
        vImportacion_ID = 0
        grilla.ReadOnly = False

        TamanioColumnas()
    End Sub

    Private Sub AgregoParametro(ByVal unComando As OdbcCommand, ByVal unValor As Object)
        Dim vValor As Object = ""
        If unValor IsNot Nothing Then vValor = CStr(unValor)
        unComando.Parameters.Add(New OdbcParameter("@p" & unComando.Parameters.Count.ToString, vValor))
    End Sub

    ''' <summary>
    ''' Saves the rental in one transaction on the shared ODBC connection. In order, it inserts the
    ''' factura header, reads its id, adds the client snapshot, then for each grid row adds the
    ''' detail and marks the product 'SEÑADO', then updates pedidos_web and writes two history rows.
    ''' Any exception rolls back the whole save.
    ''' </summary>
    Private Sub menuGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGuardar.Click


        Dim comm As New OdbcCommand
        Dim trans As OdbcTransaction
        Dim vResp As String = ""
        Dim IngresoCliente As Boolean

        Dim codx, canti, vProd_ID, descx, observx As String

        Dim u As Integer '0 no existe umbral, 1 si existe umbral

        'variables del producto
        Dim vint_sql As Integer

        Dim vprod_idx As String

        Dim vPDescuentoMonto As Double = 0
        Dim vPrecioU, vPrecioSUNIVA, vPrecioCOSTO, vStockOriginal, vSubTotalItem, vTotalItemCosto, vprecio_costox, iva_prodx As Double
        vPrecioU = 0
        vPrecioSUNIVA = 0
        vPrecioCOSTO = 0

        vprecio_costox = 0
        iva_prodx = 0


        Dim unPrefijo As String = "ALQUILER"


        Dim vTalonario As Double
        Dim vCantidadesProd As Double
        Dim vTotalesProd As Double = 0
        Dim vTotalesCOSTO_Prod As Double = 0

        Dim vRentabilidad As Double = 0

        Dim vCostoTotal As Double = 0

        vCantidadesProd = 0
        vTotalesProd = 0
        vTotalesCOSTO_Prod = 0

        vTalonario = 0

        vSubTotalItem = 0
        vTotalItemCosto = 0


        Dim qry As String = "", qry_det As String = ""

        Dim LineaDetalle As String
        Dim vPrecioFinalItem As Double
        Dim vPuntoVenta As String = ""

        Dim vTotalLinea, vIvaITEM, vdescuentoITEM As Double
        Dim w_tot As Double = 0
        Dim w_tot_lista As Double = 0
        Dim vUniMed As String = ""

        Dim vCANTDEC As Integer = 3

        Dim vDescRecargo As Double
        Dim vMensajeModo As String = ""
        Dim vProdPRECIOEDITADO As Integer

        Dim vPRODUCTOvps_id As Double = 0
        Dim NombreLogo As String = ""

        Dim unProducto As New Productos_CLASS

        Dim vMovId As Double = 0


        Dim vPedidoId As Double = 0
        Dim vEntidad_id_stock As Integer = 0

        Dim vproducto_stock, vbuscar_producto As String

        Dim vDescRecProd As String = ""
        Dim vbuscar_producto2, vbuscar_producto3 As String

        Dim vdescProd As String = ""

        ' Checks before any database work: at least one grid row, a chosen client, and a nonzero
        ' numeric subtotal. Garantía and seña fall back to '0' when they are not numeric.
        If grilla.Rows.Count = 0 Then
            MsgBox("ERROR, el detalle de la entrega no puede ser vacio", vbCritical, vsistema_nombre)
            Exit Sub
        End If

        If tcliente.Text = "" Then
            MsgBox("Error, ingrese un cliente", vbCritical, "SCC Plataforma")
            Exit Sub
        End If

 
        If Not IsNumeric(tsubtotal.Text) Or tsubtotal.Text = "0" Then
            MsgBox("Error, verifique los importes", vbCritical, "SCC Plataforma")
            Exit Sub
        End If

        If Not IsNumeric(tgarantia.Text) Then
            tgarantia.Text = "0"
        End If

        If Not IsNumeric(tsenia.Text) Then
            tsenia.Text = "0"
        End If


        vPuntoVenta = LIBRERIAS.RECUPERO_PUNTO_VENTA_SEGUN_TIPO("PEDIDO (X)")

        comm.Connection = class_ConexionODBC.CONN
        ' The transaction begins outside the Try, so a failure to start it is not caught by the
        ' rollback handler below.
        trans = class_ConexionODBC.CONN.BeginTransaction
        Try

            comm.Connection = class_ConexionODBC.CONN
            comm.Transaction = trans



            vPuntoVenta = LIBRERIAS.RECUPERO_PUNTO_VENTA_SEGUN_TIPO("PEDIDO (X)")

            ' The receipt number is drawn inside the same transaction, so a rollback also undoes
            ' the number consumed.
            vTalonario = LIBRERIAS.NumeracionTalonario("ALQUILER", trans)

            ' All three totals are read from the grid. Cost and sale totals are price times
            ' quantity summed over the rows, and the item count is the sum of the quantities.
            vTotalesCOSTO_Prod = SumoColumna_TOTALES_COSTO()

            vCantidadesProd = SumoColumna_CANTIDADES()
            vTotalesProd = SumoColumna_TOTALES_VENTA()



            'INSERTO LA FACTURA

            LineaDetalle = "INSERT INTO factura (ent_id, fact_fecha,fact_total,fact_subtotal,fact_items,fact_desc,fact_costo,fact_iva,fact_recargo,fact_fpago,fact_fpago_det,fact_cuotas,fact_envio,fact_estado,fact_responsable,fact_host, fact_ctacte, fact_tipo,fact_vendedor,fact_talonario, comision_vendedor, fact_obs,  negocio,postnet, tarjeta,combinado_efe,combinado_tar, iva0, iva10, iva21, iva27, pto_venta, ent_forma_stock,fecha_retiro, fecha_devolucion, alq_garantia, alq_senia)  VALUES(? , ?,?,?,?,0,?,0,0,'','',0,'','Pendiente',?,?,0,?,'',?,'NO','', '','', '',0,0,0, 0, 0, 0, ?, '', ?, ?, ?, ? )"

            ' Header row with fifteen placeholders, bound in the order below. fact_total and
            ' fact_subtotal both get the grid's sale total, which excludes the garantía.
            ' fact_items gets the summed quantity, the state is 'Pendiente', fact_tipo is
            ' 'ALQUILER', and the pickup and return dates, garantía and seña go in the last four.
            comm.CommandText = LineaDetalle
            comm.Parameters.Clear()
            AgregoParametro(comm, vclass_login.ent_id)
            AgregoParametro(comm, Format(Now, "yyyy-MM-dd HH:mm:ss"))
            AgregoParametro(comm, Convertir(vTotalesProd))
            AgregoParametro(comm, Convertir(vTotalesProd))
            AgregoParametro(comm, Convertir(vCantidadesProd))
            AgregoParametro(comm, Convertir(vTotalesCOSTO_Prod))
            AgregoParametro(comm, vclass_login.NombreUsuario)
            AgregoParametro(comm, vclass_login.HostUsuario)
            AgregoParametro(comm, unPrefijo)
            AgregoParametro(comm, vTalonario)
            AgregoParametro(comm, vPuntoVenta)
            AgregoParametro(comm, Format(fechaRetiro.Value, "yyyy-MM-dd"))
            AgregoParametro(comm, Format(fechaDevolucion.Value, "yyyy-MM-dd"))
            AgregoParametro(comm, Convertir(tgarantia.Text))
            AgregoParametro(comm, Convertir(tsenia.Text))
            comm.ExecuteNonQuery()


            ' The new header id must be read right after its insert and before any other insert on
            ' the connection; every later row links to the rental through this value.
            vALQUILER_ID = LIBRERIAS.LastInsertID(trans)

            'Inserto los datos del CLIENTE en la Factura creada
            LineaDetalle = "INSERT INTO factura_cliente (fact_id, clie_id, clie_nomyape, clie_direccion, clie_telefono,clie_localidad,clie_iva,clie_cuit, clie_tipo_doc,clie_transport,clie_telefono2, clie_mail, clie_cp) " _
               & " VALUES(?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"

            ' Copies the client's current data into the rental so the document keeps it even if
            ' the client record changes later.
            comm.CommandText = LineaDetalle
            comm.Parameters.Clear()
            AgregoParametro(comm, vALQUILER_ID)
            AgregoParametro(comm, unCliente.codigo_cliente)
            AgregoParametro(comm, unCliente.nombre_cliente)
            AgregoParametro(comm, unCliente.direccion_cliente)
            AgregoParametro(comm, unCliente.telefono_cliente)
            AgregoParametro(comm, unCliente.direccion_localidad)
            AgregoParametro(comm, unCliente.categoria_cliente)
            AgregoParametro(comm, unCliente.cliente_cuit)
            AgregoParametro(comm, unCliente.cliente_tipo_doc)
            AgregoParametro(comm, unCliente.cliente_transporte)
            AgregoParametro(comm, unCliente.telefono2_cliente)
            AgregoParametro(comm, unCliente.mail_cliente)
            AgregoParametro(comm, unCliente.cliente_CP)
            comm.ExecuteNonQuery()


            ' ACTUALIZO DETALLE Y ESTADO DE LOS PRODUCTOS
            For f As Integer = 0 To grilla.Rows.Count - 1

                ' obtengo datos del producto
                codx = grilla.Item(vCodigo, f).Value
                ' Loads the product's catalogue data (category, brand, supplier, unit, attributes)
                ' within the transaction, for the detail row below.
                unProducto.BUSCO_PRODUCTO_TRANSACTION(codx, vclass_login.VPS_ID, trans)
                vIvaITEM = CType(grilla.Item(vcolIVA, f).Value, Double)
                ' Unit price without IVA is the grid price minus what CalculoIVA_Producto returns
                ' for that price and the row's IVA rate; that same returned value times the
                ' quantity is stored as prod_iva_xcant.
                vPrecioSUNIVA = grilla.Item(vPreVen, f).Value - LIBRERIAS.CalculoIVA_Producto(CType(grilla.Item(vPreVen, f).Value, Double), (vIvaITEM))
                vSubTotalItem = (LIBRERIAS.CalculoIVA_Producto(CType(grilla.Item(vPreVen, f).Value, Double), (vIvaITEM))) * (grilla.Item(vCant, f).Value)

                'INSERTO DETALLE DE LA FACTURA
                qry_det = "INSERT INTO factura_detalle (fact_id, prod_id, prod_desc,prod_cant,prod_preciou,prod_preciou_sin_iva,prod_iva_xcant, prod_precos, iva,serv_tipo, serv_modelo, serv_serie, serv_obs, es_servicio ,rubro, marca, proveedor, vps_desc, unidad, prod_prov_id, subrubro,prod_att_id, att1, att1_desc, att2, att2_desc,vps_id)  " _
                            & " VALUES( ?, ?, ?, ?, ?, ?, ?, ?, 0 ,'','','', ?, '' , ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ? )  "

                ' Twenty-two placeholders: the grid's observations go into serv_obs, and the
                ' remaining catalogue fields come from unProducto and the login's vps values.
                comm.CommandText = qry_det
                comm.Parameters.Clear()
                AgregoParametro(comm, vALQUILER_ID)
                AgregoParametro(comm, grilla.Item(vCodigo, f).Value)
                AgregoParametro(comm, grilla.Item(vDescrip, f).Value)
                AgregoParametro(comm, Convertir(grilla.Item(vCant, f).Value))
                AgregoParametro(comm, Convertir(grilla.Item(vPreVen, f).Value))
                AgregoParametro(comm, Convertir(vPrecioSUNIVA))
                AgregoParametro(comm, Convertir(vSubTotalItem))
                AgregoParametro(comm, Convertir(grilla.Item(vPreCos, f).Value))
                AgregoParametro(comm, Convertir(grilla.Item(vcol_observaciones, f).Value))
                AgregoParametro(comm, unProducto.rubro_desc_producto)
                AgregoParametro(comm, unProducto.marca_desc_producto)
                AgregoParametro(comm, unProducto.proveedor_desc_producto)
                AgregoParametro(comm, vclass_login.VPS_DESC)
                AgregoParametro(comm, unProducto.unidad)
                AgregoParametro(comm, unProducto.proveedor_id_producto)
                AgregoParametro(comm, unProducto.subrubro_desc_producto)
                AgregoParametro(comm, unProducto.codigo_attributo_producto)
                AgregoParametro(comm, unProducto.Att1)
                AgregoParametro(comm, unProducto.Att1_DESC)
                AgregoParametro(comm, unProducto.Att2)
                AgregoParametro(comm, unProducto.Att2_DESC)
                AgregoParametro(comm, vclass_login.VPS_ID)
                comm.ExecuteNonQuery()


                vMensajeModo = "Alquiler # " & "INT-" & LIBRERIA_FACTURACION_GRAL.RELLENAR_CEROS(vALQUILER_ID.ToString, 8) & " | Cliente: " & unCliente.nombre_cliente



                Dim vStockMovimiento As Double = grilla.Item(vCant, f).Value * -1

                Dim qrStockDetalle As String

                ' Marks the product as reserved for this vps_id; a product listed on several rows
                ' is simply updated once for each row.
                qrStockDetalle = "UPDATE productos set prod_estado = 'SEÑADO' WHERE prod_id = ? AND vps_id= ? "
                comm.CommandText = qrStockDetalle
                comm.Parameters.Clear()
                AgregoParametro(comm, grilla.Item(vCodigo, f).Value)
                AgregoParametro(comm, vclass_login.VPS_ID)
                comm.ExecuteNonQuery()

            Next


            ' Closes the pedidos_web row whose ped_id equals vImportacion_ID; the value is
            ' concatenated into the SQL rather than passed as a parameter.
            qry = "UPDATE pedidos_web set estado ='Finalizado'  WHERE ped_id = '" & vImportacion_ID & "' "

            comm.CommandText = qry
            comm.Parameters.Clear()
            comm.ExecuteNonQuery()


            '--------------------------------------
            '---------- LOG FACTURA -----------------------------
            '--------------------------------------
            vlog = "Alta de Alquiler | #" & vALQUILER_ID.ToString & " | Cliente: " & unCliente.nombre_cliente
            ' Two history rows are written: one for the rental creation and one recording the seña
            ' amount as typed.
            LineaDetalle = "INSERT INTO factura_hist (fact_id, hst_user, hst_accion, ent_id) " _
             & " VALUES(?, ?, ?, ?)"
            comm.CommandText = LineaDetalle
            comm.Parameters.Clear()
            AgregoParametro(comm, vALQUILER_ID)
            AgregoParametro(comm, vclass_login.NombreUsuario)
            AgregoParametro(comm, vlog)
            AgregoParametro(comm, vclass_login.ent_id)
            comm.ExecuteNonQuery()


            vlog = "Seña $" & tsenia.Text
            LineaDetalle = "INSERT INTO factura_hist (fact_id, hst_user, hst_accion, ent_id) " _
             & " VALUES(?, ?, ?, ?)"
            comm.CommandText = LineaDetalle
            comm.Parameters.Clear()
            AgregoParametro(comm, vALQUILER_ID)
            AgregoParametro(comm, vclass_login.NombreUsuario)
            AgregoParametro(comm, vlog)
            AgregoParametro(comm, vclass_login.ent_id)
            comm.ExecuteNonQuery()

            '----------------- FIN LOG  --------------------------


            trans.Commit()
            ' Kept after commit for the suggested export file name, since nuevo() clears the form
            ' just below.
            vALQUILER_CLIENTE = unCliente.nombre_cliente

            MsgBox("La operación fue realizada correctamente", vbInformation + vbOKOnly, vsistema_nombre)

            nuevo()
            ' Save is disabled until 'Nuevo' so the same entry is not stored twice; export and
            ' print now target the rental just saved.
            menuGuardar.Enabled = False
            menuExportarPDF.Enabled = True
            bImprimir.Enabled = True


        Catch ex As Exception

            ' Si hubiera un error, atrapo el error y retorno para atrás los cambios realizados

            MsgBox("Se produjo el siguiente error: " & ControlChars.NewLine & vbNewLine & ex.Message, vbCritical, "ATENCION")

            ' Rollback is wrapped separately so a failure while undoing does not raise a second
            ' error after the message already shown.
            Try
                trans.Rollback()
            Catch eRoll As Exception
                'si hubiera un error, pero sin transaccion abierta.
            End Try
        End Try


    End Sub

    ''' <summary>
    ''' Sends the current row's product to the label queue, using the cells at column indexes 0 and
    ''' 1 and a price looked up from the code.
    ''' </summary>
    Private Sub EnviarAEtiquetasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnviarAEtiquetasToolStripMenuItem.Click

        Dim vPRECIOF As Double

        If grilla.RowCount = 0 Then Exit Sub

        vPRECIOF = LIBRERIAS.Recupero_PRECIO_PRODUCTO(grilla(0, grilla.CurrentRow.Index).Value)

        LIBRERIAS.INSERTO_ETIQUETA_PRODUCTO(grilla(0, grilla.CurrentRow.Index).Value, grilla(1, grilla.CurrentRow.Index).Value, (vPRECIOF))
        MsgBox("Producto enviado", vbInformation, vsistema_nombre)
    End Sub

    ''' <summary>
    ''' Returns the amount increased by the percentage, rounded to the system's decimal count, e.g.
    ''' 200 at 10 gives 200 + 20 = 220. A percentage of exactly 0 returns 0, not the original
    ''' amount.
    ''' </summary>
    Private Function Porcentaje(ByVal unMonto As Double, ByVal unPorc As Double) As Double
        Dim vmontoFinal As Double

        If unPorc = 0 Then
            vmontoFinal = 0
        Else
            vmontoFinal = unMonto + ((unMonto * unPorc) / 100)

        End If

        Return Math.Round(vmontoFinal, inicioCentral.sys_cant_dec)

    End Function

    Private Sub menuAbrirProducto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuAbrirProducto.Click
        If grilla.RowCount = 0 Then Exit Sub
        AbroProducto()
    End Sub

    ''' <summary>
    ''' Opens the product editor without blocking and loads the product from column 0 of the current
    ''' row into it after the editor is shown.
    ''' </summary>
    Private Sub AbroProducto()

        If grilla.Rows.Count = 0 Then
            Exit Sub
        End If

        Dim codx As String

        codx = grilla(0, grilla.CurrentRow.Index).Value

        Dim formProd As New Productos_ABM
        formProd.Show()
        formProd.RecuperoDatosProducto(codx, vclass_login.VPS_ID)
        formProd.Focus()

    End Sub
    ''' <summary>
    ''' Any cell change marks the form as having unsaved edits, which triggers the closing prompt.
    ''' </summary>
    Private Sub grilla_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        vedicion = True

        Dim modifcantidad As Integer = 0
        modifcantidad = CType(grilla.Rows(e.RowIndex).Cells("Cant").Value - grilla.Rows(e.RowIndex).Cells("Cant").Value, Integer)

        ' Index 4 is the sale-price column. Edits there write modifcantidad into the quantity cell
        ' and tint the row MistyRose when it is nonzero or white otherwise.
        If e.ColumnIndex = 4 Then
            grilla.Item(vCant, grilla.CurrentRow.Index).Value = modifcantidad

            If modifcantidad <> 0 Then
                grilla.Rows(grilla.CurrentRow.Index).DefaultCellStyle.BackColor = Color.MistyRose
            Else
                grilla.Rows(grilla.CurrentRow.Index).DefaultCellStyle.BackColor = Color.White
            End If

        End If

    End Sub

   

    ''' <summary>
    ''' Opens the product search, then returns focus to the code box so the user can continue with
    ''' the chosen product.
    ''' </summary>
    Private Sub bBusquedaProductos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bBusquedaProductos.Click

        BuscoProducto_Incorporo_Grilla("BUSQUEDA_FORM", "")
        tcod.Focus()
    End Sub


    ''' <summary>
    ''' Finds a product and shows it in the entry boxes (code, description, price, observations),
    ''' but does not add a grid row; bAgregar does that. 'BUSQUEDA_FORM' always opens the search
    ''' dialog, and 'AGREGO' opens it only for products with attributes. In both cases it stops
    ''' without touching the boxes when nothing was selected.
    ''' </summary>
    Private Sub BuscoProducto_Incorporo_Grilla(ByVal unTipoBusqueda As String, ByVal unCodigo As String)

        Dim unProducto As Productos_CLASS

        Dim BusqProd As New Productos_ALQ_BUS_OBJ

        If unTipoBusqueda = "BUSQUEDA_FORM" Then

            BusqProd.vLlamado_por = "Alquiler"

            BusqProd.vlimite = " limit 50 "
            BusqProd.tbus.Text = ""
            BusqProd.ShowDialog()


            ' The product is built from the dialog's returned id and attribute id; the selection
            ' flag is checked afterwards to decide whether to use it.
            unProducto = New Productos_CLASS((BusqProd.RetornoProducto), vclass_login.VPS_ID, BusqProd.Retorno_ATT_ID)

            BusqProd.Dispose()

            If BusqProd.vseleccion = False Then
                Exit Sub
            End If

        End If
        '----------------------------------------------------------

        If unTipoBusqueda = "AGREGO" Then

            ' A nonzero result means the code has attribute variants, so the search dialog opens
            ' pre-filled with the code to let the user pick one; otherwise the product is loaded
            ' directly by code.
            If LIBRERIAS.ProductoID_TieneAtributo(unCodigo, vclass_login.VPS_ID) <> 0 Then
                BusqProd.vLlamado_por = "Entregas"
                BusqProd.vlimite = " limit 50 "
                BusqProd.tbus.Text = unCodigo
                BusqProd.ShowDialog()

                unProducto = New Productos_CLASS((BusqProd.RetornoProducto), vclass_login.VPS_ID, BusqProd.Retorno_ATT_ID)
                BusqProd.Dispose()
                If BusqProd.vseleccion = False Then
                    Exit Sub
                End If
            Else
                unProducto = New Productos_CLASS(unCodigo, vclass_login.VPS_ID)

            End If


        End If

        ' Boxes are blanked first so no field keeps a value from the previous product.
        tcod.Text = ""
        tdes.Text = ""
        tobs.Text = ""
        timporte.Text = ""

        ' Como recupero el producto existente, me muestra los datos del mismo
        tcod.Text = unProducto.codigo_producto
        tdes.Text = unProducto.descrip_producto
        timporte.Text = unProducto.precio1_producto
        tobs.Text = unProducto.observaciones_producto

    End Sub
    ''' <summary>
    ''' Public entry point for other forms to place a product code in this form's entry boxes, using
    ''' the same path as pressing Enter in the code box.
    ''' </summary>
    Public Sub BuscoProducto_EXTERNO(ByVal unProdID As String, ByVal vProdAttID As Double)

        BuscoProducto_Incorporo_Grilla("AGREGO", unProdID)


    End Sub

    ''' <summary>
    ''' Returns False with a message when the product is not enabled for sale or when OtorgoStock,
    ''' given the quantity already in the grid for this code, the requested quantity and a threshold
    ''' of 0, answers anything other than 'OKA'.
    ''' </summary>
    Private Function VerificoALERTA_STOCK(ByVal unProd As Productos_CLASS, ByVal vStockSolicitado As Double) As Boolean
        Dim vOK As Boolean = True

        Dim vRtaStock As String
        Dim vCantidadUmbral As Double

        Dim vTotArt_al_momento As Double = 0
        vRtaStock = ""

        If unProd.habilitado_producto = False Then
            MsgBox("Error, el producto NO esta Habilitado para la venta.", vbCritical, vsistema_nombre)
            Return False
        End If

        vCantidadUmbral = 0

        vTotArt_al_momento = SumoColumna_Producto(vCant, unProd.codigo_producto)


        vRtaStock = unProd.OtorgoStock(vTotArt_al_momento, vStockSolicitado, vCantidadUmbral)


        If vRtaStock <> "OKA" Then
            vOK = False
            MsgBox(vRtaStock, vbCritical, vsistema_nombre)
        End If

        Return vOK

    End Function


    ''' <summary>
    ''' Sums one column over the rows whose code in column 0 equals unProd, e.g. two rows of the
    ''' same code with quantities 2 and 3 give 5. Val takes only a leading number, so blank or
    ''' non-numeric cells add 0.
    ''' </summary>
    Private Function SumoColumna_Producto(ByVal unaCol As Integer, ByVal unProd As String) As Double


        Dim xRowReturn As Double
        Dim xColReturn As Double

        xColReturn = 0
        Dim columna As Integer
        Dim Final As Double = 0

        If grilla.RowCount = 0 Then Return xRowReturn


        columna = grilla.CurrentCell.ColumnIndex

        For Each fila As DataGridViewRow In grilla.Rows

            If unProd = fila.Cells(0).Value Then
                xColReturn = xColReturn + Val(fila.Cells(unaCol).Value)
            End If

        Next


        Final = Math.Round(xColReturn, inicioCentral.sys_cant_dec)

        Return Final

    End Function


    ''' <summary>
    ''' Appends one row from the product and the typed quantity and observations, then resets the
    ''' quantity to 1. An empty description is treated as an unknown code, and a non-numeric
    ''' quantity is rejected before any row is added.
    ''' </summary>
    Private Sub AGREGO_PRODUCTO_A_GRILLA(ByVal unProducto As Productos_CLASS, ByVal unaObs As String)
        Dim iva_prodx As Double


        If unProducto.descrip_producto = "" Then
            MsgBox("El codigo de Producto ingresado NO EXISTE. Ingrese un Codigo de Producto válido", vbCritical, "ATENCION")
            tcod.Focus()
            Exit Sub
        End If

        If Not IsNumeric(tcant.Text) Then
            MsgBox("Error, verifique la cantidad ingresada", vbCritical, vsistema_nombre)
            tcant.Focus()
            Exit Sub
        End If

        '-------------------
        grilla.Rows.Add(1)
        grilla.Item(vCodigo, grilla.RowCount - 1).Value = unProducto.codigo_producto
        grilla.Item(vDescrip, grilla.RowCount - 1).Value = unProducto.descrip_producto
        ' The quantity is stored as the text typed in tcant; the totals convert it back through
        ' Val.
        grilla.Item(vCant, grilla.RowCount - 1).Value = tcant.Text

        grilla.Item(vPreVen, grilla.RowCount - 1).Value = unProducto.precio1_producto
        grilla.Item(vPreCos, grilla.RowCount - 1).Value = unProducto.precosto_producto
        grilla.Item(vcol_observaciones, grilla.RowCount - 1).Value = unaObs
        grilla.Item(vcolIVA, grilla.RowCount - 1).Value = unProducto.iva_valor_producto
        tcant.Text = "1"

    End Sub

    ''' <summary>
    ''' Opens the new-client form modally. An empty code box afterwards means no client was saved;
    ''' otherwise that code becomes the rental's client.
    ''' </summary>
    Private Sub bAltaCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAltaCliente.Click

        Clientes_ABM.vLlamadoPor = "ALQUILERES"
        Clientes_ABM.ShowDialog()

        If Clientes_ABM.tcod.Text = "" Then
            Clientes_ABM.Dispose()
            Exit Sub
        End If
        unCliente = New Clientes_CLASS(Clientes_ABM.tcod.Text)
        tcliente.Text = unCliente.nombre_cliente

        Clientes_ABM.Dispose()

    End Sub

    ''' <summary>
    ''' Removes the selected row and recomputes the subtotal, which in turn updates ttotal through
    ''' tsubtotal's TextChanged handler.
    ''' </summary>
    Private Sub EliminarDeGrillaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EliminarDeGrillaToolStripMenuItem.Click
        If grilla.RowCount > 0 Then
            grilla.Rows.Remove(grilla.CurrentRow)
            tsubtotal.Text = SumoColumna_TOTALES_VENTA()
        End If
    End Sub

    ''' <summary>
    ''' Sum of the quantity column over all rows, rounded to the system's decimal count; an empty
    ''' grid returns 0.
    ''' </summary>
    Private Function SumoColumna_CANTIDADES() As Double

        Dim xRowReturn As Double
        Dim xColReturn As Double

        Dim columna As Integer
        Dim Final As Double = 0

        If grilla.RowCount = 0 Then Return xRowReturn


        columna = grilla.CurrentCell.ColumnIndex

        For Each fila As DataGridViewRow In grilla.Rows

            xColReturn = xColReturn + Val(fila.Cells(vCant).Value)

        Next

        Final = Math.Round(xColReturn, inicioCentral.sys_cant_dec)

        Return Final

    End Function

    ''' <summary>
    ''' Total cost: each row's cost times its quantity, summed and rounded. Example: costs 40 and 10
    ''' with quantities 2 and 3 give 80 + 30 = 110.
    ''' </summary>
    Private Function SumoColumna_TOTALES_COSTO() As Double

        Dim xRowReturn As Double
        Dim xColReturn As Double

        Dim columna As Integer
        Dim Final As Double = 0

        If grilla.RowCount = 0 Then Return xRowReturn


        columna = grilla.CurrentCell.ColumnIndex

        For Each fila As DataGridViewRow In grilla.Rows

            xColReturn = xColReturn + Val(fila.Cells(vPreCos).Value * fila.Cells(vCant).Value)

        Next

        Final = Math.Round(xColReturn, inicioCentral.sys_cant_dec)

        Return Final

    End Function


    ''' <summary>
    ''' Total sale amount shown as the subtotal: each row's price times its quantity, summed and
    ''' rounded. Example: 100 × 2 plus 50 × 1 gives 250.
    ''' </summary>
    Private Function SumoColumna_TOTALES_VENTA() As Double

        Dim xRowReturn As Double
        Dim xColReturn As Double

        Dim columna As Integer
        Dim Final As Double = 0

        If grilla.RowCount = 0 Then Return xRowReturn


        columna = grilla.CurrentCell.ColumnIndex

        For Each fila As DataGridViewRow In grilla.Rows

            xColReturn = xColReturn + Val(fila.Cells(vPreVen).Value * fila.Cells(vCant).Value)

        Next

        Final = Math.Round(xColReturn, inicioCentral.sys_cant_dec)

        Return Final

    End Function

    ''' <summary>
    ''' Loads the product for the code in tcod, adds it to the grid, refreshes the subtotal and
    ''' clears the entry boxes for the next item. An empty code does nothing.
    ''' </summary>
    Private Sub bAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAgregar.Click

        Dim vAlerta_de_Stock As Boolean

        If tcod.Text = "" Then
            Exit Sub
        End If

        ' RECUPERO EL PRODUCTO

        Dim unProducto As New Productos_CLASS(tcod.Text, vclass_login.VPS_ID)


        'AGREGO EL PRODUCTO
        AGREGO_PRODUCTO_A_GRILLA(unProducto, tobs.Text)

        tsubtotal.Text = SumoColumna_TOTALES_VENTA()

        tcod.Text = ""
        tdes.Text = ""
        tobs.Text = ""
        timporte.Text = ""

    End Sub

    ''' <summary>
    ''' Total equals subtotal plus garantía; the seña is not included. Example: 250 + 100 gives 350.
    ''' Non-numeric boxes are reset to '0' first, and that change re-enters this method through
    ''' TextChanged.
    ''' </summary>
    Private Sub calculo_TOTAL()

        If Not IsNumeric(tsubtotal.Text) Then
            tsubtotal.Text = "0"
        End If

        If Not IsNumeric(tgarantia.Text) Then
            tgarantia.Text = "0"
        End If

        ttotal.Text = (CDbl(tsubtotal.Text) + CDbl(tgarantia.Text)).ToString

    End Sub

    Private Sub tsubtotal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsubtotal.TextChanged
        calculo_TOTAL()
    End Sub


    Private Sub tgarantia_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tgarantia.TextChanged
        calculo_TOTAL()
    End Sub
    ''' <summary>
    ''' Turns '.' into ',' for the decimal, and Enter moves focus on to the seña box.
    ''' </summary>
    Private Sub tgarantia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tgarantia.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
        If e.KeyChar = ControlChars.Cr Then
            tsenia.Focus()

        End If
    End Sub
    Private Sub tsenia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tsenia.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If

    End Sub
    ''' <summary>
    ''' Enter with a non-empty code looks it up, fills the entry boxes and moves to the observations
    ''' box.
    ''' </summary>
    Private Sub tcod_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tcod.KeyPress
        If tcod.Text = "" Then
            Exit Sub
        End If


        If e.KeyChar = ControlChars.Cr Then
            BuscoProducto_Incorporo_Grilla("AGREGO", tcod.Text)
            tobs.Focus()
        End If
    End Sub

    Private Sub bBuscarCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bBuscarCliente.Click
        BuscoCliente()
    End Sub

    ''' <summary>
    ''' Opens the client search modally and builds the client from its returned id. If nothing was
    ''' selected, the client name box and the client's data are cleared.
    ''' </summary>
    Private Sub BuscoCliente()

        Dim bus As New Clientes_BUS_ALQ
        bus.vedicion_cliente = False
        bus.ShowDialog()

        unCliente = New Clientes_CLASS(bus.RetornoProducto)
        bus.Dispose()

        If bus.vseleccion = False Then
            tcliente.Text = ""
            unCliente.LimpiarDatosCliente()
            Exit Sub
        End If

        tcliente.Text = unCliente.nombre_cliente

    End Sub


    ''' <summary>
    ''' Exports the saved rental's document to a PDF at the chosen path; the export is cancelled
    ''' when no path is chosen.
    ''' </summary>
    Private Sub menuExportarPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportarPDF.Click
        Dim mirutaDestino As String = ""
        Dim MIArchivoDestino As String
        mirutaDestino = RutaDeArhivo("PDF")


        If mirutaDestino = "" Then Exit Sub

        MIArchivoDestino = unCliente.nombre_cliente & "_" & vALQUILER_ID.ToString


        Configuracion_IMPRESION.ImpresionREMITO_ALQUILER_v2(vALQUILER_ID, "PDF", mirutaDestino, 0)
    End Sub

   
    ''' <summary>
    ''' Prints the duplicate rental document for the last saved id directly, with no file path.
    ''' </summary>
    Private Sub bImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bImprimir.Click
        Dim mirutaDestino As String = ""
        Dim MIArchivoDestino As String


        MIArchivoDestino = unCliente.nombre_cliente & "_" & vALQUILER_ID.ToString


        Configuracion_IMPRESION.ImpresionREMITO_ALQUILER_DUPLICADO_v2(vALQUILER_ID, "Imp", "", 0)
    End Sub
End Class
