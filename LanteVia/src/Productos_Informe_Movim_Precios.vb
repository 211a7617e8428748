' Lists enabled products for the logged-in VPS_ID with their cost, five prices, current stock and
' last price-movement date. The list is filtered by description, rubro, marca and proveedor, and
' limited to products with a price-history row on or before the chosen date. Load fills the filter
' combos, the Requerir menu runs the query into the grid, and Exportar writes the grid to a CSV
' file and opens it. Double-click or Enter on a row opens that product in Productos_ABM.
Imports System.IO
Imports System.Text
Imports System.Data.Odbc


Public Class Productos_Informe_Movim_Precios
    Private bindingSource1 As New BindingSource()
    Private AdaptadorDeDatos As New SqlClient.SqlDataAdapter()


#Region "Eventos de Busqueda"


    ''' <summary>
    ''' Any typed apostrophe is swapped for an acute accent, so the straight quote never reaches the
    ''' text the form collects.
    ''' </summary>
    Private Sub Productos_LIST_PRECIOS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = "'" Then
            e.KeyChar = "´"
        End If
    End Sub
    Private Sub Logs_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim vprop_Infor_Sist As String = ""
        If vprop_Infor_Sist = "SELVIVO" Then
            PictureBox2.Image = My.Resources.logo_rentero
        ElseIf vprop_Infor_Sist = "VALVITO" Then
            PictureBox2.Image = My.Resources.logo_renvavik5
        ElseIf vprop_Infor_Sist = "LANRERIX" Then
            PictureBox2.Image = My.Resources.logo_lanrerix2
        ElseIf vprop_Infor_Sist = "DALRITOR" Then
            PictureBox2.Image = My.Resources.logo_dalritor_300x100
        Else
            PictureBox2.Image = My.Resources.logo_mini_scc
        End If
        ' Only the date part is used later, because the query formats it at 00:00:00.
        fecha1.Value = Now
        LlenoCombo_PROVEEDORES(cprov)
        cprov.Items.Add("Todos")
        cprov.Text = "Todos"

        LlenoCombo_RUBROS(crub, vclass_login.VPS_ID)
        crub.Items.Add("Todos")
        crub.Text = "Todos"

        LlenoCombo_MARCAS(cmar, vclass_login.VPS_ID)
        cmar.Items.Add("Todos")
        cmar.Text = "Todos"
    End Sub

    ''' <summary>
    ''' Condiciones must run while the SQL text is built, because it adds parameters to MyCmd in the
    ''' same order as its ? placeholders. ODBC binds parameters by position, not by the names given.
    ''' </summary>
    Private Sub EjecutoConsulta()

        Dim conn As OdbcConnection
        Dim MyCmd As New OdbcCommand
        Try

            ' A history row counts only if it is dated at or before midnight of the chosen day, so
            ' a row stamped later that same day is excluded. Condiciones always starts with WHERE,
            ' which is what makes the appended AND valid.
            Dim miComando As String = "SELECT prod_id as Codigo, prod_descrip as Producto, prod_precos as Costo," & _
                                    "prod_pre1 as Precio1, prod_pre2 as Precio2, prod_pre3 as Precio3, prod_pre4 as Precio4, " & _
                                     "prod_pre5 as Precio5, prod_stock_act as Stock,f_ultimo_movim_precio(prod_id) as FecUltMov " & _
                                     "FROM view_productos" & _
                                     Condiciones(MyCmd) & _
                                     "  AND prod_id  in (SELECT prod_id from productos_prehis where fecha <= '" & _
                                     Format(fecha1.Value, "yyyy-MM-dd 00:00:00") & "' )" & _
                                     "   ORDER BY prod_descrip"
            conn = New OdbcConnection(class_ConexionODBC.CONN_STRING)
            MyCmd.Connection = conn
            MyCmd.CommandText = miComando
            ' Fill opens the closed connection itself and closes it again when it finishes.
            Dim da As New OdbcDataAdapter(MyCmd)

            Dim dt As New DataTable

            da.Fill(dt)
            grilla.DataSource = dt

            ' Column widths are set by index, so they depend on the ten columns of the SELECT
            ' staying in this order.
            TamanioColumnas()
            lcant.Text = "Cantidad en Seleccion: " + grilla.Rows.Count.ToString

        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Description matches anywhere in the text (for example "%agua%"), while rubro, marca and
    ''' proveedor match only as prefixes: rubro "BEB" becomes "BEB%" and matches "BEBIDAS". An empty
    ''' search box gives "%%", which matches every description.
    ''' </summary>
    Private Function Condiciones(ByVal MyCmd As OdbcCommand) As String
        Dim cad As String
        cad = " WHERE 1= 1 and prod_habilitado='SI' AND vps_id = " & vclass_login.VPS_ID & " "
        cad = cad + " and (prod_descrip like ? )   "
        MyCmd.Parameters.AddWithValue("@descrip", "%" & tbus.Text & "%")
        If crub.Text <> "Todos" Then
            cad = cad + " and (rubro like ? ) "
            MyCmd.Parameters.AddWithValue("@rubro", crub.Text & "%")
        End If
        If cmar.Text <> "Todos" Then
            cad = cad + " and (marca like ? ) "
            MyCmd.Parameters.AddWithValue("@marca", cmar.Text & "%")
        End If
        If cprov.Text <> "Todos" Then
            cad = cad + " and (prov_razsoc like ? ) "
            MyCmd.Parameters.AddWithValue("@prov", cprov.Text & "%")
        End If

        Return cad
    End Function

    Private Sub TamanioColumnas()
        grilla.Columns(0).Width = 120
        grilla.Columns(1).Width = 250
        grilla.Columns(2).Width = 70
        grilla.Columns(3).Width = 70
        grilla.Columns(4).Width = 70
        grilla.Columns(5).Width = 70
        grilla.Columns(6).Width = 70
        grilla.Columns(7).Width = 70
        grilla.Columns(8).Width = 65
        grilla.Columns(9).Width = 170
    End Sub
#End Region

#Region "Exportar"
    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        If grilla.RowCount = 0 Then
            Exit Sub
        End If
        Exportar()
    End Sub
    ''' <summary>
    ''' The file name comes from the current time to the second, so a second export within the same
    ''' second reuses that name, and the existing file is deleted first.
    ''' </summary>
    Private Sub Exportar()
        Dim fila As Object
        Dim col As Object
        Dim linea As Object
        Dim cantFilas As Integer = grilla.Rows.Count
        Dim cantCols As Integer = grilla.Columns.Count

        'Ponemos nombre al archivo a generar
        Dim ruta_temporal As String = ""
        Dim vhora As String = Format(Now, "HHmmss").ToString
        ruta_temporal = Path.GetTempPath & "\" & "export_" & vhora & ".csv"

        'Ruta temporal para el archivo

        'Borramos la ruta por defecto por si el archivo ya existía
        File.Delete(ruta_temporal)
        Dim fichero = File.OpenWrite(ruta_temporal)

        Dim sw = New StreamWriter(fichero, Encoding.UTF8)

        'Ponemos los nombres de las columnas

        linea = ""
        ' The header row uses the grid column names, which are the SQL aliases.
        For col = 0 To cantCols - 1
            linea = linea & grilla.Columns(col).Name & ";"
        Next
        ' Mid drops the trailing semicolon left by the loop.
        linea = Mid(linea, 1, linea.ToString.Length - 1)
        sw.WriteLine(linea)
        linea = Nothing
        'Cargamos las filas del datagrid
        For fila = 0 To cantFilas - 1
            For col = 0 To cantCols - 1
                ' The code column is prefixed with a non-breaking space, so a spreadsheet reading
                ' the file keeps the code as text rather than converting it to a number.
                If col = 0 Or col = 12 Then
                    linea = linea & CampoCsv(ChrW(160) & grilla.Item(col, fila).Value.ToString) & ";"
                Else
                    linea = linea + CampoCsv(grilla.Item(col, fila).Value.ToString) + ";"
                End If
            Next
            linea = Mid(linea, 1, linea.ToString.Length - 1)
            sw.WriteLine(linea)
            linea = Nothing
        Next

        ' Closing the writer flushes the data and releases the file before it is handed to another
        ' program.
        sw.Close()

        ' Starting a process on the .csv path opens it with whatever program is associated with
        ' that extension; any failure is shown in a message box.
        Try
            'Una vez generado, se abre Excel con el contenido del archivo
            Process.Start(ruta_temporal)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try

    End Sub

#End Region


#Region "Movimientos: Eventos y Procedimientos"

    Private Sub tbus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbus.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Close()
        End If
        ' Enter is turned into a TAB, moving focus to the next control instead of running the
        ' query.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub grilla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla.DoubleClick
        AbroProducto()
    End Sub

    Private Sub grilla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grilla.KeyDown
        ' SuppressKeyPress stops the grid from also moving to the next row on Enter.
        If e.KeyCode = Keys.Enter Then
            AbroProducto()
            e.SuppressKeyPress = True
        End If
    End Sub

    ''' <summary>
    ''' The form is shown first and then loaded with the Codigo from column 0 of the current row;
    ''' with no current row, nothing opens.
    ''' </summary>
    Private Sub AbroProducto()
        If grilla.CurrentRow Is Nothing Then
            Exit Sub
        End If
        Dim frm As New Productos_ABM
        frm.Show()
        frm.RecuperoDatosProducto(grilla.Item(0, grilla.CurrentRow.Index).Value, vclass_login.VPS_ID)
        frm.Focus()
    End Sub
    Private Sub grilla_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grilla.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Close()
        End If
    End Sub
    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Close()
        Dispose()
    End Sub
    Private Sub menuNuevo_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New Productos_ABM
        frm.Show()
        frm.Focus()
    End Sub
    ''' <summary>
    ''' The grid changes only here, so changing a filter has no effect until Requerir is chosen
    ''' again.
    ''' </summary>
    Private Sub menuRequerir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuRequerir.Click
        EjecutoConsulta()
    End Sub

#End Region

End Class
