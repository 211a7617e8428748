' These routines render one sale through Crystal Reports: a delivery note with product images, and
' a type C electronic invoice in a layout chosen by configuration. Each one builds a query
' filtered by the sale number and fills a DataTable over ODBC with CONN_STRING. It then points
' every table of the report at vsistema_DSN and vdb with integrated security and writes a row to
' factura_hist. Last, it exports to Excel or PDF at the given path, or sends copies to a printer.
' unTipo picks the output: "XLS", "PDF", or anything else to print. Both routines read shared
' settings from inicioCentral and the user from vclass_login, and close and dispose the report in
' Finally.
Imports NOTEB
Imports HasarLibreriaFiscal3561
Imports System.Data.SqlClient
Imports CrystalDecisions
Imports Sam4s.PrintServer.SDK
Imports HasarImpresoraFiscalRG3561

Partial Module Configuracion_IMPRESION

    ''''''Impresion de Remitos(Clase)
    Public Sub ImpresionRemito_CON_IMAGEN(ByVal unNumeroVenta As Double, ByVal unTipo As String, ByVal unNombre As String, ByVal unPath As String)
        ' The image is a LEFT JOIN on prod_id and vps_id (its key), so every detail line is printed
        ' once, with an empty image when its product has none.
        Dim CadenaSQL As String = " SELECT conf_com.com_nombre, conf_com.com_direccion, conf_com.com_telefono, view_ventas_detalle.Fecha, view_ventas_detalle.FormaPago, view_ventas_detalle.cliente, view_ventas_detalle.prod_desc, view_ventas_detalle.prod_cant, view_ventas_detalle.prod_preciou, view_ventas_detalle.clie_localidad, view_ventas_detalle.clie_iva, view_ventas_detalle.clie_direccion, view_ventas_detalle.Total, view_ventas_detalle.fact_obs, view_ventas_detalle.fact_desc, view_ventas_detalle.fact_subtotal, view_ventas_detalle.prod_id, view_ventas_detalle.fact_recargo, view_ventas_detalle.fact_tipo, conf_com.com_mail, view_ventas_detalle.clie_telefono, view_ventas_detalle.clie_id, view_ventas_detalle.clie_telefono2, view_ventas_detalle.clie_cuit, view_ventas_detalle.clie_tipo_doc, view_ventas_detalle.clie_mail, view_ventas_detalle.clie_cp, conf_com.enc_remito, view_ventas_detalle.fact_numero, view_ventas_detalle.fact_talonario, view_ventas_detalle.pto_venta, conf_com.logo, productos_imagen.imagen, view_ventas_detalle.com_id  FROM   (view_ventas_detalle view_ventas_detalle INNER JOIN conf_com conf_com ON view_ventas_detalle.com_id=conf_com.com_id) LEFT JOIN productos_imagen productos_imagen ON view_ventas_detalle.prod_id=productos_imagen.prod_id AND view_ventas_detalle.vps_id=productos_imagen.vps_id   WHERE   numero= " & unNumeroVenta & " "
        ' The report is created before Try, so the Finally below only runs once it exists and
        ' needs no Nothing check, unlike the invoice routine.
        Dim rsDatos As New imp_REMITO_v2_CON_IMAGEN
        Try
        ' The adapter opens and closes its own connection; Fill loads one row per detail line of
        ' the sale, with company and customer columns repeated on each row.
        Dim myDataAdapter As New Odbc.OdbcDataAdapter(CadenaSQL, CONN_STRING)
        Dim myData As New DataTable()
        myDataAdapter.Fill(myData)

        ''ESTO ES PARA CONECTAR EL REPORTE A LA BASE DE DATOS
        Dim reportTables As CrystalDecisions.CrystalReports.Engine.Tables
        Dim reportTable As CrystalDecisions.CrystalReports.Engine.Table
        Dim tableLogonInfos As New CrystalDecisions.Shared.TableLogOnInfos
        Dim tableLogonInfo As New CrystalDecisions.Shared.TableLogOnInfo
        Dim connectionInfo As New CrystalDecisions.Shared.ConnectionInfo

        ' Each table in the report's embedded database definition gets the same ConnectionInfo, so
        ' the report and the application refer to the same server and database.
        reportTables = rsDatos.Database.Tables
        For Each reportTable In reportTables
            tableLogonInfo = reportTable.LogOnInfo
            connectionInfo.ServerName = vsistema_DSN
            connectionInfo.DatabaseName = vdb
            connectionInfo.IntegratedSecurity = True
            tableLogonInfo.ConnectionInfo = connectionInfo
            reportTable.ApplyLogOnInfo(tableLogonInfo)
            Dim rptTableName As String = reportTable.Location.Substring(reportTable.Location.LastIndexOf(".") + 1)
        Next

        Dim vAccion As String = "Impresion de Remito con Imagenes | " & unTipo

        ' The history row is written before any export or print, so a later failure still leaves a
        ' logged action. The user name and action text have single quotes doubled to keep the SQL
        ' literals intact. For example, unTipo "PDF" logs "Impresion de Remito con Imagenes |
        ' PDF".
        ExecuteSimple("INSERT INTO factura_hist (fact_id, hst_user, hst_accion, ent_id)  VALUES('" & unNumeroVenta & "', '" & Replace(vclass_login.NombreUsuario, "'", "''") & "','" & Replace(vAccion, "'", "''") & "', " & vclass_login.ent_id & ")")

        ' Only the exact strings "XLS" and "PDF" export to disk; any other value, including an
        ' empty string, sends the report to a printer.
        Select Case unTipo
            Case "XLS"

                Dim DiskOpts As New CrystalDecisions.Shared.DiskFileDestinationOptions
                Dim excelFormatOpts As New CrystalDecisions.Shared.ExcelFormatOptions


                ' SetDataSource makes the report use the rows already loaded in myData, and
                ' Refresh is called on it before the export.
                rsDatos.SetDataSource(myData)
                rsDatos.Refresh()

                ' unPath is the full target file name; it is used only by the two export branches
                ' and ignored when printing.
                DiskOpts.DiskFileName = unPath

                With rsDatos.ExportOptions
                    .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
                    .ExportFormatType = CrystalDecisions.Shared.ExportFormatType.Excel
                    .DestinationOptions = DiskOpts
                    .FormatOptions = excelFormatOpts
                End With

                rsDatos.Export()


            Case "PDF"

                Dim DiskOpts As New CrystalDecisions.Shared.DiskFileDestinationOptions
                Dim PdfFormatOpts As New CrystalDecisions.Shared.PdfRtfWordFormatOptions


                rsDatos.SetDataSource(myData)
                rsDatos.Refresh()

                DiskOpts.DiskFileName = unPath

                With rsDatos.ExportOptions
                    .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
                    .ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat
                    .DestinationOptions = DiskOpts
                    .FormatOptions = PdfFormatOpts
                End With

                rsDatos.Export()


            Case Else
                ' The setting "Impresora por defecto" maps to ImpresoraPorDefecto(), and any other
                ' value is used as the printer name. IIf evaluates both arguments, so
                ' ImpresoraPorDefecto() is called even when a named printer is configured.
                rsDatos.PrintOptions.PrinterName = IIf(inicioCentral.sys_imp_Remito = "Impresora por defecto", ImpresoraPorDefecto(), inicioCentral.sys_imp_Remito)
                rsDatos.SetDataSource(myData)
                rsDatos.Refresh()
                ' Prints sys_can_rem copies, uncollated; start and end page 0 make Crystal print
                ' every page.
                rsDatos.PrintToPrinter(inicioCentral.sys_can_rem, False, 0, 0)
        End Select

        Finally
            ' There is no Catch, so any exception still reaches the caller after the report engine
            ' resources are released here.
            rsDatos.Close()
            rsDatos.Dispose()
        End Try

    End Sub

    ''''''Impresion de Factura C
    Public Sub ImpresionFacturaElectronicaC(ByVal unNumeroVenta As Double, ByVal unTipo As String, ByVal unPath As String, ByVal TipoFact As String)
        ' rsDatos is untyped, so every call on it below is late-bound; the three invoice report
        ' classes only need to share the member names used here.
        Dim rsDatos

        Dim CadenaSQL As String = ""
        ' The numbering setting is embedded as a constant column, tipo_numeracion, so the report
        ' layout can read it from each row.
        Dim tipo_numeracion As String = vTipoNumeracion_CONFIG

        ' The two queries differ only in the constant fact_numero column: 1 when imp_fact_rem is
        ' 1, else 0. Unlike the delivery note, conf_com is joined on ent_id rather than com_id.
        If inicioCentral.imp_fact_rem = 1 Then
            CadenaSQL = "SELECT 1 as fact_numero, conf_com.com_nombre, conf_com.com_direccion, conf_com.com_telefono, view_ventas_detalle.Numero, view_ventas_detalle.Fecha, view_ventas_detalle.FormaPago, view_ventas_detalle.cliente, view_ventas_detalle.prod_desc, view_ventas_detalle.prod_cant, view_ventas_detalle.prod_preciou, view_ventas_detalle.clie_localidad, view_ventas_detalle.clie_iva, view_ventas_detalle.clie_direccion, view_ventas_detalle.fact_fecha_facturacion, conf_com.com_cuit, view_ventas_detalle.Total, view_ventas_detalle.fact_obs, view_ventas_detalle.cae, view_ventas_detalle.fact_desc, view_ventas_detalle.fiscal_iva, conf_com.com_ib, conf_com.com_iniact , view_ventas_detalle.fiscal_numero, view_ventas_detalle.pto_venta, view_ventas_detalle.fiscal_total,fact_iva, cae_venc, codigo_afip, clie_cuit, fact_recargo, fact_desc,fact_subtotal, fact_tipo, com_mail,fact_talonario, '" & tipo_numeracion & "' as tipo_numeracion      ,view_ventas_detalle.ent_id  ,view_ventas_detalle.com_id               , imagen_qr   , '' as mesa_id ,abona_con  ,fact_tipo , nota_credito_nro                FROM   view_ventas_detalle view_ventas_detalle INNER JOIN conf_com conf_com ON view_ventas_detalle.ent_id=conf_com.ent_id  WHERE   numero= " & unNumeroVenta & " "
        Else
            CadenaSQL = "SELECT 0 as fact_numero, conf_com.com_nombre, conf_com.com_direccion, conf_com.com_telefono, view_ventas_detalle.Numero, view_ventas_detalle.Fecha, view_ventas_detalle.FormaPago, view_ventas_detalle.cliente, view_ventas_detalle.prod_desc, view_ventas_detalle.prod_cant, view_ventas_detalle.prod_preciou, view_ventas_detalle.clie_localidad, view_ventas_detalle.clie_iva, view_ventas_detalle.clie_direccion, view_ventas_detalle.fact_fecha_facturacion, conf_com.com_cuit, view_ventas_detalle.Total, view_ventas_detalle.fact_obs, view_ventas_detalle.cae, view_ventas_detalle.fact_desc, view_ventas_detalle.fiscal_iva, conf_com.com_ib, conf_com.com_iniact , view_ventas_detalle.fiscal_numero, view_ventas_detalle.pto_venta, view_ventas_detalle.fiscal_total,fact_iva, cae_venc, codigo_afip, clie_cuit, fact_recargo, fact_desc,fact_subtotal, fact_tipo, com_mail ,fact_talonario, '" & tipo_numeracion & "' as tipo_numeracion                       ,view_ventas_detalle.ent_id  ,view_ventas_detalle.com_id  , imagen_qr    , '' as mesa_id ,abona_con  ,fact_tipo , nota_credito_nro         FROM   view_ventas_detalle view_ventas_detalle INNER JOIN conf_com conf_com ON view_ventas_detalle.ent_id=conf_com.ent_id  WHERE   numero= " & unNumeroVenta & " "
        End If

        Try
        ' fac_format selects the layout; "Factura A4" and any unrecognised value both use
        ' imp_factura_C_AFIP_v2.
        Select Case inicioCentral.fac_format
            Case "Factura A4"
                rsDatos = New imp_factura_C_AFIP_v2
            Case "Factura Ticket 80cm"
                rsDatos = New imp_factura_C_AFIP_80cm
            Case "Factura Ticket 80cm con logo"
                rsDatos = New imp_factura_C_AFIP_80cm_logo

            Case Else
                rsDatos = New imp_factura_C_AFIP_v2
        End Select

        Dim myDataAdapter As New Odbc.OdbcDataAdapter(CadenaSQL, CONN_STRING)
        Dim myData As New DataTable()
        ' Fill runs after the layout is chosen, so a failing query still reaches Finally with
        ' rsDatos set.
        myDataAdapter.Fill(myData)

        Dim vAccion As String = "Impresion de Factura C | " & unTipo

        ' Logged before output, as for the delivery note; for example unTipo "XLS" records
        ' "Impresion de Factura C | XLS".
        ExecuteSimple("INSERT INTO factura_hist (fact_id, hst_user, hst_accion, ent_id)  VALUES('" & unNumeroVenta & "', '" & Replace(vclass_login.NombreUsuario, "'", "''") & "','" & Replace(vAccion, "'", "''") & "', " & vclass_login.ent_id & ")")


        Dim reportTables As CrystalDecisions.CrystalReports.Engine.Tables
        Dim reportTable As CrystalDecisions.CrystalReports.Engine.Table
        Dim tableLogonInfos As New CrystalDecisions.Shared.TableLogOnInfos
        Dim tableLogonInfo As New CrystalDecisions.Shared.TableLogOnInfo
        Dim connectionInfo As New CrystalDecisions.Shared.ConnectionInfo

        ' Same per-table logon as the delivery note, applied to whichever layout was created
        ' above.
        reportTables = rsDatos.Database.Tables
        For Each reportTable In reportTables
            tableLogonInfo = reportTable.LogOnInfo
            connectionInfo.ServerName = vsistema_DSN
            connectionInfo.DatabaseName = vdb
            connectionInfo.IntegratedSecurity = True
            tableLogonInfo.ConnectionInfo = connectionInfo
            reportTable.ApplyLogOnInfo(tableLogonInfo)
            Dim rptTableName As String = reportTable.Location.Substring(reportTable.Location.LastIndexOf(".") + 1)
        Next

        Select Case unTipo
            Case "XLS"

                Dim DiskOpts As New CrystalDecisions.Shared.DiskFileDestinationOptions
                Dim excelFormatOpts As New CrystalDecisions.Shared.ExcelFormatOptions


                rsDatos.SetDataSource(myData)
                rsDatos.Refresh()
                ' The first report parameter receives TipoFact. It is set after Refresh, which in
                ' Crystal discards current parameter values, so reversing the order could leave
                ' the parameter empty at export.
                rsDatos.SetParameterValue(0, TipoFact)

                DiskOpts.DiskFileName = unPath

                With rsDatos.ExportOptions
                    .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
                    .ExportFormatType = CrystalDecisions.Shared.ExportFormatType.Excel
                    .DestinationOptions = DiskOpts
                    .FormatOptions = excelFormatOpts
                End With

                rsDatos.Export()

            Case "PDF"

                Dim DiskOpts As New CrystalDecisions.Shared.DiskFileDestinationOptions
                Dim PdfFormatOpts As New CrystalDecisions.Shared.PdfRtfWordFormatOptions


                rsDatos.SetDataSource(myData)
                rsDatos.Refresh()
                ' The same parameter order applies to the PDF export: data source, Refresh, then
                ' TipoFact.
                rsDatos.SetParameterValue(0, TipoFact)

                DiskOpts.DiskFileName = unPath

                With rsDatos.ExportOptions
                    .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
                    .ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat
                    .DestinationOptions = DiskOpts
                    .FormatOptions = PdfFormatOpts
                End With

                rsDatos.Export()


            Case Else
                ' Invoices print on ImpresoraFacturaB() with sys_can_fb copies, rather than on the
                ' printer and copy count configured for delivery notes.
                rsDatos.PrintOptions.PrinterName = ImpresoraFacturaB()
                rsDatos.SetDataSource(myData)
                rsDatos.Refresh()
                rsDatos.SetParameterValue(0, TipoFact)
                ' Start and end page 0 print all pages, uncollated.
                rsDatos.PrintToPrinter(inicioCentral.sys_can_fb, False, 0, 0)
        End Select
        Finally
            ' rsDatos is still Nothing if one of the report constructors throws, so the check
            ' keeps Finally from raising a second exception over the original one.
            If rsDatos IsNot Nothing Then
                rsDatos.Close()
                rsDatos.Dispose()
            End If
        End Try
    End Sub

End Module
