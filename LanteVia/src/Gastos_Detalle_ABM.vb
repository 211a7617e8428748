Imports System.Data.Odbc

''' <summary>
''' Maintains the expense-detail catalogue of the logged-in entity. A grid lists id and description
''' rows from the gastos_det table, filtered by entity and search text. Clicking a row loads it into
''' the edit fields, and the menu saves, deletes, searches or exports the grid to CSV. The shared
''' flag vedicion sets the mode: False after load or clearing makes Guardar insert a new row, while
''' True after a grid click makes it update the row whose id is in tcod and lets deletion proceed.
''' Each successful write is logged through class_ConexionODBC.CargoEventoLog, then the grid is
''' reloaded and the fields cleared.
''' </summary>
Public Class Gastos_Detalle_ABM

    Private vedicion As Boolean
    ''' <summary>
    ''' Table and column names are padded with spaces so they can be concatenated straight into the
    ''' SQL strings below.
    ''' </summary>
    Private vtabla As String = " gastos_det "
    Private vcampo_id As String = " id "
    Private vcampo_desc As String = " descrip "
    ''' <summary>
    ''' Built when the form is constructed, so it shows the entity logged in at that moment; it also
    ''' becomes the export file name.
    ''' </summary>
    Private vtitulo As String = "DETALLE DE GASTOS | Entidad: " & vclass_login.ent_descrip
    Private vlog As String = "Gastos Detalle"

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Select Case ""
            Case "SELVIVO"
                PictureBox2.Image = My.Resources.logo_rentero
            Case "VALVITO"
                PictureBox2.Image = My.Resources.logo_renvavik5
            Case "GESTION"
                PictureBox2.Image = My.Resources.logo_gestion
            Case "LANRERIX"
                PictureBox2.Image = My.Resources.logo_lanrerix2
            Case "DALRITOR"
                PictureBox2.Image = My.Resources.logo_dalritor_300x100
            Case Else
                PictureBox2.Image = My.Resources.logo_mini_scc
        End Select

        ActualizoGrilla()

        Me.Text = vtitulo
        ltitulo.Text = vtitulo

        vedicion = False

    End Sub
    Public Sub ActualizoGrilla()
        Dim cmd As OdbcCommand
        Dim dr As OdbcDataReader
        Dim consultasql As String
        ' Rows are matched when the search text appears in either the id or the description, and
        ' only rows of the current entity are listed.
        consultasql = "SELECT " & vcampo_id & "," & vcampo_desc & " from " & vtabla & " WHERE (" & vcampo_id & " like ? or " & vcampo_desc & " like ?) AND ent_id= " & vclass_login.ent_id & "  "
        cmd = New OdbcCommand(consultasql, class_ConexionODBC.CONN)
        ' Both placeholders get the same pattern: typing 45 gives %45%, matching id 145 or any
        ' description containing 45, while an empty box gives %% and lists every row of the
        ' entity.
        cmd.Parameters.Add(New OdbcParameter("@bus_id", "%" & tbus.Text & "%"))
        cmd.Parameters.Add(New OdbcParameter("@bus_desc", "%" & tbus.Text & "%"))
        dr = cmd.ExecuteReader()

        ' Cleared before reading so a reload replaces the rows instead of appending duplicates.
        grilla.Rows.Clear()
        While dr.Read

            grilla.Rows.Add(dr.GetString(0), dr.GetString(1))

        End While

        ' The count reflects the filtered result, not the whole table.
        litems.Text = "Cantidad de Items en Seleccion: " & grilla.RowCount

        dr.Close()

    End Sub
    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub grilla_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla.CellClick
        Dim ifila As Integer

        If grilla.CurrentRow Is Nothing Then Exit Sub

        ifila = grilla.CurrentRow.Index
        tcod.Text = grilla.Item(0, ifila).Value        '--> PERMITE SABER DONDE HACE CLICK 
        tdes.Text = grilla.Item(1, ifila).Value        '--> PERMITE SABER DONDE HACE CLICK 

        ' The code field stays read-only; an id only ever comes from the grid, and inserts let the
        ' database assign it.
        tcod.Enabled = False
        vedicion = True

    End Sub
    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        inicializoCampos()
        tcod.Focus()
    End Sub
    Private Sub inicializoCampos()

        ' SelectedRows(0) raises an error when no row is selected, and this makes clearing succeed
        ' anyway.
        On Error Resume Next

        tdes.Text = ""
        tcod.Text = ""
        vedicion = False
        tcod.Enabled = False
        grilla.SelectedRows(0).Selected = False

    End Sub
    Private Function validar() As Boolean
        ' Returns True unless the description is empty, in which case it warns, moves focus to it
        ' and returns False.
        validar = True

        If tdes.Text = "" Then MsgBox("El Campo Descripcion no puede ser vacio", MsgBoxStyle.Critical, "ATENCION") : tdes.Focus() : Return False

    End Function
    Private Sub menuGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGuardar.Click
        Dim sqlcomand As String
        Dim slog As String

        If Not validar() Then Exit Sub

        ' The insert sends only the description and entity, never an id.
        If vedicion = False Then
            sqlcomand = "INSERT INTO " & vtabla & "(" & vcampo_desc & ", ent_id) VALUES ('" & tdes.Text.Replace("'", "''") & "', " & vclass_login.ent_id & " )"
            slog = "Alta de " & vlog & ": " & tdes.Text
        Else
            ' The update is keyed on both id and entity, so a row of another entity is never
            ' touched.
            sqlcomand = "UPDATE " & vtabla & " SET " & vcampo_desc & "='" & tdes.Text.Replace("'", "''") & "' WHERE " & vcampo_id & "= '" & tcod.Text.Replace("'", "''") & "' AND ent_id= " & vclass_login.ent_id & "  "
            slog = "Modificacion de " & vlog & ": " & tdes.Text
        End If
        ' Logging, reloading and clearing happen only after a successful transaction; on failure
        ' the fields keep what the user typed.
        If class_ConexionODBC.ExecuteTransaction(sqlcomand) Then
            class_ConexionODBC.CargoEventoLog(vlog, slog)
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

        sql = "DELETE FROM " & vtabla & " WHERE " & vcampo_id & " = '" & tcod.Text.Replace("'", "''") & "'  AND ent_id= " & vclass_login.ent_id & " "

        'valido si el detalle esta asociado a algun gasto
        If LIBRERIAS.Existe_DatoEnTabla(tcod.Text, "gastos", "gasto_det_id") Then
            MsgBox("El detalle del gasto no puede ser eliminado ya que esta asociado a gasto", MsgBoxStyle.Critical, "ATENCION")
            tdes.Focus()
            Exit Sub
        End If


        ' The dependency check above runs first, even with no row loaded; the delete itself needs
        ' edit mode and an explicit Yes, with No as the default button.
        If vedicion = True Then
            result = MessageBox.Show("Esta seguro que desea eliminar el gasto " & tdes.Text & "?", mod_declaraciones.vsistema_nombre, _
            MessageBoxButtons.YesNo, MessageBoxIcon.Warning, _
            MessageBoxDefaultButton.Button2)

            If result = MsgBoxResult.Yes Then
                If class_ConexionODBC.ExecuteTransaction(sql) Then
                    class_ConexionODBC.CargoEventoLog(vlog, "Eliminacion de " & vlog & ": " & tdes.Text)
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

        Dim totalFilas As Integer = grilla.Rows.Count
        Dim totalCol As Integer = grilla.Columns.Count
        Dim nombreArchivo As String = vtitulo
        ' Characters not allowed in file names become underscores, so the title "DETALLE DE GASTOS
        ' | Entidad: X" becomes "DETALLE DE GASTOS _ Entidad_ X".
        For Each caracter As Char In System.IO.Path.GetInvalidFileNameChars()
            nombreArchivo = nombreArchivo.Replace(caracter, "_"c)
        Next
        Dim path As String = Application.StartupPath & "\" & nombreArchivo & ".csv"

        Dim pathFile As System.IO.Stream = Nothing
        Try
            ' The old file is deleted first because OpenWrite does not truncate, and a shorter
            ' export would otherwise leave trailing bytes of the previous one.
            System.IO.File.Delete(path)
            pathFile = System.IO.File.OpenWrite(path)
        Catch ex As System.IO.IOException
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
            Exit Sub
        End Try
        Dim sr As New System.IO.StreamWriter(pathFile, System.Text.Encoding.UTF8)

        Dim str As Object = ""

        For index1 As Object = 0 To totalCol - 1
            str = str & grilla.Columns.Item(index1).Name & ";"
        Next

        ' Drops the trailing separator, turning a header like A;B; into A;B.
        str = Mid(str, 1, str.ToString.Length - 1)

        sr.WriteLine(str)
        ' Nothing concatenates as an empty string, so each row starts from scratch.
        str = Nothing

        For index1 As Object = 0 To totalFilas - 1
            For index2 As Object = 0 To totalCol - 1
                str = str & CampoCsv(grilla.Item(index2, index1).Value) & ";"
            Next
            str = Mid(str, 1, str.ToString.Length - 1)
            sr.WriteLine(str)
            str = Nothing
        Next

        sr.Close()

        Try
            ' Opens the file with whatever program is associated with .csv; a failure is only
            ' reported, and the file stays written.
            System.Diagnostics.Process.Start(path)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try


    End Sub


End Class
