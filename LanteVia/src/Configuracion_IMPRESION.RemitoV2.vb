' Builds and outputs delivery-note (remito) reports for one sale, either as an Excel or PDF file
' on disk or as a print job. Each of the two methods follows the same path: build one SQL query
' over view_ventas_detalle joined to conf_com, pick a Crystal report class from configuration,
' fill a DataTable through ODBC, apply the same logon to every report table, log the action in
' factura_hist, then export or print. Both methods read shared configuration from inicioCentral,
' vTipoNumeracion_CONFIG, vsistema_DSN and class_ConexionODBC. The report object is always closed
' and disposed in a Finally block.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.Odbc
Imports System.IO.Ports
Partial Module Configuracion_IMPRESION


    ''' <summary>
    ''' unTipo picks the output: "XLS" or "PDF" export to unPath, and any other value prints.
    ''' conPrecio equal to 1 selects the query variant whose first column is the constant 1; any
    ''' other value gives the constant 0. unNumeroVenta is concatenated straight into the WHERE
    ''' clause and into the history insert.
    ''' </summary>
    Public Sub ImpresionREMITO_v2(ByVal unNumeroVenta As Double, ByVal unTipo As String, ByVal unPath As String, ByVal conPrecio As Integer)
        Dim qry As String = ""
        ' The configured numbering type is embedded as a quoted literal column named
        ' tipo_numeracion, so every row carries the same value for the report to read.
        Dim num_factTFHKA As String = vTipoNumeracion_CONFIG

        Dim impUM As String

        ' With imp_um set to "NO", mesa_id is an empty string literal. Otherwise it is the unit of
        ' the first matching row in view_productos for the line's prod_id, so a sale with three
        ' products gets one unit per detail row.
        If inicioCentral.imp_um = "NO" Then
            impUM = "''"
        Else
            impUM = " (select unidad from view_productos h where h.prod_id = view_ventas_detalle.prod_id  limit 1 ) "
        End If
        ' This branch joins conf_com on the sale's ent_id and returns constant 1 as the first
        ' column. The Else branch joins on com_id and returns 0, so the company header data can
        ' come from a different conf_com row depending on conConPrecio.
        If conPrecio = 1 Then 'VERIFICO SI ES PEDIDO_DE_PRECIO
            qry = "SELECT 1 fact_numero, conf_com.com_nombre, conf_com.com_direccion, conf_com.com_telefono, " _
                             & "view_ventas_detalle.Numero, view_ventas_detalle.Fecha, view_ventas_detalle.FormaPago, " _
                             & "view_ventas_detalle.cliente, view_ventas_detalle.prod_desc, view_ventas_detalle.prod_cant, " _
                             & "view_ventas_detalle.prod_preciou, view_ventas_detalle.clie_localidad, view_ventas_detalle.clie_iva, " _
                             & "view_ventas_detalle.clie_direccion, view_ventas_detalle.fact_fecha_facturacion, conf_com.com_cuit, view_ventas_detalle.Total, view_ventas_detalle.fact_obs, view_ventas_detalle.cae, view_ventas_detalle.fact_desc, view_ventas_detalle.fiscal_iva, fact_subtotal,conf_com.logo , prod_id, fact_recargo, fact_desc,fact_subtotal , fact_tipo , com_mail,clie_tipo_doc , clie_mail, clie_cp, clie_id ," _
                            & "clie_telefono2   , clie_telefono, clie_tipo_doc, clie_cuit    , conf_com.enc_remito     ,  f_cliente_deuda(clie_id) as fnc_monto ,fact_numero, '" & num_factTFHKA & "' as tipo_numeracion ," _
                            & "pto_venta ,fact_talonario    ,view_ventas_detalle.ent_id  ,view_ventas_detalle.com_id , " & impUM & " as mesa_id, abona_con " _
                            & "                        FROM   view_ventas_detalle view_ventas_detalle INNER JOIN conf_com conf_com ON view_ventas_detalle.ent_id=conf_com.ent_id   WHERE   numero= " & unNumeroVenta & " "
        Else
            ' Apart from the constant 0 and the join on view_ventas_detalle.com_id, the column
            ' list matches the conPrecio = 1 query, so both variants feed the same report fields.
            qry = "SELECT 0 as fact_numero, conf_com.com_nombre, conf_com.com_direccion, conf_com.com_telefono, " _
                             & "view_ventas_detalle.Numero, view_ventas_detalle.Fecha, view_ventas_detalle.FormaPago, " _
                             & "view_ventas_detalle.cliente, view_ventas_detalle.prod_desc, view_ventas_detalle.prod_cant, " _
                             & "view_ventas_detalle.prod_preciou, view_ventas_detalle.clie_localidad, view_ventas_detalle.clie_iva, " _
                             & "view_ventas_detalle.clie_direccion, view_ventas_detalle.fact_fecha_facturacion, conf_com.com_cuit, view_ventas_detalle.Total, view_ventas_detalle.fact_obs, view_ventas_detalle.cae, view_ventas_detalle.fact_desc, view_ventas_detalle.fiscal_iva, fact_subtotal,conf_com.logo , prod_id, fact_recargo, fact_desc,fact_subtotal , fact_tipo , com_mail,clie_tipo_doc , clie_mail, clie_cp, clie_id ," _
                            & "clie_telefono2   , clie_telefono, clie_tipo_doc, clie_cuit , conf_com.enc_remito     , f_cliente_deuda(clie_id) as fnc_monto ,fact_numero , '" & num_factTFHKA & "' as tipo_numeracion  ," _
                            & "pto_venta,fact_talonario    ,view_ventas_detalle.ent_id  ,view_ventas_detalle.com_id , " & impUM & " as mesa_id, abona_con  " _
                            & "                        FROM   view_ventas_detalle view_ventas_detalle INNER JOIN conf_com conf_com ON view_ventas_detalle.com_id=conf_com.ent_id   WHERE   numero= " & unNumeroVenta & "  "
        End If


        ' rem_format is compared as exact, case-sensitive text. Any value not listed below,
        ' including an empty one, falls through to imp_REMITO_v2.
        Dim factuTp As String = inicioCentral.rem_format
        ' report is declared without a type, so every member call on it below is resolved late, at
        ' run time, against whichever report class was created.
        Dim report

        If factuTp = "Remito A4" Then
            report = New imp_REMITO_v2
        ElseIf factuTp = "Remito A4 Sin Datos" Then
            report = New imp_REMITO_v2_sin_datos
        ElseIf factuTp = "Remito Simple A4" Then
            report = New imp_REMITO_v2_Simple
        ElseIf factuTp = "Remito Simple" Then
            report = New imp_REMITO_v2_Simple
        ElseIf factuTp = "Remito Comandera 80mm" Then
            report = New imp_REMITO_v2_80cm
        ElseIf factuTp = "Remito Comandera 80mm Sin Datos" Then
            report = New imp_REMITO_v2_80cm_sin_datos
        ElseIf factuTp = "Remito Comandera 80mm con logo" Then
            report = New imp_REMITO_v2_80cm_logo
        ElseIf factuTp = "Remito Doble Horizontal" Then
            report = New imp_REMITO_v2_horiz
        ElseIf factuTp = "Remito Comandera 55mm" Then
            report = New imp_REMITO_v2_55cm
        ElseIf factuTp = "Remito Estrecho" Then
            report = New imp_REMITO_v2_Comprimido
        Else
            report = New imp_REMITO_v2
        End If

        ' Company code 1418 replaces the format chosen above with its own layout. The first report
        ' is disposed before it is replaced so it is not left open.
        If inicioCentral.com_empcodigo = 1418 Then
            report.Dispose()
            report = New imp_REMITO_v2_alnotro
        End If


        ' Company code 1543 gets its own horizontal layout in the same way. The two codes are
        ' distinct values, so at most one of these overrides applies.
        If inicioCentral.com_empcodigo = 1543 Then
            report.Dispose()
            report = New imp_REMITO_v2_horiz_RF
        End If

        ' The Try starts after the report has been created, so the Finally block that closes it
        ' covers the data load, the logon, the history insert and the output.
        Try
        Dim da As New OdbcDataAdapter(qry, class_ConexionODBC.CONN_STRING)
        Dim dt As New DataTable

        ' Fill opens and closes the ODBC connection by itself. If the sale number matches nothing,
        ' the table stays empty and the report still renders with no detail rows.
        da.Fill(dt)




        Dim tables As CrystalDecisions.CrystalReports.Engine.Tables
        Dim table As CrystalDecisions.CrystalReports.Engine.Table
        Dim tableLogonInfos As New TableLogOnInfos
        Dim tableLogonInfo As New TableLogOnInfo
        Dim connectionInfo As New ConnectionInfo

        '/////// logon para todas las tbl del report EXPORT

        tables = report.Database.Tables
        ' The one ConnectionInfo instance is reused for every table. Each table gets the DSN as
        ' server name, the configured database and integrated security, so any tables embedded in
        ' the report resolve against the current system database.
        For Each table In tables
            tableLogonInfo = table.LogOnInfo
            connectionInfo.ServerName = vsistema_DSN

            connectionInfo.DatabaseName = class_ConexionODBC.vdb

            connectionInfo.IntegratedSecurity = True
            tableLogonInfo.ConnectionInfo = connectionInfo
            table.ApplyLogOnInfo(tableLogonInfo)
            'ESTA LINEA SE USABA PARA CARGAR UN STRING, NO SE USA EN NINGUN LADO  
            Dim x = table.Location.Substring(table.Location.LastIndexOf(".") + 1)
        Next


        ' The action text records the output type, for example "Impresion de Remito | PDF" when
        ' exporting to PDF.
        Dim accion = "Impresion de Remito | " & unTipo
        ' Single quotes in the user name and the action text are doubled so they stay inside the
        ' SQL literals. The sale number is written as text, so sale 1523 is stored as '1523'.
        Dim cadenaSQL1 As String = "INSERT INTO factura_hist (fact_id, hst_user, hst_accion, ent_id) " _
                & " VALUES('" & unNumeroVenta & "', '" & Replace(vclass_login.NombreUsuario, "'", "''") & "','" & Replace(accion, "'", "''") & "', " & vclass_login.ent_id & ")"
        ' The history row is written before the export or print runs, so it is recorded even if
        ' the later output step throws.
        class_ConexionODBC.ExecuteSimple(cadenaSQL1)


        ' Only the exact strings "XLS" and "PDF" export to a file. Any other value, for example
        ' "PANTALLA" or an empty string, sends the report to a printer.
        Select Case unTipo
            Case "XLS"
                Dim CrDiskFileDestinationOptions As New CrystalDecisions.Shared.DiskFileDestinationOptions()
                Dim CrExportOptions As CrystalDecisions.Shared.ExportOptions
                Dim CrExcelFormatOptions As New CrystalDecisions.Shared.ExcelFormatOptions()
                '/////// EXPORT A EXCEL
                report.SetDataSource(dt)
                ' SetDataSource must come before Export so the report renders from the DataTable
                ' loaded above.
                report.Refresh()

                ' unPath is used exactly as given as the output file name, so the caller decides
                ' the folder and extension.
                CrDiskFileDestinationOptions.DiskFileName = unPath
                CrExportOptions = report.ExportOptions
                With CrExportOptions
                    .ExportDestinationType = ExportDestinationType.DiskFile
                    .ExportFormatType = ExportFormatType.Excel
                    .DestinationOptions = CrDiskFileDestinationOptions
                    .FormatOptions = CrExcelFormatOptions

                End With
                report.Export()

            Case "PDF"
                Dim CrDiskFileDestinationOptions As New CrystalDecisions.Shared.DiskFileDestinationOptions()
                Dim CrExportOptions As CrystalDecisions.Shared.ExportOptions
                ' The variable keeps the Excel-style name, but here it holds PDF/RTF/Word format
                ' options, which is the type the PDF export expects.
                Dim CrExcelFormatOptions As New CrystalDecisions.Shared.PdfRtfWordFormatOptions()
                '/////// EXPORT A PDF
                report.SetDataSource(dt)
                report.Refresh()
                CrDiskFileDestinationOptions.DiskFileName = unPath
                CrExportOptions = report.ExportOptions
                With CrExportOptions
                    .ExportDestinationType = ExportDestinationType.DiskFile
                    .ExportFormatType = ExportFormatType.PortableDocFormat
                    .DestinationOptions = CrDiskFileDestinationOptions
                    .FormatOptions = CrExcelFormatOptions
                End With
                report.Export()

            Case Else
                ' IIf evaluates both arguments, so ImpresoraPorDefecto() is called even when a
                ' named printer is configured. Its result is used only when the setting reads
                ' "Impresora por defecto".
                report.PrintOptions.PrinterName = IIf(inicioCentral.sys_imp_Remito = "Impresora por defecto", ImpresoraPorDefecto(), inicioCentral.sys_imp_Remito)
                report.SetDataSource(dt)
                report.Refresh()
                ' sys_can_rem sets the number of copies, printed uncollated. Passing 0 for both
                ' the start and end page prints every page.
                report.PrintToPrinter(inicioCentral.sys_can_rem, False, 0, 0)
        End Select
        Finally
            ' Close and Dispose run whether the output succeeded or threw, so the report object is
            ' released either way.
            report.Close()
            report.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Runs the same flow as ImpresionREMITO_v2 with an extra fact_estado column, no mesa_id or
    ''' abona_con columns, no unit lookup, and "Entrega" as the history action.
    ''' </summary>
    Public Sub ImpresionREMITO_ENTREGA_v2(ByVal unNumeroVenta As Double, ByVal unTipo As String, ByVal unPath As String, ByVal conPrecio As Integer)
        Dim qry As String = ""
        Dim num_factTFHKA As String = vTipoNumeracion_CONFIG
        ' As in the remito query, conPrecio = 1 joins conf_com on ent_id with constant 1 as the
        ' first column. fact_estado takes the place of the mesa_id and abona_con columns.
        If conPrecio = 1 Then 'VERIFICO SI ES PEDIDO_DE_PRECIO
            qry = "SELECT 1 fact_numero, conf_com.com_nombre, conf_com.com_direccion, conf_com.com_telefono, " _
                             & "view_ventas_detalle.Numero, view_ventas_detalle.Fecha, view_ventas_detalle.FormaPago, " _
                             & "view_ventas_detalle.cliente, view_ventas_detalle.prod_desc, view_ventas_detalle.prod_cant, " _
                             & "view_ventas_detalle.prod_preciou, view_ventas_detalle.clie_localidad, view_ventas_detalle.clie_iva, " _
                             & "view_ventas_detalle.clie_direccion, view_ventas_detalle.fact_fecha_facturacion, conf_com.com_cuit, view_ventas_detalle.Total, view_ventas_detalle.fact_obs, view_ventas_detalle.cae, view_ventas_detalle.fact_desc, view_ventas_detalle.fiscal_iva, fact_subtotal,conf_com.logo , prod_id, fact_recargo, fact_desc,fact_subtotal , fact_tipo , com_mail,clie_tipo_doc , clie_mail, clie_cp, clie_id ," _
                            & "clie_telefono2   , clie_telefono, clie_tipo_doc, clie_cuit    , conf_com.enc_remito     ,  f_cliente_deuda(clie_id) as fnc_monto ,fact_numero, '" & num_factTFHKA & "' as tipo_numeracion ," _
                             & "pto_venta ,fact_talonario    ,view_ventas_detalle.ent_id  ,view_ventas_detalle.com_id, fact_estado " _
                            & "                        FROM   view_ventas_detalle view_ventas_detalle INNER JOIN conf_com conf_com ON view_ventas_detalle.ent_id=conf_com.ent_id   WHERE   numero= " & unNumeroVenta & " "
        Else
            ' The non-price variant joins on com_id and returns constant 0, mirroring the remito
            ' method.
            qry = "SELECT 0 as fact_numero, conf_com.com_nombre, conf_com.com_direccion, conf_com.com_telefono, " _
                             & "view_ventas_detalle.Numero, view_ventas_detalle.Fecha, view_ventas_detalle.FormaPago, " _
                             & "view_ventas_detalle.cliente, view_ventas_detalle.prod_desc, view_ventas_detalle.prod_cant, " _
                             & "view_ventas_detalle.prod_preciou, view_ventas_detalle.clie_localidad, view_ventas_detalle.clie_iva, " _
                             & "view_ventas_detalle.clie_direccion, view_ventas_detalle.fact_fecha_facturacion, conf_com.com_cuit, view_ventas_detalle.Total, view_ventas_detalle.fact_obs, view_ventas_detalle.cae, view_ventas_detalle.fact_desc, view_ventas_detalle.fiscal_iva, fact_subtotal,conf_com.logo , prod_id, fact_recargo, fact_desc,fact_subtotal , fact_tipo , com_mail,clie_tipo_doc , clie_mail, clie_cp, clie_id ," _
                            & "clie_telefono2   , clie_telefono, clie_tipo_doc, clie_cuit , conf_com.enc_remito     , f_cliente_deuda(clie_id) as fnc_monto ,fact_numero , '" & num_factTFHKA & "' as tipo_numeracion  ," _
                            & "pto_venta,fact_talonario    ,view_ventas_detalle.ent_id  ,view_ventas_detalle.com_id, fact_estado  " _
                            & "                        FROM   view_ventas_detalle view_ventas_detalle INNER JOIN conf_com conf_com ON view_ventas_detalle.com_id=conf_com.ent_id   WHERE   numero= " & unNumeroVenta & "  "
        End If


        Dim factuTp As String = inicioCentral.rem_format
        Dim report

        ' Every branch here, including the Else, creates imp_REMITO_ENTREGA_v2, so rem_format does
        ' not change the layout. Only the company overrides below do.
        If factuTp = "Remito A4" Then
            report = New imp_REMITO_ENTREGA_v2
        ElseIf factuTp = "Remito Simple A4" Then
            report = New imp_REMITO_ENTREGA_v2
        ElseIf factuTp = "Remito Comandera 80mm" Then
            report = New imp_REMITO_ENTREGA_v2
        ElseIf factuTp = "Remito Doble Horizontal" Then
            report = New imp_REMITO_ENTREGA_v2
        ElseIf factuTp = "Remito Comandera 55mm" Then
            report = New imp_REMITO_ENTREGA_v2
        ElseIf factuTp = "Remito Estrecho" Then
            report = New imp_REMITO_ENTREGA_v2
        Else
            report = New imp_REMITO_ENTREGA_v2
        End If

        ' Company code 1418 gets imp_REMITO_v2_alnotro here too, so it receives the same layout as
        ' for the plain remito, fed from this query's columns.
        If inicioCentral.com_empcodigo = 1418 Then
            report.Dispose()
            report = New imp_REMITO_v2_alnotro
        End If


        ' Company code 1543 likewise gets imp_REMITO_v2_horiz_RF, the same layout as in the remito
        ' method.
        If inicioCentral.com_empcodigo = 1543 Then
            report.Dispose()
            report = New imp_REMITO_v2_horiz_RF
        End If

        Try
        Dim da As New OdbcDataAdapter(qry, class_ConexionODBC.CONN_STRING)
        Dim dt As New DataTable

        ' As above, an unmatched sale number leaves the table empty rather than throwing.
        da.Fill(dt)




        Dim tables As CrystalDecisions.CrystalReports.Engine.Tables
        Dim table As CrystalDecisions.CrystalReports.Engine.Table
        Dim tableLogonInfos As New TableLogOnInfos
        Dim tableLogonInfo As New TableLogOnInfo
        Dim connectionInfo As New ConnectionInfo

        '/////// logon para todas las tbl del report EXPORT

        tables = report.Database.Tables
        ' Applies the same logon settings to each table as in the remito method.
        For Each table In tables
            tableLogonInfo = table.LogOnInfo
            connectionInfo.ServerName = vsistema_DSN

            connectionInfo.DatabaseName = class_ConexionODBC.vdb

            connectionInfo.IntegratedSecurity = True
            tableLogonInfo.ConnectionInfo = connectionInfo
            table.ApplyLogOnInfo(tableLogonInfo)
            'ESTA LINEA SE USABA PARA CARGAR UN STRING, NO SE USA EN NINGUN LADO  
            Dim x = table.Location.Substring(table.Location.LastIndexOf(".") + 1)
        Next


        ' The history action reads "Impresion de Entrega | " followed by the output type, which
        ' keeps entries from this method separate from "Impresion de Remito" entries.
        Dim accion = "Impresion de Entrega | " & unTipo
        Dim cadenaSQL1 As String = "INSERT INTO factura_hist (fact_id, hst_user, hst_accion, ent_id) " _
                & " VALUES('" & unNumeroVenta & "', '" & Replace(vclass_login.NombreUsuario, "'", "''") & "','" & Replace(accion, "'", "''") & "', " & vclass_login.ent_id & ")"
        ' The history row is inserted before any output, so it exists even when the export or
        ' print later fails.
        class_ConexionODBC.ExecuteSimple(cadenaSQL1)


        ' Only the exact strings "XLS" and "PDF" export to unPath, and any other value prints.
        Select Case unTipo
            Case "XLS"
                Dim CrDiskFileDestinationOptions As New CrystalDecisions.Shared.DiskFileDestinationOptions()
                Dim CrExportOptions As CrystalDecisions.Shared.ExportOptions
                Dim CrExcelFormatOptions As New CrystalDecisions.Shared.ExcelFormatOptions()
                '/////// EXPORT A EXCEL
                report.SetDataSource(dt)
                report.Refresh()

                CrDiskFileDestinationOptions.DiskFileName = unPath
                CrExportOptions = report.ExportOptions
                With CrExportOptions
                    .ExportDestinationType = ExportDestinationType.DiskFile
                    .ExportFormatType = ExportFormatType.Excel
                    .DestinationOptions = CrDiskFileDestinationOptions
                    .FormatOptions = CrExcelFormatOptions

                End With
                report.Export()

            Case "PDF"
                Dim CrDiskFileDestinationOptions As New CrystalDecisions.Shared.DiskFileDestinationOptions()
                Dim CrExportOptions As CrystalDecisions.Shared.ExportOptions
                Dim CrExcelFormatOptions As New CrystalDecisions.Shared.PdfRtfWordFormatOptions()
                '/////// EXPORT A PDF
                report.SetDataSource(dt)
                report.Refresh()
                CrDiskFileDestinationOptions.DiskFileName = unPath
                CrExportOptions = report.ExportOptions
                With CrExportOptions
                    .ExportDestinationType = ExportDestinationType.DiskFile
                    .ExportFormatType = ExportFormatType.PortableDocFormat
                    .DestinationOptions = CrDiskFileDestinationOptions
                    .FormatOptions = CrExcelFormatOptions
                End With
                report.Export()

            Case Else
                ' The printer is chosen the same way as for the remito, from sys_imp_Remito, so
                ' both kinds of delivery note go to the same printer.
                report.PrintOptions.PrinterName = IIf(inicioCentral.sys_imp_Remito = "Impresora por defecto", ImpresoraPorDefecto(), inicioCentral.sys_imp_Remito)
                report.SetDataSource(dt)
                report.Refresh()
                ' The copy count also comes from sys_can_rem, shared with the remito method.
                report.PrintToPrinter(inicioCentral.sys_can_rem, False, 0, 0)
        End Select
        Finally
            ' The report is released here even when loading, logging or output fails.
            report.Close()
            report.Dispose()
        End Try

    End Sub



End Module
