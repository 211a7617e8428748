Public Class Productos_EXPORT

   'acceso a datos
   Private bindingSource1 As New BindingSource()
   Private AdaptadorDeDatos As New SqlClient.SqlDataAdapter()

   Private Sub Productos_LIST_PRECIOS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
      ' A typed apostrophe is swapped for an acute accent, so text typed on the form carries no
      ' single quote.
      If e.KeyChar = "'" Then
         e.KeyChar = "´"
      End If
   End Sub

   Private Sub Logs_LIST_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

      'cargo combos

      'selecciono image en funcion del cliente
      Dim cCliente As String = ""
      If cCliente = "SELVIVO" Then
         PictureBox2.Image = My.Resources.logo_rentero
      ElseIf cCliente = "VALVITO" Then
         PictureBox2.Image = My.Resources.logo_renvavik5
      ElseIf cCliente = "LANRERIX" Then
         PictureBox2.Image = My.Resources.logo_lanrerix2
      ElseIf cCliente = "DALRITOR" Then
         PictureBox2.Image = My.Resources.logo_dalritor_300x100
      Else
         PictureBox2.Image = My.Resources.logo_mini_scc
      End If

      ' "Parcial" selects the short 13-column query in EjecutoConsulta, and any other value
      ' selects the full one.
      cTipo.Text = "Parcial"

      ' 01/01/2000 acts as the "no date filter" marker that Condiciones compares against, so the
      ' date range applies only after the user changes fecha1.
      fecha1.Value = "01/01/2000"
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
   ''' ejecuto query y lleno datagrid con los datos
   ''' </summary>
   Private Sub EjecutoConsulta()
      Try
         Dim StrSql As String
         Dim valores As New List(Of String)
         ' The Parcial column order matches the 13 widths set in TamanioColumnas. The full layout
         ' adds SubRubro at index 10 and more columns after it, so only its first 13 columns get
         ' widths.
         If cTipo.Text = "Parcial" Then
            StrSql = "SELECT prod_id as Codigo, prod_descrip as Producto, prod_precos as Costo,prod_pre1 as Precio1, prod_pre2 as Precio2, prod_pre3 as Precio3, prod_pre4 as Precio4, prod_pre5 as Precio5, prod_stock_act as Stock,rubro as Rubro,prov_razsoc as Proveedor, marca, prod_cod_alternativo as CodAlt FROM view_productos" & Condiciones(valores) & " ORDER BY prod_descrip"
         Else
            StrSql = "SELECT prod_id as Codigo, prod_descrip as Producto, prod_precos as Costo,prod_pre1 as Precio1, prod_pre2 as Precio2, prod_pre3 as Precio3, prod_pre4 as Precio4, prod_pre5 as Precio5, prod_stock_act as Stock,rubro as Rubro,subrubro_desc as SubRubro,prov_razsoc as Proveedor, marca, prod_cod_alternativo as CodAlt, (SELECT group_concat(concat(prod_bulto_id,' - Cant - ',prod_cantbul, ' - Precio ',prod_pre) SEPARATOR ' | ') FROM productos_bulto p WHERE p.prod_id=v.prod_id group by prod_id) as CodigosBultos, prod_stock_cri as StockCritico, prod_stock_ped as StockPedido, prod_ubicacion as Ubicacion, prod_observaciones as Obs, unidad, mon_descrip as Moneda, codigo_sku as SKU  FROM view_productos v " & Condiciones(valores) & " ORDER BY prod_descrip"
         End If

         ' This local adapter hides the class field. ODBC binds ? placeholders by position, so the
         ' order of values must match the order in which Condiciones wrote its conditions.
         Dim AdaptadorDeDatos As New Odbc.OdbcDataAdapter(StrSql, class_ConexionODBC.CONN_STRING)
         For Each valor As String In valores
            AdaptadorDeDatos.SelectCommand.Parameters.AddWithValue("?", valor)
         Next
         Dim TablaGeneral As New DataTable
         AdaptadorDeDatos.Fill(TablaGeneral)
         grilla.DataSource = TablaGeneral

         'ajusto dimension columnas
         TamanioColumnas()

         lcant.Text = "Cantidad en Seleccion: " & grilla.Rows.Count.ToString

      Catch ex As Exception
         MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)
      End Try
   End Sub

   ''' <summary>
   ''' comprueba los filtros ingresados
   ''' </summary>
   Private Function Condiciones(ByVal valores As List(Of String)) As String
      ' "1= 1" lets every later condition start with "and" whether or not an earlier one was
      ' added.
      Dim strCondic As String = " WHERE 1= 1 and prod_habilitado='SI' AND vps_id = " & vclass_login.VPS_ID & " "

      strCondic &= " and (prod_descrip like ? )   "
      ' The description always filters as a substring. An empty tbus gives "%%", which matches any
      ' non-null description.
      valores.Add("%" & tbus.Text & "%")

      If crub.Text <> "Todos" Then
         strCondic &= " and (rubro like ? ) "
         ' The combo filters match by prefix. For example, tbus "caja" with rubro "Bebidas" gives
         ' valores = ["%caja%", "Bebidas%"], bound to the first and second ?.
         valores.Add(crub.Text & "%")
      End If

      If cmar.Text <> "Todos" Then
         strCondic &= " and (marca like ? ) "
         valores.Add(cmar.Text & "%")
      End If

      If cprov.Text <> "Todos" Then
         strCondic &= " and (prov_razsoc like ? ) "
         valores.Add(cprov.Text & "%")
      End If

      If fecha1.Value <> CDate("01/01/2000") Then
         ' The range covers whole days, from fecha1 at 00:00:00 through fecha2 at 23:59:59. It is
         ' written into the SQL text, so it adds nothing to valores.
         strCondic &= " and fecha_alta >= '" & Format(fecha1.Value, "yyyy-MM-dd 00:00:00") & "'  and fecha_alta <=  '" & Format(fecha2.Value, "yyyy-MM-dd 23:59:59") & "' "
      End If

      Return strCondic
   End Function

   ''' <summary>
   ''' fija el ancho de las columnas del grid
   ''' </summary>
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
      grilla.Columns(9).Width = 120
      grilla.Columns(10).Width = 130
      grilla.Columns(11).Width = 120
      grilla.Columns(12).Width = 40

   End Sub

   Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
      ' An empty grid produces no file.
      If grilla.RowCount = 0 Then Exit Sub
      Exportar()
   End Sub

   ''' <summary>
   ''' exporto datos del grid a xls
   ''' </summary>
   Private Sub Exportar()

      Dim strFile As String
      Dim i As Object
      Dim y As Object


      Dim f As Integer = grilla.Rows.Count
      Dim c As Integer = grilla.Columns.Count

      Dim strHora As String = Format(Now, "HHmmss").ToString

      ' The HHmmss stamp makes names differ between exports in different seconds. The Delete
      ' beforehand means a second export in the same second replaces the earlier file rather than
      ' writing over part of it.
      strFile = System.IO.Path.GetTempPath & "\export_" & strHora & ".csv"
      IO.File.Delete(strFile)

      'create file
      Dim fs As IO.Stream = IO.File.OpenWrite(strFile)
      Dim s As New IO.StreamWriter(fs, System.Text.Encoding.UTF8)


      'Cabecera 
      Dim linea As Object = ""
      For i = 0 To c - 1
         ' Column names are joined with ";", and the Mid below drops the trailing separator. For
         ' example, "Codigo;Producto;" becomes "Codigo;Producto".
         linea = linea & grilla.Columns.Item(i).Name & ";"
      Next
      linea = Mid(linea, 1, linea.ToString.Length - 1)

      'Fields
      s.WriteLine(linea)
      ' linea is reset so that each row starts from an empty string.
      linea = Nothing

      'rows 
      For y = 0 To f - 1
         For i = 0 To c - 1
            ' A non-breaking space before these values makes a spreadsheet read them as text, not
            ' numbers. Index 0 is Codigo in both layouts. CodAlt is found by name, as its index
            ' differs between Parcial and Total.
            If i = 0 Or grilla.Columns.Item(i).Name = "CodAlt" Then
               ' Each cell value passes through CampoCsv before the separator is appended.
               linea = linea & CampoCsv(ChrW(160) & grilla.Item(i, y).Value.ToString) & ";"
            Else
               linea = linea + CampoCsv(grilla.Item(i, y).Value.ToString()) + ";"
            End If
         Next
         linea = Mid(linea, 1, linea.ToString.Length - 1)
         s.WriteLine(linea)
         linea = Nothing
      Next

      ' The writer is closed before Process.Start so that all rows are flushed to disk when the
      ' file is opened.
      s.Close()

      Try
         ' The CSV opens in whatever program the system associates with the .csv extension. Any
         ' failure is shown in a message box instead of being thrown.
         Process.Start(strFile)
      Catch ex As Exception
         MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
      End Try


   End Sub

   Private Sub tbus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbus.KeyPress
      ' Escape in the search box closes the form.
      If e.KeyChar = Chr(27) Then
         e.Handled = True
         Me.Close()
      End If

      If e.KeyChar = Chr(13) Then
         e.Handled = True
         ' Enter moves focus to the next control, the same as Tab.
         SendKeys.Send("{TAB}")
      End If


   End Sub

   Private Sub grilla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla.DoubleClick
      AbroProducto()
   End Sub

   Private Sub grilla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grilla.KeyDown
      If e.KeyCode = Keys.Enter Then
         AbroProducto()
         e.SuppressKeyPress = True
      End If
   End Sub

   ''' <summary>
   ''' manda abrir producto seleccionado en grilla
   ''' </summary>
   Private Sub AbroProducto()
      ' With no current row there is no Codigo to load, so nothing opens.
      If grilla.CurrentRow Is Nothing Then Exit Sub
      Dim p As New Productos_ABM
      p.Show()
      ' Column 0 is Codigo in both query layouts, so the product id is read from it.
      p.RecuperoDatosProducto(grilla.Item(0, grilla.CurrentRow.Index).Value, vclass_login.VPS_ID)
      p.Focus()
   End Sub

   Private Sub grilla_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grilla.KeyPress
      ' Escape in the grid also closes the form.
      If e.KeyChar = Chr(27) Then
         e.Handled = True
         Me.Close()
      End If
   End Sub

   Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
      Me.Close()
      ' The form is disposed right after it is closed.
      Me.Dispose()
   End Sub

   Private Sub menuNuevo_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
      Dim p As New Productos_ABM
      p.Show()
      p.Focus()
   End Sub

   Private Sub menuRequerir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuRequerir.Click
      ' The grid is filled only on request, not during Load.
      EjecutoConsulta()
   End Sub

   Private Sub cClienteCompletos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

   End Sub

End Class
