' Edits the optical details attached to one invoice, which is identified by vNumeroOptica. The
' form has two parallel groups of boxes, tle_ and tce_, plus boxes for the prescription, notes,
' deposit and client data. A caller sets vNumeroOptica and calls RECUPERO_DATOS, which fills the
' boxes from view_optica_det and switches the form to external mode. In that mode, leaving through
' menuSalir runs GuardadoEXTERNO, which replaces the factura_optica row and adds a history row in
' one transaction. While the user edits, each price box change reruns CalculoTotal, and the
' company logo is loaded from conf_com when the form opens.
Imports System.IO
Imports System.Data.Odbc
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Public Class MODULO_OPTICA
    ''' <summary>
    ''' Set to False by menuEliminarReceta when the recipe is discarded.
    ''' </summary>
    Public vCargaModuloOptica As Boolean = False
    ''' <summary>
    ''' Invoice key used by every query here and sent as text through CStr, so 1234 becomes "1234".
    ''' It must be set before RECUPERO_DATOS or a save.
    ''' </summary>
    Public vNumeroOptica As Double = 0
    ''' <summary>
    ''' Decides what menuSalir does: True, which RECUPERO_DATOS sets, saves through GuardadoEXTERNO,
    ''' while False only closes the form.
    ''' </summary>
    Public vExterno As Boolean = False

    Private Sub ORDEN_SERVICIO_OPTICA_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With KeyPreview on, the form's KeyPress handler sees each key before the focused
        ' control, so Escape and Enter work from any box.
        KeyPreview = True 'capturar las teclas presionadas

        CargarImagen()

    End Sub

    Private Sub Form1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Handled stops the focused control from also acting on the key. Escape closes the form
        ' without saving, even in external mode.
        If AscW(e.KeyChar) = System.Windows.Forms.Keys.Escape Then
            e.Handled = True
            Me.Close()
        End If

        ' Enter is turned into Tab, so it moves focus to the next control in tab order instead of
        ' reaching the box.
        If AscW(e.KeyChar) = System.Windows.Forms.Keys.Return Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub menuAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    Private Sub CargarImagen()

        On Error GoTo L0
        ' Reads the logo of the logged-in entity. An entity with no conf_com row, or with a null
        ' logo, gets the built-in logoYour resource instead.
        Dim OrdenImagen As New OdbcCommand("SELECT logo FROM conf_com WHERE ent_id= ? ", class_ConexionODBC.CONN)
        OrdenImagen.Parameters.Add(New OdbcParameter("?", vclass_login.ent_id))
        Dim DTRImagen As OdbcDataReader = OrdenImagen.ExecuteReader
        DTRImagen.Read()
        If DTRImagen.HasRows Then
            If DTRImagen.IsDBNull(0) = False Then
                Dim chunkSize As Integer = 2000
                Dim buffer(chunkSize - 1) As Byte
                Dim retval As Long
                Dim startIndex As Long = 0
                ' A GetBytes call with a Nothing buffer only returns the field's total length. The
                ' 2000-byte buffer is then resized to exactly that length and filled in one read,
                ' so a 5000-byte logo gives buffer(4999) and retval 5000.
                retval = DTRImagen.GetBytes(0, startIndex, Nothing, 0, Integer.MaxValue)
                ReDim buffer(CInt(retval - 1))
                retval = DTRImagen.GetBytes(0, startIndex, buffer, 0, buffer.Length)
                ' The stream is left open because an Image built by FromStream needs its stream
                ' for as long as the image lives.
                Dim mstream As New System.IO.MemoryStream(buffer)
                'asignarlo al picturebox
                pImagenTipo.Image = System.Drawing.Image.FromStream(mstream)
            Else
                pImagenTipo.Image = My.Resources.logoYour
            End If
        Else
            pImagenTipo.Image = My.Resources.logoYour
        End If

        DTRImagen.Close()
        Exit Sub
' Any error while loading the logo lands here. An open reader is closed, and the picture keeps what it
' already had.
L0:
        If DTRImagen IsNot Nothing Then DTRImagen.Close()

    End Sub

    'las preciosn el puntito y solo admite la comita
    Private Sub tle_cristal_pre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tle_cristal_pre.KeyPress
        ' The same period-to-comma swap is repeated below for the other price boxes, the deposit
        ' and every per-eye box of both groups, so a value typed as 12.5 arrives as 12,5.
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub

    Private Sub tle_armazon_pre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tle_armazon_pre.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub

    Private Sub tce_cristal_pre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tce_cristal_pre.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub

    Private Sub tce_armazon_pre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tce_armazon_pre.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub
    Private Sub tseña_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tseña.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub

    ''' <summary>
    ''' Per-eye boxes get the same swap, but they are saved as the raw box text rather than through
    ''' Convertir.
    ''' </summary>
    Private Sub tle_od_esf_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tle_od_esf.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub
    Private Sub tle_od_cil_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tle_od_cil.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub
    Private Sub tle_od_en_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tle_od_en.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub
    Private Sub tle_od_dnp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tle_od_dnp.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub
    Private Sub tle_oi_esf_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tle_oi_esf.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub
    Private Sub tle_oi_cil_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tle_oi_cil.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub
    Private Sub tle_oi_en_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tle_oi_en.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub
    Private Sub tle_oi_dnp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tle_oi_dnp.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub
    Private Sub tce_od_esf_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tce_od_esf.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub
    Private Sub tce_od_cil_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tce_od_cil.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub
    Private Sub tce_od_en_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tce_od_en.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub
    Private Sub tce_od_dnp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tce_od_dnp.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub
    Private Sub tce_oi_esf_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tce_oi_esf.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub
    Private Sub tce_oi_cil_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tce_oi_cil.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub
    Private Sub tce_oi_en_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tce_oi_en.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub
    Private Sub tce_oi_dnp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tce_oi_dnp.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub
    ''' <summary>
    ''' Sets ttotal to the sum of the four price boxes; the deposit in tseña is checked but is not
    ''' part of the sum. Any box that is not numeric, including an empty one, is first rewritten to
    ''' "0". For example, prices of 1500, "", 300 and 0 give 1500+0+300+0 = 1800.
    ''' </summary>
    Private Sub CalculoTotal()

        ' Writing "0" into a price box fires its TextChanged, which calls CalculoTotal again
        ' before this call finishes. The nested call then finds that box numeric, so it cannot
        ' loop on the same box.
        If Not IsNumeric(tle_cristal_pre.Text) Then
            tle_cristal_pre.Text = "0"
        End If
        If Not IsNumeric(tle_armazon_pre.Text) Then
            tle_armazon_pre.Text = "0"
        End If
        If Not IsNumeric(tce_cristal_pre.Text) Then
            tce_cristal_pre.Text = "0"
        End If
        If Not IsNumeric(tce_armazon_pre.Text) Then
            tce_armazon_pre.Text = "0"
        End If
        If Not IsNumeric(tseña.Text) Then
            tseña.Text = "0"
        End If

        ' The Double sum becomes text through an implicit conversion that follows the current
        ' culture's number format.
        ttotal.Text = CDbl(tle_cristal_pre.Text) + CDbl(tle_armazon_pre.Text) + CDbl(tce_cristal_pre.Text) + CDbl(tce_armazon_pre.Text)
    End Sub

    ''' <summary>
    ''' Each of the four price boxes recalculates on every change, including changes made by code in
    ''' InicializoCampos and RECUPERO_DATOS.
    ''' </summary>
    Private Sub tle_cristal_pre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tle_cristal_pre.TextChanged
        CalculoTotal()
    End Sub
    Private Sub tle_armazon_pre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tle_armazon_pre.TextChanged
        CalculoTotal()
    End Sub
    Private Sub tce_cristal_pre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tce_cristal_pre.TextChanged
        CalculoTotal()
    End Sub
    Private Sub tce_armazon_pre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tce_armazon_pre.TextChanged
        CalculoTotal()
    End Sub
    
    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        ' In external mode the save closes the form itself when it succeeds. When it fails, it
        ' shows the error and the form stays open.
        If vExterno Then
            GuardadoEXTERNO()
        Else
            Me.Close()
        End If
        
    End Sub

    Private Sub menuGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Replaces the factura_optica row for vNumeroOptica by deleting it and inserting the form's
    ''' values, then adds a factura_hist row. All three steps share one transaction on the shared
    ''' connection, so a failure part-way leaves the previous row in place.
    ''' </summary>
    Private Sub GuardadoEXTERNO()

        Dim comm As New OdbcCommand
        Dim sSql As String = ""
        Dim sSql2 As String = ""


        comm.Connection = class_ConexionODBC.CONN
        Dim SQLTrans As OdbcTransaction = class_ConexionODBC.CONN.BeginTransaction()

        Try
            comm.Connection = class_ConexionODBC.CONN
            ' A command on a connection with an open local transaction must carry that
            ' transaction, or executing it raises.
            comm.Transaction = SQLTrans


            ' Deleting first lets the insert work whether or not a row already exists; when no row
            ' exists, the delete simply removes nothing.
            sSql = "DELETE FROM factura_optica where fact_id = ? "
            comm.CommandText = sSql
            comm.Parameters.Add(New OdbcParameter("?", CStr(vNumeroOptica)))
            comm.ExecuteNonQuery()

            sSql = "   INSERT INTO factura_optica ( fact_id, " & _
                   " le_od_esf, " & _
                   " le_od_cil, " & _
                   " le_od_en, " & _
                   " le_od_dnp, " & _
                   " le_oi_esf, " & _
                   " le_oi_cil, " & _
                   " le_oi_en, " & _
                   " le_oi_dnp, " & _
                   " le_cristal, " & _
                   " le_armazon, " & _
                   " le_cristal_pre, " & _
                   " le_armazon_pre, " & _
                   "  " & _
                   " ce_od_esf, " & _
                   " ce_od_cil, " & _
                   " ce_od_en, " & _
                   " ce_od_dnp, " & _
                   " ce_oi_esf, " & _
                   " ce_oi_cil, " & _
                   " ce_oi_en, " & _
                   " ce_oi_dnp, " & _
                   " ce_cristal, " & _
                   " ce_armazon, " & _
                   " ce_cristal_pre, " & _
                   " ce_armazon_pre, " & _
                   "  " & _
                   " doc_receta, " & _
                   " osocial, " & _
                   " obs, " & _
                   " fec_receta, senia ) " & _
                   "  VALUES( " & _
                   " ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, " & _
                   " ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, " & _
                   " ?, ?, ?, ?, ? " & _
                   ") "

            comm.CommandText = sSql
            ' ODBC binds ? placeholders by position only, so the delete's parameter is cleared
            ' first. The 30 values below must then follow the column list exactly: fact_id, twelve
            ' tle_ values, twelve tce_ values, then doc_receta, osocial, obs, fec_receta and
            ' senia.
            comm.Parameters.Clear()
            comm.Parameters.Add(New OdbcParameter("?", CStr(vNumeroOptica)))
            comm.Parameters.Add(New OdbcParameter("?", tle_od_esf.Text))
            comm.Parameters.Add(New OdbcParameter("?", tle_od_cil.Text))
            comm.Parameters.Add(New OdbcParameter("?", tle_od_en.Text))
            comm.Parameters.Add(New OdbcParameter("?", tle_od_dnp.Text))
            comm.Parameters.Add(New OdbcParameter("?", tle_oi_esf.Text))
            comm.Parameters.Add(New OdbcParameter("?", tle_oi_cil.Text))
            comm.Parameters.Add(New OdbcParameter("?", tle_oi_en.Text))
            comm.Parameters.Add(New OdbcParameter("?", tle_oi_dnp.Text))
            comm.Parameters.Add(New OdbcParameter("?", tle_cristal.Text))
            comm.Parameters.Add(New OdbcParameter("?", tle_armazon.Text))
            ' Prices and the deposit pass through Convertir; per-eye, lens and frame values are
            ' stored as the raw box text.
            comm.Parameters.Add(New OdbcParameter("?", Convertir(tle_cristal_pre.Text)))
            comm.Parameters.Add(New OdbcParameter("?", Convertir(tle_armazon_pre.Text)))
            comm.Parameters.Add(New OdbcParameter("?", tce_od_esf.Text))
            comm.Parameters.Add(New OdbcParameter("?", tce_od_cil.Text))
            comm.Parameters.Add(New OdbcParameter("?", tce_od_en.Text))
            comm.Parameters.Add(New OdbcParameter("?", tce_od_dnp.Text))
            comm.Parameters.Add(New OdbcParameter("?", tce_oi_esf.Text))
            comm.Parameters.Add(New OdbcParameter("?", tce_oi_cil.Text))
            comm.Parameters.Add(New OdbcParameter("?", tce_oi_en.Text))
            comm.Parameters.Add(New OdbcParameter("?", tce_oi_dnp.Text))
            comm.Parameters.Add(New OdbcParameter("?", tce_cristal.Text))
            comm.Parameters.Add(New OdbcParameter("?", tce_armazon.Text))
            comm.Parameters.Add(New OdbcParameter("?", Convertir(tce_cristal_pre.Text)))
            comm.Parameters.Add(New OdbcParameter("?", Convertir(tce_armazon_pre.Text)))
            comm.Parameters.Add(New OdbcParameter("?", tdoc_receta.Text))
            comm.Parameters.Add(New OdbcParameter("?", tosocial.Text))
            comm.Parameters.Add(New OdbcParameter("?", tobs.Text))
            ' The date is sent as year-month-day text rather than as a DateTime, which drops the
            ' time of day.
            comm.Parameters.Add(New OdbcParameter("?", Format(tfec_receta.Value, "yyyy-MM-dd")))
            comm.Parameters.Add(New OdbcParameter("?", Convertir(tseña.Text)))
            comm.ExecuteNonQuery()


            Dim accion As String = "Edicion de Modulo Optica"

            sSql2 = "INSERT INTO factura_hist (fact_id, hst_user, hst_accion, ent_id) " & _
                    " VALUES(?, ?, ?, ?)"
            comm.CommandText = sSql2
            comm.Parameters.Clear()
            ' The history row records which user edited which invoice for the logged-in entity,
            ' inside the same transaction.
            comm.Parameters.Add(New OdbcParameter("?", CStr(vNumeroOptica)))
            comm.Parameters.Add(New OdbcParameter("?", vclass_login.NombreUsuario))
            comm.Parameters.Add(New OdbcParameter("?", accion))
            comm.Parameters.Add(New OdbcParameter("?", vclass_login.ent_id))
            comm.ExecuteNonQuery()

            ' Commit runs before the log call and the message, so a failure in either of those
            ' still leaves the data saved.
            SQLTrans.Commit()

            Dim mensaje1 As String
            mensaje1 = "Edicion Modulo Optica: " + vNumeroOptica.ToString

            ' sSql still holds the INSERT text at this point, so that statement is logged rather
            ' than the history insert.
            Call class_ConexionODBC.CargoEventoLogQuery("Edicion Modulo Optica", mensaje1, sSql)
            MsgBox("Los cambios fueron guardados correctamente", MsgBoxStyle.Information, vsistema_nombre)
            Me.Close()


        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, vsistema_nombre)
            ' The inner Try keeps a failing Rollback, such as one after the commit has already
            ' run, from raising over the message already shown.
            Try
                SQLTrans.Rollback()
            Catch
            End Try
        End Try
    End Sub
    Private Sub menuNueva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNueva.Click
        InicializoCampos()

    End Sub
    ''' <summary>
    ''' Resets the form for a new entry. Prices, total and deposit become "0" so CalculoTotal reads
    ''' them as numbers, the text boxes become empty and the date becomes now. The client boxes are
    ''' cleared too, although GuardadoEXTERNO does not write them.
    ''' </summary>
    Private Sub InicializoCampos()

        tle_od_esf.Text = ""
        tle_od_cil.Text = ""
        tle_od_en.Text = ""
        tle_od_dnp.Text = ""
        tle_oi_esf.Text = ""
        tle_oi_cil.Text = ""
        tle_oi_en.Text = ""
        tle_oi_dnp.Text = ""
        tle_cristal.Text = ""
        tle_armazon.Text = ""
        tle_cristal_pre.Text = "0"
        tle_armazon_pre.Text = "0"

        tce_od_esf.Text = ""
        tce_od_cil.Text = ""
        tce_od_en.Text = ""
        tce_od_dnp.Text = ""
        tce_oi_esf.Text = ""
        tce_oi_cil.Text = ""
        tce_oi_en.Text = ""
        tce_oi_dnp.Text = ""
        tce_cristal.Text = ""
        tce_armazon.Text = ""
        tce_cristal_pre.Text = "0"
        tce_armazon_pre.Text = "0"

        tdoc_receta.Text = ""
        tosocial.Text = ""
        tobs.Text = ""
        ttotal.Text = "0"
        tseña.Text = "0"
        tfec_receta.Value = Now
        tclie_dni.Text = ""
        tclie_mail.Text = ""
        tclie_nom.Text = ""
        tclie_tel.Text = ""


    End Sub

    ''' <summary>
    ''' Public entry point for editing an existing record; the caller sets vNumeroOptica first.
    ''' vExterno becomes True before the query runs, so even when no row matches, leaving through
    ''' menuSalir saves whatever the form holds under that number.
    ''' </summary>
    Public Sub RECUPERO_DATOS()
        Dim sSql As String = ""
        Dim RegistroSQL As OdbcCommand
        Dim Existe As OdbcDataReader
        sSql = "SELECT * FROM view_optica_det " & _
        " WHERE fact_id = ? "
        RegistroSQL = New OdbcCommand(sSql, class_ConexionODBC.CONN)
        RegistroSQL.Parameters.Add(New OdbcParameter("?", CStr(vNumeroOptica)))
        vExterno = True
        Existe = RegistroSQL.ExecuteReader
        Try

        ' Only the first matching row is read. Convert.ToString turns a null column into an empty
        ' string, which CalculoTotal later turns into "0" for the prices and the deposit.
        If Existe.Read() Then

            tle_od_esf.Text = Convert.ToString(Existe("le_od_esf"))
            tle_od_cil.Text = Convert.ToString(Existe("le_od_cil"))
            tle_od_en.Text = Convert.ToString(Existe("le_od_en"))
            tle_od_dnp.Text = Convert.ToString(Existe("le_od_dnp"))
            tle_oi_esf.Text = Convert.ToString(Existe("le_oi_esf"))
            tle_oi_cil.Text = Convert.ToString(Existe("le_oi_cil"))
            tle_oi_en.Text = Convert.ToString(Existe("le_oi_en"))
            tle_oi_dnp.Text = Convert.ToString(Existe("le_oi_dnp"))
            tle_cristal.Text = Convert.ToString(Existe("le_cristal"))
            tle_armazon.Text = Convert.ToString(Existe("le_armazon"))
            tle_cristal_pre.Text = Convert.ToString(Existe("le_cristal_pre"))
            tle_armazon_pre.Text = Convert.ToString(Existe("le_armazon_pre"))

            tce_od_esf.Text = Convert.ToString(Existe("ce_od_esf"))
            tce_od_cil.Text = Convert.ToString(Existe("ce_od_cil"))
            tce_od_en.Text = Convert.ToString(Existe("ce_od_en"))
            tce_od_dnp.Text = Convert.ToString(Existe("ce_od_dnp"))
            tce_oi_esf.Text = Convert.ToString(Existe("ce_oi_esf"))
            tce_oi_cil.Text = Convert.ToString(Existe("ce_oi_cil"))
            tce_oi_en.Text = Convert.ToString(Existe("ce_oi_en"))
            tce_oi_dnp.Text = Convert.ToString(Existe("ce_oi_dnp"))
            tce_cristal.Text = Convert.ToString(Existe("ce_cristal"))
            tce_armazon.Text = Convert.ToString(Existe("ce_armazon"))
            tce_cristal_pre.Text = Convert.ToString(Existe("ce_cristal_pre"))
            tce_armazon_pre.Text = Convert.ToString(Existe("ce_armazon_pre"))

            tdoc_receta.Text = Convert.ToString(Existe("doc_receta"))
            tosocial.Text = Convert.ToString(Existe("osocial"))
            tobs.Text = Convert.ToString(Existe("obs"))
            tseña.Text = Convert.ToString(Existe("senia"))
            ' Formatting to dd/MM/yyyy and parsing back with CDate drops the time part, and the
            ' parse follows the current culture. A null date makes Convert.ToDateTime raise, and
            ' that error leaves this method after the Finally block closes the reader.
            tfec_receta.Value = CDate(Format(Convert.ToDateTime(Existe("fec_receta")), "dd/MM/yyyy"))

            tclie_dni.Text = Convert.ToString(Existe("clie_cuit"))
            ' The mail box is filled from the clie_direccion column.
            tclie_mail.Text = Convert.ToString(Existe("clie_direccion"))
           
            tclie_nom.Text = Convert.ToString(Existe("clie_nomyape"))
            tclie_tel.Text = Convert.ToString(Existe("clie_telefono"))
        End If
        Finally
            ' Closing the reader in Finally frees the shared connection for later commands, even
            ' when filling a box raises.
            Existe.Close()
        End Try

        ' Recomputes the total once every box is filled, which also sets an empty or non-numeric
        ' deposit to "0".
        Call CalculoTotal()

    End Sub

    Private Sub menuEliminarReceta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuEliminarReceta.Click
        ' Discarding only clears the form and closes it; nothing is deleted from the database.
        vCargaModuloOptica = False

        InicializoCampos()

        Me.Close()

    End Sub
End Class
