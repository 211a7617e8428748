''' <summary>
''' Maintains the client category table through a form with a search box, a grid, and two edit
''' fields for id and description. ActualizoGrilla fills the grid from a filtered query and runs
''' again on load, on search, and after each save or delete. Clicking a grid row copies its values
''' into the fields and sets vedicion, so Guardar issues an UPDATE keyed on the id instead of an
''' INSERT and Eliminar is allowed to proceed; inicializoCampos clears that state. Exportar writes
''' the grid's current contents to a semicolon-separated file and opens it.
''' </summary>
Public Class CLIENTES_CAT_ABM
    ''' <summary>
    ''' True once a grid row has been picked; it decides between UPDATE and INSERT on save and gates
    ''' deletion.
    ''' </summary>
    Dim vedicion As Boolean
    ''' <summary>
    ''' Table and column names carry surrounding spaces so they can be concatenated straight into
    ''' SQL text without extra separators.
    ''' </summary>
    Dim vtabla As String = " clientes_cat "
    Dim vcampo_id As String = " id "
    Dim vcampo_desc As String = " descrip "
    Dim vtitulo As String = "Ingreso de Categoria de Clientes"

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ActualizoGrilla()
        Me.Text = vtitulo
        ltitulo.Text = vtitulo
        vedicion = False
    End Sub

    Public Sub ActualizoGrilla()
        Dim ocmd As System.Data.Odbc.OdbcCommand
        Dim reader As System.Data.Odbc.OdbcDataReader


        Dim sql As String


        ' Both placeholders receive the search text wrapped in % wildcards, so an empty search box
        ' yields "%%" and lists every row. ODBC binds the ? markers by position, so the parameter
        ' names play no part in matching.
        sql = "SELECT " + vcampo_id + "," + vcampo_desc + " from " + vtabla + " WHERE " + vcampo_id + " like ?" + _
        " or " + vcampo_desc + " like ?  "
        ocmd = New System.Data.Odbc.OdbcCommand(sql, class_ConexionODBC.CONN)
        ocmd.Parameters.Add(New System.Data.Odbc.OdbcParameter("@bus1", "%" & tbus.Text & "%"))
        ocmd.Parameters.Add(New System.Data.Odbc.OdbcParameter("@bus2", "%" & tbus.Text & "%"))
        reader = ocmd.ExecuteReader()
        ' The grid is cleared only after the query succeeds, so a failing query leaves the
        ' previous rows visible.
        grilla.Rows.Clear()

        While (reader.Read())
            grilla.Rows.Add(reader.GetString(0), reader.GetString(1))

        End While
        litems.Text = "Cantidad de Items en Seleccion: " & grilla.RowCount
        reader.Close()


    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub grilla_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla.CellClick
        ' The row comes from CurrentRow, the row the click just made current, rather than from
        ' e.RowIndex.
        Dim sel As Integer = grilla.CurrentRow.Index
        tcod.Text = grilla.Item(0, sel).Value
        tdes.Text = grilla.Item(1, sel).Value
        ' The id field stays locked in edit mode so that the key used by UPDATE and DELETE matches
        ' the selected row.
        tcod.Enabled = False
        vedicion = True


    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        inicializoCampos()
        tcod.Focus()
    End Sub

    Private Sub inicializoCampos()
        ' Errors are ignored here; with no grid row selected, SelectedRows(0) raises, and this
        ' keeps the clearing from failing.
        On Error Resume Next

        tdes.Text = ""
        tcod.Text = ""
        vedicion = False
        ' The id field is disabled here as well, so the user never types an id; the INSERT
        ' supplies only the description.
        tcod.Enabled = False
        grilla.SelectedRows(0).Selected = False
    End Sub

    Private Function validar() As Boolean
        ' The result is True unless the description is empty; whitespace-only text passes.
        validar = True
        If tdes.Text = "" Then
            MsgBox("El Campo Descripcion no puede ser vacio", MsgBoxStyle.Critical, "ATENCION")
            tdes.Focus()
            Return False
        End If

    End Function

    Private Sub menuGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGuardar.Click
        Dim sql As String
        Dim log As String
        log = ""

        If Not validar() Then
            Exit Sub
        End If
        If Not vedicion Then

            ' Single quotes are doubled so the text stays inside the SQL literal, e.g. Don't
            ' becomes 'Don''t'.
            sql = "INSERT INTO " + vtabla + "(" + vcampo_desc + ") VALUES ('" + tdes.Text.Replace("'", "''") + "' )"
            log = "Alta de Categoria Cliente: " + tdes.Text

        Else
            sql = "UPDATE " + vtabla + " SET " + vcampo_desc + "='" + tdes.Text.Replace("'", "''") + _
            "' WHERE " + vcampo_id + "= '" + tcod.Text.Replace("'", "''") + "'"
            log = "Modificacion de Categoria Cliente: " + tdes.Text

        End If
        ' The log entry, grid refresh and field reset happen only when ExecuteTransaction reports
        ' success; on failure the entered values stay in the fields.
        If class_ConexionODBC.ExecuteTransaction(sql) Then
            class_ConexionODBC.CargoEventoLog("Categoria Cliente", log)
            ActualizoGrilla()
            inicializoCampos()
        End If
    End Sub

    Private Sub menuBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuBuscar.Click
        ActualizoGrilla()
    End Sub

    Private Sub EliminarItem()
        Dim result As MsgBoxResult

        Dim sql As String

        sql = "DELETE FROM " + vtabla + " WHERE " + vcampo_id + " = '" + tcod.Text.Replace("'", "''") + "' "
        ' Existe_DatoEnTabla is called with the description, table clientes and column clie_cat;
        ' when it returns True the delete is refused before any confirmation is shown.
        If Existe_DatoEnTabla(tdes.Text, "clientes", "clie_cat") Then
            MsgBox("La Categoria no puede ser eliminada ya que esta asociada a un Cliente", MsgBoxStyle.Critical, "ATENCION")
            tdes.Focus()
            Exit Sub
        Else


            ' With no row selected, nothing is deleted and no message appears.
            If vedicion Then
                result = MessageBox.Show("Esta seguro que desea eliminar el item " + tdes.Text + "?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)

                If result = MsgBoxResult.Yes Then
                    ' The grid is refreshed whatever ExecuteTransaction returns.
                    class_ConexionODBC.ExecuteTransaction(sql)
                    ActualizoGrilla()
                    inicializoCampos()
                End If
            End If
        End If
    End Sub
    Private Sub menuEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuEliminar.Click
        EliminarItem()
    End Sub

    Private Sub MenuContextualEliminarGrilla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuContextualEliminarGrilla.Click
        EliminarItem()
    End Sub

    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub

    Private Sub Exportar()
        Dim filename As String
        Dim rowsTotal, colsTotal As Integer
        Dim iRow, iCol As Object
        Dim valor As Object
        rowsTotal = grilla.Rows.Count
        colsTotal = grilla.Columns.Count
        Dim nomine As String
        ' The name comes from the current time as HHmmss, so exports made within the same second
        ' share a file. The Delete before OpenWrite matters because OpenWrite does not truncate,
        ' and without it longer old content would survive past the new text.
        nomine = Format(Now, "HHmmss").ToString
        filename = System.IO.Path.GetTempPath() + "\categ_" + nomine + ".csv"
        System.IO.File.Delete(filename)
        Dim stream As System.IO.Stream
        stream = System.IO.File.OpenWrite(filename)
        Dim streamWriter1 As New System.IO.StreamWriter(stream, System.Text.Encoding.UTF8)
        valor = ""

        For iCol = 0 To colsTotal - 1
            valor = valor & grilla.Columns(iCol).Name & ";"

        Next
        ' Mid drops the trailing separator, e.g. "id;descrip;" becomes "id;descrip"; the header
        ' uses the grid columns' Name values.
        valor = Mid(valor, 1, valor.ToString.Length - 1)
        streamWriter1.WriteLine(valor)
        ' Resetting to Nothing works because & treats Nothing as an empty string.
        valor = Nothing
        For iRow = 0 To rowsTotal - 1
            For iCol = 0 To colsTotal - 1
                valor = valor & CampoCsv(grilla.Item(iCol, iRow).Value) & ";"
            Next
            valor = Mid(valor, 1, valor.ToString.Length - 1)
            streamWriter1.WriteLine(valor)
            valor = Nothing

        Next
        streamWriter1.Close()

        Try
            ' Opens the file with whatever program is associated with .csv; any failure is shown
            ' in a message box.
            Process.Start(filename)

        Catch myException As Exception

            MsgBox(myException.Message, MsgBoxStyle.Critical, myException.Source)

        End Try

    End Sub

    Private Sub grilla_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla.CellContentClick

    End Sub
End Class
