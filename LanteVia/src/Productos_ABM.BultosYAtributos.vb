' Maintains the packs, sub-products and attributes tied to the product whose code is in tcod, plus
' code-change, auto-code and web-publish actions on the product form. Each edit builds an ODBC
' command on the shared CONN: product and row keys go in as positional "?" parameters, while the
' VPS_ID of vclass_login is concatenated straight into the SQL. The change is written to the event
' log, and the matching grid is reloaded through a separate adapter on CONN_STRING. Each reload
' ends by resetting its entry fields, so the form always returns to "new" mode after a save or
' delete. The flags vEditBulto and vEditAtt_ID carry the new-or-edit state from the grid selection
' buttons to the save routines.
Imports System.Data.Odbc
Imports System.Windows.Forms


Partial Public Class Productos_ABM
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Removes the selected sub-product row without asking for confirmation. It only runs when the
    ''' form is in edit mode (vedicion) and the grid has rows.
    ''' </summary>
    Private Sub MenuELIMINAR_SUBPROD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        If Not vedicion Then Exit Sub
        If grilla_subprod.Rows.Count = 0 Then Exit Sub
        Dim vSQL As String = " DELETE FROM  productos_subprod  " & _
                     "WHERE prod_id = ? " & _
                     "AND subprod_id= ? " & _
                     "AND vps_id= " & vclass_login.VPS_ID & " "
        Dim vComandoDel As New OdbcCommand(vSQL, CONN)
        vComandoDel.Parameters.Add(New OdbcParameter("@prod_id", Me.tcod.Text))
        ' Column 1 of grilla_subprod holds the sub-product id. The ODBC provider binds "?"
        ' placeholders by position, so this parameter must stay second, matching the SQL order.
        vComandoDel.Parameters.Add(New OdbcParameter("@subprod_id", Convert.ToString(Me.grilla_subprod.Item(1, Me.grilla_subprod.CurrentRow.Index).Value)))
        EjecutoComandoTransaccion(vComandoDel)
        ' The log detail is read from the grid's current row before ACTUALIZO_GRILLA_SUBPRODUCTOS
        ' reloads it. Moving the refresh above this line would log a different row, or fail on an
        ' empty grid.
        CargoEventoLogQuery("Eliminacion de SubProducto", "Prod ID:" & Me.tcod.Text & " | SubProdID: " & Me.grilla_subprod.Item(1, Me.grilla_subprod.CurrentRow.Index).Value + " | Descripcion: " & Me.grilla_subprod.Item(2, Me.grilla_subprod.CurrentRow.Index).Value.ToString + " | Cant: " & Me.grilla_subprod.Item(3, Me.grilla_subprod.CurrentRow.Index).Value.ToString + " | Precio: " & Me.grilla_subprod.Item(4, Me.grilla_subprod.CurrentRow.Index).Value.ToString + " | VPS:" & vclass_login.VPS_ID.ToString, vSQL)
        ACTUALIZO_GRILLA_SUBPRODUCTOS()

        ' With automatic cost management, removing a component changes the product cost. The cost
        ' is recomputed from the remaining sub-products and the whole product is saved again.
        If cgestioncosto.Text = "AUTOMATICO" Then
            tcostoProv.Text = Recupero_Costo_Automatico_SubProducto(Me.tcod.Text)
            Guardar()
        End If
    End Sub

    ''' <summary>
    ''' Runs a single command inside its own transaction on the shared CONN. It commits and returns
    ''' True on success. On any exception it rolls back, shows the message and returns False, so
    ''' callers never see the exception.
    ''' </summary>
    Private Function EjecutoComandoTransaccion(ByVal vComando As OdbcCommand) As Boolean
        Dim objTrans As OdbcTransaction = CONN.BeginTransaction
        Try
            vComando.Connection = CONN
            vComando.Transaction = objTrans
            vComando.ExecuteNonQuery()
            objTrans.Commit()
            Return True
        Catch ex As Exception
            objTrans.Rollback()
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Adds up one column of the sub-product grid, converting each cell with Val, and rounds to
    ''' inicioCentral.sys_cant_dec decimals. An empty grid leaves through Exit Function, which
    ''' returns the Double default 0. With 2 decimals, 10.456 + 2.1 = 12.556 becomes 12.56.
    ''' </summary>
    Private Function SumoColumna(ByVal unaCol As Integer) As Double
        Dim uTotal As Double
        If Me.grilla_subprod.RowCount = 0 Then Exit Function
        For Each fRow As DataGridViewRow In Me.grilla_subprod.Rows
            uTotal = uTotal + Val(fRow.Cells(unaCol).Value)
        Next
        Return Math.Round(uTotal, inicioCentral.sys_cant_dec)
    End Function

    ''' <summary>
    ''' Same as SumoColumna, but each row contributes value times quantity, taken from the two given
    ''' columns. For example, rows (2.5 × 4) and (1 × 3) give 13.
    ''' </summary>
    Private Function SumoColumna_x_cant(ByVal unaCol As Integer, ByVal unaColCant As Integer) As Double
        Dim uTotal As Double
        If Me.grilla_subprod.RowCount = 0 Then Exit Function
        For Each fRow As DataGridViewRow In Me.grilla_subprod.Rows
            uTotal = uTotal + Val(fRow.Cells(unaCol).Value * fRow.Cells(unaColCant).Value)
        Next
        Return Math.Round(uTotal, inicioCentral.sys_cant_dec)
    End Function

    Private Sub bEnviarPrecio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bEnviarPrecio.Click
        If grilla_subprod.RowCount = 0 Then Exit Sub
        ' Copies the rounded total of sub-product column 5 into the first price box.
        Me.tpre1.Text = SumoColumna(5)
    End Sub

    Private Sub CambiarCodigoAProductoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CambiarCodigoAProductoToolStripMenuItem.Click

        ' Loads the code-change dialog through its default instance before showing it modally. The
        ' dialog hands the result back in its own tcod box.
        PRODUCTOS_CAMBIO_CODIGO.vCodigoOriginal = Me.tcod.Text
        PRODUCTOS_CAMBIO_CODIGO.lProdDesc.Text = Me.tdes.Text
        PRODUCTOS_CAMBIO_CODIGO.tcod.Text = Me.tcod.Text
        PRODUCTOS_CAMBIO_CODIGO.ShowDialog()
        ' An empty code after the dialog closes leaves the current code unchanged. Dispose
        ' discards the default instance, so the next use starts from a fresh form.
        If PRODUCTOS_CAMBIO_CODIGO.tcod.Text <> "" Then
            Me.tcod.Text = PRODUCTOS_CAMBIO_CODIGO.tcod.Text
        End If
        PRODUCTOS_CAMBIO_CODIGO.Dispose()
    End Sub


    Private Sub tc_cod_bul_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tc_cod_bul.KeyPress
        ' A typed period is replaced with a comma, so decimal input always uses the comma form
        ' that the numeric checks and Convertir then receive.
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub

    Private Sub bGuardoBulto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bGuardoBulto.Click
        Dim vComando As OdbcCommand
        Dim vSQL As String = ""
        Dim vLog As String = ""
        Dim vDetalle As String = ""

        ' Checks run in a fixed order, and the first failure stops the save. Code, description and
        ' then the three numeric fields (quantity, price, profitability) must all be filled before
        ' any database access.
        If Me.tcod.Text = "" Then
            MsgBox("Seleccione un producto.", MsgBoxStyle.Critical, "ATENCION")
            tcod.Focus()
            Exit Sub
        End If

        If Me.tc_cod_bul.Text = "" Then
            MsgBox("Seleccione un Codigo para el bulto.", MsgBoxStyle.Critical, "ATENCION")
            tcod.Focus()
            Exit Sub
        End If

        If Me.tc_descrip.Text = "" Then
            MsgBox("Seleccione una descripcion para el bulto.", MsgBoxStyle.Critical, "ATENCION")
            tcod.Focus()
            Exit Sub
        End If

        If Not IsNumeric(Me.tc_canbul.Text) Then
            MsgBox("Error, no ha ingresado una cantidad", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        If Not IsNumeric(Me.tc_prebul.Text) Then
            MsgBox("Error, no ha ingresado un precio", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        If Not IsNumeric(tc_rent.Text) Then
            MsgBox("Error, la rentabilidad es incorrecta", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        '/// ============  Verifico que el producto o bulto no exista ======== //
        If Existencia_Bulto_Codigo() <> "" And vEditBulto = False Then
            MsgBox("Error, el codigo que desea utilizar ya existe", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        Try
            ' vEditBulto picks the mode. False (set by NuevoBulto) inserts a new row, and True
            ' (set by bModificarBulto) updates the row keyed by the pack code and product code.
            ' Parameters are added in the exact order of the "?" marks in each statement.
            If vEditBulto = False Then
                vSQL = "INSERT INTO productos_bulto (prod_id, prod_bulto_id,prod_descr, prod_cantbul, prod_pre, prod_rent,vps_id)  " & _
                    "VALUES (?,?,?,?,?,?, " & vclass_login.VPS_ID & ") "
                vComando = New OdbcCommand(vSQL, CONN)
                vComando.Parameters.Add(New OdbcParameter("@prod_id", Me.tcod.Text))
                vComando.Parameters.Add(New OdbcParameter("@prod_bulto_id", Me.tc_cod_bul.Text))
                vComando.Parameters.Add(New OdbcParameter("@prod_descr", Me.tc_descrip.Text))
                vComando.Parameters.Add(New OdbcParameter("@prod_cantbul", Convertir(Me.tc_canbul.Text)))
                vComando.Parameters.Add(New OdbcParameter("@prod_pre", Convertir(Me.tc_prebul.Text)))
                vComando.Parameters.Add(New OdbcParameter("@prod_rent", Convertir(tc_rent.Text)))
                vDetalle = "Alta de Producto por Bulto. ProdCodigo: " & Me.tcod.Text & " | BultoCod: " & Me.tc_cod_bul.Text + " | Descripcion: " & Me.tc_descrip.Text + " | Cant: " & Me.tc_canbul.Text + " | Precio: " & Me.tc_prebul.Text.ToString
                vLog = "Alta de Producto por Bulto"
            Else
                vSQL = "UPDATE productos_bulto SET  " & _
                        "prod_descr=?, " & _
                        "prod_cantbul=?, " & _
                        "prod_pre=? ," & _
                        "prod_rent =?  " & _
                        "WHERE prod_bulto_id = ? and prod_id = ? " & _
                        "AND vps_id =" & vclass_login.VPS_ID & " "
                vComando = New OdbcCommand(vSQL, CONN)
                vComando.Parameters.Add(New OdbcParameter("@prod_descr", Me.tc_descrip.Text))
                vComando.Parameters.Add(New OdbcParameter("@prod_cantbul", Convertir(Me.tc_canbul.Text)))
                vComando.Parameters.Add(New OdbcParameter("@prod_pre", Convertir(Me.tc_prebul.Text)))
                vComando.Parameters.Add(New OdbcParameter("@prod_rent", Convertir(tc_rent.Text)))
                vComando.Parameters.Add(New OdbcParameter("@prod_bulto_id", Me.tc_cod_bul.Text))
                vComando.Parameters.Add(New OdbcParameter("@prod_id", Me.tcod.Text))
                vDetalle = "Modificacion de Producto por Bulto. ProdCodigo: " & Me.tcod.Text & " | BultoCod: " & Me.tc_cod_bul.Text + " | Descripcion: " & Me.tc_descrip.Text + " | Cant: " & Me.tc_canbul.Text + " | Precio: " & Me.tc_prebul.Text.ToString + " | VPS: " & vclass_login.VPS_ID.ToString
                vLog = "Modificacion de Producto por Bulto"
            End If

            ' This command runs directly on CONN, outside EjecutoComandoTransaccion. Any database
            ' error lands in the Catch below, and then neither the log entry nor the grid refresh
            ' happens.
            vComando.ExecuteNonQuery()
            CargoEventoLogQuery(vLog, vDetalle, vSQL)
            ACTUALIZO_GRILLA_BULTOS()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
    ''' <summary>
    ''' Returns the prod_id of the first row where the candidate pack code equals either a product
    ''' code or an existing pack code. The same text is bound to both placeholders, so one value
    ''' blocks clashes in both namespaces. Nothing means the code is unused.
    ''' </summary>
    Private Function Existencia_Bulto_Codigo() As String
        Dim vResult As String
        Dim vComando As OdbcCommand
        vComando = New OdbcCommand("select p.prod_id " & _
                                    " from productos p LEFT JOIN productos_bulto b ON p.prod_id = b.prod_id and p.vps_id = b.vps_id" & _
                                    " where p.prod_id=? or b.prod_bulto_id = ? ", CONN)
        vComando.Parameters.Add(New OdbcParameter("@prod_id", Me.tc_cod_bul.Text))
        vComando.Parameters.Add(New OdbcParameter("@prod_bulto_id", Me.tc_cod_bul.Text))
        vResult = vComando.ExecuteScalar
        Return vResult
    End Function

    Private Sub ACTUALIZO_GRILLA_BULTOS()
        Try
            ' The column order of this SELECT fixes the grid indexes used elsewhere: 0 pack code,
            ' 1 prod_id (hidden), 2 description, 3 quantity, 4 price, 5 profitability.
            ' bModificarBulto and bEliminaBulto read cells by these numbers.
            Dim vSQL As String = "SELECT prod_bulto_id as CodBulto, prod_id , prod_descr as Descripcion, prod_cantbul as CantBulto, prod_pre as Precio" & _
                                 ", prod_rent as Rentabilidad" & _
                                 " FROM productos_bulto " & _
                                 " WHERE prod_id = ? and vps_id = " & vclass_login.VPS_ID & " "
            ' The adapter opens its own connection from CONN_STRING instead of using CONN.
            Dim mDataAdapter = New Odbc.OdbcDataAdapter(vSQL, CONN_STRING)
            mDataAdapter.SelectCommand.Parameters.AddWithValue("@prod_id", Me.tcod.Text)
            Dim TablaT As New DataTable
            mDataAdapter.Fill(TablaT)

            Me.grilla_bultos.DataSource = TablaT
            Me.grilla_bultos.Columns(0).Width = 150
            Me.grilla_bultos.Columns(1).Width = 150
            Me.grilla_bultos.Columns(1).Visible = False
            Me.grilla_bultos.Columns(2).Width = 420
            Me.grilla_bultos.Columns(3).Width = 100
            Me.grilla_bultos.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.grilla_bultos.Columns(4).Width = 100
            Me.grilla_bultos.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.grilla_bultos.Columns(5).Width = 80
            Me.grilla_bultos.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' Each reload puts the pack editor back into "new" mode.
            NuevoBulto()
        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbNewLine & ex.Message)
        End Try
    End Sub
    Private Sub bNuevoBulto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bNuevoBulto.Click
        NuevoBulto()
    End Sub

    ''' <summary>
    ''' Prepares the editor for a new pack. It takes the product description and first price as
    ''' defaults, re-enables the code box and clears vEditBulto. tc_rent keeps whatever value it
    ''' had.
    ''' </summary>
    Private Sub NuevoBulto()
        Me.tc_canbul.Text = ""
        Me.tc_descrip.Text = Me.tdes.Text
        Me.tc_prebul.Text = ""
        Me.tc_cod_bul.Text = ""
        Me.tc_prebul.Text = Me.tpre1.Text
        Me.tc_cod_bul.Enabled = True
        vEditBulto = False
    End Sub

    ''' <summary>
    ''' Copies the current grid row into the editor by column index (see the SELECT in
    ''' ACTUALIZO_GRILLA_BULTOS). The code box is locked because the code is part of the UPDATE's
    ''' WHERE clause and cannot be changed through this path.
    ''' </summary>
    Private Sub bModificarBulto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bModificarBulto.Click
        If grilla_bultos.Rows.Count = 0 Then Exit Sub
        Me.tc_canbul.Text = Me.grilla_bultos.Item(3, Me.grilla_bultos.CurrentCell.RowIndex).Value
        Me.tc_descrip.Text = Me.grilla_bultos.Item(2, Me.grilla_bultos.CurrentCell.RowIndex).Value
        Me.tc_prebul.Text = Me.grilla_bultos.Item(4, Me.grilla_bultos.CurrentCell.RowIndex).Value
        Me.tc_cod_bul.Text = Me.grilla_bultos.Item(0, Me.grilla_bultos.CurrentCell.RowIndex).Value
        Me.tc_rent.Text = Me.grilla_bultos.Item(5, Me.grilla_bultos.CurrentCell.RowIndex).Value
        Me.tc_cod_bul.Enabled = False
        vEditBulto = True
    End Sub

    Private Sub bEliminaBulto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bEliminaBulto.Click
        If Not vedicion Then Exit Sub
        If grilla_bultos.Rows.Count = 0 Then Exit Sub
        ' The second button (No) is the default, so pressing Enter does not delete.
        ' MessageBox.Show returns a DialogResult, and its No value matches MsgBoxResult.No.
        Dim vret As MsgBoxResult = MessageBox.Show("Esta seguro que desea eliminar el producto por bulto seleccionado?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
        If vret = MsgBoxResult.No Then Exit Sub

        Dim vSQL As String = " DELETE FROM  productos_bulto  " & _
                     "WHERE prod_id = ? " & _
                     "AND prod_bulto_id= ? " & _
                     "AND vps_id= " & vclass_login.VPS_ID & " "
        Dim vComandoDel As New OdbcCommand(vSQL, CONN)
        vComandoDel.Parameters.Add(New OdbcParameter("@prod_id", Me.tcod.Text))
        ' Column 0 is the pack code. Together with prod_id and the VPS it identifies the single
        ' row to delete.
        vComandoDel.Parameters.Add(New OdbcParameter("@prod_bulto_id", Convert.ToString(Me.grilla_bultos.Item(0, Me.grilla_bultos.CurrentRow.Index).Value)))
        EjecutoComandoTransaccion(vComandoDel)
        CargoEventoLogQuery("Eliminacion de Producto por Bulto", "Prod ID:" & Me.tcod.Text & " | BultoCod: " & Me.grilla_bultos.Item(0, Me.grilla_bultos.CurrentRow.Index).Value + " | Descripcion: " & Me.grilla_bultos.Item(2, Me.grilla_bultos.CurrentRow.Index).Value.ToString + " | Cant: " & Me.grilla_bultos.Item(3, Me.grilla_bultos.CurrentRow.Index).Value.ToString + " | Precio: " & Me.grilla_bultos.Item(4, Me.grilla_bultos.CurrentRow.Index).Value.ToString + " | VPS:" & vclass_login.VPS_ID.ToString, vSQL)
        ACTUALIZO_GRILLA_BULTOS()
    End Sub

    Private Sub tc_prebul_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tc_prebul.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub

    Private Sub tc_cant_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tc_canbul.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub

    Private Sub bGeneroCodigoAuto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bGeneroCodigoAuto.Click
        ' Builds a pack code from the product code, the literal "_Bulkid_" and the value from
        ' SumoContadorAutomatico. For example, product "000123" and counter 45 give
        ' "000123_Bulkid_45".
        Me.tc_cod_bul.Text = Me.tcod.Text & "_Bulkid_" & SumoContadorAutomatico().ToString
    End Sub

    Private Sub bCodigoAutomatico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bCodigoAutomatico.Click
        ' Sets the product code from the same counter, passing its text and width 6 to
        ' RELLENAR_CEROS.
        Me.tcod.Text = RELLENAR_CEROS(SumoContadorAutomatico().ToString, 6)
    End Sub

    Private Sub timpInterno_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles timpInterno.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub


    ''' <summary>
    ''' Only in edit mode: it loads the product by code, sends it through SCCProfAPI, and then sends
    ''' its image as Base64. The balloon tip and the log entry always report one product updated.
    ''' </summary>
    Private Sub bEnviarWeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bEnviarWeb.Click
        If Not vedicion Then Exit Sub
        Dim uProducto As New Productos_CLASS
        Dim vBase64 As String
        uProducto.BUSCO_PRODUCTO(Me.tcod.Text)
        SCCProfAPI.InsertoProducto(uProducto)
        vBase64 = RecuperoImagen()
        SCCProfAPI.ActualizoImagenesProductos(Me.tcod.Text, vBase64)

        inicioCentral.NotifyCentral.Visible = True
        inicioCentral.NotifyCentral.Icon = System.Drawing.SystemIcons.Application
        inicioCentral.NotifyCentral.BalloonTipTitle = "Actualizacion de Producto " & Me.tdes.Text
        inicioCentral.NotifyCentral.BalloonTipText = "Se actualizaron1 de producto a la web. Proceso finalizado correctamente"
        inicioCentral.NotifyCentral.BalloonTipIcon = ToolTipIcon.Info
        inicioCentral.NotifyCentral.ShowBalloonTip(20000)
        inicioCentral.NotifyCentral.Visible = False
        CargoEventoLog("Actualizacion de Productos a Web Manual", "Actualizacion Exitosa | Cantidad Actualizada: 1")
    End Sub

    Function RecuperoImagen() As String
        ' With On Error Resume Next, any failure is swallowed, including a missing image row or a
        ' value that is not a byte array. The function then returns its default Nothing, which is
        ' passed on to ActualizoImagenesProductos.
        On Error Resume Next
        Dim vcmd As OdbcCommand
        vcmd = New OdbcCommand("SELECT imagen FROM productos_imagen where prod_id=? AND vps_id = " & vclass_login.VPS_ID & "  ", CONN)
        vcmd.Parameters.Add(New OdbcParameter("@prod_id", Me.tcod.Text))

        Return Convert.ToBase64String(vcmd.ExecuteScalar)
    End Function

    ''' <summary>
    ''' Fills both attribute combos before assigning their text from vAtributo1 and vAtributo2, then
    ''' loads the attribute grid for the current product.
    ''' </summary>
    Private Sub LLAMO_TAB_ATRIBUTOS()
        LlenoCombo_ATRIBUTOS(catt1)
        LlenoCombo_ATRIBUTOS(catt2)
        Me.catt1.Text = vAtributo1
        Me.catt2.Text = vAtributo2
        ACTUALIZO_GRILLA_ATRIBUTOS()
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        GUARDO_ATRIBUTOS()
    End Sub

    Private Sub GUARDO_ATRIBUTOS()

        Dim vComando As OdbcCommand
        Dim objTrans As OdbcTransaction
        Dim vSQL As String = ""
        Dim vLog As String = ""
        Dim vDetalle As String = ""
        ' The enabled-for-sale flag is stored as the text "SI" or "NO".
        Dim tvHabilita As String = IIf(Me.chab_att.Checked, "SI", "NO")

        vComando = New OdbcCommand

        Try
            If Me.tcod.Text = "" Then
                MsgBox("Seleccione un producto.", MsgBoxStyle.Critical, "ATENCION")
                tcod.Focus()
                Exit Sub
            End If
            ' At least one attribute detail is required. A filled second detail also needs its
            ' attribute name in catt2.
            If Me.tatt_det1.Text = "" And Me.tatt_det2.Text = "" Then
                MsgBox("Ingrese un Atributo.", MsgBoxStyle.Critical, "ATENCION")
                tcod.Focus()
                Exit Sub
            End If
            If Me.tatt_det1.Text = "" And Me.catt1.Text = "" Then
                MsgBox("Verifique los valores ingresados en el atributo 1.", MsgBoxStyle.Critical, "ATENCION")
                tcod.Focus()
                Exit Sub
            End If
            If Me.tatt_det2.Text <> "" And Me.catt2.Text = "" Then
                MsgBox("Verifique los valores ingresados en el atributo 2", MsgBoxStyle.Critical, vsistema_nombre)
                Exit Sub
            End If
            If Not IsNumeric(Me.tatt_stock.Text) Then
                MsgBox("Error, el stock ingresado es incorrecto", MsgBoxStyle.Critical, vsistema_nombre)
                Exit Sub
            End If

            ' Refreshes the product data for this code and VPS before unProducto is used for the
            ' save below.
            RecuperoDatosProducto(Me.tcod.Text, vclass_login.VPS_ID)

            vComando.Connection = CONN
            objTrans = CONN.BeginTransaction
            ' The transaction is passed to Guardo_Atributo, and vEditAtt_ID 0 (from NuevoAtributo)
            ' marks a new attribute row. This routine commits, confirms and refreshes only when
            ' Guardo_Atributo returns False.
            If Not unProducto.Guardo_Atributo(Me.tcod.Text, vEditAtt_ID, Me.catt1.Text, Me.tatt_det1.Text, Me.catt2.Text, Me.tatt_det2.Text, Me.tatt_stock.Text, tvHabilita, objTrans) Then
                objTrans.Commit()
                MsgBox("Operacion realizada exitosamente", MsgBoxStyle.Information, vsistema_nombre)
                ACTUALIZO_GRILLA_ATRIBUTOS()
                ' Column 4 of the attribute grid is Stock, so the product's current stock box
                ' shows the sum over all attribute rows.
                Me.tstoact.Text = SumoColumnaStock(4)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, vsistema_nombre)
            objTrans.Rollback()
        End Try
    End Sub

    Private Sub NuevoAtributo()
        Me.tatt_det1.Text = ""
        Me.tatt_det2.Text = ""
        ' Starts stock at "0" so the IsNumeric check in GUARDO_ATRIBUTOS passes even when the user
        ' leaves it untouched.
        Me.tatt_stock.Text = "0"
        vEditAtt_ID = 0
        vEditAtributo = False
    End Sub

    Private Sub ACTUALIZO_GRILLA_ATRIBUTOS()
        Try
            ' The column order fixes the grid indexes: 0 to 3 are the attribute names and
            ' descriptions, 4 is Stock (summed by SumoColumnaStock(4)), 5 is the hidden row id, 6
            ' is the internal id and 7 is the sale flag.
            Dim vSQL As String = "SELECT att1 as Atrib1, att1_desc as Att1Descrip, att2 as Atrib2, att2_desc as Att2Descrip, stock as Stock, id as Cod ,id_int as CodInt, hab_venta as Habilitado " & _
                                  "FROM productos_att " & _
                                  " WHERE prod_id = ? and vps_id = " & vclass_login.VPS_ID & " "
            Dim mDataAdapter = New Odbc.OdbcDataAdapter(vSQL, CONN_STRING)
            mDataAdapter.SelectCommand.Parameters.AddWithValue("@prod_id", Me.tcod.Text)
            Dim TablaT As New DataTable
            mDataAdapter.Fill(TablaT)

            Me.grilla_atributos.DataSource = TablaT
            Me.grilla_atributos.Columns(0).Width = 150
            Me.grilla_atributos.Columns(1).Width = 200
            Me.grilla_atributos.Columns(2).Width = 150
            Me.grilla_atributos.Columns(3).Width = 200
            Me.grilla_atributos.Columns(4).Width = 100
            Me.grilla_atributos.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.grilla_atributos.Columns(5).Visible = False
            Me.grilla_atributos.Columns(6).Width = 50
            Me.grilla_atributos.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.grilla_atributos.Columns(7).Width = 80
            Me.grilla_atributos.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' Each reload resets the attribute editor to "new" mode, clearing vEditAtt_ID and
            ' vEditAtributo.
            NuevoAtributo()
        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbNewLine & ex.Message)
        End Try
    End Sub


End Class
