' Maintains the rubros table for the depot of the logged-in user. A grid lists matching rows;
' clicking a row loads it into the edit boxes, and the save, delete and export menus act on those
' boxes or on the grid. The vedicion flag is the shared state: it decides whether saving inserts
' or updates and whether a delete goes ahead. A grid click sets it, and inicializoCampos clears
' it. After each successful write the grid is reloaded, the boxes are cleared and a log entry is
' recorded through class_ConexionODBC.
Imports System.Data.Odbc
Imports System.IO

Public Class rubros_ABM

    ''' <summary>
    ''' True once a grid click has loaded an existing row. False after load or clearing, meaning the
    ''' boxes describe a new record.
    ''' </summary>
    Dim vedicion As Boolean
    ''' <summary>
    ''' Table and column names carry surrounding spaces because they are concatenated directly into
    ''' SQL text with no separators of their own.
    ''' </summary>
    Dim vtabla As String = " rubros "
    Dim vcampo_id As String = " id "
    Dim vcampo_desc As String = " descrip "
    ''' <summary>
    ''' Built when the form instance is created, so it shows the depot description current at that
    ''' moment.
    ''' </summary>
    Dim vtitulo As String = "ALTA de Rubros | Deposito: " & vclass_login.VPS_DESC
    Dim vlog As String = "Rubros"

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'CARGO GRILLA 
        ActualizoGrilla()
        'titulo
        Me.Text = vtitulo
        ltitulo.Text = vtitulo
        vedicion = False


        ' The remote-code box is shown only when inicioCentral.com_sincroniza equals 1.
        tcorRem.Visible = IIf(inicioCentral.com_sincroniza = 1, True, False)

        Dim vcliente As String = ""

        'LOGO PARA HOUSE PARA OTROS CLIENTES
        Select Case vcliente
            Case "DALRITOR"
                PictureBox1.Image = My.Resources.logo_dalritor_300x100
                PictureBox1.SizeMode = PictureBoxSizeMode.Normal
        End Select

    End Sub
    ''' <summary>
    ''' Reloads the grid with rows of the current depot whose id or description contains the text of
    ''' tbus. An empty tbus gives the pattern "%%", which matches every row of that depot.
    ''' </summary>
    Sub ActualizoGrilla()
        'Creo el Comando
        Dim vsql As String = "SELECT " & vcampo_id & "," & vcampo_desc & ",cod_remoto from " & vtabla & " WHERE (" & vcampo_id & " like ? or " & vcampo_desc & " like ?) AND vps_id= " & vclass_login.VPS_ID & "  "
        Dim mycommand As New OdbcCommand(vsql, class_ConexionODBC.CONN)
        ' ODBC placeholders are positional, so the two parameters must be added in the same order
        ' as the two ? marks; their names play no part in matching.
        mycommand.Parameters.Add(New OdbcParameter("@bus1", "%" & tbus.Text & "%"))
        mycommand.Parameters.Add(New OdbcParameter("@bus2", "%" & tbus.Text & "%"))
        'Creo un lector
        Dim lector As OdbcDataReader
        lector = mycommand.ExecuteReader
        'limpio la grilla 
        grilla.Rows.Clear()

        'vacio los datos al grid 
        Do While (lector.Read())
            ' Grid columns are filled in the order id, descrip, cod_remoto, matching the SELECT
            ' list.
            grilla.Rows.Add(lector.GetString(0), lector.GetString(1), lector.GetString(2))
        Loop
        'item 
        litems.Text = "Cantidad de Items en Seleccion: " & grilla.RowCount
        lector.Close()

    End Sub
    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub grilla_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla.CellClick
        'accion al clickear la celda
        Dim i As Integer
        i = grilla.CurrentRow.Index
        tcod.Text = grilla.Item(0, i).Value
        tdes.Text = grilla.Item(1, i).Value
        tcorRem.Text = grilla.Item(2, i).Value
        ' The code box is locked so the key used by the UPDATE and DELETE stays the one read from
        ' the grid.
        tcod.Enabled = False
        vedicion = True
    End Sub
    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        inicializoCampos()
        'set el focus
        tcod.Focus()

    End Sub
    Private Sub inicializoCampos()
        ' Resume Next lets the deselection at the end pass when no row is selected, since
        ' SelectedRows.Item(0) then fails.
        On Error Resume Next
        tdes.Text = ""
        tcod.Text = ""
        tcorRem.Text = ""
        vedicion = False
        ' The box stays locked for new records too, because the INSERT in menuGuardar_Click does
        ' not write the id column.
        tcod.Enabled = False
        grilla.SelectedRows.Item(0).Selected = False
    End Sub
    ''' <summary>
    ''' Returns False with a message only when the description is empty. Otherwise it fills an empty
    ''' remote code with "0", so the save always writes a value there.
    ''' </summary>
    Private Function validar() As Boolean
        validar = True

        If tdes.Text = "" Then
            MsgBox("El Campo Descripcion no puede ser vacio", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ATENCION")
            tdes.Focus()
            validar = False
        Else
            If tcorRem.Text = "" Then
                tcorRem.Text = "0"
            End If
            Exit Function
        End If

    End Function

    Private Sub menuGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGuardar.Click

        'valido
        If Not validar() Then Exit Sub
        'inserto
        Dim vsql As String
        Dim vdes_log As String

        ' A false flag inserts with the user's depot id; a true flag updates the row whose id is
        ' in tcod. Replace doubles single quotes, so a description such as O'Neil becomes O''Neil
        ' inside the SQL literal.
        If vedicion = False Then
            vsql = "INSERT INTO " & vtabla & "(" & vcampo_desc & ",cod_remoto, vps_id) VALUES ('" & Replace(tdes.Text, "'", "''") & "','" & Replace(tcorRem.Text, "'", "''") & "', " & vclass_login.VPS_ID & " )"
            vdes_log = "Alta de " & vlog & ": " & tdes.Text & " | Deposito: " & vclass_login.VPS_DESC
        Else
            'edicion
            vsql = "UPDATE " & vtabla & " SET " & vcampo_desc & "='" & Replace(tdes.Text, "'", "''") & "', cod_remoto='" & Replace(tcorRem.Text, "'", "''") & "' WHERE " & vcampo_id & "= '" & Replace(tcod.Text, "'", "''") & "'"
            vdes_log = "Modificacion de " & vlog & ": " & tdes.Text & " | Deposito: " & vclass_login.VPS_DESC
        End If
        ' Logging, refresh and clearing happen only when ExecuteTransaction reports success;
        ' otherwise the boxes keep their values.
        If class_ConexionODBC.ExecuteTransaction(vsql) Then
            class_ConexionODBC.CargoEventoLog(vlog, vdes_log)
            'actualizo la grilla
            ActualizoGrilla()
            inicializoCampos()
        End If

    End Sub
    Private Sub menuBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuBuscar.Click
        ActualizoGrilla()
    End Sub
    ''' <summary>
    ''' Refuses deletion while subrubros or productos rows still reference the code, and only then
    ''' asks for confirmation.
    ''' </summary>
    Private Sub EliminarItem()

        Dim rpta As MsgBoxResult
        Dim vsql As String = "DELETE FROM " & vtabla & " WHERE " & vcampo_id & " = '" & Replace(tcod.Text, "'", "''") & "' "

        '24-08 pongo validacion
        If LIBRERIAS.Existe_DatoEnTabla(tcod.Text, "subrubros", "rubro_id") Then
            MsgBox("Primero elimine los subrubros asociados.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ATENCION")
            tdes.Focus()
            Exit Sub
        End If

        '18-04-2014
        If LIBRERIAS.Existe_DatoEnTabla(tcod.Text, "productos", "rubro_id") Then
            MsgBox("El rubro no puede ser eliminado ya que esta asociado a productos", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ATENCION")
            tdes.Focus()
            Exit Sub
        End If

        'si es modificacion muestro el mensaje de confirmacion
        If vedicion = True Then
            ' Runs only for a row loaded from the grid; otherwise nothing is deleted and no
            ' message appears. Button2 makes No the default answer.
            rpta = MessageBox.Show("Esta seguro que desea eliminar el rubro " & tdes.Text & "?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) 'si el resultado es si elimino el archivo
            If rpta = MsgBoxResult.Yes Then
                If class_ConexionODBC.ExecuteTransaction(vsql) Then
                    class_ConexionODBC.CargoEventoLog(vlog, "Eliminacion de " & vlog & ": " & tdes.Text & " | Deposito: " & vclass_login.VPS_DESC)
                    ActualizoGrilla()
                    inicializoCampos()
                End If
            Else
                Exit Sub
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
    ''' <summary>
    ''' Writes the grid to a semicolon-separated UTF-8 file named export_HHmmss.csv in the temp
    ''' folder: a header of column names, then each row through CampoCsv. It then opens the file. At
    ''' 14:05:09 the name is export_140509.csv, so two exports within the same second reuse that
    ''' file.
    ''' </summary>
    Private Sub Exportar()
        Dim i, j

        'cargo vriables
        Dim Filas, Columnas As Integer
        Dim vsql As Object = ""

        'inicializoo numero de columnas y filas
        Filas = grilla.Rows.Count
        Columnas = grilla.Columns.Count

        'digo donde lo guardo
        Dim vhora = Format(Now, "HHmmss").ToString
        Dim filename As String = System.IO.Path.GetTempPath & "\export_" & vhora & ".csv"
        ' Clearing first matters because OpenWrite does not truncate, and a longer earlier file
        ' would otherwise leave trailing bytes behind.
        File.Delete(filename)
        'declaro punteros y abro el archivo en memoria
        Dim fs As System.IO.Stream
        Dim sw As System.IO.StreamWriter

        fs = File.OpenWrite(filename)
        sw = New StreamWriter(fs, System.Text.Encoding.UTF8)

        'cargo encabezados
        For j = 0 To Columnas - 1
            ' Each value gets a trailing ";" and Mid then cuts the last one off, so "a;b;c;"
            ' becomes "a;b;c".
            vsql = vsql & grilla.Columns.Item(j).Name & ";"
        Next
        'saco ultima coma
        vsql = Mid(vsql, 1, vsql.ToString.Length - 1)
        'Escribo en el archivo
        sw.WriteLine(vsql)
        ' Reset to Nothing so the next row starts empty, because concatenating Nothing with &
        ' yields just the other operand.
        vsql = Nothing

        'cargo detalle
        For i = 0 To Filas - 1
            For j = 0 To Columnas - 1
                vsql = vsql & CampoCsv(grilla.Item(j, i).Value) & ";"
            Next
            'saco ultima coma
            vsql = Mid(vsql, 1, vsql.ToString.Length - 1)
            'escribo 
            sw.WriteLine(vsql)
            vsql = Nothing

        Next

        'paso todo
        sw.Close()

        'lo abro
        Try
            ' Opens the file with the program associated with .csv; a failure is shown as a
            ' message instead of stopping the form.
            Process.Start(filename)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, ex.Source)
        End Try
    End Sub
    ''' <summary>
    ''' Hands the current rubro id and description to the SUB_Rubros_ABM default instance and shows
    ''' it modally. Disposing it afterwards makes the next access create a new instance.
    ''' </summary>
    Private Sub AgregarSubRubroToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AgregarSubRubroToolStripMenuItem.Click
        'cargo datos del rubro a la SUB_Rubros_ABM
        SUB_Rubros_ABM.vrub_id = tcod.Text
        SUB_Rubros_ABM.lrubro.Text = tdes.Text
        SUB_Rubros_ABM.ShowDialog()
        SUB_Rubros_ABM.Dispose()
    End Sub

End Class
