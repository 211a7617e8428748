Imports System.Data.Odbc

''' <summary>
''' Cajas / negocios de la entidad (Configuraciones / Gestion de Cajas), con su talonario. Con
''' sys_control_caja MULTIPLE cada equipo elige una en la configuracion (conf_local.negocio) y la caja
''' se abre y cierra por negocio. 'Sin Especificar' es la de por defecto; ni ella ni una caja
''' asignada a un equipo se cambian o eliminan, porque se las guarda por su descripcion.
''' </summary>
Public Class CAJAS_GESTION_ABM

    ''' <summary>
    ''' True only after a grid row is clicked. It decides between INSERT and UPDATE on save and
    ''' allows deletion.
    ''' </summary>
    Dim vedicion As Boolean
    ''' <summary>
    ''' The description as it was when the row was selected. It is compared with the edited text and
    ''' checked for use.
    ''' </summary>
    Dim vdes_anterior As String = ""

    Private Sub CAJAS_GESTION_ABM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ActualizoGrilla()
        inicializoCampos()
    End Sub

    Private Sub CAJAS_GESTION_ABM_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Sub ActualizoGrilla()
        ' The list is limited to the logged entity, ordered by description.
        Dim cmd As New OdbcCommand("SELECT id, descrip, talonario FROM negocios WHERE ent_id = ? ORDER BY descrip", CONN)
        cmd.Parameters.Add(New OdbcParameter("@ent_id", vclass_login.ent_id))
        Dim dr1 As OdbcDataReader = cmd.ExecuteReader()
        ' The grid is cleared and refilled on each call, so it always reflects the table after a
        ' save or delete.
        grilla.Rows.Clear()
        While dr1.Read()
            grilla.Rows.Add(dr1.GetString(0), dr1.GetString(1), dr1.GetString(2))
        End While
        dr1.Close()
        litems.Text = "Cantidad de Cajas: " & grilla.RowCount
    End Sub

    Private Sub grilla_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla.CellClick
        If grilla.CurrentRow Is Nothing Then Exit Sub
        ' The fields are filled by position: 0 id, 1 descripcion, 2 talonario, matching the SELECT
        ' order.
        tcod.Text = grilla.Item(0, grilla.CurrentRow.Index).Value
        tdes.Text = grilla.Item(1, grilla.CurrentRow.Index).Value
        ttalonario.Text = grilla.Item(2, grilla.CurrentRow.Index).Value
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
        ' A new caja defaults to talonario 1.
        ttalonario.Text = "1"
        vdes_anterior = ""
        vedicion = False
    End Sub

    Private Function CajaEnUso() As Boolean
        ' A caja counts as in use if it is the default, whatever its case, or if any conf_local
        ' row names it as negocio. It also shows the message itself.
        If UCase(vdes_anterior) = "SIN ESPECIFICAR" Or Existe_DatoEnTabla(vdes_anterior, "conf_local", "negocio") Then
            MsgBox("La caja " & vdes_anterior & " esta en uso y no puede modificarse ni eliminarse", MsgBoxStyle.Critical, "ATENCION")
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
        ' A non-numeric talonario is saved as 1 without warning.
        If Not IsNumeric(ttalonario.Text) Then ttalonario.Text = "1"
        ' The duplicate check is skipped when the description is unchanged, so an edit of only the
        ' talonario passes.
        If tdes.Text <> vdes_anterior And Existe_DatoEnTabla(tdes.Text, "negocios", "descrip") Then
            MsgBox("Ya existe una caja " & tdes.Text, MsgBoxStyle.Critical, "ATENCION")
            tdes.Focus()
            Exit Sub
        End If

        Dim ok As Boolean
        If vedicion = False Then
            ok = ExecuteTransaction("INSERT INTO negocios (descrip, talonario, ent_id) VALUES (?, ?, ?)", tdes.Text, CDbl(ttalonario.Text), vclass_login.ent_id)
        Else
            ' Renaming is refused for a caja in use, but a talonario change keeping the same
            ' description skips this check. For example, 'Sin Especificar' can still change from
            ' talonario 1 to 2.
            If tdes.Text <> vdes_anterior AndAlso CajaEnUso() Then Exit Sub
            ok = ExecuteTransaction("UPDATE negocios SET descrip = ?, talonario = ? WHERE id = ?", tdes.Text, CDbl(ttalonario.Text), tcod.Text)
        End If
        If ok Then
            ' IIf reads vedicion before inicializoCampos resets it, so the log says Alta or
            ' Modificacion correctly.
            CargoEventoLog("Cajas", IIf(vedicion, "Modificacion", "Alta") & " de Caja: " & tdes.Text & "  |  Talonario: " & ttalonario.Text)
            ActualizoGrilla()
            inicializoCampos()
        End If
    End Sub

    Private Sub EliminarItem()
        ' Nothing is deleted unless a row was selected first.
        If Not vedicion Then Exit Sub
        If CajaEnUso() Then Exit Sub
        ' No is the default button, so pressing Enter does not delete.
        If MessageBox.Show("Esta seguro que desea eliminar la caja " & vdes_anterior & "?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            If ExecuteTransaction("DELETE FROM negocios WHERE id = ?", tcod.Text) Then
                CargoEventoLog("Eliminacion de Cajas", "Eliminacion de Caja: " & vdes_anterior)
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
