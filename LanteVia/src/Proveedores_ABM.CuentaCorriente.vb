' Handles the supplier form's current-account menu actions: deleting a purchase, recording a
' partial payment against a purchase, printing a payment or debt receipt, opening the payment
' window, initializing the balance and linking a credit-note payment to a delivery note. Each
' action works on the current row of grilla_compras or grilla_ctacte, whose column 0 holds the id
' used in the SQL. Deletion, partial payment and initialization first require a successful
' Password_CONF dialog. Writes run on the shared CONN inside one OdbcTransaction that is committed
' before logging and rolled back on an exception, after which the affected grids and the balance
' are reloaded.
Imports System.Data.Odbc
Partial Public Class Proveedores_ABM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes the selected purchase, its detail lines and its DEUDA rows, takes the purchased
    ''' quantities back out of stock and writes one stock-history row per detail line, all in one
    ''' transaction.
    ''' </summary>
    Private Sub EliminarFacturaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EliminarFacturaToolStripMenuItem.Click


        Dim COMANDO As New OdbcCommand

        ' With no rows, CurrentRow would be Nothing and the Item reads below would fail.
        If grilla_compras.Rows.Count = 0 Then
            Exit Sub
        End If

        'confirmo
        Dim rta2 As MsgBoxResult
        Dim msg As String
        Dim CONFIRMO As Password_CONF
        Dim trans As OdbcTransaction

        ' Column 0 of grilla_compras is the compra_id; it is concatenated into every statement of
        ' this method as a quoted literal.
        Dim nro_factu As Double = grilla_compras.Item(0, grilla_compras.CurrentRow.Index).Value

        ' This text is only passed to CargoEventoLogQuery as the logged query; the statements
        ' actually run are built inside the transaction.
        msg = "DELETE FROM compras where compra_id = '" & nro_factu & "' AND ent_id =  " & vclass_login.ent_id & " "

        Dim accionLog As String = "Eliminacion de Compra a Proveedor"
        Dim DescripcionLog As String

        '///////// Codigo Agregado /////////
        If Existe_Pagos_Cta_Cte_Prov(nro_factu) Then
            ' The payment check runs before any prompt, so the user is never asked to confirm or
            ' authorize a deletion that will be refused.
            MsgBox("No se puede eliminar la factura, ya que existen pagos asociados", MsgBoxStyle.Critical, "ATENCION")
            Exit Sub
        End If

        '////////////////////////////////

        rta2 = MessageBox.Show("Esta seguro que desea eliminar la Compra Nro " & nro_factu.ToString & "? (Factura Nro: " & grilla_compras.Item(2, grilla_compras.CurrentRow.Index).Value.ToString & " )" & vbCrLf & vbCrLf & " -Al eliminar la compra se restablecera el stock" & vbCrLf & vbCrLf & " -Se eliminaran las deudas asociadas a esta compra" & vbCrLf & vbCrLf & " -NO se eliminaran los pagos vinculados a esta compra", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)

        ' Only Yes continues; the default button is No, so pressing Enter cancels.
        If rta2 = MsgBoxResult.Yes Then

            'CONFIRMO QUE PUEDA BORRAR

            CONFIRMO = New Password_CONF
            CONFIRMO.ShowDialog()

            ' The dialog is disposed on both paths, before the error message on failure and before
            ' the transaction on success.
            If Not CONFIRMO.ConfirmacionCorrecta Then
                CONFIRMO.Dispose()
                MessageBox.Show("La clave ingresada es incorrecta, Ud. no posee permisos", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            CONFIRMO.Dispose()



            '/////////////
            '/////////////
            COMANDO.Connection = CONN
            ' Every command below must carry this transaction, because CONN is shared by the whole
            ' form.
            trans = CONN.BeginTransaction
            Try

                COMANDO.Connection = CONN
                COMANDO.Transaction = trans

                '/////////////
                '/////////////
                Dim estring As String = "Eliminacion Compra: " + nro_factu.ToString

                ' The history row must be written before the stock UPDATE so both subselects see
                ' the stock before the deletion. Example: stock 50 and prod_cant 20 give stock_ant
                ' 50 and stock_nue 30; run after the UPDATE, they would record 30 and 10.
                COMANDO.CommandText = "INSERT INTO productos_hist (prod_id,forma_act,stock_ant, stock_nue,usuario,host, vps_id) SELECT prod_id, '" & estring & "', (select prod_stock_act from productos where prod_id=compras_det.prod_id), (select prod_stock_act from productos where prod_id=compras_det.prod_id)- prod_cant, '" & vclass_login.NombreUsuario & "','" & vclass_login.HostUsuario & "', '" & vclass_login.VPS_ID & "' from compras_det where compra_id='" & nro_factu & "' "
                COMANDO.ExecuteNonQuery()

                ' The WHERE limits the update to products in this purchase; for those, the
                ' correlated subquery supplies the quantity to subtract.
                COMANDO.CommandText = "UPDATE productos set prod_stock_act=prod_stock_act- (select prod_cant from compras_det c where c.prod_id= productos.prod_id  and compra_id='" & nro_factu & "' ) where prod_id in (select prod_id from compras_det where compra_id='" & nro_factu & "')  "
                COMANDO.ExecuteNonQuery()
                '/////////////

                COMANDO.CommandText = "DELETE FROM compras_det where compra_id = '" & nro_factu & "' "

                ' Detail lines are removed before the header row of the same purchase.
                COMANDO.ExecuteNonQuery()
                COMANDO.CommandText = "DELETE FROM compras where compra_id = '" & nro_factu & "' "

                COMANDO.ExecuteNonQuery()
                ' Only DEUDA rows are removed; PAGO rows for the purchase remain, as the
                ' confirmation message warns.
                COMANDO.CommandText = "DELETE FROM cuenta_corriente_prov where compra_id = '" & nro_factu & "' and operacion='DEUDA' "
                COMANDO.ExecuteNonQuery()

                ' An exception after Commit, in logging or refreshing, reaches the same Catch,
                ' where the Rollback attempt sits in its own Try.
                trans.Commit()

                '///////////// LOG
                DescripcionLog = "Eliminacion de Compra: " & nro_factu.ToString & " | Proveedor: " & traz.Text & " | Importe: " & grilla_compras.Item(3, grilla_compras.CurrentRow.Index).Value.ToString & "  | Factura: " & grilla_compras.Item(2, grilla_compras.CurrentRow.Index).Value.ToString
                ' The grid values are read after the commit but before the refresh, so they still
                ' describe the deleted purchase.
                CargoEventoLogQuery(accionLog, DescripcionLog, msg)

                '///////////// 
                '/////////////  

                ACTUALIZO_GRILLA_CUENTA_CORRIENTE()
                ACTUALIZO_GRILLA_HISTORICO_COMPRAS()
                ActualizoSaldo()

                MsgBox("La operación fue realizada correctamente", MsgBoxStyle.Information, vsistema_nombre)

            Catch ex As Exception
                MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
                Try
                    trans.Rollback()
                Catch
                End Try

            End Try


        End If
    End Sub
    ''' <summary>
    ''' Records a cash payment of up to the outstanding debt of the selected purchase as a PAGO row
    ''' with its _rem and _fp rows.
    ''' </summary>
    Private Sub PagoParcialDeFacturaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PagoParcialDeFacturaToolStripMenuItem.Click

        Dim COMANDO As New OdbcCommand
        COMANDO.Connection = CONN

        If tcod.Text = "" Then
            Exit Sub
        End If

        If grilla_compras.Rows.Count = 0 Then
            Exit Sub
        End If

        Dim MontoPago As Double
        Dim msg As String
        Dim strUsuario As String
        Dim nro_factu As Double = grilla_compras.Item(0, grilla_compras.CurrentRow.Index).Value
        Dim CONFIRMO As Password_CONF
        Dim Deuda As Double
        Dim NroFactura As String = grilla_compras.Item(2, grilla_compras.CurrentRow.Index).Value

        ' Column 6 holds the purchase's outstanding debt; zero or negative means nothing is left
        ' to pay.
        Deuda = grilla_compras.Item(6, grilla_compras.CurrentRow.Index).Value

        If Deuda <= 0 Then
            MessageBox.Show("No existe deuda sobre la factura seleccionada.", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim ff As New Proveedores_PAGO_PARCIAL
        ff.lfact.Text = "FACTURA Nº " & NroFactura
        ' The amount box starts at the full debt, so accepting it unchanged pays the purchase off.
        ff.tmonto.Text = Deuda.ToString
        ff.ShowDialog()
        MontoPago = ff.RetornoCantidad
        ff.Dispose()

        ' Valid amounts satisfy 0 < MontoPago <= Deuda; with Deuda 1000, 1000 passes while 0 and
        ' 1000.01 are rejected.
        If MontoPago <= 0 Then
            MessageBox.Show("El monto ingresado no es válido.", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If MontoPago > Deuda Then
            MessageBox.Show("El pago parcial no puede ser mayor al adeudado.", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        CONFIRMO = New Password_CONF
        CONFIRMO.ShowDialog()

        If Not CONFIRMO.ConfirmacionCorrecta Then
            CONFIRMO.Dispose()
            MessageBox.Show("La clave ingresada es incorrecta, Ud. no posee permisos", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' The authorizing user is stored in the autoriza column and in the log entry.
        strUsuario = CONFIRMO.RecuperoUsuario
        CONFIRMO.Dispose()

        Dim sSQL As String
        ' The three INSERTs share one transaction, so a failing one leaves no part of the payment.
        ' With the caja 'NO' literal, they record the payment only in the supplier account.
        Dim trans As OdbcTransaction = CONN.BeginTransaction()
        Try
            COMANDO.Transaction = trans
            ' ODBC placeholders are positional, so the Add calls must stay in the order monto,
            ' prov_id, compra_id, fecha, autoriza, negocio, ent_id.
            sSQL = " INSERT INTO cuenta_corriente_prov (operacion,monto,prov_id,compra_id,fecha,caja,autoriza, negocio, ent_id) VALUES ('PAGO',?,?,?,?, 'NO', ?,?,?) "
            COMANDO.CommandText = sSQL
            COMANDO.Parameters.Add(New OdbcParameter("monto", If(Convertir(MontoPago), "")))
            COMANDO.Parameters.Add(New OdbcParameter("prov_id", tcod.Text))
            COMANDO.Parameters.Add(New OdbcParameter("compra_id", CStr(nro_factu)))
            COMANDO.Parameters.Add(New OdbcParameter("fecha", Format(Now, "yyyy-MM-dd HH:mm:ss")))
            COMANDO.Parameters.Add(New OdbcParameter("autoriza", If(strUsuario, "")))
            COMANDO.Parameters.Add(New OdbcParameter("negocio", If(inicioCentral.sys_negocio, "")))
            COMANDO.Parameters.Add(New OdbcParameter("ent_id", If(vclass_login.ent_id, "")))
            COMANDO.ExecuteNonQuery()
            ' As in the total payment: the _rem row takes the amount off this purchase's debt
            ' (f_pagos_proveedor) and the _fp row off the supplier's balance (Proveedor_Pago).
            Dim ccid As Double = LIBRERIAS.LastInsertID(trans)
            ' Clearing is required because the next statements reuse the command and their
            ' placeholders are matched by position.
            COMANDO.Parameters.Clear()
            COMANDO.CommandText = " INSERT INTO cuenta_corriente_prov_rem (ccid, compra_id, importe_rem) VALUES (?, ?, ?) "
            COMANDO.Parameters.AddWithValue("@ccid", ccid)
            COMANDO.Parameters.AddWithValue("@compra_id", nro_factu)
            COMANDO.Parameters.AddWithValue("@importe_rem", Convertir(MontoPago))
            COMANDO.ExecuteNonQuery()
            COMANDO.Parameters.Clear()
            COMANDO.CommandText = " INSERT INTO cuenta_corriente_prov_fp (ccid, forma_pago, detalle, transaccion, importe) VALUES (?, 'EFECTIVO', '', '', ?) "
            COMANDO.Parameters.AddWithValue("@ccid", ccid)
            COMANDO.Parameters.AddWithValue("@importe", Convertir(MontoPago))
            COMANDO.ExecuteNonQuery()
            trans.Commit()

            '///////////// LOG
            msg = "Pago Parcial de Factura: " & NroFactura & ", $ " & MontoPago.ToString & "  |  Proveedor: " & traz.Text
            ' Logged with the authorizing user and only after the commit, so a failed payment
            ' leaves no log entry.
            CargoEventoLogQuery_c_Usuario("Cta Cte Proveedor - Alta de Pago Parcial", msg, "", strUsuario)
            '/////////////

            MessageBox.Show("El pago ha sido efectuado correctamente", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Information)

            ACTUALIZO_GRILLA_CUENTA_CORRIENTE()
            ACTUALIZO_GRILLA_HISTORICO_COMPRAS()
            ActualizoSaldo()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            Try
                trans.Rollback()
            Catch
            End Try
        End Try

    End Sub

    ''' <summary>
    ''' Prints a receipt for the selected ledger row: any operation starting with PAGO, including
    ''' PAGO NC, prints by row id, DEUDA prints by compra_id from column 4, anything else prints
    ''' nothing.
    ''' </summary>
    Private Sub ImprimirPagoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImprimirPagoToolStripMenuItem.Click

        If grilla_ctacte.Rows.Count = 0 Then
            Exit Sub
        End If

        If Strings.Left(grilla_ctacte.Item(2, grilla_ctacte.CurrentRow.Index).Value, 4) = "PAGO" Then
            ImprimoRecibo(grilla_ctacte.Item(0, grilla_ctacte.CurrentRow.Index).Value)
        End If
        If grilla_ctacte.Item(2, grilla_ctacte.CurrentRow.Index).Value = "DEUDA" Then
            ImprimoRecibo_DEUDA(grilla_ctacte.Item(4, grilla_ctacte.CurrentRow.Index).Value)
        End If

    End Sub
    ''' <summary>
    ''' Selects every ledger row with this compra_id, not only the DEUDA one, joined with company
    ''' config com_id 1 and the supplier, whose name is aliased as obs for the report.
    ''' </summary>
    Private Sub ImprimoRecibo_DEUDA(unCtaID As Double)

        Dim sSQLVentas As String = "select id, com_id, com_nombre, com_direccion, com_telefono, com_cuit, operacion, monto, c.prov_id, compra_id, fecha, caja, autoriza, prov_razsoc as obs from cuenta_corriente_prov c INNER JOIN conf_com cc ON 1 = cc.com_id  INNER JOIN proveedores pp ON pp.prov_id=c.prov_id    WHERE   compra_id= " & unCtaID & " "
        CrystalReport.AbroReporte_PROVEEDOR_VER_PAGO_PROVEEDOR_DEUDA(sSQLVentas)
        CrystalReport.Show()
        CrystalReport.Focus()

    End Sub
    ''' <summary>
    ''' Same query as the debt receipt but filtered to the single ledger row with this id.
    ''' </summary>
    Private Sub ImprimoRecibo(unCtaID As Double)

        Dim sSQLVentas As String = "select id, com_id, com_nombre, com_direccion, com_telefono, com_cuit, operacion, monto, c.prov_id, compra_id, fecha, caja, autoriza, prov_razsoc as obs from cuenta_corriente_prov c INNER JOIN conf_com cc ON 1 = cc.com_id   INNER JOIN proveedores pp ON pp.prov_id=c.prov_id     WHERE   id= " & unCtaID & " "

        'ACA LLAMO  al report _ FAC

        CrystalReport.AbroReporte_PROVEEDOR_VER_PAGO(sSQLVentas)

        CrystalReport.Show()
        CrystalReport.Focus()

    End Sub

    ''' <summary>
    ''' Opens the payment window for the current supplier; afterwards only the balance is refreshed,
    ''' not the grids.
    ''' </summary>
    Private Sub GenerarPagoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GenerarPagoToolStripMenuItem.Click
        If tcod.Text = "" Then
            Exit Sub
        End If
        PROVEEDOR_PAGOS_V2.CambioProveedor_VENTANA(tcod.Text, traz.Text)
        PROVEEDOR_PAGOS_V2.ShowDialog()
        ActualizoSaldo()
    End Sub

    Private Sub InicializarCuentaCorrienteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InicializarCuentaCorrienteToolStripMenuItem.Click

        INICIALIZO_CUENTA_CORRIENTE()

    End Sub
    ''' <summary>
    ''' Asks for an amount, a date and a delete-previous flag, then requires the password before
    ''' passing them with the authorizing user to INICIALIZO_SALDO.
    ''' </summary>
    Private Sub INICIALIZO_CUENTA_CORRIENTE()

        Dim msg As String
        Dim dato As Double

        Dim CONFIRMO As Password_CONF
        Dim strUsuario As String

        Dim Temp_fecha_old As Date
        Dim CheckDeleteAnt As Boolean = False

        If tcod.Text = "" Then
            Exit Sub
        End If
        Dim ff As Proveedores_PAGO_MAN_FECHA
        ff = New Proveedores_PAGO_MAN_FECHA
        ff.ShowDialog()
        dato = ff.RetornoCantidad
        ' The date and checkbox are read before Dispose, since the form's controls are released
        ' with it.
        Temp_fecha_old = ff.fecha1.Value
        CheckDeleteAnt = ff.cDeleteAnt.Checked
        ff.Dispose()

        CONFIRMO = New Password_CONF
        CONFIRMO.ShowDialog()

        If Not CONFIRMO.ConfirmacionCorrecta Then
            CONFIRMO.Dispose()
            MessageBox.Show("La clave ingresada es incorrecta, Ud. no posee permisos", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        strUsuario = CONFIRMO.RecuperoUsuario
        CONFIRMO.Dispose()

        Call Proveedores_Cta_Cte_MODULO.INICIALIZO_SALDO(dato, tcod.Text, 0, strUsuario, Temp_fecha_old, CheckDeleteAnt)

        '///////////// LOG
        msg = "Inicializacion de Cuenta de Prov, $ " & dato.ToString & "  |  Proveedor: " & traz.Text
        CargoEventoLogQuery_c_Usuario("Cta Cte Proveedor", msg, "", strUsuario)
        '///////////// 
        '/////////////   

        ACTUALIZO_GRILLA_CUENTA_CORRIENTE()
        ACTUALIZO_GRILLA_HISTORICO_COMPRAS()
        ActualizoSaldo()

    End Sub
    ''' <summary>
    ''' Links a PAGO NC ledger row to a delivery note chosen by the user by rewriting compra_id in
    ''' its cuenta_corriente_prov_rem rows.
    ''' </summary>
    Private Sub VincularNCARemitoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VincularNCARemitoToolStripMenuItem.Click
        Dim COMANDO As New OdbcCommand
        Dim trans As OdbcTransaction
        Dim sSQL As String
        Dim nFactura As Double

        If grilla_ctacte.Rows.Count = 0 Then
            Exit Sub
        End If

        Dim cual_fact As String = grilla_ctacte.Item(2, grilla_ctacte.CurrentRow.Index).Value

        nFactura = 0
        ' The first seven characters of the operation must be PAGO NC; other payments and debts
        ' are refused before any transaction starts.
        If Mid(cual_fact, 1, 7) <> "PAGO NC" Then
            MsgBox("Error, solo es posible vincular un PAGO A NOTA DE CREDITO", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        COMANDO.Connection = CONN
        ' The transaction is opened before the search dialog, so it stays open while the user
        ' chooses; a zero result rolls it back.
        trans = CONN.BeginTransaction
        Try
            COMANDO.Connection = CONN
            COMANDO.Transaction = trans

            nFactura = AGREGO_REMITO()

            If nFactura = 0 Then
                trans.Rollback()
                Exit Sub
            End If

            ' Every _rem row with the selected row's id as ccid is relinked, not just one.
            sSQL = "UPDATE cuenta_corriente_prov_rem SET compra_id =   '" & nFactura & "' " & " WHERE ccid = '" & grilla_ctacte.Item(0, grilla_ctacte.CurrentRow.Index).Value & "'  "

            COMANDO.CommandText = sSQL
            COMANDO.ExecuteNonQuery()

            trans.Commit()

            MsgBox("La operación fue realizada correctamente", MsgBoxStyle.Information, vsistema_nombre)

            ' Column 3 of grilla_ctacte supplies the amount shown in the log.
            Dim msg As String = "Vinculacion Prov de NC " & cual_fact & " $" & grilla_ctacte.Item(3, grilla_ctacte.CurrentRow.Index).Value.ToString & " a Remito " & nFactura.ToString

            CargoEventoLogQuery_c_Usuario("Vinculacion de NC", msg, sSQL, "")

            ACTUALIZO_GRILLA_CUENTA_CORRIENTE()
            ActualizoSaldo()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            Try
                trans.Rollback()
            Catch
            End Try

        End Try


    End Sub
    ''' <summary>
    ''' Shows BUSCAR_REMITO_PROV for the current supplier and returns the chosen delivery note
    ''' number, or 0 when none was chosen.
    ''' </summary>
    Private Function AGREGO_REMITO() As Double

        Dim Abro As BUSCAR_REMITO_PROV
        Dim nFact As Double
        Dim renglones As Integer
        Dim MontoFact As Double

        Dim strFechaRemito As String
        Dim strTipo As String

        nFact = 0

        strFechaRemito = ""
        strTipo = ""

        MontoFact = 0
        renglones = 0

        Abro = New BUSCAR_REMITO_PROV
        Abro.vClieID = tcod.Text

        Abro.ShowDialog()

        nFact = Abro.RetornoRemito
        strFechaRemito = Abro.RetornoFechaRemito
        strTipo = Abro.RetornoTipo

        MontoFact = Abro.RetornoDeuda


        Abro.Dispose()

        '///////////////
        If nFact = 0 Then
            ' Exit Function returns the Double default 0, which the caller treats as cancellation.
            Exit Function
        End If

        Return nFact

    End Function

End Class
