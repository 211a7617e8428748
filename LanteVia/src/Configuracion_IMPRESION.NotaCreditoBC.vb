' Prints or exports the credit notes of B and C electronic invoices with Crystal Reports. Each of
' the two subs runs the same steps in order: build an ODBC query on view_ventas_detalle_nc joined
' to conf_com, pick a report layout from inicioCentral.fac_format, fill a DataTable, log the
' action in factura_hist, point every report table at the configured DSN and database, then export
' to an XLS or PDF file or send the job to a printer. The subs differ only in the report classes,
' the logged action text and two extra empty columns in the C query. Option Strict Off is needed
' because the report is held in an Object and all its members are late-bound.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.VisualBasic.Compatibility
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.Windows.Forms
Imports System.Type
Partial Module Configuracion_IMPRESION

    ''' <summary>
    ''' Prints or exports the B credit note whose numero equals unNumeroVenta. unTipo "XLS" or "PDF"
    ''' exports to the file named by unPath, and any other value prints, with unPath ignored.
    ''' TipoFact becomes the report's first parameter.
    ''' </summary>
    Public Sub ImpresionFacturaElectronica_NCB(unNumeroVenta As Double, unTipo As String, unPath As String, TipoFact As String)

        Dim consulta As String = ""
        ' Quotes are doubled because the value is pasted inside a quoted SQL literal, so a
        ' configured value like a'b reaches the query as a''b.
        Dim tipo_numeracion As String = Replace(vTipoNumeracion_CONFIG, "'", "''")

        ' The two queries differ only in the constant fact_numero column, 1 when imp_fact_rem is 1
        ' and 0 otherwise.
        If inicioCentral.imp_fact_rem = 1 Then
            ' Quantity, unit price, Total, fiscal_iva and fiscal_total are multiplied by -1, so a
            ' stored quantity of -2 and unit price of -150 arrive in the report as 2 and 150. The
            ' sale number is concatenated straight into the WHERE clause.
            consulta = "SELECT 1 as fact_numero, conf_com.com_nombre, conf_com.com_direccion, conf_com.com_telefono, view_ventas_detalle.Numero, view_ventas_detalle.Fecha, view_ventas_detalle.FormaPago, view_ventas_detalle.cliente, view_ventas_detalle.prod_desc, view_ventas_detalle.prod_cant*-1 as prod_cant, view_ventas_detalle.prod_preciou*-1 as prod_preciou, view_ventas_detalle.clie_localidad, view_ventas_detalle.clie_iva, view_ventas_detalle.clie_direccion, view_ventas_detalle.fact_fecha_facturacion, conf_com.com_cuit, view_ventas_detalle.Total*-1 as Total, view_ventas_detalle.fact_obs, view_ventas_detalle.cae, view_ventas_detalle.fact_desc, view_ventas_detalle.fiscal_iva*-1 as fiscal_iva, conf_com.com_ib, conf_com.com_iniact , view_ventas_detalle.fiscal_numero, view_ventas_detalle.pto_venta, view_ventas_detalle.fiscal_total*-1 as fiscal_total,fact_iva, cae_venc, codigo_afip, clie_cuit, fact_recargo, fact_desc,fact_subtotal, fact_tipo, com_mail,'' as fact_talonario, '" & tipo_numeracion & "' as tipo_numeracion     ,view_ventas_detalle.ent_id  ,view_ventas_detalle.com_id  , imagen_qr  ,nota_credito_nro,fact_tipo                               FROM   view_ventas_detalle_nc view_ventas_detalle INNER JOIN conf_com conf_com ON view_ventas_detalle.ent_id=conf_com.ent_id  WHERE   numero= " & unNumeroVenta & " "
        Else
            consulta = "SELECT 0 as fact_numero, conf_com.com_nombre, conf_com.com_direccion, conf_com.com_telefono, view_ventas_detalle.Numero, view_ventas_detalle.Fecha, view_ventas_detalle.FormaPago, view_ventas_detalle.cliente, view_ventas_detalle.prod_desc, view_ventas_detalle.prod_cant*-1 as prod_cant, view_ventas_detalle.prod_preciou*-1 as prod_preciou, view_ventas_detalle.clie_localidad, view_ventas_detalle.clie_iva, view_ventas_detalle.clie_direccion, view_ventas_detalle.fact_fecha_facturacion, conf_com.com_cuit, view_ventas_detalle.Total*-1 as Total, view_ventas_detalle.fact_obs, view_ventas_detalle.cae, view_ventas_detalle.fact_desc, view_ventas_detalle.fiscal_iva*-1 as fiscal_iva, conf_com.com_ib, conf_com.com_iniact , view_ventas_detalle.fiscal_numero, view_ventas_detalle.pto_venta, view_ventas_detalle.fiscal_total*-1 as fiscal_total,fact_iva, cae_venc, codigo_afip, clie_cuit, fact_recargo, fact_desc,fact_subtotal, fact_tipo, com_mail,'' as fact_talonario, '" & tipo_numeracion & "' as tipo_numeracion     ,view_ventas_detalle.ent_id  ,view_ventas_detalle.com_id  , imagen_qr  ,nota_credito_nro,fact_tipo                              FROM   view_ventas_detalle_nc view_ventas_detalle INNER JOIN conf_com conf_com ON view_ventas_detalle.ent_id=conf_com.ent_id  WHERE   numero= " & unNumeroVenta & " "
        End If

        ' An empty or unrecognised format string falls through to the A4 layout, so a report
        ' object always exists before the Try.
        Dim rep = inicioCentral.fac_format
        Dim imp_factura As Object

        Select Case rep
            Case "Factura A4"
                imp_factura = New imp_factura_B_AFIP_v2
            Case "Factura Ticket 80cm"
                imp_factura = New imp_factura_B_AFIP_80cm
            Case "Factura Ticket 80cm con logo"
                imp_factura = New imp_factura_B_AFIP_80cm_logo
            Case Else
                imp_factura = New imp_factura_B_AFIP_v2
        End Select
        ' The Try starts after the report is created, so the Finally can always close it, even
        ' when the query, the history insert or the export throws.
        Try

        Dim thistable = New DataTable
        Dim adp = New Odbc.OdbcDataAdapter(consulta, class_ConexionODBC.CONN_STRING)
        ' Fill opens and closes its own connection. A number with no matching rows leaves the
        ' table empty, and the history row is still written and the report still runs on zero
        ' rows.
        adp.Fill(thistable)

        Dim Accion As String = "Impresion de NCB | " & unTipo

        ' The history row is written before any printing or export, so it is recorded even if
        ' those later steps fail. The user name and action text are quote-escaped, fact_id is
        ' stored as a quoted string, and ent_id is inserted as a bare number.
        class_ConexionODBC.ExecuteSimple("INSERT INTO factura_hist (fact_id, hst_user, hst_accion, ent_id)  VALUES('" & unNumeroVenta & "', '" & Replace(vclass_login.NombreUsuario, "'", "''") & "','" & Replace(Accion, "'", "''") & "', " & vclass_login.ent_id & ")")

        Dim myConnectionInfo As New ConnectionInfo
        Dim myTableLogOnInfo As New TableLogOnInfo
        Dim MyTableLogOnInfos As New TableLogOnInfos
        Dim myTables As Tables = imp_factura.Database.Tables
        Dim myTable As Table
        ' Each table in the report gets the same ConnectionInfo: server from vsistema_DSN,
        ' database from class_ConexionODBC.vdb, with integrated security. This ties any table the
        ' report reads on its own to the current database and not the one stored in the report
        ' file.
        For Each myTable In myTables
            myTableLogOnInfo = myTable.LogOnInfo
            myConnectionInfo.ServerName = vsistema_DSN
            myConnectionInfo.DatabaseName = class_ConexionODBC.vdb
            myConnectionInfo.IntegratedSecurity = True
            myTableLogOnInfo.ConnectionInfo = myConnectionInfo
            myTable.ApplyLogOnInfo(myTableLogOnInfo)
            Dim unRpt As String = myTable.Location.Substring(myTable.Location.LastIndexOf(".") + 1)
        Next

        ' In each branch the data source is set first, then Refresh, then the parameter. The
        ' parameter is set last, right before output.
        Select Case unTipo
            Case "XLS"
                Dim unDiskOption As New DiskFileDestinationOptions
                Dim unXlsFormat As New ExcelFormatOptions
                imp_factura.SetDataSource(thistable)
                imp_factura.Refresh()
                imp_factura.SetParameterValue(0, TipoFact)
                ' The export overwrites or creates the file at unPath. Its folder must already
                ' exist for Export to succeed.
                unDiskOption.DiskFileName = unPath
                With imp_factura.ExportOptions
                    .ExportDestinationType = ExportDestinationType.DiskFile
                    .ExportFormatType = ExportFormatType.Excel
                    .DestinationOptions = unDiskOption
                    .FormatOptions = unXlsFormat
                End With
                imp_factura.Export()
            Case "PDF"
                Dim unDiskOption As New DiskFileDestinationOptions
                Dim unPdfFormat As New PdfRtfWordFormatOptions
                imp_factura.SetDataSource(thistable)
                imp_factura.Refresh()
                imp_factura.SetParameterValue(0, TipoFact)
                unDiskOption.DiskFileName = unPath
                With imp_factura.ExportOptions
                    .ExportDestinationType = ExportDestinationType.DiskFile
                    .ExportFormatType = ExportFormatType.PortableDocFormat
                    .DestinationOptions = unDiskOption
                    .FormatOptions = unPdfFormat
                End With
                imp_factura.Export()
            Case Else
                ' The printer comes from ImpresoraFacturaB. The copy count comes from sys_can_fb,
                ' collation is off, and start and end pages of 0 print every page.
                imp_factura.PrintOptions.PrinterName = ImpresoraFacturaB()
                imp_factura.SetDataSource(thistable)
                imp_factura.Refresh()
                imp_factura.SetParameterValue(0, TipoFact)
                imp_factura.PrintToPrinter(inicioCentral.sys_can_fb, False, 0, 0)
        End Select
        Finally
            ' Close and Dispose release the report's resources on both the success and the failure
            ' path. A later call must build a new report object.
            imp_factura.Close()
            imp_factura.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Prints or exports the C credit note for unNumeroVenta. It takes the same steps and
    ''' parameters as the B version, using the C report layouts and the "NCC" history text.
    ''' </summary>
    Public Sub ImpresionFacturaElectronica_NCC(unNumeroVenta As Double, unTipo As String, unPath As String, TipoFact As String)

        Dim consulta As String = ""
        ' The value is escaped the same way as in the B version, because it is also embedded as a
        ' SQL string literal.
        Dim tipo_numeracion As String = Replace(vTipoNumeracion_CONFIG, "'", "''")

        If inicioCentral.imp_fact_rem = 1 Then
            ' Same sign flips and imp_fact_rem switch as the B query, plus mesa_id and abona_con
            ' selected as empty strings. The C layouts therefore receive a different column set
            ' than the B ones.
            consulta = "SELECT 1 as fact_numero, conf_com.com_nombre, conf_com.com_direccion, conf_com.com_telefono, view_ventas_detalle.Numero, view_ventas_detalle.Fecha, view_ventas_detalle.FormaPago, view_ventas_detalle.cliente, view_ventas_detalle.prod_desc, view_ventas_detalle.prod_cant*-1 as prod_cant, view_ventas_detalle.prod_preciou*-1 as prod_preciou, view_ventas_detalle.clie_localidad, view_ventas_detalle.clie_iva, view_ventas_detalle.clie_direccion, view_ventas_detalle.fact_fecha_facturacion, conf_com.com_cuit, view_ventas_detalle.Total*-1 as Total, view_ventas_detalle.fact_obs, view_ventas_detalle.cae, view_ventas_detalle.fact_desc, view_ventas_detalle.fiscal_iva*-1 as fiscal_iva, conf_com.com_ib, conf_com.com_iniact , view_ventas_detalle.fiscal_numero, view_ventas_detalle.pto_venta, view_ventas_detalle.fiscal_total*-1 as fiscal_total,fact_iva, cae_venc, codigo_afip, clie_cuit, fact_recargo, fact_desc,fact_subtotal, fact_tipo, com_mail,'' as fact_talonario, '" & tipo_numeracion & "' as tipo_numeracion     ,view_ventas_detalle.ent_id  ,view_ventas_detalle.com_id  , imagen_qr , '' as mesa_id ,'' as abona_con  ,fact_tipo , nota_credito_nro    FROM   view_ventas_detalle_nc view_ventas_detalle INNER JOIN conf_com conf_com ON view_ventas_detalle.ent_id=conf_com.ent_id  WHERE   numero= " & unNumeroVenta & " "
        Else
            consulta = "SELECT 0 as fact_numero, conf_com.com_nombre, conf_com.com_direccion, conf_com.com_telefono, view_ventas_detalle.Numero, view_ventas_detalle.Fecha, view_ventas_detalle.FormaPago, view_ventas_detalle.cliente, view_ventas_detalle.prod_desc, view_ventas_detalle.prod_cant*-1 as prod_cant, view_ventas_detalle.prod_preciou*-1 as prod_preciou, view_ventas_detalle.clie_localidad, view_ventas_detalle.clie_iva, view_ventas_detalle.clie_direccion, view_ventas_detalle.fact_fecha_facturacion, conf_com.com_cuit, view_ventas_detalle.Total*-1 as Total, view_ventas_detalle.fact_obs, view_ventas_detalle.cae, view_ventas_detalle.fact_desc, view_ventas_detalle.fiscal_iva*-1 as fiscal_iva, conf_com.com_ib, conf_com.com_iniact , view_ventas_detalle.fiscal_numero, view_ventas_detalle.pto_venta, view_ventas_detalle.fiscal_total*-1 as fiscal_total,fact_iva, cae_venc, codigo_afip, clie_cuit, fact_recargo, fact_desc,fact_subtotal, fact_tipo, com_mail,'' as fact_talonario, '" & tipo_numeracion & "' as tipo_numeracion     ,view_ventas_detalle.ent_id  ,view_ventas_detalle.com_id  , imagen_qr  , '' as mesa_id ,'' as abona_con  ,fact_tipo , nota_credito_nro   FROM   view_ventas_detalle_nc view_ventas_detalle INNER JOIN conf_com conf_com ON view_ventas_detalle.ent_id=conf_com.ent_id  WHERE   numero= " & unNumeroVenta & " "
        End If

        ' Format names must match these literals exactly, including case and spacing. Any other
        ' value falls back to the A4 C layout.
        Dim rep = inicioCentral.fac_format
        Dim imp_factura As Object

        Select Case rep
            Case "Factura A4"
                imp_factura = New imp_factura_C_AFIP_v2
            Case "Factura Ticket 80cm"
                imp_factura = New imp_factura_C_AFIP_80cm
            Case "Factura Ticket 80cm con logo"
                imp_factura = New imp_factura_C_AFIP_80cm_logo
            Case Else
                imp_factura = New imp_factura_C_AFIP_v2
        End Select
        Try

        ' An empty result set behaves as in the B version: nothing stops the flow, and the report
        ' is produced with no detail rows.
        Dim thistable = New DataTable
        Dim adp = New Odbc.OdbcDataAdapter(consulta, class_ConexionODBC.CONN_STRING)
        adp.Fill(thistable)

        ' With unTipo "PDF" the logged action reads "Impresion de NCC | PDF". For a printed copy
        ' the raw unTipo value is logged as passed.
        Dim Accion As String = "Impresion de NCC | " & unTipo

        ' Like the B version, this history insert is not inside any transaction with the output,
        ' so a logged row does not prove the print or export finished.
        class_ConexionODBC.ExecuteSimple("INSERT INTO factura_hist (fact_id, hst_user, hst_accion, ent_id)  VALUES('" & unNumeroVenta & "', '" & Replace(vclass_login.NombreUsuario, "'", "''") & "','" & Replace(Accion, "'", "''") & "', " & vclass_login.ent_id & ")")

        Dim myConnectionInfo As New ConnectionInfo
        Dim myTableLogOnInfo As New TableLogOnInfo
        Dim MyTableLogOnInfos As New TableLogOnInfos
        Dim myTables As Tables = imp_factura.Database.Tables
        Dim myTable As Table
        ' Logon info must be applied before SetDataSource and output. This loop therefore runs for
        ' every table ahead of the Select below.
        For Each myTable In myTables
            myTableLogOnInfo = myTable.LogOnInfo
            myConnectionInfo.ServerName = vsistema_DSN
            myConnectionInfo.DatabaseName = class_ConexionODBC.vdb
            myConnectionInfo.IntegratedSecurity = True
            myTableLogOnInfo.ConnectionInfo = myConnectionInfo
            myTable.ApplyLogOnInfo(myTableLogOnInfo)
            Dim unRpt As String = myTable.Location.Substring(myTable.Location.LastIndexOf(".") + 1)
        Next

        Select Case unTipo
            Case "XLS"
                Dim unDiskOption As New DiskFileDestinationOptions
                Dim unXlsFormat As New ExcelFormatOptions
                imp_factura.SetDataSource(thistable)
                imp_factura.Refresh()
                ' TipoFact goes to parameter index 0, so it binds to the first parameter defined
                ' in the C layout.
                imp_factura.SetParameterValue(0, TipoFact)
                unDiskOption.DiskFileName = unPath
                With imp_factura.ExportOptions
                    .ExportDestinationType = ExportDestinationType.DiskFile
                    .ExportFormatType = ExportFormatType.Excel
                    .DestinationOptions = unDiskOption
                    .FormatOptions = unXlsFormat
                End With
                imp_factura.Export()
            Case "PDF"
                Dim unDiskOption As New DiskFileDestinationOptions
                Dim unPdfFormat As New PdfRtfWordFormatOptions
                imp_factura.SetDataSource(thistable)
                imp_factura.Refresh()
                imp_factura.SetParameterValue(0, TipoFact)
                unDiskOption.DiskFileName = unPath
                With imp_factura.ExportOptions
                    .ExportDestinationType = ExportDestinationType.DiskFile
                    .ExportFormatType = ExportFormatType.PortableDocFormat
                    .DestinationOptions = unDiskOption
                    .FormatOptions = unPdfFormat
                End With
                imp_factura.Export()
            Case Else
                ' C credit notes use the same printer lookup and copy count as B ones, so both
                ' document types go to the printer chosen by ImpresoraFacturaB.
                imp_factura.PrintOptions.PrinterName = ImpresoraFacturaB()
                imp_factura.SetDataSource(thistable)
                imp_factura.Refresh()
                imp_factura.SetParameterValue(0, TipoFact)
                imp_factura.PrintToPrinter(inicioCentral.sys_can_fb, False, 0, 0)
        End Select
        Finally
            ' This runs whichever branch was taken, including after a failed export, releasing the
            ' report before the exception propagates to the caller.
            imp_factura.Close()
            imp_factura.Dispose()
        End Try
    End Sub


End Module
