' Prints or exports a billing document for one sale number, in two variants that differ only in
' the report class they load and the label they log. Each method builds one SQL query over
' view_ventas_detalle joined to conf_com for the given number and fills a DataTable through ODBC.
' It then records the action in factura_hist and points every table of the report at the
' configured DSN and database. Finally it either exports to an Excel or PDF file or sends the
' report to a printer. Both read settings from the inicioCentral default form and module-level
' values, and both close and dispose the report whether or not a step fails.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.Odbc
Imports CrystalDecisions.Shared


Partial Module Configuracion_IMPRESION

    'FACTURACION_IMPRESION
    ' Funcion q imprime los talonarios que son electronicos

    Public Sub ImpresionFacturaElectronica_NDB(ByVal unNumeroVenta As Double, ByVal unTipo As String, ByVal unPath As String, ByVal TipoFact As String)
        Dim strSQLdetalle As String = ""
        ' Read once so the same numbering label is embedded as the literal column tipo_numeracion
        ' in whichever query is built below.
        Dim vTipoNumeracion As String = vTipoNumeracion_CONFIG

        ' The two queries differ only in the constant fact_numero column, 1 here and 0 otherwise,
        ' which is the only way this setting reaches the report; every other column, join and
        ' filter is identical.
        If inicioCentral.imp_fact_rem = 1 Then
            ' The sale number is concatenated as text, so a whole Double such as 1234 yields WHERE
            ' numero= 1234; every row the view holds for that number comes back, each joined to
            ' the conf_com row with the same ent_id.
            strSQLdetalle = "SELECT 1 as fact_numero, conf_com.com_nombre, conf_com.com_direccion, conf_com.com_telefono, view_ventas_detalle.Numero, " _
                            & "view_ventas_detalle.Fecha, view_ventas_detalle.FormaPago, view_ventas_detalle.cliente, view_ventas_detalle.prod_desc, " _
                            & "view_ventas_detalle.prod_cant as prod_cant, view_ventas_detalle.prod_preciou as prod_preciou, view_ventas_detalle.clie_localidad, " _
                            & "view_ventas_detalle.clie_iva, view_ventas_detalle.clie_direccion, view_ventas_detalle.fact_fecha_facturacion, " _
                            & "conf_com.com_cuit, view_ventas_detalle.Total as Total, view_ventas_detalle.fact_obs, " _
                            & "view_ventas_detalle.cae, view_ventas_detalle.fact_desc, view_ventas_detalle.fiscal_iva as fiscal_iva, " _
                            & "conf_com.com_ib, conf_com.com_iniact " _
                            & ", view_ventas_detalle.fiscal_numero, view_ventas_detalle.pto_venta, view_ventas_detalle.fiscal_total as fiscal_total," _
                            & "fact_iva, cae_venc, codigo_afip, clie_cuit, fact_recargo, fact_desc," _
                            & "fact_subtotal, fact_tipo, com_mail,'' as fact_talonario, '" & vTipoNumeracion & "' as tipo_numeracion " _
                            & "    ,view_ventas_detalle.ent_id " _
                            & " ,view_ventas_detalle.com_id " _
                            & ",prod_preciou_sin_iva as prod_preciou_sin_iva" _
                            & "  , imagen_qr   , nota_credito_nro           FROM   view_ventas_detalle view_ventas_detalle INNER JOIN conf_com conf_com ON view_ventas_detalle.ent_id=conf_com.ent_id " _
                            & " WHERE   numero= " & unNumeroVenta & " "
        Else
            strSQLdetalle = "SELECT 0 as fact_numero, conf_com.com_nombre, conf_com.com_direccion, conf_com.com_telefono, view_ventas_detalle.Numero, " _
                           & "view_ventas_detalle.Fecha, view_ventas_detalle.FormaPago, view_ventas_detalle.cliente, view_ventas_detalle.prod_desc, " _
                            & "view_ventas_detalle.prod_cant as prod_cant, view_ventas_detalle.prod_preciou as prod_preciou, view_ventas_detalle.clie_localidad, " _
                            & "view_ventas_detalle.clie_iva, view_ventas_detalle.clie_direccion, view_ventas_detalle.fact_fecha_facturacion, " _
                            & "conf_com.com_cuit, view_ventas_detalle.Total as Total, view_ventas_detalle.fact_obs, " _
                            & "view_ventas_detalle.cae, view_ventas_detalle.fact_desc, view_ventas_detalle.fiscal_iva as fiscal_iva, " _
                            & "conf_com.com_ib, conf_com.com_iniact " _
                            & ", view_ventas_detalle.fiscal_numero, view_ventas_detalle.pto_venta, view_ventas_detalle.fiscal_total as fiscal_total," _
                            & "fact_iva, cae_venc, codigo_afip, clie_cuit, fact_recargo, fact_desc," _
                            & "fact_subtotal, fact_tipo, com_mail,'' as fact_talonario, '" & vTipoNumeracion & "' as tipo_numeracion " _
                            & "    ,view_ventas_detalle.ent_id " _
                            & " ,view_ventas_detalle.com_id " _
                            & ",prod_preciou_sin_iva as prod_preciou_sin_iva" _
                            & "   , imagen_qr  , nota_credito_nro           FROM   view_ventas_detalle view_ventas_detalle INNER JOIN conf_com conf_com ON view_ventas_detalle.ent_id=conf_com.ent_id " _
                            & " WHERE   numero= " & unNumeroVenta & " "
        End If

        ' Declared without a type, so it is Object and every report call below is resolved at run
        ' time.
        Dim unReporte
        ' Every branch, including Case Else, creates the same report class, so fac_format does not
        ' change the layout and unReporte is always assigned before the Try.
        Select Case inicioCentral.fac_format
            Case "Factura A4"
                unReporte = New imp_factura_B_AFIP_v2

            Case "Factura Ticket 80cm"
                unReporte = New imp_factura_B_AFIP_v2

            Case "Factura Ticket 80cm con logo"
                unReporte = New imp_factura_B_AFIP_v2

            Case Else
                unReporte = New imp_factura_B_AFIP_v2


        End Select
        ' There is no Catch: an exception from the query, the history insert, the logon loop or
        ' the output still reaches the caller, but Finally releases the report first.
        Try
        Dim da_dfact As New OdbcDataAdapter(strSQLdetalle, CONN_STRING)
        Dim dt_dfact As New DataTable
        ' Fill opens and closes the connection itself; if the number matches nothing the table is
        ' empty and the code still goes on to log and output the report with zero rows.
        da_dfact.Fill(dt_dfact)
        '*****************************************************
        ' Create conection with database and report
        '*****************************************************
        'SEGURIDAD_ACCESO

        Dim log_accion As String = "Impresion de NDB | " & unTipo

        ' The history row is written before any export or print, so it exists even when output
        ' later fails; single quotes in the user name and action text are doubled so they stay
        ' inside the SQL literals. For unTipo PDF the stored action is Impresion de NDB | PDF.
        ExecuteSimple("INSERT INTO factura_hist (fact_id, hst_user, hst_accion, ent_id) " _
                        & " VALUES('" & unNumeroVenta & "', '" & Replace(vclass_login.NombreUsuario, "'", "''") & "','" & Replace(log_accion, "'", "''") & "', " & vclass_login.ent_id & ")")

        '********************************************

        Dim myTables As Tables
        Dim myTable As Table
        Dim myTableLogOnInfos As TableLogOnInfos
        Dim myTableLogOnInfo As TableLogOnInfo
        Dim myConnectionInfo As ConnectionInfo
        myTableLogOnInfos = New TableLogOnInfos
        ' The TableLogOnInfo created here is replaced by each table's own LogOnInfo inside the
        ' loop; only the ConnectionInfo object is reused.
        myTableLogOnInfo = New TableLogOnInfo
        myConnectionInfo = New ConnectionInfo

        Dim fileNameOnly As String = ""

        myTables = unReporte.Database.Tables
        ' The single ConnectionInfo object is shared by all tables, so every table in the report
        ' is pointed at the same DSN and database with integrated security, replacing the
        ' connection stored in the report file.
        For Each myTable In myTables
            'get current table's logoninfo property
            myTableLogOnInfo = myTable.LogOnInfo
            myConnectionInfo.ServerName = vsistema_DSN
            myConnectionInfo.DatabaseName = vdb
            myConnectionInfo.IntegratedSecurity = True 'set propoerty of myConnectionInfo Obkect
            'assign myConnectionInfo object to current table's logoninfo object 
            myTableLogOnInfo.ConnectionInfo = myConnectionInfo
            'apply table's logoninfo object to the datasource
            myTable.ApplyLogOnInfo(myTableLogOnInfo)
            fileNameOnly = myTable.Location
            ' Keeps the text after the last dot of the table location, e.g.
            ' dbo.view_ventas_detalle becomes view_ventas_detalle; with no dot LastIndexOf gives
            ' -1, so the whole name is kept. After the loop it holds the last table's value.
            fileNameOnly = fileNameOnly.Substring(fileNameOnly.LastIndexOf(".") + 1)
        Next


        ' unTipo chooses the output: XLS and PDF write a file at unPath, while any other value,
        ' including an empty string, prints and ignores unPath.
        Select Case unTipo
            Case "XLS"

                Dim CrDiskFileDestinationOptions As New DiskFileDestinationOptions
                Dim CrExportOptions As ExportOptions
                Dim CrFormatTypeOptions As New ExcelFormatOptions
                ' The filled DataTable replaces the report's own query results; the first report
                ' parameter receives TipoFact only after the data source is set and refreshed.
                unReporte.SetDataSource(dt_dfact)
                unReporte.Refresh()
                unReporte.SetParameterValue(0, TipoFact)

                ' unPath is taken as the full target file name, including folder and extension,
                ' and is used exactly as given.
                CrDiskFileDestinationOptions.DiskFileName = unPath
                CrExportOptions = unReporte.ExportOptions
                With CrExportOptions
                    .ExportDestinationType = ExportDestinationType.DiskFile
                    .ExportFormatType = ExportFormatType.Excel
                    .DestinationOptions = CrDiskFileDestinationOptions
                    .FormatOptions = CrFormatTypeOptions
                End With
                ' Export reads the options from the report's own ExportOptions object, which the
                ' With block changed in place.
                unReporte.Export()
            Case "PDF"

                Dim CrDiskFileDestinationOptions As New DiskFileDestinationOptions
                Dim CrExportOptions As ExportOptions
                ' PdfRtfWordFormatOptions is the option class paired with PortableDocFormat below,
                ' so this branch writes a PDF file to unPath.
                Dim CrFormatTypeOptions As New PdfRtfWordFormatOptions
                unReporte.SetDataSource(dt_dfact)
                unReporte.Refresh()
                unReporte.SetParameterValue(0, TipoFact)

                CrDiskFileDestinationOptions.DiskFileName = unPath
                CrExportOptions = unReporte.ExportOptions
                With CrExportOptions
                    .ExportDestinationType = ExportDestinationType.DiskFile
                    .ExportFormatType = ExportFormatType.PortableDocFormat
                    .DestinationOptions = CrDiskFileDestinationOptions
                    .FormatOptions = CrFormatTypeOptions
                End With
                unReporte.Export()
            Case Else
                ' The printer name must be set before PrintToPrinter is called; the value comes
                ' from ImpresoraFacturaA.
                unReporte.PrintOptions.PrinterName = ImpresoraFacturaA()
                unReporte.SetDataSource(dt_dfact)
                unReporte.Refresh()
                unReporte.SetParameterValue(0, TipoFact)
                ' Prints sys_can_fa copies, not collated, and page numbers 0 and 0 ask for all
                ' pages.
                unReporte.PrintToPrinter(inicioCentral.sys_can_fa, False, 0, 0)
        End Select
        Finally
            ' Close releases the loaded report and Dispose frees its resources; both run on
            ' success and on failure.
            unReporte.Close()
            unReporte.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Same flow as ImpresionFacturaElectronica_NDB, but it loads imp_factura_C_AFIP_v2 and logs
    ''' NDC; it reaches settings through My.Forms.inicioCentral, the same default form instance the
    ''' first method names as inicioCentral.
    ''' </summary>
    Public Sub ImpresionFacturaElectronica_NDC(ByVal unNumeroVenta As Double, ByVal unTipo As String, ByVal unPath As String, ByVal TipoFact As String)
        Dim strSQLdetalle As String = ""
        Dim vTipoNumeracion As String = vTipoNumeracion_CONFIG

        ' As in the NDB method, only the fact_numero constant changes with imp_fact_rem; both
        ' reports are fed the same column list, so a change to one query belongs in all four.
        If My.Forms.inicioCentral.imp_fact_rem = 1 Then
            strSQLdetalle = "SELECT 1 as fact_numero, conf_com.com_nombre, conf_com.com_direccion, conf_com.com_telefono, view_ventas_detalle.Numero, " _
                            & "view_ventas_detalle.Fecha, view_ventas_detalle.FormaPago, view_ventas_detalle.cliente, view_ventas_detalle.prod_desc, " _
                            & "view_ventas_detalle.prod_cant as prod_cant, view_ventas_detalle.prod_preciou as prod_preciou, view_ventas_detalle.clie_localidad, " _
                            & "view_ventas_detalle.clie_iva, view_ventas_detalle.clie_direccion, view_ventas_detalle.fact_fecha_facturacion, " _
                            & "conf_com.com_cuit, view_ventas_detalle.Total as Total, view_ventas_detalle.fact_obs, " _
                            & "view_ventas_detalle.cae, view_ventas_detalle.fact_desc, view_ventas_detalle.fiscal_iva as fiscal_iva, " _
                            & "conf_com.com_ib, conf_com.com_iniact " _
                            & ", view_ventas_detalle.fiscal_numero, view_ventas_detalle.pto_venta, view_ventas_detalle.fiscal_total as fiscal_total," _
                            & "fact_iva, cae_venc, codigo_afip, clie_cuit, fact_recargo, fact_desc," _
                            & "fact_subtotal, fact_tipo, com_mail,'' as fact_talonario, '" & vTipoNumeracion & "' as tipo_numeracion " _
                            & "    ,view_ventas_detalle.ent_id " _
                            & " ,view_ventas_detalle.com_id " _
                            & ",prod_preciou_sin_iva as prod_preciou_sin_iva" _
                            & "  , imagen_qr   , nota_credito_nro           FROM   view_ventas_detalle view_ventas_detalle INNER JOIN conf_com conf_com ON view_ventas_detalle.ent_id=conf_com.ent_id " _
                            & " WHERE   numero= " & unNumeroVenta & " "
        Else
            strSQLdetalle = "SELECT 0 as fact_numero, conf_com.com_nombre, conf_com.com_direccion, conf_com.com_telefono, view_ventas_detalle.Numero, " _
                           & "view_ventas_detalle.Fecha, view_ventas_detalle.FormaPago, view_ventas_detalle.cliente, view_ventas_detalle.prod_desc, " _
                            & "view_ventas_detalle.prod_cant as prod_cant, view_ventas_detalle.prod_preciou as prod_preciou, view_ventas_detalle.clie_localidad, " _
                            & "view_ventas_detalle.clie_iva, view_ventas_detalle.clie_direccion, view_ventas_detalle.fact_fecha_facturacion, " _
                            & "conf_com.com_cuit, view_ventas_detalle.Total as Total, view_ventas_detalle.fact_obs, " _
                            & "view_ventas_detalle.cae, view_ventas_detalle.fact_desc, view_ventas_detalle.fiscal_iva as fiscal_iva, " _
                            & "conf_com.com_ib, conf_com.com_iniact " _
                            & ", view_ventas_detalle.fiscal_numero, view_ventas_detalle.pto_venta, view_ventas_detalle.fiscal_total as fiscal_total," _
                            & "fact_iva, cae_venc, codigo_afip, clie_cuit, fact_recargo, fact_desc," _
                            & "fact_subtotal, fact_tipo, com_mail,'' as fact_talonario, '" & vTipoNumeracion & "' as tipo_numeracion " _
                            & "    ,view_ventas_detalle.ent_id " _
                            & " ,view_ventas_detalle.com_id " _
                            & ",prod_preciou_sin_iva as prod_preciou_sin_iva" _
                            & "   , imagen_qr  , nota_credito_nro           FROM   view_ventas_detalle view_ventas_detalle INNER JOIN conf_com conf_com ON view_ventas_detalle.ent_id=conf_com.ent_id " _
                            & " WHERE   numero= " & unNumeroVenta & " "
        End If

        Dim unReporte
        ' All four cases create imp_factura_C_AFIP_v2, so unReporte is assigned for any fac_format
        ' value, including an empty one.
        Select Case My.Forms.inicioCentral.fac_format
            Case "Factura A4"
                unReporte = New imp_factura_C_AFIP_v2
            Case "Factura Ticket 80cm"
                unReporte = New imp_factura_C_AFIP_v2
            Case "Factura Ticket 80cm con logo"
                unReporte = New imp_factura_C_AFIP_v2
            Case Else
                unReporte = New imp_factura_C_AFIP_v2
        End Select
        ' Finally disposes the report even when the fill, insert or output throws; the exception
        ' itself still propagates to the caller.
        Try
        Dim da_dfact As New OdbcDataAdapter(strSQLdetalle, CONN_STRING)
        Dim dt_dfact As New DataTable
        da_dfact.Fill(dt_dfact)
        '*****************************************************
        ' Create conection with database and report
        '*****************************************************
        'SEGURIDAD_ACCESO

        Dim log_accion As String = "Impresion de NDC | " & unTipo

        ' Logged with the label Impresion de NDC, e.g. for XLS the action is Impresion de NDC |
        ' XLS; written before output so it stays recorded if printing fails.
        ExecuteSimple("INSERT INTO factura_hist (fact_id, hst_user, hst_accion, ent_id) " _
                        & " VALUES('" & unNumeroVenta & "', '" & Replace(vclass_login.NombreUsuario, "'", "''") & "','" & Replace(log_accion, "'", "''") & "', " & vclass_login.ent_id & ")")

        '********************************************

        Dim myTables As Tables
        Dim myTable As Table
        Dim myTableLogOnInfos As TableLogOnInfos
        Dim myTableLogOnInfo As TableLogOnInfo
        Dim myConnectionInfo As ConnectionInfo
        myTableLogOnInfos = New TableLogOnInfos
        myTableLogOnInfo = New TableLogOnInfo
        myConnectionInfo = New ConnectionInfo

        Dim fileNameOnly As String = ""

        myTables = unReporte.Database.Tables
        ' Every table gets the same shared ConnectionInfo: DSN vsistema_DSN, database vdb,
        ' integrated security.
        For Each myTable In myTables
            'get current table's logoninfo property
            myTableLogOnInfo = myTable.LogOnInfo
            myConnectionInfo.ServerName = vsistema_DSN
            myConnectionInfo.DatabaseName = vdb
            myConnectionInfo.IntegratedSecurity = True 'set propoerty of myConnectionInfo Obkect
            'assign myConnectionInfo object to current table's logoninfo object 
            myTableLogOnInfo.ConnectionInfo = myConnectionInfo
            'apply table's logoninfo object to the datasource
            myTable.ApplyLogOnInfo(myTableLogOnInfo)
            fileNameOnly = myTable.Location
            ' Same suffix extraction as in the NDB method; only the last table's value survives
            ' the loop.
            fileNameOnly = fileNameOnly.Substring(fileNameOnly.LastIndexOf(".") + 1)
        Next


        ' XLS and PDF export to unPath; anything else goes to the printer and leaves unPath
        ' unused.
        Select Case unTipo
            Case "XLS"

                Dim CrDiskFileDestinationOptions As New DiskFileDestinationOptions
                Dim CrExportOptions As ExportOptions
                Dim CrFormatTypeOptions As New ExcelFormatOptions
                ' Data source first, then Refresh, then parameter 0 set to TipoFact, the same
                ' order as every branch in both methods.
                unReporte.SetDataSource(dt_dfact)
                unReporte.Refresh()
                unReporte.SetParameterValue(0, TipoFact)

                CrDiskFileDestinationOptions.DiskFileName = unPath
                CrExportOptions = unReporte.ExportOptions
                With CrExportOptions
                    .ExportDestinationType = ExportDestinationType.DiskFile
                    .ExportFormatType = ExportFormatType.Excel
                    .DestinationOptions = CrDiskFileDestinationOptions
                    .FormatOptions = CrFormatTypeOptions
                End With
                ' Writes the Excel file to unPath using the options just set on the report.
                unReporte.Export()
            Case "PDF"

                Dim CrDiskFileDestinationOptions As New DiskFileDestinationOptions
                Dim CrExportOptions As ExportOptions
                Dim CrFormatTypeOptions As New PdfRtfWordFormatOptions
                unReporte.SetDataSource(dt_dfact)
                unReporte.Refresh()
                unReporte.SetParameterValue(0, TipoFact)

                CrDiskFileDestinationOptions.DiskFileName = unPath
                CrExportOptions = unReporte.ExportOptions
                With CrExportOptions
                    .ExportDestinationType = ExportDestinationType.DiskFile
                    .ExportFormatType = ExportFormatType.PortableDocFormat
                    .DestinationOptions = CrDiskFileDestinationOptions
                    .FormatOptions = CrFormatTypeOptions
                End With
                ' Writes the PDF file to unPath using the options just set on the report.
                unReporte.Export()
            Case Else
                unReporte.PrintOptions.PrinterName = ImpresoraFacturaA()
                unReporte.SetDataSource(dt_dfact)
                unReporte.Refresh()
                unReporte.SetParameterValue(0, TipoFact)
                ' The copy count comes from sys_can_fa on the main form; pages 0 and 0 print all
                ' pages.
                unReporte.PrintToPrinter(My.Forms.inicioCentral.sys_can_fa, False, 0, 0)
        End Select
        Finally
            ' Runs on both success and failure, as in the NDB method, so the report is never left
            ' open.
            unReporte.Close()
            unReporte.Dispose()
        End Try

    End Sub

End Module
