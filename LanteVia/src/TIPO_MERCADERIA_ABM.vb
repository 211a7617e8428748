''' <summary>
''' Maintains the list of merchandise types for the logged-in deposit: a grid searched by code or
''' description, edit fields for a selected or new type, and menus that insert, update, delete,
''' export to CSV, or open that type's attributes. Clicking a grid row copies it into the edit
''' fields and switches the form to edit mode; "Nuevo", or a successful save or delete, clears the
''' fields and returns it to insert mode. Each successful write is logged through the shared ODBC
''' class, and the grid is then reloaded from the database.
''' </summary>
Public Class TIPO_MERCADERIA_ABM
    ''' <summary>
    ''' False means Guardar inserts a new row; a grid click sets it True, so Guardar updates and
    ''' Eliminar deletes the row whose code is in tcod.
    ''' </summary>
    Dim vedicion As Boolean
    ''' <summary>
    ''' Table and column names carry surrounding spaces so they can be concatenated straight into
    ''' SQL without extra separators.
    ''' </summary>
    Dim vtabla As String = " productos_tipo "
    Dim vcampo_id As String = " tipo_id "
    Dim vcampo_desc As String = " descrip "
    ''' <summary>
    ''' Built when the form is constructed, so it shows the deposit description from the login at
    ''' that moment.
    ''' </summary>
    Dim vtitulo As String = "ALTA de TIPO DE MERCADERIA | Deposito: " & vclass_login.VPS_DESC
    Dim vlog As String = "TipoProductos"

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ActualizoGrilla()
        Me.Text = vtitulo
        ltitulo.Text = vtitulo
        vedicion = False

        'logo del sistema creado para un cliente
        Dim vdatoempresa As String = ""
        If vdatoempresa = "SMART_MIND" Then
            PictureBox1.Image = My.Resources.logo_dalritor_300x100
            PictureBox1.SizeMode = PictureBoxSizeMode.Normal
        End If
    End Sub
    Public Sub ActualizoGrilla()
        Dim vinstruccion As String
        ' The search text, with quotes doubled, is matched against both the code and the
        ' description; rows are limited to the current deposit. An empty search box gives LIKE
        ' '%%', which lists every type of the deposit that has non-null values.
        vinstruccion = "SELECT " & vcampo_id & "," & vcampo_desc & " from " & vtabla & " WHERE (" & vcampo_id & " like '%" & tbus.Text.Replace("'", "''") & "%' or " & vcampo_desc & " like '%" & tbus.Text.Replace("'", "''") & "%') AND vps_id= " & vclass_login.VPS_ID & "  "
        Dim vcomm As New System.Data.Odbc.OdbcCommand(vinstruccion, class_ConexionODBC.CONN)

        Dim vT As System.Data.Odbc.OdbcDataReader = vcomm.ExecuteReader()
        ' The grid is cleared only after the query has run, so rows from the previous search are
        ' replaced, not appended to.
        grilla.Rows.Clear()
        While vT.Read()
            grilla.Rows.Add(vT.GetString(0), vT.GetString(1))
        End While
        litems.Text = "Cantidad de Items en Seleccion: " & grilla.RowCount
        vT.Close()
    End Sub
    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub grilla_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla.CellClick
        Dim fila As Integer = grilla.CurrentRow.Index
        ' Copies the clicked row into the edit fields and locks the code, because an update or
        ' delete is keyed on that code.
        tcod.Text = grilla.Item(0, fila).Value
        tdes.Text = grilla.Item(1, fila).Value
        tcod.Enabled = False
        vedicion = True
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        inicializoCampos()
        tcod.Focus()
    End Sub
    Private Sub inicializoCampos()
        ' Lets the last line pass when no grid row is selected, since SelectedRows(0) would
        ' otherwise raise an error.
        On Error Resume Next
        tdes.Text = ""
        tcod.Text = ""
        vedicion = False
        tcod.Enabled = False
        grilla.SelectedRows(0).Selected = False
    End Sub
    ''' <summary>
    ''' Only the description is checked, because an insert supplies just the description and the
    ''' deposit id.
    ''' </summary>
    Private Function validar() As Boolean
        Dim vresult As Boolean = True
        If tdes.Text = "" Then
            MsgBox("El Campo Descripcion no puede ser vacio", MsgBoxStyle.Critical, "ATENCION")
            tdes.Focus()
            vresult = False
        End If
        Return vresult
    End Function
    Private Sub menuGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGuardar.Click
        ''valido que no esten vacios el campo descripcion
        If validar() = False Then Exit Sub

        Dim vsql, vdescrip As String

        If vedicion = False Then 'creo el registro
            vsql = "INSERT INTO " & vtabla & "(" & vcampo_desc & ", vps_id) VALUES ('" & tdes.Text.Replace("'", "''") & "', " & vclass_login.VPS_ID & " )"
            vdescrip = "Alta de " & vlog & ": " & tdes.Text & " | Deposito: " & vclass_login.VPS_DESC
        Else 'modificar
            vsql = "UPDATE " & vtabla & " SET " & vcampo_desc & "='" & tdes.Text.Replace("'", "''") & "' WHERE " & vcampo_id & "= '" & tcod.Text.Replace("'", "''") & "'"
            vdescrip = "Modificacion de " & vlog & ": " & tdes.Text & " | Deposito: " & vclass_login.VPS_DESC
        End If

        ' On success the action is logged, the grid is reloaded and the form returns to insert
        ' mode; on failure the fields are kept so the user can try again.
        If class_ConexionODBC.ExecuteTransaction(vsql) Then
            class_ConexionODBC.CargoEventoLog(vlog, vdescrip)
            ActualizoGrilla()
            inicializoCampos()
        End If
    End Sub

    Private Sub menuBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuBuscar.Click
        ActualizoGrilla()
    End Sub
    Private Sub EliminarItem()
        Dim respuesta As MsgBoxResult
        Dim vsql As String = "DELETE FROM " & vtabla & " WHERE " & vcampo_id & " = '" & tcod.Text.Replace("'", "''") & "' "
        'verifico si tiene atributos
        If LIBRERIAS.Existe_DatoEnTabla(tcod.Text, "atributos", "tipo_id") Then
            MsgBox("Primero elimine los atributos asociados al tipo de mercaderia.", MsgBoxStyle.Critical, "ATENCION")
            tdes.Focus()
            Exit Sub
        End If
        'verifico si tiene productos asociados
        If LIBRERIAS.Existe_DatoEnTabla(tcod.Text, "productos", "tipo_id") Then
            MsgBox("El Tipo no puede ser eliminado ya que esta asociado a productos", MsgBoxStyle.Critical, "ATENCION")
            tdes.Focus()
            Exit Sub
        End If
        If vedicion = True Then
            ' Button2 makes "No" the default answer, so pressing Enter does not delete.
            respuesta = MessageBox.Show("Esta seguro que desea eliminar el Tipo de Mercaderia " & tdes.Text & "?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
            If respuesta = MsgBoxResult.Yes Then
                If class_ConexionODBC.ExecuteTransaction(vsql) Then
                    class_ConexionODBC.CargoEventoLog(vlog, "Eliminacion de " & vlog & ": " & tdes.Text & " | Deposito: " & vclass_login.VPS_DESC)
                    ActualizoGrilla()
                    inicializoCampos()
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
        Dim vpath As String, vlinea As Object
        Dim f, c As Object
        Dim vfilas As Integer = grilla.Rows.Count
        Dim vcolumnas As Integer = grilla.Columns.Count
        Dim vhora As String = Format(Now(), "HHmmss").ToString
        ' The name comes from the current time, so an export at 14:05:09 writes export_140509.csv
        ' in the temp folder.
        vpath = System.IO.Path.GetTempPath() & "\export_" & vhora & ".csv"
        ' OpenWrite does not truncate an existing file, so an older export with the same name is
        ' deleted first to leave no trailing bytes.
        System.IO.File.Delete(vpath)

        Dim vstream As System.IO.Stream
        vstream = System.IO.File.OpenWrite(vpath)

        Dim w As New System.IO.StreamWriter(vstream, System.Text.Encoding.UTF8)

        vlinea = "" 'Linea vacia para meter lo que halla en cada fila.
        'Titulos de las Columnas
        For c = 0 To vcolumnas - 1
            vlinea = vlinea & grilla.Columns(c).Name & ";"
        Next
        ' Removes the trailing separator, so "col1;col2;" becomes "col1;col2".
        vlinea = Mid(vlinea, 1, vlinea.ToString.Length - 1)
        w.WriteLine(vlinea)
        vlinea = Nothing

        'Valores
        For f = 0 To vfilas - 1

            For c = 0 To vcolumnas - 1
                ' Each cell value goes through CampoCsv before the semicolon separator is
                ' appended.
                vlinea = vlinea & CampoCsv(grilla.Item(c, f).Value) & ";"
            Next

            'Quitamos el ultimo caracter de la fila que es el punto y coma
            vlinea = Mid(vlinea, 1, vlinea.ToString.Length - 1)

            w.WriteLine(vlinea)

            vlinea = Nothing

        Next
        w.Close()

        'Ejecutamos el archivo .csv
        Try
            ' Opens the file with whatever program the system associates with .csv; a failure is
            ' only reported and the file stays in the temp folder.
            System.Diagnostics.Process.Start(vpath)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try
    End Sub
    Private Sub AgregarSubRubroToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AgregarSubRubroToolStripMenuItem.Click
        ' Passes the current type's code and description to the attributes dialog, then disposes
        ' its default instance so the next open starts fresh.
        ATRIBUTOS_DE_PRODUCTOS.vTipoID = tcod.Text
        ATRIBUTOS_DE_PRODUCTOS.ltitulo.Text = "ATRIBUTOS DE PRODUCTOS: " & tdes.Text
        ATRIBUTOS_DE_PRODUCTOS.ShowDialog()
        ATRIBUTOS_DE_PRODUCTOS.Dispose()
    End Sub
End Class
