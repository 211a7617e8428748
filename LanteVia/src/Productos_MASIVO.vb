' Runs a bulk-edit screen for products. Chosen products are copied into the staging table
' productos_temp_masivo and shown in the grid with one extra column for the field picked in
' ccampo. Load empties the staging table, fills the lookup combos and runs the query; adding or
' removing products changes staging rows and then requeries. Changing ccampo requeries through
' CampoSeleccionado, which builds the extra column and also shows the matching editor control.
' Aplicar only rewrites grid column 2; Guardar asks for a password and then updates productos row
' by row from column 2 inside one transaction, so productos is untouched until then.
Imports System.Data.Odbc
Imports System.Data.OleDb

Public Class Productos_MASIVO
    Dim bindingSource1 As New BindingSource
    Dim AdaptadorDeDatos As New SqlClient.SqlDataAdapter

    ''' <summary>
    ''' ANSI declaration of the Windows API call that sets the default printer by name and returns
    ''' whether it succeeded.
    ''' </summary>
    Public Declare Function SetDefaultPrinter Lib "winspool.drv" Alias "SetDefaultPrinterA" (ByVal pszPrinter As String) As Boolean

    Private Sub Productos_MASIVO_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call ALERTAS_TEXTO_BOTON(inicioCentral.menuAlerta)
    End Sub

    Private Sub Productos_LIST_BARRAS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Swaps an apostrophe for an acute accent so the typed character cannot close a quoted SQL
        ' string.
        If e.KeyChar = "'" Then
            e.KeyChar = "´"
        End If
    End Sub

    Private Sub Logs_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim DatoPersonalizacion As String

        DatoPersonalizacion = ""

        ' Picks the header logo from DatoPersonalizacion; any value not listed falls back to the
        ' standard logo.
        If DatoPersonalizacion = "SELVIVO" Then
            '---CARGO LOGO SELVIVO
            PictureBox1.Image = My.Resources.logo_rentero
            '------
        ElseIf DatoPersonalizacion = "VALVITO" Then
            PictureBox1.Image = My.Resources.logo_renvavik5
            '------
        ElseIf DatoPersonalizacion = "GESTION" Then
            PictureBox1.Image = My.Resources.logo_gestion
            '------
        ElseIf DatoPersonalizacion = "LANRERIX" Then
            PictureBox1.Image = My.Resources.logo_lanrerix2
            '------
        ElseIf DatoPersonalizacion = "DALRITOR" Then
            PictureBox1.Image = My.Resources.logo_dalritor_300x100
            '------
        Else
            '---CARGO LOGO estandar
            PictureBox1.Image = My.Resources.logo_mini_scc
            '------
        End If

        Label1.Text = "Desde aqui podra efectuar modificaciones masivas sobre los productos. PRECAUCION: puede efectuar alteraciones irreversibles sobre los productos. Primero seleccione los productos y luego presione el boton Guardar" & vbCrLf & _
         "1º Seleccione los productos que desea agregar." & vbCrLf & _
         "2º Una vez en la grilla, seleccione el campo que desea modificar e ingrese un nuevo valor y presione Aplicar" & vbCrLf & _
         "3º Para Aplicar los cambios definitivamente presione el boton GUARDAR"

        ' Empties the whole staging table before the combos are filled. The DELETE has no WHERE
        ' and no vps_id filter, so products left from an earlier use of the screen are not carried
        ' into this one.
        Call EliminarDAtosTemporales()
        '-----------------------------------------------------------
        Call LlenoCombo_MONEDAS(cmoneda)
        Call LlenoCombo_IVA(civa)
        Call LlenoCombo_UNIDADES(cunid)
        Call LlenoCombo_PROVEEDORES_SELECCIONE(cprov)
        Call EjecutoConsulta()


    End Sub
    Sub EjecutoConsulta()
        Try


            ' CampoSeleccionado always adds exactly one third column, so column 2 exists for
            ' TamanioColumnas, Aplicar and Guardar. For "Stock Critico" the text is "SELECT
            ' prod_id as Codigo, prod_descrip as Producto  ,prod_stock_cri as StockCritico  FROM
            ' productos_temp_masivo".
            Dim Str As String = "SELECT prod_id as Codigo, prod_descrip as Producto " & Me.CampoSeleccionado() & " FROM productos_temp_masivo"
            '------------------------------------
            Dim da As New System.Data.Odbc.OdbcDataAdapter(Str, CONN_STRING)
            ' Only the three subquery fields (Oferta, Envio Web, Usar Rentabilidad) put a "?" in
            ' the query, and each puts exactly one, so a single vps_id parameter is enough.
            If Str.Contains("?") Then da.SelectCommand.Parameters.AddWithValue("vps_id", vclass_login.VPS_ID)
            Dim dt As New DataTable()
            da.Fill(dt)
            grilla.DataSource = dt
            '------------------------------------
            Call TamanioColumnas()


            ' The count is read from the grid after binding, so it reflects what the query
            ' returned.
            lcant.Text = "Cantidad en Seleccion: " & grilla.Rows.Count.ToString

        Catch ex As System.Exception
            System.Windows.Forms.MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)

        End Try

    End Sub
    Private Sub TamanioColumnas()
        grilla.Columns(0).Width = 150
        grilla.Columns(1).Width = 400
        ' Column 2 is the editable field column. The 5-pixel width in Case Else nearly hides the
        ' blank Seleccione placeholder that CampoSeleccionado adds when no field is chosen.
        Select Case ccampo.Text

            Case "Stock Critico"
                grilla.Columns(2).Width = 100
            Case "Stock Pedido"
                grilla.Columns(2).Width = 100
            Case "Precio Costo"
                grilla.Columns(2).Width = 100
            Case "Reemplazar en Nombre del Articulo"
                grilla.Columns(2).Width = 400
            Case "Alerta Visible"
                grilla.Columns(2).Width = 100
            Case "Moneda"
                grilla.Columns(2).Width = 100
            Case "IVA"
                grilla.Columns(2).Width = 100
            Case "Proveedor"
                grilla.Columns(2).Width = 100
            Case "Unidades"
                grilla.Columns(2).Width = 100
            Case "Producto en Oferta"
                grilla.Columns(2).Width = 100
            Case "Envio Web"
                grilla.Columns(2).Width = 100
            Case "Usar Rentabilidad"
                grilla.Columns(2).Width = 100
            Case Else
                grilla.Columns(2).Width = 5
        End Select
    End Sub
    Private Sub tbus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Esc closes the form; Enter is replaced by a Tab keystroke so focus moves to the next
        ' control.
        If e.KeyChar = Chr(27) Then
            e.Handled = True
            Me.Close()
        End If
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
    Private Sub grilla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grilla.KeyDown
        If grilla.RowCount = 0 Then
            Exit Sub
        End If
        '--------------------------
        If e.KeyCode = Keys.Enter Then
            Call AbroProducto()
            ' Suppressing the key stops the grid from also moving to the next row on Enter.
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub AbroProducto()
        If grilla.RowCount = 0 Then
            Exit Sub
        End If


        Dim M As New Productos_ABM
        M.Show()
        ' Column 0 is Codigo (prod_id), and the product is loaded for the logged-in VPS.
        M.RecuperoDatosProducto(grilla.Item(0, grilla.CurrentRow.Index).Value(), vclass_login.VPS_ID)
        M.Focus()

    End Sub
    Private Sub grilla_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grilla.KeyPress
        If e.KeyChar = Chr(27) Then
            e.Handled = True
            Me.Close()
        End If

    End Sub
    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub menuNuevo_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

        '-----agrego producto---------
        Dim canvas As New Productos_ABM()
        canvas.Show()
        canvas.Focus()

    End Sub

    Private Sub menuRequerir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call EjecutoConsulta()
    End Sub

    Private Sub MenuBUSCAR_PRODUCTOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAgregarProductos.Click
        ' Any error below jumps to L0 and shows its description; the Exit Sub before the label
        ' keeps the message from showing on success.
        On Error GoTo L0

        Dim P As New Productos_MULTISELECT
        Dim productos As String
        Dim SQL As String
        Dim cmd As OdbcCommand


        productos = ""
        SQL = ""
        cmd = New OdbcCommand

        '----Cargo los productos a la grilla
        P.ShowDialog()
        ' The selection text is read before the dialog is disposed.
        productos = P.RetornoProducto_MASIVO
        P.Dispose()
        '-----

        If P.vseleccion = False Then Exit Sub

        ' The text returned by the dialog is appended right after the column list, so it must
        ' supply values for these 33 columns in this order.
        SQL = "INSERT INTO productos_temp_masivo (prod_id, prod_descrip, prod_prelis, prod_precos, iva_id, prod_pre1, prod_pre2, prod_pre3, prod_pre4, prod_rent1, prod_rent2, prod_rent3, prod_rent4, prod_stock_cri, prod_stock_ped, rubro_id, marca_id, prod_cod_alternativo, prod_ubicacion, prod_cod_bulto, prod_cant_bulto, prod_habilitado, prod_observaciones, prod_alerta, prod_precio_manual, talle_id, color_id, subrubro_id, subrubro3_id, mon_id,prod_alerta_on,prov_id, unidad_id) " & productos
        cmd.CommandText = SQL
        cmd.Connection = CONN
        cmd.ExecuteNonQuery()

        Call EjecutoConsulta()


        Exit Sub
L0:
        MsgBox("Se produjo el siguiente error: " & Err.Description, MsgBoxStyle.Critical, vsistema_nombre)
    End Sub
    Private Sub EliminarDAtosTemporales()
        Dim SQL As String
        Dim cmd As OdbcCommand

        SQL = ""
        cmd = New OdbcCommand

        SQL = "DELETE FROM productos_temp_masivo  "

        cmd.CommandText = SQL
        cmd.Connection = CONN
        cmd.ExecuteNonQuery()


        Call EjecutoConsulta()

    End Sub

    Private Sub MenuContextualImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuContextualEliminar.Click
        Dim SQL As String
        Dim cmd As OdbcCommand

        SQL = ""
        cmd = New OdbcCommand

        If grilla.RowCount = 0 Then
            Exit Sub
        End If

        ' LIMIT 1 removes a single staging row, so a product added twice loses only one copy.
        SQL = "DELETE FROM productos_temp_masivo WHERE prod_id = ? LIMIT 1 "


        cmd.CommandText = SQL
        cmd.Parameters.Add("prod_id", grilla.Item(0, grilla.CurrentRow.Index).Value())
        cmd.Connection = CONN
        cmd.ExecuteNonQuery()

        Call EjecutoConsulta()
    End Sub

    Private Sub AbrirProductoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirProductoToolStripMenuItem.Click
        If grilla.RowCount = 0 Then
            Exit Sub
        End If

        Call AbroProducto()
    End Sub

    Private Sub mrefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EjecutoConsulta()
    End Sub

    Private Sub ctip_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccampo.SelectedIndexChanged

        Call EjecutoConsulta()

    End Sub
    Private Function CampoSeleccionado() As String

        ' Every editor control is hidden first, and then the chosen case shows only the one it
        ' needs. tval is set visible and then hidden again here, so it ends up hidden unless a
        ' case turns it back on.
        lcad.Visible = False
        tcad.Visible = False
        calerta.Visible = False
        cunid.Visible = False
        tval.Visible = True
        cmoneda.Visible = False
        civa.Visible = False
        calerta.Visible = False
        tval.Visible = False
        cprov.Visible = False

        Select Case ccampo.Text

            Case "Stock Critico"
                tval.Visible = True
                Return " ,prod_stock_cri as StockCritico "
            Case "Stock Pedido"
                tval.Visible = True
                Return " ,prod_stock_ped as StockPedido "
            Case "Precio Costo"
                tval.Visible = True
                Return " ,prod_precos as PrecioCosto "
            Case "Reemplazar en Nombre del Articulo"
                lcad.Visible = True
                tcad.Visible = True
                tval.Visible = True
                Return " ,prod_descrip as Descripcion "
            Case "Alerta Visible"
                ' Yes/no style fields use calerta, which is preset to "SI".
                calerta.Visible = True
                calerta.Text = "SI"
                Return " , prod_alerta_on as AlertaVisible"
            Case "Moneda"
                cmoneda.Visible = True
                Return " , mon_id as Moneda"
            Case "IVA"
                civa.Visible = True
                Return " , iva_id as IVA"
            Case "Proveedor"
                cprov.Visible = True
                Return " , prov_id as Proveedor"
            Case "Unidades"
                cunid.Visible = True
                Return " , unidad_id as Unidad"
            Case "Producto en Oferta"
                ' productos_temp_masivo does not carry these three fields (its usar_rentabilidad is
                ' never filled), so they are read from productos, as Guardar writes them there.
                calerta.Visible = True
                calerta.Text = "SI"
                Return " , (SELECT p.prod_oferta FROM productos p WHERE p.prod_id = productos_temp_masivo.prod_id AND p.vps_id = ?) as ProductoOferta"
            Case "Envio Web"
                calerta.Visible = True
                calerta.Text = "SI"
                Return " , (SELECT p.envio_web FROM productos p WHERE p.prod_id = productos_temp_masivo.prod_id AND p.vps_id = ?) as envio_web"
            Case "Usar Rentabilidad"
                calerta.Visible = True
                calerta.Text = "SI"
                Return " , (SELECT p.usar_rentabilidad FROM productos p WHERE p.prod_id = productos_temp_masivo.prod_id AND p.vps_id = ?) as usar_rentabilidad"
            Case Else
                Return ",' ' as Seleccione "
        End Select
    End Function
    ''' <summary>
    ''' Maps the same ccampo captions to the productos column that Guardar updates. A new field
    ''' needs matching cases here, in CampoSeleccionado, TamanioColumnas and Aplicar.
    ''' </summary>
    Private Function DevuelvoCampoModificar() As String

        Select Case ccampo.Text

            Case "Stock Critico"
                Return "prod_stock_cri"
            Case "Stock Pedido"
                Return "prod_stock_ped"
            Case "Precio Costo"
                Return "prod_precos"
            Case "Reemplazar en Nombre del Articulo"
                Return "prod_descrip"
            Case "Alerta Visible"
                Return "prod_alerta_on"
            Case "Moneda"
                Return "mon_id"
            Case "IVA"
                Return "iva_id"
            Case "Proveedor"
                Return "prov_id"
            Case "Unidades"
                Return "unidad_id"
            Case "Producto en Oferta"
                Return "prod_oferta"
            Case "Envio Web"
                Return "envio_web"
            Case "Usar Rentabilidad"
                Return "usar_rentabilidad"
            Case Else
                Return ",' ' as Seleccione "
        End Select
    End Function

    Private Sub bAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAplicar.Click

        ' Only the three numeric fields are validated; the combo fields supply ids through
        ' SelectedValue, and calerta supplies its text.
        If (ccampo.Text = "Stock Critico" Or ccampo.Text = "Stock Pedido" Or ccampo.Text = "Precio Costo") And Not IsNumeric(tval.Text) Then
            MsgBox("Error, el campo debe ser numerico.")
            Exit Sub
        End If

        '----Recorro grilla
        For i = 0 To grilla.Rows.Count - 1
            Select Case ccampo.Text

                Case "Reemplazar en Nombre del Articulo"
                    ' Plain substring replacement. With tcad "3/8" and tval "1/2", "TORNILLO 3/8"
                    ' becomes "TORNILLO 1/2", and every occurrence in the name is replaced.
                    grilla.Item(2, i).Value = Replace(grilla.Item(2, i).Value, tcad.Text, tval.Text)
                Case "Alerta Visible"
                    grilla.Item(2, i).Value = calerta.Text
                Case "Moneda"
                    grilla.Item(2, i).Value = cmoneda.SelectedValue.ToString
                Case "IVA"
                    grilla.Item(2, i).Value = civa.SelectedValue.ToString
                Case "Proveedor"
                    grilla.Item(2, i).Value = cprov.SelectedValue.ToString
                Case "Unidades"
                    grilla.Item(2, i).Value = cunid.SelectedValue.ToString
                Case "Producto en Oferta"
                    grilla.Item(2, i).Value = calerta.Text
                Case "Envio Web"
                    grilla.Item(2, i).Value = calerta.Text
                Case "Usar Rentabilidad"
                    grilla.Item(2, i).Value = calerta.Text

                Case "Precio Costo"
                    grilla.Item(2, i).Value = tval.Text
                Case "Stock Critico"
                    grilla.Item(2, i).Value = tval.Text
                Case "Stock Pedido"
                    grilla.Item(2, i).Value = tval.Text
                Case Else
                    grilla.Item(2, i).Value = calerta.Text
            End Select

        Next
    End Sub

    Private Sub tval_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tval.KeyPress
        ' The decimal point becomes a comma, so typing "12.5" leaves "12,5"; Guardar later passes
        ' the value through Convertir before the update.
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If

        If e.KeyChar = "'" Then
            e.KeyChar = "´"
        End If
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        ' EliminarDAtosTemporales also requeries. Clearing DataSource afterwards leaves the grid
        ' with no rows, so Aplicar has nothing to loop over and Guardar exits early.
        Call EliminarDAtosTemporales()
        grilla.DataSource = Nothing
    End Sub

    Private Sub MenuGuarda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuGuarda.Click
        Dim cmd As New OdbcCommand
        Dim transaccion As OdbcTransaction
        Dim sql, msg, Campo, id_producto As String
        Dim i As Integer
        sql = ""
        msg = ""
        ' An empty grid exits before the password prompt, so no transaction is opened.
        If grilla.Rows.Count = 0 Then
            Exit Sub
        End If

        '-----

        '------
        Campo = DevuelvoCampoModificar()
        '----Confirmacion por clave
        Dim d As New Password_CONF
        d.ShowDialog()
        ' The password is checked before BeginTransaction, so a wrong password leaves no
        ' transaction open.
        If Not d.ConfirmacionCorrecta Then
            d.Dispose()
            MessageBox.Show("La clave ingresada es incorrecta, Ud. no posee permisos", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If
        d.Dispose()
        '------
        cmd.Connection = CONN
        transaccion = CONN.BeginTransaction()

        Try
            cmd.Connection = CONN
            cmd.Transaction = transaccion
            Cursor = Cursors.WaitCursor

            '----Recorro grilla
            For i = 0 To grilla.Rows.Count - 1
                ' Campo is concatenated into the statement, while the value, prod_id and vps_id
                ' are bound as parameters. The update is limited to the logged-in VPS.
                sql = "UPDATE productos SET " & " " & Campo & "  = ?  " & _
                " WHERE prod_id = ? AND vps_id  = ? "
                cmd.CommandText = sql
                ' Parameters are cleared on each pass because the same command object is reused
                ' for every row.
                cmd.Parameters.Clear()
                ' Column 2 holds the value set by Aplicar, or the value loaded from the database
                ' if Aplicar was not used. Convertir makes decimal commas points, so a product name
                ' goes as it is (its commas are text).
                cmd.Parameters.AddWithValue("valor", IIf(Campo = "prod_descrip", grilla.Item(2, i).Value, Convertir(grilla.Item(2, i).Value)))
                cmd.Parameters.AddWithValue("prod_id", grilla.Item(0, i).Value)
                cmd.Parameters.AddWithValue("vps_id", vclass_login.VPS_ID)
                cmd.ExecuteNonQuery()
                id_producto = grilla.Item(0, i).Value
                ' The logged value is tval.Text whatever the field, so for combo or calerta fields
                ' it does not show the value written.
                msg = "Gestion Datos Masivos. | Campo" & ccampo.Text & " Valor: " & tval.Text & " | VPS: " & vclass_login.VPS_ID
                ' The open transaction is handed to the per-row log call together with the UPDATE
                ' text.
                Call CargoEventoLogQuery("Gestion Datos Masivos", msg, sql, transaccion)

            Next
            Cursor = Cursors.Default
            '-----Commit
            transaccion.Commit()
            '-------

            MsgBox("La operación fue realizada correctamente", MsgBoxStyle.Information, vsistema_nombre)
            msg = "Se efectuo modificacion masiva sobre " & ccampo.Text
            ' After the commit, a single summary entry records the field that was changed in bulk.
            Call CargoEventoLog("Gestion Datos Masivos", msg)
            '----------
        Catch ex As Exception
            Cursor = Cursors.Default
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            '------
            Try
                ' The rollback is wrapped in its own Try so that a failing rollback does not raise
                ' a second error over the one already shown.
                transaccion.Rollback()
            Catch
            End Try
            '-----
        End Try


    End Sub
End Class
