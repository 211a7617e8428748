Imports System.Data.Odbc

''' <summary>
''' Mesas del restaurant (Configuraciones / Configuracion de Mesas): descripcion y posicion en la
''' lista de RESTO_ABM. Los pedidos de mesas_temp se guardan por la descripcion de la mesa, por eso
''' no se repite, ni se cambia o elimina mientras la mesa tenga un pedido.
''' </summary>
Public Class MESAS_ABM

    Dim vedicion As Boolean
    ''' <summary>
    ''' This holds the description of the clicked mesa, or an empty string for a new one. The
    ''' duplicate check, the open-order check and the delete messages all use it rather than the
    ''' edited text box.
    ''' </summary>
    Dim vdes_anterior As String = ""

    Private Sub MESAS_ABM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ActualizoGrilla()
        inicializoCampos()
    End Sub

    Private Sub MESAS_ABM_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Sub ActualizoGrilla()
        ' Mesas with the same position are ordered by id.
        Dim dr1 As OdbcDataReader = New OdbcCommand("SELECT id, descrip, pos FROM mesas ORDER BY pos, id", CONN).ExecuteReader()
        grilla.Rows.Clear()
        While dr1.Read()
            grilla.Rows.Add(dr1.GetString(0), dr1.GetString(1), dr1.GetString(2))
        End While
        dr1.Close()
        litems.Text = "Cantidad de Mesas: " & grilla.RowCount
    End Sub

    Private Sub grilla_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla.CellClick
        If grilla.CurrentRow Is Nothing Then Exit Sub
        tcod.Text = grilla.Item(0, grilla.CurrentRow.Index).Value
        tdes.Text = grilla.Item(1, grilla.CurrentRow.Index).Value
        tpos.Text = grilla.Item(2, grilla.CurrentRow.Index).Value
        vdes_anterior = tdes.Text
        vedicion = True
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        inicializoCampos()
        tdes.Focus()
    End Sub

    Private Sub inicializoCampos()
        tcod.Text = ""
        tdes.Text = ""
        ' This suggests the next position after the rows listed. With 5 mesas shown, the new one
        ' gets 6.
        tpos.Text = grilla.RowCount + 1
        vdes_anterior = ""
        vedicion = False
    End Sub

    Private Function MesaConPedido() As Boolean
        ' The check looks for the stored description in mesas_temp.mesa_id, not the id, so it must
        ' use the name as it was saved, not as edited.
        If Existe_DatoEnTabla(vdes_anterior, "mesas_temp", "mesa_id") Then
            MsgBox("La mesa " & vdes_anterior & " tiene un pedido abierto", MsgBoxStyle.Critical, "ATENCION")
            Return True
        End If
        Return False
    End Function

    Private Sub menuGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGuardar.Click
        If Trim(tdes.Text) = "" Then
            MsgBox("El Campo Descripcion no puede ser vacio", MsgBoxStyle.Critical, "ATENCION")
            tdes.Focus()
            Exit Sub
        End If
        ' A non-numeric position becomes 0, so the CDbl calls below always get a number.
        If Not IsNumeric(tpos.Text) Then tpos.Text = "0"
        ' When the description is unchanged, the duplicate check doesn't apply, so editing only
        ' the position of a mesa does not clash with itself. For a new mesa, vdes_anterior is
        ' empty and the description is not, so the check always runs.
        If tdes.Text <> vdes_anterior And Existe_DatoEnTabla(tdes.Text, "mesas", "descrip") Then
            MsgBox("Ya existe una mesa " & tdes.Text, MsgBoxStyle.Critical, "ATENCION")
            tdes.Focus()
            Exit Sub
        End If

        Dim ok As Boolean
        If vedicion = False Then
            ok = ExecuteTransaction("INSERT INTO mesas (descrip, pos) VALUES (?, ?)", tdes.Text, CDbl(tpos.Text))
        Else
            ' A rename is refused while the mesa has an open order, since the order is keyed by
            ' the old description. A change of position alone goes through. MesaConPedido shows
            ' its own message.
            If tdes.Text <> vdes_anterior AndAlso MesaConPedido() Then Exit Sub
            ok = ExecuteTransaction("UPDATE mesas SET descrip = ?, pos = ? WHERE id = ?", tdes.Text, CDbl(tpos.Text), tcod.Text)
        End If
        If ok Then
            ' vedicion is still the value from before the save here, because inicializoCampos
            ' resets it only afterwards.
            CargoEventoLog("Mesas", IIf(vedicion, "Modificacion", "Alta") & " de Mesa: " & tdes.Text)
            ActualizoGrilla()
            inicializoCampos()
        End If
    End Sub

    Private Sub EliminarItem()
        If Not vedicion Then Exit Sub
        ' Deletion is refused while an order exists, and the confirmation shows the saved
        ' description, not any text typed since.
        If MesaConPedido() Then Exit Sub
        If MessageBox.Show("Esta seguro que desea eliminar la mesa " & vdes_anterior & "?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            If ExecuteTransaction("DELETE FROM mesas WHERE id = ?", tcod.Text) Then
                ' The log names the saved description, which is the one the deleted row held.
                CargoEventoLog("Eliminacion de Mesas", "Eliminacion de Mesa: " & vdes_anterior)
                ActualizoGrilla()
                inicializoCampos()
            End If
        End If
    End Sub

    Private Sub menuEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuEliminar.Click
        EliminarItem()
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub
End Class
