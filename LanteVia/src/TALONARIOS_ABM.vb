' Windows Forms screen to list, search, add and edit rows of the talonario table, always
' restricted to the logged-in entity's ent_id, and to export the grid to a CSV file. On load and
' on each search, ActualizoGrilla fills the grid. Clicking a row copies its id and number into
' tcod and tdes and sets vedicion, so the next save issues an UPDATE instead of an INSERT. After a
' successful save the grid is reloaded and inicializoCampos clears the fields, which puts the form
' back in insert mode.
Imports System.Data.Odbc

Public Class TALONARIOS_ABM

    ''' <summary>
    ''' True only after a grid row was clicked; menuGuardar_Click reads it to choose UPDATE over
    ''' INSERT.
    ''' </summary>
    Private vedicion As Boolean

    'Configurar estas 4 variables para ABM
    Dim vtabla As String = " talonario "
    ''' <summary>
    ''' The surrounding spaces let these names be pasted straight into SQL text. The INSERT and
    ''' UPDATE name tal_id and tal_numero directly, so changing these two only changes the search
    ''' query.
    ''' </summary>
    Dim vcampo_id As String = " tal_id "
    Dim vcampo_desc As String = " tal_numero "
    Dim vtitulo As String = "NUMERACION INTERNA DEL SISTEMA"

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'grilla
        ActualizoGrilla()
        'titulo
        Me.Text = vtitulo
        ltitulo.Text = vtitulo
        'controles
        vedicion = False

        ' Imagen de LOGO para Pantalla
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Select Case UCase(LOGO_PRINCIPAL)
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

        ' AYUDA
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Me.lAyuda.Text = "NUMERACION INTERNA DEL SISTEMA: " & vbCrLf & vbCrLf & _
                        " El sistema le permitira configurar segun los diferentes tipos, la numeracion que tendra cada uno de ellos el sistema." & vbCrLf & vbCrLf & _
                        " Cada entidad podra tener su numeracion para: PEDIDOS (X), Notas de Credito, Facturas / Presupuestos / Modulo de Produccion" & vbCrLf & vbCrLf & _
                        " La numeracion aqui configurada es para uso interno del sistema (no afecta la Factura Electronica ni Fiscal)"
    End Sub

    Sub ActualizoGrilla()
        Dim CMDTMP As OdbcCommand
        Dim DRTMP As OdbcDataReader
        Dim stmp As String


        ' Matches tbus as a substring of either the id or the number, with single quotes doubled;
        ' for example, 0'1 becomes like '%0''1%'. An empty tbus gives '%%', which lists every row
        ' of the entity.
        stmp = "SELECT " & vcampo_id & "," & vcampo_desc & " from " & vtabla & _
               " WHERE (" & vcampo_id & " like '%" & Replace(tbus.Text, "'", "''") & "%' or " & vcampo_desc & _
               " like '%" & Replace(tbus.Text, "'", "''") & "%') AND ent_id = " & vclass_login.ent_id & "  "

        CMDTMP = New OdbcCommand(stmp, class_ConexionODBC.CONN)
        DRTMP = CMDTMP.ExecuteReader
        ' The grid is cleared only after the reader opened, so a failing query leaves the previous
        ' rows visible.
        grilla.Rows.Clear()
        Do While DRTMP.Read
            ' GetString expects both columns to come back as text.
            grilla.Rows.Add(DRTMP.GetString(0), DRTMP.GetString(1))
        Loop
        litems.Text = "Cantidad de Items en Seleccion: " & grilla.RowCount

        DRTMP.Close()
    End Sub
    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub grilla_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla.CellClick
        Dim i As Integer
        If grilla.CurrentRow Is Nothing Then Exit Sub
        ' CurrentRow is used rather than e.RowIndex, so a header click still loads the selected
        ' row.
        i = grilla.CurrentRow.Index
        tcod.Text = grilla.Item(0, i).Value
        tdes.Text = grilla.Item(1, i).Value

        ' The id is locked while editing because the UPDATE finds the row by tal_id and cannot
        ' change it.
        tcod.Enabled = False
        vedicion = True
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call inicializoCampos()
        tcod.Focus()
    End Sub
    Private Sub inicializoCampos()
        ' Errors are ignored so the reset always finishes and vedicion always returns to False.
        On Error Resume Next
        tdes.Text = ""
        tcod.Text = ""

        vedicion = False
        tcod.Enabled = True
    End Sub

    Private Function validar() As Boolean
        validar = True
        ' Only the number is checked; an empty tcod is still accepted for an insert.
        If tdes.Text = "" Then
            MsgBox("El Talonario Numero no puede ser vacio", MsgBoxStyle.Critical, "ATENCION")
            tdes.Focus()
            validar = False
        End If
    End Function

    Private Sub menuGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGuardar.Click
        Dim stmp As String

        If validar() = False Then
            Exit Sub
        End If


        If vedicion = False Then
            stmp = "INSERT INTO " & vtabla & "( tal_id, tal_numero, ent_id) VALUES ('" & Replace(tcod.Text, "'", "''") & "','" & _
                    Replace(tdes.Text, "'", "''") & "', " & vclass_login.ent_id & ")"
        Else
            stmp = "UPDATE " & vtabla & " SET  tal_numero= '" & Replace(tdes.Text, "'", "''") & "'  WHERE tal_id= '" _
                & Replace(tcod.Text, "'", "''") & "' AND ent_id = " & vclass_login.ent_id & " "
        End If

        ' Refresh and reset happen only on success; on failure the typed values stay so the user
        ' can retry.
        If class_ConexionODBC.ExecuteTransaction(stmp) Then
            Call ActualizoGrilla()
            Call inicializoCampos()
        End If
    End Sub

    Private Sub menuBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuBuscar.Click
        ActualizoGrilla()
    End Sub

    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub
    Private Sub Exportar()
        Dim path_file As String
        'Declara Variables de Rango que van a contener la cantidad de filas y columnas.
        Dim r, c As Integer
        Dim f, e, i As Object
        Dim file As System.IO.Stream
        Dim sw As IO.StreamWriter
        Dim vtime As String

        r = grilla.Rows.Count
        c = grilla.Columns.Count

        ' The name changes only once per second, so two exports in the same second share one file.
        vtime = Format(Now, "HHmmss").ToString

        path_file = System.IO.Path.GetTempPath() & "\export_" & vtime & ".csv"
        ' Deleting first matters because OpenWrite does not truncate an existing file, so a
        ' shorter export would keep the old trailing bytes.
        System.IO.File.Delete(path_file)

        file = IO.File.OpenWrite(path_file)
        sw = New IO.StreamWriter(file, System.Text.Encoding.UTF8)

        ' Guardo encabezados  
        f = ""
        For e = 0 To c - 1
            f = f & grilla.Columns.Item(e).Name & ";"
        Next
        ' Drops the trailing separator, for example "tal_id;tal_numero;" becomes
        ' "tal_id;tal_numero".
        f = Mid(f, 1, f.ToString.Length - 1) ' Borro ultimo ";"

        ' Escribo linea en archivo
        sw.WriteLine(f)
        ' Resetting to Nothing lets the next concatenation start from an empty string.
        f = Nothing

        ' Guardo registros  
        For i = 0 To r - 1
            For e = 0 To c - 1
                f = f & CampoCsv(grilla.Item(e, i).Value) & ";"
            Next
            ' Each row is built and trimmed the same way as the header before it is written.
            f = Mid(f, 1, f.ToString.Length - 1) ' Borro ultimo ";"

            ' Escribo linea en archivo
            sw.WriteLine(f)
            f = Nothing
        Next
        ' cerrar archivo limpiar
        sw.Close()

        ' Abrir Archivo
        Try
            ' Opens the file with whatever program the system associates with .csv. Failures are
            ' only shown in a message, and the file stays in the temp folder.
            System.Diagnostics.Process.Start(path_file)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try
    End Sub

    Private Sub grilla_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla.CellContentClick

    End Sub
End Class
