' Maintains the rows of the conexiones table. It lists them in the grid, loads the selected row
' into the text boxes for editing, inserts or updates from those boxes, and deletes the selected
' row after the user confirms. Saving depends on vConexion_Test, which a successful ProbarConexion
' sets and which any edit of server, database, user or password clears, so changed values must be
' tested again before they can be stored. Queries go through the shared class_ConexionODBC.CONN
' connection, and ActualizoGrilla reloads the grid after each successful save or delete.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.Odbc

Imports LanteVia.class_SQLDB

Public Class Conexiones_ABM

    ''' <summary>
    ''' True once a test succeeded for the values now in the boxes, or when row id 1 is loaded for
    ''' editing; menuGuardar_Click refuses to save while it is False.
    ''' </summary>
    Private vConexion_Test As Boolean = False
    ''' <summary>
    ''' False makes saving insert a new row; True makes it update the row whose id is in tcod. The
    ''' edit menu sets it and the new menu clears it.
    ''' </summary>
    Private vedicion As Boolean = False



    ''' <summary>
    ''' Fills the grid with every row of conexiones, reading the first six columns as strings; the
    ''' edit and delete handlers read the grid cells back by these positions.
    ''' </summary>
    Sub ActualizoGrilla()
        Dim Comando As OdbcCommand
        Dim registro As OdbcDataReader
        Dim SQLz As String

        SQLz = "SELECT * FROM conexiones "


        Comando = New OdbcCommand(SQLz, class_ConexionODBC.CONN)
        registro = Comando.ExecuteReader

        ' Cleared first so that reloading after a save or delete does not duplicate rows.
        grilla.Rows.Clear()
        While registro.Read = True
            grilla.Rows.Add(registro.GetString(0), registro.GetString(1), registro.GetString(2), _
            registro.GetString(3), registro.GetString(4), registro.GetString(5))
        End While

        ' The reader is closed because the same shared connection runs the later insert, update
        ' and delete commands.
        registro.Close()
    End Sub

    Private Sub Configuracion_Conexion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub Configuracion_Conexion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        vConexion_Test = False
        ActualizoGrilla()

    End Sub


    ''' <summary>
    ''' Requires all four fields, then opens a separate connection built from them. Only a
    ''' successful Open sets vConexion_Test, while an OdbcException clears it and shows the driver's
    ''' message.
    ''' </summary>
    Private Sub ProbarConexion()

        '#######################################################################################
        'Controlamos todos los Datos que se estan enviando
        '#######################################################################################

        If tser.Text = "" Then
            ' The checks run in the order server, database, user, password, so only the first
            ' empty field is reported and no connection is attempted.
            MsgBox("ATENCION, faltan datos del Servidor", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        ElseIf tbd.Text = "" Then
            MsgBox("ATENCION, faltan datos de la Base de Datos", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub

        ElseIf tusu.Text = "" Then
            MsgBox("ATENCION, faltan datos del usuario", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub

        ElseIf tpas.Text = "" Then
            MsgBox("ATENCION, faltan datos de la Clave", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub

        End If

        Dim vODBC_CONN As OdbcConnection
        Dim vs_ODBC As String
        Dim vs_DSN As String
        Dim vs_user As String
        Dim vs_pass As String
        Dim vs_bd As String

        vs_DSN = "sccprof"
        vs_user = tusu.Text
        vs_pass = tpas.Text

        ' The shared vsrv is overwritten before the test runs, so it changes whether the test
        ' succeeds or fails.
        class_ConexionODBC.vsrv = tser.Text
        vs_bd = tbd.Text

        ' Produces a keyword=value string; for example, server db1 and database ventas give
        ' "...;SERVER=db1;DATABASE=ventas;OPTION=74481848".
        vs_ODBC = "dsn=" & vs_DSN & ";uid=" & vs_user & ";pwd=" & vs_pass & ";SERVER=" & class_ConexionODBC.vsrv & ";DATABASE=" & vs_bd & ";OPTION=" & 74481848

        vODBC_CONN = New OdbcConnection(vs_ODBC)
        ' Built from the shared connection's current string plus the typed password, not from the
        ' test string above.
        class_ConexionODBC.CONN_STRING = class_ConexionODBC.CONN.ConnectionString & ";pwd=" & vs_pass

        Try
            vODBC_CONN.Open()

            vConexion_Test = True

            MsgBox("La conexion fue probada exitosamente." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                   "Ahora si puede guardar los datos de la conexion", MsgBoxStyle.Information, "ATENCION")

            vODBC_CONN.Dispose()

        Catch ex As OdbcException

            vConexion_Test = False

            MsgBox(ex.Message, MsgBoxStyle.Critical, "ATENCION")

        Finally

        End Try

    End Sub


    ''' <summary>
    ''' Saves as an insert or an update depending on vedicion, but only after the current values
    ''' have passed a test.
    ''' </summary>
    Private Sub menuGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGuardar.Click


        If vConexion_Test = False Then
            MsgBox("ATENCION, la conexion ingresada no ha sido probada", MsgBoxStyle.Critical, "SCC Profesional")
            Exit Sub
        End If

        ' Blanking these boxes fires their TextChanged handlers, which clear vConexion_Test, so
        ' row 1 is stored with those columns empty and any further save needs a new test.
        If tcod.Text = "1" Then
            tser.Text = ""
            tusu.Text = ""
            tpas.Text = ""
            tbd.Text = ""
        End If

        Dim vODBC_CMD As New OdbcCommand

        Try


            vODBC_CMD.Connection = class_ConexionODBC.CONN

            If vedicion = False Then
                ' ODBC placeholders are positional, so parameters must be added in the order of
                ' the question marks, and their names are ignored. New rows always get def = 'NO'.
                vODBC_CMD.CommandText = "INSERT INTO conexiones ( name, server, db, usu, pass, def) VALUES (?,?,?,?,?,'NO')"
                vODBC_CMD.Parameters.Add("@name", tnombre.Text)
                vODBC_CMD.Parameters.Add("@server", tser.Text)
                vODBC_CMD.Parameters.Add("@db", tbd.Text)
                vODBC_CMD.Parameters.Add("@usu", tusu.Text)
                vODBC_CMD.Parameters.Add("@pass", tpas.Text)
            Else
                vODBC_CMD.CommandText = "UPDATE conexiones SET name=?, " & _
                                        "server=?, " & _
                                        "db=?, " & _
                                        "usu=?, " & _
                                        "pass=? WHERE " & _
                                        "id = ? "
                vODBC_CMD.Parameters.Add("@name", tnombre.Text)
                vODBC_CMD.Parameters.Add("@server", tser.Text)
                vODBC_CMD.Parameters.Add("@db", tbd.Text)
                vODBC_CMD.Parameters.Add("@usu", tusu.Text)
                vODBC_CMD.Parameters.Add("@pass", tpas.Text)
                ' The id from tcod is added last to bind the WHERE placeholder; only the edit menu
                ' fills tcod.
                vODBC_CMD.Parameters.Add("@id", tcod.Text)


            End If

            vODBC_CMD.ExecuteNonQuery()
            MsgBox("La operación fue realizada correctamente", MsgBoxStyle.Information, vsistema_nombre)

            ActualizoGrilla()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & Chr(13) & Chr(10) & Chr(13) & Chr(10) & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        Finally
        End Try
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Copies the current grid row into the boxes by column position and switches to update mode.
    ''' </summary>
    Private Sub MenuEditarConexion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEditarConexion.Click
        If grilla.CurrentRow Is Nothing Then Exit Sub
        Dim vindex As Integer = grilla.CurrentRow.Index
        tcod.Text = grilla.Item(0, vindex).Value
        tnombre.Text = grilla.Item(1, vindex).Value
        tser.Text = grilla.Item(2, vindex).Value
        tbd.Text = grilla.Item(3, vindex).Value
        tusu.Text = grilla.Item(4, vindex).Value
        tpas.Text = grilla.Item(5, vindex).Value

        ' The flag is set after the boxes are filled, because filling them fires the TextChanged
        ' handlers that clear it. Row id 1 counts as tested, while any other row must be tested
        ' before it can be saved.
        If tcod.Text = "1" Then
            vConexion_Test = True
        Else
            vConexion_Test = False
        End If

        vedicion = True
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click

        vedicion = False

        tcod.Text = ""
        tnombre.Text = ""
        tser.Text = ""
        tbd.Text = ""
        tusu.Text = ""
        tpas.Text = ""
        ' Blanking the boxes resets the flag as well, and this line keeps it False even if a box
        ' was already empty.
        vConexion_Test = False

    End Sub

    Private Sub bProbarConexion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bProbarConexion.Click
        ProbarConexion()

    End Sub

    ''' <summary>
    ''' Any change to a connection field invalidates the earlier test.
    ''' </summary>
    Private Sub tser_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tser.TextChanged
        vConexion_Test = False
    End Sub

    Private Sub tbd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbd.TextChanged
        vConexion_Test = False
    End Sub

    Private Sub tusu_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tusu.TextChanged
        vConexion_Test = False
    End Sub

    Private Sub tpas_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tpas.TextChanged
        vConexion_Test = False
    End Sub

    Private Sub MenuEliminarConexion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEliminarConexion.Click
        EliminarItem()

    End Sub

    ''' <summary>
    ''' Deletes the current grid row by its id after a Yes answer. The default button is No, so
    ''' pressing Enter cancels.
    ''' </summary>
    Private Sub EliminarItem()

        Dim vsql As String
        Dim mensaje As MsgBoxResult
        If grilla.CurrentRow Is Nothing Then Exit Sub
        ' The id cell is converted to Integer here, so a non-numeric id throws before the question
        ' is shown.
        Dim vconexion_id As Integer = grilla.Item(0, grilla.CurrentRow.Index).Value

        vsql = "DELETE FROM conexiones " & _
        "WHERE id = '" & vconexion_id & "' "

        mensaje = MessageBox.Show(("Esta seguro que desea eliminar la conexion " + grilla.Item(1, grilla.CurrentRow.Index).Value + "?"), vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)

        If mensaje = MsgBoxResult.Yes Then

            ' After the delete, the grid is reloaded so the removed row disappears.
            class_ConexionODBC.ExecuteTransaction(vsql)

            ActualizoGrilla()

        End If

    End Sub
End Class
