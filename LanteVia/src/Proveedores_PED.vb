' Builds purchase orders to suppliers on a form with an unbound grid. A filtered query over
' view_generar_pedidos, a saved order loaded by number, or products added one at a time fill the
' grid, and the user edits the Pedido quantities. Guardar then writes a pedidos header and
' pedidos_det rows in one transaction. Two fields carry the state: vedicion marks unsaved edits,
' and closing, a new query and Nuevo all ask before discarding them; vpedido_id picks insert or
' update and enables printing. Most methods address grid columns by position (0 code, 2 cost, 4
' quantity, 6 total, 7 marker), in the order InicializoGrilla creates them.
Imports System.Data.Odbc
Imports System.Windows.Forms
Imports System.IO
Imports System.Text

Public Class Proveedores_PED
    Private bindingSource1 As New BindingSource
    Private AdaptadorDeDatos As New SqlClient.SqlDataAdapter
    ''' <summary>
    ''' Set by any grid cell change, including values written by code, and cleared after a query, a
    ''' load, Nuevo or a committed save.
    ''' </summary>
    Dim vedicion As Boolean
    ''' <summary>
    ''' Zero means no order exists yet, so Guardar inserts a new header and Imprimir does nothing;
    ''' otherwise it holds the saved or loaded ped_id.
    ''' </summary>
    Dim vpedido_id As Integer
    Dim vtitulo As String = "Gestion de Pedidos a Proveedores"
    ''' <summary>
    ''' Category text passed to CargoEventoLogQuery after each save.
    ''' </summary>
    Dim vlog As String = "Gestion de Pedidos a Proveedores"
    ''' <summary>
    ''' Index of the last, headerless grid column, where MarcoProductoMasCaro writes its price
    ''' marker.
    ''' </summary>
    Dim vcaro As Integer = 7

    ''' <summary>
    ''' Button2 (No) is the default, so pressing Enter on the warning keeps the form open; e.Cancel
    ''' = True stops the close.
    ''' </summary>
    Private Sub Proveedores_PED_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If vedicion Then
            Dim rta As MsgBoxResult
            rta = MessageBox.Show("NO SE HAN GUARDADO LOS CAMBIOS," & Chr(13) & _
                                 " ¿Esta seguro que desea salir?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
            If rta = MsgBoxResult.No Then
                e.Cancel = True
            End If
        Else
            e.Cancel = False
        End If
    End Sub

    ''' <summary>
    ''' F1 opens the same product search as the Agregar menu item.
    ''' </summary>
    Private Sub Proveedores_PED_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                AgregoUnProducto()
        End Select
    End Sub

    ''' <summary>
    ''' Enter behaves like Tab and moves focus to the next control; marking it handled keeps the key
    ''' from reaching the focused control.
    ''' </summary>
    Private Sub Proveedores_PED_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Binding the combo's DataSource selects its first supplier, so the text is cleared afterwards
    ''' and the user must choose one before querying.
    ''' </summary>
    Private Sub Productos_MOD_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = vtitulo
        grilla.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        LlenoCombo_PROVEEDORES_2G(cprov)
        cprov.Text = ""
        lnroped.Text = "Nro Pedido: " & NumeroPedido_Proveedor_Siguiente().ToString()
        ccantpedir.Text = "Calculada"

        vedicion = False

        Dim toolTip1 As New ToolTip
        toolTip1.SetToolTip(cmov, "Si el producto tuvo alguna venta desde el alta")

        AbrirProductoToolStripMenuItem.Enabled = False
        ' Level 1 can always open products; levels 3 and 2 can only when their inicioCentral
        ' switch is on.
        If inicioCentral.seg_prodopen_ven And vclass_login.PermisosUsuario = 3 Then
            AbrirProductoToolStripMenuItem.Enabled = True
        End If
        If inicioCentral.seg_prodopen_enc And vclass_login.PermisosUsuario = 2 Then
            AbrirProductoToolStripMenuItem.Enabled = True
        End If
        If vclass_login.PermisosUsuario = 1 Then
            AbrirProductoToolStripMenuItem.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' HeaderText matters as well as position: ValidarPunto filters keys only in the column whose
    ''' header is "Pedido".
    ''' </summary>
    Private Sub InicializoGrilla()
        grilla.Rows.Clear()
        grilla.Columns.Clear()
        grilla.Columns.Add("Codigo", "Codigo")
        grilla.Columns.Add("Producto", "Producto")
        grilla.Columns.Add("Costo", "Costo")
        grilla.Columns.Add("StockAct", "StockAct")
        grilla.Columns.Add("Pedido", "Pedido")
        grilla.Columns.Add("Primario", "Primario")
        grilla.Columns.Add("Total", "Total")
        grilla.Columns.Add("", "")
        TamanioColumnas()
    End Sub


    Private Sub EjecutoConsulta()
        Dim unContador As Integer = 0
        Dim vTEMP_campo_stock_pedido As String = ""
        Try

            ' The query is refused unless Existe_DatoEnCombo confirms the combo text as a
            ' prov_razsoc in proveedores.
            If Not Existe_DatoEnCombo(cprov.Text, "proveedores", "prov_razsoc") Then
                MsgBox("Verifique el Proveedor seleccionado", MsgBoxStyle.Critical, vsistema_nombre)
                cprov.Focus()
                Exit Sub
            End If
            Cursor = Cursors.WaitCursor


            ' The "Pedido" column comes either from the calculated quantity or from the product's
            ' own order quantity, chosen by the combo text. Total is Costo times that same
            ' quantity, as CalculoTotal works it out when Pedido is edited.
            If ccantpedir.Text = "Calculada" Then
                vTEMP_campo_stock_pedido = " abs(stock_a_pedir) "
            Else
                vTEMP_campo_stock_pedido = " abs(prod_stock_ped) "
            End If

            ' The only placeholder is the "like ?" that Condiciones appends, and ODBC binds it by
            ' position, so the single parameter below fills it; for example tdes "tornillo"
            ' becomes '%tornillo%', and an empty tdes gives '%%'.
            Dim unaConsulta As String = " SELECT prod_id as Codigo, prod_descrip as Producto, prod_precos as Costo, prod_stock_act as StockAct, " & _
                                        vTEMP_campo_stock_pedido & " as Pedido " & _
                                        ", primario as Prim, (prod_precos * " & vTEMP_campo_stock_pedido & ") as Total FROM view_generar_pedidos " & _
                                        Condiciones() & " ORDER BY prod_descrip"

            Dim unComando As New OdbcCommand(unaConsulta, CONN)
            unComando.Parameters.Add(New OdbcParameter("@prod_descrip", "%" & tdes.Text & "%"))
            Dim unLectorReader As OdbcDataReader = unComando.ExecuteReader()
            InicializoGrilla()

            While unLectorReader.Read()
                ' Pedido and Total at or below zero show as 0. The eighth value is blank because
                ' queried rows get no price marker, unlike rows added by AgregoUnProducto.
                grilla.Rows.Add(Convert.ToString(unLectorReader("Codigo")), _
                            Convert.ToString(unLectorReader("Producto")), _
                            Convert.ToString(unLectorReader("Costo")), _
                            Convert.ToString(unLectorReader("StockAct")), _
                            Convert.ToString(IIf(unLectorReader("Pedido") <= 0, 0, unLectorReader("Pedido"))), _
                            Convert.ToString(unLectorReader("Prim")), _
                            Convert.ToString(IIf(unLectorReader("Total") <= 0, 0, unLectorReader("Total"))), _
                            "")

            End While
            unLectorReader.Close()
            lcant.Text = "Cantidad en Items: " & grilla.Rows.Count.ToString()
            ltotal.Text = "Total $" & SumoColumna(6).ToString()
            lnroped.Text = "Nro Pedido: " & NumeroPedido_Proveedor_Siguiente().ToString()
            Cursor = Cursors.Default

            ' The maximum equals the row count, so the save loop's Value = I, at most Rows.Count -
            ' 1, stays in range.
            ProgressBar1.Maximum = grilla.Rows.Count
            ProgressBar1.Minimum = 0
            ' A fresh query starts a new order, so the next save inserts a header rather than
            ' updating a loaded one.
            vpedido_id = 0
            ' Reset after filling, so the rows just loaded don't count as unsaved edits.
            vedicion = False

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Function Condiciones() As String
        ' "1= 1" lets every optional filter below start with AND. Example: cfal checked and a
        ' supplier with id 12 gives "... AND stock_a_pedir > 0 AND prov_id = '12' and
        ' ((prod_descrip like ? ) )".
        Dim sql As String = " WHERE 1= 1 AND vps_id = " & vclass_login.VPS_ID & ""

        If cfal.Checked Then
            sql = sql & " AND stock_a_pedir > 0"
        End If

        If ccri.Checked Then
            sql = sql & " AND (prod_stock_cri > 0 AND prod_stock_cri > prod_stock_act) "
        End If


        If cpal.Checked Then
            sql = sql & " AND primario='SI' "
        End If

        If cmov.Checked Then
            ' Keeps products that appear on any invoice whose type isn't PRESUPUESTO and whose
            ' state isn't Eliminado.
            sql = sql & " AND  prod_id in (select prod_id from factura_detalle fd INNER JOIN factura f ON fd.fact_id = f.fact_id WHERE fact_tipo <> 'PRESUPUESTO' and fact_estado <> 'Eliminado' )  "
        End If

        If cprov.Text <> "" Then
            ' Uses SelectedValue, which is prov_id through the combo's ValueMember, not the
            ' displayed name.
            sql = sql & " AND prov_id = '" & cprov.SelectedValue & "' "
        End If

        ' Always appended, because EjecutoConsulta always adds exactly one parameter for this
        ' placeholder.
        sql = sql & " and ((prod_descrip like ? )  ) "

        Return sql

    End Function

    ''' <summary>
    ''' Expects at least seven columns. Column 4 (Pedido) is left editable because it is the one the
    ''' user changes, and column 7 isn't made read-only either.
    ''' </summary>
    Private Sub TamanioColumnas()
        Dim Estilo As New DataGridViewCellStyle
        Estilo.BackColor = Color.AliceBlue
        grilla.AlternatingRowsDefaultCellStyle = Estilo

        grilla.Columns(0).Width = 110
        grilla.Columns(0).ReadOnly = True

        grilla.Columns(1).Width = 550
        grilla.Columns(1).ReadOnly = True

        grilla.Columns(2).Width = 90
        grilla.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(2).ReadOnly = True

        grilla.Columns(3).Width = 90
        grilla.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(3).ReadOnly = True

        grilla.Columns(4).Width = 90
        grilla.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(4).DefaultCellStyle.Font = New Drawing.Font("Microsoft Sans Serif", 8.25, FontStyle.Bold)

        grilla.Columns(5).Width = 90
        grilla.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(5).ReadOnly = True

        grilla.Columns(6).Width = 90
        grilla.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(6).ReadOnly = True
        grilla.Columns(6).DefaultCellStyle.Font = New Drawing.Font("Microsoft Sans Serif", 8.25, FontStyle.Bold)

    End Sub

    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub

    ''' <summary>
    ''' Writes the grid as a semicolon-separated UTF-8 file in the temp folder, named by the current
    ''' time as HHmmss, then opens it with the program associated with .csv.
    ''' </summary>
    Private Sub Exportar()
        Dim file_name As String
        Dim TotRows As Integer
        Dim TotCOLS As Integer
        Dim I, J
        TotRows = grilla.Rows.Count
        TotCOLS = grilla.Columns.Count
        Dim linea


        Dim unNombre As String
        unNombre = Format(Now(), "HHmmss").ToString
        file_name = System.IO.Path.GetTempPath() + "\proveedor_ped_" + unNombre + ".csv"

        If grilla.Rows.Count = 0 Then
            Exit Sub
        End If
        ' OpenWrite does not truncate an existing file, so the old file is deleted first;
        ' otherwise bytes left from a longer earlier export with the same name could trail the new
        ' text.
        System.IO.File.Delete(file_name)

        Dim unStream As Stream = System.IO.File.OpenWrite(file_name)
        Dim UnStreamWriter As New StreamWriter(unStream, System.Text.Encoding.UTF8)
        linea = ""

        For I = 0 To TotCOLS - 1

            linea = linea & grilla.Columns.Item(I).Name & ";"
        Next
        ' Drops the final separator. Because the last column's name is empty, the header still
        ' ends "Total;", giving an empty eighth field.
        linea = Mid(linea, 1, linea.ToString.Length - 1)
        UnStreamWriter.WriteLine(linea)

        ' VB treats Nothing as an empty string when concatenated, so each row line starts empty.
        linea = Nothing

        For I = 0 To TotRows - 1
            For J = 0 To TotCOLS - 1
                linea = linea & CampoCsv(grilla.Item(J, I).Value) & ";"
            Next
            linea = Mid(linea, 1, linea.ToString.Length - 1)
            UnStreamWriter.WriteLine(linea)
            linea = Nothing
        Next

        ' Closing the writer flushes it and closes the file stream before the file is handed to
        ' the shell.
        UnStreamWriter.Close()

        Try
            Process.Start(file_name)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try

    End Sub

    ''' <summary>
    ''' Esc closes the form and Enter moves focus like Tab.
    ''' </summary>
    Private Sub tdes_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Chr(27) Then
            e.Handled = True
            Me.Close()
        End If
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' A general message always appears first; the context checks compare for equality, so a
    ''' context that combines several flags shows only the general one.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grilla.DataError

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

        ' Only a ConstraintException is marked on the row and cell and kept from being rethrown.
        If (TypeOf (e.Exception) Is ConstraintException) Then
            Dim view As DataGridView = CType(sender, DataGridView)
            view.Rows(e.RowIndex).ErrorText = "an error"
            view.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = "an error"

            e.ThrowException = False
        End If

    End Sub

    Private Sub grilla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grilla.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key stops Enter from moving the grid to the next row and prevents
            ' the KeyPress that would follow it.
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub grilla_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grilla.KeyPress
        If e.KeyChar = Chr(27) Then
            e.Handled = True
            Me.Close()
        End If

        ' Outside cell editing, a '.' typed on the grid is ignored; keys typed while editing go
        ' through ValidarPunto instead.
        If e.KeyChar = "." Then
            e.Handled = True
            Exit Sub
        End If

    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub DGLineas_EditingControlShowing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles grilla.EditingControlShowing
        ' The editing TextBox gets ValidarPunto, so keys are filtered before they reach the cell.
        AddHandler e.Control.KeyPress, AddressOf ValidarPunto
    End Sub

    ''' <summary>
    ''' In the Pedido column only digits and Backspace get through, and '.' and ',' are rejected, so
    ''' quantities are whole numbers. Char.IsNumber also accepts non-ASCII numeric characters. Other
    ''' columns are not filtered.
    ''' </summary>
    Public Sub ValidarPunto(sender As Object, ByVal e As KeyPressEventArgs)

        If grilla.Columns.Item(grilla.CurrentCellAddress.X).HeaderText = "Pedido" Then
            If e.KeyChar = "." Or e.KeyChar = "," Then
                e.Handled = True
            Else
                If Not Char.IsNumber(e.KeyChar) And e.KeyChar <> Microsoft.VisualBasic.ChrW(Keys.Back) Then
                    e.Handled = True
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Total = Round(Costo * Pedido, sys_cant_dec); for example 12.5 * 3 gives 37.5. A non-numeric
    ''' Pedido, such as an emptied cell, leaves Total as it was. Writing column 6 raises
    ''' CellValueChanged again, but for column 6, so it doesn't loop.
    ''' </summary>
    Private Sub CalculoTotal(ByVal unaFila As Integer)

        If IsNumeric(grilla.Item(4, unaFila).Value) Then
            grilla.Item(6, unaFila).Value = _
                System.Math.Round(grilla.Item(2, unaFila).Value * grilla.Item(4, unaFila).Value, inicioCentral.sys_cant_dec)
            ltotal.Text = "Total $" & SumoColumna(6).ToString()
        End If
    End Sub

    ''' <summary>
    ''' Every change marks the order as edited, but only a Pedido change recalculates the row total
    ''' and the sum.
    ''' </summary>
    Private Sub grilla_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla.CellValueChanged
        vedicion = True
        Select Case e.ColumnIndex

            Case 4
                CalculoTotal(e.RowIndex)
        End Select
    End Sub

    Private Sub bquery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bquery.Click
        ' With unsaved edits, only a Yes answer lets a new query replace the grid.
        If vedicion Then
            Dim rta As MsgBoxResult
            rta = MessageBox.Show("NO SE HAN GUARDADO LOS CAMBIOS" & Chr(13) & _
                                 "¿Esta seguro que desea continuar?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
            If rta <> MsgBoxResult.Yes Then
                Exit Sub
            End If
            EjecutoConsulta()
        End If
        Call EjecutoConsulta()
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click

        If vedicion Then
            Dim rta As MsgBoxResult
            rta = MessageBox.Show("NO SE HAN GUARDADO LOS CAMBIOS" & Chr(13) & _
                                 "¿Esta seguro que desea continuar?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
            If rta = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        cprov.Text = ""
        ' Removing the columns leaves the grid with none, so AgregoUnProducto does nothing and
        ' SumoColumna returns 0 until a query or a load rebuilds them.
        grilla.Columns.Clear()
        lcant.Text = "Cantidad en Seleccion: 0"
        ltotal.Text = "Total $" & "0"
        vedicion = False
        lnroped.Text = "Nro Pedido: " & NumeroPedido_Proveedor_Siguiente().ToString()
        vpedido_id = 0
    End Sub

    ''' <summary>
    ''' An empty grid means no search has been run yet; otherwise the order is marked as edited.
    ''' </summary>
    Private Sub bcalculo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If grilla.Rows.Count = 0 Then
            MessageBox.Show("Seleccione filtro y realice una búsqueda", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
            tdes.Focus()
            Exit Sub
        End If

        vedicion = True

    End Sub

    Private Sub menuGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGuardar.Click

        Dim vsql As String
        Dim thisComman As New OdbcCommand
        Dim existe As Boolean
        Dim rta As MsgBoxResult
        Dim vlogeo As String

        If grilla.Rows.Count = 0 Then
            Exit Sub
        End If

        If Not Existe_DatoEnCombo(cprov.Text, "proveedores", "prov_razsoc") Then
            MsgBox("Verifique el Proveedor seleccionado", MsgBoxStyle.Critical, vsistema_nombre)
            cprov.Focus()
            Exit Sub
        End If


        ' No is the default button, so the order is written only after an explicit Yes.
        rta = MessageBox.Show("ALTA DE PEDIDO" & Chr(13) & _
                          "¿Esta seguro efectuar el pedido correspondiente?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
        If rta = MsgBoxResult.No Then
            Exit Sub
        End If

        ProgressBar1.Maximum = grilla.Rows.Count
        ProgressBar1.Minimum = 0

        Dim vcodproveedor As Integer
        Dim vcodpedido As String


        vcodproveedor = cprov.SelectedValue

        existe = Existe_DatoEnTabla(vpedido_id, "pedidos", "ped_id")

        thisComman.Connection = CONN
        ' Begun on the shared connection before the Try, so the header write, the detail delete
        ' and every detail insert commit or roll back together.
        Dim transs As OdbcTransaction = CONN.BeginTransaction()

        Dim I As Integer

        Try
            thisComman.Connection = CONN
            thisComman.Transaction = transs

            Cursor = Cursors.WaitCursor
            ProgressBar1.Visible = True

            ' vpedido_id is 0 after a new query or Nuevo, so the first save inserts a header.
            ' After that, and for an order loaded by number, saves update the same order.
            If Not existe Then
                ' The header stores the item count and the sum of the Total column as SumoColumna
                ' gives them.
                vcodpedido = "INSERT INTO pedidos (prov_id, ped_cant_items, ped_monto) VALUES ('" & _
                                                 vcodproveedor & "','" & Convertir(grilla.Rows.Count) & "','" & Convertir(SumoColumna(6)) & "')"
                thisComman.CommandText = vcodpedido
                thisComman.ExecuteNonQuery()

                ' Read inside the same transaction, so the new ped_id is available for the detail
                ' rows and the log text before the commit.
                vpedido_id = LastInsertID(transs)
                vlogeo = "Alta de Pedido: " & vpedido_id.ToString() & " Proveedor: " & cprov.Text & " Cant Items: " & grilla.Rows.Count.ToString() & " " & ltotal.Text
            Else
                vcodpedido = "UPDATE pedidos SET prov_id = '" & vcodproveedor & _
                                        "', ped_cant_items='" & Convertir(grilla.Rows.Count) & _
                                        "', ped_monto='" & Convertir(SumoColumna(6)) & _
                                        "' WHERE ped_id = " & vpedido_id & " "
                thisComman.CommandText = vcodpedido
                thisComman.ExecuteNonQuery()

                ' Existing detail rows are deleted and every grid row is reinserted, so rows
                ' removed from the grid also leave the saved order.
                vsql = "DELETE FROM pedidos_det WHERE ped_id = " & vpedido_id & ""
                thisComman.CommandText = vsql
                thisComman.ExecuteNonQuery()

                vlogeo = "Modificacion de Pedido: " & vpedido_id.ToString() & " Proveedor: " & cprov.Text & " Cant Items: " & grilla.Rows.Count.ToString() & " " & ltotal.Text
            End If

            For I = 0 To grilla.Rows.Count - 1

                ' cant_compra_ant is always written as '0'. The eight ? placeholders are bound by
                ' position, in the order the parameters are added below.
                vsql = "INSERT INTO pedidos_det (ped_id, prod_id, prod_descrip, prod_costo,prod_stock_act,prod_stock_ped,cant_compra_ant,prov_primario,prod_total_costo) VALUES ( ?, ?, ?, ?, ?, ?, '0', ?, ? ) "

                thisComman.CommandText = vsql
                ' The same command is reused for every row, so the previous row's parameters must
                ' be cleared first.
                thisComman.Parameters.Clear()
                thisComman.Parameters.Add(New OdbcParameter("@ped_id", vpedido_id.ToString()))
                thisComman.Parameters.Add(New OdbcParameter("@prod_id", Convert.ToString(grilla.Item(0, I).Value)))
                thisComman.Parameters.Add(New OdbcParameter("@prod_descrip", Convert.ToString(grilla.Item(1, I).Value)))
                thisComman.Parameters.Add(New OdbcParameter("@prod_costo", Convertir(grilla.Item(2, I).Value)))
                thisComman.Parameters.Add(New OdbcParameter("@prod_stock_act", Convertir(grilla.Item(3, I).Value)))
                thisComman.Parameters.Add(New OdbcParameter("@prod_stock_ped", Convertir(grilla.Item(4, I).Value)))
                thisComman.Parameters.Add(New OdbcParameter("@prov_primario", Convert.ToString(grilla.Item(5, I).Value)))
                thisComman.Parameters.Add(New OdbcParameter("@prod_total_costo", Convertir(grilla.Item(6, I).Value)))
                thisComman.ExecuteNonQuery()

                ProgressBar1.Value = I

            Next


            Cursor = Cursors.Default
            ' vedicion is cleared only after the commit succeeds, so a failed save keeps the
            ' unsaved-changes warnings.
            transs.Commit()
            vedicion = False

            ProgressBar1.Visible = False
            MsgBox("La operación fue realizada correctamente", MsgBoxStyle.Information, vsistema_nombre)
            ' The logged SQL is vcodpedido, the header INSERT or UPDATE, not the detail
            ' statements.
            CargoEventoLogQuery(vlog, vlogeo, vcodpedido)

        Catch ex As Exception
            Cursor = Cursors.Default
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            ' Rollback errors are swallowed so the error already shown stays the only message.
            Try
                ProgressBar1.Visible = False
                transs.Rollback()
            Catch

            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Val reads only the leading number and always uses '.' as the decimal point, so "37.5" counts
    ''' as 37.5, "" as 0 and "12,5" as 12. Totals "37.5" and "10" sum to 47.5 before rounding to
    ''' sys_cant_dec places.
    ''' </summary>
    Private Function SumoColumna(ByVal unaCol As Integer) As Double
        Dim miSuma As Double

        If grilla.Columns.Count = 0 Then
            SumoColumna = 0
            Exit Function
        End If


        For Each row As System.Windows.Forms.DataGridViewRow In grilla.Rows
            miSuma = miSuma + Val(row.Cells(unaCol).Value)
        Next
        SumoColumna = Math.Round(miSuma, inicioCentral.sys_cant_dec)
    End Function

    Private Sub MenuContextualImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuContextualImprimir.Click
        ' Removes the selected row from the order and recalculates the total from the rows that
        ' remain.
        grilla.Rows.Remove(grilla.CurrentRow)
        ltotal.Text = "Total $" & SumoColumna(6).ToString()
    End Sub

    Private Sub AgregarUnProductoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AgregarProductoMENU.Click
        AgregoUnProducto()
    End Sub

    Private Sub AgregoUnProducto()

        ' The product search is shown modally; vseleccion tells whether the user picked a product.
        Dim vcproductos_bus As New Productos_BUS_OBJ

        If grilla.Columns.Count = 0 Then
            Exit Sub
        End If

        vcproductos_bus.vLlamado_por = "Pedidos"
        vcproductos_bus.ShowDialog()

        Dim vcproductos As New Productos_CLASS(vcproductos_bus.RetornoProducto, _
                           vclass_login.VPS_ID, vcproductos_bus.Retorno_ATT_ID)

        vcproductos_bus.Dispose()

        If vcproductos_bus.vseleccion = False Then
            Exit Sub
        End If

        ' A product whose code is already in column 0 isn't added again.
        For I As Integer = 0 To grilla.Rows.Count - 1
            If vcproductos.codigo_producto = grilla.Item(0, I).Value Then
                Exit Sub
            End If
        Next


        ' Each cell assignment raises CellValueChanged, so the order becomes edited. The Pedido
        ' assignment also runs CalculoTotal, and the column 6 line then overwrites that rounded
        ' total with the plain product.
        grilla.Rows.Add(1)
        grilla.Item(0, grilla.RowCount - 1).Value = vcproductos.codigo_producto
        grilla.Item(1, grilla.RowCount - 1).Value = vcproductos.descrip_producto
        grilla.Item(2, grilla.RowCount - 1).Value = vcproductos.precosto_producto
        grilla.Item(3, grilla.RowCount - 1).Value = vcproductos.stock_actual_producto
        grilla.Item(4, grilla.RowCount - 1).Value = vcproductos.stock_pedido_producto
        ' "SI" when the chosen supplier's name equals the product's supplier description.
        grilla.Item(5, grilla.RowCount - 1).Value = IIf(cprov.Text = vcproductos.proveedor_desc_producto, "SI", "NO")
        grilla.Item(6, grilla.RowCount - 1).Value = vcproductos.precosto_producto * grilla.Item(4, grilla.RowCount - 1).Value

        MarcoProductoMasCaro(grilla.RowCount - 1)

        lcant.Text = "Cantidad en Items: " & grilla.Rows.Count.ToString()
        ProgressBar1.Maximum = grilla.Rows.Count

    End Sub

    ''' <summary>
    ''' Lets another form add a product by code and attribute id, with the same duplicate check and
    ''' row fill as AgregoUnProducto.
    ''' </summary>
    Public Sub AgregoUnProductoEXTERNO(ByVal vProdID As String, ByVal unAttID As Double)

        Dim vcproductos As New Productos_CLASS(vProdID, _
                           vclass_login.VPS_ID, unAttID)

        For I As Integer = 0 To grilla.Rows.Count - 1
            If vcproductos.codigo_producto = grilla.Item(0, I).Value Then
                Exit Sub
            End If
        Next


        grilla.Rows.Add(1)
        grilla.Item(0, grilla.RowCount - 1).Value = vcproductos.codigo_producto
        grilla.Item(1, grilla.RowCount - 1).Value = vcproductos.descrip_producto
        grilla.Item(2, grilla.RowCount - 1).Value = vcproductos.precosto_producto
        grilla.Item(3, grilla.RowCount - 1).Value = vcproductos.stock_actual_producto
        grilla.Item(4, grilla.RowCount - 1).Value = vcproductos.stock_pedido_producto
        grilla.Item(5, grilla.RowCount - 1).Value = IIf(cprov.Text = vcproductos.proveedor_desc_producto, "SI", "NO")
        grilla.Item(6, grilla.RowCount - 1).Value = vcproductos.precosto_producto * grilla.Item(4, grilla.RowCount - 1).Value

        MarcoProductoMasCaro(grilla.RowCount - 1)

        lcant.Text = "Cantidad en Items: " & grilla.Rows.Count.ToString()
        ProgressBar1.Maximum = grilla.Rows.Count

    End Sub

    Private Sub menuBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuBuscar.Click
        ' Loading is allowed only on an empty grid, so Nuevo must clear a current order first.
        If grilla.Rows.Count <> 0 Then
            MessageBox.Show("Existe un pedido en curso, presione boton Nuevo para efectuar una busqueda", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If Not IsNumeric(tbus.Text) Then
            MsgBox("El numero de pedido ingresado no existe o figura como ENTREGADO", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        EjecutoBusqueda(tbus.Text)
    End Sub

    Private Sub EjecutoBusqueda(ByVal unPed_ID As Integer)
        Try
            Cursor = Cursors.WaitCursor

            ' The seven selected columns follow the grid's order; prod_stock_ped has no alias but
            ' still lands in Pedido by position, and the marker column stays empty.
            Dim unaConsulta As String = " SELECT prod_id as Codigo, prod_descrip as Producto, prod_costo as Costo, prod_stock_act as StockAct, prod_stock_ped, prov_primario as Prim, prod_total_costo as Total  FROM view_pedidos WHERE ped_id = " & unPed_ID & " and ped_estado <> 'ENTREGADO' "

            ' The adapter works through CONN_STRING rather than the shared CONN used by the query
            ' and by Guardar.
            Dim unComando As New Data.Odbc.OdbcDataAdapter(unaConsulta, CONN_STRING)

            Dim unaTable As New DataTable

            unComando.Fill(unaTable)
            ' The rows are copied into the grid's own columns, as EjecutoConsulta does, so the grid
            ' stays unbound: Nuevo, a new query and an added product can still add rows, and the
            ' Pedido header and the marker column are kept.
            InicializoGrilla()
            For Each unaFila As DataRow In unaTable.Rows
                grilla.Rows.Add(unaFila.ItemArray)
            Next

            TamanioColumnas()

            lcant.Text = "Cantidad en Items: " & grilla.Rows.Count.ToString()
            ltotal.Text = "Total $" & SumoColumna(6).ToString()
            lnroped.Text = "Nro Pedido: " & NumeroPedido_Proveedor_Siguiente().ToString()
            Cursor = Cursors.Default

            ProgressBar1.Maximum = grilla.Rows.Count
            ProgressBar1.Minimum = 0
            ' Save and print use the loaded order; when no row was found there is none.
            vpedido_id = IIf(unaTable.Rows.Count = 0, 0, unPed_ID)
            vedicion = False

        Catch ex As Exception
            ' Any failure while loading is reported as an order that doesn't exist or has been
            ' delivered.
            MsgBox("El numero de pedido ingresado no existe o figura como ENTREGADO", MsgBoxStyle.Critical, vsistema_nombre)
            Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub menuImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImprimir.Click
        ' Printing needs a saved or loaded order; the report receives only the order number, so
        ' grid edits not yet saved aren't in it.
        If vpedido_id = 0 Then
            Exit Sub
        End If

        CrystalReport.AbroReporte_PEDIDO_PROVEEDOR(vpedido_id)
        CrystalReport.Show()
    End Sub
   
    Private Sub AbrirProductoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirProductoToolStripMenuItem.Click
        If grilla.RowCount = 0 Then
            Exit Sub
        End If
        AbroProducto()
    
    End Sub

    Private Sub AbroProducto()
        Dim vALTAS_MOD_Prod As New Productos_ABM
        ' Opened without blocking, for the product in the current grid row.
        vALTAS_MOD_Prod.Show()
        vALTAS_MOD_Prod.RecuperoDatosProducto(grilla.Item(0, grilla.CurrentRow.Index).Value, vclass_login.VPS_ID)
        vALTAS_MOD_Prod.Focus()
    End Sub

    Private Sub bPedirCantDef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bPedirCantDef.Click
        Dim cantdef As Integer

        For I As Integer = 0 To grilla.Rows.Count - 1
            ' Every row's Pedido is replaced by the value Recupero_Producto_CantDef returns for
            ' its code; each write recalculates the row total and marks the order as edited.
            cantdef = Recupero_Producto_CantDef(grilla.Item(0, I).Value)
            grilla.Item(4, I).Value = cantdef.ToString

        Next

    End Sub

    Private Sub cfal_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cfal.CheckedChanged
        ' Checking cfal also checks cmov, so the missing-stock filter is combined with the sales
        ' filter; unchecking cfal leaves cmov as it is.
        If cfal.Checked Then
            cmov.Checked = True
        End If
    End Sub

    Public Sub LlenoCombo_PROVEEDORES_2G(ByRef unCombo As System.Windows.Forms.ComboBox)
        ' Lists only enabled suppliers other than 'Sin Especificar', sorted by name; the name is
        ' displayed and prov_id becomes SelectedValue.
        Dim unaConsulta As String = "SELECT prov_razsoc, prov_id FROM proveedores WHERE prov_habilitado='SI' and prov_razsoc <> 'Sin Especificar' order by prov_razsoc"

        Dim unComando As New Data.Odbc.OdbcDataAdapter(unaConsulta, CONN_STRING)

        Dim unaTable As New System.Data.DataTable

        unComando.Fill(unaTable)

        unCombo.DisplayMember = "prov_razsoc"
        unCombo.ValueMember = "prov_id"

        unCombo.DataSource = unaTable

    End Sub

    ''' <summary>
    ''' Compares the value LIBRERIAS.MinimoCosto_ListaProveedores returns for the row's code with
    ''' the row's Costo. For example, 90 against a cost of 100 gives "^" with tooltip "Precio
    ''' anterior: $90", equal values give "=", and 120 gives "v".
    ''' </summary>
    Private Sub MarcoProductoMasCaro(ByVal unaFila As Integer)
        Dim vprecio As Double
        vprecio = LIBRERIAS.MinimoCosto_ListaProveedores(grilla(0, unaFila).Value)

        Select Case vprecio
            Case Is < grilla(2, unaFila).Value
                grilla(vcaro, unaFila).ToolTipText = "Precio anterior: $" & vprecio.ToString
                grilla(vcaro, unaFila).Value = "^"
            Case Is = grilla(2, unaFila).Value
                grilla(vcaro, unaFila).ToolTipText = "Sin Cambios"
                grilla(vcaro, unaFila).Value = "="
            Case Is > grilla(2, unaFila).Value
                grilla(vcaro, unaFila).ToolTipText = "Precio mas bajo"
                grilla(vcaro, unaFila).Value = "v"
        End Select
    End Sub

    ''' <summary>
    ''' Applies the same price marker to every row in the grid.
    ''' </summary>
    Private Sub BuscoMasCaros()
        For Each unCelda As DataGridViewRow In grilla.Rows()
            MarcoProductoMasCaro(unCelda.Index)
        Next
    End Sub

    Private Sub tbus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbus.Click

    End Sub

    Private Sub VerResumenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerResumenToolStripMenuItem.Click
        If grilla.Rows.Count = 0 Then
            Exit Sub
        End If
        ' Passes the current row's product code to Productos_RES, which is shown modally and then
        ' disposed.
        Productos_RES.unCodigo = grilla(0, grilla.CurrentRow.Index).Value
        Productos_RES.ShowDialog()
        Productos_RES.Dispose()
    End Sub


End Class
