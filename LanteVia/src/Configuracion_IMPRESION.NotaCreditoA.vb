' Prints or exports an "A" credit note through Crystal Reports, and prints a kitchen ticket.
' ImpresionFacturaElectronica_NCA builds one SQL query over the credit-note detail view joined to
' the company configuration and fills a DataTable over ODBC. It then logs the action in
' factura_hist, picks a report layout from inicioCentral.fac_format, and sends the result to an
' XLS or PDF file at unPath or to a printer. Imprimir_TICKET_COMANDERA first stores the grid and
' sale in the module-level vGrilla and vVenta, because the PrintPage handler
' print_TICKET_COMANDERA works from them.
Imports System.Drawing.Printing
Imports System.Data.Odbc
Imports CrystalDecisions.Shared

Partial Module Configuracion_IMPRESION

    '################################################################################################################
    '##################################################IMPRESION FACTURA ELECTRONICA ##########################################
    '################################################################################################################
    Public Sub ImpresionFacturaElectronica_NCA(unNumeroVenta As Double, unTipo As String, unPath As String, TipoFact As String)
        Dim sql As String = ""
        Dim FormatoFacturaRemito As String = vTipoNumeracion_CONFIG


        ' Both queries differ only in the constant fact_numero column, 1 or 0. This carries the
        ' imp_fact_rem setting into every row the report receives.
        If (inicioCentral.imp_fact_rem = 1) Then
            ' Quantities, unit prices, totals and IVA amounts are multiplied by -1, flipping their
            ' sign. The numbering format is placed as a literal column, so every row carries it as
            ' tipo_numeracion. The Double is concatenated directly, so unNumeroVenta 1234 gives
            ' "WHERE numero= 1234".
            sql = "SELECT 1 as fact_numero, conf_com.com_nombre, conf_com.com_direccion, conf_com.com_telefono, " + _
"view_ventas_detalle.Numero, view_ventas_detalle.Fecha, view_ventas_detalle.FormaPago, " + _
"view_ventas_detalle.cliente, view_ventas_detalle.prod_desc, view_ventas_detalle.prod_cant*-1 as prod_cant, view_ventas_detalle.prod_preciou*-1 as prod_preciou, view_ventas_detalle.clie_localidad, " + _
"view_ventas_detalle.clie_iva, view_ventas_detalle.clie_direccion, view_ventas_detalle.fact_fecha_facturacion, " + _
"conf_com.com_cuit, view_ventas_detalle.Total*-1 as Total, view_ventas_detalle.fact_obs, " + _
"view_ventas_detalle.cae, view_ventas_detalle.fact_desc, view_ventas_detalle.fiscal_iva*-1 as fiscal_iva, conf_com.com_ib, conf_com.com_iniact , " + _
"view_ventas_detalle.fiscal_numero, view_ventas_detalle.pto_venta, view_ventas_detalle.fiscal_total*-1 as fiscal_total,fact_iva, " + _
"cae_venc, codigo_afip, clie_cuit, fact_recargo, fact_desc,fact_subtotal, fact_tipo, com_mail,'' as fact_talonario, '" & FormatoFacturaRemito & _
"' as tipo_numeracion     ,view_ventas_detalle.ent_id  ,view_ventas_detalle.com_id ,prod_preciou_sin_iva*-1 as prod_preciou_sin_iva  , imagen_qr  , nota_credito_nro             " + _
"FROM   view_ventas_detalle_nc view_ventas_detalle INNER JOIN conf_com conf_com ON view_ventas_detalle.ent_id=conf_com.ent_id  " + _
"WHERE   numero= " & unNumeroVenta & " "
        Else
            sql = "SELECT 0 as fact_numero, conf_com.com_nombre, conf_com.com_direccion, conf_com.com_telefono, " + _
"view_ventas_detalle.Numero, view_ventas_detalle.Fecha, view_ventas_detalle.FormaPago, " + _
"view_ventas_detalle.cliente, view_ventas_detalle.prod_desc, view_ventas_detalle.prod_cant*-1 as prod_cant, view_ventas_detalle.prod_preciou*-1 as prod_preciou, view_ventas_detalle.clie_localidad, " + _
"view_ventas_detalle.clie_iva, view_ventas_detalle.clie_direccion, view_ventas_detalle.fact_fecha_facturacion, " + _
"conf_com.com_cuit, view_ventas_detalle.Total*-1 as Total, view_ventas_detalle.fact_obs, " + _
"view_ventas_detalle.cae, view_ventas_detalle.fact_desc, view_ventas_detalle.fiscal_iva*-1 as fiscal_iva, conf_com.com_ib, conf_com.com_iniact , " + _
"view_ventas_detalle.fiscal_numero, view_ventas_detalle.pto_venta, view_ventas_detalle.fiscal_total*-1 as fiscal_total,fact_iva, " + _
"cae_venc, codigo_afip, clie_cuit, fact_recargo, fact_desc,fact_subtotal, fact_tipo, com_mail,'' as fact_talonario, '" & FormatoFacturaRemito & _
"' as tipo_numeracion     ,view_ventas_detalle.ent_id  ,view_ventas_detalle.com_id ,prod_preciou_sin_iva*-1 as prod_preciou_sin_iva   , imagen_qr  , nota_credito_nro            " + _
"FROM   view_ventas_detalle_nc view_ventas_detalle INNER JOIN conf_com conf_com ON view_ventas_detalle.ent_id=conf_com.ent_id  " + _
"WHERE   numero= " & unNumeroVenta & " "

        End If

        ' Declared as Object so any of the layout classes can be assigned; the report members used
        ' below are resolved by late binding at run time.
        Dim CrReport_ As Object

        Select Case inicioCentral.fac_format

            Case "Factura A4"
                CrReport_ = New imp_factura_A_AFIP_v2

            Case "Factura Ticket 80cm"
                CrReport_ = New imp_factura_A_AFIP_80cm

            Case "Factura Ticket 80cm con logo"
                CrReport_ = New imp_factura_A_AFIP_80cm_logo

            ' Any unrecognised format falls back to the same A4 layout as "Factura A4".
            Case Else
                CrReport_ = New imp_factura_A_AFIP_v2

        End Select

        ' There is no Catch, so failures in the query, the history insert, the export or the
        ' printing reach the caller. The Finally block still releases the report.
        Try
        Dim OrdenDataAdapter1 As New OdbcDataAdapter(sql, CONN_STRING)
        Dim OrdenDataTable1 As New DataTable
        OrdenDataAdapter1.Fill(OrdenDataTable1)

        ' The history row is written before the report is rendered, so it is recorded even when
        ' the later export or print fails. Quotes in the user name and the action text are doubled
        ' for the SQL literal.
        Dim accion As String = "Impresion de NCA | " & unTipo
        ExecuteSimple("INSERT INTO factura_hist (fact_id, hst_user, hst_accion, ent_id) " & _
    " VALUES('" & unNumeroVenta & "', '" & Replace(vclass_login.NombreUsuario, "'", "''") & "','" & Replace(accion, "'", "''") & "', " & vclass_login.ent_id & ")")


        Dim oCRTables As CrystalDecisions.CrystalReports.Engine.Tables
        Dim oCRTable As CrystalDecisions.CrystalReports.Engine.Table
        Dim crtableLogoninfos As New TableLogOnInfos
        Dim crtableLogoninfo As New TableLogOnInfo
        Dim crConnectionInfo As New ConnectionInfo
        oCRTables = CrReport_.Database.Tables
        ' Every table in the report gets the same logon: server vsistema_DSN, database vdb and
        ' integrated security.
        For Each oCRTable In oCRTables
            crtableLogoninfo = oCRTable.LogOnInfo
            crConnectionInfo.ServerName = vsistema_DSN
            crConnectionInfo.DatabaseName = vdb
            crConnectionInfo.IntegratedSecurity = True
            crtableLogoninfo.ConnectionInfo = crConnectionInfo
            oCRTable.ApplyLogOnInfo(crtableLogoninfo)
            Dim tableLocation As String = oCRTable.Location
            Dim slash As Integer = tableLocation.LastIndexOf(".")
            Dim reportTableName As String = tableLocation.Substring(slash + 1)
        Next
        ' unTipo selects the output. "XLS" and "PDF" write a file to unPath; any other value
        ' prints.
        Select Case unTipo

            Case "XLS"
                Dim oDfd As New CrystalDecisions.Shared.DiskFileDestinationOptions
                Dim oExcelOptions As New CrystalDecisions.Shared.ExcelFormatOptions
                ' Each branch uses the same order: bind the DataTable, refresh, then set the
                ' report's first parameter to TipoFact.
                CrReport_.SetDataSource(OrdenDataTable1)
                CrReport_.Refresh()
                CrReport_.SetParameterValue(0, TipoFact)
                oDfd.DiskFileName = unPath
                Dim CrExportOptions As CrystalDecisions.Shared.ExportOptions = CrReport_.ExportOptions
                With CrExportOptions
                    .ExportDestinationType = CrystalDecisions.[Shared].ExportDestinationType.DiskFile
                    .ExportFormatType = CrystalDecisions.[Shared].ExportFormatType.Excel
                    .DestinationOptions = oDfd
                    .FormatOptions = oExcelOptions
                End With
                CrReport_.Export()

            Case "PDF"

                Dim oDfd As New CrystalDecisions.Shared.DiskFileDestinationOptions
                ' The variable name is shared with the XLS branch, but here it holds PDF format
                ' options.
                Dim oExcelOptions As New CrystalDecisions.Shared.PdfRtfWordFormatOptions
                CrReport_.SetDataSource(OrdenDataTable1)
                CrReport_.Refresh()
                CrReport_.SetParameterValue(0, TipoFact)
                oDfd.DiskFileName = unPath
                Dim CrExportOptions As CrystalDecisions.Shared.ExportOptions = CrReport_.ExportOptions
                With CrExportOptions
                    .ExportDestinationType = CrystalDecisions.[Shared].ExportDestinationType.DiskFile
                    .ExportFormatType = CrystalDecisions.[Shared].ExportFormatType.PortableDocFormat
                    .DestinationOptions = oDfd
                    .FormatOptions = oExcelOptions
                End With
                CrReport_.Export()



            Case Else

                ' The printer comes from ImpresoraFacturaA(). PrintToPrinter prints sys_can_fa
                ' copies, uncollated, and the page range 0 to 0 prints all pages.
                CrReport_.PrintOptions.PrinterName = ImpresoraFacturaA()
                CrReport_.SetDataSource(OrdenDataTable1)
                CrReport_.Refresh()
                CrReport_.SetParameterValue(0, TipoFact)
                CrReport_.PrintToPrinter(inicioCentral.sys_can_fa, False, 0, 0)


        End Select
        Finally
            ' Close and Dispose run on success and on failure, releasing the report engine's
            ' resources.
            CrReport_.Close()
            CrReport_.Dispose()
        End Try


    End Sub
    ''' <summary>
    ''' Starts one PrintDocument job. The page itself is drawn by print_TICKET_COMANDERA, using the
    ''' grid and sale stored in module fields.
    ''' </summary>
    Public Sub Imprimir_TICKET_COMANDERA(ByVal tipo As String, ByVal unaGrilla As DataGridView, ByVal unaVenta As VENTAS_Class)

        Dim PD As New Printing.PrintDocument
        vGrilla = unaGrilla
        vVenta = unaVenta
        ' PaperSize takes hundredths of an inch, so 850 by 1150 is a page of 8.5 by 11.5 inches
        ' named "A4".
        PD.DefaultPageSettings.PaperSize = New PaperSize("A4", 850, 1150)
        ' The choice tests sys_imp_factA. If it equals "Impresora por defecto", the system default
        ' printer is used; otherwise the printer is sys_imp_Remito.
        PD.PrinterSettings.PrinterName = IIf(inicioCentral.sys_imp_factA = "Impresora por defecto", ImpresoraPorDefecto, inicioCentral.sys_imp_Remito)
        AddHandler PD.PrintPage, AddressOf print_TICKET_COMANDERA
        Try
            ' Print errors are shown to the user in a message box and are not rethrown, so the
            ' caller continues as if printing had finished.
            PD.Print()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error al intentar imprimir: " & vbCrLf & vbCrLf & ex.Message & vbCrLf & "Verifique la impresora y/o la configuracion desde Configuracion de Sistema.", MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

End Module
