' Builds sale prices from the cost box using per-list markup percentages, and shows a net figure
' after internal tax and IVA. It also stores and loads a product picture as JPEG bytes, and
' maintains two child lists of the product: raw materials in productos_matprim and subproducts in
' productos_subprod. When crent is checked, cost and IVA changes recompute the list prices through
' Porcentaje. Child-row edits go through ExecuteTransaction, are logged with their SQL via
' CargoEventoLogQuery, and then the grid is reloaded from the database. Editing actions require
' vedicion to be true, and several handlers set vFechaUltimActualizacion to mark the product as
' changed.
Imports System.IO
Imports System.Data.Odbc

Partial Public Class Productos_ABM
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Only list 1 also refreshes the net label, because CalculoNetoProducto derives the internal
    ''' tax from tpre1. If either box is not numeric, tpre1 keeps its previous value.
    ''' </summary>
    Private Sub CalculoPrecio1()
        If IsNumeric(tprecos.Text) = False Or IsNumeric(tren1.Text) = False Then Exit Sub
        ' The text boxes convert implicitly to Double in Porcentaje; cost 100 with tren1 30 gives
        ' 130, rounded to sys_cant_dec decimals.
        tpre1.Text = Porcentaje(tprecos.Text, tren1.Text)
        CalculoNetoProducto()
    End Sub

    ''' <summary>
    ''' Lists 2 to 5 use the same markup formula but leave the net label untouched.
    ''' </summary>
    Private Sub CalculoPrecio2()
        If IsNumeric(tprecos.Text) = False Or IsNumeric(tren2.Text) = False Then Exit Sub
        tpre2.Text = Porcentaje(tprecos.Text, tren2.Text)
    End Sub

    Private Sub CalculoPrecio3()
        If IsNumeric(tprecos.Text) = False Or IsNumeric(tren3.Text) = False Then Exit Sub
        tpre3.Text = Porcentaje(tprecos.Text, tren3.Text)
    End Sub
    Private Sub CalculoPrecio4()
        If IsNumeric(tprecos.Text) = False Or IsNumeric(tren4.Text) = False Then Exit Sub
        tpre4.Text = Porcentaje(tprecos.Text, tren4.Text)
    End Sub
    Private Sub CalculoPrecio5()
        If IsNumeric(tprecos.Text) = False Or IsNumeric(tren5.Text) = False Then Exit Sub
        tpre5.Text = Porcentaje(tprecos.Text, tren5.Text)
    End Sub
    ''' <summary>
    ''' A zero bulk markup exits and leaves tc_prebul as it was, instead of copying the cost the way
    ''' Porcentaje would.
    ''' </summary>
    Private Sub CalculoPrecioBulto()
        If IsNumeric(tprecos.Text) = False Or IsNumeric(tc_rent.Text) = False Then Exit Sub
        If tc_rent.Text = 0 Then Exit Sub
        tc_prebul.Text = Porcentaje(tprecos.Text, tc_rent.Text)
    End Sub

    ''' <summary>
    ''' Adds unPorc percent on top of unMonto: 80 with 25 gives 80 + 20 = 100, and a negative
    ''' percentage discounts (100 with -10 gives 90). The result is rounded to the system's
    ''' configured decimal count.
    ''' </summary>
    Private Function Porcentaje(ByVal unMonto As Double, ByVal unPorc As Double) As Double
        Dim importe As Double
        If unPorc = 0 Then
            importe = unMonto
        Else
            importe = unMonto + (unMonto * unPorc / 100)
        End If

        Return Math.Round(importe, inicioCentral.sys_cant_dec)
    End Function

    ''' <summary>
    ''' Same computation and rounding as Porcentaje.
    ''' </summary>
    Private Function Porcentaje2(ByVal unMonto As Double, ByVal unPorc As Double) As Double
        Dim importe As Double
        If unPorc = 0 Then
            importe = unMonto
        Else
            importe = unMonto + (unMonto * unPorc / 100)
        End If
        Return Math.Round(importe, inicioCentral.sys_cant_dec)
    End Function

    ''' <summary>
    ''' Concatenating with "" turns Nothing into an empty string, and doubling single quotes keeps
    ''' the value inside a quoted SQL literal, e.g. it's becomes it''s.
    ''' </summary>
    Private Function TextoSQL(ByVal valor As Object) As String
        Return CStr(valor & "").Replace("'", "''")
    End Function

    ''' <summary>
    ''' If the quantity dialog reports vHuboError, nothing is sent; otherwise the label gets the
    ''' code, description, list price 1 and the chosen quantity.
    ''' </summary>
    Private Sub EnviarAEtiquetasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnviarAEtiquetasToolStripMenuItem.Click
        Dim cant As Integer

        Dim cantidad As New Ventas_Cant_Man
        cantidad.ShowDialog()
        If cantidad.vHuboError Then cantidad.Dispose() : Exit Sub
        cant = cantidad.RetornoCantidad
        cantidad.Dispose()

        INSERTO_ETIQUETA_PRODUCTO_CANT(tcod.Text, tdes.Text, tpre1.Text, cant)

    End Sub

    ''' <summary>
    ''' The current texts are captured before refilling because reloading the combos replaces their
    ''' items and would lose the user's selections.
    ''' </summary>
    Private Sub mrefresh_Click(sender As Object, e As EventArgs) Handles mrefresh.Click
        Dim viva As String = civa.Text
        Dim vprov As String = cprov.Text
        Dim vmar As String = cmar.Text
        Dim vrub As String = crub.Text
        Dim vrub2 As String = crub2.Text
        Dim vrub3 As String = crub3.Text

        LIBRERIAS.LlenoCombo_IVA(civa)
        LIBRERIAS.LlenoCombo_PROVEEDORES(cprov)
        LIBRERIAS.LlenoCombo_RUBROS(crub, vclass_login.VPS_ID)
        ' Subrubro lists start with parent 0 here; the real lists are loaded when crub and crub2
        ' are restored below.
        LIBRERIAS.LlenoCombo_SUBRUBROS(crub2, 0)
        LIBRERIAS.LlenoCombo_SUBRUBROS3(crub3, 0)
        LIBRERIAS.LlenoCombo_MARCAS(cmar, vclass_login.VPS_ID)

        ' Restoring crub refills crub2 with that rubro's subrubros, and crub2 refills crub3, so
        ' the three are restored in that order.
        civa.Text = viva
        cprov.Text = vprov
        cmar.Text = vmar
        crub.Text = vrub
        crub2.Text = vrub2
        crub3.Text = vrub3
    End Sub

#Region "Imagenes"

    ''' <summary>
    ''' GuardoImagen runs whether or not a new file was accepted, so it stores whatever picture
    ''' pImagenTipo currently shows.
    ''' </summary>
    Private Sub bSubirImagen_Click(sender As Object, e As EventArgs) Handles bSubirImagen.Click
        If vedicion = False Then
            MsgBox("No se puede incorporar una imagen " & vbCrLf & vbCrLf & "Seleccione un Producto", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        abrir_imagen()
        GuardoImagen()
    End Sub

    Private Sub GuardoImagen()

        ' Deleting before inserting keeps a single image row per product and VPS.
        ExecuteSimple("DELETE FROM productos_imagen WHERE prod_id='" & TextoSQL(tcod.Text) & "' AND vps_id = " & vclass_login.VPS_ID & " ")
        ' ODBC binds ? markers by position, so the parameters below must be added in the order
        ' product id, then image bytes; their names are ignored.
        Dim ins_img As String = "INSERT INTO productos_imagen (prod_id, imagen, vps_id) VALUES (?, ?," & vclass_login.VPS_ID & " ) "

        Dim cmd As OdbcCommand = New OdbcCommand(ins_img, CONN)
        Try

            Dim ms As New MemoryStream
            ' The picture is re-encoded as JPEG whatever format the source file had.
            pImagenTipo.Image.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
            cmd.Parameters.Add("", OdbcType.VarChar).Value = tcod.Text
            cmd.Parameters.Add("", OdbcType.VarBinary).Value = ms.ToArray
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

    ''' <summary>
    ''' Leaves pImagenTipo unchanged when the dialog is cancelled or the file exceeds the limit.
    ''' </summary>
    Private Sub abrir_imagen()
        Dim direccion As String
        Dim Mensaje As New OpenFileDialog

        With Mensaje
            .InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            .Filter = "Archivos de imágen(*.jpg)|*.jpg|All Files (*.*)|*.*"
            .FilterIndex = 1
            .RestoreDirectory = True
        End With

        If Mensaje.ShowDialog = Windows.Forms.DialogResult.OK Then
            direccion = Mensaje.FileName
            ' A getTamFile result above 100 is rejected; the message describes this as 100k.
            If getTamFile(direccion) > 100 Then
                MsgBox("Error, la imagen no debe superar los 100k", MsgBoxStyle.Critical, vsistema_nombre)
                Exit Sub
            End If
            pImagenTipo.Image = Image.FromFile(direccion)
        End If
    End Sub

    ''' <summary>
    ''' A missing row and a NULL image column both show the placeholder resource.
    ''' </summary>
    Private Sub CargarImagen()
        Dim vsql As String = "SELECT imagen FROM productos_imagen where prod_id=? AND vps_id = " & vclass_login.VPS_ID & "  "
        Dim cmd As OdbcCommand = New OdbcCommand(vsql, CONN)
        cmd.Parameters.Add("", OdbcType.VarChar).Value = tcod.Text
        Dim dr As OdbcDataReader
        dr = cmd.ExecuteReader

        If dr.Read Then
            If Not dr.IsDBNull(0) Then
                ' GetBytes with a Nothing buffer returns the field length; VB array bounds are
                ' inclusive, so a 5000-byte image declares data(4999), which holds exactly 5000
                ' bytes.
                Dim data(CInt(dr.GetBytes(0, 0, Nothing, 0, Integer.MaxValue) - 1)) As Byte
                dr.GetBytes(0, 0, data, 0, data.Length)
                Dim ms As New MemoryStream(data)
                pImagenTipo.Image = Image.FromStream(ms)
            Else
                pImagenTipo.Image = My.Resources.imagen_no_disponible2
            End If
        Else
            pImagenTipo.Image = My.Resources.imagen_no_disponible2
        End If
        ' The reader is closed so the shared CONN can run later commands.
        dr.Close()
    End Sub

#End Region

    ''' <summary>
    ''' Does nothing unless synchronisation is enabled, and looks up the remote product by tcodalt
    ''' rather than tcod.
    ''' </summary>
    Private Sub bVerRemoto_Click(sender As Object, e As EventArgs) Handles bVerRemoto.Click

        If inicioCentral.com_sincroniza = 0 Then
            Exit Sub
        End If

        'LE PASO EL CODIGO 
        Productos_DET_REMOTO.unCodigo = tcodalt.Text
        Productos_DET_REMOTO.ShowDialog()


    End Sub


    ''' <summary>
    ''' The subrubro list depends on the rubro id, which is why mrefresh restores crub before crub2.
    ''' </summary>
    Private Sub crub_SelectedIndexChanged(sender As Object, e As EventArgs) Handles crub.SelectedIndexChanged
        Dim vrubid As Integer = Recupero_RUBRO_ID(crub.Text)
        LlenoCombo_SUBRUBROS(crub2, vrubid)
        vFechaUltimActualizacion = True
    End Sub

    Private Sub crub2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles crub2.SelectedIndexChanged
        Dim vsubrubid As Integer = Recupero_SUBRUBRO_ID(crub2.Text)
        LlenoCombo_SUBRUBROS3(crub3, vsubrubid)
        vFechaUltimActualizacion = True
    End Sub

    ''' <summary>
    ''' Only the list 1 path reaches CalculoNetoProducto, which reads civa. The markups themselves
    ''' do not use the IVA rate, and when crent is unchecked the net label is not refreshed here.
    ''' </summary>
    Private Sub civa_SelectedValueChanged(sender As Object, e As EventArgs) Handles civa.SelectedValueChanged
        If crent.Checked = True Then
            CalculoPrecio1()
            CalculoPrecio2()
            CalculoPrecio3()
            CalculoPrecio4()
            CalculoPrecio5()
        End If
        vFechaUltimActualizacion = True
    End Sub


    ''' <summary>
    ''' List prices follow the cost only when crent is checked, but the cost and net calculations
    ''' always run. With crent checked, the net is computed twice: once inside CalculoPrecio1 and
    ''' once at the end.
    ''' </summary>
    Private Sub tprecos_TextChanged(sender As Object, e As EventArgs) Handles tprecos.TextChanged
        If crent.Checked = True Then
            CalculoPrecio1()
            CalculoPrecio2()
            CalculoPrecio3()
            CalculoPrecio4()
            CalculoPrecio5()
        End If
        vFechaUltimActualizacion = True
        CalculoPrecioCosto()
        CalculoNetoProducto()
    End Sub

    Private Sub civa_SelectedIndexChanged(sender As Object, e As EventArgs) Handles civa.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Internal tax is tpre1 × timpInterno / 100, rounded to 2 decimals. It is subtracted from the
    ''' cost, and then the IVA part from CalculoIVA_Producto is removed. For example, tpre1 130 and
    ''' timpInterno 10 give 13, so a cost of 100 leaves 87 before IVA.
    ''' </summary>
    Private Sub CalculoNetoProducto()
        Dim iva As Double = 0
        Dim vImpSin As Double = 0
        Dim hand As Double = 0

        If IsNumeric(tprecos.Text) = False Then
            lneto.Text = ""
            Exit Sub
        End If

        ' Here lneto keeps its previous text, since only lImpIntNeto is cleared.
        If IsNumeric(tpre1.Text) = False Then
            lImpIntNeto.Text = ""
            Exit Sub
        End If

        hand = tprecos.Text

        ' With a non-numeric internal tax, vImpSin stays 0 and lImpIntNeto keeps its old text.
        If IsNumeric(timpInterno.Text) Then
            vImpSin = Math.Round((tpre1.Text * timpInterno.Text) / 100, 2)
            lImpIntNeto.Text = "Imp Int $" & vImpSin.ToString
        End If


        If IsNumeric(tprecos.Text) Then
            iva = Recupero_IVA_VAL(civa.Text)
            hand = hand - vImpSin
            lneto.Text = "Neto $" & Math.Round(hand - CalculoIVA_Producto(hand, iva), 2).ToString
        End If
    End Sub


#Region "Materia Prima"

    Private Sub AGREGAR_MATERIA_PRIMA_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        AgregoUnProducto_MATERIA_PRIMA()
    End Sub

    ''' <summary>
    ''' The product selector is locked to raw-material mode, so only raw materials can be picked.
    ''' </summary>
    Private Sub AgregoUnProducto_MATERIA_PRIMA()

        Dim Lista_Producto As New Productos_BUS_OBJ

        If vedicion = False Then
            Exit Sub
        End If

        Lista_Producto.cmatprim.Checked = True
        Lista_Producto.cmatprim.Enabled = False
        Lista_Producto.vLlamado_por = "MateriaPrima"
        Lista_Producto.ShowDialog()
        Dim unProd As New Productos_CLASS(Lista_Producto.RetornoProducto, cvps.SelectedValue, 0)
        Lista_Producto.Dispose()
        ' vseleccion is false when the selector closed without a choice; the row is only written
        ' after this check.
        If Lista_Producto.vseleccion = False Then
            Exit Sub
        End If


        'grabo el producto
        If Existe_Producto_en_Materia_Prima(tcod.Text, unProd.codigo_producto) = True Then
            MsgBox("Ya existe la materia prima en la grilla de produccion", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        ' A new raw material always starts with quantity 1, which is edited later through
        ' ModificarCantidad.
        Dim sql As String = " INSERT INTO productos_matprim(prod_id, matprim_id, prod_descrip, cant)  VALUES ('" & TextoSQL(tcod.Text) & "', '" & TextoSQL(unProd.codigo_producto) & "','" & TextoSQL(unProd.descrip_producto) & "', '1'  )"
        ExecuteTransaction(sql)
        Dim Det As String = "Agrega Materia Prima a Producto"
        Dim accion As String = "Prod ID:" & tcod.Text & " | MatPrim: " & unProd.codigo_producto & " | Descripcion: " & unProd.descrip_producto
        CargoEventoLogQuery(Det, accion, sql)


        ACTUALIZO_GRILLA_MATERIA_PRIMA()

    End Sub

    ''' <summary>
    ''' Reloads through a fresh adapter on CONN_STRING. The column indexes below follow the SELECT
    ''' order, and the ProdID column is hidden.
    ''' </summary>
    Private Sub ACTUALIZO_GRILLA_MATERIA_PRIMA()

        Try
            Dim sql As String = "SELECT prod_id as ProdID, matprim_id as Codigo, prod_descrip as Descripcion, cant as Cantidad FROM productos_matprim  WHERE prod_id = ? "
            Dim adapter As New System.Data.Odbc.OdbcDataAdapter(sql, class_ConexionODBC.CONN_STRING)
            ' The parameter name is ignored by ODBC; the value binds to the single ? marker.
            adapter.SelectCommand.Parameters.AddWithValue("@prod_id", tcod.Text)
            Dim table As New DataTable
            adapter.Fill(table)

            grilla_produccion.DataSource = table

            grilla_produccion.Columns(0).Width = 5
            grilla_produccion.Columns(0).Visible = False
            grilla_produccion.Columns(1).Width = 120
            grilla_produccion.Columns(2).Width = 400
            grilla_produccion.Columns(3).Width = 80
            grilla_produccion.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            lcant_prod_aso.Text = "Cantidad de Registros: " & grilla_produccion.Rows.Count.ToString

        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' The dialog is prefilled with the current quantity from column 3. The result is stored as an
    ''' Integer, so fractional raw-material quantities are not kept.
    ''' </summary>
    Private Sub ModificarCantidadToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ModificarCantidadToolStripMenuItem.Click
        If vedicion = False Then
            Exit Sub
        End If

        If grilla_produccion.Rows.Count = 0 Then
            Exit Sub
        End If

        Dim cant As New Ventas_Cant_Man
        cant.tcant.Text = grilla_produccion.Item(3, grilla_produccion.CurrentCell.RowIndex).Value
        cant.ShowDialog()

        Dim unacantidad As Integer = 0
        unacantidad = cant.RetornoCantidad
        cant.Dispose()

        ' Column 1 of the current row holds matprim_id, which together with tcod identifies the
        ' row to update.
        Dim sql As String = " UPDATE productos_matprim SET cant= '" & unacantidad & "'" _
        & " " _
        & "  WHERE prod_id = '" & TextoSQL(tcod.Text) & "' AND matprim_id= '" & TextoSQL(grilla_produccion.Item(1, grilla_produccion.CurrentRow.Index).Value) & "' "
        ExecuteTransaction(sql)

        CargoEventoLogQuery("Modifica Materia Prima a Producto", "Prod ID:" + tcod.Text + " | MatPrim: " + grilla_produccion.Item(1, grilla_produccion.CurrentRow.Index).Value + " | Descripcion: " + grilla_produccion.Item(2, grilla_produccion.CurrentRow.Index).Value + " | Cant: " + unacantidad.ToString, sql)

        ACTUALIZO_GRILLA_MATERIA_PRIMA()
    End Sub

    ''' <summary>
    ''' Deletes the selected raw material without asking for confirmation.
    ''' </summary>
    Private Sub MenuEliminarMatPrim_Click(sender As Object, e As EventArgs) Handles MenuEliminarMatPrim.Click
        If vedicion = False Then
            Exit Sub
        End If

        If grilla_produccion.Rows.Count = 0 Then
            Exit Sub
        End If

        Dim sql As String = " DELETE FROM  productos_matprim " _
        & " WHERE prod_id = '" & TextoSQL(tcod.Text) & "' AND matprim_id= '" & TextoSQL(grilla_produccion.Item(1, grilla_produccion.CurrentRow.Index).Value) & "' "

        ExecuteTransaction(sql)


        ' The log reads the grid row before ACTUALIZO_GRILLA_MATERIA_PRIMA replaces the
        ' DataSource; logging after the refresh would read a different or missing row.
        CargoEventoLogQuery("Elimina Materia Prima a Producto", "Prod ID:" + tcod.Text + " | MatPrim: " + grilla_produccion.Item(1, grilla_produccion.CurrentRow.Index).Value + " | Descripcion: " + grilla_produccion.Item(2, grilla_produccion.CurrentRow.Index).Value, sql)
        ACTUALIZO_GRILLA_MATERIA_PRIMA()
    End Sub

#End Region

    ''' <summary>
    ''' Raw material and production are mutually exclusive. Unchecking cproduccion here also fires
    ''' its handler, which detaches the production tab.
    ''' </summary>
    Private Sub cmatprim_CheckedChanged(sender As Object, e As EventArgs) Handles cmatprim.CheckedChanged
        If cmatprim.Checked = True Then
            cproduccion.Checked = False
            cproduccion.Visible = False
        Else
            cproduccion.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Setting Parent to Nothing removes the tab page from the Tab control, and assigning Tab adds
    ''' it back.
    ''' </summary>
    Private Sub cproduccion_CheckedChanged(sender As Object, e As EventArgs) Handles cproduccion.CheckedChanged
        If cproduccion.Checked = False Then
            TabPage5.Parent = Nothing
        Else
            TabPage5.Parent = Tab
        End If
    End Sub

    ''' <summary>
    ''' vedicion = False makes the next save treat the form as a new product. The old code goes into
    ''' vSeClono before tcod is cleared, so the clone's origin can still be recorded.
    ''' </summary>
    Private Sub bClonarProducto_Click(sender As Object, e As EventArgs) Handles bClonarProducto.Click
        vedicion = False
        tcod.ReadOnly = False
        vSeClono = " | Clonado de " & tcod.Text
        tcod.Text = ""
    End Sub

    Private Sub tpre3_TextChanged(sender As Object, e As EventArgs) Handles tpre3.TextChanged
        vFechaUltimActualizacion = True
    End Sub

    Private Sub csubprod_CheckedChanged(sender As Object, e As EventArgs) Handles csubprod.CheckedChanged
        If csubprod.Checked = False Then
            TabPage6.Parent = Nothing
        Else
            TabPage6.Parent = Tab
        End If
    End Sub

    ''' <summary>
    ''' Subproducts are joined to productos on both id and vps_id to get cost and stock. PTotal is
    ''' computed in SQL as cant × prod_preven, e.g. 3 × 15 = 45.
    ''' </summary>
    Private Sub ACTUALIZO_GRILLA_SUBPRODUCTOS()

        Try
            Dim vctop As String = "SELECT s.prod_id as ProdID, subprod_id as Codigo, prod_desc as Descripcion, cant as Cantidad, p.prod_precos as PCosto ,prod_preven as PUnit, (cant * prod_preven) as PTotal, p.prod_stock_act as Stock" _
            & " FROM productos_subprod s " _
            & " INNER JOIN productos p ON s.subprod_id = p.prod_id AND s.vps_id = p.vps_id " _
            & " WHERE s.prod_id = ? AND s.vps_id = " & vclass_login.VPS_ID & " "
            Dim adapter As New System.Data.Odbc.OdbcDataAdapter(vctop, class_ConexionODBC.CONN_STRING)
            adapter.SelectCommand.Parameters.AddWithValue("@prod_id", tcod.Text)
            Dim table As New DataTable
            adapter.Fill(table)

            Dim total As Double = 0
            Dim costo As Double = 0

            grilla_subprod.DataSource = table
            grilla_subprod.Columns(0).Width = 5
            grilla_subprod.Columns(0).Visible = False
            grilla_subprod.Columns(1).Width = 120
            grilla_subprod.Columns(2).Width = 400
            grilla_subprod.Columns(3).Width = 80
            grilla_subprod.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            grilla_subprod.Columns(4).Width = 80
            grilla_subprod.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            grilla_subprod.Columns(5).Width = 80
            grilla_subprod.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            grilla_subprod.Columns(6).Width = 80
            grilla_subprod.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            grilla_subprod.Columns(7).Width = 80
            grilla_subprod.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            total = 0
            ' TOTAL is the sum of the PTotal column (6). COSTO is computed from the cost column
            ' (4) together with the quantity column (3).
            total = SumoColumna(6)

            costo = 0
            costo = SumoColumna_x_cant(4, 3)

            ltotal.Text = "TOTAL $ " & total.ToString

            lcosto.Text = "COSTO $ " & costo.ToString

        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Edits quantity, unit price and description of the selected subproduct, keyed by product,
    ''' subproduct id and VPS.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        If vedicion = False Then
            Exit Sub
        End If

        If grilla_subprod.Rows.Count = 0 Then
            Exit Sub
        End If

        Dim cantp As New Ventas_PRE_Man
        cantp.tcantidad.Text = grilla_subprod.Item(3, grilla_subprod.CurrentCell.RowIndex).Value
        cantp.tprecio.Text = grilla_subprod.Item(5, grilla_subprod.CurrentCell.RowIndex).Value
        cantp.tdes.Text = grilla_subprod.Item(2, grilla_subprod.CurrentCell.RowIndex).Value
        cantp.ShowDialog()
        Dim unacantidad As Double = 0
        Dim tipRef As Double = 0
        Dim tdescrip As String = ""
        unacantidad = cantp.RetornoCantidad
        tipRef = cantp.RetornoPrecio
        tdescrip = cantp.RetornoDescripcion
        cantp.Dispose()

        ' The numeric values go through Convertir before being embedded in the SQL, and the
        ' description through TextoSQL.
        Dim sql As String = " UPDATE productos_subprod SET cant= '" & Convertir(unacantidad) & "' ,prod_preven= '" & Convertir(tipRef) & "'" _
        & ", prod_desc= '" & TextoSQL(tdescrip) & "' " _
        & " WHERE prod_id = '" & TextoSQL(tcod.Text) & "' AND subprod_id= '" & TextoSQL(grilla_subprod.Item(1, grilla_subprod.CurrentRow.Index).Value) & "' AND vps_id = " & vclass_login.VPS_ID & " "
        ExecuteTransaction(sql)

        CargoEventoLogQuery("Modifica SubProducto", "Prod ID:" + tcod.Text + " | SubProdID: " + grilla_subprod.Item(1, grilla_subprod.CurrentRow.Index).Value + " | Descripcion: " + tdescrip + " | Cant: " + unacantidad.ToString + " | Precio: " + tipRef.ToString + " | VPS: " + vclass_login.VPS_ID.ToString, sql)

        ACTUALIZO_GRILLA_SUBPRODUCTOS()

        ' This runs after the UPDATE and the grid reload, so the automatic cost is recomputed from
        ' the stored subproduct rows including the new values.
        If cgestioncosto.Text = "AUTOMATICO" Then   'CALCULA COSTOS DE SUBPRODUCTOS
            tcostoProv.Text = Recupero_Costo_Automatico_SubProducto(tcod.Text)
            Guardar()   'guardo con costo automatica 
        End If

    End Sub

End Class
