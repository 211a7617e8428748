Imports System.Data.Odbc
''' <summary>
''' Control manual de stock (Productos / Control Manual de Stock): se agregan a la grilla los productos del
''' deposito elegido (por codigo o descripcion) y se escribe la cantidad contada de cada uno. Aplicar guarda el
''' control (control_stock_man y su detalle con el stock del sistema, el contado y la diferencia) y deja el stock
''' contado en el deposito, con su historial: en el deposito del usuario se reemplaza el stock
''' (REEMPLAZO_STOCK_PRODUCTO_O_Atributo) y en otro deposito se le suma la diferencia
''' (ALTERO_STOCK_PRODUCTO_O_Atributo_TO_VPS). Los productos sin cantidad contada no se tocan.
''' Productos_STOCK_CONTROL_MANUAL_PISTOLA_CODIGO es el mismo control leyendo codigos de barras.
''' </summary>
Public Class Productos_STOCK_CONTROL_MANUAL

    ''' <summary>Filas de la grilla: una por producto (o por atributo), clave Codigo + Atributo.</summary>
    Protected tabla As DataTable

    Private Sub Productos_STOCK_CONTROL_MANUAL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LlenoCombo_VPS_SegunEntidad(cvps, vclass_login.ent_id)
        cvps.Text = vclass_login.VPS_DESC
        Nuevo()
    End Sub

    Private Sub Productos_STOCK_CONTROL_MANUAL_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub Nuevo()
        tabla = New DataTable
        tabla.Columns.Add("Codigo", GetType(String))
        tabla.Columns.Add("Producto", GetType(String))
        tabla.Columns.Add("Proveedor", GetType(String))
        tabla.Columns.Add("Stock", GetType(Double))
        tabla.Columns.Add("Atributo", GetType(Double))
        tabla.Columns.Add("Contado", GetType(Double))
        tabla.Columns.Add("Diferencia", GetType(Double), "Contado - Stock")
        tabla.PrimaryKey = New DataColumn() {tabla.Columns("Codigo"), tabla.Columns("Atributo")}
        grilla.DataSource = tabla
        For Each col As DataGridViewColumn In grilla.Columns
            col.ReadOnly = col.Name <> "Contado"
        Next
        grilla.Columns("Atributo").Visible = False
        grilla.Columns("Producto").Width = 300
        grilla.Columns("Proveedor").Width = 180
        lcant.Text = "Productos en el Control: 0"
    End Sub

    ''' <summary>
    ''' Agrega a la grilla los productos del deposito elegido que cumplen la condicion (con sus ? en valores) y
    ''' que no estaban; devuelve los encontrados.
    ''' </summary>
    Protected Function Cargo(ByVal condicion As String, ByVal ParamArray valores() As Object) As DataTable
        Dim da As New OdbcDataAdapter("SELECT prod_id, prod_descrip, prov_razsoc, prod_stock_act, prod_id_att FROM view_productos WHERE vps_id = ? " & condicion, CONN_STRING)
        da.SelectCommand.Parameters.Add(New OdbcParameter("?", cvps.SelectedValue))
        For Each v As Object In valores
            da.SelectCommand.Parameters.Add(New OdbcParameter("?", v))
        Next
        Dim dt As New DataTable
        da.Fill(dt)
        For Each r As DataRow In dt.Rows
            If tabla.Rows.Find(New Object() {r(0), r(4)}) Is Nothing Then tabla.Rows.Add(r(0), r(1), r(2), r(3), r(4))
        Next
        lcant.Text = "Productos en el Control: " & tabla.Rows.Count.ToString
        Return dt
    End Function

    Private Sub bBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bBuscar.Click
        Cargo("AND (prod_id LIKE ? OR prod_descrip LIKE ?) ORDER BY prod_descrip", "%" & tbus.Text.Trim & "%", "%" & tbus.Text.Trim & "%")
    End Sub

    Private Sub tbus_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbus.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            bBuscar.PerformClick()
        End If
    End Sub

    ''' <summary>Otro deposito tiene otro stock: la grilla empieza de nuevo.</summary>
    Private Sub cvps_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cvps.SelectionChangeCommitted
        Nuevo()
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        Nuevo()
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub

    Private Sub grilla_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grilla.DataError
        MsgBox("La cantidad contada debe ser numerica", MsgBoxStyle.Critical, vsistema_nombre)
        e.ThrowException = False
    End Sub

    Private Sub menuGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGuardar.Click
        grilla.EndEdit()
        Me.BindingContext(tabla).EndCurrentEdit()
        Dim contados() As DataRow = tabla.Select("Contado IS NOT NULL")
        If contados.Length = 0 Then
            MsgBox("Ingrese la cantidad contada de al menos un producto", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        If MsgBox("Se aplicara el stock contado de " & contados.Length.ToString & " productos en el deposito " & cvps.Text & ". ¿Desea continuar?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, vsistema_nombre) <> MsgBoxResult.Yes Then Exit Sub
        Dim vps As Double = cvps.SelectedValue
        Dim Trans As OdbcTransaction = CONN.BeginTransaction()
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim cmd As New OdbcCommand("INSERT INTO control_stock_man (control_user, control_fecha) VALUES (?, NOW())", CONN, Trans)
            cmd.Parameters.Add(New OdbcParameter("?", vclass_login.NombreUsuario))
            cmd.ExecuteNonQuery()
            Dim control_id As Double = LastInsertID(Trans)
            Dim forma As String = "Control Manual de Stock Nro " & control_id.ToString
            cmd.CommandText = "INSERT INTO control_stock_man_det (control_id, prod_id, prod_desc, prod_prov, prod_stock_act, prod_stock_cont, prod_dif, att_id) VALUES (?, ?, ?, ?, ?, ?, ?, ?)"
            For Each r As DataRow In contados
                cmd.Parameters.Clear()
                For Each v As Object In New Object() {control_id, r("Codigo"), r("Producto"), r("Proveedor"), r("Stock"), r("Contado"), r("Diferencia"), r("Atributo")}
                    cmd.Parameters.Add(New OdbcParameter("?", v))
                Next
                cmd.ExecuteNonQuery()
                Dim fallo As Boolean
                If vps = vclass_login.VPS_ID Then
                    fallo = REEMPLAZO_STOCK_PRODUCTO_O_Atributo(r("Atributo"), r("Codigo"), r("Contado"), forma, 0, Trans)
                Else
                    fallo = ALTERO_STOCK_PRODUCTO_O_Atributo_TO_VPS(r("Atributo"), r("Codigo"), r("Contado") - Stock_Producto_VPS(r("Codigo"), r("Atributo"), Trans, vps), forma, 0, Trans, vps, "")
                End If
                If fallo Then Throw New Exception("No se pudo actualizar el stock del producto " & r("Codigo"))
            Next
            Trans.Commit()
            Me.Cursor = Cursors.Default
            CargoEventoLog("Control Manual de Stock", forma & " | Productos: " & contados.Length.ToString & " | VPS: " & cvps.Text)
            MsgBox("El control de stock Nro " & control_id.ToString & " fue aplicado correctamente.", MsgBoxStyle.Information, vsistema_nombre)
            Nuevo()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Try
                Trans.Rollback()
            Catch
            End Try
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, vsistema_nombre)
        End Try
    End Sub
End Class
