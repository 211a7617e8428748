' Lets staff look up a sale by number and change its state, carrier, seller and notes. It also
' shows the sale's history and current-account movements, invoices it and opens it for editing. A
' set of form-level variables is shared by every handler, with vVenta_id chief among them. A
' lookup sets them and the actions read them, so an action works only after a successful lookup. A
' value of 0 in vVenta_id makes each action refuse with a message. Saves that touch several tables
' run inside an ODBC transaction on the shared connection, followed by a history row and an event
' log entry.
Imports System.Data
Imports System.Data.Odbc
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class Ventas_GESTION
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts the screen back to a blank sale: labels return to their captions, and every cached
    ''' customer, amount and id field is emptied or zeroed. Setting Tab3.Parent to Nothing detaches
    ''' that page from the tab control. BuscoDetalleProductos runs after vVenta_id is already 0, so
    ''' it sees no selected sale. vEdicion is cleared and focus goes to the number box, ready for
    ''' the next lookup.
    ''' </summary>
    Private Sub Nuevo()
        lnro.Text = "Venta Nro: "
        lraz.Text = "Razon Social: "
        lfec.Text = "Fecha: "
        lfor.Text = "Forma Entrega: "
        lresp.Text = "Responsable: "
        lpag.Text = "Forma Pago: "
        ltot.Text = "Total $ "
        lclie_mail.Text = "Mail:"
        ltipo.Text = ""
        tnro.Text = ""
        lest.Text = ""
        lcaduca.Text = ""
        ldesc.Text = ""
        lsubtipo.Text = ""
        lCAE.Text = ""
        lCAE_vto.Text = ""
        tipobus.Text = "INT"
        Tab3.Parent = Nothing
        ltransport.Text = ""

        vClien_name = ""
        vClien_Direccion = ""
        vClien_CUIT = ""
        vClien_IVA = ""
        vObs = ""
        vFactura_Numero = ""

        vVenta_id = 0
        vCliente_id = 0
        vDescuento_porc = 0

        vNotaCreditoMonto = 0
        vFormaPago = ""
        vTotalVenta = 0
        vFormaEntrega = ""
        vDevStock = ""
        BuscoDetalleProductos()
        vEdicion = False
        tnro.Focus()
    End Sub

    Private Sub tbus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tnro.KeyPress
        ' Acts only on Enter (character 13); other keys are left to the text box.
        If e.KeyChar = Chr(13) Then
            If Not IsNumeric(tnro.Text) Then
                MsgBox("Debe ingresar unicamente un valor numerico.", MsgBoxStyle.Critical, vsistema_nombre)
                Exit Sub
            End If

            ' vVenta_id is set before the lookup and reset to 0 if the number is not found, so
            ' later actions cannot act on a number that does not exist.
            vVenta_id = tnro.Text
            ' The detail tab is selected first so the lookup results are shown on it.
            TabControl1.SelectedTab = Tab1

            If Not BuscoNroVenta(tnro.Text) Then
                vVenta_id = 0
                MsgBox("El numero de venta ingresado no existe. Ingrese un numero válido.", MsgBoxStyle.Critical, vsistema_nombre)
            End If
        End If
    End Sub

    Private Sub menuBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuBuscar.Click
        ' Unlike the Enter key path, a non-numeric entry here is ignored without a message.
        If Not IsNumeric(tnro.Text) Then Exit Sub
        vVenta_id = tnro.Text
        TabControl1.SelectedTab = Tab1
        If Not BuscoNroVenta(tnro.Text) Then
            vVenta_id = 0
            MsgBox("El numero de venta ingresado no existe. Ingrese un numero válido.", MsgBoxStyle.Critical, vsistema_nombre)
        End If
    End Sub

    ''' <summary>
    ''' Loads a sale chosen from another screen. The lookup result is not checked, so vVenta_id
    ''' keeps the given number even if no such sale is found.
    ''' </summary>
    Public Sub SeleccionoVentaRemotamente(ByVal unNumero As Double)
        vVenta_id = unNumero
        tnro.Text = unNumero

        Dim buscaNumero As Boolean
        buscaNumero = BuscoNroVenta(vVenta_id)
    End Sub

    Public Sub SeleccionoVentaRemotamente_ULTIMA()
        Dim unNumero As Double
        ' UltimaVenta returning 0 means there is no sale to show, and the current selection is
        ' left untouched.
        unNumero = UltimaVenta()

        If unNumero = 0 Then Exit Sub

        vVenta_id = unNumero
        tnro.Text = unNumero

        Dim buscaNumero As Boolean
        buscaNumero = BuscoNroVenta(vVenta_id)
    End Sub

    ''' <summary>
    ''' Asks for a save path on the desktop and returns "" when the user cancels. The suggested name
    ''' joins the customer name and sale id, and unTipo sets both extension and filter; for example
    ''' "pdf" gives the filter "Archivos de (*.pdf)|*.pdf".
    ''' </summary>
    Private Function RutaDeArhivo(ByVal unTipo As String) As String
        Dim saveFileDialog1 As New SaveFileDialog
        saveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        saveFileDialog1.Title = "Guardar Archivo " & unTipo
        saveFileDialog1.CheckFileExists = False
        saveFileDialog1.CheckPathExists = True
        saveFileDialog1.DefaultExt = unTipo
        saveFileDialog1.FileName = vClien_name & "_" & vVenta_id
        saveFileDialog1.Filter = "Archivos de (*." & unTipo & ")|*." & unTipo & ""
        saveFileDialog1.FilterIndex = 2
        saveFileDialog1.RestoreDirectory = True
        If saveFileDialog1.ShowDialog() = DialogResult.OK Then Return saveFileDialog1.FileName
        Return ""
    End Function

    Private Sub EnvioImprimirRemito()

        If vVenta_id = 0 Then
            MsgBox("No es posible imprimir el remito. " & vbCrLf & vbCrLf & "Seleccione una venta", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        ImpresionRemito(vVenta_id, "Imp", "", "")

    End Sub

    Private Sub Tab_TabIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.Selecting
        ' Grids are loaded only when a tab is being selected and a sale is chosen; index 1 loads
        ' history, index 2 loads current account, any other index loads nothing.
        If Not IsNumeric(vVenta_id) Or vVenta_id = 0 Then Exit Sub

        Select Case TabControl1.SelectedIndex
            Case 1 : ACTUALIZO_GRILLA_HISTORICO()
            Case 2 : ACTUALIZO_GRILLA_CTA_CTE()
        End Select
    End Sub

    Private Sub ACTUALIZO_GRILLA_HISTORICO()
        Try
            ' Limits the history to the logged-in user's entity and lists the newest entry first.
            ' The four aliases match the four widths set below by position.
            Dim sConsulta As String = "SELECT hst_id as RegNro,hst_fecha as Fecha,hst_user as Usuario,hst_accion as Accion FROM factura_hist WHERE fact_id = '" & vVenta_id & "' AND ent_id = " & vclass_login.ent_id & " order by hst_id desc"
            Dim dAdapter As New System.Data.Odbc.OdbcDataAdapter(sConsulta, CONN_STRING)
            Dim dTable As New DataTable
            dAdapter.Fill(dTable)

            ' Binding replaces the previous sale's rows. The width indexes assume the column order
            ' of the SELECT, so changing the query means changing these too.
            grilla_hst.DataSource = dTable
            grilla_hst.Columns(0).Width = 55
            grilla_hst.Columns(1).Width = 120
            grilla_hst.Columns(2).Width = 75
            grilla_hst.Columns(3).Width = 450

            lhist.Text = "Cantidad de Movimientos: " & grilla_hst.Rows.Count.ToString

        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub ACTUALIZO_GRILLA_CTA_CTE()
        Try
            ' The LEFT JOIN keeps account rows with no remito link. A row matches when either its
            ' own fact_id or its linked remito's fact_id equals the sale. For example, a DEUDA row
            ' shows monto, while a payment applied through cuenta_corriente_clie_rem shows
            ' importe_rem.
            Dim sConsulta As String = "select id, fecha, operacion, IF(operacion='DEUDA',monto,importe_rem) as Importe, caja, obs , autoriza from " &
                                      " cuenta_corriente cc LEFT JOIN cuenta_corriente_clie_rem cf ON cc.id=cf.ccid " &
                                      " where  cc.fact_id = '" & vVenta_id & "' OR cf.fact_id = '" & vVenta_id & "'  "
            Dim dAdapter As New System.Data.Odbc.OdbcDataAdapter(sConsulta, CONN_STRING)
            Dim dTable As New DataTable
            dAdapter.Fill(dTable)

            grilla_cta_cte.DataSource = dTable
            grilla_cta_cte.Columns(0).Width = 50
            grilla_cta_cte.Columns(1).Width = 120
            grilla_cta_cte.Columns(2).Width = 60
            grilla_cta_cte.Columns(3).Width = 80
            grilla_cta_cte.Columns(4).Width = 50
            grilla_cta_cte.Columns(5).Width = 250
            grilla_cta_cte.Columns(6).Width = 80

            lhist.Text = "Cantidad de Movimientos: " & grilla_cta_cte.Rows.Count.ToString

        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub bcalculo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bcalculo.Click
        CambioEstado()
    End Sub

    Private Sub CambioEstado()
        ' Checks run in order: a sale must be chosen, grouped invoices are refused, and only
        ' orders of type "PEDIDO (X)" may change state.
        If vVenta_id = 0 Then
            MsgBox("No se puede cambiar el estado " & vbCrLf & vbCrLf & "Seleccione una venta", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        If lest.Text = "Agrupado" Then
            MsgBox("No se puede cambiar el estado " & vbCrLf & vbCrLf & "Se trata de una Factura por Agrupamiento", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        If ltipo.Text <> "PEDIDO (X)" Then
            MsgBox("No se puede cambiar el estado " & vbCrLf & vbCrLf & "Solamente los PEDIDOS pueden tener un cambio de estado", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        Dim nvoStat As String

        ' The dialog is filled with the current state; RetornoEstado gives "" on cancel, in which
        ' case nothing is saved.
        Dim unObjeto As New Ventas_GESTION_EST
        unObjeto.LlenarCombos(vEstado)
        unObjeto.ShowDialog()
        nvoStat = unObjeto.RetornoEstado()
        If nvoStat <> "" Then
            ' vEstado is updated before the save. GuardoCambioEstado sets it back to lest.Text if
            ' the stock check or the save fails.
            vEstado = nvoStat
            GuardoCambioEstado(vEstado)
        End If

        unObjeto.Dispose()
        ' Runs whether or not a new state was chosen, so screen messages reflect the latest state.
        MuestroMensajesPantalla()
    End Sub

    Private Sub CambioTransportista()

        If vVenta_id = 0 Then
            MsgBox("No se puede cambiar el Transportista " & vbCrLf & vbCrLf & "Seleccione una venta", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        Dim nvoTransportista As String = ""

        ' RetornoTransportista gives "" when the user cancels, which skips the save.
        Dim unObjeto As New Ventas_GESTION_TRANSP
        unObjeto.LlenarCombos(vTransportista)
        unObjeto.ShowDialog()
        nvoTransportista = unObjeto.RetornoTransportista()
        If nvoTransportista <> "" Then
            ' The old carrier is passed before vTransportista is overwritten so the history text
            ' records the change. GuardoCambioTransportista returns nothing, so vTransportista
            ' takes the new value after the call whatever the outcome.
            GuardoCambioTransportista(nvoTransportista, vTransportista)
            vTransportista = nvoTransportista
        End If

        unObjeto.Dispose()

    End Sub

    Private Sub GuardoCambioTransportista(ByVal unNuevoTransportista As String, ByVal unViejoTransportista As String)
        Dim Comm As New OdbcCommand
        Dim Resultado As Double
        Comm.Connection = CONN
        Dim trans As OdbcTransaction
        ' The carrier update and its history row share one transaction so both are saved or
        ' neither.
        trans = CONN.BeginTransaction()

        Try
            Comm.Connection = CONN
            Comm.Transaction = trans

            ' ODBC binds "?" placeholders by position, not by name, so the Add calls must stay in
            ' the order of the placeholders.
            Comm.CommandText = "UPDATE factura_cliente set clie_transport = ? where fact_id=?"
            Comm.Parameters.Add(New OdbcParameter("@clie_transport", unNuevoTransportista))
            Comm.Parameters.Add(New OdbcParameter("@fact_id", CStr(vVenta_id)))
            Comm.ExecuteNonQuery()
            ' Clearing is needed because the same command is reused for the next statement.
            Comm.Parameters.Clear()

            Dim sAccionHist As String
            ' The text takes the form "Cambio de Transportista de X a Y" and is stored as the
            ' history action.
            sAccionHist = "Cambio de Transportista de " & unViejoTransportista & " a " & unNuevoTransportista
            Comm.CommandText = "INSERT INTO factura_hist (fact_id, hst_user, hst_accion, ent_id)  VALUES(?, ?, ?, ?)"
            Comm.Parameters.Add(New OdbcParameter("@fact_id", CStr(vVenta_id)))
            Comm.Parameters.Add(New OdbcParameter("@hst_user", vclass_login.NombreUsuario))
            Comm.Parameters.Add(New OdbcParameter("@hst_accion", sAccionHist))
            Comm.Parameters.Add(New OdbcParameter("@ent_id", vclass_login.ent_id))
            Comm.ExecuteNonQuery()
            Comm.Parameters.Clear()

            trans.Commit()

            ' The label and the event log are updated only after the commit succeeds.
            ltransport.Text = unNuevoTransportista
            CargoEventoLog("Cambio de Transportista", "Venta Nro:" & vVenta_id.ToString & " | Anterior: " & unViejoTransportista & " Nuevo: " & unNuevoTransportista)
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            Try
                ' A failed rollback is swallowed so the error message above stays the only report.
                trans.Rollback()
            Catch
            End Try
        End Try

    End Sub

    Private Sub GuardoCambioEstado(ByVal unNuevoEstado As String)
        Dim Comm As New OdbcCommand
        Dim Resultado As Double
        Comm.Connection = CONN

        Dim unEstadoDevoluSTK As String
        ' The returned-stock flag is read before any change. When it is "SI", the items must be
        ' taken from stock again, so a stock check runs first. If the check fails, vEstado is
        ' restored from the label and nothing is written.
        unEstadoDevoluSTK = Recupero_FACTURA_HUBO_DEVOL_STOCK_CAMBIO_ESTADO(vVenta_id)

        'ANALIZAMOS SI TIENE STOCK NECESARIO
        If unEstadoDevoluSTK = "SI" Then
            If ControloStock_fn() = False Then
                vEstado = lest.Text
                MsgBox("No Dispone de Stock Suficiente", MsgBoxStyle.Critical, "ATENCION")
                Exit Sub
            End If
        End If

        Dim trans As OdbcTransaction
        trans = CONN.BeginTransaction()

        Try
            Comm.Connection = CONN
            Comm.Transaction = trans

            ' Re-read inside the transaction; this later value decides whether Reintegro_Stock
            ' runs after the commit.
            unEstadoDevoluSTK = Recupero_FACTURA_HUBO_DEVOL_STOCK_CAMBIO_ESTADO(vVenta_id, trans)

            ' Besides the new state, the flag devol_stock is reset to 'NO' in the same statement.
            Comm.CommandText = "UPDATE factura set fact_estado = ?, devol_stock='NO' where fact_id=?"
            Comm.Parameters.Add(New OdbcParameter("@fact_estado", unNuevoEstado))
            Comm.Parameters.Add(New OdbcParameter("@fact_id", CStr(vVenta_id)))
            Comm.ExecuteNonQuery()
            Comm.Parameters.Clear()

            Dim sAccionHist As String
            sAccionHist = "Cambio de Estado a " & unNuevoEstado
            Comm.CommandText = "INSERT INTO factura_hist (fact_id, hst_user, hst_accion, ent_id)  VALUES(?, ?, ?, ?)"
            Comm.Parameters.Add(New OdbcParameter("@fact_id", CStr(vVenta_id)))
            Comm.Parameters.Add(New OdbcParameter("@hst_user", vclass_login.NombreUsuario))
            Comm.Parameters.Add(New OdbcParameter("@hst_accion", sAccionHist))
            Comm.Parameters.Add(New OdbcParameter("@ent_id", vclass_login.ent_id))
            Comm.ExecuteNonQuery()
            Comm.Parameters.Clear()

            trans.Commit()
            ' The label changes only after the commit. It is the value the Catch below copies back
            ' into vEstado.
            lest.Text = unNuevoEstado

            Dim clas_vnt As VENTAS_Class
            ' Moving into the state held in inicioCentral.ven_est_dev triggers Devolucion_Stock on
            ' a freshly loaded copy of the sale. This and Reintegro_Stock run after the commit,
            ' outside the transaction. If they throw, the state change stays saved, the label
            ' already shows the new state, and the rollback attempt fails silently.
            If unNuevoEstado = inicioCentral.ven_est_dev Then
                clas_vnt = New VENTAS_Class
                clas_vnt.buscarUnaVenta(vVenta_id)
                clas_vnt.Devolucion_Stock("Cambio de Estado")
            End If

            'Actualizamos el Stock en caso de corresponder
            If unEstadoDevoluSTK = "SI" Then
                clas_vnt = New VENTAS_Class
                clas_vnt.buscarUnaVenta(vVenta_id)
                clas_vnt.Reintegro_Stock()
            End If


            CargoEventoLog("Cambio de Estado", "Venta Nro:" & vVenta_id.ToString & " | Estado: " & unNuevoEstado)
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            vEstado = lest.Text
            Try
                trans.Rollback()
            Catch
            End Try
        End Try

    End Sub

    Private Sub bObservaciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bobservaciones.Click
        CambioObservaciones()
    End Sub

    ''' <summary>
    ''' Opens the notes dialog with the cached notes and the operation text for this sale. The
    ''' dialog's GuardoObservacion value becomes the new cached vObs.
    ''' </summary>
    Private Sub CambioObservaciones()

        If vVenta_id = 0 Then
            MsgBox("No se puede agregar una observacion. " & vbCrLf & vbCrLf & "Seleccione una venta", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        Dim unObjeto As New Ventas_GESTION_OBS
        unObjeto.unaVenta_id = vVenta_id
        unObjeto.tobs.Text = vObs
        unObjeto.toperacion.Text = Recupero_Operacion_TP(vVenta_id)
        unObjeto.ShowDialog()
        unObjeto.Dispose()
        vObs = unObjeto.GuardoObservacion()

    End Sub

    Private Sub FACTURAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bFACTURAR.Click
        Facturar_VENTA()
    End Sub

    Private Sub Facturar_VENTA()
        Dim vPuntoVenta As String = ""
        Dim vPuntoVentaRemito As Double = 0
        Dim vPaginaAImprimir As String

        If vVenta_id = 0 Then
            MsgBox("No se puede FACTURAR " & vbCrLf & vbCrLf & "Seleccione una venta", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        ' Guards refuse a budget, a sale that already has a credit note (both the upper-case and
        ' mixed-case subtype spellings are checked), and a remito already invoiced by grouping.
        If ltipo.Text = "PRESUPUESTO" Then
            MsgBox("No se puede enviar a impresora la factura " & vbCrLf & vbCrLf & "No se puede facturar un PRESUPUESTO", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        If lsubtipo.Text = "NOTA CREDITO A" Or lsubtipo.Text = "NOTA CREDITO B" Or
           lsubtipo.Text = "Nota de Credito B" Or lsubtipo.Text = "Nota de Credito A" Or lsubtipo.Text = "Nota de Credito R" Or
           lsubtipo.Text = "NOTA CREDITO C" Or lsubtipo.Text = "NOTA CREDITO R" Then
            MsgBox("La venta actual ya posee una " & lsubtipo.Text & " generada.", MsgBoxStyle.Exclamation, vsistema_nombre)
            Exit Sub
        End If

        If ltipo.Text = "FACTURADO" Then
            MsgBox("Este Remito NO puede ser Facturado" & vbCrLf & vbCrLf & "Este remito ya fue facturado mediante el proceso de agrupacion de remitos", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        ' Now is only the default passed to the dialog; the date the user picks there replaces it.
        vFecha = Now

        Dim vTipo_Factura_Seleccionado As String

        ' The dialog receives the sale type, date, item count, customer, sale and current invoice
        ' number. If it is cancelled, it is disposed and nothing else happens.
        Dim unObjeto As New Ventas_GESTION_FAC(ltipo.Text, vFecha, grilla.RowCount, vCliente_id, vVenta_id, vFactura_Numero)
        unObjeto.ShowDialog()
        If unObjeto.Cancelado Then
            unObjeto.Dispose()
            Exit Sub
        Else
            vFecha = unObjeto.Fecha_Factura_Seleccionado
            vPaginaAImprimir = unObjeto.Pagina_to_Print
            vTipo_Factura_Seleccionado = unObjeto.Tipo_de_Factura_Seleccionado
            vPuntoVenta = unObjeto.Punto_Venta_Selected
            vPuntoVentaRemito = unObjeto.Remito_o_Factura_Vinculante
        End If
        unObjeto.Dispose()

        ' For types FACTURA A, B or C, a sale above inicioCentral.vIMPORTE_MAXIMO_AFIP is refused
        ' when the customer has no CUIT.
        If vClien_CUIT = "" And vTotalVenta > inicioCentral.vIMPORTE_MAXIMO_AFIP And (vTipo_Factura_Seleccionado = "FACTURA A" Or vTipo_Factura_Seleccionado = "FACTURA B" Or vTipo_Factura_Seleccionado = "FACTURA C") Then
            MsgBox("Facturas superiores a $43010 deben tener un cliente con CUIT o DNI", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        ' A non-zero result from TIENE_FISCAL_NUMERO means the sale already has a fiscal invoice,
        ' so another A, B or C invoice is refused. Other types pass.
        If Not TIENE_FISCAL_NUMERO(vVenta_id) = 0 And (vTipo_Factura_Seleccionado = "FACTURA A" Or vTipo_Factura_Seleccionado = "FACTURA B" Or vTipo_Factura_Seleccionado = "FACTURA C") Then
            MsgBox("El remito actual ya fue facturado.", MsgBoxStyle.Exclamation, vsistema_nombre)
            Exit Sub
        End If

        ' The sale is loaded fresh from the database so GENERACION_DE_FACTURA works on stored
        ' values, together with the item grid and the dialog's choices.
        Dim unVENTAS_Cls As New VENTAS_Class
        unVENTAS_Cls.buscarUnaVenta(vVenta_id)

        Call GENERACION_DE_FACTURA(vTipo_Factura_Seleccionado,
                                   unVENTAS_Cls,
                                   grilla,
                                   vFecha,
                                   vPaginaAImprimir,
                                   vPuntoVenta,
                                   vPuntoVentaRemito)

        Call MUESTRO_VALORES_FACTURACION(unVENTAS_Cls.factura_numero)

    End Sub

    ''' <summary>
    ''' Reloads the sale by vVenta_id, not by the argument, so it shows whatever
    ''' GENERACION_DE_FACTURA stored. The invoice number, date and CAE fields are refreshed only
    ''' when a fiscal number exists. The sale type label is always refreshed.
    ''' </summary>
    Private Sub MUESTRO_VALORES_FACTURACION(vNumVenta As Double)
        Dim unVENTAS_Cls As New VENTAS_Class
        unVENTAS_Cls.buscarUnaVenta(vVenta_id)

        If Not unVENTAS_Cls.factura_numero_fiscal = 0 Then
            lnro.Text = "Venta Nro: " & vVenta_id.ToString & "  |  Factura Nro: " & unVENTAS_Cls.factura_numero_fiscal.ToString
            lfac.Text = "Fecha Facturacion: " & unVENTAS_Cls.factura_fecha_fiscal.ToString
            vCAE = unVENTAS_Cls.CAE_venta
            vCAE_vto = unVENTAS_Cls.CAE_venta_venc
            vFactura_Numero = unVENTAS_Cls.factura_numero_fiscal
        End If

        ltipo.Text = unVENTAS_Cls.venta_tipo

        Call MuestroMensajesPantalla()
    End Sub

    Private Sub EDITAR_VENTA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEditarVenta.Click
        If vVenta_id = 0 Then
            MsgBox("No es posible Editar ya que no ha seleccionado ningun Pedido / Presupuesto " & vbCrLf & vbCrLf & "Seleccione una venta", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        ' Editing is refused for A and B invoices, for orders not in state "Inicial", for credit
        ' notes, and for remitos with current-account payments. Each check exits with its own
        ' message.
        If ltipo.Text = "FACTURA A" Then
            MsgBox("No es posible editar una venta facturada" & vbCrLf & vbCrLf & "No se puede Editar una FACTURA A", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        If ltipo.Text = "FACTURA B" Then
            MsgBox("No es posible editar una venta facturada" & vbCrLf & vbCrLf & "No se puede Editar una FACTURA B", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        If ltipo.Text = "PEDIDO (X)" And vEstado <> "Inicial" Then
            MsgBox("No es posible editar el Pedido Seleccionado" & vbCrLf & vbCrLf & "Solo puede ser editado un remito con estado Inicial", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        If lsubtipo.Text = "NOTA CREDITO A" Or lsubtipo.Text = "NOTA CREDITO B" Or lsubtipo.Text = "NOTA CREDITO C" Or lsubtipo.Text = "NOTA CREDITO R" Then
            MsgBox("ATENCION, No es posible modificar una NC Imputada a la Cta Cte ", MsgBoxStyle.Exclamation, vsistema_nombre)
            Exit Sub
        End If

        If Validacion_Edicion_Remito_por_Cuenta_Corriente(vVenta_id) > 0 Then
            MsgBox("ATENCION, elimine todos los pagos de cuenta corriente para poder editar el remito. ", MsgBoxStyle.Exclamation, vsistema_nombre)
            Exit Sub
        End If

        ' The shared default instance of VENTAS_ABM is shown, then loaded with this sale. Here the
        ' fifth argument is True and the stored remito date is passed.
        VENTAS_ABM.Show()
        VENTAS_ABM.Cargar_Items_Venta(vVenta_id, vCliente_id, vFormaEntrega, ltipo.Text, True, vFormaPago, vFecPresup, vFecha_Remito, vTALONARIO)

    End Sub

    Private Sub MenuEnviarVenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEnviarVenta.Click
        If vVenta_id = 0 Then
            MsgBox("No es posible Editar ya que no ha seleccionado ningun Pedido / Presupuesto " & vbCrLf & vbCrLf & "Seleccione una venta", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        ' Same loading as editing, but with no guards except a chosen sale, False as the fifth
        ' argument and Now as the remito date.
        VENTAS_ABM.Show()
        VENTAS_ABM.Cargar_Items_Venta(vVenta_id, vCliente_id, vFormaEntrega, ltipo.Text, False, vFormaPago, vFecPresup, Now, vTALONARIO)
        VENTAS_ABM.Focus()
    End Sub

    Private Sub menuUltima_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuUltima.Click
        ' Fetches the last number for the search type in tipobus (Nuevo sets it to "INT") and
        ' looks it up only if the result is numeric.
        tnro.Text = Recupero_VENTA_ULTIMO_NUMERO(tipobus.Text)

        If IsNumeric(tnro.Text) Then BuscoNroVenta(tnro.Text)
    End Sub

    Private Sub bCambiarVendedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bCambiarVendedor.Click
        CambiarVendedor()
    End Sub

    Private Sub CambiarVendedor()
        If vVenta_id = 0 Then
            MsgBox("No se puede cambiar el vendedor " & vbCrLf & vbCrLf & "Seleccione una venta", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        Dim nvoVendedor As String

        ' RetornoVendedor gives "" on cancel. Otherwise vVendedor is updated before
        ' GuardoCambioVendedor runs, and no step here restores it.
        Dim unObjeto As New Ventas_GESTION_VEND
        unObjeto.LlenarCombos(vVendedor)
        unObjeto.ShowDialog()
        nvoVendedor = unObjeto.RetornoVendedor()
        If nvoVendedor <> "" Then
            vVendedor = nvoVendedor
            GuardoCambioVendedor(vVendedor)
        End If

        unObjeto.Dispose()

    End Sub

End Class
