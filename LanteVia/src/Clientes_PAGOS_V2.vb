' Records a customer's payment against their account and saves it over ODBC. The user picks a
' customer, adds remitos with their outstanding debt, and builds the payment from three sources:
' cash typed in timpEfe, third-party cheques looked up by id, and other payment methods listed in
' grilla_fpago. Form fields hold each running subtotal, and Calculo_Total_Pagos adds them into
' timpTot whenever one changes. On save, AcomodoMontoRemito first spreads that total over the
' remitos in grid order. One transaction then writes the payment header, its remito and
' payment-method details, and stamps the new entry id on the cheques.
Imports System.Data.Odbc

Public Class Clientes_PAGOS_V2

    ''' <summary>
    ''' Selected customer id; zero means none is chosen, and every add and save path refuses to go
    ''' on while it is zero.
    ''' </summary>
    Dim vClienteID As Double = 0
    ''' <summary>
    ''' Ids returned by the cheque dialog, in the order they were added; GeneroListChequesForSQL
    ''' turns them into the IN list used by both the grid query and the save UPDATE.
    ''' </summary>
    Dim vListaCheques As New List(Of Double)
    Dim vChequeSQLlist As String = ""
    ''' <summary>
    ''' Sum of the Importe column of the cheque grid, kept separate from the other payment methods
    ''' and added into timpTot by Calculo_Total_Pagos.
    ''' </summary>
    Dim vImporteCheques As Double = 0
    Dim vImporteFormasPago As Double = 0
    ''' <summary>
    ''' Total debt of the listed remitos (column 3); vImporteRemitosPagar below is the sum of the
    ''' amounts assigned to pay them (column 4).
    ''' </summary>
    Dim vImporteRemitos As Double = 0
    Dim vImporteRemitosPagar As Double = 0
    ''' <summary>
    ''' Set by the caller before NUEVO runs, because NUEVO copies it into ccaja, which is saved as
    ''' the payment's caja value.
    ''' </summary>
    Public vCaja As String = "NO"
    Public vClienteDESC As String = ""

    Private Sub bBotonNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bBotonNuevo.Click
        NUEVO()
    End Sub

    ''' <summary>
    ''' Clears every grid, label and subtotal so the form can take a new payment; the final
    ''' Calculo_Total_Pagos rebuilds the remito labels and sets timpTot to 0 from the zeroed fields.
    ''' </summary>
    Sub NUEVO()

        lsaldofavor.Text = ""
        grilla_fpago.Rows.Clear()
        grilla.DataSource = Nothing
        grilla.Rows.Clear()
        grilla_remitos.Rows.Clear()

        timpEfe.Text = "0"
        timpTot.Text = "0"

        tclie.Text = ""
        lsaldo.Text = ""
        tobs.Text = ""
        vClienteID = 0
        vImporteCheques = 0
        vImporteFormasPago = 0
        vImporteRemitos = 0
        vClienteDESC = ""
        vListaCheques.Clear()
        vChequeSQLlist = ""
        lClieID.Text = ""
        vImporteRemitosPagar = 0
        ccaja.Text = vCaja
        lTotalFormasPago.Text = "TOTAL $ " + vImporteFormasPago.ToString()
        Calculo_Total_Pagos()

    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        AgregoFormaPago()
    End Sub

    Private Sub bAgregoFormaPago_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAgregoFormaPago.Click

        AgregoFormaPago()

    End Sub

    ''' <summary>
    ''' Opens the payment-method dialog and reads back only the amount and detail fields that match
    ''' the chosen kind. The row stores kind in column 0, card, bank or detail in column 1, postnet
    ''' or transaction in column 2 and the amount as text in column 3. For example, a transfer of
    ''' 1500 becomes "TRANSFERENCIA BANCARIA", bank, transaction, "1500".
    ''' </summary>
    Private Sub AgregoFormaPago()

        If vClienteID = 0 Then
            MsgBox("Seleccione un Cliente", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        Dim Fila As Integer = 0
        Dim vFormaPago As String = ""
        Dim vImporte As Double = 0
        Dim vtrans As String = ""
        Dim vtarjeta As String = ""

        Dim foprep As New Clientes_PAGOS_V2_det
        foprep.ShowDialog()

        vFormaPago = foprep.FormaPago
        ' Any other value, including an empty one from a closed dialog, leaves vImporte at 0 and
        ' the method ends without adding a row.
        Select Case vFormaPago
            Case "EFECTIVO"
                vImporte = foprep.EfectivoImporte
            Case "TARJETAS"
                vImporte = foprep.TarjetaImporte
                vtarjeta = foprep.TarjetaTarjeta
                vtrans = foprep.TarjetaPostnet
            Case "OTRAS FORMAS DE PAGO"
                vImporte = foprep.OtrosImporte
                vtarjeta = foprep.OtrosDetalle
            Case "TRANSFERENCIA BANCARIA"
                vImporte = foprep.TransferenciasImporte
                vtarjeta = foprep.TransferenciasBanco
                vtrans = foprep.TransferenciasTransaccion
        End Select
        foprep.Dispose()

        If vImporte = 0 Then Exit Sub


        grilla_fpago.Rows.Add(1)
        Fila = grilla_fpago.RowCount - 1

        grilla_fpago.Font = New Font("Arial ", 9, FontStyle.Regular)
        grilla_fpago.Item(0, Fila).Value = vFormaPago
        grilla_fpago.Item(1, Fila).Value = vtarjeta
        grilla_fpago.Item(2, Fila).Value = vtrans
        grilla_fpago.Item(3, Fila).Value = vImporte.ToString()

        grilla_fpago.FirstDisplayedScrollingRowIndex = grilla_fpago.RowCount - 1

        ' The total is summed again from the grid rather than increased by vImporte, so it stays
        ' equal to the rows shown after removals.
        vImporteFormasPago = SumoColumna(3, grilla_fpago)
        lTotalFormasPago.Text = "TOTAL $ " + vImporteFormasPago.ToString()

        Calculo_Total_Pagos()

    End Sub

    ''' <summary>
    ''' Configures the default instance of CHEQUES_ABM before showing it; after it closes, the
    ''' returned value goes into the id list that the grid query matches against cheque_id.
    ''' </summary>
    Private Sub bAgregoCheque_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAgregoCheque.Click
        If vClienteID = 0 Then
            MsgBox("Seleccione un Cliente", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        CHEQUES_ABM.vLlamadoPor = "CTACTE"
        CHEQUES_ABM.vTipoX = "C"
        CHEQUES_ABM.ctipo.Text = "Tercero"
        CHEQUES_ABM.ShowDialog()
        vListaCheques.Add(CHEQUES_ABM.RecuperoNumeroCheque())
        CHEQUES_ABM.Dispose()
        Actualizo_Grilla_Cheques()
    End Sub

    ''' <summary>
    ''' Requeries all cheques in the list on each call and binds the result to the grid. The column
    ''' indexes below follow the SELECT order: ID, Dest and banco_id are hidden, and column 5 is
    ''' Importe, whose sum becomes vImporteCheques. Any query or binding error is reported in a
    ''' message box and leaves the previous subtotal unchanged.
    ''' </summary>
    Sub Actualizo_Grilla_Cheques()

        Try
            GeneroListChequesForSQL()

            Dim sql As String = "SELECT cheque_id as ID, cheque_nro as Numero , fecha_emi FechaEmi, fecha_cob as FechaCob, cheque_dest as Dest, cheque_imp as Importe, banco_id, b.descrip as Banco, cheque_dest as Firmante FROM cheques c INNER JOIN bancos b ON c.banco_id=b.id WHERE cheque_id in (" + vChequeSQLlist + ")  "
            Dim varMA As New System.Data.Odbc.OdbcDataAdapter(sql, class_ConexionODBC.CONN_STRING)
            Dim varDS As New DataTable
            varMA.Fill(varDS)
            grilla.DataSource = varDS


            grilla.Font = New Font("Arial ", 7, FontStyle.Regular)
            grilla.DefaultCellStyle.Font = New Font("Arial", 7)
            grilla.Columns.Item(0).Width = 20
            grilla.Columns.Item(0).Visible = False
            grilla.Columns.Item(1).Width = 80
            grilla.Columns.Item(2).Width = 100
            grilla.Columns.Item(3).Width = 100
            grilla.Columns.Item(4).Width = 50
            grilla.Columns.Item(4).Visible = False
            grilla.Columns.Item(5).Width = 80
            grilla.Columns.Item(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            grilla.Columns.Item(6).Width = 20
            grilla.Columns.Item(6).Visible = False
            grilla.Columns.Item(7).Width = 120
            grilla.Columns.Item(8).Width = 100

            vImporteCheques = SumoColumna(5, grilla)

            Calculo_Total_Pagos()

        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" + vbCrLf + ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the comma list from scratch; for ids 12 and 15 it yields "12, 15". Each Double id
    ''' is converted to Integer by the loop variable.
    ''' </summary>
    Private Sub GeneroListChequesForSQL()
        vChequeSQLlist = ""
        Dim actual As Integer
        For Each actual In vListaCheques
            If vChequeSQLlist = "" Then
                vChequeSQLlist = actual.ToString()
            Else
                vChequeSQLlist = vChequeSQLlist + ", " + actual.ToString()
            End If
        Next
    End Sub

    Private Sub bAgregoRemito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAgregoRemito.Click

        AgregoRemito()

    End Sub

    ''' <summary>
    ''' Asks BUSCAR_REMITO for one of the current customer's remitos. A zero remito number means
    ''' nothing was chosen. A remito already in column 0 is refused. A new row starts with 0 to pay
    ''' in column 4; AcomodoMontoRemito or a manual edit fills it in later.
    ''' </summary>
    Private Sub AgregoRemito()
        If vClienteID = 0 Then
            MsgBox("Seleccione un Cliente", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        Dim foprep As New BUSCAR_REMITO
        Dim Fila As Integer = 0
        Dim vRemito As Double = 0
        Dim vFecha As String = ""
        Dim vTipo As String = ""
        Dim vImporte As Double = 0

        foprep.vClieID = vClienteID
        foprep.ShowDialog()

        vRemito = foprep.RetornoRemito
        vFecha = foprep.RetornoFechaRemito
        vTipo = foprep.RetornoTipo
        vImporte = foprep.RetornoDeuda
        foprep.Dispose()

        If vRemito = 0 Then Exit Sub

        If ExisteRemitoEnGrilla(grilla_remitos, vRemito) Then
            MsgBox("El Remito que intenta ingresar ya se encuentra en la grilla", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        grilla_remitos.Rows.Add(1)
        Fila = grilla_remitos.RowCount - 1

        grilla_remitos.Font = New Font("Arial ", 9, FontStyle.Regular)
        grilla_remitos.Item(0, Fila).Value = vRemito
        grilla_remitos.Item(1, Fila).Value = vFecha
        grilla_remitos.Item(2, Fila).Value = vTipo
        grilla_remitos.Item(3, Fila).Value = vImporte.ToString()
        grilla_remitos.Columns.Item(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        grilla_remitos.Item(4, Fila).Value = "0"
        grilla_remitos.Columns.Item(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        grilla_remitos.FirstDisplayedScrollingRowIndex = grilla_remitos.RowCount - 1

        vImporteRemitos = SumoColumna(3, grilla_remitos)
        lTotalRemitoDeuda.Text = "Total Deuda $" + vImporteRemitos.ToString()

        vImporteRemitosPagar = SumoColumna(4, grilla_remitos)
        lTotalRemitoPagar.Text = "Total a Pagar $" + vImporteRemitosPagar.ToString()


    End Sub


    ''' <summary>
    ''' Only the remito grid is checked here, so payment-method and cheque rows alone do not block
    ''' switching customers.
    ''' </summary>
    Private Sub bcliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bcliente.Click

        If grilla_remitos.Rows.Count <> 0 Then
            MsgBox("No puede cambiar el Cliente cuando ya tiene asignados pagos / remitos", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        CambioCliente()

    End Sub

    Private Sub CambioCliente()

        Dim foprep As New Clientes_BUS
        foprep.ShowDialog()
        ' A zero id means no customer was chosen, and the customer already shown is kept.
        If foprep.RetornoProducto() = 0 Then Exit Sub
        vClienteID = foprep.RetornoProducto()
        vClienteDESC = foprep.RetornoClienteDESC()

        tclie.Text = vClienteDESC
        lClieID.Text = "Cliente #" + vClienteID.ToString()

        ' Balance is the customer's payments minus debt, rounded to sys_cant_dec; payments of 1500
        ' against 2000 of debt show "SALDO $ -500".
        Dim vSaldo As Double = Math.Round(Cliente_Pago(vClienteID) - Cliente_Deuda(vClienteID), inicioCentral.sys_cant_dec)
        lsaldo.Text = "SALDO $ " + vSaldo.ToString()

    End Sub

    ''' <summary>
    ''' This menu item opens the remito search, the same as the add-remito button.
    ''' </summary>
    Private Sub VerEstadoDeCuentaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerEstadoDeCuentaToolStripMenuItem.Click
        AgregoRemito()
    End Sub

    ''' <summary>
    ''' Removes the selected remito. Calculo_Total_Pagos then rewrites both remito labels from the
    ''' recalculated sums.
    ''' </summary>
    Private Sub EliminarRemitoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EliminarRemitoToolStripMenuItem.Click

        If grilla_remitos.RowCount > 0 Then
            grilla_remitos.Rows.Remove(grilla_remitos.CurrentRow)
        Else
            lTotalRemitoDeuda.Text = "TOTAL $ 0"
        End If

        vImporteRemitos = SumoColumna(3, grilla_remitos)
        vImporteRemitosPagar = SumoColumna(4, grilla_remitos)
        Calculo_Total_Pagos()

    End Sub

    ''' <summary>
    ''' Adds a column's cell values, letting the runtime convert the stored text to Double, and
    ''' rounds to sys_cant_dec; cells "100" and "250" give 350. With no rows the If is skipped and
    ''' the function returns the Double default of 0.
    ''' </summary>
    Private Function SumoColumna(ByVal unaCol As Integer, ByVal unaGrilla As DataGridView) As Double

        Dim acum As Double
        If unaGrilla.RowCount Then
            Dim renglon As DataGridViewRow
            For Each renglon In unaGrilla.Rows
                acum = acum + renglon.Cells(unaCol).Value
            Next
            SumoColumna = Math.Round(acum, inicioCentral.sys_cant_dec)
        End If

    End Function

    ''' <summary>
    ''' Checks column 0 of every row against the value, without stopping at the first match.
    ''' </summary>
    Private Function ExisteRemitoEnGrilla(ByVal unaGrilla As DataGridView, ByVal unValor As Double) As Boolean

        ExisteRemitoEnGrilla = False
        If unaGrilla.RowCount Then
            Dim renglon As DataGridViewRow
            For Each renglon In unaGrilla.Rows
                If unValor = renglon.Cells(0).Value Then
                    ExisteRemitoEnGrilla = True
                End If
            Next
        End If


    End Function
    ''' <summary>
    ''' Removes the selected payment-method row and sums column 3 again, so the label and timpTot
    ''' drop by that row's amount.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click

        If grilla_fpago.RowCount > 0 Then
            grilla_fpago.Rows.Remove(grilla_fpago.CurrentRow)
        End If

        vImporteFormasPago = SumoColumna(3, grilla_fpago)
        lTotalFormasPago.Text = "TOTAL $ " + vImporteFormasPago.ToString()
        Calculo_Total_Pagos()

    End Sub

    ''' <summary>
    ''' Validates, confirms with No as the default button, then writes everything in one transaction
    ''' on the shared connection. The header row is inserted first, and LastInsertID reads its id
    ''' inside the same transaction. Every detail row and the cheque UPDATE reference that id. If
    ''' any step fails, the transaction is rolled back, and an error during the rollback itself is
    ''' ignored.
    ''' </summary>
    Private Sub menuGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGuardar.Click


        Dim sql As String = ""
        Dim command As New OdbcCommand
        Dim r As MsgBoxResult
        Dim vtrans As OdbcTransaction
        Dim vNewID As Double = 0
        Dim vHora As DateTime = Fecha_Servidor()

        If timpTot.Text = 0 Then
            MsgBox("ERROR, no ha ingresado ningun pago. El monto total en pagos debe ser mayor a cero", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        If vClienteID = 0 Then
            MsgBox("Seleccione un Cliente", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        ' Runs before the confirmation so column 4 and the saldo a favor label show the final
        ' allocation that will be saved.
        AcomodoMontoRemito()

        r = MessageBox.Show("Esta seguro de guardar el pago del Cliente?" + Chr(13) + "Guardar pago de Cliente", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
        If r = MsgBoxResult.No Then
            Exit Sub
        End If

        command.Connection = class_ConexionODBC.CONN
        ' The command is reused for every statement, so each parameterized insert clears
        ' Parameters afterwards. ODBC binds ? placeholders by position, so the Add order must
        ' match the column order in the SQL.
        vtrans = class_ConexionODBC.CONN.BeginTransaction
        Try

            command.Connection = class_ConexionODBC.CONN
            command.Transaction = vtrans
            '---VAMOS PRIMERO CON LA INSERCION NORMAL DE UN PAGO ----
            sql = " INSERT INTO cuenta_corriente (operacion,monto,cliente_id,fact_id,fecha, obs, caja,autoriza, ent_id, negocio) " + _
            " VALUES ('PAGO','" + Convertir(timpTot.Text) + "','" + CStr(vClienteID) + "',0,'" + Format(vHora, "yyyy-MM-dd HH:mm:ss") + "', ?, ?, ?, ?, ?) "
            command.CommandText = sql
            command.Parameters.Add(New OdbcParameter("obs", tobs.Text))
            command.Parameters.Add(New OdbcParameter("caja", ccaja.Text))
            command.Parameters.Add(New OdbcParameter("autoriza", vclass_login.NombreUsuario))
            command.Parameters.Add(New OdbcParameter("ent_id", vclass_login.ent_id))
            command.Parameters.Add(New OdbcParameter("negocio", inicioCentral.sys_negocio))
            command.ExecuteNonQuery()
            command.Parameters.Clear()
            vNewID = LastInsertID(vtrans)

            '--GRABO ACA DETALLE DE REMITOS y FORMAS DE PAGO
            Dim frow As DataGridViewRow
            ' Only remitos that got part of the payment in column 4 are written, each linked to
            ' the new entry id.
            For Each frow In grilla_remitos.Rows
                If grilla_remitos.Item(4, frow.Index).Value <> "0" Then
                    sql = " INSERT INTO cuenta_corriente_clie_rem (ccid, fact_id, importe_rem) " + _
                    " VALUES ('" + CStr(vNewID) + "','" + CStr(frow.Cells(0).Value) + "','" + Convertir(CStr(frow.Cells(4).Value)) + "') "
                    command.CommandText = sql
                    command.ExecuteNonQuery()
                End If
            Next

            Dim frowfp As DataGridViewRow
            For Each frowfp In grilla_fpago.Rows
                sql = " INSERT INTO cuenta_corriente_clie_fp (ccid, forma_pago, detalle, transaccion, importe) " + _
                " VALUES ('" + CStr(vNewID) + "', ?, ?, ?,'" + Convertir(CStr(frowfp.Cells(3).Value)) + "') "
                command.CommandText = sql
                command.Parameters.Add(New OdbcParameter("forma_pago", CStr(frowfp.Cells(0).Value)))
                command.Parameters.Add(New OdbcParameter("detalle", CStr(frowfp.Cells(1).Value)))
                command.Parameters.Add(New OdbcParameter("transaccion", CStr(frowfp.Cells(2).Value)))
                command.ExecuteNonQuery()
                command.Parameters.Clear()
            Next

            '-- GRABO EL EFECTIVO -----------
            If timpEfe.Text > 0 Then
                sql = " INSERT INTO cuenta_corriente_clie_fp (ccid, forma_pago, detalle, transaccion, importe) " + _
                " VALUES ('" + CStr(vNewID) + "','EFECTIVO','','','" + Convertir(timpEfe.Text) + "') "
                command.CommandText = sql
                command.ExecuteNonQuery()
            End If

            If vImporteCheques > 0 Then
                sql = " INSERT INTO cuenta_corriente_clie_fp (ccid, forma_pago, detalle, transaccion, importe) " + _
                " VALUES ('" + CStr(vNewID) + "','CHEQUES','','','" + Convertir(vImporteCheques) + "') "
                command.CommandText = sql
                command.ExecuteNonQuery()
            End If
            '-- GRABO EL ID DE CTACTE DENTRO DE LOS CHEQUES -----------
            If grilla.RowCount <> 0 Then
                ' Reuses the id list built by the last grid refresh to tie every listed cheque to
                ' this payment.
                sql = " UPDATE cheques set ctacte_id= '" + CStr(vNewID) + "' WHERE cheque_id in ( " + vChequeSQLlist + " )"
                command.CommandText = sql
                command.ExecuteNonQuery()
            End If

            vtrans.Commit()
            ' Disabling save after the commit keeps the same payment from being written twice from
            ' this form.
            menuGuardar.Enabled = False
            MsgBox("Los datos del pago han sido guardados correctamente", MsgBoxStyle.Information, vsistema_nombre)

            If cimp.Checked = True Then
                ImprimoRecibo(vNewID)
            End If

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical, "ATENCION")
            Try
                vtrans.Rollback()
            Catch : End Try
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Builds the receipt header query, joining the company configuration to the account view by
    ''' ent_id for this entry's PAGO row, and passes it to the report form.
    ''' </summary>
    Private Sub ImprimoRecibo(ByVal unCtaID As Double)
        Dim sqlCabeza As String

        sqlCabeza = "  SELECT view_cta_cte.clie_nombres, conf_com.com_nombre, conf_com.com_direccion, conf_com.com_telefono, conf_com.com_cuit, view_cta_cte.ccid " + _
 " FROM   conf_com conf_com INNER JOIN view_cta_cte view_cta_cte ON conf_com.com_id=view_cta_cte.ent_id     WHERE   view_cta_cte.ccid= " + CStr(unCtaID) + " AND operacion='PAGO' "

        CrystalReport.AbroReporte_CLIENTE_VER_PAGO(sqlCabeza)
        CrystalReport.Show()
        CrystalReport.Focus()
    End Sub

    ''' <summary>
    ''' Spreads the payment total over the remitos in grid order. Each debt is paid in full while
    ''' money remains, the first one larger than the remainder gets what is left, and later ones get
    ''' 0. With a total of 300 and debts 100, 250 and 80, column 4 becomes 100, 200 and 0. This
    ''' overwrites any amounts typed into column 4. Any excess over the total debt is shown as saldo
    ''' a favor: 500 against 430 shows 70.
    ''' </summary>
    Private Sub AcomodoMontoRemito()
        Dim porPagar As Double = timpTot.Text
        Dim vCelda As Object

        For i = 0 To grilla_remitos.Rows.Count - 1
            vCelda = grilla_remitos.Item(3, i).Value
            If vCelda > porPagar Then
                If porPagar = 0 Then
                    grilla_remitos.Item(4, i).Value = 0
                Else
                    grilla_remitos.Item(4, i).Value = porPagar
                    porPagar = 0
                End If

            ElseIf vCelda <= porPagar Then
                grilla_remitos.Item(4, i).Value = grilla_remitos.Item(3, i).Value
                porPagar = Math.Round((porPagar - grilla_remitos.Item(3, i).Value), 2)
            End If
        Next

        If timpTot.Text > vImporteRemitos Then
            lsaldofavor.Text = "Saldo a Favor $" + Math.Round((timpTot.Text - vImporteRemitos), 2).ToString
        Else
            lsaldofavor.Text = ""
        End If

        vImporteRemitosPagar = SumoColumna(4, grilla_remitos)
        Calculo_Total_Pagos()

    End Sub

    ''' <summary>
    ''' Turns the dot key into a comma before the character reaches the cash box.
    ''' </summary>
    Private Sub timpEfe_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles timpEfe.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub timpEfe_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timpEfe.TextChanged
        Calculo_Total_Pagos()
    End Sub

    ''' <summary>
    ''' A non-numeric cash entry is reset to "0", which raises TextChanged and runs this method
    ''' again with a valid value. The + adds the text to the two Doubles as a number, so cheques
    ''' 500, other methods 200 and cash "100" give 800.
    ''' </summary>
    Private Sub Calculo_Total_Pagos()
        If Not IsNumeric(timpEfe.Text) Then timpEfe.Text = "0"

        lTotalRemitoPagar.Text = "Total a Pagar $" + vImporteRemitosPagar.ToString()
        lTotalRemitoDeuda.Text = "Total Deuda $" + vImporteRemitos.ToString()

        timpTot.Text = vImporteCheques + vImporteFormasPago + timpEfe.Text

    End Sub

    ''' <summary>
    ''' Caps the amount to pay in column 4 at that row's debt; typing 550 against a debt of 400 puts
    ''' back 400. The handler checks the current cell rather than the event's column, and On Error
    ''' Resume Next skips a failing statement, such as CDbl on non-numeric text, and runs the next
    ''' one.
    ''' </summary>
    Private Sub grilla_remitos_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla_remitos.CellValueChanged
        On Error Resume Next
        If grilla_remitos.CurrentCell.ColumnIndex = 4 Then

            If CDbl(grilla_remitos.Item(4, grilla_remitos.CurrentRow.Index).Value) > CDbl(grilla_remitos.Item(3, grilla_remitos.CurrentRow.Index).Value) Then
                grilla_remitos.Item(4, grilla_remitos.CurrentRow.Index).Value = grilla_remitos.Item(3, grilla_remitos.CurrentRow.Index).Value
            End If

            Me.vImporteRemitosPagar = SumoColumna(4, grilla_remitos).ToString
            lTotalRemitoPagar.Text = "Total a Pagar $" + vImporteRemitosPagar.ToString()

        End If


    End Sub

    Private Sub bvalidarPago_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bvalidarPago.Click
        AcomodoMontoRemito()
    End Sub

#Region "DATOS PASADOS DESDE OTROS FORMULARIOS"
    ''' <summary>
    ''' Entry point for opening the form from a single remito. It resets the form, loads the
    ''' customer and balance, and adds that remito as the only row. Adding remitos and the remito
    ''' context menu are then disabled, so the payment stays tied to that remito.
    ''' </summary>
    Sub INGRESO_CON_REMITO_CLIENTE(ByVal unClieID As Double, ByVal unClieDescrip As String, ByVal UN_REMITO As Double, ByVal unRemitoFecha As String, ByVal unRemitoTipo As String, ByVal unRemitoDeuda As Double)

        NUEVO()

        vClienteID = unClieID
        vClienteDESC = unClieDescrip
        tclie.Text = vClienteDESC
        lClieID.Text = "Cliente #" + vClienteID.ToString()


        Dim vSaldo As Double = Math.Round(Cliente_Pago(vClienteID) - Cliente_Deuda(vClienteID), inicioCentral.sys_cant_dec)
        lsaldo.Text = "SALDO $ " + vSaldo.ToString()

        Dim Fila As Integer = 0
        grilla_remitos.Rows.Add(1)
        Fila = grilla_remitos.RowCount - 1

        grilla_remitos.Font = New Font("Arial ", 9, FontStyle.Regular)
        grilla_remitos.Item(0, Fila).Value = UN_REMITO
        grilla_remitos.Item(1, Fila).Value = unRemitoFecha
        grilla_remitos.Item(2, Fila).Value = unRemitoTipo
        grilla_remitos.Item(3, Fila).Value = unRemitoDeuda.ToString()
        grilla_remitos.Columns.Item(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        grilla_remitos.Item(4, Fila).Value = "0"
        grilla_remitos.Columns.Item(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        grilla_remitos.FirstDisplayedScrollingRowIndex = grilla_remitos.RowCount - 1

        Me.bAgregoRemito.Enabled = False
        Me.menuContextRemitos.Enabled = False

        vImporteRemitos = SumoColumna(3, grilla_remitos)
        lTotalRemitoDeuda.Text = "Total Deuda $" + vImporteRemitos.ToString()

        vImporteRemitosPagar = SumoColumna(4, grilla_remitos)
        lTotalRemitoPagar.Text = "Total a Pagar $" + vImporteRemitosPagar.ToString()


    End Sub

    ''' <summary>
    ''' Entry point for opening the form with a customer already chosen: it resets everything, then
    ''' sets the customer and shows the balance the same way CambioCliente does.
    ''' </summary>
    Sub CambioCLIENTE_VENTANA(ByVal unClieID As Double, ByVal unClieDesc As String)

        NUEVO()

        vClienteID = unClieID
        vClienteDESC = unClieDesc
        tclie.Text = vClienteDESC
        lClieID.Text = "Cliente #" + unClieID.ToString()

        Dim vSaldo As Double = Math.Round(Cliente_Pago(unClieID) - Cliente_Deuda(unClieID), inicioCentral.sys_cant_dec)
        lsaldo.Text = "SALDO $ " + vSaldo.ToString()

    End Sub
#End Region

    Private Sub Clientes_PAGOS_V2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
