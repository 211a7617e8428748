' Prints or exports delivery notes with Crystal Reports, either for a restaurant table or for a
' sale number. Each routine reads its rows over ODBC into a DataTable and picks a report object
' (held late-bound as Object) from inicioCentral.rem_format. It then points every report table's
' logon at the vsistema_DSN server and the class_ConexionODBC.vdb database with integrated
' security, and binds the DataTable. The unTipo argument decides the output: "XLS" or "PDF" writes
' a file at unPath, and anything else prints inicioCentral.sys_can_rem copies. The sale routine
' also writes a factura_hist row before producing output.
Partial Module Configuracion_IMPRESION

    ''' <summary>
    ''' Builds the delivery note for table unaMesa from view_resto_det. The report is created before
    ''' the Try, so the Finally can close it whatever fails later; unNombre is not read here.
    ''' </summary>
    Public Sub ImpresionRemito_RESTO(ByVal unaMesa As String, _
                              ByVal unTipo As String, _
                              ByVal unNombre As String, _
                              ByVal unPath As String)



        ' The ? is a positional ODBC placeholder, filled by the single parameter added after this.
        Dim unSQL = "SELECT * FROM view_resto_det " & _
                    " WHERE  " & _
                    " mesa_id= ? "

        Dim unFormato As Object


        ' Every branch, including Case Else, creates imp_REMITO_RESTO_80cm_logo, so rem_format
        ' does not change the layout here. A different layout for one format would go in its own
        ' branch.
        Select Case inicioCentral.rem_format
            Case "Remito A4"
                unFormato = New imp_REMITO_RESTO_80cm_logo
            Case "Remito Simple A4"
                unFormato = New imp_REMITO_RESTO_80cm_logo
            Case "Remito Comandera 80mm"
                unFormato = New imp_REMITO_RESTO_80cm_logo
            Case "Remito Comandera 80mm con logo"
                unFormato = New imp_REMITO_RESTO_80cm_logo
            Case "Remito Comandera 55mm"
                unFormato = New imp_REMITO_RESTO_80cm_logo
            Case Else
                unFormato = New imp_REMITO_RESTO_80cm_logo

        End Select

        Try


        Dim availableTables As CrystalDecisions.Shared.TableLogOnInfos = New CrystalDecisions.Shared.TableLogOnInfos()

        Dim available_Table As CrystalDecisions.Shared.TableLogOnInfo = New CrystalDecisions.Shared.TableLogOnInfo()

        Dim myConnectionInfo As New CrystalDecisions.Shared.ConnectionInfo


        ' The same ConnectionInfo instance is filled in and applied to each table in turn. As a
        ' result, all tables in the report log on to the same DSN and database.
        For Each table As CrystalDecisions.CrystalReports.Engine.Table In unFormato.Database.Tables

            available_Table = table.LogOnInfo
            myConnectionInfo.ServerName = vsistema_DSN
            myConnectionInfo.DatabaseName = class_ConexionODBC.vdb
            myConnectionInfo.IntegratedSecurity = True

            available_Table.ConnectionInfo = myConnectionInfo
            table.ApplyLogOnInfo(available_Table)

            Dim unNombreTable As String = table.Location.Substring((table.Location.LastIndexOf(".") + 1))
        Next


        ' Fill opens the connection from CONN_STRING and closes it again. OdbcCommand binds
        ' parameters by position, not name, so "mesa_id" only labels the value for the ?
        ' placeholder.
        Dim myDA As New Odbc.OdbcDataAdapter(unSQL, class_ConexionODBC.CONN_STRING)
        myDA.SelectCommand.Parameters.AddWithValue("mesa_id", unaMesa)
        Dim myDT As New DataTable
        myDA.Fill(myDT)

        ' "XLS" and "PDF" differ only in their format options and export type. Any other value,
        ' such as an empty string, sends the report to a printer.
        Select Case unTipo
            Case "XLS"
                Dim CrDiskFileDestinationOptions As New CrystalDecisions.Shared.DiskFileDestinationOptions()
                Dim CrFormatTypeOptions As New CrystalDecisions.Shared.ExcelFormatOptions()

                unFormato.SetDataSource(myDT)
                unFormato.Refresh()

                ' Report parameter 0 receives the remito heading text. It is set after
                ' SetDataSource and Refresh so that the refresh does not reset it; keep that order
                ' in all three branches.
                unFormato.SetParameterValue(0, inicioCentral.ctic_enc_rem)

                CrDiskFileDestinationOptions.DiskFileName = unPath

                With unFormato.ExportOptions
                    .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
                    .ExportFormatType = CrystalDecisions.Shared.ExportFormatType.Excel
                    .DestinationOptions = CrDiskFileDestinationOptions
                    .FormatOptions = CrFormatTypeOptions
                End With

                unFormato.Export()

            Case "PDF"
                Dim CrDiskFileDestinationOptions As New CrystalDecisions.Shared.DiskFileDestinationOptions()
                Dim CrFormatTypeOptions As New CrystalDecisions.Shared.PdfRtfWordFormatOptions()

                unFormato.SetDataSource(myDT)
                unFormato.Refresh()

                unFormato.SetParameterValue(0, inicioCentral.ctic_enc_rem)

                CrDiskFileDestinationOptions.DiskFileName = unPath

                With unFormato.ExportOptions
                    .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
                    .ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat
                    .DestinationOptions = CrDiskFileDestinationOptions
                    .FormatOptions = CrFormatTypeOptions
                End With

                unFormato.Export()

            Case Else

                ' IIf evaluates both arguments, so ImpresoraPorDefecto() is called even when a
                ' named printer is configured. The text "Impresora por defecto" selects the
                ' machine's default printer.
                unFormato.PrintOptions.PrinterName = IIf(inicioCentral.sys_imp_Remito = "Impresora por defecto",
                                            ImpresoraPorDefecto(), inicioCentral.sys_imp_Remito)

                unFormato.SetDataSource(myDT)
                unFormato.Refresh()

                unFormato.SetParameterValue(0, inicioCentral.ctic_enc_rem)

                ' Prints sys_can_rem copies, uncollated. Start and end page 0 tell Crystal to
                ' print every page.
                unFormato.PrintToPrinter(inicioCentral.sys_can_rem, False, 0, 0)

        End Select

        Finally
            ' Runs on success and on any exception thrown after the report was created, releasing
            ' the report's resources either way.
            unFormato.Close()
            unFormato.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Builds the delivery note for sale unNumeroVenta. conPrecio selects which query is used, and
    ''' the call is recorded in factura_hist before the output is produced.
    ''' </summary>
    Sub Impresion_GESTION_ENTREGA_v2(ByVal unNumeroVenta As Double,
                                     ByVal unTipo As String,
                                     ByVal unPath As String, ByVal conPrecio As Integer)


        Dim unSQL As String = ""

        ' The numbering mode is copied into every row as the literal column tipo_numeracion, so
        ' the report can read it like any other field.
        Dim vnumero_sist As String = vTipoNumeracion_CONFIG

        ' Only the value 1 takes this branch; any other value, such as 0 or 2, takes the Else.
        ' This query marks rows with the literal 1 and joins conf_com on the sale's ent_id.
        If conPrecio = 1 Then

            unSQL = "SELECT 1 fact_numero, conf_com.com_nombre, conf_com.com_direccion, conf_com.com_telefono, view_ventas_detalle.Numero, view_ventas_detalle.Fecha, view_ventas_detalle.FormaPago, view_ventas_detalle.cliente, view_ventas_detalle.prod_desc, view_ventas_detalle.prod_cant, view_ventas_detalle.prod_preciou, view_ventas_detalle.clie_localidad, view_ventas_detalle.clie_iva, view_ventas_detalle.clie_direccion, view_ventas_detalle.fact_fecha_facturacion, conf_com.com_cuit, view_ventas_detalle.Total, view_ventas_detalle.fact_obs, view_ventas_detalle.cae, view_ventas_detalle.fact_desc, view_ventas_detalle.fiscal_iva, fact_subtotal,conf_com.logo , prod_id, fact_recargo, fact_desc,fact_subtotal , fact_tipo , com_mail,clie_tipo_doc , clie_mail, clie_cp, clie_id ,clie_telefono2   , clie_telefono, clie_tipo_doc, clie_cuit    , conf_com.enc_remito     ,  f_cliente_deuda(clie_id) as fnc_monto ,fact_numero, '" & vnumero_sist & "' as tipo_numeracion ,pto_venta ,fact_talonario    ,view_ventas_detalle.ent_id  ,view_ventas_detalle.com_id ,fact_estado   " &
                "                     FROM   view_ventas_detalle view_ventas_detalle INNER JOIN conf_com conf_com ON view_ventas_detalle.ent_id=conf_com.ent_id   " &
                "WHERE   numero= " & unNumeroVenta & " "
        Else

            ' This query marks rows with the literal 0 and joins conf_com.ent_id to the sale's
            ' com_id instead, so the company header can come from a different conf_com row. The
            ' sale number is concatenated directly, so 152 becomes "WHERE numero= 152".
            unSQL = "SELECT 0 as fact_numero, conf_com.com_nombre, conf_com.com_direccion, conf_com.com_telefono, view_ventas_detalle.Numero, view_ventas_detalle.Fecha, view_ventas_detalle.FormaPago, view_ventas_detalle.cliente, view_ventas_detalle.prod_desc, view_ventas_detalle.prod_cant, view_ventas_detalle.prod_preciou, view_ventas_detalle.clie_localidad, view_ventas_detalle.clie_iva, view_ventas_detalle.clie_direccion, view_ventas_detalle.fact_fecha_facturacion, conf_com.com_cuit, view_ventas_detalle.Total, view_ventas_detalle.fact_obs, view_ventas_detalle.cae, view_ventas_detalle.fact_desc, view_ventas_detalle.fiscal_iva, fact_subtotal,conf_com.logo , prod_id, fact_recargo, fact_desc,fact_subtotal , fact_tipo , com_mail,clie_tipo_doc , clie_mail, clie_cp, clie_id ,clie_telefono2   , clie_telefono, clie_tipo_doc, clie_cuit , conf_com.enc_remito     , f_cliente_deuda(clie_id) as fnc_monto ,fact_numero , '" & vnumero_sist & "' as tipo_numeracion  ,pto_venta,fact_talonario    ,view_ventas_detalle.ent_id  ,view_ventas_detalle.com_id ,fact_estado    " &
                                                            "                     FROM   view_ventas_detalle view_ventas_detalle INNER JOIN conf_com conf_com ON view_ventas_detalle.com_id=conf_com.ent_id   " &
                                                            "WHERE   numero= " & unNumeroVenta & "  "

        End If


        Dim unFormato As Object

        ' Only the two "Remito Comandera 80mm" names without extra wording, plus "Remito Comandera
        ' 80mm Sin Datos", use the 80mm layout. Every other value, unknown ones included, falls
        ' back to imp_ENTREGA_v2.
        Select Case inicioCentral.rem_format
            Case "Remito A4"
                unFormato = New imp_ENTREGA_v2
            Case "Remito Simple A4"
                unFormato = New imp_ENTREGA_v2
            Case "Remito Comandera 80mm Sin Datos"
                unFormato = New imp_ENTREGA_v2_80cm_logo
            Case "Remito Comandera 80mm"
                unFormato = New imp_ENTREGA_v2_80cm_logo
            Case "Remito Comandera 80mm con logo"
                unFormato = New imp_ENTREGA_v2_80cm_logo
            Case "Remito Doble Horizontal"
                unFormato = New imp_ENTREGA_v2
            Case "Remito Comandera 55mm"
                unFormato = New imp_ENTREGA_v2
            Case "Remito Estrecho"
                unFormato = New imp_ENTREGA_v2
            Case Else
                unFormato = New imp_ENTREGA_v2
        End Select

        ' These company codes override whatever rem_format chose. For example, com_empcodigo 1543
        ' with "Remito A4" ends up with imp_REMITO_v2_horiz_RF.
        If inicioCentral.com_empcodigo = 1418 Then
            unFormato = New imp_REMITO_v2_alnotro
        End If
        If inicioCentral.com_empcodigo = 1543 Then
            unFormato = New imp_REMITO_v2_horiz_RF
        End If


        ' Rows are read before the logon loop. Because the query is plain text, no parameters are
        ' added.
        Dim myDA As New Odbc.OdbcDataAdapter(unSQL, class_ConexionODBC.CONN_STRING)
        Dim myDT As New DataTable
        myDA.Fill(myDT)

        Dim availableTables As CrystalDecisions.Shared.TableLogOnInfos = New CrystalDecisions.Shared.TableLogOnInfos()
        Dim available_Table As CrystalDecisions.Shared.TableLogOnInfo = New CrystalDecisions.Shared.TableLogOnInfo()
        Dim myConnectionInfo As New CrystalDecisions.Shared.ConnectionInfo

        For Each table As CrystalDecisions.CrystalReports.Engine.Table In unFormato.Database.Tables

            available_Table = table.LogOnInfo
            myConnectionInfo.ServerName = vsistema_DSN
            myConnectionInfo.DatabaseName = class_ConexionODBC.vdb
            myConnectionInfo.IntegratedSecurity = True

            available_Table.ConnectionInfo = myConnectionInfo
            table.ApplyLogOnInfo(available_Table)

            Dim unNombreTable As String = table.Location.Substring((table.Location.LastIndexOf(".") + 1))
        Next

        ' Records the output type in the history action, for example "Impresion de Entrega | PDF".
        Dim unAccion As String = "Impresion de Entrega | " & unTipo

        ' Single quotes in the user name and action are doubled so they stay inside their SQL
        ' literals. This insert runs before any export or print, so a history row exists even if
        ' the output step then fails.
        class_ConexionODBC.ExecuteSimple( _
                    "INSERT INTO factura_hist (fact_id, hst_user, hst_accion, ent_id) " & _
                    " VALUES('" & unNumeroVenta & "', '" & Replace(vclass_login.NombreUsuario, "'", "''") & "','" & _
                    Replace(unAccion, "'", "''") & "', " & vclass_login.ent_id & ")")


        ' Unlike the table routine, no report parameter is set here. The heading and numbering
        ' reach the report through the query columns enc_remito and tipo_numeracion.
        Select Case unTipo
            Case "XLS"

                Dim CrDiskFileDestinationOptions As New CrystalDecisions.Shared.DiskFileDestinationOptions()
                Dim CrFormatTypeOptions As New CrystalDecisions.Shared.ExcelFormatOptions()

                unFormato.SetDataSource(myDT)
                unFormato.Refresh()

                CrDiskFileDestinationOptions.DiskFileName = unPath

                With unFormato.ExportOptions
                    .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
                    .ExportFormatType = CrystalDecisions.Shared.ExportFormatType.Excel
                    .DestinationOptions = CrDiskFileDestinationOptions
                    .FormatOptions = CrFormatTypeOptions
                End With

                unFormato.Export()

            Case "PDF"

                Dim CrDiskFileDestinationOptions As New CrystalDecisions.Shared.DiskFileDestinationOptions()
                Dim CrFormatTypeOptions As New CrystalDecisions.Shared.PdfRtfWordFormatOptions()

                unFormato.SetDataSource(myDT)
                unFormato.Refresh()

                CrDiskFileDestinationOptions.DiskFileName = unPath

                With unFormato.ExportOptions
                    .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
                    .ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat
                    .DestinationOptions = CrDiskFileDestinationOptions
                    .FormatOptions = CrFormatTypeOptions
                End With

                unFormato.Export()

            Case Else

                ' Uses the same printer choice and copy count as the table routine.
                unFormato.PrintOptions.PrinterName = IIf(inicioCentral.sys_imp_Remito = "Impresora por defecto",
                                            ImpresoraPorDefecto(), inicioCentral.sys_imp_Remito)

                unFormato.SetDataSource(myDT)
                unFormato.Refresh()

                unFormato.PrintToPrinter(inicioCentral.sys_can_rem, False, 0, 0)

        End Select

        ' This release is not inside a Finally, so it runs only when every earlier step completed
        ' without an exception.
        unFormato.Close()
        unFormato.Dispose()

    End Sub

End Module
