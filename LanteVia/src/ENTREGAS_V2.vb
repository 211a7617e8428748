' Windows form that builds a list of products in a grid and saves it as a stock delivery to a
' customer, to another branch, or as a write-off of defective stock. Rows enter the grid by typing
' a code and pressing Enter, through the product search dialog (button or F1), by loading every
' product of the current point of sale, or by importing a web order. Typed and searched products
' pass a stock check first. Saving runs one ODBC transaction that writes a header, a destination
' snapshot, one detail row and one negative stock movement per grid row, closes the imported web
' order, and writes history and the event log. The vedicion flag tracks unsaved grid changes for
' the close prompt, and vEntregaID, set by the save, feeds the PDF export.
Imports System.Data.Odbc
Public Class ENTREGAS_V2
    ''' <summary>
    ''' True once rows are added or cells change after the last save or New; FormClosing asks for
    ''' confirmation while it is set, and a successful save clears it.
    ''' </summary>
    Dim vedicion As Boolean
    ''' <summary>
    ''' Column indexes into grilla. They are correct only because TamanioColumnas adds the six
    ''' columns in this same order: Codigo=0, Producto=1, Cant=2, PVenta=3, PCosto=4, Att_ID=5.
    ''' Declared without a type, so they are Object holding Integer.
    ''' </summary>
    Dim vCodigo = 0
    Dim vDescrip = 1
    Dim vCant = 2
    Dim vPreVen = 3
    Dim vPreCos = 4
    Dim vcol_codatrib = 5

    Dim vtitulo As String = "ENTREGA DE PRODUCTOS A DEPOSITOS"
    Dim vlog As String = "Entrega de Stock a Depositos"
    ''' <summary>
    ''' Destination customer. A codigo_cliente of 0 means none is chosen, and the save refuses an
    ''' "ENTREGA A DESTINATARIO" in that state.
    ''' </summary>
    Dim unCliente As Clientes_CLASS
    ''' <summary>
    ''' Id of the header row written by the last successful save, read back right after the insert;
    ''' the PDF export uses it for the file name and the report. It stays 0 until the first save.
    ''' </summary>
    Dim vEntregaID As Double = 0
    ''' <summary>
    ''' Web order id loaded by bImportarWeb; the save marks that order as 'Finalizado'. New resets
    ''' it to 0.
    ''' </summary>
    Dim vImportacion_ID As Double = 0

    Private Sub ENTREGAS_ABM_LOAD(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim vemp_codigo = ""
        If vemp_codigo = "SELVIVO" Then
            Me.PictureBox1.Image = My.Resources.logo_rentero
        ElseIf vemp_codigo = "VALVITO" Then
            Me.PictureBox1.Image = My.Resources.logo_renvavik5
        ElseIf vemp_codigo = "GESTION" Then
            Me.PictureBox1.Image = My.Resources.logo_gestion
        ElseIf vemp_codigo = "LANRERIX" Then
            Me.PictureBox1.Image = My.Resources.logo_lanrerix2
        ElseIf vemp_codigo = "DALRITOR" Then
            Me.PictureBox1.Image = My.Resources.logo_dalritor_300x100
        Else
            Me.PictureBox1.Image = My.Resources.logo_mini_scc
        End If

        Me.Text = vtitulo
        Me.lAyuda.Text = "Envio de Mercaderia a Depositos " & vbNewLine & vbNewLine & _
            " - Ingrese los productos que desea enviar en la Grilla, a traves del codigo y enter." & vbNewLine & _
            " - Tambien podra ingresar productos desde el boton Busqueda o mediante la tecla rapida F1" & vbNewLine & _
            " - Ingrese la cantidad de stock, modificando de la grilla. Una vez terminado presione GUARDAR." & vbNewLine & _
            " - La Entrega impactara en el stock local, quedando PENDIENTE de ENTREGAR." & vbNewLine & _
            " - El Stock impactara remotamente una vez que figure en estado ENTREGADO."

        Me.lcategoria.Text = ""
        Me.menuExportarPDF.Visible = False
        ' Selects the first entry of each combo, so the delivery type and shipping mode hold a
        ' default before anything is saved.
        Me.cTipoEntrega.Text = Me.cTipoEntrega.Items(0)
        Me.cenvio.Text = Me.cenvio.Items(0)
        ' Blank customer built from code "0", so the destination check treats the form as having
        ' no customer until one is searched or created.
        unCliente = New Clientes_CLASS(CStr(0))
        LIBRERIAS.LlenoCombo_ENTIDADES_SIN_ENTIDAD_ACTUAL(Me.cvps)
        ' Builds the empty columns before any row can be added. vedicion is reset after it because
        ' building the grid is not a user edit.
        TamanioColumnas()
        vedicion = False
        ActivoPermisos()
    End Sub
    Private Sub ActivoPermisos()
        ' Permission profiles 2, 3 and 4 cannot open the product form from the grid; any other
        ' profile value enables that menu.
        Select Case vclass_login.PermisosUsuario
            Case 3
                Me.menuAbrirProducto.Enabled = False
            Case 4
                Me.menuAbrirProducto.Enabled = False
            Case 2
                Me.menuAbrirProducto.Enabled = False
            Case Else
                Me.menuAbrirProducto.Enabled = True
        End Select
    End Sub
    ''' <summary>
    ''' Prompts only while vedicion is set; answering No cancels the close. The default button is
    ''' Button2 (No), so pressing Enter keeps the form open.
    ''' </summary>
    Private Sub Productos_MOD_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If vedicion Then
            Dim result As MsgBoxResult = MessageBox.Show("NO SE HAN GUARDADO LOS CAMBIOS," & Chr(13) & " ¿Esta seguro que desea salir?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
            If result = MsgBoxResult.No Then
                e.Cancel = True
            End If
        Else
            e.Cancel = False
        End If
    End Sub
    ''' <summary>
    ''' Form-wide shortcuts. Enter moves focus with a Tab, "+" raises the quantity in tcant and "/"
    ''' lowers it but not below 1. When tcant is not numeric it is reset to "1" and the key is not
    ''' marked handled. CAPTURO_PRESION_TECLAS_EN_FORMULARIO handles this same event and also reacts
    ''' to Enter.
    ''' </summary>
    Private Sub Productos_MOD_KeyPress(ByVal sender As Object, _
                          ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If (e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return)) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If

        If (e.KeyChar = "+") Then
            If Not IsNumeric(Me.tcant.Text) Then
                Me.tcant.Text = "1"
            Else
                ' With late binding the text is converted to a number before adding, so "3"
                ' followed by "+" gives 4.
                Me.tcant.Text = Me.tcant.Text + 1
                e.Handled = True
            End If
        End If

        If (e.KeyChar = "/") Then
            If Not IsNumeric(Me.tcant.Text) Then
                Me.tcant.Text = "1"
            Else
                ' Numeric comparison against 1, so "2" followed by "/" gives 1, and "1" stays 1.
                If Me.tcant.Text > 1 Then Me.tcant.Text = Me.tcant.Text - 1
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Resets grilla to six unbound text columns and drops any rows. Only Cant is editable. The
    ''' price and cost columns are hidden but kept, because the totals and the detail inserts read
    ''' them.
    ''' </summary>
    Private Sub TamanioColumnas()
        Dim dgvCellStyle As New DataGridViewCellStyle

        ' The data source is detached first because Rows.Clear throws on a data-bound
        ' DataGridView.
        grilla.DataSource = Nothing
        grilla.Font = New Font("Arial ", 12, FontStyle.Regular)
        grilla.Rows.Clear()
        grilla.Columns.Clear()
        grilla.Columns.Add("Codigo", "Codigo")
        grilla.Columns.Add("Producto", "Producto")
        grilla.Columns.Add("Cant", "Cant")
        grilla.Columns.Add("PVenta", "PVenta")
        grilla.Columns.Add("PCosto", "PCosto")
        grilla.Columns.Add("Att_ID", "Att_ID")

        grilla.Columns.Item(Me.vCodigo).Width = 140
        grilla.Columns.Item(Me.vCodigo).ReadOnly = True
        grilla.Columns.Item(Me.vDescrip).Width = 480
        grilla.Columns.Item(Me.vDescrip).ReadOnly = True
        grilla.Columns.Item(Me.vCant).Width = 100
        grilla.Columns.Item(Me.vCant).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns.Item(Me.vCant).ReadOnly = False
        grilla.Columns.Item(Me.vPreVen).Width = 80
        grilla.Columns.Item(Me.vPreVen).Visible = False
        grilla.Columns.Item(Me.vPreCos).Width = 80
        grilla.Columns.Item(Me.vPreCos).Visible = False
        grilla.Columns.Item(Me.vcol_codatrib).Width = 80
        grilla.Columns.Item(Me.vcol_codatrib).Visible = True
        grilla.Columns.Item(Me.vcol_codatrib).ReadOnly = True

    End Sub
    ''' <summary>
    ''' Shows a save dialog for the given extension, starting on the desktop, with the default name
    ''' "&lt;customer name&gt;_&lt;vEntregaID&gt;". Returns "" on cancel, which callers treat as
    ''' abort.
    ''' </summary>
    Private Function RutaDeArhivo(ByVal unTipo As String) As String

        Dim exportaFD As New SaveFileDialog
        Dim path As String

        exportaFD.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        exportaFD.Title = "Guardar Archivo " & unTipo
        exportaFD.CheckFileExists = False
        exportaFD.CheckPathExists = True
        exportaFD.DefaultExt = unTipo
        exportaFD.FileName = unCliente.nombre_cliente & "_" & CStr(vEntregaID)
        exportaFD.Filter = "Archivos de (*." & unTipo & ")|*." & unTipo & ""
        exportaFD.FilterIndex = 2
        exportaFD.RestoreDirectory = True

        If exportaFD.ShowDialog() = DialogResult.OK Then
            path = exportaFD.FileName
        Else
            path = ""
        End If

        Return (path)

    End Function
    ''' <summary>
    ''' The menu is visible only after a successful save; load and New hide it. The saved vEntregaID
    ''' and the chosen path go to the report routine.
    ''' </summary>
    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportarPDF.Click
        Dim pPath_remito_completo As String
        Dim unPath As String = ""

        unPath = RutaDeArhivo("PDF")
        ' A cancelled dialog returns "", so nothing is printed.
        If unPath = "" Then Exit Sub

        pPath_remito_completo = unCliente.nombre_cliente & "_" & vEntregaID.ToString

        Call Configuracion_IMPRESION.ImpresionREMITO_ENTREGA_v2(vEntregaID, "PDF", unPath, 0)
    End Sub
    ''' <summary>
    ''' Writes the grid to a semicolon-separated CSV in the temp folder, named export_HHmmss.csv.
    ''' The first line holds the column names and each row passes its cells through CampoCsv. The
    ''' file is then opened with the program associated with .csv. An empty grid exits before any
    ''' file is touched.
    ''' </summary>
    Private Sub Exportar()
        Dim vpath_final As String
        Dim i, j As Object
        Dim rowfila As Integer = grilla.Rows.Count
        Dim Columnasfila As Integer = grilla.Columns.Count
        Dim strLinea As Object
        Dim objFSO As Object
        Dim objTextStream As System.IO.Stream
        Dim objstreamWriter As System.IO.StreamWriter
        Dim vhora = ""

        vhora = Format(Now, "HHmmss").ToString
        vpath_final = System.IO.Path.GetTempPath & "\export_" & vhora & ".csv"

        If grilla.Rows.Count = 0 Then Exit Sub

        ' Removes a leftover file of the same name first; OpenWrite does not truncate, so a longer
        ' old file would otherwise leave trailing bytes.
        System.IO.File.Delete(vpath_final)
        objTextStream = System.IO.File.OpenWrite(vpath_final)
        objstreamWriter = New System.IO.StreamWriter(objTextStream, System.Text.Encoding.UTF8)
        strLinea = ""

        For j = 0 To Columnasfila - 1
            strLinea = strLinea & Me.grilla.Columns(j).Name & ";"
        Next

        ' Drops the trailing ";" left by the loop, e.g. "Codigo;Producto;" becomes
        ' "Codigo;Producto".
        strLinea = Mid(strLinea, 1, strLinea.ToString.Length - 1)
        objstreamWriter.WriteLine(strLinea)

        ' Resetting to Nothing restarts the line; Nothing & text yields just the text, so the next
        ' row does not carry the previous one.
        strLinea = Nothing

        For i = 0 To rowfila - 1
            For j = 0 To Columnasfila - 1
                strLinea = strLinea & CampoCsv(Me.grilla.Item(j, i).Value) & ";"
            Next
            strLinea = Mid(strLinea, 1, strLinea.ToString.Length - 1)
            objstreamWriter.WriteLine(strLinea)
            strLinea = Nothing
        Next

        ' Closing flushes the writer so the file is complete before another program opens it.
        objstreamWriter.Close()
        Try
            System.Diagnostics.Process.Start(vpath_final)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try
    End Sub
    Private Sub tbus_KeyPress(ByVal sender As Object, _
                          ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Escape closes the form, which still goes through the unsaved-changes prompt in
        ' FormClosing.
        If (e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Escape)) Then
            e.Handled = True
            Me.Close()
        End If
        If (e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return)) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
    ''' <summary>
    ''' Shows a general error, then one message for each recognised context. A ConstraintException
    ''' marks the row and the cell with error text and suppresses the throw; for other exceptions
    ''' ThrowException keeps the grid's own setting.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs)

        MessageBox.Show("Error, verifique algun dato ingresado", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)

        If e.Context = DataGridViewDataErrorContexts.Commit Then
            MessageBox.Show("Error al Guardar", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        If e.Context = DataGridViewDataErrorContexts.CurrentCellChange Then
            MessageBox.Show("Error durante el cambio de celda", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        If e.Context = DataGridViewDataErrorContexts.Parsing Then
            MessageBox.Show("Error de Analisis", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        If e.Context = DataGridViewDataErrorContexts.LeaveControl Then
            MessageBox.Show("Error al salir de la celda", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        If (TypeOf (e.Exception) Is ConstraintException) Then
            Dim view As DataGridView = DirectCast(sender, DataGridView)
            view.Rows(e.RowIndex).ErrorText = "an error"
            view.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = "an error"

            e.ThrowException = False
        End If

    End Sub
    ''' <summary>
    ''' Swallows Enter so the grid does not jump to the next row when an edit is confirmed.
    ''' </summary>
    Private Sub grilla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub grilla_KeyPress(ByVal sender As Object, _
                      ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If (e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Escape)) Then
            e.Handled = True
            Me.Close()
        End If
        ' A typed period is turned into a comma, the decimal separator the quantities are expected
        ' in.
        If (e.KeyChar = ".") Then e.KeyChar = ","

    End Sub
    ''' <summary>
    ''' Close can be cancelled by FormClosing, so the form is disposed only if it actually closed
    ''' (not visible) and is not already disposed.
    ''' </summary>
    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        If Not Me.IsDisposed AndAlso Not Me.Visible Then Me.Dispose()
    End Sub
    ''' <summary>
    ''' Hooks ValidarPunto to each editing control the grid shows, so keystrokes in a cell pass
    ''' through it.
    ''' </summary>
    Private Sub DGLineas_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs)
        AddHandler e.Control.KeyPress, AddressOf ValidarPunto
    End Sub
    ''' <summary>
    ''' Acts only in columns whose header is one of the price, margin or cost names. There "." and
    ''' "," both become ",", and any other key except digits and backspace is discarded.
    ''' </summary>
    Public Sub ValidarPunto(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If Me.grilla.Columns(Me.grilla.CurrentCellAddress.X).HeaderText = "Precio" Or _
            Me.grilla.Columns(Me.grilla.CurrentCellAddress.X).HeaderText = "Precio2" Or _
            Me.grilla.Columns(Me.grilla.CurrentCellAddress.X).HeaderText = "Precio3" Or _
            Me.grilla.Columns(Me.grilla.CurrentCellAddress.X).HeaderText = "Rent1" Or _
            Me.grilla.Columns(Me.grilla.CurrentCellAddress.X).HeaderText = "Rent2" Or _
            Me.grilla.Columns(Me.grilla.CurrentCellAddress.X).HeaderText = "Rent3" Or _
            Me.grilla.Columns(Me.grilla.CurrentCellAddress.X).HeaderText = "Costo" Then

            If e.KeyChar = "." Or e.KeyChar = "," Then
                e.KeyChar = ","
            ElseIf Char.IsNumber(e.KeyChar) = False And e.KeyChar <> vbBack Then
                e.Handled = True
            End If
        End If
    End Sub
    Private Sub tval_KeyPress(ByVal sender As Object, _
                         ByVal e As System.Windows.Forms.KeyPressEventArgs)

        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub
    ''' <summary>
    ''' Starts a new delivery. It re-enables saving, clears the destination, sets a blank customer
    ''' (code 0) and clears the imported order id so the next save does not close the previous web
    ''' order. It then rebuilds an empty grid and resets vedicion.
    ''' </summary>
    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        Me.menuGuardar.Enabled = True
        Me.grilla.DataSource = Nothing
        Me.tdestino.Text = ""
        unCliente = New Clientes_CLASS(CStr(0))
        Me.lcant.Text = "Cantidad en Seleccion: 0"
        Me.vedicion = False
        Me.menuExportarPDF.Visible = False
        Dim vmod As Double = 0
        vImportacion_ID = 0
        Me.grilla.ReadOnly = False
        TamanioColumnas()
        Me.tcod.Focus()

    End Sub
    ''' <summary>
    ''' The only rule checked is that "ENTREGA A DESTINATARIO" needs a chosen customer; the other
    ''' delivery types always pass.
    ''' </summary>
    Private Function ControloStock_Antes_Guardado() As Boolean
        Dim vPaso As Boolean = True

        If unCliente.codigo_cliente = 0 And Me.cTipoEntrega.Text = "ENTREGA A DESTINATARIO" Then

            MsgBox("ERROR, debe incorporar un destinatario", MsgBoxStyle.Critical, vsistema_nombre)
            vPaso = False
        End If

        Return vPaso
    End Function
    ''' <summary>
    ''' Parameters are positional "?" placeholders, so the order of AgregoParametro calls must match
    ''' the placeholder order in the SQL. Each value is sent as text. Appending "" turns a Nothing
    ''' from CStr into an empty string, so an empty cell is sent as "" rather than a null parameter.
    ''' </summary>
    Private Sub AgregoParametro(ByVal unComando As OdbcCommand, ByVal unValor As Object)
        unComando.Parameters.Add(New OdbcParameter("?", CStr(unValor) & ""))
    End Sub
    ''' <summary>
    ''' Saves the grid as one delivery. After the checks, every insert, stock change and log entry
    ''' runs in one transaction that commits only at the end, so a failure on any row leaves no
    ''' partial delivery.
    ''' </summary>
    Private Sub menuGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGuardar.Click
        Dim unSQL_FACT As String = ""
        Dim unaTrans As OdbcTransaction
        Dim OdbcCmd As New OdbcCommand
        Dim unSQL_CLIENTE As String = ""
        Dim UnSQLdeta As String = ""
        Dim unSQLitem As String = ""
        Dim vreferencia As String = ""
        Dim unCantidad As Double = 0
        Dim vfact_puntodeventa_txt As String = ""
        Dim v As Double
        Dim vtipo_entrega = "ENTREGA"
        Dim vtipo_entrega_id As Double = 0
        Dim vfact_cant As Double = 0
        Dim vfact_total As Double = 0
        Dim vcostototal As Double = 0
        Dim vsumatoria As Double = 0
        Dim unProdID As String = ""
        Dim unProdAttID As String = ""
        Dim unProducto As Productos_CLASS = New Productos_CLASS

        ' An empty grid cannot be saved; this test comes before the destination check.
        If Me.grilla.Rows.Count = 0 Then
            MsgBox("ERROR, el detalle de la entrega no puede ser vacio", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        If ControloStock_Antes_Guardado() Then
            vfact_puntodeventa_txt = LIBRERIAS.RECUPERO_PUNTO_VENTA_SEGUN_TIPO("PEDIDO (X)")

            ' vdest and vdest_id come from the branch that matches the delivery type. With a type
            ' text matching none, they keep their defaults of Nothing and 0.
            Dim vdest As String
            Dim vdest_id As Double

            If Me.cTipoEntrega.Text = "ENTREGA A DESTINATARIO" Then
                vdest = Me.tdestino.Text
                vdest_id = unCliente.codigo_cliente
                vtipo_entrega = "ENTREGA"
            End If
            ' A branch delivery takes its name and id from the branch combo. Customer contact
            ' fields are blanked so the destination row does not carry data from a customer chosen
            ' earlier.
            If Me.cTipoEntrega.Text = "ENTREGA A SUCURSAL" Then
                vdest = Me.cvps.Text
                vdest_id = CDbl(Me.cvps.SelectedValue)
                vtipo_entrega = "ENTREGA SUCURSAL"
                unCliente.direccion_cliente = ""
                unCliente.telefono_cliente = ""
                unCliente.cliente_cuit = ""
                unCliente.cliente_tipo_doc = ""
                unCliente.mail_cliente = ""
                unCliente.cliente_CP = ""
            End If
            If Me.cTipoEntrega.Text = "BAJA STOCK POR DEFECTUOSO" Then
                vdest = "Baja de Stock por producto defectuoso"
                vdest_id = 0
                vtipo_entrega = "BAJA POR DEFECTO"
                unCliente.direccion_cliente = ""
                unCliente.telefono_cliente = ""
                unCliente.cliente_cuit = ""
                unCliente.cliente_tipo_doc = ""
                unCliente.mail_cliente = ""
                unCliente.cliente_CP = ""
            End If
            OdbcCmd.Connection = class_ConexionODBC.CONN
            ' The transaction is opened on the shared connection. Every command on that connection
            ' must be enlisted through Transaction or ODBC refuses to run it, which is why
            ' Transaction is set before any command runs.
            unaTrans = class_ConexionODBC.CONN.BeginTransaction

            Try
                OdbcCmd.Connection = class_ConexionODBC.CONN
                OdbcCmd.Transaction = unaTrans

                vfact_puntodeventa_txt = LIBRERIAS.RECUPERO_PUNTO_VENTA_SEGUN_TIPO("PEDIDO (X)")
                ' The delivery number is taken inside the transaction, so a rollback also discards
                ' the number taken.
                v = LIBRERIAS.NumeracionTalonario("ENTREGAS", unaTrans)
                vtipo_entrega_id = CDbl(Me.cTipoEntrega.SelectedValue)
                ' Totals come from the grid before the header insert. For example, rows (Cant 2,
                ' cost 10, price 15) and (Cant 1, cost 4, price 6) give a cost of 24, 3 items and
                ' a sale total of 36; the sale total is stored as both total and subtotal.
                vcostototal = SumoColumna_TOTALES_COSTO()
                vfact_cant = SumoColumna_CANTIDADES()
                vfact_total = SumoColumna_TOTALES_VENTA()
                ' Header insert with 12 placeholders, bound below in order: entity, date, total,
                ' subtotal, items, cost, shipping, user, host, delivery type, number, point of
                ' sale. Status starts as 'Pendiente', and discounts, taxes and payment fields are
                ' fixed to zero or empty.
                unSQL_FACT = "INSERT INTO factura (ent_id, fact_fecha,fact_total,fact_subtotal,fact_items,fact_desc,fact_costo,fact_iva,fact_recargo,fact_fpago,fact_fpago_det,fact_cuotas,fact_envio,fact_estado,fact_responsable,fact_host, fact_ctacte, fact_tipo,fact_vendedor,fact_talonario, comision_vendedor, fact_obs,  negocio,postnet, tarjeta,combinado_efe,combinado_tar, iva0, iva10, iva21, iva27, pto_venta, ent_forma_stock)  VALUES(? " _
                            & " , ?, ?" _
                            & ", ?" _
                            & ", ?" _
                            & ",0, ?,0,0,'','',0, ?,'Pendiente', ?, ?,0, ?,'', ?,'NO','', '','', '',0,0,0, 0, 0, 0, ?, '' )"

                OdbcCmd.CommandText = unSQL_FACT 'primera ejecucion, guardo la cabecera
                OdbcCmd.Parameters.Clear()
                AgregoParametro(OdbcCmd, vclass_login.ent_id)
                AgregoParametro(OdbcCmd, Format(Now, "yyyy-MM-dd HH:mm:ss"))
                AgregoParametro(OdbcCmd, Convertir(CStr(vfact_total)))
                AgregoParametro(OdbcCmd, Convertir(CStr(vfact_total)))
                AgregoParametro(OdbcCmd, Convertir(CStr(vfact_cant)))
                AgregoParametro(OdbcCmd, Convertir(CStr(vcostototal)))
                AgregoParametro(OdbcCmd, Me.cenvio.Text)
                AgregoParametro(OdbcCmd, vclass_login.NombreUsuario)
                AgregoParametro(OdbcCmd, vclass_login.HostUsuario)
                AgregoParametro(OdbcCmd, vtipo_entrega)
                AgregoParametro(OdbcCmd, v)
                AgregoParametro(OdbcCmd, vfact_puntodeventa_txt)
                OdbcCmd.ExecuteNonQuery()

                ' The new header id is read right after its insert and keys every later row of
                ' this save: destination, details, stock references and history.
                vEntregaID = LIBRERIAS.LastInsertID(unaTrans)

                ' Snapshot of the destination: the id and name come from vdest_id and vdest, and
                ' the remaining fields come from unCliente. For branch and defect deliveries the
                ' contact fields were blanked above.
                UnSQLdeta = "INSERT INTO factura_cliente (fact_id, clie_id, clie_nomyape, clie_direccion, clie_telefono,clie_localidad,clie_iva,clie_cuit, clie_tipo_doc,clie_transport,clie_telefono2, clie_mail, clie_cp)  VALUES(?" _
                        & ", ?" _
                        & ", ?" _
                        & ", ?" _
                        & ", ?" _
                        & ", ?" _
                        & ", ?, ?, ?, ?, ?, ?, ?)"

                OdbcCmd.CommandText = UnSQLdeta
                OdbcCmd.Parameters.Clear()
                AgregoParametro(OdbcCmd, vEntregaID)
                AgregoParametro(OdbcCmd, vdest_id)
                AgregoParametro(OdbcCmd, vdest)
                AgregoParametro(OdbcCmd, unCliente.direccion_cliente)
                AgregoParametro(OdbcCmd, unCliente.telefono_cliente)
                AgregoParametro(OdbcCmd, unCliente.direccion_localidad)
                AgregoParametro(OdbcCmd, unCliente.categoria_cliente)
                AgregoParametro(OdbcCmd, unCliente.cliente_cuit)
                AgregoParametro(OdbcCmd, unCliente.cliente_tipo_doc)
                AgregoParametro(OdbcCmd, unCliente.cliente_transporte)
                AgregoParametro(OdbcCmd, unCliente.telefono2_cliente)
                AgregoParametro(OdbcCmd, unCliente.mail_cliente)
                AgregoParametro(OdbcCmd, unCliente.cliente_CP)
                OdbcCmd.ExecuteNonQuery()

                'busco registros de la grilla!
                For i As Integer = 0 To Me.grilla.Rows.Count - 1

                    unProdID = CStr(Me.grilla.Item(Me.vCodigo, i).Value)
                    unProdAttID = CStr(Me.grilla.Item(Me.vcol_codatrib, i).Value)

                    ' Reloads the reused unProducto for this row's code and attribute id inside
                    ' the transaction; its rubro, brand, supplier, unit and attribute fields fill
                    ' the detail insert below.
                    unProducto.BUSCO_PRODUCTO_ATRIBUTO_TRANSACTION(unProdID, unProdAttID, vclass_login.VPS_ID, unaTrans)

                    ' Detail insert with 19 placeholders, bound below in the same order. Prices
                    ' without tax, tax amounts and service fields are fixed to 0 or empty, and
                    ' vps_id and its description come from the logged-in point of sale.
                    unSQLitem = "INSERT INTO factura_detalle (fact_id, prod_id, prod_desc,prod_cant,prod_preciou,prod_preciou_sin_iva,prod_iva_xcant, prod_precos, iva,serv_tipo, serv_modelo, serv_serie, serv_obs, es_servicio ,rubro, marca, proveedor, vps_desc, unidad, prod_prov_id, subrubro,prod_att_id, att1, att1_desc, att2, att2_desc, vps_id)   VALUES( ?" _
                               & "   , ?" _
                               & ", ?" _
                               & ", ?" _
                               & ", ?" _
                               & ", 0 ,0, ?" _
                               & ",0 ,'','','','','' , ?" _
                               & ", ?" _
                               & ", ?" _
                               & ", ?" _
                               & ", ?" _
                               & ", ?" _
                               & " , ?" _
                               & ", ?" _
                               & ", ?" _
                               & ", ?" _
                               & ", ?" _
                               & ", ?" _
                               & ", ? )  "

                    OdbcCmd.CommandText = unSQLitem
                    OdbcCmd.Parameters.Clear()
                    AgregoParametro(OdbcCmd, vEntregaID)
                    AgregoParametro(OdbcCmd, Me.grilla.Item(Me.vCodigo, i).Value)
                    AgregoParametro(OdbcCmd, Me.grilla.Item(Me.vDescrip, i).Value)
                    ' Quantities and prices are passed through Convertir before binding, as they
                    ' are for the header totals.
                    AgregoParametro(OdbcCmd, Convertir(CStr(Me.grilla.Item(Me.vCant, i).Value)))
                    AgregoParametro(OdbcCmd, Convertir(CStr(Me.grilla.Item(Me.vPreVen, i).Value)))
                    AgregoParametro(OdbcCmd, Convertir(CStr(Me.grilla.Item(Me.vPreCos, i).Value)))
                    AgregoParametro(OdbcCmd, unProducto.rubro_desc_producto)
                    AgregoParametro(OdbcCmd, unProducto.marca_desc_producto)
                    AgregoParametro(OdbcCmd, unProducto.proveedor_desc_producto)
                    AgregoParametro(OdbcCmd, vclass_login.VPS_DESC)
                    AgregoParametro(OdbcCmd, unProducto.unidad)
                    AgregoParametro(OdbcCmd, unProducto.proveedor_id_producto)
                    AgregoParametro(OdbcCmd, unProducto.subrubro_desc_producto)
                    AgregoParametro(OdbcCmd, unProducto.codigo_attributo_producto)
                    AgregoParametro(OdbcCmd, unProducto.Att1)
                    AgregoParametro(OdbcCmd, unProducto.Att1_DESC)
                    AgregoParametro(OdbcCmd, unProducto.Att2)
                    AgregoParametro(OdbcCmd, unProducto.Att2_DESC)
                    AgregoParametro(OdbcCmd, vclass_login.VPS_ID)
                    OdbcCmd.ExecuteNonQuery()

                    ' Reference text stored with the stock movement, built from the zero-padded
                    ' delivery id and the destination name.
                    vreferencia = "Entrega # INT-" & LIBRERIA_FACTURACION_GRAL.RELLENAR_CEROS(vEntregaID.ToString, 8) & " | Destino: " & vdest

                    ' The quantity is negated so the movement takes stock out of the local point
                    ' of sale. A cell holding "3" gives -3 through late-bound multiplication.
                    unCantidad = CDbl(Me.grilla.Item(Me.vCant, i).Value * -1)

                    ' The row's attribute id and code pick the stock record, and the same
                    ' transaction means a later failure rolls this change back too.
                    Call LIBRERIAS.ALTERO_STOCK_PRODUCTO_O_Atributo(CDbl(Me.grilla.Item(Me.vcol_codatrib, i).Value), unProdID, unCantidad, vreferencia, vEntregaID, unaTrans)
                Next

                ' Runs on every save. When no web order was imported, vImportacion_ID is 0.
                unSQL_FACT = "UPDATE pedidos_web set estado ='Finalizado'  WHERE ped_id = ? "
                OdbcCmd.CommandText = unSQL_FACT
                OdbcCmd.Parameters.Clear()
                AgregoParametro(OdbcCmd, vImportacion_ID)
                OdbcCmd.ExecuteNonQuery()

                ' History text, e.g. "Generacion de ENTREGA A SUCURSAL | #57 | Destinatario:
                ' <branch name>"; it also overwrites the vlog field.
                vlog = "Generacion de " & Me.cTipoEntrega.Text & " | #" & vEntregaID.ToString & " | Destinatario: " & vdest
                unSQL_FACT = "INSERT INTO factura_hist (fact_id, hst_user, hst_accion, ent_id)  VALUES(?" _
                        & ", ?" _
                        & ", ?" _
                        & ", ?)"

                OdbcCmd.CommandText = unSQL_FACT
                OdbcCmd.Parameters.Clear()
                AgregoParametro(OdbcCmd, vEntregaID)
                AgregoParametro(OdbcCmd, vclass_login.NombreUsuario)
                AgregoParametro(OdbcCmd, vlog)
                AgregoParametro(OdbcCmd, vclass_login.ent_id)
                OdbcCmd.ExecuteNonQuery()
                ' The event log entry is written through the same transaction, before the commit.
                class_ConexionODBC.CargoEventoLogQuery("ENTREGA DE MERCADERIA", vlog, unSQL_FACT, unaTrans)
                ' Commit happens only after every row, the order update and the history insert
                ' succeed.
                unaTrans.Commit()

                vedicion = False
                MsgBox("La operación fue realizada correctamente", MsgBoxStyle.Information, vsistema_nombre)
                ' Saving stays disabled until menuNuevo re-enables it, so the same grid cannot be
                ' saved twice, and the PDF export becomes available for the new vEntregaID.
                menuGuardar.Enabled = False
                menuExportarPDF.Visible = True

            Catch myex As Exception
                ' Any failure shows its message and rolls back. Errors from the rollback itself
                ' are swallowed so the first message is the one reported. The grid is left as it
                ' was.
                MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & myex.Message, MsgBoxStyle.Critical, "ATENCION")
                Try

                    unaTrans.Rollback()

                Catch

                End Try
            End Try
        End If
    End Sub
    Private Sub EnviarAEtiquetasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnviarAEtiquetasToolStripMenuItem.Click
        If grilla.RowCount = 0 Then Exit Sub

        Dim unPrecio As Double = 0

        ' Looks up the price of the current row's code (column 0) and sends code, description
        ' (column 1) and that price to the label list.
        unPrecio = LIBRERIAS.Recupero_PRECIO_PRODUCTO(Me.grilla.Item(0, Me.grilla.CurrentRow.Index).Value)

        LIBRERIAS.INSERTO_ETIQUETA_PRODUCTO(Me.grilla.Item(0, Me.grilla.CurrentRow.Index).Value, Me.grilla.Item(1, Me.grilla.CurrentRow.Index).Value, unPrecio)
        MsgBox("Producto enviado", MsgBoxStyle.Information, vsistema_nombre)

    End Sub
    ''' <summary>
    ''' Returns the amount raised by the given percentage, rounded to the system's decimals: 200 and
    ''' 10 give 220. A percentage of 0 returns 0, not the amount.
    ''' </summary>
    Private Function Porcentaje(ByVal unMonto As Double, ByVal unPorc As Double) As Double
        Dim unDato As Double
        If unPorc = 0 Then
            unDato = 0
        Else
            unDato = unMonto + ((unMonto * unPorc) / 100)
        End If
        Return Math.Round(unDato, inicioCentral.sys_cant_dec)
    End Function
    Private Sub menuAbrirProducto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuAbrirProducto.Click
        If grilla.RowCount = 0 Then Exit Sub
        AbroProducto()
    End Sub
    ''' <summary>
    ''' Opens the product form on the current row's code for the logged-in point of sale; the form
    ''' is shown first, then loaded.
    ''' </summary>
    Private Sub AbroProducto()
        If grilla.Rows.Count = 0 Then Exit Sub

        Dim my_form As Productos_ABM = New Productos_ABM
        my_form.Show()
        my_form.RecuperoDatosProducto(CStr(Me.grilla.Item(0, Me.grilla.CurrentRow.Index).Value), CDbl(vclass_login.VPS_ID))
        my_form.Focus()
    End Sub
    ''' <summary>
    ''' Any cell change flags the form as having unsaved edits.
    ''' </summary>
    Private Sub grilla_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        vedicion = True
        Dim vneto As Integer = 0

        vneto = Me.grilla.Rows(e.RowIndex).Cells("Cant").Value - Me.grilla.Rows(e.RowIndex).Cells("Cant").Value
        If e.ColumnIndex = 4 Then
            Me.grilla.Item(Me.vCant, Me.grilla.CurrentRow.Index).Value = vneto
            If Not vneto = 0 Then
                Me.grilla.Rows(Me.grilla.CurrentRow.Index).DefaultCellStyle.BackColor = Color.MistyRose
            Else
                Me.grilla.Rows(Me.grilla.CurrentRow.Index).DefaultCellStyle.BackColor = Color.White
            End If

        End If
    End Sub
    Private Sub bBusquedaProductos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bBusquedaProductos.Click
        BuscoProducto_Incorporo_Grilla("BUSQUEDA_FORM", "")
        Me.tcod.Focus()

    End Sub
    ''' <summary>
    ''' Switches the destination input. A customer gets the text box and the customer search button,
    ''' a branch gets the branch combo, and a defect write-off gets the text box labelled as an
    ''' observation.
    ''' </summary>
    Private Sub cTipoEntrega_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cTipoEntrega.SelectedIndexChanged

        If Me.cTipoEntrega.Text = "ENTREGA A DESTINATARIO" Then
            Me.tdestino.Visible = True
            Me.cvps.Visible = False
            Me.Label4.Text = "Destinatario"
            Me.bBuscar.Visible = True
        End If

        If Me.cTipoEntrega.Text = "ENTREGA A SUCURSAL" Then
            Me.tdestino.Visible = False
            Me.cvps.Visible = True
            Me.Label4.Text = "    Sucursal"
            Me.bBuscar.Visible = False
        End If

        If Me.cTipoEntrega.Text = "BAJA STOCK POR DEFECTUOSO" Then
            Me.tdestino.Visible = True
            Me.cvps.Visible = False
            Me.Label4.Text = " Observacion"
            Me.bBuscar.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Enter with a code in tcod adds that product through the "AGREGO" path, with attribute id 0.
    ''' Enter is marked handled even when tcod is empty.
    ''' </summary>
    Private Sub CAPTURO_PRESION_TECLAS_EN_FORMULARIO(ByVal sender As Object, _
                         ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress


        If (e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return)) Then
            e.Handled = True
            If Me.tcod.Text <> "" Then
                BuscoProducto_Incorporo_Grilla("AGREGO", Me.tcod.Text)
                Me.tcod.Focus()
            End If
        End If
    End Sub
    Private Sub CAPTURO_TECLAS_ESPECIALES_EN_FORMULARIO(ByVal sender As Object, _
                                           ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' F1 opens the product search from anywhere on the form, like the search button.
        If e.KeyCode = Keys.F1 Then
            BuscoProducto_Incorporo_Grilla("BUSQUEDA_FORM", "")
            Me.tcod.Focus()
        End If
    End Sub
    ''' <summary>
    ''' "BUSQUEDA_FORM" always opens the search dialog, seeded with tcod. "AGREGO" opens it only
    ''' when the code has attributes and no attribute id was passed; otherwise it uses unAttID (0
    ''' for a typed code). If the dialog is closed without a selection, the method exits before the
    ''' stock check and tcod keeps its text.
    ''' </summary>
    Private Sub BuscoProducto_Incorporo_Grilla(ByVal unTipoBusqueda As String, ByVal unCodigo As String, Optional ByVal unAttID As Double = 0)
        Dim unProducto As Productos_CLASS

        Dim formBusqueda As New Productos_BUS_OBJ
        If unTipoBusqueda = "BUSQUEDA_FORM" Then
            formBusqueda.vLlamado_por = "Entregas"
            formBusqueda.vlimite = " limit 50 "
            formBusqueda.tbus.Text = Me.tcod.Text
            formBusqueda.ShowDialog()
            ' The product is built from whatever the dialog returns before the selection flag is
            ' checked; without a selection the method leaves and that product is discarded.
            unProducto = New Productos_CLASS(formBusqueda.RetornoProducto(), vclass_login.VPS_ID, formBusqueda.Retorno_ATT_ID())
            formBusqueda.Dispose()
            If Not formBusqueda.vseleccion Then Exit Sub
        End If

        If unTipoBusqueda = "AGREGO" Then
            ' A typed code with attributes must be resolved to one attribute through the dialog.
            ' Otherwise the product is loaded directly with the given attribute id.
            If unAttID = 0 AndAlso LIBRERIAS.ProductoID_TieneAtributo(unCodigo, vclass_login.VPS_ID) Then
                formBusqueda.vLlamado_por = "Entregas"
                formBusqueda.vlimite = " limit 50 "
                formBusqueda.tbus.Text = Me.tcod.Text
                formBusqueda.ShowDialog()
                unProducto = New Productos_CLASS(formBusqueda.RetornoProducto(), vclass_login.VPS_ID, formBusqueda.Retorno_ATT_ID())
                formBusqueda.Dispose()
                If Not formBusqueda.vseleccion Then Exit Sub
            Else
                unProducto = New Productos_CLASS(unCodigo, vclass_login.VPS_ID, unAttID)
            End If
        End If

        ' tcant must hold a number here; it is reset to "1" after each add, so repeated additions
        ' default to one unit. The row is added only if the stock check passes.
        If VerificoALERTA_STOCK(unProducto, CDbl(Me.tcant.Text)) Then
            AGREGO_PRODUCTO_A_GRILLA(unProducto)
        End If

        ' tcod is cleared whether or not the product was added, ready for the next code.
        Me.tcod.Text = ""

    End Sub
    ''' <summary>
    ''' Goes through the "AGREGO" path with the caller's attribute id, so the stock check applies.
    ''' </summary>
    Public Sub BuscoProducto_EXTERNO(ByVal unProdID As String, ByVal vProdAttID As Double)
        Call BuscoProducto_Incorporo_Grilla("AGREGO", unProdID, vProdAttID)
    End Sub
    ''' <summary>
    ''' Rejects disabled products. Otherwise it totals the quantity of the same code already in the
    ''' grid and lets OtorgoStock judge the request. Any reply other than "OKA" is shown as the
    ''' error. Example: 2 units of code A already listed and 3 requested make OtorgoStock see 2 and
    ''' 3.
    ''' </summary>
    Private Function VerificoALERTA_STOCK(ByVal unProd As Productos_CLASS, ByVal vStockSolicitado As Double) As Boolean
        Dim vRetorno As String = ""
        Dim vStockEnLista As Double
        Dim vseguir As Boolean = True
        Dim vStockProductoSolicitado As Double

        vStockProductoSolicitado = 0
        If unProd.habilitado_producto = False Then
            Call MsgBox("Error, el producto NO esta Habilitado para la venta.", MsgBoxStyle.Critical, vsistema_nombre)
            vseguir = False
        Else
            vStockEnLista = 0 'me traigo el stock que hay en la grilla porque es stock insertado por el usuario.
            vStockEnLista = SumoColumna_Producto(vCant, unProd.codigo_producto)
            vRetorno = unProd.OtorgoStock(vStockEnLista, vStockSolicitado, vStockProductoSolicitado)
            If Not vRetorno = "OKA" Then
                vseguir = False
                Call MsgBox(vRetorno, MsgBoxStyle.Critical, vsistema_nombre)
            End If
        End If
        Return vseguir
    End Function
    ''' <summary>
    ''' Sums one column over the rows whose code column equals unProd, rounded to the system's
    ''' decimals; an empty grid returns 0. Val reads only a leading number with "." as decimal
    ''' point, so "2" adds 2 but "2,5" adds just 2.
    ''' </summary>
    Private Function SumoColumna_Producto(ByVal unaCol As Integer, ByVal unProd As String) As Double
        Dim TotalColumnaSeleccionada As Double
        Dim FilaSeleccionada As Integer
        If grilla.RowCount = 0 Then Exit Function
        FilaSeleccionada = grilla.CurrentCell.ColumnIndex

        For Each row As DataGridViewRow In grilla.Rows
            If unProd = row.Cells(0).Value Then
                TotalColumnaSeleccionada += Val(row.Cells(unaCol).Value)
            End If
        Next

        Return Math.Round(CDbl(TotalColumnaSeleccionada), inicioCentral.sys_cant_dec)
    End Function
    ''' <summary>
    ''' An empty description means the code was not found, and no row is added. Otherwise the row
    ''' takes the code, name, tcant as quantity, sale price, cost and attribute id. The counter
    ''' label is updated and tcant is reset to "1".
    ''' </summary>
    Private Sub AGREGO_PRODUCTO_A_GRILLA(ByVal unProducto As Productos_CLASS)
        If unProducto.descrip_producto = "" Then
            MsgBox("El codigo de Producto ingresado NO EXISTE. Ingrese un Codigo de Producto válido", MsgBoxStyle.Critical, "ATENCION")
            Me.tcod.Focus()
        Else
            grilla.Rows.Add(1)
            vedicion = True
            grilla.Item(Me.vCodigo, Me.grilla.RowCount - 1).Value = unProducto.codigo_producto 'CODIGO_PRoducto
            grilla.Item(Me.vDescrip, Me.grilla.RowCount - 1).Value = unProducto.descrip_producto 'descripcion
            grilla.Item(Me.vCant, Me.grilla.RowCount - 1).Value = Me.tcant.Text
            grilla.Item(Me.vPreVen, Me.grilla.RowCount - 1).Value = unProducto.precio1_producto
            grilla.Item(Me.vPreCos, Me.grilla.RowCount - 1).Value = unProducto.precosto_producto
            grilla.Item(Me.vcol_codatrib, Me.grilla.RowCount - 1).Value = unProducto.codigo_attributo_producto

            Me.lcant.Text = "  Cantidad en Seleccion: " & grilla.Rows.Count.ToString
            Me.tcant.Text = "1"

        End If
    End Sub
    ''' <summary>
    ''' Adds a row from values supplied by the caller, with no existence or stock check, using tcant
    ''' as quantity like the internal version.
    ''' </summary>
    Public Sub AGREGO_PRODUCTO_A_GRILLA_EXTERNO(ByVal codigo As String, ByVal descrip As String, ByVal precio1 As Double, ByVal precosto As Double, ByVal att As String)
        grilla.Rows.Add(1)
        vedicion = True
        grilla.Item(Me.vCodigo, Me.grilla.RowCount - 1).Value = codigo 'CODIGO_PRoducto
        grilla.Item(Me.vDescrip, Me.grilla.RowCount - 1).Value = descrip 'descripcion
        grilla.Item(Me.vCant, Me.grilla.RowCount - 1).Value = Me.tcant.Text
        grilla.Item(Me.vPreVen, Me.grilla.RowCount - 1).Value = precio1
        grilla.Item(Me.vPreCos, Me.grilla.RowCount - 1).Value = precosto
        grilla.Item(Me.vcol_codatrib, Me.grilla.RowCount - 1).Value = att

        Me.lcant.Text = "  Cantidad en Seleccion: " & grilla.Rows.Count.ToString
        Me.tcant.Text = "1"
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bBuscar.Click
        BuscoCliente()
        Me.tcod.Focus()
    End Sub
    ''' <summary>
    ''' Runs the customer search dialog. Cancelling clears the destination and forces code 0, so a
    ''' customer delivery cannot be saved until one is picked. A selection shows the name and
    ''' category.
    ''' </summary>
    Private Sub BuscoCliente()
        Dim frmbusqueda As New Clientes_BUS
        frmbusqueda.vedicion_cliente = False
        frmbusqueda.ShowDialog()
        unCliente = New Clientes_CLASS(frmbusqueda.RetornoProducto)
        frmbusqueda.Dispose()
        If frmbusqueda.vseleccion = False Then
            Me.tdestino.Text = ""
            unCliente.codigo_cliente = 0
            Exit Sub
        End If
        Me.tdestino.Text = unCliente.nombre_cliente
        Me.lcategoria.Text = "Categoria: " & unCliente.categoria_cliente
    End Sub
    ''' <summary>
    ''' Opens the customer form for a new customer. An empty code field after it closes means
    ''' nothing was created; otherwise that customer becomes the destination.
    ''' </summary>
    Private Sub bAltaCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAltaCliente.Click
        Clientes_ABM.vLlamadoPor = "VENTAS"
        Clientes_ABM.ShowDialog()
        If Clientes_ABM.tcod.Text = "" Then
            Clientes_ABM.Dispose()
            Exit Sub
        End If
        unCliente = New Clientes_CLASS(Clientes_ABM.tcod.Text)
        Clientes_ABM.Dispose()
        Me.tdestino.Text = unCliente.nombre_cliente
        Me.lcategoria.Text = "Categoria: " & unCliente.categoria_cliente
    End Sub
    Private Sub EliminarDeGrillaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EliminarDeGrillaToolStripMenuItem.Click
        If Me.grilla.RowCount > 0 Then
            ' Removes only the selected row.
            Me.grilla.Rows.Remove(Me.grilla.CurrentRow)
        End If
    End Sub
    ''' <summary>
    ''' Total quantity over all rows, each cell read with Val and the sum rounded to the system's
    ''' decimals; an empty grid returns 0.
    ''' </summary>
    Private Function SumoColumna_CANTIDADES() As Double
        Dim TotalColumnaSeleccionada As Double
        Dim FilaSeleccionada As Integer
        If Me.grilla.RowCount = 0 Then Exit Function
        FilaSeleccionada = Me.grilla.CurrentCell.ColumnIndex

        For Each row As DataGridViewRow In Me.grilla.Rows
            TotalColumnaSeleccionada += Val(row.Cells(vCant).Value)
        Next

        Return Math.Round(CDbl(TotalColumnaSeleccionada), inicioCentral.sys_cant_dec)
    End Function
    ''' <summary>
    ''' Cost times quantity for each row, summed and rounded. The product is computed by late
    ''' binding before Val, e.g. cost 10 and Cant "2" give 20.
    ''' </summary>
    Private Function SumoColumna_TOTALES_COSTO() As Double
        Dim TotalColumnaSeleccionada As Double
        Dim FilaSeleccionada As Integer
        If grilla.RowCount = 0 Then Exit Function
        FilaSeleccionada = grilla.CurrentCell.ColumnIndex

        For Each row As DataGridViewRow In grilla.Rows
            TotalColumnaSeleccionada += Val(row.Cells(vPreCos).Value * row.Cells(vCant).Value)
        Next

        Return Math.Round(CDbl(TotalColumnaSeleccionada), inicioCentral.sys_cant_dec)
    End Function
    ''' <summary>
    ''' Sale price times quantity for each row, summed and rounded in the same way as the cost
    ''' total.
    ''' </summary>
    Private Function SumoColumna_TOTALES_VENTA() As Double
        Dim TotalColumnaSeleccionada As Double
        Dim FilaSeleccionada As Integer
        If grilla.RowCount = 0 Then Exit Function
        FilaSeleccionada = grilla.CurrentCell.ColumnIndex

        For Each row As DataGridViewRow In grilla.Rows
            TotalColumnaSeleccionada += Val(row.Cells(vPreVen).Value * row.Cells(vCant).Value)
        Next

        Return Math.Round(CDbl(TotalColumnaSeleccionada), inicioCentral.sys_cant_dec)
    End Function
    ''' <summary>
    ''' After a Yes confirmation, a password dialog must succeed before every product of the point
    ''' of sale is loaded; a wrong password shows an error and loads nothing.
    ''' </summary>
    Private Sub bTraerTodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bTraerTodos.Click
        Dim result As MsgBoxResult = MessageBox.Show("Esta seguro de traer todos los producto?" & vbCrLf & "Esta accion solamente la podra realizar un administrador", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
        If result = MsgBoxResult.No Then Exit Sub

        Dim VPW As Password_CONF = New Password_CONF
        VPW.ShowDialog()
        If Not VPW.ConfirmacionCorrecta Then
            VPW.Dispose()
            MessageBox.Show("La clave ingresada es incorrecta, Ud. no posee permisos", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Else
            VPW.Dispose()
            Agrego_Todos_Productos_En_Grilla()
        End If
    End Sub
    ''' <summary>
    ''' Appends, without clearing the grid, one row per product of the logged-in point of sale with
    ''' quantity 0, its price, cost and attribute id. These rows skip the stock check and set
    ''' vedicion.
    ''' </summary>
    Private Sub Agrego_Todos_Productos_En_Grilla()
        Dim unComando As OdbcCommand
        Dim LECTOR As OdbcDataReader
        Dim unSQL As String
        Dim unaFila As Integer = -1

        unSQL = "SELECT prod_id, prod_descrip, 0 as prod_cant, prod_pre1, prod_precos, prod_id_att " & _
            "FROM view_productos WHERE vps_id = ? "

        unComando = New OdbcCommand(unSQL, class_ConexionODBC.CONN)
        AgregoParametro(unComando, vclass_login.VPS_ID)
        LECTOR = unComando.ExecuteReader()

        Try

            While LECTOR.Read()
                grilla.Rows.Add(1)
                vedicion = True
                unaFila = grilla.RowCount - 1
                grilla.Item(Me.vCodigo, unaFila).Value = Convert.ToString(LECTOR.Item("prod_id"))
                grilla.Item(Me.vDescrip, unaFila).Value = Convert.ToString(LECTOR.Item("prod_descrip"))
                grilla.Item(Me.vCant, unaFila).Value = Convert.ToDouble(LECTOR.Item("prod_cant"))
                grilla.Item(Me.vPreVen, unaFila).Value = Convert.ToDouble(LECTOR.Item("prod_pre1"))
                grilla.Item(Me.vPreCos, unaFila).Value = Convert.ToDouble(LECTOR.Item("prod_precos"))
                grilla.Item(Me.vcol_codatrib, unaFila).Value = Convert.ToDouble(LECTOR.Item("prod_id_att"))
            End While
            LECTOR.Close()

            Me.lcant.Text = "  Cantidad en Seleccion: " & grilla.Rows.Count.ToString

        Catch ex As Exception
            MessageBox.Show("Se produjo el siguiente error:" & vbCrLf & ex.Message, vsistema_nombre)

        End Try
    End Sub
    ''' <summary>
    ''' Loads a web order picked in the search dialog. 0 means nothing was chosen. The id is kept so
    ''' the save closes that order. The order lines are joined to the products of the logged-in
    ''' point of sale and appended with the order's quantities and unit prices.
    ''' </summary>
    Private Sub bImportarWeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bImportarWeb.Click
        Dim unComando As OdbcCommand
        Dim LECTOR As OdbcDataReader
        Dim unSQL As String
        Dim unaFila As Integer = -1
        Dim vpedido_id As Double = 0

        Dim Form_REMI As New BUSCAR_ENTREGA_INICIAL
        Form_REMI.ShowDialog()
        vpedido_id = Form_REMI.RetornoRemito
        If vpedido_id = 0 Then Exit Sub
        vImportacion_ID = vpedido_id

        unSQL = "SELECT pd.prod_id, prod_descrip, cant as prod_cant, prod_preciou as prod_pre1, prod_precos, prod_id_att FROM view_productos v " & _
                "INNER JOIN pedidos_web_det pd ON v.prod_id = pd.prod_id " & _
                "INNER JOIN pedidos_web p ON p.ped_id = pd.ped_id and v.vps_id = ? " & _
                "WHERE p.ped_id = ? "

        unComando = New OdbcCommand(unSQL, class_ConexionODBC.CONN)
        AgregoParametro(unComando, vclass_login.VPS_ID)
        AgregoParametro(unComando, vpedido_id)
        LECTOR = unComando.ExecuteReader()

        Try

            While LECTOR.Read()
                grilla.Rows.Add(1)
                vedicion = True
                unaFila = grilla.RowCount - 1
                grilla.Item(Me.vCodigo, unaFila).Value = Convert.ToString(LECTOR.Item("prod_id"))
                grilla.Item(Me.vDescrip, unaFila).Value = Convert.ToString(LECTOR.Item("prod_descrip"))
                grilla.Item(Me.vCant, unaFila).Value = Convert.ToDouble(LECTOR.Item("prod_cant"))
                grilla.Item(Me.vPreVen, unaFila).Value = Convert.ToDouble(LECTOR.Item("prod_pre1"))
                grilla.Item(Me.vPreCos, unaFila).Value = Convert.ToDouble(LECTOR.Item("prod_precos"))
                grilla.Item(Me.vcol_codatrib, unaFila).Value = Convert.ToDouble(LECTOR.Item("prod_id_att"))
            End While
            LECTOR.Close()

            Me.lcant.Text = "  Cantidad en Seleccion: " & grilla.Rows.Count.ToString

        Catch ex As Exception
            MessageBox.Show("Se produjo el siguiente error:" & vbCrLf & ex.Message, vsistema_nombre)

        End Try
    End Sub

    ''' <summary>
    ''' Opens the mass product search as a modal dialog and disposes it when it closes.
    ''' </summary>
    Private Sub bBusMASIVA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bBusMASIVA.Click
        BUSQUEDA_MASIVA.ShowDialog()
        BUSQUEDA_MASIVA.Dispose()
    End Sub
End Class
