Imports System.Data.Odbc
Imports LanteVia.LIBRERIAS
Imports LanteVia.mod_declaraciones
Imports LanteVia.class_ConexionODBC

Public Class Vendedores_ABM

    ''' <summary>
    ''' False means saving inserts a new row; True means saving updates the row whose id is in tcod.
    ''' A row click sets it, and load and inicializoCampos clear it.
    ''' </summary>
    Dim vedicion As Boolean
    ''' <summary>
    ''' The table and column names carry surrounding spaces because they are joined straight into
    ''' SQL text with no other separators.
    ''' </summary>
    Dim vtabla As String = " vendedores "
    Dim vcampo_id As String = " id "
    Dim vcampo_desc As String = " nomyape "
    Dim vcampo_valor As String = " comision "
    Dim vtitulo As String = "ALTA de Vendedores"
    Dim vlog As String = "Vendedores"


    ''' <summary>
    ''' Chr(27) is the Escape key; it closes the form.
    ''' </summary>
    Private Sub Vendedores_ABM_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        If e.KeyChar = Chr(27) Then
            e.Handled = True 'CUANDO e.Handled ES TRUE EL CARACTER NO ES MOSTRADO EN EL CONTROL QUE TIENE EL FOCO (TEXTBOX, MASKEDTEXTBOX, ETC.)
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' The code field stays disabled because the INSERT never sends an id. The user only sees the
    ''' id of a row picked from the grid.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call ActualizoGrilla()
        Me.Text = vtitulo
        ltitulo.Text = vtitulo
        vedicion = False

        tcod.Enabled = False

    End Sub

    ''' <summary>
    ''' ODBC binds the ? markers by position, so the parameter names are ignored. Both markers get
    ''' the same %text% pattern, so an empty search box gives "%%" and matches every row. Typing
    ''' "12" matches ids such as 12 or 112 and any name containing 12.
    ''' </summary>
    Public Sub ActualizoGrilla()
        Dim sql As String = "SELECT " & vcampo_id & "," & vcampo_desc & "," & vcampo_valor & ", activo from " & vtabla & " WHERE " & vcampo_id & " like ? or " & vcampo_desc & " like ?  "
        Dim comando As New OdbcCommand(sql, CONN)
        comando.Parameters.Add(New OdbcParameter("@id", "%" & Me.tbus.Text & "%"))
        comando.Parameters.Add(New OdbcParameter("@desc", "%" & Me.tbus.Text & "%"))
        Dim reader As OdbcDataReader = comando.ExecuteReader
        grilla.Rows.Clear()
        Do While reader.Read
            ' Every cell is read as a string in the order id, name, commission, activo. The other
            ' methods rely on that column order when they read cells by index.
            grilla.Rows.Add(reader.GetString(0), reader.GetString(1), reader.GetString(2), reader.GetString(3))
        Loop
        litems.Text = "Cantidad de Vendedores: " & grilla.RowCount
        reader.Close()
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Copies the current row by column index and switches to edit mode. The commission's point
    ''' becomes a comma to match what tval's KeyPress handler allows the user to type, so "2.5"
    ''' shows as "2,5".
    ''' </summary>
    Private Sub grilla_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla.CellClick
        Dim ind_fila As Integer = grilla.CurrentRow.Index

        tcod.Text = grilla.Item(0, ind_fila).Value
        tdes.Text = grilla.Item(1, ind_fila).Value
        tval.Text = Replace(grilla.Item(2, ind_fila).Value, ".", ",")
        cactivo.Text = grilla.Item(3, ind_fila).Value
        tcod.Enabled = False
        vedicion = True
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click

        inicializoCampos()
        tcod.Focus()
    End Sub

    Private Sub inicializoCampos()
        ' The last line throws when no grid row is selected. Resume Next lets that failure pass
        ' silently, and it also hides any failure in the earlier lines.
        On Error Resume Next
        tdes.Text = ""
        tcod.Text = ""
        tval.Text = ""
        cactivo.Text = "SI"
        vedicion = False
        tcod.Enabled = False
        grilla.SelectedRows(0).Selected = False
    End Sub

    ''' <summary>
    ''' Returns True only if the commission is numeric and the name is not empty. The commission is
    ''' checked first, so only the first failure gets a message and the focus.
    ''' </summary>
    Private Function validar() As Boolean

        Validar = True
        If Not IsNumeric(tval.Text) Then
            MsgBox("Verifique la comision ingresada", MsgBoxStyle.Critical, "ATENCION")
            tval.Focus()
            Validar = False
        ElseIf tdes.Text = "" Then
            MsgBox("El Campo Nombre y Apellido no puede ser vacio", MsgBoxStyle.Critical, "ATENCION")
            tdes.Focus()
            Validar = False
        End If

    End Function

    Private Sub menuGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGuardar.Click

        If validar() = False Then : Exit Sub
        End If
        Dim vsql As String
        Dim vevento As String

        If vedicion = False Then
            ' Single quotes in the name are doubled so the SQL literal stays closed; for example,
            ' O'Neil becomes O''Neil.
            vsql = "INSERT INTO " & vtabla & "(" & vcampo_desc & "," & vcampo_valor & ", activo) VALUES ('" & Replace(tdes.Text, "'", "''") & "','" & Convertir(tval.Text) & "','" & cactivo.Text & "' )"
            vevento = "Alta de " & vlog & ": " & tdes.Text
        Else
            vsql = "UPDATE " & vtabla & " SET " & vcampo_desc & "='" & Replace(tdes.Text, "'", "''") & "' ," & vcampo_valor & "='" & Convertir(tval.Text) & "', activo = '" & cactivo.Text & "'  WHERE " & vcampo_id & "= '" & tcod.Text & "'"

            vevento = "Modificacion de " & vlog & ": " & tdes.Text
        End If

        ' The log entry, grid refresh and field reset happen only on success. On failure the
        ' fields keep their contents so the user can retry.
        Dim transaccionOK As Boolean
        transaccionOK = ExecuteTransaction(vsql)

        If transaccionOK = True Then
            class_ConexionODBC.CargoEventoLog(vlog, vevento)
            Call ActualizoGrilla()
            Call inicializoCampos()

        End If
    End Sub

    Private Sub menuBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuBuscar.Click
        Call ActualizoGrilla()
    End Sub

    Private Sub EliminarItem()
        Dim vresult As MsgBoxResult
        ' The DELETE text is built from tcod before any check runs. It is executed only after the
        ' checks below pass.
        Dim vsql As String = "DELETE FROM " & vtabla & " WHERE " & vcampo_id & " = '" & tcod.Text & "' "

        ' Deletion is refused when any client row references this code in clie_vendedor. This
        ' check runs even when no row has been selected.
        If LIBRERIAS.Existe_DatoEnTabla(tcod.Text, "clientes", "clie_vendedor") Then
            MsgBox("El Vendendor que desea eliminar esta asociado a un cliente.", MsgBoxStyle.Critical, "ATENCION")
            Me.tdes.Focus()
            Exit Sub
        Else
            If vedicion = True Then
                ' The default button is No (Button2), so pressing Enter cancels. The DialogResult
                ' is compared with MsgBoxResult.Yes, which works because both Yes values equal 6.
                vresult = MessageBox.Show("Esta seguro que desea eliminar el item " & tdes.Text & "?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
                If vresult = MsgBoxResult.Yes Then
                    If ExecuteTransaction(vsql) = True Then
                        class_ConexionODBC.CargoEventoLog(vlog, "Eliminacion de " & vlog & ": " & tdes.Text)
                        Call ActualizoGrilla()
                        Call inicializoCampos()
                    End If

                End If
            End If
        End If
    End Sub


    Private Sub menuEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuEliminar.Click
        EliminarItem()
    End Sub

    Private Sub MenuContextualEliminarGrilla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuContextualEliminarGrilla.Click
        EliminarItem()
    End Sub


    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub

    Private Sub Exportar()
        Dim i, j As Object
        Dim col As Integer = grilla.Columns.Count
        Dim fil As Integer = grilla.Rows.Count
        Dim cadena As Object
        Dim nombreArchivo As String
        ' The file name uses only hour, minute and second, so two exports in the same second share
        ' a name. The Delete call removes any earlier file with that name first.
        Dim vfecha As String = Format(Now, "HHmmss").ToString()
        nombreArchivo = System.IO.Path.GetTempPath & "\export_" & vfecha & ".csv"
        System.IO.File.Delete(nombreArchivo)
        Dim fs As System.IO.Stream = System.IO.File.OpenWrite(nombreArchivo)

        Dim sw As System.IO.StreamWriter = New System.IO.StreamWriter(fs, System.Text.Encoding.UTF8)
        cadena = ""
        'GUARDO EL ENCABEZADO
        For i = 0 To col - 1 Step 1
            ' The header row uses each column's Name, not its HeaderText.
            cadena = cadena & grilla.Columns.Item(i).Name & ";"
        Next i
        ' Mid trims the trailing semicolon left by the loop.
        cadena = Mid(cadena, 1, cadena.ToString.Length - 1)
        sw.WriteLine(cadena)
        ' Resetting to Nothing works because VB concatenation treats Nothing as an empty string in
        ' the next row's loop.
        cadena = Nothing
        '------------------
        For i = 0 To fil - 1 Step 1
            For j = 0 To col - 1 Step 1
                ' Each cell goes through CampoCsv before it is joined with semicolons.
                cadena = cadena & CampoCsv(grilla.Item(j, i).Value) & ";"
            Next j
            cadena = Mid(cadena, 1, cadena.ToString.Length - 1)
            sw.WriteLine(cadena)
            cadena = Nothing
        Next i
        sw.Close()

        Try
            ' Opens the CSV with the program associated with that extension. If that fails, the
            ' error is shown instead of thrown.
            System.Diagnostics.Process.Start(nombreArchivo)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try

    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click

    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tval.KeyPress
        'cuando se presiona el . se transforama en ,
        If e.KeyChar = Chr(46) Then
            e.KeyChar = ","c
        End If
    End Sub

    Private Sub LiquidacionDeComisionesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LiquidacionDeComisionesToolStripMenuItem.Click
        If grilla.CurrentRow Is Nothing Then
            Exit Sub
        End If
        ' The settlement form's default instance receives the name, the commission and the id
        ' before ShowDialog. Its title reads, for example, "LIQUIDACION DE COMISIONES: name  5%".
        Ventas_LIQUIDACION.ltitulo.Text = "LIQUIDACION DE COMISIONES: " + grilla.Item(1, grilla.CurrentRow.Index).Value + "  " + grilla.Item(2, grilla.CurrentRow.Index).Value + "%"
        Ventas_LIQUIDACION.unVendedor = grilla.Item(1, grilla.CurrentRow.Index).Value

        'tomo el dato en variable publica para realizar la consulta de las liquidaciones anteriores que se hicieron
        Ventas_LIQUIDACION.unVendedorID = grilla.Item(0, grilla.CurrentRow.Index).Value


        Ventas_LIQUIDACION.ShowDialog()
    End Sub

    Private Sub LiquidacionesAnterioresToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LiquidacionesAnterioresToolStripMenuItem.Click
        If grilla.CurrentRow Is Nothing Then
            Exit Sub
        End If
        ' This form receives only the salesperson's name, not the id.
        Ventas_LIQUIDACION_ANTERIOR.unVendedor = grilla.Item(1, grilla.CurrentRow.Index).Value

        Ventas_LIQUIDACION_ANTERIOR.ShowDialog()

    End Sub

    Private Sub VerClientesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerClientesToolStripMenuItem.Click
        ' This handler checks for an empty grid rather than for CurrentRow. The id goes into the
        ' SQL without quotes, and the name is passed for the report.
        If grilla.Rows.Count = 0 Then : Exit Sub
        End If
        Dim SQL As String = "SELECT * FROM clientes where clie_vendedor = " & grilla.Item(0, grilla.CurrentRow.Index).Value & " "
        CrystalReport.AbroReporte_CLIENTES_POR_VENDEDOR(SQL, grilla.Item(1, grilla.CurrentRow.Index).Value)
        CrystalReport.Show()
    End Sub

    Private Sub SabanaDeClientesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SabanaDeClientesToolStripMenuItem.Click
        If grilla.Rows.Count = 0 Then : Exit Sub
        End If
        ' The filter matches the salesperson by name, not id, with single quotes doubled. Only
        ' rows with debt above zero are included.
        Dim SQL As String = "SELECT * FROM view_sabana_deuda where fact_vendedor = '" + Replace(CStr(grilla.Item(1, grilla.CurrentRow.Index).Value), "'", "''") + "' and deuda >0"
        CrystalReport.AbroReporte_SABANA(SQL, "LISTA SABANA DE CLIENTES")
        CrystalReport.Show()
    End Sub

End Class
