' Prints or exports a rental remito for one sale, in an original and a duplicate routine. Each
' routine builds a SQL query over the sales-detail view joined to the company configuration and
' fills a DataTable through ODBC. It then points every table of the report at the configured DSN
' and database, writes a row to the invoice history table, and either exports the report to disk
' or sends it to the printer. The history insert runs before the output step, so a later export or
' print failure still leaves the history row. Both routines close and dispose the report object in
' a Finally block.
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Module Configuracion_IMPRESION


    ''' <summary>
    ''' Original copy. unTipo chooses the output: "XLS" or "PDF" write a file to unPath, and any
    ''' other value prints. conPrecio picks between two query variants.
    ''' </summary>
    Public Sub ImpresionREMITO_ALQUILER_v2(ByVal unNumeroVenta As Double, ByVal unTipo As String, ByVal unPath As String, ByVal conPrecio As Integer)

        Dim sconsulta As String = ""
        ' The numbering type goes into the query as a quoted literal column named tipo_numeracion,
        ' with single quotes doubled so the text cannot end the SQL string early.
        Dim contipoNumeracion As String = CStr(vTipoNumeracion_CONFIG)
        ' Only the value 1 takes this branch, and 0 or any other value takes the Else query. The
        ' variants differ in the leading literal column (1 versus 0) and in the join: here the
        ' company row is matched on the sale's ent_id, while the Else branch matches it on com_id.
        If conPrecio = 1 Then

            ' The sale number is concatenated as numeric text, so unNumeroVenta = 1523 gives WHERE
            ' numero= 1523. One row comes back per detail line of that sale, each repeating the
            ' header, client and company columns, and f_cliente_deuda(clie_id) is evaluated per
            ' row as fnc_monto.
            sconsulta = "SELECT 1 fact_numero, " & _
            "conf_com.com_nombre, conf_com.com_direccion, conf_com.com_telefono, " & _
             "view_ventas_detalle.Numero, view_ventas_detalle.Fecha, view_ventas_detalle.FormaPago, " & _
             "view_ventas_detalle.cliente, view_ventas_detalle.prod_desc, view_ventas_detalle.prod_cant, " & _
             "view_ventas_detalle.prod_preciou, view_ventas_detalle.clie_localidad, " & _
             "view_ventas_detalle.clie_iva, view_ventas_detalle.clie_direccion, " & _
             "view_ventas_detalle.fact_fecha_facturacion, " & _
             "conf_com.com_cuit, view_ventas_detalle.Total, view_ventas_detalle.fact_obs, view_ventas_detalle.cae, " & _
             "view_ventas_detalle.fact_desc, view_ventas_detalle.fiscal_iva, fact_subtotal,conf_com.logo , prod_id, fact_recargo, fact_desc,fact_subtotal , fact_tipo , com_mail,clie_tipo_doc , clie_mail, clie_cp, clie_id ,clie_telefono2 " & _
             "  , clie_telefono, clie_tipo_doc, clie_cuit    , conf_com.enc_remito     , " & _
             " f_cliente_deuda(clie_id) as fnc_monto ,fact_numero, '" & Replace(contipoNumeracion, "'", "''") & "' as tipo_numeracion ,pto_venta " & _
             ",fact_talonario    ,view_ventas_detalle.ent_id  ,view_ventas_detalle.com_id ,serv_obs, fecha_retiro, fecha_devolucion, alq_garantia, alq_senia " & _
             "                      FROM   view_ventas_detalle view_ventas_detalle " & _
             "INNER JOIN conf_com " & _
             "conf_com ON view_ventas_detalle.ent_id=conf_com.ent_id  " & _
             " WHERE   numero= " & unNumeroVenta & " "


        Else
            ' Same column list as above, but the leading literal is 0 and conf_com is joined
            ' through view_ventas_detalle.com_id. If no conf_com row has that id, the inner join
            ' drops every line and the report receives an empty table.
            sconsulta = "SELECT 0 as fact_numero, " & _
            "conf_com.com_nombre, conf_com.com_direccion, conf_com.com_telefono, " & _
             "view_ventas_detalle.Numero, view_ventas_detalle.Fecha, view_ventas_detalle.FormaPago, " & _
             "view_ventas_detalle.cliente, view_ventas_detalle.prod_desc, view_ventas_detalle.prod_cant, " & _
             "view_ventas_detalle.prod_preciou, view_ventas_detalle.clie_localidad, " & _
             "view_ventas_detalle.clie_iva, view_ventas_detalle.clie_direccion, " & _
             "view_ventas_detalle.fact_fecha_facturacion, " & _
             "conf_com.com_cuit, view_ventas_detalle.Total, view_ventas_detalle.fact_obs, view_ventas_detalle.cae, " & _
             "view_ventas_detalle.fact_desc, view_ventas_detalle.fiscal_iva, fact_subtotal,conf_com.logo , prod_id, fact_recargo, fact_desc,fact_subtotal , fact_tipo , com_mail,clie_tipo_doc , clie_mail, clie_cp, clie_id ,clie_telefono2 " & _
             "  , clie_telefono, clie_tipo_doc, clie_cuit " & _
             ", conf_com.enc_remito     , f_cliente_deuda(clie_id) as fnc_monto ,fact_numero , '" & Replace(contipoNumeracion, "'", "''") & "' as tipo_numeracion  ,pto_venta" & _
             ",fact_talonario    ,view_ventas_detalle.ent_id  ,view_ventas_detalle.com_id  ,serv_obs, fecha_retiro, fecha_devolucion, alq_garantia, alq_senia " & _
             "                      FROM   view_ventas_detalle view_ventas_detalle " & _
             "INNER JOIN conf_com " & _
             "conf_com ON view_ventas_detalle.com_id=conf_com.ent_id  " & _
             " WHERE   numero= " & unNumeroVenta & "  "

        End If


        ' Declared As Object, so the report members used below are resolved at run time instead of
        ' being checked at compile time.
        Dim objRpt As Object
        ' Every case, Case Else included, creates the same imp_ALQUILER_v2 report, so the
        ' configured remito format does not change what this routine prints.
        Select Case inicioCentral.rem_format
            Case "Remito A4"
                objRpt = New imp_ALQUILER_v2()
            Case "Remito Simple A4"
                objRpt = New imp_ALQUILER_v2()
            Case "Remito Comandera 80mm"
                objRpt = New imp_ALQUILER_v2()
            Case "Remito Doble Horizontal"
                objRpt = New imp_ALQUILER_v2()
            Case "Remito Comandera 55mm"
                objRpt = New imp_ALQUILER_v2()
            Case "Remito Estrecho"
                objRpt = New imp_ALQUILER_v2()
            Case Else
                objRpt = New imp_ALQUILER_v2()
        End Select
        ' The Try begins after the report is created so that Finally can always close and dispose
        ' it. There is no Catch, so errors from the query, the history insert or the output reach
        ' the caller.
        Try

        Dim dataAdapter As New Odbc.OdbcDataAdapter(sconsulta, class_ConexionODBC.CONN_STRING)
        Dim tablaDatos As New DataTable()
        Dim ntabla As Tables
        Dim ntablas As Table
        ' Fill opens the ODBC connection, runs the query once and closes the connection again. The
        ' filled table becomes the report's data source in the output step.
        dataAdapter.Fill(tablaDatos)
        Dim logOnInfos As New TableLogOnInfos
        Dim logOnInfo As New TableLogOnInfo
        Dim connInfo As New ConnectionInfo

        ntabla = objRpt.Database.Tables

        ' Each table in the report definition receives the same ConnectionInfo (the system DSN and
        ' database with integrated security), overriding the connection stored in the report
        ' design.
        For Each ntablas In ntabla
            logOnInfo = ntablas.LogOnInfo
            connInfo.ServerName = vsistema_DSN
            connInfo.DatabaseName = class_ConexionODBC.vdb
            connInfo.IntegratedSecurity = True

            logOnInfo.ConnectionInfo = connInfo
            ntablas.ApplyLogOnInfo(logOnInfo)
            Dim nTableName As String
            nTableName = ntablas.Location.Substring(ntablas.Location.LastIndexOf(".") + 1)
        Next ntablas
        'registro el hstorico 
        '-c form 000 - imp Remito de Alquiler auto"
        Dim physSql As String = "Impresion de Alquiler | " & unTipo
        ' The history row is written before any output is produced. The action text is the fixed
        ' prefix plus unTipo, for example "Impresion de Alquiler | PDF". The user name and action
        ' have quotes doubled, while the sale number and ent_id are inserted as they are.
        class_ConexionODBC.ExecuteSimple("INSERT INTO factura_hist (fact_id, hst_user, hst_accion, ent_id) " & _
                              " VALUES('" & unNumeroVenta & "', '" & Replace(vclass_login.NombreUsuario, "'", "''") & "','" & Replace(physSql, "'", "''") & "', " & vclass_login.ent_id & ")")

        ' Only the exact values "XLS" and "PDF" export a file; every other value falls to the
        ' printing branch.
        Select Case unTipo
            Case "XLS"
                'crear un DiskFileDestinationOptions object
                Dim CrDiskFileDestinationOptions As New CrystalDecisions.Shared.DiskFileDestinationOptions()
                'crear un format type object
                Dim CrFormatTypeOptions As New CrystalDecisions.Shared.ExcelFormatOptions
                ' The DataTable is bound and the report refreshed first. The export options are
                ' then set on the report's own ExportOptions, so Export writes an Excel file at
                ' unPath.
                objRpt.SetDataSource(tablaDatos)
                objRpt.Refresh()
                CrDiskFileDestinationOptions.DiskFileName = unPath
                With CType(objRpt.ExportOptions, CrystalDecisions.Shared.ExportOptions)
                    .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
                    .ExportFormatType = CrystalDecisions.Shared.ExportFormatType.Excel
                    .DestinationOptions = CrDiskFileDestinationOptions
                    .FormatOptions = CrFormatTypeOptions
                End With

                objRpt.Export()
            Case "PDF"
                'crear un DiskFileDestinationOptions object
                Dim CrDiskFileDestinationOptions As New CrystalDecisions.Shared.DiskFileDestinationOptions()
                'crear un format type object
                Dim CrFormatTypeOptions As New CrystalDecisions.Shared.PdfRtfWordFormatOptions
                ' Same steps as the XLS case, but using the PDF export format with
                ' PdfRtfWordFormatOptions.
                objRpt.SetDataSource(tablaDatos)
                objRpt.Refresh()
                CrDiskFileDestinationOptions.DiskFileName = unPath
                With CType(objRpt.ExportOptions, CrystalDecisions.Shared.ExportOptions)
                    .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
                    .ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat
                    .DestinationOptions = CrDiskFileDestinationOptions
                    .FormatOptions = CrFormatTypeOptions
                End With

                objRpt.Export()
            Case Else
                ' IIf evaluates both arguments, so ImpresoraPorDefecto() runs even when a named
                ' printer is configured. Its result is used only when sys_imp_Remito holds the
                ' literal text "Impresora por defecto".
                objRpt.PrintOptions.PrinterName = IIf(inicioCentral.sys_imp_Remito = "Impresora por defecto", ImpresoraPorDefecto(), inicioCentral.sys_imp_Remito)
                objRpt.SetDataSource(tablaDatos)
                objRpt.Refresh()
                ' The number of copies comes from sys_can_rem and they are uncollated. Start and
                ' end page 0 print every page of the report.
                objRpt.PrintToPrinter(inicioCentral.sys_can_rem, False, 0, 0)

        End Select
        Finally
            ' Runs after success and after any exception, including one thrown by Fill or the
            ' history insert, releasing the report engine's resources.
            objRpt.Close()
            objRpt.Dispose()
        End Try


    End Sub

    ''' <summary>
    ''' Duplicate copy. It follows the same flow as the original routine but uses the
    ''' imp_ALQUILER_DUP_v2 report and its own history text. The query is always the literal-1
    ''' variant that joins conf_com on the sale's ent_id.
    ''' </summary>
    Public Sub ImpresionREMITO_ALQUILER_DUPLICADO_v2(ByVal unNumeroVenta As Double, ByVal unTipo As String, ByVal unPath As String, ByVal conPrecio As Integer)
        Dim sconsulta As String = ""
        Dim contipoNumeracion As String = CStr(vTipoNumeracion_CONFIG)
        sconsulta = "SELECT 1 fact_numero, " & _
        "conf_com.com_nombre, conf_com.com_direccion, conf_com.com_telefono, " & _
         "view_ventas_detalle.Numero, view_ventas_detalle.Fecha, view_ventas_detalle.FormaPago, " & _
         "view_ventas_detalle.cliente, view_ventas_detalle.prod_desc, view_ventas_detalle.prod_cant, " & _
         "view_ventas_detalle.prod_preciou, view_ventas_detalle.clie_localidad, " & _
         "view_ventas_detalle.clie_iva, view_ventas_detalle.clie_direccion, " & _
         "view_ventas_detalle.fact_fecha_facturacion, " & _
         "conf_com.com_cuit, view_ventas_detalle.Total, view_ventas_detalle.fact_obs, view_ventas_detalle.cae, " & _
         "view_ventas_detalle.fact_desc, view_ventas_detalle.fiscal_iva, fact_subtotal,conf_com.logo , prod_id, fact_recargo, fact_desc,fact_subtotal , fact_tipo , com_mail,clie_tipo_doc , clie_mail, clie_cp, clie_id ,clie_telefono2 " & _
         "  , clie_telefono, clie_tipo_doc, clie_cuit    , conf_com.enc_remito     , " & _
         " f_cliente_deuda(clie_id) as fnc_monto ,fact_numero, '" & Replace(contipoNumeracion, "'", "''") & "' as tipo_numeracion ,pto_venta " & _
         ",fact_talonario    ,view_ventas_detalle.ent_id  ,view_ventas_detalle.com_id ,serv_obs, fecha_retiro, fecha_devolucion, alq_garantia, alq_senia " & _
         "                      FROM   view_ventas_detalle view_ventas_detalle " & _
         "INNER JOIN conf_com " & _
         "conf_com ON view_ventas_detalle.ent_id=conf_com.ent_id  " & _
         " WHERE   numero= " & unNumeroVenta & " "

        Dim objRpt As Object
        ' As in the original routine, every format case builds the same imp_ALQUILER_DUP_v2
        ' report.
        Select Case inicioCentral.rem_format
            Case "Remito A4"
                objRpt = New imp_ALQUILER_DUP_v2()
            Case "Remito Simple A4"
                objRpt = New imp_ALQUILER_DUP_v2()
            Case "Remito Comandera 80mm"
                objRpt = New imp_ALQUILER_DUP_v2()
            Case "Remito Doble Horizontal"
                objRpt = New imp_ALQUILER_DUP_v2()
            Case "Remito Comandera 55mm"
                objRpt = New imp_ALQUILER_DUP_v2()
            Case "Remito Estrecho"
                objRpt = New imp_ALQUILER_DUP_v2()
            Case Else
                objRpt = New imp_ALQUILER_DUP_v2()
        End Select
        ' Only Finally, no Catch, so exceptions propagate after the report is closed and disposed.
        Try

        Dim dataAdapter As New Odbc.OdbcDataAdapter(sconsulta, class_ConexionODBC.CONN_STRING)
        Dim tablaDatos As New DataTable()
        Dim ntabla As Tables
        Dim ntablas As Table
        dataAdapter.Fill(tablaDatos)
        Dim logOnInfos As New TableLogOnInfos
        Dim logOnInfo As New TableLogOnInfo
        Dim connInfo As New ConnectionInfo

        ntabla = objRpt.Database.Tables

        ' Same logon override as the original: one shared ConnectionInfo with the DSN, database
        ' and integrated security is applied to every report table.
        For Each ntablas In ntabla
            logOnInfo = ntablas.LogOnInfo
            connInfo.ServerName = vsistema_DSN
            connInfo.DatabaseName = class_ConexionODBC.vdb
            connInfo.IntegratedSecurity = True

            logOnInfo.ConnectionInfo = connInfo
            ntablas.ApplyLogOnInfo(logOnInfo)
            Dim nTableName As String
            nTableName = ntablas.Location.Substring(ntablas.Location.LastIndexOf(".") + 1)
        Next ntablas
        'registro el hstorico 
        '-c form 000 - imp Remito de Alquiler auto"
        Dim physSql As String = "Impresion de Alquiler Duplicado | " & unTipo
        ' The history action reads, for example, "Impresion de Alquiler Duplicado | XLS", which
        ' tells duplicate prints apart from originals in factura_hist. It is written before the
        ' export or print is attempted.
        class_ConexionODBC.ExecuteSimple("INSERT INTO factura_hist (fact_id, hst_user, hst_accion, ent_id) " & _
                              " VALUES('" & unNumeroVenta & "', '" & Replace(vclass_login.NombreUsuario, "'", "''") & "','" & Replace(physSql, "'", "''") & "', " & vclass_login.ent_id & ")")

        ' "XLS" and "PDF" export to unPath, and any other value prints to the remito printer.
        Select Case unTipo
            Case "XLS"
                'crear un DiskFileDestinationOptions object
                Dim CrDiskFileDestinationOptions As New CrystalDecisions.Shared.DiskFileDestinationOptions()
                'crear un format type object
                Dim CrFormatTypeOptions As New CrystalDecisions.Shared.ExcelFormatOptions
                objRpt.SetDataSource(tablaDatos)
                objRpt.Refresh()
                CrDiskFileDestinationOptions.DiskFileName = unPath
                With CType(objRpt.ExportOptions, CrystalDecisions.Shared.ExportOptions)
                    .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
                    .ExportFormatType = CrystalDecisions.Shared.ExportFormatType.Excel
                    .DestinationOptions = CrDiskFileDestinationOptions
                    .FormatOptions = CrFormatTypeOptions
                End With

                objRpt.Export()
            Case "PDF"
                'crear un DiskFileDestinationOptions object
                Dim CrDiskFileDestinationOptions As New CrystalDecisions.Shared.DiskFileDestinationOptions()
                'crear un format type object
                Dim CrFormatTypeOptions As New CrystalDecisions.Shared.PdfRtfWordFormatOptions
                objRpt.SetDataSource(tablaDatos)
                objRpt.Refresh()
                CrDiskFileDestinationOptions.DiskFileName = unPath
                With CType(objRpt.ExportOptions, CrystalDecisions.Shared.ExportOptions)
                    .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
                    .ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat
                    .DestinationOptions = CrDiskFileDestinationOptions
                    .FormatOptions = CrFormatTypeOptions
                End With

                objRpt.Export()
            Case Else
                ' The printer is chosen as in the original routine, and ImpresoraPorDefecto() is
                ' called whichever branch IIf keeps.
                objRpt.PrintOptions.PrinterName = IIf(inicioCentral.sys_imp_Remito = "Impresora por defecto", ImpresoraPorDefecto(), inicioCentral.sys_imp_Remito)
                objRpt.SetDataSource(tablaDatos)
                objRpt.Refresh()
                ' Prints sys_can_rem uncollated copies, and pages 0 to 0 mean the whole report.
                objRpt.PrintToPrinter(inicioCentral.sys_can_rem, False, 0, 0)

        End Select
        Finally
            ' Always releases the duplicate report, whether the output step succeeded or threw.
            objRpt.Close()
            objRpt.Dispose()
        End Try
    End Sub
End Module
