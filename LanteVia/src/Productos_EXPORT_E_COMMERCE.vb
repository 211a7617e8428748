Imports System.Data.SqlClient
Imports System.Data.Odbc


Public Class Productos_EXPORT_E_COMMERCE

    Dim bindingSource1 As New BindingSource()

    Dim AdaptadorDeDatos As New SqlDataAdapter()


    'Variables temporales del form
    Dim vTIPO_EXPORTACION As String = ""



    ''' <summary>
    ''' Rewrites a typed apostrophe as ´ inside the key event itself.
    ''' </summary>
    Private Sub Productos_LIST_PRECIOS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = "'" Then
            e.KeyChar = "´"
        End If
    End Sub

    Private Sub Logs_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Dim nombre_cliente As String = ""


        If nombre_cliente = "SELVIVO" Then
            Me.PictureBox2.Image = My.Resources.logo_rentero
        ElseIf nombre_cliente = "VALVITO" Then
            Me.PictureBox2.Image = My.Resources.logo_renvavik5
        ElseIf nombre_cliente = "LANRERIX" Then
            Me.PictureBox2.Image = My.Resources.logo_lanrerix2
        ElseIf nombre_cliente = "DALRITOR" Then
            Me.PictureBox2.Image = My.Resources.logo_dalritor_300x100
        Else
            Me.PictureBox2.Image = My.Resources.logo_mini_scc
        End If


        ' Condiciones compares fecha1 against this same value, so the date filter stays off until
        ' the user changes it.
        fecha1.Value = "01/01/2000"
        LIBRERIAS.LlenoCombo_PROVEEDORES(cprov)
        cprov.Items.Add("Todos")
        cprov.Text = "Todos"

        LIBRERIAS.LlenoCombo_RUBROS(crub, vclass_login.VPS_ID)
        crub.Items.Add("Todos")
        crub.Text = "Todos"

        LIBRERIAS.LlenoCombo_MARCAS(cmar, vclass_login.VPS_ID)
        cmar.Items.Add("Todos")
        cmar.Text = "Todos"


    End Sub

    Sub EjecutoConsulta_WEB()

        Try
            'consulta normal
            Dim odbcConsulta As String
            Dim oParametros As New List(Of OdbcParameter)
            ' TamanioColumnas_WEB sizes these 14 columns by index, so their order matters.
            ' Condiciones runs while this string is being built, so oParametros is already filled
            ' when AddRange is called below.
            odbcConsulta = "SELECT prod_id as Codigo, prod_descrip as Producto, prod_precos as Costo, iva_valor as IVA ,prod_pre1 as Precio1, prod_pre2 as Precio2, prod_pre3 as Precio3,rubro as Rubro, subrubro_desc as SubRubro, prov_razsoc as Proveedor, if(mon_id=1,'NO','SI') as EsDolar , prod_stock_act as StockAct, prod_stock_ped as StockMedio, prod_cod_alternativo FROM view_productos" & Condiciones(oParametros) & " ORDER BY prod_descrip"

            Dim oAdapOdbc As New OdbcDataAdapter(odbcConsulta, class_ConexionODBC.CONN_STRING)
            ' ODBC binds ? placeholders by position, not by name, so the parameters must keep the
            ' order in which Condiciones appended them.
            oAdapOdbc.SelectCommand.Parameters.AddRange(oParametros.ToArray())

            Dim oDataTable As New DataTable
            oAdapOdbc.Fill(oDataTable)
            grilla.DataSource = oDataTable

            Call TamanioColumnas_WEB()

            lcant.Text = "Cantidad en Seleccion: " & grilla.Rows.Count.ToString
            ' This is set only after Fill succeeded, and Exportar uses it in the file name.
            vTIPO_EXPORTACION = "WEB"

        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)
        End Try

    End Sub

    '*********************************************
    'CONECCION ODBC DATA ADAPTER
    '*********************************************
    Sub EjecutoConsulta_MERCADOLIBRE()

        Try
            'consulta normal
            Dim odbcConsulta As String
            Dim oParametros As New List(Of OdbcParameter)
            ' CalcPrecio3 is computed in the query, for example prod_pre3 10 and mon_valor 350
            ' give 3500. TamanioColumnas_MERCADOLIBRE sizes the four columns by index.
            odbcConsulta = "SELECT prod_id as Codigo, prod_descrip as Producto,(prod_pre3 * mon_valor) as CalcPrecio3 , prod_stock_act as StockActual FROM view_productos " & Condiciones(oParametros) & " ORDER BY prod_descrip"

            Dim oAdapOdbc As New OdbcDataAdapter(odbcConsulta, class_ConexionODBC.CONN_STRING)
            oAdapOdbc.SelectCommand.Parameters.AddRange(oParametros.ToArray())
            Dim oDataTable As New DataTable
            oAdapOdbc.Fill(oDataTable)
            grilla.DataSource = oDataTable

            Call TamanioColumnas_MERCADOLIBRE()

            lcant.Text = "Cantidad en Seleccion: " & grilla.Rows.Count.ToString
            vTIPO_EXPORTACION = "ML"

        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)
        End Try

    End Sub


    Private Function Condiciones(ByVal parametros As List(Of OdbcParameter)) As String
        Dim Con As String = " WHERE 1= 1 and prod_habilitado='SI' AND vps_id = " & vclass_login.VPS_ID & " "

        Con += " and (prod_descrip like ? )   "
        parametros.Add(New OdbcParameter("descrip", "%" & tbus.Text & "%"))

        If crub.Text <> "Todos" Then
            Con += " and (rubro like ? ) "
            parametros.Add(New OdbcParameter("rubro", crub.Text & "%"))
        End If

        If cmar.Text <> "Todos" Then
            Con += " and (marca like ? ) "
            parametros.Add(New OdbcParameter("marca", cmar.Text & "%"))
        End If

        If cprov.Text <> "Todos" Then
            Con += " and (prov_razsoc like ? ) "
            parametros.Add(New OdbcParameter("prov", cprov.Text & "%"))
        End If

        ' When it is active, the range runs from the start of fecha1's day to the end of fecha2's
        ' day.
        If fecha1.Value <> "01/01/2000" Then
            Con += " and fecha_alta >= '" & Format(fecha1.Value, "yyyy-MM-dd 00:00:00") & "'  and fecha_alta <=  '" & Format(fecha2.Value, "yyyy-MM-dd 23:59:59") & "' "
        End If

        Return Con
    End Function


    ''' <summary>
    ''' The widths follow the SELECT column order in EjecutoConsulta_WEB. A grid with fewer than 14
    ''' columns makes these indexes fail.
    ''' </summary>
    Private Sub TamanioColumnas_WEB()
        grilla.Columns(0).Width = 120
        grilla.Columns(1).Width = 260
        grilla.Columns(2).Width = 70
        grilla.Columns(3).Width = 70
        grilla.Columns(4).Width = 70
        grilla.Columns(5).Width = 70
        grilla.Columns(6).Width = 70
        grilla.Columns(7).Width = 120
        grilla.Columns(8).Width = 120
        grilla.Columns(9).Width = 130
        grilla.Columns(10).Width = 60
        grilla.Columns(11).Width = 70
        grilla.Columns(12).Width = 70
        grilla.Columns(13).Width = 40

    End Sub

    Private Sub TamanioColumnas_MERCADOLIBRE()
        grilla.Columns(0).Width = 120
        grilla.Columns(1).Width = 350
        grilla.Columns(2).Width = 90
        grilla.Columns(3).Width = 90


    End Sub

    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub


    Private Sub Exportar()

        Dim i, j As Object
        Dim filas, columnas As Integer
        filas = grilla.Rows.Count
        columnas = grilla.Columns.Count
        ' With no columns, no report has been loaded yet, so nothing is written.
        If columnas = 0 Then Exit Sub

        Dim linea As Object
        Dim archTemp As String
        Dim minutos As String
        ' The "mms" format is minutes plus unpadded seconds; at 10:07:05 it gives "075", and the
        ' file becomes export_WEB_075.csv.
        minutos = Format(Now, "mms").ToString

        'obtenemos el nombre del archivo temporar
        archTemp = System.IO.Path.GetTempPath & "\export_" & vTIPO_EXPORTACION & "_" & minutos & ".csv"

        Dim fs As System.IO.Stream
        Dim file As System.IO.StreamWriter

        'Si el archivo existe lo eliminamos
        System.IO.File.Delete(archTemp)

        ' The File.Delete just above does nothing when the file does not exist. OpenWrite then
        ' creates the file fresh.
        fs = System.IO.File.OpenWrite(archTemp)
        file = New System.IO.StreamWriter(fs, System.Text.Encoding.UTF8)
        Try

        linea = ""

        'Agregamos las clumnas
        For i = 0 To columnas - 1
            linea = linea & grilla.Columns(i).Name & ";"
        Next
        ' This drops the trailing separator, turning "Codigo;Producto;" into "Codigo;Producto".
        linea = Mid(linea, 1, linea.ToString.Length - 1)
        file.WriteLine(linea)
        linea = Nothing

        'Agregamos las Filas
        For i = 0 To filas - 1 ' Por cada fila
            For j = 0 To columnas - 1 ' Por cada columna
                If j = 0 Then
                    ' An apostrophe is prefixed to the first column's value before CampoCsv sees
                    ' it, so every code cell in the file starts with '.
                    linea = linea + CampoCsv("'" + grilla.Item(j, i).Value.ToString) + ";"
                Else
                    ' CampoCsv quotes a value that needs it; DBNull becomes an empty field.
                    linea = linea + CampoCsv(grilla.Item(j, i).Value.ToString) + ";"
                End If
            Next
            linea = Mid(linea, 1, linea.ToString.Length - 1)
            file.WriteLine(linea)
            linea = Nothing
        Next

        Finally
            ' The writer and its stream close even if a row throws. The exception still leaves the
            ' method, so Process.Start is not reached.
            file.Close()
        End Try

        'Abrir el archivo
        Try
            ' Starting a file path hands it to the application associated with .csv. A failure is
            ' reported in a critical message box.
            Process.Start(archTemp)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try


    End Sub


    Private Sub tbus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbus.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If

        If e.KeyChar = ChrW(Keys.Return) Then
            e.Handled = True
            ' Enter moves focus to the next control by simulating Tab.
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


    Private Sub AbroProducto()
        If grilla.CurrentRow Is Nothing Then Exit Sub
        Dim vform As New Productos_ABM
        vform.Show()
        ' Column 0 is Codigo in both layouts, so the product id comes from the same index
        ' whichever report is shown.
        vform.RecuperoDatosProducto(grilla.Item(0, grilla.CurrentRow.Index).Value, vclass_login.VPS_ID)
        vform.Focus()

    End Sub

    Private Sub grilla_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grilla.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub


    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub menuNuevo_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim vform As New Productos_ABM
        vform.Show()
        vform.Focus()
    End Sub


    Private Sub Reporte1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Reporte1ToolStripMenuItem.Click
        ' Loads the 14-column layout and marks exports as WEB.
        Call EjecutoConsulta_WEB()
    End Sub

    Private Sub Reporte2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Reporte2ToolStripMenuItem.Click
        ' Loads the four-column layout and marks exports as ML.
        Call EjecutoConsulta_MERCADOLIBRE()
    End Sub

End Class
