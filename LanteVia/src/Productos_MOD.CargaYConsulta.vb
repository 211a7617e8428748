Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.Odbc
Imports Microsoft.VisualBasic

Partial Public Class Productos_MOD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The question is asked only while vedicion is set, which happens after a grid edit or a
    ''' calculation. No is the default button, so pressing Enter keeps the form open.
    ''' </summary>
    Private Sub Productos_MOD_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If vedicion Then
            Dim resp_msg As Microsoft.VisualBasic.MsgBoxResult
            resp_msg = MessageBox.Show("NO SE HAN GUARDADO LOS CAMBIOS," & Chr(13) & " ¿Esta seguro que desea salir?", mod_declaraciones.vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
            If resp_msg = Microsoft.VisualBasic.MsgBoxResult.No Then
                e.Cancel = True
            End If
        Else
            e.Cancel = False
        End If
    End Sub

    ''' <summary>
    ''' Enter is swallowed and sent on as Tab, so it moves focus to the next control instead of
    ''' acting on the current one.
    ''' </summary>
    Private Sub Productos_MOD_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Return) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub Productos_MOD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Text = vtitulo

        grilla.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText

        LlenoCombo_PROVEEDORES(cprov)
        LlenoCombo_MARCAS(cmar, mod_declaraciones.vclass_login.VPS_ID)
        LlenoCombo_RUBROS(crub, mod_declaraciones.vclass_login.VPS_ID)

        ' The combos are filled first and then blanked, so no supplier, brand or category filter
        ' is preset. Condiciones skips a filter when its text is blank.
        cprov.Text = ""
        cmar.Text = ""
        crub.Text = ""

        cbus.Text = "Nro Pedido"

        vedicion = False

        ' CalculoPrecio rounds each price to vDecimal places. With rounding checked, 12.3456
        ' becomes 12. Otherwise, with two system decimals, it becomes 12.35.
        vDecimal = IIf(credondeo.Checked, 0, inicioCentral.sys_cant_dec)

        LlenoCombo_VPS(cVPS)
        ' The logged-in user's entry is preselected, so Condiciones filters on its SelectedValue
        ' by default.
        cVPS.Text = mod_declaraciones.vclass_login.VPS_DESC

        LlenoComboCAPLI()

        Dim tooltip1 As New ToolTip()
        tooltip1.ShowAlways = True

    End Sub

    Private Sub LlenoComboCAPLI()
        capli.Items.Clear()
        capli.Items.Add("Costo Prov")
        capli.Items.Add("Formula 1")
        capli.Items.Add("Formula 2")
        capli.Items.Add("Formula 3")
        capli.Items.Add("Costo Flete")
        capli.Items.Add("Todas Listas Precios")
        capli.Items.Add("Lista Precio 1")
        capli.Items.Add("Lista Precio 2")
        capli.Items.Add("Lista Precio 3")
        capli.Items.Add("Lista Precio 4")
        capli.Items.Add("Lista Precio 5")
        capli.Items.Add("Todas Rentabilidades")
        capli.Items.Add("Rentabilidad 1")
        capli.Items.Add("Rentabilidad 2")
        capli.Items.Add("Rentabilidad 3")
        capli.Items.Add("Rentabilidad 4")
        capli.Items.Add("Rentabilidad 5")
    End Sub

    Private Sub EjecutoConsulta()
        Try
            Cursor = Cursors.WaitCursor

            Dim mSQL As String

            ' Other methods read and write the grid through column index constants, so the order
            ' of this select list has to stay in step with them.
            mSQL = "SELECT prod_id as Codigo, prod_descrip as Descripcion, costo_prov as CostoPro,tp1 as F1,tp2 as F2,tp3 as F3, costo_flete as Flete,prod_precos as Costo ,prod_pre1 as Precio, prod_pre2 as Precio2, prod_pre3 as Precio3, prod_pre4 as Precio4, prod_pre5 as Precio5, prod_rent1 as Rent1, prod_rent2 as Rent2, prod_rent3 as Rent3, prod_rent4 as Rent4 , prod_rent5 as Rent5, prod_stock_act as Stock, prov_razsoc as Proveedor, vps_id, gestion_cos_subprod FROM view_productos " & Condiciones() & " ORDER BY prod_descrip"
            Dim da As New Odbc.OdbcDataAdapter(mSQL, class_ConexionODBC.CONN_STRING)
            ' Only the purchase subquery in vCompra contains a ?, so the search text is bound only
            ' when that subquery is set.
            If vCompra <> "" Then da.SelectCommand.Parameters.AddWithValue("?", tbusqueda.Text)

            Dim dt As New DataTable
            da.Fill(dt)

            grilla.DataSource = dt

            ' The columns exist only once the table is bound, so sizing has to come after setting
            ' DataSource.
            TamanioColumnas()

            lcant.Text = "Cantidad en Seleccion: " + grilla.Rows.Count.ToString

            Cursor = Cursors.Default

            ' The calculation loops set Value from 0 up to the row count minus 1, which stays
            ' within this maximum.
            ProgressBar1.Maximum = grilla.Rows.Count
            ProgressBar1.Minimum = 0

            ' A fresh load has no pending edits, so the next query or close does not ask for
            ' confirmation.
            vedicion = False
        Catch ex As Exception
            ' On failure the previous grid contents and the edit flag are left as they were.
            MessageBox.Show("Error al abrir la base de datos" & Chr(13) & Chr(10) & ex.Message)
            Cursor = Cursors.Default
        End Try
    End Sub


End Class
