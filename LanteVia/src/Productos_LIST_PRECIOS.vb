Imports System.Data.Odbc
Imports System.IO
Public Class Productos_LIST_PRECIOS

    Dim bindingSource1 As New BindingSource()
    Dim AdaptadorDeDatos As New SqlClient.SqlDataAdapter

    ''' <summary>
    ''' An apostrophe received here is swapped for an acute accent, keeping the quote character out
    ''' of the typed text.
    ''' </summary>
    Private Sub Productos_LIST_PRECIOS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = "'" Then
            e.KeyChar = "´"
        End If
    End Sub

    Private Sub Logs_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim _tema As String = ""
        If _tema = "SELVIVO" Then
            Me.PictureBox2.Image = My.Resources.logo_rentero
        ElseIf _tema = "VALVITO" Then
            Me.PictureBox2.Image = My.Resources.logo_renvavik5
        ElseIf _tema = "GESTION" Then
            Me.PictureBox2.Image = My.Resources.logo_gestion
        ElseIf _tema = "LANRERIX" Then
            Me.PictureBox2.Image = My.Resources.logo_lanrerix2
        ElseIf _tema = "DALRITOR" Then
            Me.PictureBox2.Image = My.Resources.logo_dalritor_300x100
        Else
            Me.PictureBox2.Image = My.Resources.logo_mini_scc
        End If

        LlenoCombo_PROVEEDORES(Me.cprov)
        Me.cprov.Items.Add("Todos")
        Me.cprov.Text = "Todos"

        LlenoCombo_RUBROS(Me.crub, vclass_login.VPS_ID)
        Me.crub.Items.Add("Todos")
        Me.crub.Text = "Todos"

        Me.cstock.Text = "Todos"

    End Sub

    Private Sub EjecutoConsulta()
        Dim CONN As OdbcConnection
        Dim COMANDO As OdbcCommand
        Dim DA As OdbcDataAdapter
        Dim DT As DataTable
        Dim sql_moneda As String
        Dim SQL As String

        Try

            sql_moneda = ""
            ' When sys_usa_cotiz is 1, the currency becomes a ninth column after Proveedor;
            ' TamanioColumnas sizes only the first eight, so this column keeps its default width.
            If inicioCentral.sys_usa_cotiz = 1 Then sql_moneda = " ,mon_descrip as Moneda"

            ' Semicolons are stripped from the description, keeping Exportar's field separator out
            ' of product names. The column order fixes the positions that TamanioColumnas (0 to 7)
            ' and AbroProducto (0 = Codigo) rely on.
            SQL = "SELECT prod_id as Codigo, replace(prod_descrip,';','') as Producto, prod_pre1 as Precio1, prod_pre2 as Precio2, prod_pre3 as Precio3, prod_pre4 as Precio4, prod_pre5 as Precio5, prov_razsoc as Proveedor" & sql_moneda & " FROM view_productos" & Condiciones() & " ORDER BY prod_descrip"

            ' The adapter opens and closes the connection itself during Fill. If Fill throws,
            ' DataSource is never reassigned, so the grid keeps its previous rows and the Catch
            ' shows the message.
            DA = New OdbcDataAdapter(SQL, class_ConexionODBC.CONN_STRING)
            DT = New DataTable
            DA.Fill(DT)
            Me.grilla.DataSource = DT
            TamanioColumnas()

            Me.lcant.Text = "Cantidad en Seleccion: " & grilla.Rows.Count.ToString


        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Starting from "1= 1" lets every later part be appended with "and". Quotes in user text are
    ''' doubled, and description matches anywhere while code, rubro and supplier match as prefixes.
    ''' Example: tbus "O'Neil" and tcod "12" give prod_descrip like '%O''Neil%' and prod_id like
    ''' '12%'. Empty boxes give '%%' and '%', which match any non-null value.
    ''' </summary>
    Private Function Condiciones() As String

        Dim COND As String = " WHERE 1= 1 and prod_habilitado='SI' AND vps_id = '" & vclass_login.VPS_ID & "' "

        COND = COND & " and (prod_descrip like '%" & Me.tbus.Text.Replace("'", "''") & "%' ) and (prod_id like '" & Me.tcod.Text.Replace("'", "''") & "%' )  "

        If Me.crub.Text <> "Todos" Then
            COND = COND & " and (rubro like '" & Me.crub.Text.Replace("'", "''") & "%' ) "
        End If

        If Me.cstock.Text <> "Todos" Then
            If Me.cstock.Text = "Con Stock" Then
                COND = COND & " and (prod_stock_act > 0 ) "
            Else
                COND = COND & " and (prod_stock_act <= 0 ) "
            End If
        End If

        If Me.cprov.Text <> "Todos" Then
            COND = COND & " and (prov_razsoc like '" & Me.cprov.Text.Replace("'", "''") & "%' ) "
        End If


        Return COND

    End Function


    ''' <summary>
    ''' Widths are set by position, so they follow the SELECT order in EjecutoConsulta. With fewer
    ''' than eight columns the indexer throws, and EjecutoConsulta's Catch reports it as a database
    ''' error.
    ''' </summary>
    Private Sub TamanioColumnas()

        Me.grilla.Columns(0).Width = 130
        Me.grilla.Columns(1).Width = 350
        Me.grilla.Columns(2).Width = 70
        Me.grilla.Columns(3).Width = 70
        Me.grilla.Columns(4).Width = 70
        Me.grilla.Columns(5).Width = 70
        Me.grilla.Columns(6).Width = 70
        Me.grilla.Columns(7).Width = 160

    End Sub

    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click

        Me.Exportar()

    End Sub


    ''' <summary>
    ''' Writes every grid row to a UTF-8, semicolon-separated file in the temp folder, named by the
    ''' current time. For example, an export at 14:30:05 gives productos_pre_143005.csv. The file is
    ''' then opened with its associated program.
    ''' </summary>
    Private Sub Exportar()

        Dim nombrearchivo As String
        Dim j As Object
        Dim totfilas As Integer
        Dim i As Object
        Dim totcol As Integer
        Dim filavacia As Object
        Dim hora As String

        hora = Format(Now, "HHmmss").ToString

        totfilas = grilla.Rows.Count
        totcol = grilla.Columns.Count
        ' No columns means no query has been bound yet, so no file is created.
        If totcol = 0 Then Exit Sub

        nombrearchivo = System.IO.Path.GetTempPath + "\productos_pre_" + hora + ".csv"
        ' Delete does nothing when the file is missing. It is needed because OpenWrite does not
        ' truncate an existing file, so a shorter export made in the same second would otherwise
        ' keep trailing old bytes.
        File.Delete(nombrearchivo)

        Dim archivo_out As Stream
        archivo_out = File.OpenWrite(nombrearchivo)

        Dim sw As New StreamWriter(archivo_out, System.Text.Encoding.UTF8)
        Try

        filavacia = ""

        For j = 0 To totcol - 1
            filavacia = filavacia & grilla.Columns.Item(j).Name & ";"
        Next

        ' Mid with length minus one drops the trailing separator, e.g. "Codigo;Producto;" becomes
        ' "Codigo;Producto". Header names are written without CampoCsv.
        filavacia = Mid(filavacia, 1, filavacia.ToString.Length - 1)
        sw.WriteLine(filavacia)
        ' Resetting to Nothing starts the next line empty, because & treats Nothing as an empty
        ' string.
        filavacia = Nothing

        For i = 0 To totfilas - 1
            For j = 0 To totcol - 1
                If j = 0 Then
                    ' The code column gets a leading non-breaking space and is written raw, so a
                    ' spreadsheet keeps codes such as 00123 as text instead of dropping leading
                    ' zeros.
                    filavacia = filavacia & Chr(160) & Convert.ToString(Me.grilla.Item(j, i).Value) & ";"
                Else
                    filavacia = filavacia & CampoCsv(Me.grilla.Item(j, i).Value) & ";"
                End If
            Next
            filavacia = Mid(filavacia, 1, filavacia.ToString.Length - 1)
            sw.WriteLine(filavacia)
            filavacia = Nothing
        Next

        Finally
        ' Closing the writer flushes it and closes the underlying stream even when a row fails. An
        ' exception from the loop still propagates after this.
        sw.Close()
        End Try

        Try
            ' A failure here, such as no program registered for .csv, is only shown; the written
            ' file stays in the temp folder.
            Process.Start(nombrearchivo)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try

    End Sub

    ''' <summary>
    ''' Escape closes the form, while Enter is turned into Tab to move focus to the next control.
    ''' </summary>
    Private Sub tbus_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbus.KeyPress

        If e.KeyChar = Chr(27) Then
            e.Handled = True
            Me.Close()
        End If

        If e.KeyChar = Chr(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub grilla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla.DoubleClick

        Me.AbroProducto()

    End Sub

    Private Sub grilla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grilla.KeyDown

        If e.KeyCode = Keys.Enter Then
            Me.AbroProducto()
            ' Suppressing the key stops the grid's own Enter handling, which would move the
            ' selection down a row.
            e.SuppressKeyPress = True
        End If

    End Sub

    ''' <summary>
    ''' The value in column 0 of the current row (the product code) is passed together with VPS_ID
    ''' to the edit form, which is shown before its data is loaded.
    ''' </summary>
    Private Sub AbroProducto()

        If Me.grilla.CurrentRow Is Nothing Then Exit Sub

        Dim ip As New Productos_ABM()
        ip.Show()
        ip.RecuperoDatosProducto(Me.grilla.Item(0, Me.grilla.CurrentRow.Index).Value, vclass_login.VPS_ID)
        ip.Focus()

    End Sub

    Private Sub grilla_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grilla.KeyPress

        If e.KeyChar = Chr(27) Then
            e.Handled = True
            Me.Close()
        End If

    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub menuNuevo_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ip As New Productos_ABM()
        ip.Show()
        ip.Focus()
    End Sub

    Private Sub menuRequerir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuRequerir.Click
        Me.EjecutoConsulta()
    End Sub

    Private Sub ImprimirCostoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirCostoToolStripMenuItem.Click
        ' Each report handler aliases its price column as prod_pre1, so one report layout prints
        ' any list; this one uses prod_precos (cost). The reports reuse Condiciones, so they
        ' follow the current control values even if the grid was not refreshed after the filters
        ' changed.
        Dim SQL As String = "SELECT prod_descrip, prod_precos as prod_pre1, prod_id FROM view_productos " & Me.Condiciones() & " order by prod_descrip "
        CrystalReport.AbroReporte_LISTADO_PRECIOS(SQL, "Listado Precios Costo")
        CrystalReport.Show()
    End Sub

    Private Sub ImprimirLista3ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirLista3ToolStripMenuItem.Click
        Dim SQL As String = "SELECT prod_descrip, prod_pre3 as prod_pre1, prod_id FROM view_productos " & Me.Condiciones() & " order by prod_descrip "
        ' The report title for price lists 1 to 5 comes from the matching ven_lista setting.
        CrystalReport.AbroReporte_LISTADO_PRECIOS(SQL, inicioCentral.ven_lista3)
        CrystalReport.Show()
    End Sub

    Private Sub LISTA2__Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirLista2ToolStripMenuItem.Click
        Dim SQL As String = "SELECT prod_descrip, prod_pre2 as prod_pre1, prod_id FROM view_productos " & Me.Condiciones() & " order by prod_descrip "
        CrystalReport.AbroReporte_LISTADO_PRECIOS(SQL, inicioCentral.ven_lista2)
        CrystalReport.Show()
    End Sub

    Private Sub ImprimirLista1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirLista1ToolStripMenuItem.Click
        Dim SQL As String = "SELECT prod_descrip,  prod_pre1, prod_id FROM view_productos " & Me.Condiciones() & " order by prod_descrip "
        CrystalReport.AbroReporte_LISTADO_PRECIOS(SQL, inicioCentral.ven_lista1)
        CrystalReport.Show()
    End Sub

    Private Sub ImprimirAgrupadoPorProveedorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirAgrupadoPorProveedorToolStripMenuItem.Click
        ' Sorting by supplier first, then description, gives the report its per-supplier grouping
        ' order.
        Dim SQL As String = "SELECT view_productos.prod_descrip, view_productos.prod_pre1, view_productos.prod_id, view_productos.prov_razsoc " & _
                            " FROM   view_productos view_productos " & _
                            " " & Me.Condiciones & " " & _
                            " ORDER BY view_productos.prov_razsoc, view_productos.prod_descrip "
        CrystalReport.AbroReporte_LISTADO_PRECIOS_AGRUP_PROV(SQL, "Listado de Precios por Proveedor")
        CrystalReport.Show()
    End Sub


    Private Sub ImprimirLista4ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirLista4ToolStripMenuItem.Click
        Dim SQL As String = "SELECT prod_descrip, prod_pre4 as prod_pre1, prod_id FROM view_productos " & Me.Condiciones() & " order by prod_descrip "
        CrystalReport.AbroReporte_LISTADO_PRECIOS(SQL, inicioCentral.ven_lista4)
        CrystalReport.Show()
    End Sub

    Private Sub ImprimirLista5ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirLista5ToolStripMenuItem.Click
        Dim SQL As String = "SELECT prod_descrip, prod_pre5 as prod_pre1, prod_id FROM view_productos " & Me.Condiciones() & " order by prod_descrip "
        CrystalReport.AbroReporte_LISTADO_PRECIOS(SQL, inicioCentral.ven_lista5)
        CrystalReport.Show()
    End Sub
End Class
