' Windows form for listing, adding, editing, deleting and exporting brand records that belong to
' the logged-in depot, using the shared ODBC connection CONN. ActualizoGrilla fills the grid,
' filtered by the search box. Clicking a row copies its id and description into the edit boxes and
' sets vedicion, so Guardar issues an UPDATE instead of an INSERT. After each successful write the
' change is logged, the grid is reloaded and inicializoCampos resets the fields and clears
' vedicion. Deletion is refused while any product still references the brand.
Imports System.Data.Odbc
Public Class Marcas_ABM

    ''' <summary>
    ''' Table and column names are padded with spaces because they are concatenated directly into
    ''' SQL text.
    ''' </summary>
    Dim vtabla As String = " marcas "
    Dim vcampo_id As String = " id "
    Dim vcampo_desc As String = " descrip "
    ''' <summary>
    ''' This field initializer runs when the form instance is created, so the depot description is
    ''' captured at construction, not at Load.
    ''' </summary>
    Dim vtitulo As String = "ALTA de Marcas | Deposito: " & vclass_login.VPS_DESC
    ''' <summary>
    ''' False means saving inserts a new row; True means a grid row is loaded and save or delete act
    ''' on the id in tcod.
    ''' </summary>
    Dim vedicion As Boolean

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call ActualizoGrilla()
        Me.Text = vtitulo
        Me.ltitulo.Text = vtitulo
        vedicion = False
    End Sub

    Sub ActualizoGrilla()
        Dim vsql As String
        ' ODBC binds the ? placeholders by position, so the parameter names are ignored and only
        ' their order matters. For example, a search of "ac" becomes "%ac%" and matches any id or
        ' description containing it. An empty search becomes "%%" and lists every brand of the
        ' depot.
        vsql = "SELECT " & vcampo_id & "," & vcampo_desc & " from " & vtabla & " WHERE (" & vcampo_id & " like ? or " & vcampo_desc & " like ?) AND vps_id= " & vclass_login.VPS_ID & "  "
        Dim comd1 As OdbcCommand = New OdbcCommand(vsql, CONN)
        comd1.Parameters.Add(New OdbcParameter("@bus1", "%" & tbus.Text & "%"))
        comd1.Parameters.Add(New OdbcParameter("@bus2", "%" & tbus.Text & "%"))
        Dim dr1 As OdbcDataReader = comd1.ExecuteReader()
        grilla.Rows.Clear()
        While dr1.Read()
            grilla.Rows.Add(dr1.GetString(0), dr1.GetString(1))
        End While

        ' The count is read after the loop, so it reflects only the rows that passed the filter.
        litems.Text = "Cantidad de Items en Seleccion: " & grilla.RowCount
        dr1.Close()

    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub grilla_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla.CellClick
        Dim index As Integer
        If grilla.CurrentRow Is Nothing Then
            Exit Sub
        End If
        index = grilla.CurrentRow.Index
        tcod.Text = grilla.Item(0, index).Value
        tdes.Text = grilla.Item(1, index).Value
        ' The key field is locked so the row being edited cannot be retargeted to another id.
        tcod.Enabled = False
        vedicion = True
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        Call inicializoCampos()
        tcod.Focus()
    End Sub

    Private Sub inicializoCampos()
        ' The last statement throws when no row is selected; Resume Next lets the reset finish
        ' anyway. tcod stays disabled because the INSERT omits the id and the database assigns it.
        On Error Resume Next
        tdes.Text = ""
        tcod.Text = ""
        vedicion = False
        tcod.Enabled = False
        grilla.SelectedRows.Item(0).Selected = False
    End Sub

    Private Function validar() As Boolean
        Dim retorno As Boolean
        retorno = True
        If tdes.Text = "" Then
            MsgBox("El Campo Descripcion no puede ser vacio", MsgBoxStyle.Critical, "ATENCION")
            tdes.Focus()
            retorno = False
        End If
        Return retorno
    End Function

    Private Sub menuGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGuardar.Click
        Dim vsql As String
        Dim msg As String = ""
        If validar() = False Then
            Exit Sub
        End If
        If vedicion = False Then
            ' Single quotes are doubled so the description stays inside its SQL string literal.
            vsql = "INSERT INTO " & vtabla & "(" & vcampo_desc & ", vps_id) VALUES ('" & tdes.Text.Replace("'", "''") & "', " & vclass_login.VPS_ID & " )"
            msg = "Alta de Marca: " & tdes.Text & " | Deposito: " & vclass_login.VPS_DESC
        Else
            vsql = "UPDATE " & vtabla & " SET " & vcampo_desc & "='" & tdes.Text.Replace("'", "''") & "' WHERE " & vcampo_id & "= '" & tcod.Text.Replace("'", "''") & "'"
            msg = "Modificacion de Marca: " & tdes.Text & " | Deposito: " & vclass_login.VPS_DESC
        End If

        ' Logging, reloading and clearing happen only when the statement succeeds, so on failure
        ' the user's input stays in the boxes.
        If ExecuteTransaction(vsql) Then
            Call CargoEventoLog("Marcas", msg)
            Call ActualizoGrilla()
            Call inicializoCampos()
        End If
    End Sub

    Private Sub menuBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuBuscar.Click
        Call ActualizoGrilla()
    End Sub

    Private Sub EliminarItem()
        Dim vsql As String
        Dim resp As MsgBoxResult
        vsql = "DELETE FROM " & vtabla & " WHERE " & vcampo_id & " = '" & tcod.Text.Replace("'", "''") & "' "

        ' This product check runs before the vedicion test, so it runs even when no row is loaded.
        If Existe_DatoEnTabla(tcod.Text, "productos", "marca_id") Then
            MsgBox("La marca no puede ser eliminada ya que esta asociada a productos", MsgBoxStyle.Critical, "ATENCION")
            tdes.Focus()
            Exit Sub
        End If

        If vedicion Then
            ' No is the default button, so pressing Enter does not delete.
            resp = MessageBox.Show("Esta seguro que desea eliminar el item " & tdes.Text & "?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
            If resp = MsgBoxResult.Yes Then
                If ExecuteTransaction(vsql) Then
                    Call CargoEventoLog("Eliminacion de Marcas", "Eliminacion de Marcas: " & tdes.Text & " | Deposito: " & vclass_login.VPS_DESC)
                    Call ActualizoGrilla()
                    Call inicializoCampos()
                End If
            End If
        End If
    End Sub

    Private Sub menuEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuEliminar.Click
        Call EliminarItem()
    End Sub

    Private Sub MenuContextualEliminarGrilla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuContextualEliminarGrilla.Click
        Call EliminarItem()
    End Sub

    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Call Exportar()
    End Sub

    Private Sub Exportar()
        Dim vruta As String
        Dim j, i As Object
        Dim vs As Integer = grilla.Rows.Count
        Dim vcant As Integer = grilla.Columns.Count
        Dim headerLine As Object
        Dim vh As String

        ' Produces names such as marcas_140509.csv for 14:05:09. Two exports in the same second
        ' reuse the same path.
        vh = Format(Now(), "HHmmss").ToString()
        vruta = IO.Path.GetTempPath() & "\marcas_" & vh & ".csv"

        ' Borro el Archivo
        IO.File.Delete(vruta)
        ' Creo el Archivo
        Dim stream As System.IO.Stream = System.IO.File.OpenWrite(vruta)
        Dim file As New System.IO.StreamWriter(stream, System.Text.Encoding.UTF8)

        'Creo Headers
        headerLine = ""
        ' Headers are the grid column names joined by semicolons. The Mid call below strips the
        ' trailing separator.
        For j = 0 To vcant - 1
            headerLine = headerLine & grilla.Columns(j).Name & ";"
        Next
        headerLine = Mid(headerLine, 1, headerLine.ToString.Length - 1)
        file.WriteLine(headerLine)

        headerLine = Nothing
        For i = 0 To vs - 1
            For j = 0 To vcant - 1
                headerLine = headerLine & CampoCsv(grilla.Item(j, i).Value) & ";"
            Next
            headerLine = Mid(headerLine, 1, headerLine.ToString.Length - 1)
            file.WriteLine(headerLine)
            ' The accumulator is reset for each row so values do not carry into the next line.
            headerLine = Nothing
        Next

        file.Close()

        Try
            ' Opens the CSV with the application the system associates with the file type, and
            ' shows any failure in a message box.
            System.Diagnostics.Process.Start(vruta)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try

    End Sub

    Private Sub grilla_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla.CellContentClick

    End Sub
End Class
