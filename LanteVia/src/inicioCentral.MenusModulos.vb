' Exports enabled products from a database view to a separator-delimited text file, and wires the
' main form's menu items to the other modules' forms. The export runs one query through ODBC into
' a DataTable, then hands the table to DataTable2CSV, which writes a header line and one line per
' row. Menu handlers open forms either modally with ShowDialog, often followed by Dispose, or
' modelessly with Show and Focus. Cash and product-depot options first check shared login and
' register state and stop with a message when it is not met. A tray balloon method warns that a
' certificate is about to expire.
Imports System.IO
Imports System.Text

Partial Public Class inicioCentral
    Inherits System.Windows.Forms.Form

    '---- VERIFICACION DE ACTIVIDAD DE CAJA- PARA USAR DESDE COBRANZA-FC --------

    Public Sub exportToexcel_LISTA_PRECIOS(ByVal unNombreFile As String)
        ' The column aliases become the header line of the exported file, and the alias Codigo
        ' must stay exactly as written because DataTable2CSV matches that name to prefix the
        ' product code.
        Dim l_sql As String = ""
        ' Only rows with prod_habilitado equal to 'SI' are exported, so disabled products never
        ' appear in the file.
        l_sql = " SELECT  prod_id as Codigo, prod_descrip as Descripcion, prod_stock_act as Stock ,prod_precos as Costo, prod_pre1 as Precio1, prod_pre2 as Precio2, prod_pre3 as Precio3, prod_pre4 as Precio4, iva,rubro, prov_razsoc as Proveedor, marca, mon_descrip as Moneda  from view_productos where prod_habilitado='SI' "

        ' traer datos antes
        Dim qu1 As New Odbc.OdbcDataAdapter(l_sql, class_ConexionODBC.CONN_STRING)

        ' traer datos aca
        Dim dt As New DataTable
        ' Fill opens and closes its own connection from the connection string; if the query fails,
        ' the exception reaches the caller before any file is created.
        qu1.Fill(dt)

        ' Uses the two-argument overload, so the file is always semicolon separated when called
        ' from here.
        DataTable2CSV(dt, unNombreFile)
    End Sub

    ''' <summary>
    ''' Convenience overload that fixes the separator to a semicolon and delegates to the
    ''' three-argument version.
    ''' </summary>
    Public Sub DataTable2CSV(ByVal table As DataTable, ByVal filename As String)
        'defaults
        Call DataTable2CSV(table, filename, ";")
    End Sub


    ''' <summary>
    ''' Writes the column names as the first line, then each row in table order with values in
    ''' column order; an empty table still produces a file containing just the header line.
    ''' </summary>
    Public Sub DataTable2CSV(ByVal table As DataTable, ByVal filename As String, ByVal sepChar As String)
        Dim writer As StreamWriter = Nothing
        Try
            ' This StreamWriter constructor replaces any existing file at that path and writes
            ' UTF-8 text.
            writer = New StreamWriter(filename)

            ' first write a line with the columns name
            Dim sep As String = ""
            ' The separator starts empty and becomes sepChar after the first item, so it appears
            ' only between items: columns A, B, C give "A;B;C" with no trailing separator.
            Dim builder As New StringBuilder
            For Each col As DataColumn In table.Columns
                builder.Append(sep).Append(col.ColumnName)
                sep = sepChar
            Next
            writer.WriteLine(builder.ToString())

            ' then write all the rows
            For Each row As DataRow In table.Rows
                ' Reset for every row so each line starts without a leading separator.
                sep = ""
                ' A new builder per row keeps values from the previous line out of this one.
                builder = New StringBuilder

                For Each col As DataColumn In table.Columns

                    'PATCH : PARA FORZAR EL CODIGO DE BARRA CON 7 DIGITOS
                    If col.ColumnName = "Codigo" Then
                        ' Only the column named exactly Codigo gets an apostrophe in front of its
                        ' value; every other column is appended unchanged.
                        builder.Append(sep).Append("'" + row(col.ColumnName))
                    Else
                        ' Append(Object) writes the value's string form, and a database null
                        ' becomes an empty field.
                        builder.Append(sep).Append(row(col.ColumnName))
                    End If
                    sep = sepChar
                Next
                writer.WriteLine(builder.ToString())
            Next
        Finally
            ' Runs even if a write throws, so the file handle is released and buffered lines are
            ' flushed; the exception still propagates.
            If writer IsNot Nothing Then writer.Close()
        End Try
    End Sub
    Private Sub menuEntidades_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuEntidades.Click
        ENTIDADES_ABM.ShowDialog()
    End Sub
    Private Sub menuDeposito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuDeposito.Click
        DEPOSITOS_VPS_ABM.ShowDialog()
    End Sub
    Private Sub menuConfiguracionVPS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuConfiguracionVPS.Click
        ' The logged-in entity's id and description are copied into the form before it is shown,
        ' so the dialog opens on the current entity.
        Dim l_ent_id As Double = vclass_login.ent_id
        Dim l_ent_descrip As String = vclass_login.ent_descrip
        ' CInt rounds the Double id to the nearest integer, with halves going to the even value.
        ENTIDAD_VPS.vENT_ID = CInt(l_ent_id)
        ENTIDAD_VPS.lentidad.Text = l_ent_descrip
        ENTIDAD_VPS.ShowDialog()
        ' Disposing the default instance means the next menu click gets a fresh form, not one with
        ' stale fields.
        ENTIDAD_VPS.Dispose()
    End Sub

    Private Sub AltaDeMovimientoDeCajaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AltaDeMovimientoDeCajaToolStripMenuItem.Click
        ' Blocks the movement only when both conditions hold: with caja_estado "CERRADA" and
        ' sys_control_caja "SI" it stops; with sys_control_caja "NO" it proceeds even with the
        ' register closed.
        If caja_estado = "CERRADA" And sys_control_caja <> "NO" Then
            MsgBox("No se puede procesar el movimiento de caja, inicie caja para continuar." & vbCrLf & vbCrLf & _
                   "La caja no fue abierta." & vbCrLf & vbCrLf & _
                   "Por directivas del administrador, se debe iniciar la caja, puede configurarlo desde el menu de Configuracion de Sistema" & vbCrLf & vbCrLf & _
                   "Para abrir la caja haga click sobre el menu Gestion / Apertura de Caja", MsgBoxStyle.Critical, vsistema_nombre)

            ' Leaves before any form is created, so nothing needs disposing.
            Exit Sub
        End If
        ' A new instance per click, disposed once the modal dialog closes.
        Dim frm As New Ventas_MOVIM_CAJA
        frm.ShowDialog()
        frm.Dispose()
    End Sub
    Private Sub AlgaDeGastosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlgaDeGastosToolStripMenuItem.Click
        ' Same register gate as the cash-movement option, applied to expense entry.
        If caja_estado = "CERRADA" And sys_control_caja <> "NO" Then
            MsgBox("No se puede procesar el movimiento de caja, inicie caja para continuar." & vbCrLf & vbCrLf & _
                   "La caja no fue abierta." & vbCrLf & vbCrLf & _
                   "Por directivas del administrador, se debe iniciar la caja, puede configurarlo desde el menu de Configuracion de Sistema" & vbCrLf & vbCrLf & _
                   "Para abrir la caja haga click sobre el menu Gestion / Apertura de Caja", MsgBoxStyle.Critical, vsistema_nombre)

            Exit Sub
        End If
        ' Modal on the default instance; Dispose afterwards makes the next click rebuild the form.
        GASTOS_ABM.ShowDialog()
        GASTOS_ABM.Dispose()
    End Sub
    Private Sub EntregaDToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EntregaDToolStripMenuItem.Click
        ' A VPS_ID of zero means the entity has no virtual product depot, so deliveries are
        ' refused and the entity id and name are shown in the message.
        If vclass_login.VPS_ID = 0 Then
            MsgBox("ATENCION: La Entidad seleccionada NO tiene configurado ningun Deposito Virtual de Productos (VPS). Entidad ID: " & vclass_login.ent_id & " | " & vclass_login.ent_descrip & vbCrLf & vbCrLf & _
                   "Comuniquese con el Administrador del Sistema", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        ENTREGAS_V2.ShowDialog()
        ENTREGAS_V2.Dispose()
    End Sub
    Private Sub VerEstructuraToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerEstructuraToolStripMenuItem.Click
        ' The report is loaded before the viewer is shown, so the window opens with the
        ' entity-depot data already bound.
        CrystalReport.AbroReporte_ENTIDADES_VPS()
        CrystalReport.Show()
        CrystalReport.Focus()
    End Sub
    Private Sub GestionDeEntregasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GestionDeEntregasToolStripMenuItem.Click
        ' Modeless, so the main form stays usable; Focus brings an already open instance to the
        ' front instead of opening a second one.
        ENTREGAS_GESTION.Show()
        ENTREGAS_GESTION.Focus()
    End Sub
    Private Sub menuPagosCtaCte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuPagosCtaCte.Click
        ' NUEVO runs on the same default instance just before it is shown, so the dialog starts
        ' from a new-payment state.
        Clientes_PAGOS_V2.NUEVO()
        Clientes_PAGOS_V2.ShowDialog()
        Clientes_PAGOS_V2.Dispose()
    End Sub

    Private Sub menuMODULO_PRODUCTOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuMODULO_PRODUCTOS.Click
        ' Shown modelessly with no Dispose, so later clicks reuse the same instance and its state.
        CONSULTADOR_PRECIOS.Show()
    End Sub
    Private Sub ConfiguracionesPlataformaWEBToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfiguracionesPlataformaWEBToolStripMenuItem.Click
        Configuracion_WEB.ShowDialog()
    End Sub
    Private Sub BusquedaGeneralDeProductosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BusquedaGeneralDeProductosToolStripMenuItem.Click
        Productos_BUS_ENTIDADES.Show()
    End Sub
    Private Sub AtributosDeProductosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ATRIBUTOS_DE_PRODUCTOS.ShowDialog()
    End Sub
    Private Sub ImportacionSimpleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubProductoImportar.Click
        ' Simple import requires a configured depot, same check as deliveries.
        If vclass_login.VPS_ID = 0 Then
            MsgBox("ATENCION: La Entidad seleccionada NO tiene configurado ningun Deposito Virtual de Productos (VPS). Entidad ID: " & vclass_login.ent_id & " | " & vclass_login.ent_descrip & vbCrLf & vbCrLf & _
                   "Comuniquese con el Administrador del Sistema", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        Productos_IMPORT.Show()
    End Sub
    Private Sub ImportacionCompletaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImportProductosComplete.Click
        ' Complete import uses the same depot requirement before opening.
        If vclass_login.VPS_ID = 0 Then
            MsgBox("ATENCION: La Entidad seleccionada NO tiene configurado ningun Deposito Virtual de Productos (VPS). Entidad ID: " & vclass_login.ent_id & " | " & vclass_login.ent_descrip & vbCrLf & vbCrLf & _
                   "Comuniquese con el Administrador del Sistema", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        Productos_IMPORT_COMPLETE.Show()
    End Sub
    Private Sub ImportarAtributosDeProductosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportarAtributosDeProductosToolStripMenuItem.Click
        ' Modal, then disposed so each import starts from a fresh form.
        Productos_IMPORT_ATRIBUTOS.ShowDialog()
        Productos_IMPORT_ATRIBUTOS.Dispose()
    End Sub
    Private Sub TipoDeProductosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TipoDeProductosToolStripMenuItem.Click
        TIPO_MERCADERIA_ABM.ShowDialog()
    End Sub
    Private Sub menuImportarProductosParcial_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImportarProductosParcial.Click
        ' Partial import follows the same modal-then-dispose pattern.
        Productos_IMPORT_PARCIAL.ShowDialog()
        Productos_IMPORT_PARCIAL.Dispose()
    End Sub
    Private Sub menuExportarProductos_ML_WEB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportarProductos_ML_WEB.Click
        ' The e-commerce export form is shown modelessly and not disposed, so it keeps its state
        ' between openings.
        Productos_EXPORT_E_COMMERCE.Show()
    End Sub

    Private Sub InformesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformesToolStripMenuItem.Click
    End Sub
    Private Sub menuRecetas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuRecetas.Click
        OPTICA_LIST.Show()
    End Sub
    Private Sub menuGestionCajas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGestionCajas.Click
        ' Register management is modal and disposed, so register lists reload on the next opening.
        CAJAS_GESTION_ABM.ShowDialog()
        CAJAS_GESTION_ABM.Dispose()
    End Sub
    Private Sub AltaDeEmpleadosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AltaDeEmpleadosToolStripMenuItem.Click
        ' Employee records open modelessly alongside the main form; repeated clicks only refocus
        ' the same window.
        RRHH_Legajos.Show()
        RRHH_Legajos.Focus()
    End Sub
    Private Sub BuscarEmpleadosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuscarEmpleadosToolStripMenuItem.Click
        RRHH_BUS.Show()
        RRHH_BUS.Focus()
    End Sub

    Private Sub CargaDePagosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CargaDePagosToolStripMenuItem.Click
        ' Payroll payment entry is modal so the user finishes or cancels before returning to the
        ' menu.
        RRHH_PAGOS.ShowDialog()
        RRHH_PAGOS.Dispose()
    End Sub
    Private Sub InformePagosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformePagosToolStripMenuItem.Click
        RRHH_REPORTE.Show()
        RRHH_REPORTE.Focus()
    End Sub
    Private Sub InformeDeEntregasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformeDeEntregasToolStripMenuItem.Click
        ENTREGAS_LIST.Show()
        ENTREGAS_LIST.Focus()
    End Sub

    Private Sub RestoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuResto.Click
        ' The restaurant module is modeless and reused across clicks.
        RESTO_ABM.Show()
        RESTO_ABM.Focus()
    End Sub

    Private Sub ConfiguracionDeMesasPedidosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuConfigMesas.Click
        ' Table configuration is modal and disposed so changes are reloaded the next time it
        ' opens.
        MESAS_ABM.ShowDialog()
        MESAS_ABM.Dispose()
    End Sub

    Private Sub InformeDeEntregasPorTransportistaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformeDeEntregasPorTransportistaToolStripMenuItem.Click
        ' The carrier delivery report runs as a modal dialog and is discarded afterwards.
        INFORME_TRANSPORTISTAS_ENTREGAS.ShowDialog()
        INFORME_TRANSPORTISTAS_ENTREGAS.Dispose()
    End Sub

    Private Sub SeguimientoDeProductosPorCambioDePreciosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeguimientoDeProductosPorCambioDePreciosToolStripMenuItem.Click
        ' The price-change tracking report stays open beside the main form and is refocused on
        ' repeat clicks.
        Productos_Informe_Movim_Precios.Show()
        Productos_Informe_Movim_Precios.Focus()
    End Sub
    Private Sub InformeDeHistoricoDeCuentasCorrientesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformeDeHistoricoDeCuentasCorrientesToolStripMenuItem.Click
        PROVEEDORES_SALDO_PERIODO.Show()
        PROVEEDORES_SALDO_PERIODO.Focus()
    End Sub
    Private Sub malquilerMercaderia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ALQUILER_V2.Show()
        ALQUILER_V2.Focus()
    End Sub
    Private Sub subMenu_Alquileres_Productos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles subMenu_Alquileres_Productos.Click
        Productos_ALQ_BUS_OBJ.Show()
        Productos_ALQ_BUS_OBJ.Focus()
    End Sub
    Private Sub subMenu_Alquileres_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles subMenu_Alquileres.Click
        ' Opens the same rental form instance as the other rental handler, so both share one
        ' window.
        ALQUILER_V2.Show()
        ALQUILER_V2.Focus()
    End Sub
    Private Sub SubMenu_Alquileres_Listado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubMenu_Alquileres_Listado.Click
        ALQUILER_LIST.Show()
        ALQUILER_LIST.Focus()
    End Sub
    Private Sub GestionDeAlquileresToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GestionDeAlquileresToolStripMenuItem.Click
        ALQUILER_GESTION.Show()
        ALQUILER_GESTION.Focus()
    End Sub
    Private Sub GestionDeServicioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GestionDeServicioToolStripMenuItem.Click
        ' Services open modelessly with Show followed by Focus, like the other list and management
        ' screens.
        SERVICIOS_ABM.Show()
        SERVICIOS_ABM.Focus()
    End Sub
    Private Sub ListadoDeServiciosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadoDeServiciosToolStripMenuItem.Click
        SERVICIOS_LIST.Show()
        SERVICIOS_LIST.Focus()
    End Sub

    Public Sub Notificacion_VencimientoCertificado(ByVal unaFecha As Date)
        ' Warning icons are set for both the tray icon and the balloon so the notice stands out.
        NotifyCentral.Icon = System.Drawing.SystemIcons.Warning
        NotifyCentral.BalloonTipTitle = "Vencimiento de Certificado Digital"
        ' The date is rendered with ToString, so its format follows the current culture settings.
        NotifyCentral.BalloonTipText = "ATENCION!!!!" & vbCrLf & vbCrLf & "Su Certificado esta proximo a vencer. Fecha de Caducidad:  " & unaFecha.ToString()
        NotifyCentral.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Warning
        ' The tray icon must be visible, or ShowBalloonTip displays nothing.
        NotifyCentral.Visible = True
        ' Asks for a ten-second balloon; the operating system may shorten or lengthen how long it
        ' actually stays.
        NotifyCentral.ShowBalloonTip(10000)
    End Sub
End Class
