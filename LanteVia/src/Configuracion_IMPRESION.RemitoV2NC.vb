' Both procedures turn one sale number into a printed or exported Crystal Reports document. Each
' builds a SELECT over view_ventas_detalle joined to conf_com and fills a DataTable through ODBC.
' It picks a report layout from the settings held in inicioCentral and points every report table
' at the configured DSN and database. It then writes an Excel or PDF file at the given path, or
' sends copies to a printer. The invoice procedure also writes a row to factura_hist and passes
' TipoFact as the first report parameter. Both close and dispose the report in Finally.
Imports ZedGraph
Imports System.Data.Odbc
Imports CrystalDecisions.ReportSource
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Module Configuracion_IMPRESION
    'impresiones
    Sub ImpresionREMITO_v2_NC(ByVal unNumeroVenta As Double, ByVal unTipo As String, ByVal unPath As String, ByVal conPrecio As Integer)
        Dim unComando As String = ""
        ' The configured numbering type is put into the query as a literal column,
        ' tipo_numeracion, so every row carries it and the report can read it from the data.
        Dim vTipoNumeracion As String = vTipoNumeracion_CONFIG

        ' The two queries list the same columns and differ only in the constant fact_numero. With
        ' conPrecio = 1 every row has fact_numero = 1; any other value, including 0 or 2, gives 0.
        ' This lets one layout decide from the data what to show.
        If conPrecio = 1 Then
            ' The sale number is concatenated straight into the text. For example, 1523 gives
            ' "WHERE numero= 1523 ". f_cliente_deuda is evaluated for each detail row and returned
            ' as fnc_monto.
            unComando = "SELECT 1 fact_numero, conf_com.com_nombre, conf_com.com_direccion, conf_com.com_telefono, view_ventas_detalle.Numero, " &
                     "view_ventas_detalle.Fecha, view_ventas_detalle.FormaPago, view_ventas_detalle.cliente, view_ventas_detalle.prod_desc, view_ventas_detalle.prod_cant, view_ventas_detalle.prod_preciou, " &
                         "view_ventas_detalle.clie_localidad, view_ventas_detalle.clie_iva, view_ventas_detalle.clie_direccion, " &
                     "view_ventas_detalle.fact_fecha_facturacion, conf_com.com_cuit, view_ventas_detalle.Total, view_ventas_detalle.fact_obs," &
                         " view_ventas_detalle.cae, view_ventas_detalle.fact_desc, view_ventas_detalle.fiscal_iva, fact_subtotal," &
                         "conf_com.logo , prod_id, fact_recargo, fact_desc,fact_subtotal , fact_tipo , com_mail," &
                         "clie_tipo_doc , clie_mail, clie_cp, clie_id ,clie_telefono2   , clie_telefono, clie_tipo_doc, clie_cuit , enc_remito , " &
                         "                  f_cliente_deuda(clie_id) as fnc_monto ," &
                         "fact_talonario, '" & vTipoNumeracion & "' as tipo_numeracion           ,view_ventas_detalle.ent_id " &
                         " ,view_ventas_detalle.com_id                  " &
                    " FROM   view_ventas_detalle view_ventas_detalle INNER JOIN conf_com conf_com ON view_ventas_detalle.ent_id=conf_com.ent_id   " &
                    "WHERE   numero= " & unNumeroVenta & " "
        Else

            unComando = "SELECT 0 as fact_numero, conf_com.com_nombre, conf_com.com_direccion, conf_com.com_telefono, view_ventas_detalle.Numero, " &
                     "view_ventas_detalle.Fecha, view_ventas_detalle.FormaPago, view_ventas_detalle.cliente, view_ventas_detalle.prod_desc, view_ventas_detalle.prod_cant, view_ventas_detalle.prod_preciou, " &
                         "view_ventas_detalle.clie_localidad, view_ventas_detalle.clie_iva, view_ventas_detalle.clie_direccion, " &
                     "view_ventas_detalle.fact_fecha_facturacion, conf_com.com_cuit, view_ventas_detalle.Total, view_ventas_detalle.fact_obs," &
                         " view_ventas_detalle.cae, view_ventas_detalle.fact_desc, view_ventas_detalle.fiscal_iva, fact_subtotal," &
                         "conf_com.logo , prod_id, fact_recargo, fact_desc,fact_subtotal , fact_tipo , com_mail," &
                         "clie_tipo_doc , clie_mail, clie_cp, clie_id ,clie_telefono2   , clie_telefono, clie_tipo_doc, clie_cuit , enc_remito " &
                         "                , f_cliente_deuda(clie_id) as fnc_monto ," &
                         "fact_talonario, '" & vTipoNumeracion & "' as tipo_numeracion            ,view_ventas_detalle.ent_id " &
                          " ,view_ventas_detalle.com_id                   " &
                     " FROM   view_ventas_detalle view_ventas_detalle INNER JOIN conf_com conf_com ON view_ventas_detalle.ent_id=conf_com.ent_id   " &
                    "WHERE   numero= " & unNumeroVenta & " "
        End If

        ' The report is typed as Object, so Close, Database, SetDataSource and the other members
        ' below are resolved at run time through late binding.
        Dim repREMITO As Object
        ' The match is exact and case sensitive. Some names share a class: "Remito A4" and "Remito
        ' A4 Sin Datos" both give imp_REMITO_v2_NC, and both Simple variants give
        ' imp_REMITO_v2_Simple. Any unlisted text falls back to imp_REMITO_v2_NC.
        Select Case inicioCentral.rem_format
            Case "Remito A4" : repREMITO = New imp_REMITO_v2_NC
            Case "Remito A4 Sin Datos" : repREMITO = New imp_REMITO_v2_NC
            Case "Remito Simple" : repREMITO = New imp_REMITO_v2_Simple
            Case "Remito Simple A4" : repREMITO = New imp_REMITO_v2_Simple
            Case "Remito Comandera 80mm" : repREMITO = New imp_REMITO_v2_80cm
            Case "Remito Comandera 80mm Sin Datos" : repREMITO = New imp_REMITO_v2_80cm_sin_datos
            Case "Remito Comandera 80mm con logo" : repREMITO = New imp_REMITO_v2_80cm_logo
            Case "Remito Doble Horizontal" : repREMITO = New imp_REMITO_v2_horiz
            Case "Remito Comandera 55mm" : repREMITO = New imp_REMITO_v2_55cm
            Case "Remito Estrecho" : repREMITO = New imp_REMITO_v2_Comprimido
            Case Else : repREMITO = New imp_REMITO_v2_NC
        End Select

        ' Company code 1418 overrides whatever rem_format chose. The report built above is closed
        ' and disposed first, so only the replacement stays open.
        If inicioCentral.com_empcodigo = 1418 Then
            repREMITO.Close()
            repREMITO.Dispose()
            repREMITO = New imp_REMITO_v2_alnotro
        End If
        ' The report exists before this block, so Finally always has an object to close. Query,
        ' export and print errors still reach the caller after that cleanup.
        Try

        ' Fill opens and closes the connection by itself. An unknown sale number gives an empty
        ' table, and the report is still bound and produced.
        Dim da As New OdbcDataAdapter(unComando, class_ConexionODBC.CONN_STRING)
        Dim ds As New DataTable
        da.Fill(ds)

        Dim myTablesRemito As Tables
        Dim myTableRemito As CrystalDecisions.CrystalReports.Engine.Table
        Dim myTableLogonInfosRemito As TableLogOnInfos
        Dim myTableLogonInfoRemito As TableLogOnInfo
        Dim myConnectionInforemito As ConnectionInfo
        Dim rutaReporte As String

        myTableLogonInfosRemito = New TableLogOnInfos
        myTableLogonInfoRemito = New TableLogOnInfo
        myConnectionInforemito = New ConnectionInfo
        ' The same ConnectionInfo instance is filled in and applied to each table in the report.
        ' ServerName receives the DSN name, not a host name.
        myTablesRemito = repREMITO.Database.Tables

        For Each myTableRemito In myTablesRemito
            myTableLogonInfoRemito = myTableRemito.LogOnInfo
            myConnectionInforemito.ServerName = vsistema_DSN
            myConnectionInforemito.DatabaseName = class_ConexionODBC.vdb
            myConnectionInforemito.IntegratedSecurity = True
            myTableLogonInfoRemito.ConnectionInfo = myConnectionInforemito
            myTableRemito.ApplyLogOnInfo(myTableLogonInfoRemito)
            rutaReporte = myTableRemito.Location.Substring(myTableRemito.Location.LastIndexOf(".") + 1)
        Next

        ' Only the exact strings "XLS" and "PDF" export to a file. Any other value, including an
        ' empty string, prints.
        Select Case unTipo

            Case "XLS"
                Dim DiskOptionsremito As New DiskFileDestinationOptions
                Dim EOptsremito As ExportOptions
                Dim DFOPTremito As New ExcelFormatOptions

                ' The DataTable is bound before Refresh and Export, so the report renders these
                ' rows instead of querying on its own.
                repREMITO.SetDataSource(ds)
                repREMITO.Refresh()
                ''exportar e imprimir el procedimiento para un reporte dado
                DiskOptionsremito.DiskFileName = unPath
                ' The report's own ExportOptions object is changed in place. Export then writes to
                ' unPath in the chosen format.
                EOptsremito = repREMITO.ExportOptions
                With EOptsremito
                    .ExportDestinationType = ExportDestinationType.DiskFile
                    .ExportFormatType = ExportFormatType.Excel
                    .DestinationOptions = DiskOptionsremito
                    .FormatOptions = DFOPTremito
                End With
                repREMITO.Export()

            Case "PDF"
                Dim DiskOptions2 As New DiskFileDestinationOptions
                Dim EOptsrIVA As ExportOptions
                Dim DFOPT2 As New PdfRtfWordFormatOptions
                repREMITO.SetDataSource(ds)
                repREMITO.Refresh()

                ''exportar e imprimir el procedimiento para un reporte dado
                DiskOptions2.DiskFileName = unPath
                EOptsrIVA = repREMITO.ExportOptions
                With EOptsrIVA
                    .ExportDestinationType = ExportDestinationType.DiskFile
                    .ExportFormatType = ExportFormatType.PortableDocFormat
                    .DestinationOptions = DiskOptions2
                    .FormatOptions = DFOPT2
                End With
                repREMITO.Export()

            Case Else
                ' IIf evaluates both arguments, so ImpresoraPorDefecto() is called even when a
                ' named printer is configured. Only the text "Impresora por defecto" selects its
                ' result.
                repREMITO.PrintOptions.PrinterName = IIf(inicioCentral.sys_imp_Remito = "Impresora por defecto", ImpresoraPorDefecto(), inicioCentral.sys_imp_Remito)
                repREMITO.SetDataSource(ds)
                repREMITO.Refresh()
                ' The copy count comes from sys_can_rem and copies are not collated. Start and end
                ' page 0 print all pages.
                repREMITO.PrintToPrinter(inicioCentral.sys_can_rem, False, 0, 0)
        End Select
        Finally
            ' Cleanup runs whether the export or print succeeded or threw.
            repREMITO.Close()
            repREMITO.Dispose()
        End Try

    End Sub


    'imprimir facturas e boleta
    Sub ImpresionFacturaElectronicaB(ByVal unNumeroVenta As Double, ByVal unTipo As String, ByVal unPath As String, ByVal TipoFact As String)

        Dim unComando As String = ""
        Dim vTipoNumeracion As String = vTipoNumeracion_CONFIG

        ' Either branch yields a column aliased mesa_id, so the result set has the same shape. It
        ' holds an empty string when imp_um is "NO", otherwise the product's unit from
        ' view_productos, limited to one row per product.
        Dim prod_um As String
        If inicioCentral.imp_um = "NO" Then
            prod_um = "''"
        Else
            prod_um = " (select unidad from view_productos h where h.prod_id = view_ventas_detalle.prod_id limit 1  ) "
        End If


        ' Here the fact_numero flag comes from the global imp_fact_rem setting instead of a
        ' parameter. The two queries are otherwise identical, including the embedded prod_um
        ' expression.
        If inicioCentral.imp_fact_rem = 1 Then

            unComando = "SELECT 1 as fact_numero, conf_com.com_nombre, conf_com.com_direccion, conf_com.com_telefono, view_ventas_detalle.Numero, " &
                    "view_ventas_detalle.Fecha, view_ventas_detalle.FormaPago, view_ventas_detalle.cliente, view_ventas_detalle.prod_desc, view_ventas_detalle.prod_cant, view_ventas_detalle.prod_preciou, " &
                        "view_ventas_detalle.clie_localidad, view_ventas_detalle.clie_iva, view_ventas_detalle.clie_direccion, " &
                    "view_ventas_detalle.fact_fecha_facturacion, conf_com.com_cuit, view_ventas_detalle.Total, view_ventas_detalle.fact_obs," &
                        " view_ventas_detalle.cae, view_ventas_detalle.fact_desc, view_ventas_detalle.fiscal_iva, conf_com.com_ib, conf_com.com_iniact , " &
                        "view_ventas_detalle.fiscal_numero, view_ventas_detalle.pto_venta, view_ventas_detalle.fiscal_total,fact_iva, cae_venc, codigo_afip, clie_cuit, fact_recargo, fact_desc," &
                        "fact_subtotal, fact_tipo, com_mail," &
                    "fact_talonario, '" & vTipoNumeracion & "' as tipo_numeracion     ,view_ventas_detalle.ent_id  ,view_ventas_detalle.com_id , imagen_qr    , " & prod_um & " as mesa_id ,abona_con  ,fact_tipo , nota_credito_nro                         " &
                    "FROM   view_ventas_detalle view_ventas_detalle INNER JOIN conf_com conf_com ON view_ventas_detalle.ent_id=conf_com.ent_id  " &
                    "WHERE   numero= " & unNumeroVenta & " "
        Else
            unComando = "SELECT 0 as fact_numero, conf_com.com_nombre, conf_com.com_direccion, conf_com.com_telefono, view_ventas_detalle.Numero, " &
                    "view_ventas_detalle.Fecha, view_ventas_detalle.FormaPago, view_ventas_detalle.cliente, view_ventas_detalle.prod_desc, view_ventas_detalle.prod_cant, view_ventas_detalle.prod_preciou, " &
                        "view_ventas_detalle.clie_localidad, view_ventas_detalle.clie_iva, view_ventas_detalle.clie_direccion, " &
                    "view_ventas_detalle.fact_fecha_facturacion, conf_com.com_cuit, view_ventas_detalle.Total, view_ventas_detalle.fact_obs," &
                        " view_ventas_detalle.cae, view_ventas_detalle.fact_desc, view_ventas_detalle.fiscal_iva, conf_com.com_ib, conf_com.com_iniact , " &
                        "view_ventas_detalle.fiscal_numero, view_ventas_detalle.pto_venta, view_ventas_detalle.fiscal_total,fact_iva, cae_venc, codigo_afip, clie_cuit, fact_recargo, fact_desc," &
                        "fact_subtotal, fact_tipo, com_mail ,fact_talonario, '" & vTipoNumeracion & "' as tipo_numeracion     ,view_ventas_detalle.ent_id  ,view_ventas_detalle.com_id  , imagen_qr   , " & prod_um & " as mesa_id  ,abona_con ,fact_tipo , nota_credito_nro        " &
                    "FROM   view_ventas_detalle view_ventas_detalle INNER JOIN conf_com conf_com ON view_ventas_detalle.ent_id=conf_com.ent_id  " &
                    "WHERE   numero= " & unNumeroVenta & " "
        End If

        Dim repFactB As Object
        ' Unknown or empty fac_format values fall back to imp_factura_B_AFIP_v2, the same class
        ' used for "Factura A4".
        Select Case inicioCentral.fac_format
            Case "Factura A4" : repFactB = New imp_factura_B_AFIP_v2
            Case "Factura Ticket 80cm" : repFactB = New imp_factura_B_AFIP_80cm
            Case "Factura Ticket 80cm con logo" : repFactB = New imp_factura_B_AFIP_80cm_logo
            Case Else : repFactB = New imp_factura_B_AFIP_v2
        End Select
        ' The report is already built here, so Finally can always close it.
        Try

        Dim da As New OdbcDataAdapter(unComando, class_ConexionODBC.CONN_STRING)
        Dim ds As New DataTable
        da.Fill(ds)

        ' The history row is written after the data is read but before any export or print. An
        ' action is therefore logged even when the later step fails. The action text records the
        ' output type, e.g. "Impresion de Factura B | PDF".
        Dim accion As String = "Impresion de Factura B | " & unTipo
        ' Single quotes in the user name and action are doubled, so O'Neil is stored as 'O''Neil'.
        ' The sale number is sent as quoted text and ent_id as a bare number.
        unComando = "INSERT INTO factura_hist" &
                    " (fact_id, hst_user, hst_accion, ent_id) " &
                    " VALUES('" & unNumeroVenta & "', '" & Replace(vclass_login.NombreUsuario, "'", "''") & "','" & Replace(accion, "'", "''") & "', " & vclass_login.ent_id & ")"
        class_ConexionODBC.ExecuteSimple(unComando)

        Dim myTables As Tables
        Dim myTable As CrystalDecisions.CrystalReports.Engine.Table
        Dim myTableLogonInfos As TableLogOnInfos
        Dim myTableLogonInfo As TableLogOnInfo
        Dim myConnectionInfo As ConnectionInfo
        Dim rutaReporte As String

        myTableLogonInfos = New TableLogOnInfos
        myTableLogonInfo = New TableLogOnInfo
        myConnectionInfo = New ConnectionInfo
        ' Each table's logon is pointed at the configured DSN and database, as in the remito
        ' procedure.
        myTables = repFactB.Database.Tables

        For Each myTable In myTables
            myTableLogonInfo = myTable.LogOnInfo
            myConnectionInfo.ServerName = vsistema_DSN
            myConnectionInfo.DatabaseName = class_ConexionODBC.vdb
            myConnectionInfo.IntegratedSecurity = True
            myTableLogonInfo.ConnectionInfo = myConnectionInfo
            myTable.ApplyLogOnInfo(myTableLogonInfo)
            rutaReporte = myTable.Location.Substring(myTable.Location.LastIndexOf(".") + 1)
        Next

        Select Case unTipo

            Case "XLS"
                Dim DiskOptionsRTAXLS As New DiskFileDestinationOptions
                Dim EOptsRTAXLS As ExportOptions
                Dim DFOPTRTAXLS As New ExcelFormatOptions

                repFactB.SetDataSource(ds)
                repFactB.Refresh()
                ' Parameter index 0 is the first parameter field of the report. It is set after
                ' binding and refresh in all three branches, so the type passed in TipoFact
                ' reaches the output.
                repFactB.SetParameterValue(0, TipoFact)

                ''exportar e imprimir el procedimiento para un reporte dado
                DiskOptionsRTAXLS.DiskFileName = unPath
                EOptsRTAXLS = repFactB.ExportOptions
                With EOptsRTAXLS
                    .ExportDestinationType = ExportDestinationType.DiskFile
                    .ExportFormatType = ExportFormatType.Excel
                    .DestinationOptions = DiskOptionsRTAXLS
                    .FormatOptions = DFOPTRTAXLS
                End With
                repFactB.Export()

            Case "PDF"
                Dim DiskOptionRTAPDF As New DiskFileDestinationOptions
                Dim EOptsRTAPDF As ExportOptions
                Dim DFOPTRTAPDF As New PdfRtfWordFormatOptions

                repFactB.SetDataSource(ds)
                repFactB.Refresh()
                repFactB.SetParameterValue(0, TipoFact)

                ''exportar e imprimir el procedimiento para un reporte dado
                DiskOptionRTAPDF.DiskFileName = unPath
                EOptsRTAPDF = repFactB.ExportOptions
                With EOptsRTAPDF
                    .ExportDestinationType = ExportDestinationType.DiskFile
                    .ExportFormatType = ExportFormatType.PortableDocFormat
                    .DestinationOptions = DiskOptionRTAPDF
                    .FormatOptions = DFOPTRTAPDF
                End With
                repFactB.Export()

            Case Else

                ' The invoice printer comes from ImpresoraFacturaB(), and the copy count from
                ' sys_can_fb. Both are separate from the remito settings.
                repFactB.PrintOptions.PrinterName = ImpresoraFacturaB()
                repFactB.SetDataSource(ds)
                repFactB.Refresh()
                repFactB.SetParameterValue(0, TipoFact)
                repFactB.PrintToPrinter(inicioCentral.sys_can_fb, False, 0, 0)
        End Select
        Finally
            ' The report is always released, even when a query, the history insert, an export or a
            ' print throws.
            repFactB.Close()
            repFactB.Dispose()
        End Try

    End Sub

End Module
