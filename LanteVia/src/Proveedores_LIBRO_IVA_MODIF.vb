' Lets the user edit one stored purchase record and write it back to the database. On load it
' fills the invoice-type combo, reads the purchase joined with its supplier by the ID in
' unaCompra_ID, and puts each amount into a text box. Every amount box turns a typed period into a
' comma and recomputes the total when its text changes. Saving checks the supplier and asks for
' confirmation, then runs one UPDATE in a transaction, commits it, and writes a log entry holding
' the SQL text.
Imports System.Data.Odbc

Public Class Proveedores_LIBRO_IVA_MODIF
    ''' <summary>
    ''' ID of the purchase to edit. The Load handler reads it, so it must be set before the form is
    ''' shown, and the save handler uses it again in its WHERE clause.
    ''' </summary>
    Public unaCompra_ID As Double

    Private Sub tiva21_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tiva21.KeyPress
        ' A typed period is replaced by a comma, so every decimal entered in these amount boxes
        ' uses a comma as its separator.
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub tneto21_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tneto21.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub tiva10_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tiva10.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub tneto10_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tneto10.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub tiva27_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tiva27.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub tneto27_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tneto27.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub tperiva_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tperiva.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub tperiibb_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tperiibb.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub Proveedores_COMPRAS_IMP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Enter is swallowed and sent on as Tab, so pressing Enter moves focus to the next control
        ' instead of adding a character.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub ttot_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ttot.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub tgrav_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tgrav.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub tiva21_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tiva21.TextChanged
        CalculoTotalFactura()
    End Sub
    ''' <summary>
    ''' Sums all ten amount boxes into ttot. ttot has no TextChanged handler, so writing to it does
    ''' not call this method again.
    ''' </summary>
    Private Sub CalculoTotalFactura()
        ' CDbl fails on empty or non-numeric text, so while any box is blank or only half typed
        ' the total shows "0". For example, iva21 "21", neto21 "100" and the other eight at "0"
        ' give 121.
        Try
            ttot.Text = CDbl(tiva21.Text) + CDbl(tiva10.Text) + CDbl(tiva27.Text) + CDbl(tneto21.Text) + CDbl(tneto10.Text) + CDbl(tneto27.Text) + CDbl(tperiibb.Text) +
            CDbl(tperiva.Text) + CDbl(tgrav.Text) + CDbl(timpInt.Text)
        Catch
            ttot.Text = "0"
        End Try
    End Sub
    Private Sub tneto21_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tneto21.TextChanged
        CalculoTotalFactura()
    End Sub

    Private Sub tiva10_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tiva10.TextChanged
        CalculoTotalFactura()
    End Sub

    Private Sub tneto10_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tneto10.TextChanged
        CalculoTotalFactura()
    End Sub

    Private Sub tiva27_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tiva27.TextChanged
        CalculoTotalFactura()
    End Sub

    Private Sub tneto27_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tneto27.TextChanged
        CalculoTotalFactura()
    End Sub

    Private Sub tperiva_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tperiva.TextChanged
        CalculoTotalFactura()
    End Sub

    Private Sub tperiibb_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tperiibb.TextChanged
        CalculoTotalFactura()
    End Sub

    Private Sub tgrav_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tgrav.TextChanged
        CalculoTotalFactura()
    End Sub

    ''' <summary>
    ''' The Boolean result is never assigned, so callers get no signal about whether a row was
    ''' found. When no row matches, the controls keep their current values.
    ''' </summary>
    Private Function RecuperoValores(ByVal unNumero As Double) As Boolean
        Dim sSQLs As String
        Dim cm As OdbcCommand
        Dim rs As OdbcDataReader

        sSQLs = "SELECT * from compras c INNER JOIN proveedores p ON c.prov_id = p.prov_id where compra_id = '" & unNumero & "' "
        cm = New OdbcCommand(sSQLs, class_ConexionODBC.CONN)
        rs = cm.ExecuteReader
        If rs.Read Then
            ' Dates are assigned directly. The Convert.ToString calls on the other fields turn a
            ' database NULL into empty text.
            tfec.Value = rs.Item("compra_fecha")
            tfac.Text = Convert.ToString(rs.Item("compra_fact"))
            ctipo.Text = Convert.ToString(rs.Item("fact_tipo"))
            cprov.Text = Convert.ToString(rs.Item("prov_razsoc"))
            tiva21.Text = Convert.ToString(rs.Item("iva21"))
            tneto21.Text = Convert.ToString(rs.Item("neto21"))
            tiva10.Text = Convert.ToString(rs.Item("iva10"))
            tneto10.Text = Convert.ToString(rs.Item("neto10"))
            tiva27.Text = Convert.ToString(rs.Item("iva27"))
            tneto27.Text = Convert.ToString(rs.Item("neto27"))
            tperiva.Text = Convert.ToString(rs.Item("periva"))
            tperiibb.Text = Convert.ToString(rs.Item("periibb"))
            tgrav.Text = Convert.ToString(rs.Item("nogravado"))
            ' Each amount assignment raises TextChanged and recomputes ttot. The stored total
            ' written here is therefore replaced once timpInt is set on the next line: it becomes
            ' the computed sum, or "0" if any field came back empty.
            ttot.Text = Convert.ToString(rs("compra_monto_fact"))
            timpInt.Text = Convert.ToString(rs.Item("imp_int"))
            tfec_per.Value = rs.Item("fecha_periodo")
        End If
        rs.Close()
    End Function

    Private Sub Proveedores_LIBRO_IVA_MODIF_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The combo is filled before the record is read, so the stored invoice type can be shown
        ' in ctipo.
        LlenoCombo_TIPO_FACTURA(ctipo)
        RecuperoValores(unaCompra_ID)
    End Sub

    Private Sub botonGUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles botonGUARDAR.Click
        Dim transaccion As OdbcTransaction
        Dim cm As OdbcCommand
        Dim miComentario As String

        miComentario = ""
        cm = New OdbcCommand
        Dim miProv_ID As Double
        Dim miSql As String
        miSql = ""

        ' The supplier name is checked against the proveedores table before anything else, so the
        ' ID lookup further down gets a known name.
        If Not Existe_DatoEnCombo(cprov.Text, "proveedores", "prov_razsoc") Then
            MsgBox("Verifique el Proveedor seleccionado", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, vsistema_nombre)
            cprov.Focus()
            Exit Sub
        End If

        ' Button2 (No) is the default button, so pressing Enter on this prompt cancels the save.
        Dim miResp As MsgBoxResult = MessageBox.Show("MODIFICACION DE COMPRA" & Chr(13) & "¿Esta seguro de reemplazar los datos?", vsistema_nombre,
                                   MessageBoxButtons.YesNo, MessageBoxIcon.Warning,
                                   MessageBoxDefaultButton.Button2)
        If miResp = vbNo Then
            Exit Sub
        End If

        ' The supplier ID is looked up by the shown business name. The UPDATE stores this ID, not
        ' the name.
        miProv_ID = Recupero_PROVEEDOR_ID(cprov.Text)

        cm.Connection = class_ConexionODBC.CONN
        transaccion = class_ConexionODBC.CONN.BeginTransaction()
        Try
            cm.Connection = class_ConexionODBC.CONN
            cm.Transaction = transaccion

            ' Only compra_fact and fact_tipo are bound through ? placeholders. Dates are formatted
            ' as text, the purchase date with its time set to midnight, and all amounts go through
            ' Convertir first.
            miSql = "UPDATE compras  set prov_id='" & miProv_ID & "',compra_fecha='" & Format(tfec.Value, "yyyy-MM-dd 00:00:00") & "', " &
             "compra_fact=?,compra_monto_fact='" & Convertir(ttot.Text) & "',iva21='" &
             Convertir(tiva21.Text) & "',iva27='" & Convertir(tiva27.Text) & "',iva10='" & Convertir(tiva10.Text) & "',neto21='" & Convertir(tneto21.Text) & "',neto27='" &
             Convertir(tneto27.Text) & "',neto10='" & Convertir(tneto10.Text) & "',periibb='" & Convertir(tperiibb.Text) & "',periva='" & Convertir(tperiva.Text) &
             "',nogravado='" & Convertir(tgrav.Text) & "',fact_tipo=?,imp_int='" & Convertir(timpInt.Text) & "', fecha_periodo='" & Format(tfec_per.Value, "yyyy-MM-dd") & "'    WHERE compra_id= '" & unaCompra_ID & "'   "
            cm.CommandText = miSql
            ' ODBC binds parameters by position, not by name. These two Adds must stay in the same
            ' order as the ? marks in the SQL: compra_fact first, then fact_tipo.
            cm.Parameters.Add(New OdbcParameter("compra_fact", tfac.Text))
            cm.Parameters.Add(New OdbcParameter("fact_tipo", ctipo.Text))
            cm.ExecuteNonQuery()

            ' The log entry and success message come after the commit. If the logging call throws,
            ' the Catch still runs, but the data is already committed.
            transaccion.Commit()
            ' The log comment shows the total as it appears on screen, and the SQL text is stored
            ' with it.
            miComentario = "Modificacion de datos de Compras. ID: " & unaCompra_ID & " | Proveedor: " & cprov.Text & " | Importe: " & ttot.Text & "  | Factura: " & tfac.Text & "  | Tipo: " & ctipo.Text

            class_ConexionODBC.CargoEventoLogQuery("Modificacion de datos de Compras", miComentario, miSql)
            MsgBox("Los datos de la compra fueron actualizados correctamente", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, vsistema_nombre)
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ATENCION")
            ' The rollback has its own Try because it can fail too, for example after the commit
            ' has already succeeded. That failure is ignored so that only the original error is
            ' reported.
            Try
                transaccion.Rollback()
            Catch
            End Try
        End Try
    End Sub

    Private Sub timpInt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles timpInt.KeyPress
        ' Same period-to-comma swap as the other amount boxes, since timpInt is also part of the
        ' total.
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub timpInt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles timpInt.TextChanged
        CalculoTotalFactura()
    End Sub
End Class
