' A Windows form for creating, editing and deleting one cheque row in the cheques table through
' the shared ODBC connection CONN. RecuperoCheque fills the controls from an existing row and
' turns on edit mode. botonGUARDAR validates the inputs, then runs an UPDATE or an INSERT inside a
' transaction. After an insert it stores the new id, so later saves update that same row.
' unChequeID and vEdicion are the shared state: they decide which statement runs and which row
' menuEliminar deletes. A date picker showing a single-space custom format means "no date", and
' saving writes that as SQL Null.
Imports System.Data.Odbc
Public Class CHEQUES_ABM
    ''' <summary>
    ''' Id of the loaded or last inserted cheque, and 0 after menuNuevo. It is used in the WHERE of
    ''' both UPDATE and DELETE, and RecuperoNumeroCheque returns it.
    ''' </summary>
    Public unChequeID As Double
    ''' <summary>
    ''' True makes botonGUARDAR run an UPDATE instead of an INSERT. RecuperoCheque and a successful
    ''' insert set it; menuNuevo clears it.
    ''' </summary>
    Public vEdicion As Boolean = False
    ''' <summary>
    ''' When this is "CTACTE" the form closes itself after a successful save.
    ''' </summary>
    Public vLlamadoPor As String
    ''' <summary>
    ''' Written to the ctacte_tipo column; appending "" turns Nothing into an empty string.
    ''' </summary>
    Public vTipoX As String

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        vEdicion = False
        tnum.Text = ""
        tbco.Text = ""
        tdes.Text = ""
        timp.Text = "0"
        tobs.Text = ""
        temitido.Text = ""
        tcuit.Text = ""
        ctipo.Text = ""
        unChequeID = 0

        ' The emitido_a box is only enabled while the state is "Emitido" (see
        ' cestado_SelectedIndexChanged), so the "Inicial" state starts with it disabled.
        temitido.Enabled = False
        cestado.Text = "Inicial"
        Call FormateoDatePicker()
    End Sub

    Private Sub timp_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles timp.KeyPress
        ' A typed period reaches the amount box as a comma.
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub FORMULARIO_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter is swallowed and sent on as Tab to move to the next control; Escape closes the
        ' form.
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
        If e.KeyChar = ChrW(27) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The join with bancos lets tbco show the bank description, not its id. The function returns
    ''' True only when a row is found. Otherwise it returns the default False and leaves the
    ''' controls, unChequeID and vEdicion untouched.
    ''' </summary>
    Public Function RecuperoCheque(ByVal unNumero As Double) As Boolean
        Dim sqlstring As String
        sqlstring = "SELECT * FROM cheques c INNER JOIN bancos b ON c.banco_id=b.id " _
                    & " where cheque_id = '" & unNumero & "' "
        Dim sqlcmd As OdbcCommand = New OdbcCommand(sqlstring, CONN)
        Dim sqlrd As OdbcDataReader = sqlcmd.ExecuteReader
        Dim existe As String = ""
        If sqlrd.Read Then
            unChequeID = unNumero
            ' An empty date column becomes "" here, which blanks the picker instead of calling
            ' CDate.
            Call CargoFechaEmision(Convert.ToString(sqlrd("fecha_emi")))
            Call CargoFechaCobro(Convert.ToString(sqlrd("fecha_cob")))
            tnum.Text = Convert.ToString(sqlrd("cheque_nro"))
            tbco.Text = Convert.ToString(sqlrd("descrip"))
            tdes.Text = Convert.ToString(sqlrd("cheque_dest"))
            timp.Text = Convert.ToString(sqlrd("cheque_imp"))
            tobs.Text = Convert.ToString(sqlrd("cheque_obs"))
            cestado.Text = Convert.ToString(sqlrd("estado"))
            tcuit.Text = Convert.ToString(sqlrd("firmante_cuit"))
            ctipo.Text = Convert.ToString(sqlrd("tipo"))
            temitido.Text = Convert.ToString(sqlrd("emitido_a"))

            vEdicion = True
            RecuperoCheque = True
        End If
        sqlrd.Close()
    End Function

    Private Sub FORMULARIO_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call LlenoCombo_CHEQUE_ESTADO(cestado)
        Call LlenoCombo_BANCOS(tbco)
        ' The bank combo is cleared after filling, so no bank is preselected.
        tbco.Text = ""
        Call FormateoDatePicker()
        temitido.Enabled = False
    End Sub

    Private Sub botonGUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles botonGUARDAR.Click
        Dim sqlcmd As New OdbcCommand
        Dim sqltran As OdbcTransaction
        Dim pkID As Double = 0.0
        Dim vdes As String = ""
        Dim vlog As String = ""

        Dim sqlstring As String
        Dim unOdbCommand As String
        Dim lafeccob As String
        Dim lafecemi As String
        sqlstring = ""
        lafecemi = ""
        lafeccob = ""

        ' Validation order: cheque number not empty, amount numeric and above 0, bank description
        ' present in bancos.descrip. The CUIT is checked only when it is exactly 13 characters, as
        ' in the dashed form 30-00000000-7; other lengths are saved unchecked.
        If Len(tnum.Text) = 0 Then
            MsgBox("Ingrese un Numero de Cheque", vbCritical, vsistema_nombre)
            tnum.Focus()
            Exit Sub
        End If
        If Not IsNumeric(timp.Text) OrElse CDbl(timp.Text) <= 0 Then
            MsgBox("Ingrese un importe válido para el cheque", vbCritical, vsistema_nombre)
            timp.Focus()
            Exit Sub
        End If
        If Not Existe_DatoEnCombo(tbco.Text, "bancos", "descrip") Then
            MsgBox("Verifique el Banco seleccionado", vbCritical, vsistema_nombre)
            tbco.Focus()
            Exit Sub
        End If
        If Len(tcuit.Text) = 13 Then
        If Not mkf_validacuit(tcuit.Text) Then
            MsgBox("Verifique el Cuit del firmante ingresado", vbCritical, vsistema_nombre)
            tcuit.Focus()
            Exit Sub
        End If
        End If
       
        ' An emission date is required, and a blank picker shows " " as its text.
        If (tfecemi.Text = " " Or tfecemi.Text = "") Then
            MsgBox("Ingrese una fecha de emision", MsgBoxStyle.Critical, vsistema_nombre)
            tfecemi.Focus()
            Exit Sub
        End If
        If (tfecemi.Text <> " ") And (tfecemi.Text <> "") Then
            lafecemi = " '" & Format(tfecemi.Value, "yyyy-MM-dd") & "' "
        Else
            lafecemi = "Null"
        End If
        ' The collection date is optional: a blank picker gives the unquoted SQL keyword Null, and
        ' a set date gives a quoted yyyy-MM-dd literal.
        If (tfeccob.Text <> " ") And (tfeccob.Text <> "") Then
            lafeccob = " '" & Format(tfeccob.Value, "yyyy-MM-dd") & "' "
        Else
            lafeccob = "Null"
        End If
        ' The bank description is resolved to its id, which is stored in banco_id.
        pkID = Recupero_BANCO_ID(tbco.Text)

        sqlcmd.Connection = CONN

        ' The transaction covers both the statement and LastInsertID, so the new id is read on the
        ' same uncommitted work.
        sqltran = CONN.BeginTransaction
        Try
            sqlcmd.Connection = CONN
            sqlcmd.Transaction = sqltran

            If vEdicion Then
                ' ODBC binds ? markers by position, not by the parameter names. The Add calls
                ' below must stay in the same order as the markers: number, ctacte_tipo,
                ' destination, notes, state, CUIT, emitido_a, tipo. Reordering either side
                ' silently writes values into the wrong columns.
                unOdbCommand = "UPDATE cheques  set cheque_nro=?" _
                           & " " & ",fecha_cob=" & lafeccob _
                           & ",fecha_emi=" & lafecemi _
                           & " " & ", ctacte_tipo=?" _
                           & ",banco_id='" & pkID & "'" _
                           & ",cheque_imp='" & Convertir(timp.Text) & "'" _
                           & ",cheque_dest=?" _
                           & ", cheque_obs =?" _
                           & ",estado=?" _
                           & ", firmante_cuit= ?" _
                           & ", emitido_a = ?" _
                           & ", tipo=? " _
                           & "  WHERE cheque_id= '" & unChequeID & "' AND ent_id = " & vclass_login.ent_id & " "
                sqlcmd.Parameters.Add(New OdbcParameter("@cheque_nro", tnum.Text))
                sqlcmd.Parameters.Add(New OdbcParameter("@ctacte_tipo", vTipoX & ""))
                sqlcmd.Parameters.Add(New OdbcParameter("@cheque_dest", tdes.Text))
                sqlcmd.Parameters.Add(New OdbcParameter("@cheque_obs", tobs.Text))
                sqlcmd.Parameters.Add(New OdbcParameter("@estado", cestado.Text))
                sqlcmd.Parameters.Add(New OdbcParameter("@firmante_cuit", tcuit.Text))
                sqlcmd.Parameters.Add(New OdbcParameter("@emitido_a", temitido.Text))
                sqlcmd.Parameters.Add(New OdbcParameter("@tipo", ctipo.Text))
                vdes = "Modificacion de Cheque"
            Else
                ' Here the marker order follows the column list: number, destination, notes,
                ' state, CUIT, ctacte_tipo, emitido_a, tipo. Dates, bank id, amount and ent_id are
                ' concatenated into the text instead.
                unOdbCommand = "INSERT into cheques (cheque_nro,fecha_cob,fecha_emi,banco_id,cheque_imp,cheque_dest, cheque_obs, estado, firmante_cuit, ctacte_tipo, emitido_a, tipo, ent_id) " _
                            & " VALUES ( ?" _
                           & "," & lafeccob _
                           & "," & lafecemi _
                           & ",'" & pkID _
                           & "','" & Convertir(timp.Text) _
                           & "',?" _
                           & ",?" _
                           & ", ?" _
                           & " ,?" _
                           & " ,?" _
                           & ",?" _
                           & ",?" _
                           & ", " & vclass_login.ent_id _
                           & ") "
                sqlcmd.Parameters.Add(New OdbcParameter("@cheque_nro", tnum.Text))
                sqlcmd.Parameters.Add(New OdbcParameter("@cheque_dest", tdes.Text))
                sqlcmd.Parameters.Add(New OdbcParameter("@cheque_obs", tobs.Text))
                sqlcmd.Parameters.Add(New OdbcParameter("@estado", cestado.Text))
                sqlcmd.Parameters.Add(New OdbcParameter("@firmante_cuit", tcuit.Text))
                sqlcmd.Parameters.Add(New OdbcParameter("@ctacte_tipo", vTipoX & ""))
                sqlcmd.Parameters.Add(New OdbcParameter("@emitido_a", temitido.Text))
                sqlcmd.Parameters.Add(New OdbcParameter("@tipo", ctipo.Text))
                vdes = "Alta de Cheque"
            End If
            sqlcmd.CommandText = unOdbCommand
            sqlcmd.ExecuteNonQuery()

            ' After an insert, the new id is kept and edit mode is switched on. A second click on
            ' Guardar then updates this row instead of inserting a duplicate.
            If Not vEdicion Then
                unChequeID = LastInsertID(sqltran)
                vEdicion = True
            End If

            vlog = vdes _
                    & " | Cheque ID: " & unChequeID.ToString _
                    & " | Cheque Numero: " & tnum.Text _
                    & " | Banco: " & tbco.Text _
                    & " | Destinatario: " & tdes.Text _
                    & " | Importe: " & timp.Text _
                    & " | Estado: " & cestado.Text _
                    & " | EntID: " & vclass_login.ent_descrip.ToString
            ' The commit comes before logging, so the event log records only saves that succeeded.
            sqltran.Commit()
            Call CargoEventoLogQuery(vdes, vlog, unOdbCommand)
            MsgBox("Los datos del cheque fueron actualizados correctamente", vbInformation, vsistema_nombre)
            If vLlamadoPor = "CTACTE" Then
                Me.Close()
            End If
        Catch ex As Exception
            ' On any failure the user sees the message and the transaction is rolled back. An
            ' error raised by the rollback itself is ignored.
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            Try
                sqltran.Rollback()
            Catch
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' An empty value blanks the picker. Otherwise the string is parsed with CDate; a changed Value
    ''' raises ValueChanged, which switches the picker back to a visible Short format.
    ''' </summary>
    Private Sub CargoFechaCobro(ByVal unValor As String)
        If unValor = "" Then
            tfeccob.Format = DateTimePickerFormat.Custom
            tfeccob.CustomFormat = " "
        Else
            tfeccob.Value = CDate(unValor)
        End If
    End Sub

    Private Sub CargoFechaEmision(ByVal unValor As String)
        If unValor = "" Then
            tfecemi.Format = DateTimePickerFormat.Custom
            tfecemi.CustomFormat = " "
        Else
            tfecemi.Value = CDate(unValor)
        End If
    End Sub

    ''' <summary>
    ''' Both pickers start blank. Their Value still holds a date, but saving reads Text to decide
    ''' whether a date was entered.
    ''' </summary>
    Private Sub FormateoDatePicker()
        tfeccob.Format = DateTimePickerFormat.Custom
        tfeccob.CustomFormat = " "
        tfecemi.Format = DateTimePickerFormat.Custom
        tfecemi.CustomFormat = " "
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Any value change makes the blanked collection date visible again.
    ''' </summary>
    Private Sub tfeccob_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tfeccob.ValueChanged
        tfeccob.Format = DateTimePickerFormat.Short
    End Sub

    Private Sub tfecemi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tfecemi.KeyDown
        ' Delete blanks the emission date back to the "no date" look.
        If e.KeyCode = Keys.Delete Then
            tfecemi.Format = DateTimePickerFormat.Custom
            tfecemi.CustomFormat = " "
        End If
    End Sub

    Private Sub tfeccob_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tfeccob.KeyDown
        If e.KeyCode = Keys.Delete Then
            tfeccob.Format = DateTimePickerFormat.Custom
            tfeccob.CustomFormat = " "
        End If
    End Sub

    Private Sub tfecemi_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tfecemi.ValueChanged
        tfecemi.Format = DateTimePickerFormat.Short
    End Sub

    ''' <summary>
    ''' Lets the caller read the cheque id after the form saves; it is 0 if nothing was loaded or
    ''' inserted.
    ''' </summary>
    Public Function RecuperoNumeroCheque() As Double
        Return unChequeID
    End Function

    ''' <summary>
    ''' Checks the check digit of a CUIT. Dashes are stripped, and the rest must be numeric with
    ''' exactly 11 digits. The first ten digits are weighted 5,4,3,2,7,6,5,4,3,2, the last digit is
    ''' added as is, and the number is valid when the sum divides by 11. Example: 30000000007 gives
    ''' 3×5 + 7 = 22, and 22/11 = 2 exactly, so it passes.
    ''' </summary>
    Private Function mkf_validacuit(ByVal mk_p_nro As String) As Boolean
        mk_p_nro = mk_p_nro.Replace("-", "")
        Dim mk_cntr As Integer
        Dim mk_valor As String

        If IsNumeric(mk_p_nro) Then
            If Not mk_p_nro.Length = 11 Then
                ' mk_valor is a String holding "True" or "False", which converts back to Boolean
                ' on return.
                mk_valor = False
            Else
                mk_cntr = 0
                mk_cntr = mk_cntr + CInt(mk_p_nro.Substring(0, 1)) * 5
                mk_cntr = mk_cntr + CInt(mk_p_nro.Substring(1, 1)) * 4
                mk_cntr = mk_cntr + CInt(mk_p_nro.Substring(2, 1)) * 3
                mk_cntr = mk_cntr + CInt(mk_p_nro.Substring(3, 1)) * 2
                mk_cntr = mk_cntr + CInt(mk_p_nro.Substring(4, 1)) * 7
                mk_cntr = mk_cntr + CInt(mk_p_nro.Substring(5, 1)) * 6
                mk_cntr = mk_cntr + CInt(mk_p_nro.Substring(6, 1)) * 5
                mk_cntr = mk_cntr + CInt(mk_p_nro.Substring(7, 1)) * 4
                mk_cntr = mk_cntr + CInt(mk_p_nro.Substring(8, 1)) * 3
                mk_cntr = mk_cntr + CInt(mk_p_nro.Substring(9, 1)) * 2
                mk_cntr = mk_cntr + CInt(mk_p_nro.Substring(10, 1)) * 1
            End If

            ' Rounding the quotient and comparing it with the unrounded one is true only for a
            ' whole quotient, that is, a sum divisible by 11.
            If mk_p_nro.Length = 11 AndAlso Math.Round((mk_cntr / 11), 0) = (mk_cntr / 11) Then
                mk_valor = True
            Else
                mk_valor = False
            End If
        Else
            mk_valor = False
        End If

        Return mk_valor

    End Function

    Private Sub cestado_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cestado.SelectedIndexChanged
        ' Only the "Emitido" state enables the emitido_a box. Text already in it stays when it is
        ' disabled, and it is still saved.
        If cestado.Text = "Emitido" Then
            temitido.Enabled = True
        Else
            temitido.Enabled = False
        End If
    End Sub

    Private Sub menuEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuEliminar.Click

        ' The confirmation dialog defaults to No (Button2), so pressing Enter does not delete.
        Dim respuesta = MessageBox.Show("Esta seguro que desea eliminar el Cheque actual?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
        Dim sqlstring As String
        Dim vlog As String

        If respuesta = vbYes Then
            ' The delete is limited to the current id and the logged-in entity. After it runs, the
            ' action is logged and the form closes.
            sqlstring = "DELETE FROM  cheques  WHERE cheque_id='" & unChequeID & "' AND ent_id = " & vclass_login.ent_id & " "
            vlog = "Eliminacion de Cheque ID: " & unChequeID.ToString _
                 & " | Cheque Nro: " & tnum.Text _
                 & " | Banco: " & tbco.Text _
                 & " | Firmante: " & tdes.Text _
                 & " | Importe: " & timp.Text _
                 & " | Entidad: " & vclass_login.ent_descrip
            ExecuteSimple(sqlstring)
            Call CargoEventoLog("Eliminacion de Cheque", vlog)
            Me.Close()
        End If
    End Sub

End Class
