' Lists products in an editable grid, filtered by supplier, brand, category, price list, code,
' description and negative stock. Load fills the filter combos and sets the decimal places.
' EjecutoConsulta then builds a query on view_productos, taking its WHERE clause from Condiciones,
' and binds the result to the grid. The shared vedicion flag marks unsaved edits: Load and each
' successful query clear it, and FormClosing checks it before letting the form close.
Imports System.Windows.Forms.DataGridViewCellStyle


Imports System.Data.Odbc


Partial Public Class Productos_MOD_OLD
    Inherits System.Windows.Forms.Form

    Private Sub Productos_MOD_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Confirmation is asked only while vedicion is True; answering No cancels the close, and
        ' Yes lets it proceed.
        If vedicion = True Then
            Dim result As MsgBoxResult = MessageBox.Show("NO SE HAN GUARDADO LOS CAMBIOS," & Chr(13) & _
               " ¿Esta seguro que desea salir?", vsistema_nombre, _
                         MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)

            If result = MsgBoxResult.No Then
                e.Cancel = True
            Else

            End If
        Else
            e.Cancel = False
        End If
    End Sub
    Private Sub Productos_MOD_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter is marked handled and replaced by a Tab keystroke, so pressing Enter moves focus
        ' to the next control.
        If e.KeyChar = Chr(Keys.Return) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub Productos_MOD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = vtitulo
        grilla.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        LIBRERIAS.LlenoCombo_PROVEEDORES(cprov)
        LIBRERIAS.LlenoCombo_MARCAS(cmar, vclass_login.VPS_ID)
        LIBRERIAS.LlenoCombo_RUBROS(crub, vclass_login.VPS_ID)
        ' The combos are emptied after filling so no filter applies at first: Condiciones skips
        ' the supplier filter on empty text, and the LIKE patterns become '%%'.
        cprov.Text = ""
        cmar.Text = ""
        crub.Text = ""
        cbus.Text = "Nro Pedido"
        vedicion = False

        ' With rounding checked, prices use 0 decimals; otherwise they use the system setting,
        ' e.g. 2 when sys_cant_dec is 2.
        vDecimal = IIf(credondeo.Checked = True, 0, inicioCentral.sys_cant_dec)

        LIBRERIAS.LlenoCombo_VPS(cVPS)
        cVPS.Text = vclass_login.VPS_DESC

        Dim toolTip1 As New ToolTip()
        toolTip1.ShowAlways = True
        toolTip1.SetToolTip(bCalcularPorRentabilidad, "Aplica el calculo sobre el costo unicamente a productos con rentabilidad distinta de 0.")
    End Sub


    Private Sub EjecutoConsulta()
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim SQLc As String = "SELECT prod_id as Codigo, prod_descrip as Descripcion, prod_precos as Costo ,prod_pre1 as Precio, prod_pre2 as Precio2, prod_pre3 as Precio3, prod_pre4 as Precio4, prod_pre5 as Precio5, prod_rent1 as Rent1, prod_rent2 as Rent2, prod_rent3 as Rent3, prod_rent4 as Rent4 , prod_rent5 as Rent5, prod_stock_act as Stock, prov_razsoc as Proveedor, prod_cod_alternativo FROM view_productos " & Condiciones() & " ORDER BY prod_descrip"
            Dim da As New OdbcDataAdapter(SQLc, class_ConexionODBC.CONN_STRING)
            If vCompra <> "" Then da.SelectCommand.Parameters.AddWithValue("?", tbusqueda.Text)
            Dim dt As New DataTable
            da.Fill(dt)
            Me.grilla.DataSource = dt 'LLENO GRILLA PRINCIPAL
            Me.TamanioColumnas()

            lcant.Text = "Cantidad en Seleccion: " & grilla.Rows.Count.ToString

            Me.Cursor = Cursors.Default

            ' The progress bar is ranged from 0 to the loaded row count.
            ProgressBar1.Maximum = grilla.Rows.Count
            ProgressBar1.Minimum = 0

            ' Freshly loaded rows hold no edits, so the flag is cleared to avoid a prompt on
            ' closing.
            vedicion = False

        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Function Condiciones() As String
        ' The always-true 1=1 lets every later clause start with AND, whether or not earlier
        ' filters were added.
        Dim condi As String = " WHERE 1= 1  "

        'estado
        If cneg.Checked = True Then
            condi += "AND prod_stock_act<0 "
        End If
        'proveedor
        If cprov.Text <> "" Then
            ' Single quotes are doubled so a supplier name like O'Neil stays inside the SQL
            ' literal.
            condi += " AND (prov_razsoc = '" & cprov.Text.Replace("'", "''") & "' ) "
        End If

        'lista de precios por vps
        If cVPS.Text <> "" Then
            ' Filters by the selected item's value rather than its displayed text.
            condi += "AND vps_id = '" & cVPS.SelectedValue & "' "
        End If

        ' These four filters are always appended; an empty box gives '%%', which matches any
        ' non-null value.
        condi += " and ((prod_descrip like '%" & tbus.Text.Replace("'", "''") & "%' ) AND (prod_id like '%" & tcod.Text.Replace("'", "''") & "%' )  AND (marca like '%" & cmar.Text.Replace("'", "''") & "%' ) AND (rubro like '%" & crub.Text.Replace("'", "''") & "%' )  ) "

        ' vCompra is inserted verbatim, so "12,15" yields prod_id IN (12,15).
        If vCompra <> "" Then condi += " AND prod_id IN (" & vCompra & ") "
        Return condi
    End Function
End Class
