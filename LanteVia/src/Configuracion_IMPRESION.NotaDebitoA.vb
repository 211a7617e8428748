' Renders Crystal Reports documents from database rows, then either exports them to a file or
' sends them to a printer. Imprimir_SERVICIO and ImpresionFacturaElectronica_NDA follow the same
' sequence: build the SQL, pick a report class, apply the configured server and database to every
' report table, fill a DataTable over ODBC, bind it, set parameter 0, then export for "XLS"/"PDF"
' or print otherwise, and finally close and dispose the report. AbroReporte_XPRINTER_57x31 takes a
' shorter path: it only fills, binds and prints one label. Format names, printer names and copy
' counts come from inicioCentral, and connection values come from vsistema_DSN, vdb and
' CONN_STRING.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Net.Sockets
Partial Module Configuracion_IMPRESION
    ''' <summary>
    ''' Loads one service record with its company data and renders it with the layout chosen by
    ''' inicioCentral.rem_format. When unTipo is "XLS" or "PDF", the output goes to the file at
    ''' unPath; any other value prints sys_can_rem copies.
    ''' </summary>
    Public Sub Imprimir_SERVICIO(numeroServicio As Double, unTipo As String, unNombre As String, unPath As String)
        Dim Query As String
        ' conf_com is joined on s.ent_id = c.com_id, so the company header and logo match the
        ' service's entity. numeroServicio is concatenated as a number, for example 1234 gives
        ' "serv_id= 1234 ".
        Query = "SELECT serv_id , clie_razsoc,clie_dni,clie_tel,clie_mail,serv_fing,serv_equipo,serv_sn,serv_falla,serv_garantia,serv_humedad,serv_tecnico,serv_estado,serv_reparacion,serv_importe,serv_fretiro,s.ent_id, user_alta, c.com_nombre, c.com_direccion, c.com_telefono, c.com_cuit, c.com_mail, c.logo, codigo_patron " & _
               " FROM view_servicios s INNER JOIN conf_com c ON s.ent_id=c.com_id " & _
               " WHERE   serv_id= " & numeroServicio & " "

        Dim impreso As String = inicioCentral.rem_format

        ' Declared without a type, so every later member call on the report is resolved at run
        ' time.
        Dim Rpt_formato

        ' Both A4 names and any unrecognised value use SERVICIOS_IMPR. All four comandera names
        ' use SERVICIO_IMP_80cm, including the 55mm one.
        Select Case impreso
            Case "Remito A4"
                Rpt_formato = New SERVICIOS_IMPR
            Case "Remito Simple A4"
                Rpt_formato = New SERVICIOS_IMPR
            Case "Remito Comandera 80mm"
                Rpt_formato = New SERVICIO_IMP_80cm
            Case "Remito Comandera 80mm con logo"
                Rpt_formato = New SERVICIO_IMP_80cm
            Case "Remito Comandera 80mm Sin Datos"
                Rpt_formato = New SERVICIO_IMP_80cm
            Case "Remito Comandera 55mm"
                Rpt_formato = New SERVICIO_IMP_80cm
            Case Else
                Rpt_formato = New SERVICIOS_IMPR

        End Select


        Dim MyConnectionInfo As New TableLogOnInfos
        Dim MyTableLogOnInfo As New TableLogOnInfo
        Dim ConnectionInfo As New ConnectionInfo
        Dim MyTables As Tables = Rpt_formato.Database.Tables()
        Dim Table As Table


        ' Every table in the report receives the configured server and database with integrated
        ' security, replacing the connection stored in the report design. One ConnectionInfo
        ' instance is reused for each table.
        For Each Table In MyTables
            MyTableLogOnInfo = Table.LogOnInfo
            ConnectionInfo.ServerName = vsistema_DSN
            ConnectionInfo.DatabaseName = vdb
            ConnectionInfo.IntegratedSecurity = True
            MyTableLogOnInfo.ConnectionInfo = ConnectionInfo
            Table.ApplyLogOnInfo(MyTableLogOnInfo)

            Dim nombreTabla As String = Table.Location.Substring(Table.Location.LastIndexOf(".") + 1)
        Next

        ' The rows come through ODBC with CONN_STRING, independently of the logon info applied
        ' above, and the report is drawn from this DataTable once SetDataSource is called.
        Dim DataAdapter As New Odbc.OdbcDataAdapter(Query, CONN_STRING)
        Dim DataTable As New DataTable
        DataAdapter.Fill(DataTable)


        Select Case unTipo

            Case "XLS"
                Dim DiskOpts As New DiskFileDestinationOptions
                Dim formatOpts As New ExcelFormatOptions

                ' The data source is bound and refreshed before parameter 0 is assigned, so the
                ' refresh does not discard the parameter value. Parameter 0 carries the configured
                ' remito header text.
                Rpt_formato.SetDataSource(DataTable)
                Rpt_formato.Refresh()

                Rpt_formato.SetParameterValue(0, inicioCentral.ctic_enc_rem)

                DiskOpts.DiskFileName = unPath

                ' The export goes to the disk file named in DiskOpts using the Excel format
                ' options.
                With Rpt_formato.ExportOptions
                    .ExportDestinationType = ExportDestinationType.DiskFile
                    .ExportFormatType = ExportFormatType.Excel
                    .DestinationOptions = DiskOpts
                    .FormatOptions = formatOpts
                End With

                Rpt_formato.Export()

            Case "PDF"
                Dim DiskOpts As New DiskFileDestinationOptions

                Dim PdfOpts As New PdfRtfWordFormatOptions

                Rpt_formato.SetDataSource(DataTable)
                Rpt_formato.Refresh()

                Rpt_formato.SetParameterValue(0, inicioCentral.ctic_enc_rem)

                DiskOpts.DiskFileName = unPath

                With Rpt_formato.ExportOptions
                    .ExportDestinationType = ExportDestinationType.DiskFile
                    .ExportFormatType = ExportFormatType.PortableDocFormat
                    .DestinationOptions = DiskOpts
                    .FormatOptions = PdfOpts
                End With

                Rpt_formato.Export()

            Case Else
                ' "Impresora por defecto" is a setting value that selects the system default
                ' printer. IIf evaluates both arguments, so ImpresoraPorDefecto is read even when
                ' a named printer is configured.
                Rpt_formato.PrintOptions.PrinterName = IIf(inicioCentral.sys_imp_Remito = "Impresora por defecto", ImpresoraPorDefecto, inicioCentral.sys_imp_Remito)
                Rpt_formato.SetDataSource(DataTable)
                Rpt_formato.Refresh()
                Rpt_formato.SetParameterValue(0, inicioCentral.ctic_enc_rem)
                ' Start and end pages of 0 print the whole report, uncollated, with the copy count
                ' taken from sys_can_rem.
                Rpt_formato.PrintToPrinter(inicioCentral.sys_can_rem, False, 0, 0)
        End Select

        ' Close unloads the report and Dispose frees its engine resources; both are reached after
        ' whichever output branch ran.
        Rpt_formato.Close()
        Rpt_formato.Dispose()


    End Sub

    ''' <summary>
    ''' Runs the caller's query and prints exactly one copy of the 57x31 barcode label on the
    ''' ctic_imp_eti printer. The query must return the columns the label report expects, because no
    ''' logon info or parameters are applied here.
    ''' </summary>
    Public Sub AbroReporte_XPRINTER_57x31(unaQuery As String)

        Dim rpt As New barcode_xprinter_57x31
        Dim adapter As New Odbc.OdbcDataAdapter(unaQuery, CONN_STRING)
        Dim myDataTable As New DataTable

        adapter.Fill(myDataTable)
        ' Uses the same default-printer rule as the remito printer.
        rpt.PrintOptions.PrinterName = IIf(inicioCentral.ctic_imp_eti = "Impresora por defecto", ImpresoraPorDefecto, inicioCentral.ctic_imp_eti)

        rpt.SetDataSource(myDataTable)
        rpt.Refresh()
        rpt.PrintToPrinter(1, False, 0, 0)
        rpt.Close()
        rpt.Dispose()

    End Sub

    ''' <summary>
    ''' Renders a debit note for sale number unNumeroVenta from view_ventas_detalle rows, logs the
    ''' action in factura_hist, and then exports or prints it. TipoFact becomes report parameter 0.
    ''' </summary>
    Public Sub ImpresionFacturaElectronica_NDA(unNumeroVenta As Double, unTipo As String, unPath As String, TipoFact As String)

        Dim selectFactura As String = ""
        Dim selectFactura_Hist As String
        Dim unString As String
        Dim tipoNumeracion As String = vTipoNumeracion_CONFIG
        Dim rpt_Factura As Object
        ' The two query texts differ only in the constant fact_numero column: 1 when imp_fact_rem
        ' is 1, otherwise 0. This exposes that setting to the report as data.
        If inicioCentral.imp_fact_rem = 1 Then
            ' tipoNumeracion is embedded as a quoted literal with single quotes doubled, for
            ' example O'X becomes 'O''X', so every row carries the configured numbering type.
            selectFactura = "SELECT 1 as fact_numero, conf_com.com_nombre, conf_com.com_direccion, conf_com.com_telefono, view_ventas_detalle.Numero, view_ventas_detalle.Fecha, view_ventas_detalle.FormaPago, view_ventas_detalle.cliente, view_ventas_detalle.prod_desc, view_ventas_detalle.prod_cant as prod_cant, " & _
                 "view_ventas_detalle.prod_preciou as prod_preciou, view_ventas_detalle.clie_localidad, view_ventas_detalle.clie_iva, view_ventas_detalle.clie_direccion, view_ventas_detalle.fact_fecha_facturacion, conf_com.com_cuit, view_ventas_detalle.Total as Total, view_ventas_detalle.fact_obs, view_ventas_detalle.cae, view_ventas_detalle.fact_desc, view_ventas_detalle.fiscal_iva as fiscal_iva, conf_com.com_ib, conf_com.com_iniact , view_ventas_detalle.fiscal_numero, view_ventas_detalle.pto_venta, " &
                 "view_ventas_detalle.fiscal_total as fiscal_total,fact_iva, cae_venc, codigo_afip, clie_cuit, fact_recargo, fact_desc,fact_subtotal, fact_tipo, com_mail,'' as fact_talonario, '" & Replace(tipoNumeracion, "'", "''") & "' as tipo_numeracion " &
                "    ,view_ventas_detalle.ent_id " &
                 " ,view_ventas_detalle.com_id ,prod_preciou_sin_iva as prod_preciou_sin_iva  , imagen_qr   , nota_credito_nro" &
                 "           FROM   view_ventas_detalle view_ventas_detalle INNER JOIN conf_com conf_com ON view_ventas_detalle.ent_id=conf_com.ent_id  WHERE   numero= " & unNumeroVenta & " "
        Else
            selectFactura = "SELECT 0 as fact_numero, conf_com.com_nombre, conf_com.com_direccion, conf_com.com_telefono, view_ventas_detalle.Numero, view_ventas_detalle.Fecha, view_ventas_detalle.FormaPago, view_ventas_detalle.cliente, view_ventas_detalle.prod_desc, view_ventas_detalle.prod_cant as prod_cant, " & _
                 "view_ventas_detalle.prod_preciou as prod_preciou, view_ventas_detalle.clie_localidad, view_ventas_detalle.clie_iva, view_ventas_detalle.clie_direccion, view_ventas_detalle.fact_fecha_facturacion, conf_com.com_cuit, view_ventas_detalle.Total as Total, view_ventas_detalle.fact_obs, view_ventas_detalle.cae, view_ventas_detalle.fact_desc, view_ventas_detalle.fiscal_iva as fiscal_iva, conf_com.com_ib, conf_com.com_iniact , view_ventas_detalle.fiscal_numero, view_ventas_detalle.pto_venta, " &
                 "view_ventas_detalle.fiscal_total as fiscal_total,fact_iva, cae_venc, codigo_afip, clie_cuit, fact_recargo, fact_desc,fact_subtotal, fact_tipo, com_mail,'' as fact_talonario, '" & Replace(tipoNumeracion, "'", "''") & "' as tipo_numeracion " &
                "    ,view_ventas_detalle.ent_id " &
                 " ,view_ventas_detalle.com_id ,prod_preciou_sin_iva as prod_preciou_sin_iva   , imagen_qr  , nota_credito_nro" &
                 "           FROM   view_ventas_detalle view_ventas_detalle INNER JOIN conf_com conf_com ON view_ventas_detalle.ent_id=conf_com.ent_id  WHERE   numero= " & unNumeroVenta & " "
        End If

        ' Every branch, including Case Else, creates imp_factura_A_AFIP_v2, so fac_format does not
        ' change the layout here.
        Select Case inicioCentral.fac_format
            Case "Factura A4"
                rpt_Factura = New imp_factura_A_AFIP_v2

            Case "Factura Ticket 80cm"
                rpt_Factura = New imp_factura_A_AFIP_v2

            Case "Factura Ticket 80cm con logo"
                rpt_Factura = New imp_factura_A_AFIP_v2
            Case Else
                rpt_Factura = New imp_factura_A_AFIP_v2

        End Select


        ' The rows are filled before the log entry is written, so a failing query leaves no
        ' factura_hist row.
        Dim da_Render As New Odbc.OdbcDataAdapter(selectFactura, CONN_STRING)
        Dim dt_Render As New DataTable
        da_Render.Fill(dt_Render)

        'registro el log
        unString = "Impresion de NDA | " & unTipo
        ' The user name and action text have single quotes doubled. The sale number goes in quoted
        ' and ent_id unquoted. The action reads, for example, "Impresion de NDA | PDF". The entry
        ' is written before any export or print is attempted.
        selectFactura_Hist = "INSERT INTO factura_hist (fact_id, hst_user, hst_accion, ent_id) " & " VALUES('" & unNumeroVenta & "', '" & Replace(vclass_login.NombreUsuario, "'", "''") & "','" & Replace(unString, "'", "''") & "', " & vclass_login.ent_id & ")"
        ExecuteSimple(selectFactura_Hist)

        Dim MyConnectionInfo As New TableLogOnInfos
        Dim MyTableLogOnInfo As New TableLogOnInfo
        Dim ConnectionInfo As New ConnectionInfo
        Dim MyTables As Tables = rpt_Factura.Database.Tables()
        Dim Table As Table


        ' Applies the same server, database and integrated security to each invoice report table
        ' as in Imprimir_SERVICIO.
        For Each Table In MyTables
            MyTableLogOnInfo = Table.LogOnInfo
            ConnectionInfo.ServerName = vsistema_DSN
            ConnectionInfo.DatabaseName = vdb
            ConnectionInfo.IntegratedSecurity = True
            MyTableLogOnInfo.ConnectionInfo = ConnectionInfo
            Table.ApplyLogOnInfo(MyTableLogOnInfo)

            Dim nombreTabla As String = Table.Location.Substring(Table.Location.LastIndexOf(".") + 1)
        Next


        Select Case unTipo

            Case "XLS"
                Dim DiskOpts As New DiskFileDestinationOptions
                Dim formatOpts As New ExcelFormatOptions

                ' As with the service report, the data is bound and refreshed before parameter 0
                ' is set.
                rpt_Factura.SetDataSource(dt_Render)
                rpt_Factura.Refresh()

                ' Pasamos si es Original o Duplicado como parametro
                rpt_Factura.SetParameterValue(0, TipoFact)

                DiskOpts.DiskFileName = unPath

                With rpt_Factura.ExportOptions
                    .ExportDestinationType = ExportDestinationType.DiskFile
                    .ExportFormatType = ExportFormatType.Excel
                    .DestinationOptions = DiskOpts
                    .FormatOptions = formatOpts
                End With

                rpt_Factura.Export()

            Case "PDF"

                Dim DiskOpts As New DiskFileDestinationOptions
                Dim PdfOpts As New PdfRtfWordFormatOptions

                rpt_Factura.SetDataSource(dt_Render)
                rpt_Factura.Refresh()

                ' Pasamos si es Original o Duplicado como parametro
                rpt_Factura.SetParameterValue(0, TipoFact)

                DiskOpts.DiskFileName = unPath

                With rpt_Factura.ExportOptions
                    .ExportDestinationType = ExportDestinationType.DiskFile
                    .ExportFormatType = ExportFormatType.PortableDocFormat
                    .DestinationOptions = DiskOpts
                    .FormatOptions = PdfOpts
                End With

                rpt_Factura.Export()

            Case Else

                ' The printer name comes from ImpresoraFacturaA, and the copy count comes from
                ' sys_can_fa.
                rpt_Factura.PrintOptions.PrinterName = ImpresoraFacturaA()
                rpt_Factura.SetDataSource(dt_Render)
                rpt_Factura.Refresh()

                ' Pasamos si es Original o Duplicado como parametro
                rpt_Factura.SetParameterValue(0, TipoFact)

                ' Page range 0 to 0 prints all pages, uncollated.
                rpt_Factura.PrintToPrinter(inicioCentral.sys_can_fa, False, 0, 0)

        End Select

        ' Releases the invoice report after the chosen output completes.
        rpt_Factura.Close()
        rpt_Factura.Dispose()

    End Sub

    End Module
