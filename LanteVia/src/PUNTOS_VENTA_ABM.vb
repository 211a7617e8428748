' Maintains the puntos_venta rows belonging to the logged-in entity through a grid and an edit
' panel. ActualizoGrilla fills the grid from a filtered query. Clicking a row copies it into the
' fields and sets vedicion, which makes Guardar issue an UPDATE and enables Eliminar; Nuevo clears
' vedicion so Guardar issues an INSERT. Every write goes through EjecutarComando in its own
' transaction, and after a successful save the grid is reloaded and the fields cleared. Exportar
' dumps the grid's current contents to a semicolon-separated file and opens it.
Imports System.Data.Odbc
Imports System.IO

Public Class PUNTOS_VENTA_ABM
    ''' <summary>
    ''' Edit mode flag: False means the fields hold a new record, True means they hold a row picked
    ''' from the grid, which switches Guardar to UPDATE and allows deletion.
    ''' </summary>
    Dim vedicion As Boolean
    ''' <summary>
    ''' Table and column names are padded with spaces so they can be concatenated straight into the
    ''' SQL text without extra separators.
    ''' </summary>
    Dim vtabla As String = " puntos_venta "
    Dim vcampo_id As String = " id "
    Dim vcampo_desc As String = " detalle "

    Dim vtitulo As String = "ALTA DE PUNTOS DE VENTA"
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ActualizoGrilla()
        Me.Text = vtitulo
        ltitulo.Text = vtitulo
        vedicion = False
        ctipo.Text = "PEDIDO (X)"
        tID.Enabled = False

        Dim empresa_sys As String
        empresa_sys = "GENERICO"

        ' empresa_sys is fixed to GENERICO just above, so the Case Else logo is the one that
        ' shows.
        Select Case empresa_sys
            Case "SELVIVO"
                PictureBox1.Image = My.Resources.logo_rentero
            Case "VALVITO"
                PictureBox1.Image = My.Resources.logo_renvavik5
            Case "GESTION"
                PictureBox1.Image = My.Resources.logo_gestion
            Case "LANRERIX"
                PictureBox1.Image = My.Resources.logo_lanrerix2
            Case "DALRITOR"
                PictureBox1.Image = My.Resources.logo_dalritor_300x100
            Case Else
                PictureBox1.Image = My.Resources.logo_mini_scc
        End Select

    End Sub

    Sub ActualizoGrilla()
        Dim comm As OdbcCommand
        Dim lectorfamilias As OdbcDataReader
        Dim vsql As String
        ' The same search text feeds both LIKE placeholders, wrapped in % so it matches anywhere
        ' in id or detalle; an empty tbus matches every row of the entity.
        vsql = "SELECT " + vcampo_id + ",pto_venta," + vcampo_desc + ", tipo from " + vtabla + " WHERE (" + vcampo_id + " like ? or " + vcampo_desc + " like ?)  AND ent_id = ?  "
        comm = New OdbcCommand(vsql, CONN)
        ' ODBC placeholders are positional, so these Add calls must stay in the order of the ?
        ' marks; the names given here are not used for binding.
        comm.Parameters.Add(New OdbcParameter("@bus_id", "%" & tbus.Text & "%"))
        comm.Parameters.Add(New OdbcParameter("@bus_desc", "%" & tbus.Text & "%"))
        comm.Parameters.Add(New OdbcParameter("@ent_id", CStr(vclass_login.ent_id)))
        lectorfamilias = comm.ExecuteReader()

        ' Rows are cleared only after the query has run, and each record adds four cells in the
        ' SELECT column order: id, pto_venta, detalle, tipo.
        grilla.Rows.Clear()
        While lectorfamilias.Read()
            grilla.Rows.Add(lectorfamilias.GetString(0), lectorfamilias.GetString(1), lectorfamilias.GetString(2), lectorfamilias.GetString(3))
        End While

        litems.Text = "Cantidad de Items en Seleccion: " & grilla.RowCount

        lectorfamilias.Close()

    End Sub

    ''' <summary>
    ''' Runs one statement in its own transaction, binding each value in order to the ? marks; on
    ''' any exception it rolls back, shows the message and returns False, and Guardar refreshes the
    ''' grid only on True.
    ''' </summary>
    Private Function EjecutarComando(ByVal vsql As String, ByVal ParamArray valores() As String) As Boolean
        Dim transaccion As OdbcTransaction = CONN.BeginTransaction()
        Try
            Dim comm As New OdbcCommand(vsql, CONN, transaccion)
            For Each valor As String In valores
                comm.Parameters.Add(New OdbcParameter("?", valor))
            Next
            comm.ExecuteNonQuery()
            transaccion.Commit()
            Return True
        Catch excepcion As Exception
            transaccion.Rollback()
            MsgBox(excepcion.Message, MsgBoxStyle.Critical, excepcion.Source)
            Return False
        End Try
    End Function

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub grilla_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla.CellClick
        Dim vfila As Integer
        vfila = grilla.CurrentRow.Index
        ' Column indexes follow the order in which ActualizoGrilla added the cells.
        tID.Text = grilla(0, vfila).Value
        tcod.Text = grilla(1, vfila).Value
        tdes.Text = grilla(2, vfila).Value
        ctipo.Text = grilla(3, vfila).Value
        tcod.Enabled = True
        tID.Enabled = False
        vedicion = True
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        inicializoCampos()
        tcod.Focus()
    End Sub

    Private Sub inicializoCampos()
        ' Resume Next lets the routine finish when no row is selected, where SelectedRows(0) would
        ' throw.
        On Error Resume Next
        tdes.Text = ""
        tcod.Text = ""
        tID.Text = ""

        vedicion = False
        grilla.SelectedRows(0).Selected = False
        tdes.Enabled = True

    End Sub

    Private Function validar() As Boolean
        Dim vretorno As Boolean
        vretorno = True

        ' These are ElseIf branches, so only the first failing check is reported.
        If tdes.Text = "" Then
            MsgBox("El Campo Detalle no puede ser vacio", MsgBoxStyle.Critical, "ATENCION")
            tdes.Focus()
            vretorno = False
        ElseIf Len(tcod.Text) <> 5 And (Len(tcod.Text)) <> 4 Then
            MsgBox("El punto de venta debe contener 5 digitos. Ej: 00003", MsgBoxStyle.Critical, "ATENCION")
            tcod.Focus()
            vretorno = False
        ElseIf tdes.Text = "SIN ESPECIFICAR" Then
            vretorno = False
        End If

        Return vretorno
    End Function

    Private Sub menuGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGuardar.Click
        Dim vresult As Boolean
        Dim vsql As String
        If validar() = False Then Exit Sub
        If vedicion = False Then
            vsql = "INSERT INTO " + vtabla + "(" + vcampo_desc + ", pto_venta, tipo, ent_id) VALUES (?, ?, ?, ?)"
            vresult = EjecutarComando(vsql, tdes.Text, tcod.Text, ctipo.Text, CStr(vclass_login.ent_id))
        Else
            ' tID.Text goes last because id is the last ? in the statement; ent_id is left
            ' unchanged on update.
            vsql = "UPDATE " + vtabla + " SET " + vcampo_desc + "= ? , pto_venta= ?, tipo= ?  WHERE id= ? "
            vresult = EjecutarComando(vsql, tdes.Text, tcod.Text, ctipo.Text, tID.Text)
        End If
        If vresult = True Then
            ActualizoGrilla()
            inicializoCampos()
        End If
    End Sub

    Private Sub menuBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuBuscar.Click
        ActualizoGrilla()

    End Sub

    Private Sub EliminarItem()
        Dim vrespuesta As MsgBoxResult
        Dim vsql As String

        vsql = "DELETE FROM " + vtabla + " WHERE id= ?  "

        If tdes.Text = "SIN ESPECIFICAR" Then
            Exit Sub
        End If

        ' Deletion needs a row picked from the grid; the default button is No (Button2), so
        ' pressing Enter cancels.
        If vedicion = True Then
            vrespuesta = MessageBox.Show("Esta seguro que desea eliminar el item " + tdes.Text + "?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
            If vrespuesta = MsgBoxResult.Yes Then
                EjecutarComando(vsql, tID.Text)
                ActualizoGrilla()
                inicializoCampos()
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
        Dim NombreArchivo As String
        Dim columna As Integer
        Dim f, c
        Dim archivo As Stream
        Dim escrito As StreamWriter
        Dim hora_grabacion As String
        Dim filas As Integer

        filas = grilla.Rows.Count
        columna = grilla.Columns.Count
        hora_grabacion = Format(Now, "HHmmss").ToString
        ' The name comes from the current time, e.g. 14:05:09 gives export_140509.csv, so two
        ' exports in the same second share one file.
        NombreArchivo = System.IO.Path.GetTempPath & "\" & "export_" & hora_grabacion & ".csv"
        ' File.OpenWrite does not truncate, so the old file is deleted first to avoid leftover
        ' bytes after a shorter export.
        System.IO.File.Delete(NombreArchivo)
        archivo = System.IO.File.OpenWrite(NombreArchivo)
        escrito = New StreamWriter(archivo, System.Text.Encoding.UTF8)

        'Construyendo la cabecera
        Dim cabecera As Object = ""

        For c = 0 To columna - 1
            cabecera = cabecera & grilla.Columns.Item(c).Name & ";"
        Next
        ' Drops the trailing separator: columns A and B build A;B; which becomes A;B.
        cabecera = Mid(cabecera, 1, cabecera.ToString.Length - 1)
        escrito.WriteLine(cabecera)
        ' cabecera is reused as the row buffer; Nothing concatenated with a string gives that
        ' string, so each line starts empty.
        cabecera = Nothing


        For f = 0 To filas - 1
            For c = 0 To columna - 1
                cabecera = cabecera & CampoCsv(grilla.Item(c, f) _
                .Value) & ";"
            Next
            cabecera = Mid(cabecera, 1, cabecera.ToString.Length - 1)
            escrito.WriteLine(cabecera)
            cabecera = Nothing
        Next

        ' Closing the writer flushes it and releases the file before another program opens it.
        escrito.Close()
        Try
            ' Opens the CSV with whatever program the system associates with the extension.
            Process.Start(NombreArchivo)
        Catch excepcion As Exception
            MsgBox(excepcion.Message, MsgBoxStyle.Critical, excepcion.Source)
        End Try

    End Sub


    Private Sub grilla_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla.CellContentClick

    End Sub
End Class
