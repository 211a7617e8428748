' Records a payment to a supplier and splits it across that supplier's pending delivery notes. A
' supplier must be chosen first. The user then adds payment forms, third-party cheques and cash,
' and lists the delivery notes being paid. The private totals fields cache the grid sums, and
' Calculo_Total_Pagos joins them into timpTot. On save, AcomodoMontoRemito spreads timpTot over
' the notes. One ODBC transaction then writes a header row, the note and payment-form detail rows
' keyed by the header's new ID, and links the chosen cheques to it.
Imports System.Data.Odbc
Public Class PROVEEDOR_PAGOS_V2
    ''' <summary>
    ''' Zero means no supplier is selected; every add action checks this and stops.
    ''' </summary>
    Private vProvID As Double = 0
    ''' <summary>
    ''' IDs of the cheques picked for this payment, as returned by CHEQUES_ABM; the cheque query and
    ''' the save's UPDATE both use them through vChequeSQLlist.
    ''' </summary>
    Dim vListaCheques As New List(Of Double)
    ''' <summary>
    ''' Comma-separated form of vListaCheques, rebuilt by GeneroListChequesForSQL before each cheque
    ''' query and reused unchanged by the save.
    ''' </summary>
    Dim vChequeSQLlist As String = ""
    ''' <summary>
    ''' Cached sums kept in step with their grids: cheque amounts (grilla column 5), payment forms
    ''' (grilla_fpago column 3), note debt (grilla_remitos column 3) and note payments
    ''' (grilla_remitos column 4).
    ''' </summary>
    Dim vImporteCheques As Double = 0
    Dim vImporteFormasPago As Double = 0
    Dim vImporteRemitos As Double = 0
    Dim vImporteRemitosPagar As Double = 0
    ''' <summary>
    ''' Public so a caller can set it before NUEVO runs, which copies it into ccaja; that text is
    ''' saved as the header's caja value.
    ''' </summary>
    Public vCaja As String = "NO"
    Public vClienteDESC As String = ""

    Private Sub PROVEEDOR_PAGOS_V2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub bBotonNuevo_Click(sender As System.Object, e As System.EventArgs) Handles bBotonNuevo.Click
        NUEVO()
    End Sub
    ''' <summary>
    ''' Resets the form to an empty payment: clears all three grids, zeroes every cached total and
    ''' the cheque list, and re-enables saving, which a successful save turns off.
    ''' </summary>
    Public Sub NUEVO()
        lsaldofavor.Text = ""
        grilla_fpago.Rows.Clear()
        grilla.DataSource = Nothing
        grilla_remitos.Rows.Clear()
        timpEfe.Text = "0"
        timpTot.Text = "0"
        tclie.Text = ""
        lsaldo.Text = ""
        tobs.Text = ""
        vProvID = 0
        vImporteCheques = 0
        vImporteFormasPago = 0
        vImporteRemitos = 0
        vImporteRemitosPagar = 0
        vClienteDESC = ""
        menuGuardar.Enabled = True
        vListaCheques.Clear()
        vChequeSQLlist = ""
        lClieID.Text = ""
        ccaja.Text = vCaja
    End Sub
    '------------------------------------------------------------------FORMAS DE PAGO------------------------
    Private Sub ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem1.Click
        AgregoFormaPago()
    End Sub
    Private Sub bAgregoFormaPago_Click(sender As System.Object, e As System.EventArgs) Handles bAgregoFormaPago.Click
        AgregoFormaPago()
    End Sub
    ''' <summary>
    ''' Opens the payment-form dialog and reads only the properties that belong to the type the user
    ''' picked. An unknown type or a zero amount, for instance after closing the dialog without
    ''' entering anything, leaves vimporte at 0, and nothing is added.
    ''' </summary>
    Private Sub AgregoFormaPago()
        If vProvID = 0 Then
            MsgBox("Seleccione un Proveedor", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        Dim vfila As Integer = 0
        Dim vform_pago As String = ""
        Dim vimporte As Double = 0
        Dim vdetalle As String = ""
        Dim vtransaccion As String = ""

        Dim objcliecar2 As New PROVEEDOR_PAGOS_V2_det
        objcliecar2.ShowDialog()
        vform_pago = objcliecar2.FormaPago
        Select Case vform_pago
            Case "EFECTIVO"
                vimporte = objcliecar2.EfectivoImporte
            Case "TARJETAS"
                vimporte = objcliecar2.TarjetaImporte
                vdetalle = objcliecar2.TarjetaTarjeta
                vtransaccion = objcliecar2.TarjetaPostnet
            Case "OTRAS FORMAS DE PAGO"
                vimporte = objcliecar2.OtrosImporte
                vdetalle = objcliecar2.OtrosDetalle
            Case "TRANSFERENCIA BANCARIA"
                vimporte = objcliecar2.TransferenciasImporte
                vdetalle = objcliecar2.TransferenciasBanco
                vtransaccion = objcliecar2.TransferenciasTransaccion
            Case "RETENCIONES"
                vimporte = objcliecar2.RetencionesImporte
                vdetalle = objcliecar2.RetencionesTipo
                vtransaccion = objcliecar2.RetencionesDetalle
        End Select
        objcliecar2.Dispose()
        If vimporte = 0 Then Exit Sub
        ' Grid columns are 0 type, 1 detail, 2 transaction, 3 amount; the save reads them back by
        ' these positions.
        grilla_fpago.Rows.Add(1)
        vfila = grilla_fpago.RowCount - 1
        grilla_fpago.Font = New Font("Arial ", 9, FontStyle.Regular)
        grilla_fpago.Item(0, vfila).Value = vform_pago
        grilla_fpago.Item(1, vfila).Value = vdetalle
        grilla_fpago.Item(2, vfila).Value = vtransaccion
        grilla_fpago.Item(3, vfila).Value = vimporte.ToString
        grilla_fpago.FirstDisplayedScrollingRowIndex = grilla_fpago.RowCount - 1
        'SUMA DE GRILLA DE FORMAS DE PAGO
        vImporteFormasPago = SumoColumna(3, grilla_fpago)
        lTotalFormasPago.Text = "TOTAL $ " & vImporteFormasPago.ToString
        Calculo_Total_Pagos()
    End Sub
    '------------------------------------------------------------------CHEQUES--------------------------------
    Private Sub bAgregoCheque_Click(sender As System.Object, e As System.EventArgs) Handles bAgregoCheque.Click
        If vProvID = 0 Then
            MsgBox("Seleccione un Proveedor", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        ' Configures the shared CHEQUES_ABM dialog for third-party cheques before showing it;
        ' whatever RecuperoNumeroCheque returns afterwards is added to the list.
        CHEQUES_ABM.vLlamadoPor = "CTACTE"
        CHEQUES_ABM.vTipoX = "P"
        CHEQUES_ABM.ctipo.Text = "Tercero"
        CHEQUES_ABM.ShowDialog()
        vListaCheques.Add(CHEQUES_ABM.RecuperoNumeroCheque)
        CHEQUES_ABM.Dispose()
        Actualizo_Grilla_Cheques()
    End Sub
    ''' <summary>
    ''' Requeries all chosen cheques at once with an IN list and binds the result to grilla. It
    ''' hides the ID, destination and bank-ID columns, and takes the cheque total from the Importe
    ''' column (index 5). Any database error is shown in a message box, and the previous totals stay
    ''' as they were.
    ''' </summary>
    Public Sub Actualizo_Grilla_Cheques()
        Try
            GeneroListChequesForSQL()
            Dim SqlCheques As String = "SELECT cheque_id as ID, cheque_nro as Numero , fecha_emi FechaEmi, fecha_cob as FechaCob, cheque_dest as Dest, cheque_imp as Importe, banco_id, " & _
                                      "b.descrip as Banco, cheque_dest as Firmante FROM cheques c INNER JOIN bancos b ON c.banco_id=b.id " & _
                                       "WHERE cheque_id in (" & vChequeSQLlist & ")  "

            Dim adaptercheques As New System.Data.Odbc.OdbcDataAdapter(SqlCheques, class_ConexionODBC.CONN_STRING)
            Dim datasetcheques As New DataTable

            adaptercheques.Fill(datasetcheques)
            grilla.DataSource = datasetcheques
            grilla.Font = New Font("Arial ", 7, FontStyle.Regular)
            grilla.DefaultCellStyle.Font = New Font("Arial", 7)

            grilla.Columns(0).Width = 20
            grilla.Columns(0).Visible = False
            grilla.Columns(1).Width = 80
            grilla.Columns(2).Width = 100
            grilla.Columns(3).Width = 100
            grilla.Columns(4).Width = 50
            grilla.Columns(4).Visible = False
            grilla.Columns(5).Width = 80
            grilla.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            grilla.Columns(6).Width = 20
            grilla.Columns(6).Visible = False
            grilla.Columns(7).Width = 120
            grilla.Columns(8).Width = 100

            vImporteCheques = SumoColumna(5, grilla)
            Calculo_Total_Pagos()
        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & ControlChars.CrLf & ex.Message)
        End Try
    End Sub
    Private Sub GeneroListChequesForSQL()
        vChequeSQLlist = ""
        ' Each stored Double is converted to Integer here, so the IN list holds whole numbers,
        ' e.g. {12, 15} gives "12, 15".
        For Each vNumeroCheque As Integer In vListaCheques
            If vChequeSQLlist = "" Then
                vChequeSQLlist = vNumeroCheque.ToString
            Else
                vChequeSQLlist = vChequeSQLlist & ", " & vNumeroCheque.ToString
            End If
        Next
    End Sub
    '------------------------------------------------------------------REMITOS--------------------------------
    Private Sub bAgregoRemito_Click(sender As System.Object, e As System.EventArgs) Handles bAgregoRemito.Click
        AgregoRemito()
    End Sub
    ''' <summary>
    ''' Adds one delivery note chosen in BUSCAR_REMITO_PROV, filtered by the current supplier. A
    ''' returned number of 0 means nothing was chosen. A note already in the grid is refused, so its
    ''' debt is never counted twice.
    ''' </summary>
    Private Sub AgregoRemito()
        If vProvID = 0 Then
            MsgBox("Seleccione un Proveedor", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        Dim vrv As Double = 0
        Dim vFecha As String = ""
        Dim vTipo As String = ""
        Dim vImporte As Double = 0
        Dim objbus As New BUSCAR_REMITO_PROV
        Dim vfila As Integer = 0

        objbus.vClieID = vProvID
        objbus.ShowDialog()
        vrv = objbus.RetornoRemito
        vFecha = objbus.RetornoFechaRemito()
        vTipo = objbus.RetornoTipo
        vImporte = objbus.RetornoDeuda
        objbus.Dispose()
        If vrv = 0 Then Exit Sub


        If ExisteRemitoEnGrilla(grilla_remitos, vrv) Then
            MsgBox("El Remito que intenta ingresar ya se encuentra en la grilla", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        ' Columns are 0 note number, 1 date, 2 type, 3 outstanding debt and 4 amount to pay.
        ' Column 4 starts at "0", and the user edits it or AcomodoMontoRemito fills it.
        grilla_remitos.Rows.Add(1)
        vfila = grilla_remitos.RowCount - 1
        grilla_remitos.Font = New Font("Arial ", 9, FontStyle.Regular)
        grilla_remitos.Item(0, vfila).Value = vrv
        grilla_remitos.Item(1, vfila).Value = vFecha
        grilla_remitos.Item(2, vfila).Value = vTipo
        grilla_remitos.Item(3, vfila).Value = vImporte.ToString
        grilla_remitos.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla_remitos.Item(4, vfila).Value = "0"
        grilla_remitos.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        grilla_remitos.FirstDisplayedScrollingRowIndex = grilla_remitos.RowCount - 1
        'suma de grila : 3 =importe
        vImporteRemitos = SumoColumna(3, grilla_remitos)
        lTotalRemitoDeuda.Text = "Total Deuda $" & vImporteRemitos.ToString
        'suma de grila : 4 =pago remito
        vImporteRemitosPagar = SumoColumna(4, grilla_remitos)
        lTotalRemitoPagar.Text = "Total a Pagar $" & vImporteRemitosPagar.ToString
    End Sub
    '------------------------------------------------------------------PROVEEDOR--------------------------------
    Private Sub bcliente_Click(sender As System.Object, e As System.EventArgs) Handles bProveedor.Click
        ' Only the delivery-note grid is checked. Once any note is listed, the supplier stays
        ' fixed, so every note belongs to the supplier saved in the header.
        If grilla_remitos.Rows.Count <> 0 Then
            MsgBox("No puede cambiar un proveedor cuando ya tiene asignados pagos / remitos", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        CambioProveedor()
    End Sub
    ''' <summary>
    ''' A dialog result of 0 keeps the current supplier. Otherwise the balance is payments minus
    ''' debt, rounded to sys_cant_dec decimals; e.g. payments 500 and debt 800 show "SALDO $ -300".
    ''' </summary>
    Private Sub CambioProveedor()
        'obtengo el proveedor
        Dim objbusprov As New Proveedores_BUS
        objbusprov.ShowDialog()
        Dim vNuevoProvID As Double = objbusprov.RetornoProveedorID
        Dim vNuevoProvDESC As String = objbusprov.RetornoProveedorDESC
        If vNuevoProvID = 0 Then Exit Sub
        vProvID = vNuevoProvID
        vClienteDESC = vNuevoProvDESC
        tclie.Text = vClienteDESC
        lClieID.Text = "Cliente #" & vProvID.ToString
        'obtengo el saldo
        Dim vSaldo As Double = Math.Round(Proveedor_Pago(vProvID) - Proveedor_Deuda(vProvID), inicioCentral.sys_cant_dec)
        lsaldo.Text = "SALDO $ " & vSaldo.ToString
    End Sub
    ''' <summary>
    ''' Entry point for other forms: it clears everything with NUEVO and then loads the given
    ''' supplier and balance without showing the search dialog.
    ''' </summary>
    Public Sub CambioProveedor_VENTANA(ByVal unProvID As Double, unProvDesc As String)
        NUEVO()

        'obtengo el proveedor
        vProvID = unProvID
        vClienteDESC = unProvDesc
        tclie.Text = vClienteDESC
        lClieID.Text = "Cliente #" & vProvID.ToString
        'obtengo el saldo
        Dim vSaldo As Double = Math.Round(Proveedor_Pago(vProvID) - Proveedor_Deuda(vProvID), inicioCentral.sys_cant_dec)
        lsaldo.Text = "SALDO $ " & vSaldo.ToString

    End Sub
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub VerEstadoDeCuentaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles VerEstadoDeCuentaToolStripMenuItem.Click
        AgregoRemito()
    End Sub
    Private Sub EliminarRemitoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EliminarRemitoToolStripMenuItem.Click
        ' The totals are recomputed after removal. With an empty grid SumoColumna gives 0, so the
        ' cached totals drop to zero either way.
        If grilla_remitos.RowCount > 0 Then
            grilla_remitos.Rows.Remove(grilla_remitos.CurrentRow)
        Else
            lTotalRemitoDeuda.Text = "TOTAL $ 0"
        End If
        'suma de grila : 3 =importe
        vImporteRemitos = SumoColumna(3, grilla_remitos)
        'suma de grila : 4 =pago remito
        vImporteRemitosPagar = SumoColumna(4, grilla_remitos)
        Calculo_Total_Pagos()
    End Sub
    ''' <summary>
    ''' Adds one column over all rows, letting VB convert each cell's text to a number, and rounds
    ''' to sys_cant_dec. For example, "100" and "50" give 150. With no rows the function ends
    ''' without Return and yields the Double default 0.
    ''' </summary>
    Private Function SumoColumna(ByVal unaCol As Integer, unaGrilla As DataGridView) As Double
        If unaGrilla.RowCount <> 0 Then
            Dim vTotPagos As Double
            For Each unaFilas As DataGridViewRow In unaGrilla.Rows
                vTotPagos = vTotPagos + unaFilas.Cells(unaCol).Value
            Next
            Return Math.Round(vTotPagos, inicioCentral.sys_cant_dec)
        End If
    End Function
    '--------------------------------------------------------------timpEfe
    Private Sub timpEfe_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles timpEfe.KeyPress
        ' The typed decimal point is replaced by a comma before it reaches the cash box.
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If

    End Sub
    Private Sub timpEfe_TextChanged(sender As Object, e As System.EventArgs) Handles timpEfe.TextChanged
        Calculo_Total_Pagos()
    End Sub
    ''' <summary>
    ''' Non-numeric cash is reset to "0". That assignment raises TextChanged and re-enters this
    ''' method once, and the second pass then finds a number. The total adds the cheque and
    ''' payment-form sums to the cash text, which VB converts to a number; e.g. 100 + 50 + "25"
    ''' shows 175.
    ''' </summary>
    Private Sub Calculo_Total_Pagos()
        If Not IsNumeric(timpEfe.Text) Then timpEfe.Text = "0"
        lTotalRemitoPagar.Text = "Total a Pagar $" & vImporteRemitosPagar.ToString
        lTotalRemitoDeuda.Text = "Total Deuda $" & vImporteRemitos.ToString
        timpTot.Text = vImporteCheques + vImporteFormasPago + timpEfe.Text
    End Sub
    ''' <summary>
    ''' Every row is scanned even after a match; the result is True if any note number in column 0
    ''' equals unValor.
    ''' </summary>
    Private Function ExisteRemitoEnGrilla(ByVal unaGrilla As DataGridView, ByVal unValor As Double) As Boolean
        ExisteRemitoEnGrilla = False
        If unaGrilla.RowCount <> 0 Then
            For Each unaFilas As DataGridViewRow In unaGrilla.Rows
                If unValor = unaFilas.Cells(0).Value Then
                    ExisteRemitoEnGrilla = True
                End If
            Next
        End If
    End Function

    Private Sub ToolStripMenuItem2_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem2.Click
        If grilla_fpago.RowCount > 0 Then
            grilla_fpago.Rows.Remove(grilla_fpago.CurrentRow)
        End If
        vImporteFormasPago = SumoColumna(3, grilla_fpago)
        Calculo_Total_Pagos()
    End Sub
    ''' <summary>
    ''' Caps a typed payment at the note's debt, e.g. 120 against a debt of 100 becomes 100. That
    ''' write raises this event again, and the second pass passes the check. On Error Resume Next
    ''' keeps conversion errors from stopping the handler.
    ''' </summary>
    Private Sub grilla_remitos_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla_remitos.CellValueChanged
        On Error Resume Next
        If grilla_remitos.CurrentCell.ColumnIndex = 4 Then 'pago
            If CDbl(grilla_remitos.Item(4, grilla_remitos.CurrentRow.Index).Value) > CDbl(grilla_remitos.Item(3, grilla_remitos.CurrentRow.Index).Value) Then
                grilla_remitos.Item(4, grilla_remitos.CurrentRow.Index).Value = grilla_remitos.Item(3, grilla_remitos.CurrentRow.Index).Value
            End If
            vImporteRemitosPagar = SumoColumna(4, grilla_remitos).ToString
            lTotalRemitoPagar.Text = "Total a Pagar $" & vImporteRemitosPagar.ToString
        End If
    End Sub

    '----------------------------------------------------------------------GUARDAR-------------------------
    Private Sub menuGuardar_Click(sender As System.Object, e As System.EventArgs) Handles menuGuardar.Click
        Dim sSQL As String = ""
        Dim cmd As New OdbcCommand
        Dim trans_ As OdbcTransaction
        Dim detID As Double
        detID = 0
        ' Refuses to save when the combined total is zero.
        If timpTot.Text = 0 Then
            MsgBox("ERROR, no ha ingresado ningun pago. El monto total en pagos debe ser mayor a cero", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        ' Runs before the confirmation, so column 4 is overwritten with the automatic split even
        ' if the user then answers No.
        AcomodoMontoRemito()
        Dim vconsulta As New MsgBoxResult
        vconsulta = MessageBox.Show("Esta seguro de guardar el pago al proveedor?" & Chr(13) & "Guardar pago de Proveedor", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
        If vconsulta = MsgBoxResult.No Then
            Exit Sub
        End If
        cmd.Connection = class_ConexionODBC.CONN
        ' All inserts and the cheque update share this transaction on the shared connection, so a
        ' failure at any step rolls back the header as well.
        trans_ = class_ConexionODBC.CONN.BeginTransaction
        'guardo cabecera
        Try
            cmd.Connection = class_ConexionODBC.CONN
            cmd.Transaction = trans_
            ' The header row is the payment itself; its monto is the full total, including any
            ' amount above the notes' debt.
            sSQL = " INSERT INTO cuenta_corriente_prov (operacion,monto,prov_id,compra_id,fecha, obs, caja,autoriza, ent_id, negocio) " & _
                " VALUES ('PAGO', ?,'" & vProvID & "',0,'" & Format(Now, "yyyy-MM-dd HH:mm:ss") & _
                "', ?, ?, ?, ?, ?) "

            cmd.CommandText = sSQL
            cmd.Parameters.Add(New OdbcParameter("monto", CStr(Convertir(timpTot.Text))))
            cmd.Parameters.Add(New OdbcParameter("obs", tobs.Text))
            cmd.Parameters.Add(New OdbcParameter("caja", ccaja.Text))
            cmd.Parameters.Add(New OdbcParameter("autoriza", CStr(vclass_login.NombreUsuario)))
            cmd.Parameters.Add(New OdbcParameter("ent_id", CStr(vclass_login.ent_id)))
            cmd.Parameters.Add(New OdbcParameter("negocio", CStr(inicioCentral.sys_negocio)))
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            ' The header's generated ID becomes ccid in every detail row and ctacte_id in the
            ' cheques, so it must be read inside the same transaction before the details are
            ' written.
            detID = LastInsertID(trans_)
            'remito
            For Each unaFilas As DataGridViewRow In grilla_remitos.Rows
                ' Notes whose payment is zero get no detail row.
                If grilla_remitos.Item(4, unaFilas.Index).Value <> "0" Then 'si el importe es distinto de cero
                    sSQL = " INSERT INTO cuenta_corriente_prov_rem (ccid, compra_id, importe_rem) " & _
                         " VALUES ('" & detID & "', ?, ?) "

                    cmd.CommandText = sSQL
                    cmd.Parameters.Add(New OdbcParameter("compra_id", CStr(unaFilas.Cells(0).Value)))
                    cmd.Parameters.Add(New OdbcParameter("importe_rem", CStr(Convertir(unaFilas.Cells(4).Value))))
                    cmd.ExecuteNonQuery()
                    cmd.Parameters.Clear()
                End If
            Next

            For Each unaFilas2 As DataGridViewRow In grilla_fpago.Rows
                sSQL = " INSERT INTO cuenta_corriente_prov_fp (ccid, forma_pago, detalle, transaccion, importe) " & _
                           " VALUES ('" & detID & "', ?, ?, ?, ?) "
                cmd.CommandText = sSQL
                cmd.Parameters.Add(New OdbcParameter("forma_pago", CStr(unaFilas2.Cells(0).Value)))
                cmd.Parameters.Add(New OdbcParameter("detalle", CStr(unaFilas2.Cells(1).Value)))
                cmd.Parameters.Add(New OdbcParameter("transaccion", CStr(unaFilas2.Cells(2).Value)))
                cmd.Parameters.Add(New OdbcParameter("importe", CStr(Convertir(unaFilas2.Cells(3).Value))))
                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()
            Next
            'efectivo
            If timpEfe.Text > 0 Then
                sSQL = " INSERT INTO cuenta_corriente_prov_fp (ccid, forma_pago, detalle, transaccion, importe) " & _
                   " VALUES ('" & detID & "','EFECTIVO','','', ?) "
                cmd.CommandText = sSQL
                cmd.Parameters.Add(New OdbcParameter("importe", CStr(Convertir(timpEfe.Text))))
                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()
            End If
            'cheques
            If vImporteCheques > 0 Then
                sSQL = " INSERT INTO cuenta_corriente_prov_fp (ccid, forma_pago, detalle, transaccion, importe) " & _
                   " VALUES ('" & detID & "','CHEQUES','','','" & Convertir(vImporteCheques) & "') "
                cmd.CommandText = sSQL
                cmd.ExecuteNonQuery()
            End If

            'actualizo cheques con el numero de pago
            If grilla.RowCount <> 0 Then
                sSQL = " UPDATE cheques set ctacte_id= '" & detID & "' WHERE cheque_id in ( " & vChequeSQLlist & " )"
                cmd.CommandText = sSQL
                cmd.ExecuteNonQuery()
            End If
            trans_.Commit()
            ' Saving is disabled after commit so the same payment cannot be written twice; NUEVO
            ' re-enables it.
            menuGuardar.Enabled = False
            MsgBox("Los datos del pago han sido guardados correctamente", MsgBoxStyle.Information, vsistema_nombre)
            If cimp.Checked = True Then
                ImprimoRecibo(detID)
            End If
        Catch ex As Exception
            Dim dbError As String
            dbError = "Se produjo el siguiente error: " + vbNewLine + vbNewLine + ex.Message
            MsgBox(dbError, MsgBoxStyle.Critical, "ATENCION")
            ' The rollback is wrapped on its own so that a failing rollback does not hide the
            ' original error already shown.
            Try
                trans_.Rollback()
            Catch
            End Try
        End Try
    End Sub
    ''' <summary>
    ''' Builds the receipt query for one header ID, joined to company data (com_id 1) and the
    ''' supplier. The supplier's name is passed in the obs column, and the query goes to the shared
    ''' CrystalReport form.
    ''' </summary>
    Private Sub ImprimoRecibo(ByVal unCtaID As Double)
        Dim vComando As String = "select id, com_id, com_nombre, com_direccion, com_telefono, com_cuit, operacion, monto, c.prov_id, compra_id, fecha, caja, autoriza, prov_razsoc as obs from cuenta_corriente_prov c " & _
                                       "INNER JOIN conf_com cc ON 1 = cc.com_id   INNER JOIN proveedores pp ON pp.prov_id=c.prov_id " & _
                                       "    WHERE   id= " & unCtaID & " "
        CrystalReport.AbroReporte_PROVEEDOR_VER_PAGO(vComando)
        CrystalReport.Show()
        CrystalReport.Focus()
    End Sub

    ''' <summary>
    ''' Applies only while a cell under the "Pago" header is being edited. A dot or comma is entered
    ''' as a comma, and every other key except digits and Backspace is discarded.
    ''' </summary>
    Sub ValidarPunto(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If grilla_remitos.Columns(grilla_remitos.CurrentCellAddress.X).HeaderText = "Pago" Then
            If e.KeyChar = "." Or e.KeyChar = "," Then
                e.KeyChar = ","
            Else
                If Not (Char.IsNumber(e.KeyChar)) And e.KeyChar <> ChrW(Keys.Back) Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub
    Private Sub grilla_remitos_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles grilla_remitos.EditingControlShowing

        ' The grid reuses its editing control, so the handler is removed before it is added again
        ' to keep exactly one attached.
        RemoveHandler e.Control.KeyPress, AddressOf ValidarPunto
        AddHandler e.Control.KeyPress, AddressOf ValidarPunto
    End Sub
    ''' <summary>
    ''' Spreads timpTot over the notes in grid order, each note taking its full debt while money
    ''' lasts. For example, a total of 150 against debts 100, 80 and 40 pays 100, then 50, then 0.
    ''' Money left after all notes is shown as a credit, e.g. 200 against debts of 180 gives "Saldo
    ''' a Favor $20".
    ''' </summary>
    Private Sub AcomodoMontoRemito()
        Dim vPago As Double = timpTot.Text
        For i = 0 To grilla_remitos.Rows.Count - 1
            Dim vImporte = grilla_remitos.Item(3, i).Value
            If vImporte > vPago Then
                If vPago = 0 Then
                    grilla_remitos.Item(4, i).Value = 0
                Else
                    grilla_remitos.Item(4, i).Value = vPago
                    vPago = 0
                End If

            ElseIf vImporte <= vPago Then
                grilla_remitos.Item(4, i).Value = grilla_remitos.Item(3, i).Value
                ' The remainder is rounded to 2 decimals after each note so that floating-point
                ' residue does not leave a tiny amount for the next note.
                vPago = Math.Round(vPago - grilla_remitos.Item(3, i).Value, 2)

            End If
        Next
        If timpTot.Text > vImporteRemitos Then
            lsaldofavor.Text = "Saldo a Favor $" & (Math.Round(timpTot.Text - vImporteRemitos, 2)).ToString
        Else
            lsaldofavor.Text = ""
        End If

        vImporteRemitosPagar = SumoColumna(4, grilla_remitos)
        Calculo_Total_Pagos()
    End Sub

    ''' <summary>
    ''' Lets the user preview the automatic split before saving; the save runs the same allocation
    ''' again.
    ''' </summary>
    Private Sub bvalidarPago_Click(sender As System.Object, e As System.EventArgs) Handles bvalidarPago.Click
        AcomodoMontoRemito()
    End Sub
End Class
