' Prints or exports a sale's budget through Crystal Reports, and sends a test page document to the
' invoice printer. The two budget routines run the same steps in the same order. They build one
' ODBC query from settings in inicioCentral and pick a report class from the configured remito
' format. They then fill a DataTable for the sale number, point each report table at the
' configured DSN and database, and finally export to XLS or PDF or print. The routine without
' prices differs only in the report classes it creates and in having no company-code override. The
' test routine sets paper and printer on a PrintDocument whose page drawing is left to
' print_FacturaA_prueba.
Partial Module Configuracion_IMPRESION

    ''' <summary>
    ''' unTipo selects the output. "XLS" and "PDF" write the file named by unPath. Any other value,
    ''' including an empty string, sends the report to the remito printer.
    ''' </summary>
    Public Sub ImpresionPresupuesto(ByVal unNumeroVenta As Double,
                             ByVal unTipo As String, ByVal unNombre As String,
                             ByVal unPath As String)
        Dim cnInfo As CrystalDecisions.Shared.ConnectionInfo
        Dim crtTable As CrystalDecisions.CrystalReports.Engine.Table
        Dim crTableLogOnInfo As CrystalDecisions.Shared.TableLogOnInfo
        Dim crTableLogOnInfos As CrystalDecisions.Shared.TableLogOnInfos
        Dim crTables As CrystalDecisions.CrystalReports.Engine.Tables
        Dim sqlCommand As String
        Dim da As Odbc.OdbcDataAdapter
        Dim dt As DataTable
        Dim newRpt As Object
        Dim sqlUM As String

        ' The unit expression is spliced into the select list under the alias mesa_id. With imp_um
        ' = "NO" that column is always an empty string literal. Otherwise "limit 1" keeps the
        ' subquery to a single value even if view_productos holds several rows for one prod_id.
        If inicioCentral.imp_um = "NO" Then

            sqlUM = "''"

        Else
            sqlUM = " (select unidad from view_productos h where h.prod_id = view_ventas_detalle.prod_id  limit 1) "
        End If

        sqlCommand = "SELECT fact_numero, view_ventas_detalle.fec_presup,conf_com.com_nombre, conf_com.com_direccion, conf_com.com_telefono, view_ventas_detalle.Numero, view_ventas_detalle.Fecha, view_ventas_detalle.FormaPago, view_ventas_detalle.cliente, view_ventas_detalle.prod_desc, view_ventas_detalle.prod_cant, view_ventas_detalle.prod_preciou, view_ventas_detalle.clie_localidad, view_ventas_detalle.clie_iva, view_ventas_detalle.clie_direccion, view_ventas_detalle.fact_fecha_facturacion, conf_com.com_cuit, view_ventas_detalle.Total, view_ventas_detalle.fact_obs, view_ventas_detalle.cae, view_ventas_detalle.fact_desc, view_ventas_detalle.fiscal_iva, fact_subtotal,conf_com.logo , view_ventas_detalle.prod_id, fact_recargo, fact_desc,fact_subtotal , fact_tipo , com_mail,clie_tipo_doc , clie_mail, clie_cp, clie_id ,clie_telefono2   , clie_telefono, clie_tipo_doc, clie_cuit    , conf_com.enc_remito     ,  f_cliente_deuda(clie_id) as fnc_monto ,fact_numero,  tipo_numeracion ,pto_venta ,fact_talonario    ,view_ventas_detalle.ent_id  ,view_ventas_detalle.com_id, " & _
              sqlUM & " as mesa_id      FROM   view_ventas_detalle view_ventas_detalle INNER JOIN conf_com conf_com ON view_ventas_detalle.ent_id=conf_com.ent_id LEFT JOIN productos_imagen pi ON view_ventas_detalle.prod_id= pi.prod_id AND view_ventas_detalle.vps_id=pi.vps_id  WHERE   numero= ? "

        ' All three A4 formats and any unrecognised value use imp_PRESUPUESTO_v2. All four
        ' comandera formats use imp_PRESUP_v2_80cm, so "Remito Comandera 55mm" also gets the 80mm
        ' class.
        Select Case inicioCentral.rem_format


            Case "Remito A4"

                newRpt = New imp_PRESUPUESTO_v2

            Case "Remito A4 Sin Datos"

                newRpt = New imp_PRESUPUESTO_v2

            Case "Remito Simple A4"

                newRpt = New imp_PRESUPUESTO_v2

            Case "Remito Comandera 80mm"
                newRpt = New imp_PRESUP_v2_80cm
            Case "Remito Comandera 80mm Sin Datos"
                newRpt = New imp_PRESUP_v2_80cm
            Case "Remito Comandera 80mm con logo"
                newRpt = New imp_PRESUP_v2_80cm
            Case "Remito Comandera 55mm"
                newRpt = New imp_PRESUP_v2_80cm
            Case Else

                newRpt = New imp_PRESUPUESTO_v2

        End Select
        ' These checks run after the format choice and replace its result. Company 1418 or 1274
        ' therefore always gets its own template, whatever rem_format holds.
        If inicioCentral.com_empcodigo = 1418 Then
            newRpt = New imp_PRESUPUESTO_v2_alnotro
        End If
        If inicioCentral.com_empcodigo = 1274 Then
            newRpt = New imp_PRESUPUESTO_v2_syvonor
        End If
        ' Fill opens and closes the connection itself. A sale number with no matching rows leaves
        ' dt empty, and the report is still exported or printed with no lines.
        da = New Odbc.OdbcDataAdapter(sqlCommand, class_ConexionODBC.CONN_STRING)
        da.SelectCommand.Parameters.AddWithValue("numero", unNumeroVenta)
        dt = New DataTable
        da.Fill(dt)

        crTableLogOnInfos = New CrystalDecisions.Shared.TableLogOnInfos()
        crTableLogOnInfo = New CrystalDecisions.Shared.TableLogOnInfo()
        cnInfo = New CrystalDecisions.Shared.ConnectionInfo()

        ' Every table in the report gets the same ConnectionInfo instance, pointing at
        ' vsistema_DSN and class_ConexionODBC.vdb. IntegratedSecurity = True means no user name or
        ' password is supplied here.
        crTables = newRpt.Database.Tables
        For Each crtTable In crTables
            crTableLogOnInfo = crtTable.LogOnInfo
            cnInfo.ServerName = vsistema_DSN
            cnInfo.DatabaseName = class_ConexionODBC.vdb
            cnInfo.IntegratedSecurity = True

            crTableLogOnInfo.ConnectionInfo = cnInfo
            crtTable.ApplyLogOnInfo(crTableLogOnInfo)
            crtTable.Location.Substring(crtTable.Location.LastIndexOf(".") + 1)
        Next

        ' Each branch calls SetDataSource before Refresh, so the report is bound to the DataTable
        ' filled above.
        Select Case unTipo


            Case "XLS"
                Dim objXLS As New CrystalDecisions.Shared.DiskFileDestinationOptions
                Dim objEXF As New CrystalDecisions.Shared.ExcelFormatOptions
                newRpt.SetDataSource(dt)
                newRpt.Refresh()
                ' unPath must be the full output file name including extension, because it is
                ' passed straight to the disk destination.
                objXLS.DiskFileName = unPath
                With CType(newRpt.ExportOptions, CrystalDecisions.Shared.ExportOptions)
                    .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
                    .ExportFormatType = CrystalDecisions.Shared.ExportFormatType.Excel
                    .DestinationOptions = objXLS
                    .FormatOptions = objEXF
                End With

                newRpt.Export()

            Case "PDF"
                Dim objPDF As New CrystalDecisions.Shared.DiskFileDestinationOptions
                Dim objPRW As New CrystalDecisions.Shared.PdfRtfWordFormatOptions
                newRpt.SetDataSource(dt)
                newRpt.Refresh()
                objPDF.DiskFileName = unPath
                With CType(newRpt.ExportOptions, CrystalDecisions.Shared.ExportOptions)
                    .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
                    .ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat
                    .DestinationOptions = objPDF
                    .FormatOptions = objPRW
                End With

                newRpt.Export()

            Case Else
                ' IIf evaluates both arguments, so ImpresoraPorDefecto() runs even when a named
                ' printer is configured. PrintToPrinter prints sys_can_rem copies, uncollated, and
                ' start and end page 0 means all pages.
                newRpt.PrintOptions.PrinterName = IIf(inicioCentral.sys_imp_Remito = "Impresora por defecto", ImpresoraPorDefecto(), inicioCentral.sys_imp_Remito)
                newRpt.SetDataSource(dt)
                newRpt.Refresh()
                newRpt.PrintToPrinter(inicioCentral.sys_can_rem, False, 0, 0)
        End Select
        ' There is no Try in this routine, so an exception from Fill, ApplyLogOnInfo, Export or
        ' PrintToPrinter reaches the caller before Close and Dispose run.
        newRpt.Close()
        newRpt.Dispose()

    End Sub

    ''' <summary>
    ''' Uses the same parameters, query, logon and output steps as ImpresionPresupuesto. Only the
    ''' report classes differ, and the query still selects the price columns.
    ''' </summary>
    Public Sub ImpresionPresupuesto_SIN_PRECIOS(ByVal unNumeroVenta As Double,
                              ByVal unTipo As String, ByVal unNombre As String,
                              ByVal unPath As String)
        Dim cnInfo As CrystalDecisions.Shared.ConnectionInfo
        Dim crtTable As CrystalDecisions.CrystalReports.Engine.Table
        Dim crTableLogOnInfo As CrystalDecisions.Shared.TableLogOnInfo
        Dim crTableLogOnInfos As CrystalDecisions.Shared.TableLogOnInfos
        Dim crTables As CrystalDecisions.CrystalReports.Engine.Tables
        Dim sqlCommand As String
        Dim da As Odbc.OdbcDataAdapter
        Dim dt As DataTable
        Dim newRpt As Object
        Dim sqlUM As String

        ' Same unit switch as in ImpresionPresupuesto: "NO" gives an empty mesa_id column,
        ' anything else gives the first unit found for the product.
        If inicioCentral.imp_um = "NO" Then

            sqlUM = "''"

        Else
            sqlUM = " (select unidad from view_productos h where h.prod_id = view_ventas_detalle.prod_id  limit 1) "
        End If

        sqlCommand = "SELECT fact_numero, view_ventas_detalle.fec_presup,conf_com.com_nombre, conf_com.com_direccion, conf_com.com_telefono, view_ventas_detalle.Numero, view_ventas_detalle.Fecha, view_ventas_detalle.FormaPago, view_ventas_detalle.cliente, view_ventas_detalle.prod_desc, view_ventas_detalle.prod_cant, view_ventas_detalle.prod_preciou, view_ventas_detalle.clie_localidad, view_ventas_detalle.clie_iva, view_ventas_detalle.clie_direccion, view_ventas_detalle.fact_fecha_facturacion, conf_com.com_cuit, view_ventas_detalle.Total, view_ventas_detalle.fact_obs, view_ventas_detalle.cae, view_ventas_detalle.fact_desc, view_ventas_detalle.fiscal_iva, fact_subtotal,conf_com.logo , view_ventas_detalle.prod_id, fact_recargo, fact_desc,fact_subtotal , fact_tipo , com_mail,clie_tipo_doc , clie_mail, clie_cp, clie_id ,clie_telefono2   , clie_telefono, clie_tipo_doc, clie_cuit    , conf_com.enc_remito     ,  f_cliente_deuda(clie_id) as fnc_monto ,fact_numero,  tipo_numeracion ,pto_venta ,fact_talonario    ,view_ventas_detalle.ent_id  ,view_ventas_detalle.com_id, " & _
              sqlUM & " as mesa_id      FROM   view_ventas_detalle view_ventas_detalle INNER JOIN conf_com conf_com ON view_ventas_detalle.ent_id=conf_com.ent_id LEFT JOIN productos_imagen pi ON view_ventas_detalle.prod_id= pi.prod_id AND view_ventas_detalle.vps_id=pi.vps_id  WHERE   numero= ? "

        ' Unlike the routine above, there is no "Remito A4 Sin Datos" case and no company-code
        ' override. That format falls to Case Else and still gets imp_PRESUPUESTO_v2_Sin_PRECIOS.
        Select Case inicioCentral.rem_format


            Case "Remito A4"

                newRpt = New imp_PRESUPUESTO_v2_Sin_PRECIOS
            Case "Remito Simple A4"

                newRpt = New imp_PRESUPUESTO_v2_Sin_PRECIOS
            Case "Remito Comandera 80mm"
                newRpt = New imp_PRESUP_v2_80cm_SIN_PRECIOS
            Case "Remito Comandera 80mm con logo"
                newRpt = New imp_PRESUP_v2_80cm_SIN_PRECIOS
            Case "Remito Comandera 80mm Sin Datos"
                newRpt = New imp_PRESUP_v2_80cm_SIN_PRECIOS

            Case "Remito Comandera 55mm"
                newRpt = New imp_PRESUP_v2_80cm_SIN_PRECIOS

            Case Else

                newRpt = New imp_PRESUPUESTO_v2_Sin_PRECIOS

        End Select

        ' The sale number is bound positionally to the single ? in sqlCommand. The resulting
        ' DataTable is what every output branch below binds to the report.
        da = New Odbc.OdbcDataAdapter(sqlCommand, class_ConexionODBC.CONN_STRING)
        da.SelectCommand.Parameters.AddWithValue("numero", unNumeroVenta)
        dt = New DataTable
        da.Fill(dt)

        crTableLogOnInfos = New CrystalDecisions.Shared.TableLogOnInfos()
        crTableLogOnInfo = New CrystalDecisions.Shared.TableLogOnInfo()
        cnInfo = New CrystalDecisions.Shared.ConnectionInfo()

        ' As in the routine above, one shared ConnectionInfo is applied to every table of the
        ' chosen report before any export or print.
        crTables = newRpt.Database.Tables
        For Each crtTable In crTables
            crTableLogOnInfo = crtTable.LogOnInfo
            cnInfo.ServerName = vsistema_DSN
            cnInfo.DatabaseName = class_ConexionODBC.vdb
            cnInfo.IntegratedSecurity = True

            crTableLogOnInfo.ConnectionInfo = cnInfo
            crtTable.ApplyLogOnInfo(crTableLogOnInfo)
            crtTable.Location.Substring(crtTable.Location.LastIndexOf(".") + 1)
        Next

        ' "XLS" and "PDF" export to unPath. Every other unTipo value prints to the remito printer
        ' with sys_can_rem copies.
        Select Case unTipo


            Case "XLS"
                Dim objXLS As New CrystalDecisions.Shared.DiskFileDestinationOptions
                Dim objEXF As New CrystalDecisions.Shared.ExcelFormatOptions
                newRpt.SetDataSource(dt)
                newRpt.Refresh()
                objXLS.DiskFileName = unPath
                With CType(newRpt.ExportOptions, CrystalDecisions.Shared.ExportOptions)
                    .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
                    .ExportFormatType = CrystalDecisions.Shared.ExportFormatType.Excel
                    .DestinationOptions = objXLS
                    .FormatOptions = objEXF
                End With

                newRpt.Export()

            Case "PDF"
                Dim objPDF As New CrystalDecisions.Shared.DiskFileDestinationOptions
                Dim objPRW As New CrystalDecisions.Shared.PdfRtfWordFormatOptions
                newRpt.SetDataSource(dt)
                newRpt.Refresh()
                objPDF.DiskFileName = unPath
                With CType(newRpt.ExportOptions, CrystalDecisions.Shared.ExportOptions)
                    .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
                    .ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat
                    .DestinationOptions = objPDF
                    .FormatOptions = objPRW
                End With

                newRpt.Export()

            Case Else
                ' Both IIf arguments are evaluated, so the default-printer lookup always runs.
                newRpt.PrintOptions.PrinterName = IIf(inicioCentral.sys_imp_Remito = "Impresora por defecto", ImpresoraPorDefecto(), inicioCentral.sys_imp_Remito)
                newRpt.SetDataSource(dt)
                newRpt.Refresh()
                newRpt.PrintToPrinter(inicioCentral.sys_can_rem, False, 0, 0)
        End Select
        ' Close and Dispose release the report after any branch, but only when no exception was
        ' thrown earlier.
        newRpt.Close()
        newRpt.Dispose()

    End Sub

    ''' <summary>
    ''' tipo does not affect the shown steps. The document goes to whatever printer
    ''' ImpresoraFacturaA() returns.
    ''' </summary>
    Public Sub ImprimirFacturaA_prueba(ByVal tipo As String)
        Dim DocFacturaA As New Drawing.Printing.PrintDocument
        ' PaperSize dimensions are in hundredths of an inch, so 850 by 1150 gives an 8.5 by 11.5
        ' inch page despite the "A4" name.
        DocFacturaA.DefaultPageSettings.PaperSize = New System.Drawing.Printing.PaperSize("A4", 850, 1150)
        DocFacturaA.PrinterSettings.PrinterName = ImpresoraFacturaA()
        ' The handler must be attached before Print, since Print raises PrintPage once per page
        ' and the handler draws each page.
        AddHandler DocFacturaA.PrintPage, AddressOf print_FacturaA_prueba

        ' Errors from Print, such as an unknown printer name, are caught and shown as a critical
        ' message box instead of reaching the caller.
        Try

            DocFacturaA.Print()

        Catch ex As Exception

            MsgBox("Se produjo el siguiente error al intentar imprimir: " & vbCrLf & _
                        vbCrLf & _
                        ex.Message & vbCrLf & _
                        "Verifique la impresora y/o la configuracion desde Configuracion de Sistema.", MsgBoxStyle.Critical, "ATENCION")


        End Try


    End Sub

End Module
