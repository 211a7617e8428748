' Records products made in production. A product is picked in a search dialog (F1 or the toolbar
' button) and loaded into the entry boxes, which show how many units the raw-material stock
' allows. It is then sent to the grid as one row, or in serial mode as one numbered row per unit.
' Saving walks every grid row inside one ODBC transaction on the shared connection: it creates or
' updates the product, calls QuitarSTOCK_de_PRODUCCION, and writes the productos_producidos and
' productos_hist rows. A commit, a log entry and a full reset follow. The second tab lists the 50
' newest production records.
Imports System.Data.Odbc
Public Class Productos_PRODUCCION

#Region "EVENTOS_CLAVES"
    Private Sub Productos_PRODUCCION_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                Call AgregoUnProducto()
        End Select
    End Sub
#End Region

    ''' <summary>
    ''' Opens the product search modally and builds the product object from its return. The
    ''' selection flag is checked only afterwards, so a cancelled search builds the object but never
    ''' reaches the boxes. Grid columns 0 to 5 are code, description, quantity, cost, sale price and
    ''' the source product code; the other methods rely on this layout.
    ''' </summary>
    Private Sub AgregoUnProducto()
        Dim objproducto As Productos_CLASS
        Dim mBuscador_remito As New Productos_BUS_OBJ
        mBuscador_remito.vLlamado_por = "Produccion"
        mBuscador_remito.ShowDialog()
        objproducto = New Productos_CLASS(mBuscador_remito.RetornoProducto, _
                                          vclass_login.VPS_ID, 0.0)
        mBuscador_remito.Dispose()
        '=====================================================================
        'SINO SE HABIA CARGADO EL PRODUCTO SIGO..
        If Not mBuscador_remito.vseleccion Then Exit Sub
        Dim i As Integer
        ' The product is dropped silently if its code is already in column 0. In serial mode
        ' column 0 holds serial numbers, so only rows added as single items can match.
        For i = 0 To grilla.Rows.Count - 1
            If objproducto.codigo_producto = grilla.Item(0, i).Value Then
                Exit Sub
            End If
        Next
        tcan.Text = "1"
        tdes.Text = objproducto.descrip_producto
        tcod.Text = objproducto.codigo_producto
        tprecos.Text = objproducto.precosto_producto
        tpre1.Text = objproducto.precio1_producto
        '

        lCantMaxProd.Text = "Produccion Maxima: " & RecuperoCantidadMaxima_A_Produccion().ToString
        tcan.Focus()
    End Sub

    Private Sub Productos_PRODUCCION_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub tpre1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tpre1.KeyPress
        ' Turns a typed period into a comma, so prices are entered with a comma as the decimal
        ' mark.
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub tprecos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tprecos.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub


    Private Sub bEnvioGrilla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bEnvioGrilla.Click
        ' With no product loaded, neither mode adds anything.
        If tcod.Text = "" Then Exit Sub
        ' Serial mode adds one row per unit with quantity 1, so it needs a numeric quantity.
        ' Otherwise a single row carries the whole quantity.
        If cSerial.Checked And Not IsNumeric(tcan.Text) Then
            MsgBox("Verifique la cantidad ingresada.", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        If cSerial.Checked Then
            EnvioMasivoGrilla()
        Else
            EnvioUnItem()
        End If
        '
        ClearProducto()
    End Sub

    ''' <summary>
    ''' Column 5 repeats the code from column 0. Saving uses column 5 for the stock lookup, the
    ''' price update and the history, and column 0 as the ID to create.
    ''' </summary>
    Private Sub EnvioUnItem()
        grilla.Rows.Add()
        Dim fila As Integer = grilla.RowCount - 1
        grilla.Item(0, fila).Value = tcod.Text
        grilla.Item(1, fila).Value = tdes.Text
        grilla.Item(2, fila).Value = tcan.Text
        grilla.Item(3, fila).Value = tprecos.Text
        grilla.Item(4, fila).Value = tpre1.Text   'PRE2 EN GRILLA
        grilla.Item(5, fila).Value = tcod.Text
    End Sub

    Private Sub EnvioMasivoGrilla()
        Dim i As Integer = 0
        ' rowFIN is the last index before any row is added, so unit i lands at rowFIN + i. With 2
        ' rows already present (rowFIN = 1) and a quantity of 3, the new rows are indexes 2, 3 and
        ' 4.
        Dim rowFIN As Integer = 0
        Dim nroSerial As String
        rowFIN = grilla.RowCount - 1
        ' The click handler lets only a numeric quantity through. Zero or a negative number adds
        ' no rows.
        For i = 1 To CInt(tcan.Text)
            ' Each unit draws the next number of the "PRODUCCION" sequence, padded to eight
            ' characters. This serial becomes the row's column 0 ID, while column 5 keeps the
            ' source product code.
            nroSerial = rellenoCerosString(NumeracionTalonario2("PRODUCCION"))
            grilla.Rows.Add()
            grilla.Item(0, rowFIN + i).Value = nroSerial
            grilla.Item(1, rowFIN + i).Value = "" & tdes.Text
            grilla.Item(2, rowFIN + i).Value = "1"
            grilla.Item(3, rowFIN + i).Value = tprecos.Text
            grilla.Item(4, rowFIN + i).Value = tpre1.Text   'PRE2 EN GRILLA
            grilla.Item(5, rowFIN + i).Value = tcod.Text
        Next
    End Sub

    ''' <summary>
    ''' Left-pads a value to eight characters with zeros; for example "42" becomes "00000042". An
    ''' empty value or one longer than eight characters returns "0".
    ''' </summary>
    Private Function rellenoCerosString(ByVal unValor As String) As String
        Dim tres_tr_tres As String
        Select Case Len(unValor)
            Case 1
                tres_tr_tres = "0000000" & unValor
            Case 2
                tres_tr_tres = "000000" & unValor
            Case 3
                tres_tr_tres = "00000" & unValor
            Case 4
                tres_tr_tres = "0000" & unValor
            Case 5
                tres_tr_tres = "000" & unValor
            Case 6
                tres_tr_tres = "00" & unValor
            Case 7
                tres_tr_tres = "0" & unValor
            Case 8
                tres_tr_tres = unValor
            Case Else
                tres_tr_tres = "0"
        End Select
        rellenoCerosString = tres_tr_tres
    End Function

    Private Sub EliminarProductoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EliminarProductoToolStripMenuItem.Click
        ' Removes the row under the cursor; does nothing when the grid is empty.
        If grilla.RowCount > 0 Then
            grilla.Rows.Remove(grilla.CurrentRow)
        End If
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        Nuevo()
    End Sub

    ''' <summary>
    ''' Resets the form for a new batch and is also called after a successful save.
    ''' </summary>
    Private Sub Nuevo()
        'LIMPIO LA GRILLA DE ITEMS
        grilla.Rows.Clear()
        'LIMPIO LA CAJA DEL PRODUCTO
        ClearProducto()
    End Sub

    ''' <summary>
    ''' Puts the entry boxes back to their start state: quantity "1", serial mode off, and a maximum
    ''' of 0.
    ''' </summary>
    Private Sub ClearProducto()
        tcod.Text = ""
        tdes.Text = ""
        tcan.Text = "1"
        tprecos.Text = ""
        tpre1.Text = ""
        cSerial.Checked = False
        lCantMaxProd.Text = "Produccion Maxima: 0"
    End Sub

    ''' <summary>
    ''' For each raw material linked to the product, divides its stock by the amount one unit needs
    ''' and truncates the result; the smallest value wins. Example: material A has 10 in stock and
    ''' needs 3, giving 3; material B has 50 and needs 2, giving 25; the result is 3. A product with
    ''' no raw-material rows returns the 999 starting cap.
    ''' </summary>
    Private Function RecuperoCantidadMaxima_A_Produccion()
        Const CANTIDAD_ALTA As Double = 999
        Dim dtos As DataTable
        Dim dtos_DA As OdbcDataAdapter
        Dim vsql As String
        Dim Ntos As Double = 0.0
        Dim CantItemProd As Double = 0.0

        Dim stockMaximo As Double = CANTIDAD_ALTA

        vsql = "SELECT * FROM productos_matprim where prod_id=? "
        ' Runs on its own connection string, not the shared connection that the save uses.
        dtos_DA = New OdbcDataAdapter(vsql, class_ConexionODBC.CONN_STRING)
        dtos_DA.SelectCommand.Parameters.AddWithValue("prod_id", tcod.Text)
        dtos = New DataTable
        dtos_DA.Fill(dtos)

        For Each Rw As DataRow In dtos.Rows
            CantItemProd = CDbl(Rw("cant"))
            Ntos = Stock_Producto(CStr(Rw("matprim_id")), 0.0) / CantItemProd
            Ntos = Int(Ntos)
            If Ntos < stockMaximo Then
                stockMaximo = Ntos
            End If
        Next
        '
        Return stockMaximo

    End Function


    ''' <summary>
    ''' Same action as the F1 key.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Call AgregoUnProducto()
    End Sub

    Private Sub bVerMatPrim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bVerMatPrim.Click
        '	verifico que haya cargado un item
        If tcod.Text = "" Then Exit Sub
        '
        Productos_MATPRIM_BUS.ltitulo.Text = tdes.Text
        ' Sets up the shared default instance of the raw-material form before it is shown modally.
        Productos_MATPRIM_BUS.vProductoID = CStr(tcod.Text)
        Productos_MATPRIM_BUS.ShowDialog()
    End Sub

    ''' <summary>
    ''' ODBC binds "?" markers by position, so callers must add parameters in the order the markers
    ''' appear; the names are only labels.
    ''' </summary>
    Private Sub AgregoParametro(ByVal CMD As System.Data.Odbc.OdbcCommand, ByVal nombre As String, ByVal valor As Object)
        CMD.Parameters.Add(New System.Data.Odbc.OdbcParameter(nombre, valor))
    End Sub

    Private Sub menuGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGuardar.Click
        Dim vsql As String = ""
        Dim i As Integer
        Dim CMD As New System.Data.Odbc.OdbcCommand
        Dim Ultimo_ID As String = ""
        Dim vhist_descrip As String = ""

        CMD.Connection = class_ConexionODBC.CONN

        ' Every statement below runs in this transaction on the shared connection, so a failure on
        ' any row undoes all the rows saved before it.
        Dim tr As System.Data.Odbc.OdbcTransaction = class_ConexionODBC.CONN.BeginTransaction()

        Dim STOCK_ANT As Double
        Dim STOCK_SUMA As Double

        Try
            CMD.Connection = class_ConexionODBC.CONN
            CMD.Transaction = tr
            For i = 0 To grilla.Rows.Count - 1
                ' Stock of the column 5 product before this row changes it, for the history row.
                STOCK_ANT = Stock_Producto(grilla.Item(5, i).Value, 0, tr)
                ' The existence check uses the column 0 ID. For a serial row that is the new
                ' serial, so a new product is created for each serial.
                If Not Existe_Producto_(grilla(0, i).Value, tr) Then
                    'SI NO EXISTE EL PRODUCTO, SE DA DE ALTA
                    vsql = "INSERT INTO productos " & _
                                "(prod_id, prod_descrip , prod_precos, iva_id ," & _
                                "prod_pre1,prod_pre2,prod_pre3,   prod_rent1, prod_rent2, prod_rent3, " & _
                                "prod_stock_act, prod_stock_cri, prod_stock_ped, rubro_id, marca_id, " & _
                                "  prod_cod_alternativo, prod_ubicacion, prod_cod_bulto, prod_cant_bulto, prov_id, prod_habilitado,prod_observaciones, " & _
                                "  prod_alerta, prod_precio_manual, usar_rentabilidad, fecha_alta,talle_id,color_id, envio_web, subrubro_id,subrubro3_id, " & _
                                "  mon_id, es_matprim) " & _
                                " SELECT ?, ? , " & _
                                "?, iva_id ,?,?,?, " & _
                                "  prod_rent1, prod_rent2, prod_rent3, ?, prod_stock_cri, prod_stock_ped, rubro_id, marca_id, " & _
                                "  prod_cod_alternativo, prod_ubicacion, prod_cod_bulto, prod_cant_bulto, prov_id, prod_habilitado,prod_observaciones, " & _
                                "  prod_alerta, prod_precio_manual, usar_rentabilidad, fecha_alta,talle_id,color_id, envio_web, subrubro_id,subrubro3_id, " & _
                                "  mon_id, es_matprim FROM productos" & _
                                " where prod_id = ? "
                    CMD.CommandText = vsql
                    CMD.Parameters.Clear()
                    AgregoParametro(CMD, "prod_id", grilla.Item(0, i).Value)
                    AgregoParametro(CMD, "prod_descrip", grilla.Item(1, i).Value)
                    AgregoParametro(CMD, "prod_precos", Convertir(grilla.Item(3, i).Value))
                    AgregoParametro(CMD, "prod_pre1", Convertir(grilla.Item(4, i).Value))
                    AgregoParametro(CMD, "prod_pre2", Convertir(grilla.Item(4, i).Value))
                    AgregoParametro(CMD, "prod_pre3", Convertir(grilla.Item(4, i).Value))
                    AgregoParametro(CMD, "prod_stock_act", grilla.Item(2, i).Value)
                    AgregoParametro(CMD, "prod_orig", grilla.Item(5, i).Value)
                    CMD.ExecuteNonQuery()

                    ' Overwritten on every row, so the log written after the commit describes only
                    ' the last row.
                    Ultimo_ID = "Codigo " + grilla.Item(5, i).Value + "   |   Descripcion " + grilla.Item(1, i).Value + _
                                "  |  PrecioCosto " + grilla.Item(3, i).Value + " | PreVenta " + grilla.Item(4, i).Value + " | Cantidad " + grilla.Item(2, i).Value
                Else
                    'SI EXISTE EL PRODUCTO, ACTUALIZO SUS PRECIOS
                    vsql = "UPDATE productos set  " & _
                            "prod_precos=?,prod_pre1=? , " & _
                            "  prod_stock_act= prod_stock_act + ? " & _
                            "  where prod_id = ? "
                    CMD.CommandText = vsql
                    CMD.Parameters.Clear()
                    AgregoParametro(CMD, "prod_precos", Convertir(grilla.Item(3, i).Value))
                    AgregoParametro(CMD, "prod_pre1", Convertir(grilla.Item(4, i).Value))
                    AgregoParametro(CMD, "prod_stock_act", grilla.Item(2, i).Value)
                    AgregoParametro(CMD, "prod_id", grilla.Item(5, i).Value)
                    CMD.ExecuteNonQuery()

                    Ultimo_ID = "Codigo " + grilla.Item(5, i).Value + "   |   Descripcion " + grilla.Item(1, i).Value + _
                                "  |  PrecioCosto " + grilla.Item(3, i).Value + " | PreVenta " + grilla.Item(4, i).Value + " | Cantidad " + grilla.Item(2, i).Value
                End If

                'QUITO DE PRODUCCION
                Call QuitarSTOCK_de_PRODUCCION(grilla.Item(5, i).Value, 0, tr, CDbl(grilla.Item(2, i).Value))

                'REGISTRO LA PRODUCCION
                vsql = "INSERT INTO productos_producidos (prod_id, prod_descrip, prod_cant, prod_precos, prod_preven, usuario, prod_orig) " & _
                       " VALUES( ?, ?,?, " & _
                       "?,?" & _
                       " , ? ,? ) " & _
                       " "
                CMD.CommandText = vsql
                CMD.Parameters.Clear()
                AgregoParametro(CMD, "prod_id", grilla.Item(0, i).Value)
                AgregoParametro(CMD, "prod_descrip", grilla.Item(1, i).Value)
                AgregoParametro(CMD, "prod_cant", grilla.Item(2, i).Value)
                AgregoParametro(CMD, "prod_precos", Convertir(grilla.Item(3, i).Value))
                AgregoParametro(CMD, "prod_preven", Convertir(grilla.Item(4, i).Value))
                AgregoParametro(CMD, "usuario", vclass_login.NombreUsuario)
                AgregoParametro(CMD, "prod_orig", grilla.Item(5, i).Value)
                CMD.ExecuteNonQuery()

                '
                'registro historico...
                STOCK_SUMA = STOCK_ANT + CDbl(grilla.Item(2, i).Value)
                vhist_descrip = "Alta por Produccion "
                vsql = "INSERT INTO productos_hist ( prod_id, forma_act, stock_ant,stock_nue, usuario, host, vps_id) " & _
                        " VALUES (?, ?, ?, ?, ?, ?,? ) "
                CMD.CommandText = vsql
                CMD.Parameters.Clear()
                AgregoParametro(CMD, "prod_id", grilla.Item(0, i).Value)
                AgregoParametro(CMD, "forma_act", vhist_descrip)
                AgregoParametro(CMD, "stock_ant", Convertir(STOCK_ANT))
                AgregoParametro(CMD, "stock_nue", Convertir(STOCK_SUMA))
                AgregoParametro(CMD, "usuario", vclass_login.NombreUsuario)
                AgregoParametro(CMD, "host", vclass_login.HostUsuario)
                AgregoParametro(CMD, "vps_id", vclass_login.VPS_ID)
                CMD.ExecuteNonQuery()
                '
            Next
            'LA PRODUCCION SE REGISTRA DIRECTAMENTE, PORQUE EL REMITO DE PRODUCCION, MODIFICO EL STOCK DE LA ENTRADA		

            tr.Commit()

            'CARGO EL LOG DE TRANSACCIONES
            Call class_ConexionODBC.CargoEventoLogQuery("Alta de Producto Produccion", _
                                             Ultimo_ID, "")

            MsgBox("La operación fue realizada correctamente", MsgBoxStyle.Information, vsistema_nombre)
            Nuevo()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, vsistema_nombre)
            ' The rollback sits in its own Try so that a failure while rolling back does not hide
            ' the original error already shown.
            Try
                tr.Rollback()
            Catch
            End Try
        End Try
    End Sub

    Private Sub AbrirProductoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirProductoToolStripMenuItem.Click
        If grilla.RowCount = 0 Then
            Exit Sub '  no hay lineas para abrir
        End If
        ' Only users whose permission level is exactly 1 can open the product form from here.
        If vclass_login.PermisosUsuario <> 1 Then
            Exit Sub '  no tiene permisos para dar de alta
        End If
        Call AbroProducto()
    End Sub
    ''' <summary>
    ''' Opens the product form without blocking and loads the source product from column 5 of the
    ''' current row, not the serial in column 0.
    ''' </summary>
    Private Sub AbroProducto()
        If grilla.Rows.Count = 0 Then Exit Sub
        Dim ABM As New Productos_ABM
        ABM.Show()
        ABM.RecuperoDatosProducto(CStr(grilla.Item(5, grilla.CurrentRow.Index).Value), vclass_login.VPS_ID)
        ABM.Focus()
    End Sub


    Private Sub Tab_TabIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.Selecting
        Dim Index As Integer
        Index = TabControl1.SelectedIndex
        ' Index 1 is the history tab; the list is reloaded each time this check passes.
        If Index = 1 Then
            Call ACTUALIZO_GRILLA_HISTORICO()
        End If
    End Sub

    ''' <summary>
    ''' Fills the history grid with the 50 newest productos_producidos records, highest id first.
    ''' The widths are set by position and follow the seven aliased columns in the query. Any
    ''' database error shows a message and leaves the grid as it was.
    ''' </summary>
    Private Sub ACTUALIZO_GRILLA_HISTORICO()
        Dim Err As Exception
        Dim vsql As String
        Dim mDataAdapter As OdbcDataAdapter
        Dim mDataTable As DataTable

        Try
            'Paso 4: Recuperar la información.
            vsql = "SELECT  id as ID, fecha as Fecha," & _
                            "prod_id as Codigo, prod_descrip as Producto, prod_cant as Cant, prod_precos as PreCos, prod_preven as PreVen" & _
                             " FROM productos_producidos " & _
                             " order by id desc limit 50 "
            mDataAdapter = New OdbcDataAdapter(vsql, class_ConexionODBC.CONN_STRING)
            mDataTable = New DataTable
            mDataAdapter.Fill(mDataTable)
            grilla_hst.DataSource = mDataTable
            grilla_hst.Columns(0).Width = 50
            grilla_hst.Columns(1).Width = 130
            grilla_hst.Columns(2).Width = 80
            grilla_hst.Columns(3).Width = 320
            grilla_hst.Columns(4).Width = 50
            grilla_hst.Columns(5).Width = 70
            grilla_hst.Columns(6).Width = 70

            lhist.Text = "Cantidad de Movimientos: " & grilla_hst.Rows.Count.ToString
        Catch Err
            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & Err.Message)
        End Try
    End Sub


End Class
