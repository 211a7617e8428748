' Lets the user list, search, create, edit, delete and export VPS records held in the vps table,
' using the shared ODBC connection. ActualizoGrilla fills the grid from a LIKE search, and
' clicking a row copies it into the edit fields and sets vedicion. That flag decides whether
' menuGuardar_Click runs an INSERT or an UPDATE, and it must be set before EliminarItem asks to
' delete. inicializoCampos clears the fields and the flag after each save or delete, so the form
' drops back to insert mode.
Imports System.Data.Odbc

Public Class DEPOSITOS_VPS_ABM
    Dim vedicion As Boolean
    Dim vtitulo As String = "GESTION DE VPS (Deposito Virtual de Productos)"
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only a vcliente that matches one of the listed names picks a specific logo; anything
        ' else falls to Case Else.
        Dim vcliente As String = ""
        Select Case vcliente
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
                PictureBox1.Image = My.Resources.logo_mini_telririx
        End Select
        lAyuda.Text = "Generacion de VPS (Depositos Virtuales de Productos) " & vbCrLf & vbCrLf & _
                      " - Estos depositos serviran para gestionar los productos asignados a las Entidades del Sistema." & vbCrLf & _
                      " - Las entidades tendran asignadas un VPS donde se gestionaran los productos de la misma (Precio, Stock, etc)" & vbCrLf & _
                      " - Dos o mas entidades pueden tener asignado un mismo deposito, de esta forma afectaran un mismo stock"
        ActualizoGrilla()
        Me.Text = vtitulo
        ltitulo.Text = vtitulo
        vedicion = False
    End Sub

    Sub ActualizoGrilla()
        Dim com As OdbcCommand
        Dim lector As OdbcDataReader
        Dim consulta As String
        ' ODBC binds ? placeholders by position, so the two parameters below must be added in this
        ' order; their names are only labels.
        consulta = "SELECT vps_id, vps_descrip, vps_hab FROM vps WHERE vps_id like ? or vps_descrip like ?  "
        com = New OdbcCommand(consulta, class_ConexionODBC.CONN)
        ' Both placeholders get the same pattern: typing 12 gives %12%, which matches id 112 or
        ' any description containing 12. An empty search box gives %%, which lists every row.
        com.Parameters.Add(New OdbcParameter("@bus_id", "%" & tbus.Text & "%"))
        com.Parameters.Add(New OdbcParameter("@bus_descrip", "%" & tbus.Text & "%"))
        lector = com.ExecuteReader
        ' The grid is cleared only after the query has run, and the item count is taken after the
        ' loop, so it equals the number of rows read.
        grilla.Rows.Clear()
        While lector.Read
            grilla.Rows.Add(lector.GetString(0), lector.GetString(1), lector.GetString(2))
        End While
        litems.Text = "Cantidad de Items en Seleccion: " & grilla.RowCount
        lector.Close()
    End Sub

    Private Sub menuSalir_Click(sender As System.Object, e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub grilla_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla.CellClick
        Dim fila As Integer
        If grilla.CurrentRow Is Nothing Then Exit Sub
        fila = grilla.CurrentRow.Index
        tcod.Text = grilla.Item(0, fila).Value
        tdes.Text = grilla.Item(1, fila).Value

        ' The third column holds the SI/NO text that menuGuardar_Click stores, so only an exact SI
        ' ticks the box.
        chab.Checked = IIf(grilla.Item(2, fila).Value = "SI", True, False)

        ' The code box is locked and vedicion is set, so the next save updates this id and
        ' EliminarItem will offer to delete it.
        tcod.Enabled = False
        vedicion = True
    End Sub

    Private Sub menuNuevo_Click(sender As Object, e As System.EventArgs) Handles menuNuevo.Click
        inicializoCampos()
        tcod.Focus()
    End Sub

    Private Sub inicializoCampos()
        ' With no selected grid row, SelectedRows.Item(0) raises an error; resuming past it keeps
        ' the method working and lets tdes still be enabled.
        On Error Resume Next
        tdes.Text = ""
        tcod.Text = ""
        ' False sends the next save down the INSERT branch.
        vedicion = False
        tcod.Enabled = False
        grilla.SelectedRows.Item(0).Selected = False
        tdes.Enabled = True
    End Sub

    Private Function validar() As Boolean
        ' The name is the only required field; the id comes from the database on insert and from
        ' the grid on update.
        validar = True
        If tdes.Text = "" Then
            MsgBox("El Campo VPS Nombre no puede ser vacio", MsgBoxStyle.Critical, "ATENCION")
            tdes.Focus()
            validar = False
            Exit Function
        End If
    End Function

    Private Sub menuGuardar_Click(sender As System.Object, e As System.EventArgs) Handles menuGuardar.Click
        Dim l_des As String
        Dim l_habilitado As String
        Dim com As New OdbcCommand
        Dim trans As OdbcTransaction
        Dim stemp As String
        Dim stemp2 As String
        Dim MaxID As Double = 0
        If validar() = False Then
            Exit Sub
        End If

        l_habilitado = IIf(chab.Checked, "SI", "NO")

        com.Connection = class_ConexionODBC.CONN
        ' The transaction is opened on the connection shared by the whole program, and every
        ' command in the Try block joins it.
        trans = class_ConexionODBC.CONN.BeginTransaction
        Try

            com.Connection = class_ConexionODBC.CONN
            com.Transaction = trans
            If Not vedicion Then
                ' The exception is raised inside the Try, so a refused user gets the error message
                ' and a rollback, and no INSERT runs.
                If vclass_login.NombreUsuario <> "jalbenex" Then
                    Throw New Exception("EL usuario no posee permisos para efectuar la operacion." & vbCrLf & _
                                        "Para dar de alta un VPS contacte a TELRIRIX Software")
                End If
                stemp = "INSERT INTO vps (vps_descrip, vps_hab) VALUES (?,  ?)"
                com.CommandText = stemp
                com.Parameters.Add(New OdbcParameter("@vps_descrip", tdes.Text))
                com.Parameters.Add(New OdbcParameter("@vps_hab", l_habilitado))
                com.ExecuteNonQuery()
                ' The new id is read through the same transaction right after the INSERT, before
                ' the commit, so the log text can include it.
                MaxID = LastInsertID(trans)
                stemp2 = "Alta de VPS ID: " & MaxID.ToString & " | Nombre: " & tdes.Text & " | Habilitada: " & l_habilitado
            Else
                ' Parameters are added in placeholder order: description, enabled flag, then the
                ' id from the locked code box.
                stemp = "UPDATE vps SET vps_descrip = ? , vps_hab = ? WHERE vps_id = ?"
                com.CommandText = stemp
                com.Parameters.Add(New OdbcParameter("@vps_descrip", tdes.Text))
                com.Parameters.Add(New OdbcParameter("@vps_hab", l_habilitado))
                com.Parameters.Add(New OdbcParameter("@vps_id", tcod.Text))
                com.ExecuteNonQuery()
                stemp2 = "Modificacion de VPS ID: " & tcod.Text & " | Nombre: " & tdes.Text & " | Habilitada: " & l_habilitado
                vedicion = True
            End If

            ' The commit comes first; the log, the grid refresh and the field reset run only after
            ' the change is stored.
            trans.Commit()
            ' The logged query is the SQL text with its ? placeholders; the actual values go in
            ' through stemp2.
            class_ConexionODBC.CargoEventoLogQuery("VPS", stemp2, stemp)
            ActualizoGrilla()

            MsgBox("La operación fue realizada correctamente", MsgBoxStyle.Information, vsistema_nombre)

            ' This resets vedicion to False, so after any successful save the form is back in
            ' insert mode.
            inicializoCampos()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, vsistema_nombre)
            ' The rollback has its own Try so that a failed rollback does not raise a second error
            ' out of the click handler.
            Try
                trans.Rollback()
            Catch
            End Try
        End Try
    End Sub

    Private Sub menuBuscar_Click(sender As System.Object, e As System.EventArgs) Handles menuBuscar.Click
        ActualizoGrilla()
    End Sub

    Private Sub EliminarItem()
        Dim stemp As String
        Dim R As MsgBoxResult
        stemp = "DELETE FROM vps WHERE vps_id = '" & tcod.Text & "'  "
        ' The entity-link check runs before the vedicion test, so a VPS linked to any entity is
        ' refused even when no row was clicked.
        If Existe_DatoEnTabla(tcod.Text, "entidades_vps", "vps_id") = True Then
            MsgBox("El Deposito Virtual VPS NO puede ser eliminado, ya que esta asociado a alguna entidad.", MsgBoxStyle.Critical, "ATENCION")
            tdes.Focus()
            Exit Sub
        End If
        If vedicion Then
            ' Button2 (No) is the default, so pressing Enter cancels the delete.
            R = MessageBox.Show("Esta seguro que desea eliminar el item " & tdes.Text & "?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
            If R = MsgBoxResult.Yes Then
                class_ConexionODBC.ExecuteTransaction(stemp)
                ActualizoGrilla()
                inicializoCampos()
            End If
        End If
    End Sub

    Private Sub menuEliminar_Click(sender As Object, e As System.EventArgs) Handles menuEliminar.Click
        EliminarItem()
    End Sub

    Private Sub MenuContextualEliminarGrilla_Click(sender As Object, e As System.EventArgs) Handles MenuContextualEliminarGrilla.Click
        EliminarItem()
    End Sub

    Private Sub menuExportar_Click(sender As System.Object, e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub

    Private Sub Exportar()
        Dim archivo As String
        Dim i As Object
        Dim y As Object
        Dim cont As Object
        Dim l As Integer = grilla.Rows.Count
        Dim c As Integer = grilla.Columns.Count
        ' The file goes in the program folder and is named after the form title, so each export
        ' overwrites the last one.
        archivo = Application.StartupPath & "\" & vtitulo & ".csv"
        Dim fs As System.IO.Stream
        Try
            System.IO.File.Delete(archivo)
            fs = System.IO.File.OpenWrite(archivo)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End Try
        ' Encoding.UTF8 makes the writer emit a byte-order mark, which helps spreadsheet programs
        ' read accented text correctly.
        Dim ss As New System.IO.StreamWriter(fs, System.Text.Encoding.UTF8)
        cont = ""
        For y = 0 To c - 1
            cont = cont & grilla.Columns.Item(y).Name & ";"
        Next
        ' Each value is followed by a semicolon, so the last one is cut off: with three columns,
        ' a;b;c; becomes a;b;c.
        cont = Mid(cont, 1, cont.ToString.Length - 1)
        ss.WriteLine(cont)
        ' Setting cont to Nothing resets it for the next line; in VB, joining a string to Nothing
        ' works like joining it to an empty string.
        cont = Nothing
        For i = 0 To l - 1
            For y = 0 To c - 1
                ' Cell values go through CampoCsv, while the header row above writes the column
                ' names as they are.
                cont = cont & CampoCsv(grilla.Item(y, i).Value) & ";"
            Next
            cont = Mid(cont, 1, cont.ToString.Length - 1)
            ss.WriteLine(cont)
            cont = Nothing
        Next
        ss.Close()

        Try
            ' Starting the file path hands it to the program Windows has set for .csv files.
            System.Diagnostics.Process.Start(archivo)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try
    End Sub

End Class
