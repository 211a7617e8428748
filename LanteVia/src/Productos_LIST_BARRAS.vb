Imports System.Data.Odbc
Imports System.IO

Public Class Productos_LIST_BARRAS
    Private bindingSource1 As New BindingSource()
    Private AdaptadorDeDatos As New SqlClient.SqlDataAdapter()

    Private Sub Productos_LIST_BARRAS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Swaps a typed apostrophe for an acute accent, so the quote character is not entered into
        ' the text boxes whose contents Condiciones places inside SQL quotes.
        If e.KeyChar = "'" Then e.KeyChar = "´"
    End Sub
    Private Sub Logs_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' Chooses the header logo from a fixed set of keys, with a default image for any other
        ' value.
        Select Case ""
            Case "SELVIVO"
                Me.PictureBox2.Image = My.Resources.logo_rentero
            Case "VALVITO"
                Me.PictureBox2.Image = My.Resources.logo_renvavik5
            Case "GESTION"
                Me.PictureBox2.Image = My.Resources.logo_gestion
            Case "LANRERIX"
                Me.PictureBox2.Image = My.Resources.logo_lanrerix2
            Case "DALRITOR"
                Me.PictureBox2.Image = My.Resources.logo_dalritor_300x100
            Case Else
                Me.PictureBox2.Image = My.Resources.logo_mini_scc
        End Select

        LlenoCombo_PROVEEDORES(Me.cprov)
        Me.cprov.Items.Add("Todos")
        Me.cprov.Text = "Todos"

        LlenoCombo_RUBROS(Me.crub, vclass_login.VPS_ID)
        Me.crub.Items.Add("Todos")
        Me.crub.Text = "Todos"
    End Sub

    Private Sub EjecutoConsulta()
        Try
            ' prod_id is selected twice: column 2 gets the barcode font below while column 0 keeps
            ' the readable code. Semicolons are stripped from the description because Exportar
            ' uses ";" as its field separator.
            Dim scommand As String = "SELECT prod_id as Codigo, replace(prod_descrip,';','') as Producto, prod_id as CodigoBarras FROM view_productos" + Condiciones() + " ORDER BY prod_descrip"
            Dim adaptadorOdbc As New OdbcDataAdapter(scommand, class_ConexionODBC.CONN_STRING)
            Dim tabla As New DataTable
            adaptadorOdbc.Fill(tabla)
            grilla.DataSource = tabla
            ' Index 2 depends on the column order in the SELECT above, and TamanioColumnas makes
            ' the same assumption.
            Me.grilla.Columns(2).DefaultCellStyle.Font = New Font("IDAutomationHC39M", 12, FontStyle.Regular, GraphicsUnit.Point)
            TamanioColumnas()
            lcant.Text = "Cantidad en Seleccion: " + grilla.Rows.Count.ToString

        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" + vbCrLf + ex.Message)
            Exit Sub
        End Try

    End Sub
    Private Function Condiciones() As String
        Dim sqlcnd As String
        ' "1= 1" lets every later condition begin with "and", whichever filters are present.
        sqlcnd = " WHERE 1= 1 and prod_habilitado='SI' "
        sqlcnd = sqlcnd + " and (prod_descrip like '%" + tbus.Text.Replace("'", "''") + "%' ) and (prod_id like '" & tcod.Text.Replace("'", "''") & "%' )  "

        ' A category or provider is compared as a prefix, so a chosen name also matches longer
        ' names that start with it.
        If crub.Text <> "Todos" Then
            sqlcnd = sqlcnd + " and (rubro like '" + crub.Text.Replace("'", "''") + "%' ) "
        End If
        If cprov.Text <> "Todos" Then
            sqlcnd = sqlcnd + " and (prov_razsoc like '" + cprov.Text.Replace("'", "''") + "%' ) "
        End If
        Return sqlcnd
    End Function

    Private Sub TamanioColumnas()
        grilla.Columns(0).Width = 150
        grilla.Columns(1).Width = 400
        grilla.Columns(2).Width = 300
    End Sub
    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub
    Private Sub Exportar()
        Dim nombrearchivo As String
        Dim columnas As Object
        Dim cantidadFilas, cantidadColumnas As Int32
        Dim filas As Object
        Dim nombrecolumnas As Object
        cantidadFilas = grilla.Rows.Count
        cantidadColumnas = grilla.Columns.Count
        If cantidadColumnas = 0 Then Exit Sub
        Dim varhora As String
        varhora = Format(Now(), "HHmmss").ToString
        ' The name carries only the time to the second, so two exports within the same second
        ' share one file.
        nombrearchivo = System.IO.Path.GetTempPath & "\" & "productos_" & varhora + ".csv"
        ' File.OpenWrite does not truncate an existing file, so deleting it first keeps older,
        ' longer content from surviving past the new end.
        File.Delete(nombrearchivo)
        Dim str As Stream = File.OpenWrite(nombrearchivo)
        Dim sw As New StreamWriter(str, System.Text.Encoding.UTF8)
        Try
        nombrecolumnas = ""
        For columnas = 0 To cantidadColumnas - 1
            nombrecolumnas = nombrecolumnas & grilla.Columns.Item(columnas).Name & ";"
        Next
        ' Mid drops the trailing ";" left by the loop. The header row uses the column names as
        ' aliased in the query.
        nombrecolumnas = Mid(nombrecolumnas, 1, nombrecolumnas.ToString.Length - 1)
        sw.WriteLine(nombrecolumnas)
        ' Resetting to Nothing works because & treats Nothing as an empty string, which starts
        ' each row's buffer fresh.
        nombrecolumnas = Nothing
        For filas = 0 To cantidadFilas - 1
            For columnas = 0 To cantidadColumnas - 1
                ' grilla.Item takes column first, then row.
                nombrecolumnas = nombrecolumnas & CampoCsv(grilla.Item(columnas, filas).Value) & ";"
            Next
            nombrecolumnas = Mid(nombrecolumnas, 1, nombrecolumnas.ToString.Length - 1)
            sw.WriteLine(nombrecolumnas)
            nombrecolumnas = Nothing
        Next
        Finally
            ' The writer is closed in Finally so the file is flushed and released before
            ' Process.Start opens it with its associated program.
            sw.Close()
        End Try

        Try
            System.Diagnostics.Process.Start(nombrearchivo)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try
    End Sub

    Private Sub tbus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbus.KeyPress
        ' Escape closes the form. Enter is turned into a Tab so focus moves on to the next
        ' control.
        If e.KeyChar = ChrW(Keys.Escape) Then e.Handled = True : Me.Close()
        If e.KeyChar = ChrW(Keys.Enter) Then e.Handled = True : SendKeys.Send("{TAB}")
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
        If Me.grilla.CurrentRow Is Nothing Then Exit Sub
        Dim x As New Productos_ABM
        x.Show()
        ' The value from column 0 (Codigo) selects the product. The form is shown before its data
        ' is loaded.
        x.RecuperoDatosProducto(Me.grilla(0, Me.grilla.CurrentRow.Index).Value, vclass_login.VPS_ID)
        x.Focus()
    End Sub
    Private Sub grilla_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grilla.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then e.Handled = True : Me.Close()
    End Sub
    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        ' Dispose after Close releases the form and its grid data at once.
        Me.Dispose()
    End Sub
    Private Sub menuNuevo_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim x As New Productos_ABM
        x.Show()
        x.Focus()
    End Sub
    Private Sub menuRequerir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuRequerir.Click
        ' The grid is filled only from this menu item, not when the form loads.
        EjecutoConsulta()
    End Sub
    Private Sub LISTA_CODIGOS_DE_BARRAS(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles boton_Resumen_diario.Click
        ' The report receives the grid's own filter and order, so it prints the same products the
        ' user selected.
        Dim SSQL As String = "SELECT prod_descrip,  prod_id FROM view_productos " & Condiciones() & " order by prod_descrip "
        CrystalReport.AbroReporte_BCODE2(SSQL)
        CrystalReport.Show()
    End Sub

    Private Sub LISTA_TIKETEADORA_BARRAS(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Dim sqlselect As String = "SELECT prod_descrip,  prod_id FROM view_productos " & Condiciones() & " order by prod_descrip "
        CrystalReport.AbroReporte_BCODE1(sqlselect)
        CrystalReport.Show()
    End Sub
    Private Sub bEtiquetaGondola_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bEtiquetaGondola.Click
        ' Shelf labels add prod_pre1 to the code and description used by the barcode reports.
        Dim sqlselect As String = "SELECT prod_descrip,  prod_id, prod_pre1 FROM view_productos " & Condiciones() & " order by prod_descrip "
        CrystalReport.AbroReporte_GONDOLA(sqlselect)
        CrystalReport.Show()
    End Sub

    Private Sub grilla_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla.CellContentClick

    End Sub
End Class
