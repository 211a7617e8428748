' Lists enabled products with stock above zero for the session's VPS_ID, valued at sale price and
' at cost, in a grid the user filters by description text, rubro and supplier. Condiciones builds
' the shared WHERE clause used by the grid query and by both Crystal reports, so all three filter
' identically. EjecutoConsulta fills a DataTable through ODBC, appends an extra row and fills it
' with totals from SumoColumna. Exportar writes whatever the grid holds, totals row included, to a
' semicolon-separated file, and double-click or Enter opens the selected product in Productos_ABM.
Imports System.IO
Imports System.Text
Imports System.IO.Directory

Public Class Productos_LIST_VALORIZADO

    Private bindingSource1 As New BindingSource()
    Private AdaptadorDeDatos As New SqlClient.SqlDataAdapter()

    Private Sub Logs_LIST_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim Aplicacion As String

        Aplicacion = ""


        ' Picks the header logo by application code, with a default logo for any other value.
        If Aplicacion = "SELVIVO" Then
            PictureBox3.Image = My.Resources.logo_rentero


        ElseIf Aplicacion = "VALVITO" Then
            PictureBox3.Image = My.Resources.logo_renvavik5

        ElseIf Aplicacion = "GESTION" Then
            PictureBox3.Image = My.Resources.logo_gestion

        ElseIf Aplicacion = "LANRERIX" Then
            PictureBox3.Image = My.Resources.logo_lanrerix2

        ElseIf Aplicacion = "DALRITOR" Then
            PictureBox3.Image = My.Resources.logo_dalritor_300x100

        Else

            PictureBox3.Image = My.Resources.logo_mini_scc
        End If


        '------------------------------------------------------------------------------------------------------------
        'Recupero un Array con el Codigo y descripcion de los Proveedores ordenados por descripcion
        '-----------------------------------------------------------------------------------------------------------
        LIBRERIAS.LlenoCombo_PROVEEDORES(cprov)
        cprov.Items.Add("Todos")
        cprov.Text = "Todos"


        '------------------------------------------------------------------------------------------------------------
        'Recupero un Array con el Codigo y descripcion de los Rubros
        '-----------------------------------------------------------------------------------------------------------
        LIBRERIAS.LlenoCombo_RUBROS(crub, vclass_login.VPS_ID)
        ' Same default for rubros, whose list is loaded for the session's VPS_ID.
        crub.Items.Add("Todos")
        crub.Text = "Todos"

    End Sub

    Private Sub EjecutoConsulta()
        Dim PI As System.Data.Odbc.OdbcDataAdapter
        Dim dt As DataTable
        Dim dr As DataRow
        Dim Sentencia As String


        Try
            ' Column order matters: later code addresses these five columns by index 0 to 4.
            ' Valued amounts are stock times price times mon_valor, e.g. stock 10, prod_pre1 5,
            ' mon_valor 2 gives SValPrecio 100.
            Sentencia = "SELECT prod_id as Codigo, replace(prod_descrip,';','') as Producto, prod_stock_act as Stock, (prod_stock_act * prod_pre1  * mon_valor) as SValPrecio, (prod_stock_act * prod_precos * mon_valor ) as SValCosto  FROM view_productos" & Condiciones() & " ORDER BY prod_descrip"
            PI = New System.Data.Odbc.OdbcDataAdapter(Sentencia, class_ConexionODBC.CONN.ConnectionString)
            dt = New DataTable
            ' The row is created empty and only added after Fill, so it follows the data rows; the
            ' next lines write the totals into it.
            dr = dt.NewRow
            PI.Fill(dt)
            dt.Rows.Add(dr)
            grilla.DataSource = dt
            grilla.Item(1, grilla.RowCount - 1).Value = "TOTAL"
            ' The totals row carries code "0" in the Codigo column.
            grilla.Item(0, grilla.RowCount - 1).Value = "0"
            ' SumoColumna walks every grid row, including this totals row, whose numeric cells are
            ' still DBNull here and are therefore skipped.
            grilla.Item(3, grilla.RowCount - 1).Value = SumoColumna(3)
            grilla.Item(4, grilla.RowCount - 1).Value = SumoColumna(4)
            TamanioColumnas()

            ' The totals row is left out of the count.
            lcant.Text = "Cantidad en Seleccion: " & (grilla.Rows.Count - 1).ToString

        Catch ex As Exception
            ' Any failure, including bad SQL, only shows a message and leaves the grid as it was.
            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Function Condiciones() As String
        Dim Sen As String

        ' "1= 1" lets every following clause start with "and". Single quotes are doubled so typed
        ' text stays inside the SQL literal; an empty search box gives '%%', which matches every
        ' description.
        Sen = " WHERE 1= 1 and vps_id = '" & Replace(vclass_login.VPS_ID, "'", "''") & "' and prod_habilitado='SI' and prod_stock_act >0 "
        Sen = Sen & " and (prod_descrip like '%" & Replace(tbus.Text, "'", "''") & "%' )   "

        If crub.Text <> "Todos" Then
            Sen = Sen & " and (rubro like '" & Replace(crub.Text, "'", "''") & "%' ) "
        End If

        If cprov.Text <> "Todos" Then
            Sen = Sen & " and (prov_razsoc like '" & Replace(cprov.Text, "'", "''") & "%' ) "
        End If


        Return Sen
    End Function

    ''' <summary>
    ''' Must run after the DataSource is set, since the columns are generated from the DataTable and
    ''' accessed by index.
    ''' </summary>
    Private Sub TamanioColumnas()
        grilla.Columns(0).Width = 130
        grilla.Columns(1).Width = 350
        grilla.Columns(2).Width = 80
        grilla.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        grilla.Columns(3).Width = 80
        grilla.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        grilla.Columns(4).Width = 80
        grilla.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EjecutoConsulta()
    End Sub

    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub

    Private Sub Exportar()
        Dim filas, cant_cols As Integer
        Dim indice, j As Object
        Dim Fila As Object
        Dim rutaArchivo As String
        Dim nombre As String

        ' The count includes the totals row, so the CSV ends with the TOTAL line.
        filas = grilla.Rows.Count
        cant_cols = grilla.Columns.Count

        ' The name has milliseconds resolution, so each export uses its own file.
        nombre = Format(Now, "HHmmssfff").ToString()
        rutaArchivo = Path.GetTempPath & "\export_" & nombre & ".csv"

        ' OpenWrite does not truncate an existing file, so deleting first keeps leftover bytes
        ' from an earlier file out; File.Delete does not throw when the file is absent.
        File.Delete(rutaArchivo)
        Dim FileToCreate As Stream = File.OpenWrite(rutaArchivo)
        Dim sw As New StreamWriter(FileToCreate, Encoding.UTF8)

        'Recupero Nombre de Columna
        Fila = ""
        ' Header line uses the grid column names joined with semicolons.
        For indice = 0 To cant_cols - 1
            Fila = Fila & grilla.Columns.Item(indice).Name & ";"
        Next
        ' Drops the trailing semicolon; Math.Max keeps the length non-negative when there are no
        ' columns.
        Fila = Mid(Fila, 1, Math.Max(Fila.ToString.Length - 1, 0))
        sw.WriteLine(Fila)
        Fila = Nothing

        'Recupero Contenido
        For j = 0 To filas - 1
            For indice = 0 To cant_cols - 1
                ' Each cell value goes through CampoCsv before being joined with semicolons.
                Fila = Fila & CampoCsv(grilla.Item(indice, j).Value) & ";"
            Next
            Fila = Mid(Fila, 1, Fila.ToString.Length - 1)
            sw.WriteLine(Fila)
            Fila = Nothing
        Next
        sw.Close()

        Try
            ' Opens the file with the program associated with .csv; if that fails the file still
            ' stays in the temp folder.
            System.Diagnostics.Process.Start(rutaArchivo)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try
    End Sub

    Private Sub tbus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbus.KeyPress
        ' Escape closes the form; Enter is turned into TAB so focus moves to the next control.
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If

        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub grilla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla.DoubleClick
        AbroProducto()
    End Sub

    Private Sub grilla_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grilla.KeyDown
        If e.KeyCode = Keys.Enter Then
            AbroProducto()
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub AbroProducto()
        ' Nothing to open when the grid has no current row.
        If grilla.CurrentRow Is Nothing Then Exit Sub
        Dim PM As New Productos_ABM
        PM.Show()
        ' Column 0 is Codigo; the totals row passes "0".
        PM.RecuperoDatosProducto(grilla.Item(0, grilla.CurrentRow.Index).Value, vclass_login.VPS_ID)
        PM.Focus()
    End Sub

    Private Sub grilla_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grilla.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        ' The form is disposed right after closing.
        Me.Dispose()
    End Sub

    Private Sub menuNuevo_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim CC As New Productos_ABM
        CC.Show()
        CC.Focus()
    End Sub


    Private Sub ValorizadoPrecioCosto(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles boton_val_pcosto.Click

        Dim Sentencia As String

        ' Both report queries reuse the alias prod_pre1 for the valued amount; this one multiplies
        ' by prod_precos, the sale version by prod_pre1, and both share the grid's Condiciones.
        Sentencia = "SELECT prod_descrip,  prod_stock_act, (prod_stock_act * prod_precos * mon_valor) as prod_pre1  FROM view_productos " & Condiciones() & " order by prod_descrip "

        CrystalReport.AbroReporte_INFORME_VALORIZADO(Sentencia, "Stock Valorizado Precio Costo")
        CrystalReport.Show()

    End Sub

    Private Sub ValorizadoPrecioVenta(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click

        Dim Sentencia As String

        Sentencia = "SELECT prod_descrip,  prod_stock_act, (prod_stock_act * prod_pre1 * mon_valor) as prod_pre1  FROM view_productos " & Condiciones() & " order by prod_descrip "

        CrystalReport.AbroReporte_INFORME_VALORIZADO(Sentencia, "Stock Valorizado Precio Venta")
        CrystalReport.Show()

    End Sub


    Private Sub menuRequerir_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuRequerir.Click
        EjecutoConsulta()
    End Sub


    ''' <summary>
    ''' Sums a column by index, reading each non-null cell through Val, then rounds to
    ''' inicioCentral.sys_cant_dec decimals, e.g. 3.333 + 1.111 with 2 decimals gives 4.44. An empty
    ''' grid yields 0.
    ''' </summary>
    Private Function SumoColumna(ByVal unaCol As Integer) As Double
        Dim miCol As Integer
        Dim dtRow As DataGridViewRow
        Dim total, subtotal As Double

        If grilla.RowCount <> 0 Then
            miCol = grilla.CurrentCell.ColumnIndex
            For Each dtRow In grilla.Rows
                If IsDBNull(dtRow.Cells(unaCol).Value) = False Then
                    subtotal = subtotal + Val(dtRow.Cells(unaCol).Value)
                End If
            Next
            Return Math.Round(subtotal, inicioCentral.sys_cant_dec)

        End If
        Return total
    End Function

End Class
