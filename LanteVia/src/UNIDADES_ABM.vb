' Maintains the unidades table through an ODBC connection: the form lists rows in a grid, lets the
' user add, edit or delete one description, and exports the grid to a semicolon-separated file.
' ActualizoGrilla rebuilds the grid from a LIKE search and is rerun after a save that succeeds and
' after a confirmed delete. The vedicion flag is set when a grid row is clicked and cleared by
' inicializoCampos. It decides whether Guardar issues an INSERT or an UPDATE, and whether Eliminar
' may delete. SQL text is built by joining the padded table and field names with user text whose
' apostrophes are doubled.
Imports System.Data.Odbc
Imports System.Text
Imports System.IO
Public Class UNIDADES_ABM

    ''' <summary>
    ''' False means the fields describe a new record, and True means they hold a row picked from the
    ''' grid.
    ''' </summary>
    Dim vedicion As Boolean
    ''' <summary>
    ''' Names are padded with spaces so they can be concatenated straight into SQL without adding
    ''' separators.
    ''' </summary>
    Dim vtabla As String = " unidades "
    Dim vcampo_id As String = " id "
    Dim vcampo_desc As String = " descrip "
    Dim vtitulo As String = "Ingreso de Unidades"

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ActualizoGrilla()
        Me.Text = vtitulo
        ltitulo.Text = vtitulo
        vedicion = False
    End Sub
    Public Sub ActualizoGrilla()

        Dim sSQLstr As String ' variable para la sentencia sql
        Dim Comando As OdbcCommand ' objeto comando
        Dim Reader As OdbcDataReader ' objeto que va a contener la informacion devuelta por la consulta

        ' Matches the search text anywhere in either the id or the description, so an empty box
        ' lists every row; for example "kg" gives id like '%kg%' or descrip like '%kg%'.
        sSQLstr = "SELECT " + vcampo_id + "," + vcampo_desc + " from " + vtabla +
        " WHERE " + vcampo_id + " like '%" + Replace(tbus.Text, "'", "''") + "%' or " + _
                vcampo_desc + " like '%" + Replace(tbus.Text, "'", "''") + "%'  "

        Comando = New OdbcCommand(sSQLstr, class_ConexionODBC.CONN) ' creo un nuevo objeto OdbcCommand pasandole la consulta y la conexion
        Reader = Comando.ExecuteReader ' creo un reader y ejecuto la consulta

        grilla.Rows.Clear()

        While Reader.Read()

            ' Both columns are read as strings, so the grid's first cell holds the id as text.
            grilla.Rows.Add(Reader.GetString(0), Reader.GetString(1))
        End While

        litems.Text = "Cantidad de Items en Seleccion: " & grilla.RowCount

        Reader.Close()

    End Sub

    Private Sub menuSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub grilla_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla.CellClick
        If grilla.CurrentRow Is Nothing Then
            Exit Sub
        End If
        ' The code and description boxes are filled from the selected row, which switches the form
        ' into edit mode for Guardar and Eliminar.
        Dim vrow As Integer = grilla.CurrentRow.Index

        tcod.Text = grilla.Item(0, vrow).Value
        tdes.Text = grilla.Item(1, vrow).Value

        ' The code box stays disabled in both modes, because the id is only ever taken from the
        ' grid.
        tcod.Enabled = False
        vedicion = True
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        inicializoCampos()
        tcod.Focus()
    End Sub

    Private Sub inicializoCampos()
        ' Errors are ignored here because SelectedRows.Item(0) throws when no row is selected.
        On Error Resume Next
        tdes.Text = ""
        tcod.Text = ""

        vedicion = False
        tcod.Enabled = False
        grilla.SelectedRows.Item(0).Selected = False
    End Sub

    Private Function validar() As Boolean
        Dim rta As Boolean = True

        If tdes.Text = "" Then
            MsgBox("El Campo Descripcion no puede ser vacio", MsgBoxStyle.Critical, "ATENCION")
            tdes.Focus()
            rta = False
        End If


        Return rta
    End Function

    Private Sub menuGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuGuardar.Click
        Dim cconsulta As String
        Dim evento As String = ""

        If validar() = False Then
            Exit Sub
        End If

        If vedicion = False Then
            ' Only the description is supplied, and the id is left to the table; an apostrophe as
            ' in O'Neil becomes O''Neil.
            cconsulta = "INSERT INTO " + vtabla + "(" + vcampo_desc + ") VALUES ('" + Replace(tdes.Text, "'", "''") + "' )"
            evento = "Alta de Unidades: " + tdes.Text
        Else
            cconsulta = "UPDATE " + vtabla + " SET " + vcampo_desc + "='" + Replace(tdes.Text, "'", "''") + "' WHERE " + vcampo_id + "= '" + Replace(tcod.Text, "'", "''") + "'"
            evento = "Modificacion de Unidades: " + tdes.Text
        End If

        ' The log entry, the grid refresh and the field reset happen only when the statement
        ' reports success.
        If class_ConexionODBC.ExecuteTransaction(cconsulta) = True Then
            class_ConexionODBC.CargoEventoLog("Unidades", evento)
            ActualizoGrilla()
            inicializoCampos()
        End If
    End Sub

    Private Sub menuBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuBuscar.Click
        ActualizoGrilla()
    End Sub

    Private Sub EliminarItem()

        Dim vrpt As MsgBoxResult
        Dim Consulta As String = "DELETE FROM " + vtabla + " WHERE " + _
        vcampo_id + " = '" + Replace(tcod.Text, "'", "''") + "' "


        ' A unit whose code Existe_DatoEnTabla finds in productos.unidad_id is refused before any
        ' confirmation is shown.
        If Existe_DatoEnTabla(tcod.Text, "productos", "unidad_id") = True Then
            MsgBox("La Unidad no puede ser eliminada ya que esta asociada a productos", MsgBoxStyle.Critical, "ATENCION")
            tdes.Focus()
            Exit Sub
        End If

        ' Without a row picked from the grid, nothing is deleted and no prompt appears.
        If vedicion = True Then
            vrpt = MessageBox.Show("Esta seguro que desea eliminar el item " + tdes.Text + "?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
            If vrpt = MsgBoxResult.Yes Then
                class_ConexionODBC.ExecuteTransaction(Consulta)
                ActualizoGrilla()
                inicializoCampos()
            End If
        End If

    End Sub

    Private Sub menuEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuEliminar.Click
        EliminarItem()
    End Sub


    Private Sub MenuContextualEliminarGrilla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuContextualEliminarGrilla.Click
        EliminarItem()
    End Sub
    Private Sub menuExportar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        'exporta a formato csv
        Exportar()
    End Sub
#Region "Exportacion a CSV"
    Private Sub Exportar()

        'exporta a formato csv, el archivo es ";" separado
        Dim vruta As String
        Dim c As Object
        Dim lin As Integer
        Dim col As Integer
        Dim f As Object
        Dim vNroFac As String

        lin = grilla.Rows.Count
        col = grilla.Columns.Count

        ' The file name comes from the current time, so 14:05:09 gives export_140509.csv; two
        ' exports within the same second reuse one file.
        vNroFac = Format(Now, "HHmmss").ToString

        vruta = System.IO.Path.GetTempPath + "\export_" + vNroFac + ".csv"

        ' The old file is removed first because OpenWrite keeps the existing content beyond what
        ' is written.
        System.IO.File.Delete(vruta)
        Dim vStream As Stream = System.IO.File.OpenWrite(vruta)

        Dim sw As IO.StreamWriter = New IO.StreamWriter(vStream, System.Text.Encoding.UTF8)

        Dim vStr = ""

        ' The header line joins the column names with ";", and the trailing separator is then cut
        ' off.
        For c = 0 To col - 1
            vStr = vStr & grilla.Columns(c).Name & ";"
        Next
        'limpio el ultimo separador
        vStr = Mid(vStr, 1, vStr.ToString.Length - 1)

        sw.WriteLine(vStr)
        vStr = Nothing

        For f = 0 To lin - 1
            For c = 0 To col - 1
                ' Each cell value goes through CampoCsv before it is appended, and the row is
                ' written once its last separator is trimmed.
                vStr = vStr & CampoCsv(grilla.Item(c, f).Value) & ";"

            Next
            'limpio el ultimo separador
            vStr = Mid(vStr, 1, vStr.ToString.Length - 1)
            'escribo la linea en el archivo y la limpio
            sw.WriteLine(vStr)
            vStr = Nothing
        Next

        sw.Close()

        Try
            ' The file is handed to the shell to open with its associated program, and any failure
            ' is shown in a message box.
            Process.Start(vruta)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try

    End Sub

#End Region
    Private Sub grilla_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla.CellContentClick

    End Sub
End Class
