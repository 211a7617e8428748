' Records a purchase from a supplier: a grid of product lines, each with supplier price, a
' percentage adjustment ("Imp"), quantity, derived unit cost and line total, plus invoice header
' fields and an optional current-account split. Lines come from the product search dialog, from
' another form through the public add method, or from a stored order loaded by id. Editing price,
' Imp or quantity recomputes that row through Porcentaje, then the grand total and a marker
' comparing the price with the lowest supplier-list cost. Saving runs one ODBC transaction: the
' compras header, the account entries, then for each row a detail line, a stock change, an order
' status update and a refreshed supplier list price. The vedicion flag tracks unsaved edits, and
' the column index fields must match the order in which the grid columns are built.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Text
Imports System.Environment
Imports System.Math
Imports System.Data.Odbc

Public Class Proveedores_COMPRAS

    Dim bindingSource1 As New BindingSource()
    Dim AdaptadorDeDatos As New SqlDataAdapter()

    ''' <summary>
    ''' True once any grid cell changes. Reset to False after load, New, a successful save and
    ''' loading an order. While True, closing the form or pressing New asks for confirmation first.
    ''' </summary>
    Dim vedicion As Boolean
    ''' <summary>
    ''' Id of the saved purchase, read back right after the header insert. It is also set to the
    ''' order id when an order is loaded, and reset to 0 by New.
    ''' </summary>
    Dim vcompra_id As Integer
    ''' <summary>
    ''' Non-zero only after EjecutoBusqueda has loaded an order. While set, saving marks that order
    ''' as ENTREGADO and links it to the new purchase.
    ''' </summary>
    Dim vpedido_id As Integer = 0
    Dim vtitulo As String = "Gestion de Pedidos a Proveedores"
    Dim vlog As String = "Gestion de Pedidos a Proveedores"
    ''' <summary>
    ''' Column positions from here to vatt_id (2 to 11) must match the order in which AgregoColumnas
    ''' and EjecutoBusqueda add the columns: 0 code, 1 description, 2 supplier price, 3 Imp, 4 cost,
    ''' 5 quantity, 6 bulto, 7 total, 8 stock, 9 previous price, 10 price marker, 11 attribute id.
    ''' </summary>
    Dim vprecio As Integer = 2
    Dim vvar As Integer = 3
    Dim vPreco As Integer = 4
    Dim vcant As Integer = 5
    Dim vbulto As Integer = 6
    Dim vtotal As Integer = 7
    Dim vstock As Integer = 8
    Dim vpreant As Integer = 9
    Dim vcaro As Integer = 10
    Dim vatt_id As Integer = 11
    ''' <summary>
    ''' Amount left on the supplier's current account: invoice total minus the amount paid now.
    ''' CalculoDatosCuentaCorriente keeps it current, for example 1000 - 300 = 700. It is 0 when the
    ''' payment form is not "CUENTA CORRIENTE", and a negative value blocks saving.
    ''' </summary>
    Dim vctacte As Double

    ''' <summary>
    ''' Tax and net figures for the invoice header, reset on load and on New. Within this form, only
    ''' vIva21, vNeto21 and vPeriibb are read from text boxes, at save time. At save, every figure
    ''' is multiplied by the credit-note sign before it is written.
    ''' </summary>
    Public vIva21 As Double
    Public vNeto21 As Double
    Public vIva10 As Double
    Public vNeto10 As Double
    Public vIva27 As Double
    Public vNeto27 As Double
    Public vPeriibb As Double
    Public vPerIVA As Double
    Public vNeto As Double
    Public vNoGrav As Double
    Public vImpInt As Double

    ''' <summary>
    ''' Clears the grid and builds twelve columns in the order the column index fields expect.
    ''' Column 6 is a checkbox column. Column 10 has no name or header and holds the price marker.
    ''' </summary>
    Private Sub AgregoColumnas()
        Dim CheckColumn As New DataGridViewCheckBoxColumn()

        grilla.Rows.Clear()
        grilla.Columns.Clear()


        Call grilla.Columns.Add("Codigo", "Codigo")
        Call grilla.Columns.Add("Producto", "Producto")
        Call grilla.Columns.Add("Precio", "Precio Prov.")
        Call grilla.Columns.Add("Var", "Imp")
        Call grilla.Columns.Add("PrecioCo", "P.Costo")
        Call grilla.Columns.Add("Cant", "Cant")
        CheckColumn.HeaderText = "Bulto"
        CheckColumn.Name = "Bulto"
        Call grilla.Columns.Add(CheckColumn)
        Call grilla.Columns.Add("Total", "Total")
        Call grilla.Columns.Add("StockAnt", "StockAnt")
        Call grilla.Columns.Add("PrecioAnt", "PrecioAnt")
        Call grilla.Columns.Add("", "")
        Call grilla.Columns.Add("AtribID", "AtribID")
    End Sub

    ''' <summary>
    ''' Needs all twelve columns to exist, because it indexes up to vatt_id. Code, description,
    ''' cost, total and marker are read-only, so only supplier price, Imp, quantity and bulto can be
    ''' edited.
    ''' </summary>
    Private Sub TamanioColumnas()
        Dim grillaColor As New DataGridViewCellStyle()
        grillaColor.BackColor = Color.AliceBlue
        grilla.AlternatingRowsDefaultCellStyle = grillaColor

        grilla.Columns(0).Width = 140
        grilla.Columns(0).ReadOnly = True

        grilla.Columns(1).Width = 270
        grilla.Columns(1).ReadOnly = True

        grilla.Columns(vprecio).Width = 100
        grilla.Columns(vprecio).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        grilla.Columns(vvar).Width = 60
        grilla.Columns(vvar).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        grilla.Columns(vPreco).Width = 100
        grilla.Columns(vPreco).ReadOnly = True
        grilla.Columns(vPreco).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        grilla.Columns(vcant).Width = 60
        grilla.Columns(vcant).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight


        grilla.Columns(vbulto).Width = 50
        grilla.Columns(vbulto).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' The bulto column stays hidden, but saving still reads its value and its tooltip.
        grilla.Columns(vbulto).Visible = False

        grilla.Columns(vtotal).Width = 100
        grilla.Columns(vtotal).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(vtotal).DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold)
        grilla.Columns(vtotal).ReadOnly = True

        grilla.Columns(vstock).Visible = False
        grilla.Columns(vpreant).Visible = False
        grilla.Columns(vpreant).Visible = False

        grilla.Columns(vcaro).Width = 15
        grilla.Columns(vcaro).ReadOnly = True

        grilla.Columns(vatt_id).Visible = True
    End Sub

    ''' <summary>
    ''' With unsaved edits the user must confirm. The default button is No, so pressing Enter keeps
    ''' the form open. The DialogResult is compared with MsgBoxResult.No, and both enumerations give
    ''' No the value 7.
    ''' </summary>
    Private Sub Proveedores_PED_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If vedicion Then
            Dim mensaje As MsgBoxResult = MessageBox.Show("NO SE HAN GUARDADO LOS CAMBIOS," & Chr(13) & " ¿Esta seguro que desea salir?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)

            If mensaje = MsgBoxResult.No Then
                e.Cancel = True
            End If
        Else
            e.Cancel = False
        End If
    End Sub


    Private Sub Proveedores_COMPRAS_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F1 adds a product through the search dialog, the same as the menu item.
        If e.KeyCode = Keys.F1 Then
            Agrego_Un_Producto_A_Grilla()
        End If
    End Sub

    Private Sub Proveedores_PED_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter moves to the next control as Tab would. Inside the grid, grilla_KeyDown suppresses
        ' the key press before this handler can act.
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True

            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Starts the form with zeroed tax figures, the supplier and invoice type combos, the next
    ''' purchase number and the default payment form. The grid is then built and the edit flag
    ''' cleared. The displayed number is only shown and is not used when saving.
    ''' </summary>
    Private Sub COMPRAS_LOAD_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = vtitulo


        vIva10 = 0
        vIva27 = 0
        vIva21 = 0
        vNeto10 = 0
        vNeto21 = 0
        vNeto27 = 0
        vPeriibb = 0
        vPerIVA = 0
        vNoGrav = 0
        vImpInt = 0

        grilla.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        LlenoCombo_PROVEEDORES_SELECCIONE(cprov)
        cprov.Text = "SELECCIONE"

        LlenoCombo_TIPO_FACTURA(ctipo)
        lnroped.Text = "Nro Orden de Compra: " & NumeroCompra_Proveedor_Siguiente().ToString
        cfpago.Text = "CUENTA CORRIENTE"

        AgregoColumnas()
        TamanioColumnas()
        vedicion = False

        ' The period date starts equal to the invoice date. It is saved separately as
        ' fecha_periodo.
        tfec_per.Value = tfec.Value


        ' Opening a product is allowed for permission level 1 always. Levels 3 and 2 get it only
        ' when their matching inicioCentral flag is set.
        AbrirProductoToolStripMenuItem.Enabled = False
        If inicioCentral.seg_prodopen_ven = True And vclass_login.PermisosUsuario = 3 Then
            AbrirProductoToolStripMenuItem.Enabled = True
        End If

        If inicioCentral.seg_prodopen_enc = True And vclass_login.PermisosUsuario = 2 Then
            AbrirProductoToolStripMenuItem.Enabled = True
        End If

        If vclass_login.PermisosUsuario = 1 Then
            AbrirProductoToolStripMenuItem.Enabled = True
        End If

    End Sub


    Private Sub menuExportar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub

    ''' <summary>
    ''' Writes a semicolon-separated CSV to the temp folder and opens it with its associated
    ''' program. The first line holds the column names and each grid row follows, its values passed
    ''' through CampoCsv. The file name carries only the time, so two exports in the same second
    ''' share one file.
    ''' </summary>
    Private Sub Exportar()
        Dim unRenglon As Object
        Dim columna, fila As Object
        Dim filas As Integer = grilla.Rows.Count
        Dim columnas As Integer = grilla.Columns.Count
        Dim unArchivo As String
        Dim haceFecha As String = Format(Now, "HHmmss").ToString
        ' At 14:30:05 the name ends in "prov_compras_143005.csv".
        unArchivo = System.IO.Path.GetTempPath + "\prov_compras_" & haceFecha & ".csv"

        ' An empty grid returns before any file is touched.
        If grilla.Rows.Count = 0 Then
            Return
        End If

        ' File.OpenWrite does not truncate an existing file, so deleting it first keeps bytes from
        ' an earlier, longer export from remaining at the end.
        File.Delete(unArchivo)
        Dim corte As Stream = File.OpenWrite(unArchivo)
        Dim escribir As New System.IO.StreamWriter(corte, System.Text.Encoding.UTF8)
        unRenglon = ""
        For columna = 0 To columnas - 1
            unRenglon = unRenglon & grilla.Columns.Item(columna).Name & ";"
        Next

        ' Drops the trailing ";" left by the loop. The unnamed marker column still yields an empty
        ' field between two separators.
        unRenglon = Mid(unRenglon, 1, unRenglon.ToString.Length - 1)
        Call escribir.WriteLine(unRenglon)
        ' Concatenating onto Nothing with & acts as an empty string, so each row starts fresh.
        unRenglon = Nothing

        For fila = 0 To filas - 1
            For columna = 0 To columnas - 1
                unRenglon = unRenglon & CampoCsv(grilla.Item(columna, fila).Value) & ";"
            Next

            unRenglon = Mid(unRenglon, 1, unRenglon.ToString.Length - 1)
            Call escribir.WriteLine(unRenglon)
            unRenglon = Nothing
        Next
        escribir.Close()

        Try
            ' Errors from opening the file are shown; the file itself stays in the temp folder.
            Process.Start(unArchivo)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try
    End Sub

    Private Sub tdes_KeyPress(sender As Object, e As KeyPressEventArgs)
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True

            Close()
        End If

        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub


    Private Sub grilla_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles grilla.CellEnter
        grilla.Focus()
    End Sub


    ''' <summary>
    ''' The general message always appears first. Context is a flags value, so more than one of the
    ''' specific messages can follow for a single error. Only a ConstraintException is marked on the
    ''' row and cell and kept from being rethrown; other exceptions keep the grid's default
    ''' ThrowException setting.
    ''' </summary>
    Private Sub DataGridView1_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles grilla.DataError
        MessageBox.Show("Error, verifique algun dato ingresado", vsistema_nombre, MessageBoxButtons.OK,
                        MessageBoxIcon.Error)

        If (e.Context = DataGridViewDataErrorContexts.Commit) Then
            MessageBox.Show("Error al Guardar", vsistema_nombre, MessageBoxButtons.OK,
                        MessageBoxIcon.Error)
        End If
        If (e.Context = DataGridViewDataErrorContexts.CurrentCellChange) Then
            MessageBox.Show("Error durante el cambio de celda", vsistema_nombre,
            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        If (e.Context = DataGridViewDataErrorContexts.Parsing) Then
            MessageBox.Show("Error de Analisis", vsistema_nombre,
            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        If (e.Context = DataGridViewDataErrorContexts.LeaveControl) Then
            MessageBox.Show("Error al salir de la celda", vsistema_nombre,
            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        If (TypeOf (e.Exception) Is ConstraintException) Then
            Dim view As DataGridView = CType(sender, DataGridView)
            view.Rows(e.RowIndex).ErrorText = "an error"
            view.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = "an error"

            e.ThrowException = False
        End If
    End Sub


    Private Sub grilla_KeyDown(sender As Object, e As KeyEventArgs) Handles grilla.KeyDown
        ' Without this, Enter in the grid moves to the next row. SuppressKeyPress also stops the
        ' KeyPress event, so the form's Enter-to-Tab handler does not fire here.
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If
    End Sub


    Private Sub grilla_KeyPress(sender As Object, e As KeyPressEventArgs) Handles grilla.KeyPress
        ' Escape closes the form, which still passes through the unsaved-changes check in
        ' FormClosing.
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True

            Close()
        End If

        ' A "." typed on the grid itself is swallowed. While a cell is being edited, keys go to
        ' the editing control instead, where ValidarPunto handles them.
        If e.KeyChar = "." Then
            e.Handled = True
        End If

    End Sub


    Private Sub menuSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        ' Closing can be cancelled in FormClosing, so the form is disposed only if it actually
        ' closed.
        Me.Close()
        If Not Me.Visible Then Me.Dispose()
    End Sub

    ' - Completar celda solo con nros y permite , (coma)
    Public Sub ValidarPunto(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        ' The column is identified by its header text, so renaming "Precio Prov.", "Imp" or "Cant"
        ' turns this filter off for that column. Both "." and "," become ",". Digits, backspace
        ' and "-" pass, and the minus lets Imp be entered as a discount.
        If grilla.Columns(grilla.CurrentCellAddress.X).HeaderText = "Precio Prov." Or grilla.Columns(grilla.CurrentCellAddress.X).HeaderText = "Imp" Or grilla.Columns(grilla.CurrentCellAddress.X).HeaderText = "Cant" Then
            If e.KeyChar = "." Or e.KeyChar = "," Then
                e.KeyChar = ","c
            ElseIf Not Char.IsNumber(e.KeyChar) And e.KeyChar <> vbBack And e.KeyChar <> "-" Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recomputes one row: cost = Porcentaje(price, Imp) and total = cost × quantity, both rounded
    ''' to inicioCentral.sys_cant_dec. For example, price 100, Imp 21 and quantity 3 give cost 121
    ''' and total 363. If any input cell is not numeric, the row is left as it was.
    ''' </summary>
    Private Sub CalculoTotal(ByVal unaFila As Integer)

        If Not IsNumeric(grilla.Item(vprecio, unaFila).Value) Then Exit Sub
        If Not IsNumeric(grilla.Item(vcant, unaFila).Value) Then Exit Sub
        If Not IsNumeric(grilla.Item(vvar, unaFila).Value) Then Exit Sub
        Dim unPrecio, unVariacion As Double
        unPrecio = grilla.Item(vprecio, unaFila).Value
        Dim unaCantidad As Double = grilla.Item(vcant, unaFila).Value

        unVariacion = grilla.Item(vvar, unaFila).Value
        Dim unPrecioCosto As Double = Porcentaje(unPrecio, unVariacion)
        Dim unSubTotal As Double = 0
        Dim unaOP As String = "Descuento"
        If unVariacion > 0 Then
            unaOP = "Incremento"

        Else
            unaOP = "Descuento"
            unVariacion = (unVariacion * -1)
        End If

        unSubTotal = unPrecioCosto * unaCantidad

        ' These writes raise CellValueChanged again, but on columns 7 and 4, which are outside the
        ' trigger set, so the recalculation does not repeat.
        grilla.Item(vtotal, unaFila).Value = Round(unSubTotal, inicioCentral.sys_cant_dec)
        grilla.Item(vPreco, unaFila).Value = Round(unPrecioCosto, inicioCentral.sys_cant_dec)

        ' The grand total is re-summed from all rows rather than adjusted by the change.
        ltotal.Text = "Total $" & SumoColumna(vtotal).ToString()

        MarcoProductoMasCaro(unaFila)
    End Sub

    ''' <summary>
    ''' Any value change, including values written by code while a row is being added, marks the
    ''' form as edited. Indexes 2, 3 and 5 are vprecio, vvar and vcant.
    ''' </summary>
    Private Sub grilla_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla.CellValueChanged
        vedicion = True
        If e.ColumnIndex = 2 Or e.ColumnIndex = 3 Or e.ColumnIndex = 5 Then
            CalculoTotal(e.RowIndex)
        End If
    End Sub

    Private Sub DGLineas_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) _
    Handles grilla.EditingControlShowing
        ' The grid reuses its editing control across cells. Removing the handler before adding it
        ' leaves exactly one subscription; RemoveHandler does nothing when the handler is not
        ' attached.
        RemoveHandler e.Control.KeyPress, AddressOf ValidarPunto
        AddHandler e.Control.KeyPress, AddressOf ValidarPunto
    End Sub


    ''' <summary>
    ''' After confirmation, clears every input back to a new purchase. Setting tiva21 to "0" also
    ''' zeroes tneto21 through its TextChanged handler, and setting ttot and tpag recomputes
    ''' vctacte.
    ''' </summary>
    Private Sub menuNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        If vedicion Then
            Dim mensaje As MsgBoxResult = MessageBox.Show("NO SE HAN GUARDADO LOS CAMBIOS" & Chr(13) & "¿Esta seguro que desea continuar?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)

            If mensaje = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        cprov.Text = "SELECCIONE"
        ttot.Text = "0"
        tpag.Text = "0"
        tobs.Text = ""
        tfac.Text = ""
        tiva21.Text = "0"
        tperiibb.Text = "0"

        vIva10 = 0
        vIva27 = 0
        vIva21 = 0
        vNeto10 = 0
        vNeto21 = 0
        vNeto27 = 0
        vPeriibb = 0
        vPerIVA = 0
        vNoGrav = 0
        vImpInt = 0

        ' The invoice type returns to "R" on each New.
        ctipo.Text = "R"
        grilla.Rows.Clear()
        grilla.Columns.Clear()

        AgregoColumnas()
        TamanioColumnas()
        lcant.Text = "Cantidad en Seleccion: 0"
        ltotal.Text = "Total $0"

        vedicion = False
        vpedido_id = 0

        lnroped.Text = "Nro Orden de Compra: " & NumeroCompra_Proveedor_Siguiente().ToString


        ' Re-enables saving, which a successful save had turned off.
        menuGuardar.Enabled = True
        vcompra_id = 0
    End Sub

    Private Sub bcalculo_Click(ByVal sender As Object, ByVal e As EventArgs)
        If grilla.Rows.Count = 0 Then
            MessageBox.Show("Seleccione filtro y realice una búsqueda", vsistema_nombre, MessageBoxButtons.OK,
            MessageBoxIcon.Error)
            tfac.Focus()
            Exit Sub
        End If
        vedicion = True

    End Sub

    ''' <summary>
    ''' Validates in this order, stopping at the first failure: supplier found in proveedores,
    ''' numeric total, paid amount not above the total, a 13-character invoice number, no existing
    ''' purchase with the same number, supplier and type, and user confirmation. All writes then
    ''' share one transaction, and any exception rolls back everything.
    ''' </summary>
    Private Sub menuGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuGuardar.Click
        Dim Cmd As New OdbcCommand()
        Dim Mensaje As MsgBoxResult
        Dim unaSql, unaLog, unaSqlCta As String
        Dim mitransaccion As OdbcTransaction
        Dim unaOP As Double = 0
        Dim unCambio, unaAccion, unaSQL2 As String
        Dim unaVar As Double
        Dim ExisteCampoPrimario As Boolean
        Dim unPrimario As String = "NO"
        Dim OPPRIMARIO As Double = 1
        Dim mCredito As Double = 0
        Dim prov_ID As Integer
        Dim unaCantidad As Double = 0


        ' The selected supplier id must be found in proveedores.prov_id, which rules out the
        ' "SELECCIONE" placeholder.
        If Not Existe_DatoEnCombo(cprov.SelectedValue, "proveedores", "prov_id") Then
            MsgBox("Verifique el Proveedor seleccionado", MsgBoxStyle.Critical, vsistema_nombre)
            cprov.Focus()
            Exit Sub
        End If

        If Not IsNumeric(ttot.Text) Then
            MsgBox("Ingrese un Total de Factura", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        ' A negative balance means the amount paid exceeds the invoice total.
        If vctacte < 0 Then
            MsgBox("El total pago no puede ser mayor que el total de factura", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        ' The length must be exactly 13 characters; the content is not otherwise checked here.
        If Len(tfac.Text) <> 13 Then
            MsgBox("El numero de Factura / Remito / NC no cumple con el formato." & vbCrLf & vbCrLf &
                  "Ingrese un Numero de Factura / Remito / NC", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If


        prov_ID = cprov.SelectedValue


        ' ExecuteScalar gives Nothing when no row matches, and VB compares a Nothing string as
        ' equal to "", so only a real match stops the save.
        If ExisteCompraEnSistema(tfac.Text, prov_ID, ctipo.Text) <> "" Then
            MsgBox("Error, la factura ingresada ya existe en el sistema" & vbCrLf & vbCrLf &
                  "Verifique el numero de factura, tipo o proveedor", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        Mensaje = MessageBox.Show("ALTA DE COMPRA" & Chr(13) & "¿Esta seguro de guardar la compra?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)

        If Mensaje = MsgBoxResult.No Then
            Exit Sub
        End If

        unaAccion = ""
        ' The bar's maximum is the row count. Its value is set to each row index, so it ends at
        ' count - 1.
        ProgressBar1.Maximum = grilla.Rows.Count
        ProgressBar1.Minimum = 0
        ExisteCampoPrimario = Existe_DatoEnTabla(vcompra_id, "compras", "compra_id")

        Cmd.Connection = CONN

        ' The transaction is started on the shared CONN. Cmd, LastInsertID and the helper calls
        ' that receive mitransaccion all run inside it.
        mitransaccion = CONN.BeginTransaction()

        Try
            Cmd.Connection = CONN
            Cmd.Transaction = mitransaccion

            ' Credit note types store every header amount as negative: a total of 500 is written
            ' as -500. Debit note types, the detail rows and the stock quantity keep their sign.
            If ctipo.Text = "NCA" Or ctipo.Text = "NCB" Or ctipo.Text = "NCR" Then
                OPPRIMARIO = -1
            End If

            Me.Cursor = Cursors.WaitCursor

            ProgressBar1.Visible = True

            ' These text boxes are converted to Double implicitly. Non-numeric text throws, which
            ' reaches the Catch and rolls back.
            vPeriibb = tperiibb.Text
            vIva21 = tiva21.Text
            vNeto21 = tneto21.Text


            ' compra_monto is the sum of the grid totals, while compra_monto_fact is the typed
            ' invoice total, so the two can differ. compra_iva and compra_iibb are always 0. Only
            ' the observation is sent as a "?" parameter.
            unaSql = "INSERT INTO compras (prov_id,compra_fecha, compra_fact,compra_monto,compra_monto_fact,compra_obs,compra_iva," &
                    "compra_iibb,iva21,iva27,iva10,neto21,neto27,neto10,periibb,periva,nogravado,fact_tipo,imp_int, fecha_periodo, cfpago, ent_id) VALUES ('" & prov_ID &
                    "','" & Format(tfec.Value, "yyyy-MM-dd HH:mm:ss") &
                    "','" & tfac.Text &
                    "','" & Convertir(SumoColumna(vtotal) * OPPRIMARIO) &
                    "','" & Convertir(ttot.Text * OPPRIMARIO) &
                    "',?" &
                    ",0, 0," &
                    "'" & Convertir(vIva21 * OPPRIMARIO) &
                    "','" & Convertir(vIva27 * OPPRIMARIO) &
                    "','" & Convertir(vIva10 * OPPRIMARIO) &
                    "','" & Convertir(vNeto21 * OPPRIMARIO) &
                    "','" & Convertir(vNeto27 * OPPRIMARIO) &
                    "','" & Convertir(vNeto10 * OPPRIMARIO) &
                    "','" & Convertir(vPeriibb * OPPRIMARIO) &
                    "','" & Convertir(vPerIVA * OPPRIMARIO) &
                    "','" & Convertir(vNoGrav * OPPRIMARIO) &
                    "','" & ctipo.Text &
                    "','" & Convertir(vImpInt * OPPRIMARIO) &
                      "','" & Format(tfec_per.Value, "yyyy-MM-dd") &
                       "','" & cfpago.Text &
                        "', '" & vclass_login.ent_id &
                    "')"

            Cmd.CommandText = unaSql
            ' ODBC binds parameters by position, so the name passed here is not matched against
            ' the SQL.
            Cmd.Parameters.Add("compra_obs", tobs.Text)
            Cmd.ExecuteNonQuery()
            ' Cmd is reused for every statement, so its parameters are cleared after each one that
            ' uses them.
            Cmd.Parameters.Clear()

            ' Read immediately after the header insert, before any other insert in the
            ' transaction, so it returns the purchase id.
            vcompra_id = LastInsertID(mitransaccion)

            'PAGO CON CTA CTE
            unaLog = "Alta de Compra: " & vcompra_id.ToString & " Proveedor: " & cprov.Text & " Monto Factura: " & ttot.Text & " | Monto Calculado: " & ltotal.Text & " | " & cfpago.Text & " | Nro Fact: " & tfac.Text

            ' An invoice with an open balance posts a DEUDA entry for the full invoice total. If
            ' something was paid now, a PAGO ANTICIPO entry follows with compra_id 0; it is tied
            ' to the purchase through cuenta_corriente_prov_rem and recorded as EFECTIVO in
            ' cuenta_corriente_prov_fp. For example, total 1000 and paid 300 give DEUDA 1000 and
            ' PAGO ANTICIPO 300. A fully paid invoice has a balance of 0 and gets no account rows.
            If vctacte * OPPRIMARIO > 0 And cfpago.Text = "CUENTA CORRIENTE" Then
                unaSqlCta = " INSERT INTO cuenta_corriente_prov (operacion,monto,prov_id,compra_id,fecha, negocio, autoriza, ent_id) " &
                        "VALUES ('DEUDA','" & Convertir(ttot.Text) & "','" & prov_ID & "','" & vcompra_id & "','" & Format(tfec.Value, "yyyy-MM-dd HH:mm:ss") & "' ,'" &
                    inicioCentral.sys_negocio &
                    "', '" & vclass_login.NombreUsuario & "', '" & vclass_login.ent_id &
                    "') "
                Cmd.CommandText = unaSqlCta
                Cmd.ExecuteNonQuery()


                If tpag.Text > 0 Then
                    unaSqlCta = " INSERT INTO cuenta_corriente_prov (operacion,monto,prov_id,compra_id,fecha, negocio, autoriza, efectivo, ent_id) " &
                        "VALUES ('PAGO ANTICIPO','" & Convertir(tpag.Text) & "','" & prov_ID & "','0','" & Format(tfec.Value, "yyyy-MM-dd HH:mm:ss") & "' ,'" &
                    inicioCentral.sys_negocio &
                    "', '" & vclass_login.NombreUsuario &
                    "','" & Convertir(tpag.Text) & "', '" & vclass_login.ent_id &
                    "') "
                    Cmd.CommandText = unaSqlCta
                    Cmd.ExecuteNonQuery()
                    ' mCredito is the id of the payment row just inserted; the next two inserts
                    ' hang off it.
                    mCredito = LastInsertID(mitransaccion)

                    unaSqlCta = " INSERT INTO cuenta_corriente_prov_rem (ccid, compra_id, importe_rem) " &
                        " VALUES ('" & mCredito & "','" & vcompra_id & "','" & Convertir(tpag.Text) &
                        "') "
                    Cmd.CommandText = unaSqlCta
                    Cmd.ExecuteNonQuery()

                    unaSqlCta = " INSERT INTO cuenta_corriente_prov_fp (ccid, forma_pago, detalle, transaccion, importe) " &
                        " VALUES ('" & mCredito & "','EFECTIVO','','','" & Convertir(tpag.Text) &
                        "') "
                    Cmd.CommandText = unaSqlCta
                    Cmd.ExecuteNonQuery()
                End If

            End If

            'PAGO CON NOTA DE CREDITO
            If vctacte * OPPRIMARIO < 0 And cfpago.Text = "CUENTA CORRIENTE" Then
                'NC
                Dim unNC As String = "PAGO " & ctipo.Text
                ' Reached for credit notes. Their type forces the paid amount to 0, so a total of
                ' 500 gives vctacte 500 and 500 × -1 < 0. The entry is named after the type, as in
                ' "PAGO NCA", and carries the positive typed total. It is then linked to the
                ' purchase and recorded as a NOTA DE CREDITO payment.
                unaSqlCta = " INSERT INTO cuenta_corriente_prov (operacion,monto,prov_id,compra_id,fecha, negocio,autoriza, ent_id) " &
                       "VALUES ('" & unNC & "','" & Convertir(ttot.Text) & "','" & prov_ID & "','" & vcompra_id & "','" & Format(tfec.Value, "yyyy-MM-dd HH:mm:ss") & "' ,'" &
                   inicioCentral.sys_negocio &
                   "', '" & vclass_login.NombreUsuario & "', '" & vclass_login.ent_id &
                   "') "
                Cmd.CommandText = unaSqlCta
                Cmd.ExecuteNonQuery()
                mCredito = LastInsertID(mitransaccion)

                unaSqlCta = " INSERT INTO cuenta_corriente_prov_rem (ccid, compra_id, importe_rem) " &
                    " VALUES ('" & mCredito & "','" & vcompra_id & "','" & Convertir(ttot.Text) &
                    "') "
                Cmd.CommandText = unaSqlCta
                Cmd.ExecuteNonQuery()

                unaSqlCta = " INSERT INTO cuenta_corriente_prov_fp (ccid, forma_pago, detalle, transaccion, importe) " &
                    " VALUES ('" & mCredito & "','NOTA DE CREDITO','" & unNC & "','','" & Convertir(ttot.Text) &
                    "') "
                Cmd.CommandText = unaSqlCta
                Cmd.ExecuteNonQuery()
            End If

            For unL As Integer = 0 To grilla.Rows.Count - 1

                ' When the hidden bulto box is checked, the package quantity stored in that cell's
                ' tooltip is saved; otherwise 0 is saved.
                unaOP = IIf(grilla.Item(vbulto, unL).Value = True, grilla.Item(vbulto, unL).ToolTipText, 0)

                If grilla.Item(vvar, unL).Value > 0 Then
                    unCambio = "Incremento"
                    unaVar = grilla.Item(vvar, unL).Value
                Else
                    unCambio = "Descuento"
                    unaVar = grilla.Item(vvar, unL).Value * -1

                End If


                ' The stored price is the cost after Imp (column 4), not the supplier price.
                ' Product id and description go in as positional parameters.
                unaSQL2 = "INSERT INTO compras_det (compra_id, prod_id, prod_descrip, prod_precio,prod_variacion,prod_cant,prod_total, prod_bulto) " &
                        "VALUES (   '" & vcompra_id & "'" &
                        "   ,?," &
                        "?, '" &
                        Convertir(grilla.Item(vPreco, unL).Value) & "',  " &
                        " '" & Convertir(grilla.Item(vvar, unL).Value) & "'," &
                        "'" & Convertir(grilla.Item(vcant, unL).Value) & "'," &
                        "'" & Convertir(grilla.Item(vtotal, unL).Value) & "','" & Convertir(unaOP) & "' ) "

                Cmd.CommandText = unaSQL2
                Cmd.Parameters.Add("prod_id", Convert.ToString(grilla.Item(0, unL).Value))
                Cmd.Parameters.Add("prod_descrip", Convert.ToString(grilla.Item(1, unL).Value))
                Cmd.ExecuteNonQuery()
                Cmd.Parameters.Clear()


                unaAccion = "Compra a Proveedor Nro " & vcompra_id.ToString & " | Operacion: " & ctipo.Text & " | " & tfac.Text
                unaCantidad = grilla.Item(vcant, unL).Value

                ' Called with the row's attribute id, product code and quantity inside the same
                ' transaction, so a failure here also undoes the header.
                ALTERO_STOCK_PRODUCTO_O_Atributo(grilla.Item(vatt_id, unL).Value, grilla.Item(0, unL).Value, unaCantidad, unaAccion, 0, mitransaccion)

                ' The same order update runs once for each row. It stamps today's date with the
                ' time set to zero and links the order to the new purchase.
                If vpedido_id <> 0 Then
                    unaSQL2 = "UPDATE pedidos SET   ped_estado='ENTREGADO', ped_fecha_entrega='" & Format(Now, "yyyy-MM-dd 00:00:00") & "', compra_id='" & vcompra_id & "' WHERE ped_id = '" & vpedido_id & "' "

                    Cmd.CommandText = unaSQL2
                    Cmd.ExecuteNonQuery()
                End If
                ' Reset for each row so the flag from the previous product does not carry over.
                unPrimario = "NO"

                ' When ProductoProveedor_Primario returns True for this supplier and product, the
                ' product's own prov_id is set to this supplier and its list entry is flagged
                ' "SI".
                If ProductoProveedor_Primario(prov_ID, grilla.Item(0, unL).Value, mitransaccion) = True Then
                    unPrimario = "SI"
                    unaSQL2 = "UPDATE productos SET prov_id =" & prov_ID & " WHERE prod_id = ? "
                    Cmd.CommandText = unaSQL2
                    Cmd.Parameters.Add("prod_id", Convert.ToString(grilla.Item(0, unL).Value))
                    Cmd.ExecuteNonQuery()
                    Cmd.Parameters.Clear()
                End If
                ' Delete followed by insert leaves exactly one proveedores_listas row per supplier
                ' and product, holding the new cost.
                unaSQL2 = "DELETE FROM proveedores_listas " &
                         " WHERE prov_id = " & prov_ID & " and prod_id = ? "
                Cmd.CommandText = unaSQL2
                Cmd.Parameters.Add("prod_id", Convert.ToString(grilla.Item(0, unL).Value))
                Cmd.ExecuteNonQuery()
                Cmd.Parameters.Clear()


                unaSQL2 = "INSERT INTO proveedores_listas (prov_id, prod_id, precio, primario) " &
                         " VALUES (" & prov_ID & ",?,'" & Convertir(grilla.Item(vPreco, unL).Value) & "', '" & unPrimario & "' ) "


                Cmd.CommandText = unaSQL2
                Cmd.Parameters.Add("prod_id", Convert.ToString(grilla.Item(0, unL).Value))
                Cmd.ExecuteNonQuery()
                Cmd.Parameters.Clear()

                ' When the box is checked, ASIGNACION_PRECIO_PROV_A_SUBPRODUCTOS runs for each
                ' product inside the same transaction.
                If bActualizarPreciosAlGuardar.Checked = True Then
                    ASIGNACION_PRECIO_PROV_A_SUBPRODUCTOS(grilla.Item(0, unL).Value, mitransaccion, vclass_login.VPS_ID)
                End If

                ProgressBar1.Value = unL
            Next unL
            Me.Cursor = Cursors.Default

            ' The commit happens only after every row has been written. Saving is then disabled so
            ' the same purchase cannot be stored twice until New is pressed.
            mitransaccion.Commit()
            vedicion = False
            ProgressBar1.Visible = False
            menuGuardar.Enabled = False
            MsgBox("La operación fue realizada correctamente, el stock fue actualizado", MsgBoxStyle.Information,
                   vsistema_nombre)

            ' Events are logged after the commit. A second entry records the account balance when
            ' one was left.
            CargoEventoLogQuery(vlog, unaLog, unaSql)
            If vctacte > 0 Then
                unaLog = "Cuenta Corriente de factura nro: " & vcompra_id.ToString & " | Monto a cuenta $ " & vctacte.ToString & " | " & cfpago.Text & " | Total $ " & ttot.Text.ToString
                CargoEventoLogQuery("Cta Cte Proveedor - Alta", unaLog, unaSql)
            End If

        Catch ex As Exception
            ' On failure, the grid and the edit flag stay as they were so the user can correct the
            ' data and retry. Errors from Rollback itself are swallowed, because the original
            ' message has already been shown.
            Me.Cursor = Cursors.Default
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            Try
                ProgressBar1.Visible = False
                mitransaccion.Rollback()
            Catch
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Sums the numeric cells of one column and rounds to sys_cant_dec. An empty grid returns
    ''' Nothing, which becomes 0 for a Double. Math.Round rounds half to even, so with 2 decimals
    ''' 2.125 becomes 2.12.
    ''' </summary>
    Private Function SumoColumna(ByVal unaCol As Integer) As Double
        If grilla.RowCount = 0 Then
            Return Nothing
        End If

        Dim unrow As DataGridViewRow
        Dim suma As Double = Nothing

        Dim seleccionInicioCelda As Integer = grilla.CurrentCell.ColumnIndex

        For Each unrow In grilla.Rows
            ' Non-numeric cells, such as empty ones, add nothing.
            If IsNumeric(unrow.Cells(unaCol).Value) Then suma = suma + CDbl(unrow.Cells(unaCol).Value)
        Next
        Return (Math.Round(suma, inicioCentral.sys_cant_dec))
    End Function

    ''' <summary>
    ''' Removes the current row and refreshes only the total label. The item counter is left as it
    ''' was.
    ''' </summary>
    Private Sub MenuContextualImprimir_Click(sender As Object, e As EventArgs) Handles MenuContextualImprimir.Click

        If grilla.RowCount = 0 Then
            Exit Sub
        End If

        grilla.Rows.Remove(grilla.CurrentRow)

        ltotal.Text = "Total $" & SumoColumna(vtotal).ToString()
    End Sub

    Private Sub AgregarUnProductoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AgregarUnProductoToolStripMenuItem.Click
        Agrego_Un_Producto_A_Grilla()
    End Sub

    ''' <summary>
    ''' Opens the product search modally and adds the chosen product as a new row. A product already
    ''' in the grid with the same code and attribute id is not added again, and its quantity is not
    ''' changed.
    ''' </summary>
    Private Sub Agrego_Un_Producto_A_Grilla()

        Dim ExisteEnGrilla As Boolean = False
        Dim BusProductos As New Productos_BUS_OBJ

        BusProductos.vLlamado_por = "Compras"
        BusProductos.ShowDialog()
        Dim unProducto As New Productos_CLASS(BusProductos.RetornoProducto, vclass_login.VPS_ID, BusProductos.Retorno_ATT_ID)
        BusProductos.Dispose()

        ' vseleccion False means the dialog closed without a choice, so nothing is added.
        If Not BusProductos.vseleccion Then Exit Sub

        For unRowgrilla = 0 To grilla.Rows.Count - 1
            If unProducto.codigo_producto = grilla.Item(0, unRowgrilla).Value And
                unProducto.codigo_attributo_producto = grilla.Item(vatt_id, unRowgrilla).Value Then
                ExisteEnGrilla = True
            End If
        Next
        If ExisteEnGrilla = False Then
            ' Each cell write below raises CellValueChanged. Setting Cant to "1" is the first
            ' write that leaves price, Imp and quantity all numeric, so CalculoTotal runs at that
            ' point.
            grilla.Rows.Add(1)

            grilla.Item(0, grilla.RowCount - 1).Value = unProducto.codigo_producto
            grilla.Item(1, grilla.RowCount - 1).Value = unProducto.descrip_producto
            grilla.Item(1, grilla.RowCount - 1).ToolTipText = "Stock Actual: " & unProducto.stock_actual_producto.ToString

            grilla.Item(vprecio, grilla.RowCount - 1).Value = unProducto.Costo_Prov

            'IMP(INCI)
            grilla.Item(vvar, grilla.RowCount - 1).Value = IIf(IsNumeric(timp.Text), timp.Text, 0)
            grilla.Item(vcant, grilla.RowCount - 1).Value = "1"

            ' The package quantity is kept in the hidden bulto cell's tooltip and is read back at
            ' save. A product with no package quantity gets a box locked unchecked.
            grilla.Item(vbulto, grilla.RowCount - 1).ToolTipText = unProducto.cantidad_bulto_producto
            If unProducto.cantidad_bulto_producto = 0 Then
                grilla.Item(vbulto, grilla.RowCount - 1).Value = False
                grilla.Item(vbulto, grilla.RowCount - 1).ReadOnly = True
            End If

            ' Total and previous price are then written directly from Costo_Prov, and the cost is
            ' recomputed with the row's Imp.
            grilla.Item(vtotal, grilla.RowCount - 1).Value = unProducto.Costo_Prov
            grilla.Item(vstock, grilla.RowCount - 1).Value = unProducto.stock_actual_producto
            grilla.Item(vpreant, grilla.RowCount - 1).Value = unProducto.Costo_Prov
            grilla.Item(vatt_id, grilla.RowCount - 1).Value = unProducto.codigo_attributo_producto
            grilla.Item(vPreco, grilla.RowCount - 1).Value = Porcentaje(unProducto.Costo_Prov, grilla.Item(vvar, grilla.RowCount - 1).Value)

            ltotal.Text = "Total $" & SumoColumna(vtotal).ToString()
            lcant.Text = "Cantidad en Seleccion: " & grilla.Rows.Count.ToString

            Call MarcoProductoMasCaro(grilla.RowCount - 1)
        End If


    End Sub

    ''' <summary>
    ''' Compares the row's supplier price, before Imp, with the result of
    ''' MinimoCosto_ListaProveedores for the product code. It writes "^" when the price is higher,
    ''' "=" when equal and "v" when lower, with a matching tooltip.
    ''' </summary>
    Private Sub MarcoProductoMasCaro(ByVal unaFila As Integer)

        Dim AnteriorCosto, unMasBajoCosto As Double
        AnteriorCosto = MinimoCosto_ListaProveedores(grilla.Item(0, unaFila).Value)
        unMasBajoCosto = AnteriorCosto
        If unMasBajoCosto < grilla.Item(vprecio, unaFila).Value Then
            grilla.Item(vcaro, unaFila).ToolTipText = "Precio anterior: $" & AnteriorCosto.ToString
            grilla.Item(vcaro, unaFila).Value = "^"
        ElseIf unMasBajoCosto = grilla.Item(vprecio, unaFila).Value Then
            grilla.Item(vcaro, unaFila).ToolTipText = "Sin Cambios"
            grilla.Item(vcaro, unaFila).Value = "="
        ElseIf unMasBajoCosto > grilla.Item(vprecio, unaFila).Value Then
            grilla.Item(vcaro, unaFila).ToolTipText = "Precio mas bajo"
            grilla.Item(vcaro, unaFila).Value = "v"
        End If

    End Sub

    ''' <summary>
    ''' Refreshes the price marker on every row, for use after a whole order is loaded.
    ''' </summary>
    Private Sub BuscoMasCaros()
        Dim unaFila As DataGridViewRow
        For Each unaFila In grilla.Rows
            Call MarcoProductoMasCaro(unaFila.Index)
        Next

    End Sub

    Private Sub menuBuscar_Click(sender As Object, e As EventArgs) Handles menuBuscar.Click
        ' An order can only be loaded into an empty grid, so New must be pressed first.
        If grilla.Rows.Count <> 0 Then
            MessageBox.Show("Existe un pedido en curso, presione boton Nuevo para efectuar una busqueda", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If Not IsNumeric(tbus.Text) Then
            MessageBox.Show("Ingrese un numero de pedido válido", vsistema_nombre, MessageBoxButtons.OK,
                           MessageBoxIcon.Error)
            Exit Sub
        End If


        ' An order already marked ENTREGADO still loads after the warning.
        If Estado_Pedido(tbus.Text) = "ENTREGADO" Then
            MessageBox.Show("El pedido que desea cargar, ya fue utilizado una vez." & vbCrLf & vbCrLf &
                            "Esta operacion puede duplicar informacion.", "ATENCION",
                           MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        Call EjecutoBusqueda(CInt(tbus.Text))
    End Sub

    ''' <summary>
    ''' Loads the order lines with a positive quantity from view_pedidos, rebuilding the columns in
    ''' the same order AgregoColumnas uses. The order id becomes both vcompra_id and vpedido_id. The
    ''' edit flag is cleared at the end, so loading alone does not count as an unsaved change.
    ''' </summary>
    Private Sub EjecutoBusqueda(ByVal unPed_ID As Integer)
        Dim Consulta As String
        Dim Cmd As OdbcCommand
        Dim dr As OdbcDataReader = Nothing
        Dim CheckColumn As New DataGridViewCheckBoxColumn()
        Try
            Me.Cursor = Cursors.WaitCursor

            Consulta = " SELECT * FROM view_pedidos WHERE ped_id = " & unPed_ID & "  AND prod_stock_ped >0 "
            Cmd = New OdbcCommand(Consulta, CONN)
            dr = Cmd.ExecuteReader()

            grilla.Rows.Clear()
            grilla.Columns.Clear()

            grilla.Columns.Add("Codigo", "Codigo")
            grilla.Columns.Add("Producto", "Producto")
            grilla.Columns.Add("Precio", "Precio Prov.")
            grilla.Columns.Add("Var", "Imp")
            grilla.Columns.Add("PrecioCo", "P.Costo")
            grilla.Columns.Add("Cant", "Cant")

            CheckColumn.HeaderText = "Bulto"
            CheckColumn.Name = "Bulto"
            grilla.Columns.Add(CheckColumn)
            grilla.Columns.Add("Total", "Total")
            grilla.Columns.Add("StockAct", "StockAct")
            grilla.Columns.Add("PrecioAnt", "PrecioAnt")

            grilla.Columns(vpreant).Visible = False
            grilla.Columns(vstock).Visible = False
            grilla.Columns(vbulto).Visible = False

            grilla.Columns.Add("", "")
            grilla.Columns.Add("ATT", "ATT")
            ' Sized and locked before the rows come in: under Mono a row added to an editable
            ' column starts editing its first cell empty, and leaving it writes the code away.
            TamanioColumnas()

            While dr.Read()
                ' Eleven values fill columns 0 to 10: prod_costo goes in as supplier price, cost
                ' and previous price, Imp and bulto get 0, and prod_total_costo becomes the total.
                ' The attribute id column is left empty.
                grilla.Rows.Add(Convert.ToString(dr.Item("prod_id")),
                                Convert.ToString(dr.Item("prod_descrip")),
                                Convert.ToString(dr.Item("prod_costo")),
                                  0, Convert.ToString(dr.Item("prod_costo")), Convert.ToString(dr.Item("prod_stock_ped")), 0,
                                   Convert.ToString(dr.Item("prod_total_costo")), Convert.ToString(dr.Item("prod_stock_act")), Convert.ToString(dr.Item("prod_costo")), 0)

                ' The order's supplier is selected by its id: the combo lists "razón social (fantasía)".
                cprov.SelectedValue = dr.Item("prov_id")
            End While
            dr.Close()
            lcant.Text = "Cantidad en Seleccion: " & grilla.Rows.Count.ToString
            ltotal.Text = "Total $" & SumoColumna(vtotal).ToString()
            vcompra_id = unPed_ID
            vpedido_id = unPed_ID

            Call BuscoMasCaros()

            Me.Cursor = Cursors.Default
            ProgressBar1.Maximum = grilla.Rows.Count
            ProgressBar1.Minimum = 0
            vedicion = False
            menuGuardar.Enabled = True

        Catch ex As Exception
            ' The reader is closed if the failure happened while it was still open.
            If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    'PUNTO COMA AUTOMATICA PARA EL PRECIO DE COMPRA

    Private Sub ttot_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ttot.KeyPress
        ' Typing "." inserts "," so amounts are entered with a comma as the decimal separator.
        If e.KeyChar = "." Then
            e.KeyChar = ","c
        End If

    End Sub

    Private Sub VerResumenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VerResumenToolStripMenuItem.Click
        If grilla.Rows.Count = 0 Then
            Exit Sub
        End If

        ' Uses the form's default instance, sets the product code, shows it modally and disposes
        ' it.
        Productos_RES.unCodigo = grilla.Item(0, grilla.CurrentRow.Index).Value
        Productos_RES.ShowDialog()
        Productos_RES.Dispose()
    End Sub

    Private Sub tpag_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tpag.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","c
        End If
    End Sub


    Private Sub tiva_KeyPress(sender As Object, e As KeyPressEventArgs)
        If e.KeyChar = "." Then
            e.KeyChar = ","c
        End If
    End Sub

    Private Sub tiibb_KeyPress(sender As Object, e As KeyPressEventArgs)
        If e.KeyChar = "." Then
            e.KeyChar = ","c
        End If
    End Sub

    Private Sub bDatosAdicionales_Click(sender As Object, e As EventArgs) Handles bDatosAdicionales.Click
        'PASO LOS DATOS POR VARIABLE GLOBAL A COMPRAS IMPUESTOS
        Proveedores_COMPRAS_IMP.vTotalFactura = ttot.Text

        ' All values are copied into the taxes form before it opens. This method reads nothing
        ' back after ShowDialog returns.
        Proveedores_COMPRAS_IMP.lfact.Text = "Factura: " & tfac.Text
        Proveedores_COMPRAS_IMP.tiva21.Text = tiva21.Text
        Proveedores_COMPRAS_IMP.tiva27.Text = vIva27
        Proveedores_COMPRAS_IMP.tiva10.Text = vIva10

        Proveedores_COMPRAS_IMP.tneto10.Text = vNeto10
        Proveedores_COMPRAS_IMP.tneto21.Text = tneto21.Text
        Proveedores_COMPRAS_IMP.tneto27.Text = vNeto27

        Proveedores_COMPRAS_IMP.tgrav.Text = vNoGrav
        Proveedores_COMPRAS_IMP.timpInt.Text = vImpInt

        Proveedores_COMPRAS_IMP.tperiva.Text = vPerIVA
        Proveedores_COMPRAS_IMP.ttot.Text = ttot.Text
        Proveedores_COMPRAS_IMP.tperiibb.Text = tperiibb.Text
        Proveedores_COMPRAS_IMP.ShowDialog()
    End Sub

    Private Sub tiva21_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tiva21.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","c
        End If
    End Sub

    ' PUNTO A COMA AUTOMATICO EN PERC IIBB
    Private Sub tperiibb_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tperiibb.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","c
        End If
    End Sub

    ''' <summary>
    ''' Applies a signed percentage and rounds to sys_cant_dec: 200 with 10 gives 220, and 200 with
    ''' -15 gives 170. A zero percentage returns the amount unchanged, apart from the rounding.
    ''' </summary>
    Private Function Porcentaje(ByVal unMonto As Double, ByVal unPorc As Double) As Double
        Dim unaVariacion As Double
        If unPorc = 0 Then
            unaVariacion = unMonto
        Else
            unaVariacion = unMonto + (((unMonto * unPorc) / 100))
        End If

        Return Math.Round(unaVariacion, inicioCentral.sys_cant_dec)
    End Function

    ''' <summary>
    ''' Writes the timp text into every row's Imp cell. Each write already triggers CalculoTotal for
    ''' that row through CellValueChanged.
    ''' </summary>
    Private Sub ActualizoImpuesto()
        If grilla.RowCount = 0 Then
            Exit Sub
        End If

        Dim unrow As DataGridViewRow
        Dim seleccionInicioCelda As Integer = grilla.CurrentCell.ColumnIndex

        For Each unrow In grilla.Rows
            unrow.Cells(vvar).Value = timp.Text
        Next
    End Sub

    Private Sub AplicarImpuestos_Click(sender As Object, e As EventArgs) Handles AplicarImpuestos.Click
        'Calculo el impuesto agregado.
        If Not IsNumeric(timp.Text) Then timp.Text = "0"

        Call ActualizoImpuesto()
        'Calculo el total para cada renglon.
        Call CalculoTotalGeneral()

    End Sub

    ''' <summary>
    ''' Recomputes cost and total for every row with the same formula as CalculoTotal, then the
    ''' grand total once at the end. The first row with a non-numeric input stops the loop, which
    ''' leaves later rows and the total label unchanged.
    ''' </summary>
    Private Sub CalculoTotalGeneral()

        For unRenglon = 0 To grilla.Rows.Count - 1
            If Not IsNumeric(grilla.Item(vprecio, unRenglon).Value) Then Exit Sub
            If Not IsNumeric(grilla.Item(vcant, unRenglon).Value) Then Exit Sub
            If Not IsNumeric(grilla.Item(vvar, unRenglon).Value) Then Exit Sub

            Dim unPrecio, unVariacion, unPrecioCosto, unSubTotal As Double
            ' The quantity is held as Double here, as in CalculoTotal.
            Dim unaCantidad As Double
            Dim unaOP As String

            unPrecio = grilla.Item(vprecio, unRenglon).Value
            unaCantidad = grilla.Item(vcant, unRenglon).Value
            unVariacion = grilla.Item(vvar, unRenglon).Value

            unPrecioCosto = Porcentaje(unPrecio, unVariacion)
            unSubTotal = 0
            unaOP = "Descuento"
            If unVariacion > 0 Then
                unaOP = "Incremento"

            Else
                unaOP = "Descuento"
                unVariacion = (unVariacion * -1)
            End If
            unSubTotal = unPrecioCosto * unaCantidad
            grilla.Item(vtotal, unRenglon).Value = Math.Round(unSubTotal, inicioCentral.sys_cant_dec)
            grilla.Item(vPreco, unRenglon).Value = Math.Round(unPrecioCosto, inicioCentral.sys_cant_dec)
            Call MarcoProductoMasCaro(unRenglon)
        Next
        ltotal.Text = "Total $" & SumoColumna(vtotal).ToString()
    End Sub

    Private Sub timp_KeyPress(sender As Object, e As KeyPressEventArgs) Handles timp.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","c
        End If
    End Sub

    Private Sub grilla_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grilla.CellContentClick

    End Sub

    ''' <summary>
    ''' Passes the current row's code and description with the price returned by
    ''' Recupero_PRECIO_PRODUCTO, not a value taken from the grid.
    ''' </summary>
    Private Sub EnviarAEtiquetasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnviarAEtiquetasToolStripMenuItem.Click
        If grilla.RowCount = 0 Then
            Exit Sub
        End If

        Dim AnteriorCosto As Double

        AnteriorCosto = Recupero_PRECIO_PRODUCTO(grilla.Item(0, grilla.CurrentRow.Index).Value)

        Call INSERTO_ETIQUETA_PRODUCTO(grilla.Item(0, grilla.CurrentRow.Index).Value,
                                      grilla.Item(1, grilla.CurrentRow.Index).Value, AnteriorCosto)


        MsgBox("Producto enviado", MsgBoxStyle.Information, vsistema_nombre)

    End Sub

    Private Sub EnviarAEtiquetasPorCantidadToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnviarAEtiquetasPorCantidadToolStripMenuItem.Click
        If grilla.RowCount = 0 Then
            Exit Sub
        End If

        Dim unaCantidad As Integer
        Dim cantidadVenta As New Ventas_Cant_Man

        ' The count comes from a modal quantity dialog. Afterwards the open labels screen is
        ' refreshed through its default instance.
        cantidadVenta.ShowDialog()
        unaCantidad = cantidadVenta.RetornoCantidad()
        cantidadVenta.Dispose()

        Dim AnteriorCosto As Double

        AnteriorCosto = Recupero_PRECIO_PRODUCTO(grilla.Item(0, grilla.CurrentRow.Index).Value)

        Call INSERTO_ETIQUETA_PRODUCTO_CANT(grilla.Item(0, grilla.CurrentRow.Index).Value,
                                          grilla.Item(1, grilla.CurrentRow.Index).Value, AnteriorCosto, unaCantidad)

        MsgBox("Producto enviado", MsgBoxStyle.Information, vsistema_nombre)
        Productos_GESTION_ETIQUETAS.EjecutoConsulta()
    End Sub

    ''' <summary>
    ''' Public entry point that lets another form add a product by code and attribute id. It follows
    ''' the same steps as the dialog path, but takes the price from precosto_producto instead of
    ''' Costo_Prov.
    ''' </summary>
    Public Sub Agrego_Un_Producto_A_Grilla_EXTERNO(ByVal unProdID As String, ByVal unAttID As Double)

        Dim ExisteEnGrilla As Boolean = False
        Dim unProducto As New Productos_CLASS(unProdID, vclass_login.VPS_ID, unAttID)

        For unRowgrilla = 0 To grilla.Rows.Count - 1
            If unProducto.codigo_producto = grilla.Item(0, unRowgrilla).Value And
                unProducto.codigo_attributo_producto = grilla.Item(vatt_id, unRowgrilla).Value Then
                ExisteEnGrilla = True
            End If
        Next

        If ExisteEnGrilla = False Then
            grilla.Rows.Add(1)

            grilla.Item(0, grilla.RowCount - 1).Value = unProducto.codigo_producto
            grilla.Item(1, grilla.RowCount - 1).Value = unProducto.descrip_producto
            grilla.Item(1, grilla.RowCount - 1).ToolTipText = "Stock Actual: " & unProducto.stock_actual_producto.ToString

            grilla.Item(vprecio, grilla.RowCount - 1).Value = unProducto.precosto_producto

            'IMP(INCI)
            grilla.Item(vvar, grilla.RowCount - 1).Value = IIf(IsNumeric(timp.Text), timp.Text, 0)
            grilla.Item(vcant, grilla.RowCount - 1).Value = "1"

            grilla.Item(vbulto, grilla.RowCount - 1).ToolTipText = unProducto.cantidad_bulto_producto
            If unProducto.cantidad_bulto_producto = 0 Then
                grilla.Item(vbulto, grilla.RowCount - 1).Value = False
                grilla.Item(vbulto, grilla.RowCount - 1).ReadOnly = True
            End If

            grilla.Item(vtotal, grilla.RowCount - 1).Value = unProducto.precosto_producto
            grilla.Item(vstock, grilla.RowCount - 1).Value = unProducto.stock_actual_producto
            grilla.Item(vpreant, grilla.RowCount - 1).Value = unProducto.precosto_producto
            grilla.Item(vatt_id, grilla.RowCount - 1).Value = unProducto.codigo_attributo_producto
            grilla.Item(vPreco, grilla.RowCount - 1).Value = Porcentaje(unProducto.precosto_producto, grilla.Item(vvar, grilla.RowCount - 1).Value)

            ltotal.Text = "Total $" & SumoColumna(vtotal).ToString()
            lcant.Text = "Cantidad en Seleccion: " & grilla.Rows.Count.ToString

            Call MarcoProductoMasCaro(grilla.RowCount - 1)
        End If


    End Sub

    Private Sub tneto21_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tneto21.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","c
        End If
    End Sub

    Private Sub tiva21_TextChanged(sender As Object, e As EventArgs) Handles tiva21.TextChanged
        If IsNumeric(tiva21.Text) Then
            ' Derives the net amount taxed at 21% from the VAT typed, rounded to 2 decimals: 210
            ' gives 1000. Non-numeric text gives "0".
            tneto21.Text = Math.Round((tiva21.Text / 0.21), 2)
        Else
            tneto21.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Looks up an existing purchase by supplier, invoice number and type, with all three passed as
    ''' positional parameters. It returns the stored invoice number, or Nothing when there is no
    ''' match.
    ''' </summary>
    Private Function ExisteCompraEnSistema(unNroFact As String, unProvID As Double, fact_tipo As String) As String
        Dim encompra As String = ""
        Dim Cmd As New OdbcCommand("SELECT compra_fact FROM compras WHERE prov_id=? AND compra_fact=? AND  fact_tipo=? ", CONN)
        Cmd.Parameters.Add("prov_id", CStr(unProvID))
        Cmd.Parameters.Add("compra_fact", unNroFact)
        Cmd.Parameters.Add("fact_tipo", fact_tipo)

        encompra = Cmd.ExecuteScalar()

        Return encompra
    End Function

    Private Sub cfpago_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cfpago.SelectedIndexChanged
        CalculoDatosCuentaCorriente()
    End Sub

    ''' <summary>
    ''' A non-numeric total becomes "0", and a non-numeric paid amount becomes the full total, which
    ''' leaves a balance of 0. Each of these assignments re-enters through the TextChanged handlers;
    ''' the nested call finds numeric text and ends. Example: total 1000 and paid 250 give "A Cuenta
    ''' Corriente $750".
    ''' </summary>
    Private Sub CalculoDatosCuentaCorriente()
        If Not IsNumeric(ttot.Text) Then
            ttot.Text = "0"
        End If

        If Not IsNumeric(tpag.Text) Then
            tpag.Text = ttot.Text
        End If

        If cfpago.Text = "CUENTA CORRIENTE" Then
            tpag.Visible = True
            lpag.Visible = True
            lctacte.Visible = True
            vctacte = (ttot.Text - tpag.Text)
            lctacte.Text = "A Cuenta Corriente $" & Math.Round(vctacte, 2).ToString
        Else
            tpag.Visible = False
            lpag.Visible = False
            lctacte.Visible = False
            ' Other payment forms hide the paid field, and the 0 balance means no account rows are
            ' written at save.
            vctacte = 0
        End If
    End Sub

    Private Sub ttot_TextChanged(sender As Object, e As EventArgs) Handles ttot.TextChanged
        ' Keeping the balance current on every keystroke lets the save check read vctacte
        ' directly.
        CalculoDatosCuentaCorriente()
    End Sub

    Private Sub tpag_TextChanged(sender As Object, e As EventArgs) Handles tpag.TextChanged
        CalculoDatosCuentaCorriente()
    End Sub

    Private Sub ctipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ctipo.SelectedIndexChanged


        ' Credit and debit note types cannot carry a payment now: the paid amount is forced to 0,
        ' so the full total goes to the account.
        If ctipo.Text = "NCA" Or ctipo.Text = "NCB" Or ctipo.Text = "NCR" Or ctipo.Text = "NDA" Or ctipo.Text = "NDB" Then
            tpag.Enabled = False
            tpag.Text = "0"
        Else
            tpag.Enabled = True
        End If
    End Sub

    Private Sub AbrirProductoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AbrirProductoToolStripMenuItem.Click
        If grilla.RowCount = 0 Then
            Exit Sub
        End If
        AbroProducto()
    End Sub

    ''' <summary>
    ''' Opens the product editor without blocking this form and loads the current row's product into
    ''' it.
    ''' </summary>
    Private Sub AbroProducto()
        Dim entidadProductos As New Productos_ABM

        entidadProductos.Show()
        entidadProductos.RecuperoDatosProducto(grilla.Item(0, grilla.CurrentRow.Index).Value, vclass_login.VPS_ID)
        entidadProductos.Focus()
    End Sub

    Private Sub bEnvioGrillaEtiquetas_Click(sender As Object, e As EventArgs) Handles bEnvioGrillaEtiquetas.Click
        If grilla.RowCount = 0 Then
            Exit Sub
        End If

        ' Every row is sent with its stored price and with the row quantity as the label count.
        For fila = 0 To grilla.RowCount - 1
            Dim unPrecio As Double = Recupero_PRECIO_PRODUCTO(grilla.Item(0, fila).Value)
            Call INSERTO_ETIQUETA_PRODUCTO_CANT(grilla.Item(0, fila).Value, grilla.Item(1, fila).Value,
                                                unPrecio, grilla.Item(vcant, fila).Value)
        Next fila
        MsgBox("Los productos de la grilla fueron enviados", MsgBoxStyle.Information, vsistema_nombre)
    End Sub
End Class
