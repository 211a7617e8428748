' Lists products in a grid, filtered by provider, rubro, marca, description text and stock
' conditions, and can export the grid to CSV, print a report or open a product. Load fills the
' three combos and selects the catch-all entry in each. Condiciones is the shared piece: it builds
' the WHERE clause from the current control values, and both the grid query and the printed report
' use it, so they apply the same filters. Double-clicking a row opens the product editor with that
' row's code.
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.IO

Public Class Productos_INF_STOCK
    Private bindingSource1 As New BindingSource
    Private AdaptadorDeDatos As New SqlDataAdapter
    Dim vtitulo As String = "Informe de Stock"

    Private Sub Productos_INF_STOCK_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' An apostrophe typed while the form handles the key becomes an acute accent, which keeps
        ' single quotes out of text that Condiciones puts inside SQL literals.
        If e.KeyChar = "'" Then e.KeyChar = "´"
    End Sub
    Private Sub Logs_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ltitulo.Text = vtitulo
        Me.Text = vtitulo

        LlenoCombo_PROVEEDORES(cprov)
        cprov.Items.Add("TODOS")
        cprov.Text = "TODOS"

        LlenoCombo_RUBROS(crub, vclass_login.VPS_ID)
        crub.Items.Add("Todos")
        crub.Text = "Todos"

        LlenoCombo_MARCAS(cmar, vclass_login.VPS_ID)
        cmar.Items.Add("Todos")
        cmar.Text = "Todos"


    End Sub

    Private Sub EjecutoConsulta()
        Try
            ' Semicolons are stripped from the description because Exportar uses ';' as its field
            ' separator.
            Dim sql As String = "SELECT prod_id as Codigo, replace(prod_descrip,';','') as Producto, prod_stock_act as Stock, prov_razsoc as Proveedor FROM view_productos " + Condiciones()

            Dim DA As OdbcDataAdapter
            DA = New OdbcDataAdapter(sql, class_ConexionODBC.CONN_STRING)
            Dim datos As DataTable = New DataTable
            DA.Fill(datos)
            grilla.DataSource = datos

            ' The four columns sized here are the four selected above, in the same order.
            TamanioColumnas()

            lcant.Text = "Cantidad de Registros: " + grilla.RowCount.ToString

        Catch ex As Exception
            ' On any failure the grid keeps whatever it showed before.
            MessageBox.Show("Error al abrir la base de datos" + vbNewLine + ex.Message)
        End Try

    End Sub
    Private Function Condiciones() As String
        ' "1= 1" lets every later filter start with AND, and rows are always limited to the
        ' logged-in VPS_ID; quotes are doubled, so ab'c becomes 'ab''c'.
        Dim sWhere As String = " WHERE 1= 1 AND vps_id='" + vclass_login.VPS_ID + "' "
        If cprov.Text <> "TODOS" Then
            sWhere += " and prov_razsoc = '" + Replace(cprov.Text, "'", "''") + "' "
        End If

        sWhere += " AND prod_descrip like '%" + Replace(tbus.Text, "'", "''") + "%' "
        If ccri.Checked = True Then
            ' With ccricero checked, a product with critical level 0 and stock -2 is listed;
            ' without it, only products with a critical level above 0 qualify.
            If ccricero.Checked Then
                sWhere += " AND ( prod_stock_cri >prod_stock_act) "
            Else
                sWhere += " AND (prod_stock_cri >0 AND prod_stock_cri >prod_stock_act) "
            End If

        End If
        If cneg.Checked = True Then
            sWhere += " AND (prod_stock_act < 0) "
        End If

        If crub.Text <> "Todos" Then
            ' Rubro and marca use prefix matching, so any value that begins with the selected text
            ' also matches.
            sWhere += " and (rubro like '" & Replace(crub.Text, "'", "''") & "%' ) "
        End If
        If cmar.Text <> "Todos" Then
            sWhere += " and (marca like '" & Replace(cmar.Text, "'", "''") & "%' ) "
        End If

        Return sWhere
    End Function
    Private Sub TamanioColumnas()
        grilla.Font = New System.Drawing.Font("Arial ", 12, System.Drawing.FontStyle.Regular)
        grilla.Columns(0).Width = 160
        grilla.Columns(1).Width = 400
        grilla.Columns(2).Width = 70
        grilla.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla.Columns(3).Width = 200

    End Sub
    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        EjecutoConsulta()

    End Sub
    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub
    Private Sub Exportar()

        Dim i, j
        ' Header names, then each row's values, are joined with ';' and the trailing separator is
        ' removed.
        Dim filas As Integer = grilla.Rows.Count
        Dim columnas As Integer
        columnas = grilla.Columns.Count

        Dim dia As String = Format(Now, "HHmmss").ToString
        ' The name uses the current time to the second, so two exports in the same second reuse
        ' one file.
        Dim archivo As String = IO.Path.GetTempPath + "\productos_stock_" + dia + ".csv"

        If grilla.Rows.Count = 0 Then
            Exit Sub
        End If
        ' OpenWrite does not truncate, so the old file is deleted first to avoid leftover bytes.
        File.Delete(archivo)
        Dim f0 As IO.Stream = File.OpenWrite(archivo)
        Dim s0 As New StreamWriter(f0, System.Text.Encoding.UTF8)


        'Armo el encabezado
        Dim linea

        linea = ""
        For j = 0 To columnas - 1
            linea = linea & grilla.Columns(j).Name & ";"
        Next j
        linea = Mid(linea, 1, linea.ToString.Length - 1)
        s0.WriteLine(linea)
        ' After reset, concatenating onto Nothing starts from an empty string.
        linea = Nothing

        For i = 0 To filas - 1
            For j = 0 To columnas - 1
                linea = linea & CampoCsv(grilla.Item(j, i).Value) & ";"
            Next j
            linea = Mid(linea, 1, linea.ToString.Length - 1)
            s0.WriteLine(linea)
            linea = Nothing
        Next i

        s0.Close()
        Try
            ' The CSV opens in whatever application the system has associated with it.
            System.Diagnostics.Process.Start(archivo)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try
    End Sub
    Private Sub menuImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImprimir.Click
        Dim sSql As String
        ' The report applies the same filters as the grid but selects all fields and sorts by
        ' description.
        sSql = "SELECT * FROM view_productos " + Condiciones() + " order by prod_descrip "

        CrystalReport.AbroReporte_INFORME_STOCK(sSql)
        CrystalReport.Show()
    End Sub
    Private Sub grilla_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla.CellContentClick

    End Sub

    Private Sub grilla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla.DoubleClick
        AbroProducto()
    End Sub
    Private Sub AbroProducto()
        If grilla.CurrentRow Is Nothing Then Exit Sub

        Dim f As New Productos_ABM
        f.Show()
        ' Column 0 holds the product code; the form is shown before its data is loaded.
        f.RecuperoDatosProducto(grilla.Item(0, grilla.CurrentRow.Index).Value, vclass_login.VPS_ID)
        f.Focus()
    End Sub

    Private Sub ccri_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccri.CheckedChanged

    End Sub

    Private Sub cneg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cneg.CheckedChanged

    End Sub

End Class
