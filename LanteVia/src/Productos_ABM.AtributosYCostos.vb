' Manages the product form's attribute grid, per-product yes/no flags, cost calculation, label
' sending and subproducts. Attribute rows are copied into the edit controls by double-click or
' menu and deleted with a DELETE that is audited before the grid is refreshed. Each cost input
' recomputes the cost on every text change: provider cost goes through up to three percentage
' steps, freight is added into tprecos, and then CalculoPrecioBulto runs. Many other handlers only
' raise the shared flag vFechaUltimActualizacion. Adding a subproduct inserts a row, and under
' AUTOMATICO cost management the derived cost is pulled into tcostoProv and Guardar is called.
Imports System.Data.Odbc
Imports System.Data.OleDb

Partial Public Class Productos_ABM
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Copies the selected row of grilla_atributos into the edit controls. Columns 0 to 4 fill
    ''' catt1, tatt_det1, catt2, tatt_det2 and tatt_stock in that order, column 5 is the attribute
    ''' ID and column 7 drives chab_att. An empty grid leaves every control and flag untouched.
    ''' </summary>
    Private Sub EditoItem_Atributo()
        ' EDITO UN ITEM QUE EXISTE
        If grilla_atributos.Rows.Count = 0 Then Exit Sub
        
        ' Column 5 is the same ID column that the delete handler uses in its WHERE clause.
        vEditAtt_ID = grilla_atributos.Item(5, grilla_atributos.CurrentCell.RowIndex).Value ' atributo base
        tatt_id.Text = vEditAtt_ID.ToString
       
        catt1.Text = grilla_atributos.Item(0, grilla_atributos.CurrentCell.RowIndex).Value
        tatt_det1.Text = grilla_atributos.Item(1, grilla_atributos.CurrentCell.RowIndex).Value
        catt2.Text = grilla_atributos.Item(2, grilla_atributos.CurrentCell.RowIndex).Value
        tatt_det2.Text = grilla_atributos.Item(3, grilla_atributos.CurrentCell.RowIndex).Value
        tatt_stock.Text = grilla_atributos.Item(4, grilla_atributos.CurrentCell.RowIndex).Value

        ' Only the exact text "SI" checks the box. Any other value, including an empty cell,
        ' unchecks it.
        chab_att.Checked = IIf(grilla_atributos.Item(7, grilla_atributos.CurrentCell.RowIndex).Value = "SI", True, False)

        vEditAtributo = True 'indico que estoy modificando el atributo

    End Sub

    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click
        EditoItem_Atributo()
    End Sub

    ''' <summary>Agregar Atributo: the fields go back to a new attribute, so the next save adds one.</summary>
    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click
        NuevoAtributo()
    End Sub

    Private Sub grilla_atributos_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla_atributos.DoubleClick
        EditoItem_Atributo()
    End Sub

    ''' <summary>
    ''' Adds up column unaCol over every grid row and rounds to inicioCentral.sys_cant_dec decimals.
    ''' Val reads only a leading number with "." as decimal point, so empty or text cells add 0 and
    ''' "2,5" adds 2. Example: cells "2.5", "3" and "" with sys_cant_dec = 2 give 5.5. An empty grid
    ''' returns 0.
    ''' </summary>
    Private Function SumoColumnaStock(ByVal unaCol As Integer) As Double
        SumoColumnaStock = 0
        Dim AcumStock As Double = 0
        If grilla_atributos.RowCount = 0 Then Exit Function
        Dim row As DataGridViewRow
        For Each row In Me.grilla_atributos.Rows
            AcumStock = AcumStock + Val(row.Cells(unaCol).Value)
        Next
        Return Math.Round(AcumStock, inicioCentral.sys_cant_dec)
    End Function


    Private Sub tcod_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tcod.TextChanged

    End Sub

    ''' <summary>
    ''' Writes the flag to the database as soon as the box changes. The early exit compares with
    ''' unProducto.VER_ATTRIBUTO_DESCRIP, so setting the box to the value already stored causes no
    ''' UPDATE.
    ''' </summary>
    Private Sub cVisualizaDescripcion_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cVisualizaDescripcion.CheckedChanged
        If tcod.Text = "" Then Exit Sub
        ' ESTE CHECK FUE MODIFICADO POR EL USUARIO, ACTUALIZO EL PRODUCTOS 

        Dim bdatoOriginal As Boolean
        bdatoOriginal = IIf(unProducto.VER_ATTRIBUTO_DESCRIP = "SI", True, False)

        If bdatoOriginal = cVisualizaDescripcion.Checked Then Exit Sub ' LA DESCRIPCION ACTUAL DE LA DB ES IGUAL AL QUE DEJO EL USUARIO.. LO IGNORO

        'SI LLEGO HASTA ACA, HUBO UN CAMBIO,  LO MODIFICO EN LA DB.

        Dim dBase As String
        dBase = "NO"
        dBase = IIf(cVisualizaDescripcion.Checked = True, "SI", "NO")

        Dim sSQL As String
        ' Single quotes in the code are doubled so the literal stays closed. VPS_ID is appended
        ' without quotes as a number.
        sSQL = " UPDATE productos SET ver_att_desc = '" & dBase & "' " & " WHERE prod_id = '" & Replace(tcod.Text, "'", "''") & "' " & " AND vps_id = " & vclass_login.VPS_ID & " "
        ExecuteTransaction(sSQL)
        ' Keeps the in-memory product in step with the row, so the next toggle is compared with
        ' what was just written.
        unProducto.VER_ATTRIBUTO_DESCRIP = dBase

    End Sub

    ''' <summary>
    ''' Works only while vedicion is set and a row exists. The default button is No, so pressing
    ''' Enter cancels.
    ''' </summary>
    Private Sub menuEliminaAtributo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuEliminaAtributo.Click
        If vedicion = False Then Exit Sub
        If grilla_atributos.Rows.Count = 0 Then Exit Sub
        Dim Mensaje As MsgBoxResult
        Mensaje = MessageBox.Show("Esta seguro que desea eliminar el atributo seleccionado?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
        ' MessageBox.Show returns a DialogResult. Its No value equals MsgBoxResult.No, so this
        ' test catches the No answer.
        If Mensaje = MsgBoxResult.No Then Exit Sub

        Dim sSQL As String
        ' The attribute ID from column 5 is sent as a quoted string and scoped to the product code
        ' and VPS_ID.
        sSQL = " DELETE FROM  productos_att  WHERE prod_id = '" & Replace(tcod.Text, "'", "''") & "' AND id= '" & grilla_atributos.Item(5, grilla_atributos.CurrentRow.Index).Value & "' AND vps_id= " & vclass_login.VPS_ID & " "
        ExecuteTransaction(sSQL)

        ' AUDITORIAS
        Dim vModulo As String
        vModulo = "Eliminacion de Producto Atributo"
        ' The audit text reads the grid row before ACTUALIZO_GRILLA_ATRIBUTOS runs, so it still
        ' sees the deleted row. Column 2 is logged as the description.
        CargoEventoLogQuery(vModulo, "Prod ID:" & tcod.Text & " | AtributoID: " & grilla_atributos.Item(5, grilla_atributos.CurrentRow.Index).Value.ToString & " | Descripcion: " & grilla_atributos.Item(2, grilla_atributos.CurrentRow.Index).Value.ToString, sSQL)
        ACTUALIZO_GRILLA_ATRIBUTOS()
    End Sub

    ''' <summary>
    ''' Uses the default instance of PRODUCTOS_CAMBIO_CODIGO. The current code is copied in before
    ''' it opens modally, and its tcod is read back after it closes. Disposing the instance lets the
    ''' next use start from a fresh form.
    ''' </summary>
    Private Sub menuCambiarCodigo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuCambiarCodigo.Click

        PRODUCTOS_CAMBIO_CODIGO.vCodigoOriginal = tcod.Text
        PRODUCTOS_CAMBIO_CODIGO.lProdDesc.Text = tdes.Text
        PRODUCTOS_CAMBIO_CODIGO.tcod.Text = tcod.Text
        PRODUCTOS_CAMBIO_CODIGO.ShowDialog()

        ' An empty result leaves this form's code unchanged. Any other text replaces it.
        If PRODUCTOS_CAMBIO_CODIGO.tcod.Text <> "" Then
            tcod.Text = PRODUCTOS_CAMBIO_CODIGO.tcod.Text
        End If

        PRODUCTOS_CAMBIO_CODIGO.Dispose()
    End Sub

    ''' <summary>
    ''' Same pattern as cVisualizaDescripcion: no code means nothing happens, no change from
    ''' unProducto.BULTO_CANTIDAD_ACTUMULADA means no UPDATE, and otherwise the column and the
    ''' cached value are both updated.
    ''' </summary>
    Private Sub cBulk_Precio_Cantidades_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cBulk_Precio_Cantidades.CheckedChanged
        If tcod.Text = "" Then Exit Sub

        Dim bdatoOriginal As Boolean
        bdatoOriginal = IIf(unProducto.BULTO_CANTIDAD_ACTUMULADA = "SI", True, False)

        If bdatoOriginal = cBulk_Precio_Cantidades.Checked Then Exit Sub 'LO IGNORO

        'HUBO UN CAMBIO, LO MODIFICO EN LA DB.

        Dim dBase As String
        dBase = "NO"
        dBase = IIf(cBulk_Precio_Cantidades.Checked = True, "SI", "NO")

        Dim sSQL As String
        sSQL = " UPDATE productos SET bulk_cant_acu = '" & dBase & "' " & " WHERE prod_id = '" & Replace(tcod.Text, "'", "''") & "' " & " AND vps_id = " & vclass_login.VPS_ID & " "
        ExecuteTransaction(sSQL)
        unProducto.BULTO_CANTIDAD_ACTUMULADA = dBase

    End Sub

    ''' <summary>
    ''' Turns a typed "." into ",". The same substitution is made for freight, provider cost and the
    ''' three percentages, so decimals are typed the same way everywhere.
    ''' </summary>
    Private Sub tcantponderada_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tcantponderada.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub

    Private Sub tcosto_flete_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tcosto_flete.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub

    ''' <summary>
    ''' Starts from tcostoProv. Porcentaje is applied for tp1, then tp2, then tp3, each time to the
    ''' result of the step before. A step that is "0" or not numeric is skipped, and its text is set
    ''' to 0. Writing that text can raise the field's TextChanged, which runs this method again
    ''' nested. Non-numeric freight becomes 0. Example: cost 100, all percentages 0, freight 5 gives
    ''' tprecos 105. Non-numeric provider cost exits before any flag is set.
    ''' </summary>
    Private Sub CalculoPrecioCosto()
        If IsNumeric(tcostoProv.Text) = False Then Exit Sub
        Dim nro As Double = CDbl(tcostoProv.Text)
        vFechaUltimActualizacion = True

        If IsNumeric(tp1.Text) = True And tp1.Text <> "0" Then
            nro = Porcentaje(nro, tp1.Text)
        Else
            tp1.Text = 0
        End If

        If IsNumeric(tp2.Text) = True And tp2.Text <> "0" Then
            nro = Porcentaje(nro, tp2.Text)
        Else
            tp2.Text = 0
        End If

        If IsNumeric(tp3.Text) = True And tp3.Text <> "0" Then
            nro = Porcentaje(nro, tp3.Text)
        Else
            tp3.Text = 0
        End If

        If IsNumeric(tcosto_flete.Text) = False Then tcosto_flete.Text = 0

        tprecos.Text = nro + CDbl(tcosto_flete.Text)
        vModificaCosto = True

        ' The bulk price depends on the new tprecos, so it is recalculated last.
        CalculoPrecioBulto()

    End Sub

    Private Sub tcosto_flete_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tcosto_flete.TextChanged
        CalculoPrecioCosto()
    End Sub

    Private Sub tcostoProv_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tcostoProv.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub

    Private Sub tcostoProv_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tcostoProv.TextChanged
        CalculoPrecioCosto()
    End Sub

    Private Sub tp1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tp1.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub

    Private Sub tp1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tp1.TextChanged
        CalculoPrecioCosto()
    End Sub

    Private Sub tp2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tp2.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub

    Private Sub tp2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tp2.TextChanged
        CalculoPrecioCosto()
    End Sub

    Private Sub tp3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tp3.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub


    Private Sub bEnviarEtiquetas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bEnviarEtiquetas.Click
        EnvioEtiquetas()
    End Sub

    ''' <summary>
    ''' Needs a product code. Ventas_Cant_Man asks for the number of labels, and vHuboError aborts
    ''' without inserting. The price comes from Recupero_PRECIO_PRODUCTO, not from the form fields.
    ''' The label management form is requeried afterwards so it shows the new entry.
    ''' </summary>
    Private Sub EnvioEtiquetas()

        If tcod.Text = "" Then Exit Sub

        Dim VImpresiones As Integer
        Dim unform As New Ventas_Cant_Man
        unform.ShowDialog()
        If unform.vHuboError Then unform.Dispose() : Exit Sub
        VImpresiones = unform.RetornoCantidad
        unform.Dispose()

        Dim precio As Double = Recupero_PRECIO_PRODUCTO(tcod.Text)


        INSERTO_ETIQUETA_PRODUCTO_CANT(tcod.Text, tdes.Text, precio, VImpresiones)

        MsgBox("Producto enviado", MsgBoxStyle.Information, vsistema_nombre)
        Productos_GESTION_ETIQUETAS.EjecutoConsulta()
    End Sub

    ''' <summary>
    ''' A change in tc_rent recalculates only the bulk price, not the cost chain.
    ''' </summary>
    Private Sub tc_rent_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tc_rent.TextChanged
        CalculoPrecioBulto()
    End Sub

    ''' <summary>
    ''' This handler and the description, provider, cman, tpre2, tpre4 and tpre5 handlers below only
    ''' raise vFechaUltimActualizacion, with no recalculation.
    ''' </summary>
    Private Sub tpre1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tpre1.TextChanged
        vFechaUltimActualizacion = True
    End Sub

    Private Sub tpre2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tpre2.TextChanged
        vFechaUltimActualizacion = True
    End Sub

    Private Sub tp3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tp3.TextChanged
        CalculoPrecioCosto()
    End Sub

    Private Sub tpre4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tpre4.TextChanged
        vFechaUltimActualizacion = True
    End Sub

    Private Sub tpre5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tpre5.TextChanged
        vFechaUltimActualizacion = True
    End Sub

    Private Sub tdes_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tdes.TextChanged
        vFechaUltimActualizacion = True
    End Sub

    Private Sub cprov_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cprov.SelectedIndexChanged
        vFechaUltimActualizacion = True
    End Sub

    Private Sub cman_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cman.CheckedChanged
        vFechaUltimActualizacion = True
    End Sub

    ''' <summary>
    ''' Clamps numeric text to 0..100 by comparing it as a number. "150" becomes "100", which raises
    ''' this handler again and so runs CalculoNetoProducto a second time. Non-numeric text skips the
    ''' clamp but still recalculates.
    ''' </summary>
    Private Sub timpInterno_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timpInterno.TextChanged

        If IsNumeric(timpInterno.Text) Then
            If timpInterno.Text > 100 Then timpInterno.Text = "100"
            If timpInterno.Text < 0 Then timpInterno.Text = "0"
        End If

        CalculoNetoProducto()


    End Sub

    Private Sub AgregarSubProducto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        AgregoUnProducto_SUBPRODUCTO()
    End Sub

    ''' <summary>
    ''' Opens the product finder locked to the cmatprim filter and tagged "SubProducto". If
    ''' something is selected and it is not already a subproduct of this code, one row is inserted
    ''' with quantity 1 and the price from precio1_producto.
    ''' </summary>
    Private Sub AgregoUnProducto_SUBPRODUCTO()
        Dim unprod As New Productos_BUS_OBJ
        If vedicion = False Then Exit Sub

        unprod.cmatprim.Checked = True
        unprod.cmatprim.Enabled = False
        unprod.vLlamado_por = "SubProducto"
        unprod.ShowDialog()
        Dim vRetorno As New Productos_CLASS(unprod.RetornoProducto, vclass_login.VPS_ID, 0)
        unprod.Dispose()

        ' No selection in the finder means nothing is inserted or logged.
        If unprod.vseleccion = False Then Exit Sub

        If Existe_Producto_en_SubProducto(Me.tcod.Text, vRetorno.codigo_producto) = True Then
            MsgBox("El producto que intenta ingresar ya existe como subproducto", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        'AGREGO EL PRODUCTO
        Dim sSQL As String
        ' The price goes through Convertir before being placed in the SQL. The product code,
        ' subproduct code and description have their quotes doubled.
        sSQL = " INSERT INTO productos_subprod(prod_id, subprod_id, prod_desc, cant, prod_preven, vps_id) " & " VALUES ('" & Replace(Me.tcod.Text, "'", "''") & "', '" & Replace(vRetorno.codigo_producto, "'", "''") & "','" & Replace(vRetorno.descrip_producto, "'", "''") & "', '1','" & Convertir(vRetorno.precio1_producto) & "' , " & vclass_login.VPS_ID & " )"
        ExecuteTransaction(sSQL)

        CargoEventoLogQuery("Agregar SubProducto", "Prod ID:" & Me.tcod.Text & " | SubProdID: " & vRetorno.codigo_producto & " | Descripcion: " & vRetorno.descrip_producto & " | Precio: " & vRetorno.precio1_producto.ToString & " | VPS: " & vclass_login.VPS_ID.ToString, sSQL)


        ACTUALIZO_GRILLA_SUBPRODUCTOS()

        ' Under AUTOMATICO the cost is rebuilt from the subproducts. Writing tcostoProv raises
        ' CalculoPrecioCosto, and Guardar then saves the product.
        If cgestioncosto.Text = "AUTOMATICO" Then
            tcostoProv.Text = Recupero_Costo_Automatico_SubProducto(tcod.Text)
            Guardar()
        End If


    End Sub

    ''' <summary>
    ''' Saves the cost management mode and audits it. AUTOMATICO recomputes the cost and calls
    ''' Guardar, MANUAL only confirms, and any other text does neither.
    ''' </summary>
    Private Sub bGuardarGestionCostos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bGuardarGestionCostos.Click
        If tcod.Text = "" Then Exit Sub

        Dim sSQL As String
        sSQL = " UPDATE productos SET gestion_cos_subprod= '" & Replace(cgestioncosto.Text, "'", "''") & "'  " & " WHERE prod_id = '" & Replace(tcod.Text, "'", "''") & "' " & " AND vps_id = " & vclass_login.VPS_ID & " "
        ExecuteSimple(sSQL)

        CargoEventoLogQuery("Modifica Gestion Costo SubProducto", "Prod ID:" & tcod.Text & " | Gestion Costo: " & cgestioncosto.Text & " | VPS: " & vclass_login.VPS_ID.ToString, sSQL)

        If cgestioncosto.Text = "AUTOMATICO" Then
            tcostoProv.Text = Recupero_Costo_Automatico_SubProducto(tcod.Text)
            Guardar()
        End If

        If cgestioncosto.Text = "MANUAL" Then
            MsgBox("Se actualizo correctamente", MsgBoxStyle.Information, vsistema_nombre)
        End If

    End Sub

    Private Sub AbrirFichaProductoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirFichaProductoToolStripMenuItem.Click
        If grilla_subprod.RowCount = 0 Then Exit Sub
        AbroProducto()
    End Sub

    ''' <summary>
    ''' Opens a separate, non-modal instance of this form. The value in column 1 of grilla_subprod
    ''' is passed to RecuperoDatosProducto with the current VPS_ID, so several product forms can be
    ''' open at once.
    ''' </summary>
    Private Sub AbroProducto()
        'abro producto

        Dim unMantenimiento As New Productos_ABM
        unMantenimiento.Show()
        unMantenimiento.RecuperoDatosProducto(grilla_subprod.Item(1, grilla_subprod.CurrentRow.Index).Value, vclass_login.VPS_ID)
        unMantenimiento.Focus()

    End Sub
 
   
End Class
