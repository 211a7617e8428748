' Lists, creates, edits, deletes and exports product attributes of one type (vTipoID) for the
' logged-in VPS_ID, reading and writing the atributos table through class_ConexionODBC. The
' vedicion flag links the handlers: a grid row click loads that row into the fields and sets it,
' while load, reset and each successful save or delete clear it. Saving inserts when the flag is
' false and updates when it is true, and delete proceeds only when it is true. After each
' successful write the grid is reloaded and the fields reset.
Imports Microsoft.Data

Imports System.Text
Imports System.IO

Public Class ATRIBUTOS_DE_PRODUCTOS

    ''' <summary>
    ''' True only while the fields show a row picked from the grid; it chooses UPDATE over INSERT
    ''' and allows deletion.
    ''' </summary>
    Dim vedicion As Boolean

    ''' <summary>
    ''' Names are padded with spaces so they can be concatenated straight into SQL text without
    ''' extra separators.
    ''' </summary>
    Dim vtabla As String = " atributos "
    Dim vcampo_id As String = " att_id "
    Dim vcampo_desc As String = " att_desc "
    Dim vtitulo As String = "ATRIBUTOS DE PRODUCTOS"
    ''' <summary>
    ''' Public so the opener can choose the attribute type; Load queries with it at once, so it must
    ''' be set before the form is shown.
    ''' </summary>
    Public vTipoID As Integer

    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ActualizoGrilla()
        Me.Text = vtitulo
        vedicion = False
        lAyuda.Text = "ATRIBUTOS DE LOS PRODUCTOS: " & vbNewLine & vbNewLine & " Ingrese los nombres de los atributos que utilizara en el sistema para los productos." & vbNewLine & " Luego a cada producto le podra asignar hasta 2 atributos." & vbNewLine & " Tenga en cuenta el orden del atributo."
        Select Case ""
            Case "SELVIVO"
                Me.PictureBox1.Image = My.Resources.logo_rentero
            Case "VALVITO"
                Me.PictureBox1.Image = My.Resources.logo_renvavik5
            Case "GESTION"
                Me.PictureBox1.Image = My.Resources.logo_gestion
            Case "LANRERIX"
                Me.PictureBox1.Image = My.Resources.logo_lanrerix2
            Case "DALRITOR"
                Me.PictureBox1.Image = My.Resources.logo_dalritor_300x100
            Case Else
                Me.PictureBox1.Image = My.Resources.logo_mini_scc
        End Select
    End Sub

    Sub ActualizoGrilla()
        Dim consulta_compra As String
        ' The search text is matched as a substring of either id or description, with quotes
        ' doubled so it stays inside the literal (O'Neil becomes O''Neil); an empty box gives
        ' '%%', listing every row of this VPS and type.
        consulta_compra = "SELECT " & vcampo_id & "," & vcampo_desc & ", orden, valida_fecha from " & vtabla & " WHERE (" & vcampo_id & " like '%" & tbus.Text.Replace("'", "''") & "%' or " & vcampo_desc & " like '%" & tbus.Text.Replace("'", "''") & "%') AND vps_id = " & vclass_login.VPS_ID & " AND tipo_id='" & vTipoID & "'  "

        Dim ocom As System.Data.Odbc.OdbcCommand
        ocom = New System.Data.Odbc.OdbcCommand(consulta_compra, class_ConexionODBC.CONN)
        Dim lector As System.Data.Odbc.OdbcDataReader
        lector = ocom.ExecuteReader()
        Try

        ' Cleared first so a reload replaces the rows instead of appending to them.
        grilla.Rows.Clear()
        Do While lector.Read()
            ' Cells are filled in SELECT order (id, description, orden, valida_fecha), which the
            ' column indexes in grilla_CellClick and Exportar rely on.
            grilla.Rows.Add(lector.GetString(0), lector.GetString(1), lector.GetString(2), lector.GetString(3))
        Loop
        litems.Text = "Cantidad de Items en Seleccion: " & grilla.RowCount
        Finally
        ' Runs even if filling the grid throws, so the reader is never left open.
        lector.Close()
        End Try
    End Sub

    Private Sub menuSalir_Click(sender As System.Object, e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub grilla_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla.CellClick
        Dim nregistro As Integer
        If grilla.CurrentRow Is Nothing Then Exit Sub
        nregistro = grilla.CurrentRow.Index
        tcod.Text = grilla.Item(0, nregistro).Value
        tdes.Text = grilla.Item(1, nregistro).Value
        corden.Text = grilla.Item(2, nregistro).Value
        ' Checked only when the stored text is exactly "SI", matching what menuGuardar_Click
        ' writes.
        cfecha_valida.Checked = grilla.Item(3, nregistro).Value = "SI"
        ' The code is locked because the UPDATE locates the row by it.
        tcod.Enabled = False
        vedicion = True
    End Sub

    Private Sub menuNuevo_Click(sender As System.Object, e As System.EventArgs)
        inicializoCampos()
        tcod.Focus()
    End Sub

    Private Sub inicializoCampos()
        ' Lets the reset carry on past any failing assignment.
        On Error Resume Next

        tdes.Text = ""
        tcod.Text = ""
        corden.Text = "Atributo 1"
        cfecha_valida.Checked = False
        vedicion = False
        tdes.Enabled = True
    End Sub

    Private Function validar() As Boolean
        ' Only an empty description is rejected; spaces alone pass.
        validar = True
        If tdes.Text = "" Then
            MsgBox("El Atributo Nombre no puede ser vacio", MsgBoxStyle.Critical, "ATENCION")
            tdes.Focus()
            validar = False
        End If
    End Function

    Private Sub menuGuardar_Click(sender As System.Object, e As System.EventArgs) Handles menuGuardar.Click

        Dim sql As String
        Dim valor_fecha As String
        If Not validar() Then Exit Sub
        valor_fecha = IIf(Me.cfecha_valida.Checked, "SI", "NO")
        If Not vedicion Then
            ' att_id is not sent, so the database supplies it.
            sql = "INSERT INTO " & vtabla & "( att_desc, vps_id, orden, tipo_id,valida_fecha) VALUES ('" & tdes.Text.Replace("'", "''") & "', " & vclass_login.VPS_ID & ", '" & corden.Text & "', '" & vTipoID & "','" & valor_fecha & "' )"
        Else
            ' tipo_id is left unchanged; the row is matched by att_id and vps_id.
            sql = "UPDATE " & vtabla & " SET  att_desc= '" & tdes.Text.Replace("'", "''") & "', orden= '" & corden.Text & "',valida_fecha='" & valor_fecha & "'  WHERE att_id= '" & tcod.Text.Replace("'", "''") & "' AND vps_id = " & vclass_login.VPS_ID & " "
        End If
        ' Reload and reset happen only when the write succeeds, so a failed save keeps the user's
        ' input.
        If class_ConexionODBC.ExecuteTransaction(sql) Then
            ActualizoGrilla()
            inicializoCampos()
        End If
    End Sub

    Private Sub menuBuscar_Click(sender As System.Object, e As System.EventArgs) Handles menuBuscar.Click
        ActualizoGrilla()
    End Sub

    Private Sub menuExportar_Click(sender As System.Object, e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub

    Private Sub Exportar()
        Dim fila As Object
        Dim col As Object
        Dim nf As Integer = grilla.Rows.Count
        Dim nc As Integer = grilla.Columns.Count
        Dim nombreArchivo As String
        Dim fecha As String
        ' For example, 14:05:09 gives atributos_140509.csv, so two exports in the same second
        ' share a name.
        fecha = Format(Now(), "HHmmss").ToString
        nombreArchivo = Path.GetTempPath() & "\atributos_" & fecha & ".csv"
        ' OpenWrite does not truncate an existing file, so deleting first keeps stale bytes from
        ' an earlier export out of the new one.
        File.Delete(nombreArchivo)
        Dim stream As Stream = File.OpenWrite(nombreArchivo)
        Dim writer As New StreamWriter(stream, Encoding.UTF8)
        'Armo los encabezados de las columnas
        Dim header As Object = ""
        For col = 0 To nc - 1
            header = header & grilla.Columns.Item(col).Name & ";"
        Next
        ' Drops the trailing separator left by the loop.
        header = Mid(header, 1, header.ToString.Length - 1)
        writer.WriteLine(header)
        'Recorro todas las filas, y por cada fila todas las columnas
        'e introduciendo el valor en formato csv.
        header = Nothing
        For fila = 0 To nf - 1
            For col = 0 To nc - 1
                ' Each cell passes through CampoCsv before being joined with semicolons.
                header = header & CampoCsv(grilla.Item(col, fila).Value) & ";"
            Next
            header = Mid(header, 1, header.ToString.Length - 1)
            writer.WriteLine(header)
            ' Reset so the next row starts from an empty string.
            header = Nothing
        Next
        writer.Close()
        Try
            ' Opens the file with the program associated with .csv; any failure is only reported
            ' in a message box.
            Process.Start(nombreArchivo)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try
    End Sub

    Private Sub MenuContextualEliminarGrilla_Click(sender As System.Object, e As System.EventArgs) Handles MenuContextualEliminarGrilla.Click
        Dim result As MsgBoxResult
        Dim sql As String
        sql = "DELETE FROM " & vtabla & " WHERE " & vcampo_id & " = '" & tcod.Text.Replace("'", "''") & "' "
        ' The statement built above runs only when a grid row is loaded.
        If Not vedicion Then Exit Sub
        ' Defaults to No, so pressing Enter cancels.
        result = MessageBox.Show("Esta seguro que desea eliminar el Atributo " & tdes.Text & "?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
        If result = MsgBoxResult.Yes Then
            class_ConexionODBC.ExecuteTransaction(sql)
            ' The log entry is written without checking whether the delete succeeded.
            class_ConexionODBC.CargoEventoLog("Eliminacion de Atributo", "Eliminacion de Atributo: " & tdes.Text & " | Deposito: " & vclass_login.VPS_DESC)
            ActualizoGrilla()
            inicializoCampos()
        End If
    End Sub
End Class
