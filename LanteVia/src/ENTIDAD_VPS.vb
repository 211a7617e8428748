''' <summary>
''' A Windows form that manages which VPS records are linked to one entity in the entidades_vps
''' table. On load the grid is filled from a join of entidades_vps and vps filtered by vENT_ID, and
''' the cvps combo is filled. Adding, deleting, setting the defecto flag and clearing it each build
''' an SQL statement from vENT_ID and either the combo selection or the current grid row. Each runs
''' it through class_ConexionODBC.ExecuteTransaction, writes a log entry under vlog and reloads the
''' grid with ActualizoGrilla. The row handlers rely on the grid's column order: 0 is vps_id, 1 is
''' the description and 2 is defecto.
''' </summary>
Public Class ENTIDAD_VPS
    Private vedicion As Boolean
    ''' <summary>
    ''' One value serves as both the window caption and the ltitulo label, so both change together.
    ''' </summary>
    Private vtitulo As String = "INCORPORAR VPS A ENTIDAD"
    ''' <summary>
    ''' This category is the first argument of every CargoEventoLog call in the form, so all changes
    ''' made here are logged under it.
    ''' </summary>
    Private vlog As String = "VPS/Entidad"
    ''' <summary>
    ''' Every SQL statement in the form uses this value, and Load calls ActualizoGrilla, so it has
    ''' to be assigned before the form is shown.
    ''' </summary>
    Public vENT_ID As Integer 'El valor debera ser llenado por el formulario que llame a esta ventana.
    '*******************************************************************************************
    Private Sub SUB_Rubros_ABM_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        '*******************************************************************************************
        If e.KeyChar = Chr(Keys.Escape) Then
            ' Marking the key as handled stops the Escape character from being processed further
            ' once the form starts closing.
            e.Handled = True
            Me.Close()
        End If

    End Sub
    '*******************************************************************************************
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '*******************************************************************************************

        lAyuda.Text = "CONFIGURACION DE DEPOSITOS A SU ENTIDAD: " & vbNewLine & vbNewLine & " - Desde aqui podra agregar / eliminar Depositos Virtuales a la entidad actual." & vbNewLine & " - Indique el Deposito por Defecto (aquel que va a operar en el sistema cada vez que ingrese al mismo." & vbNewLine & " - Es importante tener un solo deposito configurado como Defecto, sino el sistema eligira aleatoriamente."

        ' The grid depends only on vENT_ID, so it can be loaded before the title and the combo are
        ' set.
        ActualizoGrilla()

        Me.Text = vtitulo
        ltitulo.Text = vtitulo

        LIBRERIAS.LlenoCombo_VPS(cvps)
        vedicion = False
    End Sub
    '*******************************************************************************************
    Public Sub ActualizoGrilla()
        '*******************************************************************************************

        Dim sqlstring As String = "SELECT ev.vps_id, vps_descrip, defecto from entidades_vps ev INNER JOIN vps v ON ev.vps_id = v.vps_id WHERE ent_id= '" & vENT_ID & "'  "
        ' The command runs on the shared connection class_ConexionODBC.CONN, which this method
        ' expects to be open already.
        Dim oOdbcCommand As System.Data.Odbc.OdbcCommand = New System.Data.Odbc.OdbcCommand(sqlstring, class_ConexionODBC.CONN)
        Dim rReader As System.Data.Odbc.OdbcDataReader
        rReader = oOdbcCommand.ExecuteReader()
        ' The grid is cleared before reading, so repeated calls after each change replace the rows
        ' instead of adding to them.
        grilla.Rows.Clear()
        Do While rReader.Read()
            ' All three columns are read with GetString, so the grid holds their text.
            grilla.Rows.Add(rReader.GetString(0), rReader.GetString(1), rReader.GetString(2))
        Loop
        ' With three linked VPS rows, for example, the label reads "Cantidad de Items en
        ' Seleccion: 3".
        litems.Text = "Cantidad de Items en Seleccion: " & grilla.RowCount

        ' The reader is closed once the loop ends, which frees the shared connection for the next
        ' command run by a handler.
        rReader.Close()
    End Sub
    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        '*******************************************************************************************
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub bAgregoVPS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAgregoVPS.Click
        '*******************************************************************************************
        Dim _sqlstring As String
        ' Only ent_id and vps_id are written. With vENT_ID 5 and a combo SelectedValue of 12, the
        ' statement ends in "VALUES (5, 12 )".
        _sqlstring = "INSERT INTO entidades_vps ( ent_id, vps_id) " & _
         "VALUES (" & vENT_ID & ", " & cvps.SelectedValue & " )"
        Dim _evento As String = "Incorporacion de VPS a Entidad. Entidad: " & lentidad.Text & " | VPS: " & cvps.Text

        ' The log entry and the grid refresh happen only when ExecuteTransaction returns True.
        If class_ConexionODBC.ExecuteTransaction(_sqlstring) = True Then

            class_ConexionODBC.CargoEventoLog(vlog, _evento)
            ActualizoGrilla()
        End If


    End Sub

    Private Sub menuBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '********************************************************************************************************************
        ActualizoGrilla()

    End Sub
    '*******************************************************************************************************************************

    Private Sub EliminarItem()

        ' Exits when the grid is empty, so CurrentRow is never read without a row.
        If grilla.Rows.Count = 0 Then Exit Sub

        Dim Resp As MsgBoxResult
        Dim sqlstring As String
        Dim _dato As String
        Dim vitem As Double
        Dim vrazon As String
        ' Column 0 holds vps_id and is converted to Double. A value of 12 becomes "vps_id = 12" in
        ' the DELETE statement.
        vitem = grilla.Item(0, grilla.CurrentRow.Index).Value
        vrazon = grilla.Item(1, grilla.CurrentRow.Index).Value

        sqlstring = "DELETE FROM entidades_vps WHERE ent_id = " & vENT_ID & " AND vps_id = " & vitem & " "
        _dato = ""

        _dato = "Eliminacion de VPS a Entidad. Entidad: " & lentidad.Text & " | VPS: " & vrazon

        ' Button2 (No) is the default, so pressing Enter cancels the deletion.
        Resp = MessageBox.Show("Esta seguro que desea eliminar el VPS " & vrazon & " de la Entidad  " & lentidad.Text & "?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
        If Resp = MsgBoxResult.Yes Then

            class_ConexionODBC.ExecuteTransaction(sqlstring)

            class_ConexionODBC.CargoEventoLog(vlog, _dato)
            ActualizoGrilla()
        End If
    End Sub

    Private Sub menuEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '********************************************************************************************************************
        EliminarItem()
    End Sub

    Private Sub MenuContextualEliminarGrilla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuContextualEliminarGrilla.Click
        EliminarItem()
    End Sub

    Private Sub QuitarComoDEFECTOToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuitarComoDEFECTOToolStripMenuItem.Click
        '********************************************************************************************************************
        If grilla.Rows.Count = 0 Then Exit Sub

        Dim sqlstring As String
        Dim _dato As String
        Dim vitem As Double
        Dim vrazon As String
        vitem = grilla.Item(0, grilla.CurrentRow.Index).Value
        vrazon = grilla.Item(1, grilla.CurrentRow.Index).Value

        _dato = "Quitar como Defecto VPS a Entidad  | Entidad: " & lentidad.Text & " | VPS: " & vrazon

        ' Only the selected row's flag becomes 'NO'. The entity's other rows keep their values.
        sqlstring = "UPDATE  entidades_vps SET defecto = 'NO' WHERE ent_id = " & vENT_ID & " AND vps_id = " & vitem & " "

        If class_ConexionODBC.ExecuteTransaction(sqlstring) = True Then
            class_ConexionODBC.CargoEventoLog(vlog, _dato)
            ActualizoGrilla()
        End If

    End Sub

    Private Sub menuConfigDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuConfigDefault.Click

        '*******************************************************************************************************************************
        If grilla.Rows.Count = 0 Then Exit Sub


        Dim sqlstring As String
        Dim _dato As String
        Dim vitem As Double
        Dim vrazon As String
        vitem = grilla.Item(0, grilla.CurrentRow.Index).Value
        vrazon = grilla.Item(1, grilla.CurrentRow.Index).Value

        _dato = "Agregar como Defecto VPS a Entidad  | Entidad: " & lentidad.Text & " | VPS: " & vrazon
        '************************************************************************************************
        sqlstring = "UPDATE  entidades_vps SET defecto = 'SI' WHERE ent_id = " & vENT_ID & " AND vps_id = " & vitem & " "

        ' As with the other changes, logging and the refresh depend on ExecuteTransaction
        ' returning True.
        If class_ConexionODBC.ExecuteTransaction(sqlstring) = True Then

            class_ConexionODBC.CargoEventoLog(vlog, _dato)
            ActualizoGrilla()
        End If
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        '*********************************************************************************************************************************
        DEPOSITOS_VPS_ABM.ShowDialog()
        ' The combo is refilled after the modal dialog closes, so VPS records created there can be
        ' chosen right away.
        LIBRERIAS.LlenoCombo_VPS(cvps)
    End Sub
End Class
