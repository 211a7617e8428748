' These routines print, or export to a file, a Crystal report for one sale number. Each one builds
' an ODBC query against a view filtered by that number. It points every table of the report at the
' DSN and database held in shared settings, fills a DataTable and binds it as the report's data
' source. The type argument then picks Excel export, PDF export or printing, and the report is
' closed and disposed at the end. The settings in inicioCentral, class_ConexionODBC, vsistema_DSN
' and ImpresoraPorDefecto must be loaded before any call.
Imports CrystalDecisions.Shared

Partial Module Configuracion_IMPRESION

    ''' <summary>
    ''' Picks the report class from inicioCentral.rem_format, then loads view_ventas_detalle rows
    ''' for unNumeroVenta. An unTipo of exactly "XLS" or "PDF" writes the file at unPath, and any
    ''' other value, Nothing included, sends the report to the printer.
    ''' </summary>
    Public Sub ImpresionRemito_sin_precio(ByVal unNumeroVenta As Double, ByVal unTipo As String, ByVal unNombre As String, ByVal unPath As String)

        ' The Double is turned into text by default string conversion and joined into the filter,
        ' so 1234 gives "numero= 1234".
        Dim unaSQL As String = "SELECT * FROM view_ventas_detalle  WHERE   numero= " & unNumeroVenta & " "


        ' Declared as Object so that either report class fits; every member call on rpt below is
        ' late bound and resolved at run time.
        Dim rpt As Object
        ' "Remito A4", "Remito Simple A4" and any unlisted value get imp_ENTREGA_v2, while all
        ' four "Remito Comandera" values share imp_ENTREGA_v2_80cm_logo; for example, "Remito
        ' Comandera 55mm" prints with that same layout.
        Select Case inicioCentral.rem_format
            Case "Remito A4"
                rpt = New imp_ENTREGA_v2

            Case "Remito Simple A4"
                rpt = New imp_ENTREGA_v2
            Case "Remito Comandera 80mm"
                rpt = New imp_ENTREGA_v2_80cm_logo
            Case "Remito Comandera 80mm con logo"
                rpt = New imp_ENTREGA_v2_80cm_logo
            Case "Remito Comandera 80mm Sin Datos"
                rpt = New imp_ENTREGA_v2_80cm_logo
            Case "Remito Comandera 55mm"
                rpt = New imp_ENTREGA_v2_80cm_logo
            Case Else
                rpt = New imp_ENTREGA_v2
        End Select

        '=================
        Dim crtableLogonInfos As New CrystalDecisions.Shared.TableLogOnInfos
        Dim crtableLogoninfo As New CrystalDecisions.Shared.TableLogOnInfo
        Dim crConnectionInfo As New CrystalDecisions.Shared.ConnectionInfo
        Dim CrTables As CrystalDecisions.CrystalReports.Engine.Tables
        Dim CrTable As CrystalDecisions.CrystalReports.Engine.Table
        CrTables = rpt.Database.Tables
        ' One ConnectionInfo object is reused for every table, so each table gets the same server
        ' (vsistema_DSN) and database with integrated security, and no user name or password is
        ' set.
        For Each CrTable In CrTables

            crtableLogoninfo = CrTable.LogOnInfo
            crConnectionInfo.ServerName = vsistema_DSN
            crConnectionInfo.DatabaseName = class_ConexionODBC.vdb
            crConnectionInfo.IntegratedSecurity = True
            crtableLogoninfo.ConnectionInfo = crConnectionInfo
            CrTable.ApplyLogOnInfo(crtableLogoninfo)

            CrTable.Location.Substring(CrTable.Location.LastIndexOf(".") + 1)
        Next
        '================

        Dim sqlda As New Data.Odbc.OdbcDataAdapter(unaSQL, class_ConexionODBC.CONN_STRING)
        Dim dt As New Data.DataTable
        ' When no sale matches the number, dt simply has no rows and the report is still produced.
        sqlda.Fill(dt)

        Select Case unTipo
            Case "XLS"

                Dim xdisk As New DiskFileDestinationOptions()
                Dim xexcel As New CrystalDecisions.Shared.ExcelFormatOptions()
                ' The data source is bound before Refresh, and the parameter is set after Refresh
                ' because a refresh in Crystal Reports clears parameter values; keep this order
                ' when editing any branch.
                rpt.SetDataSource(dt)
                rpt.Refresh()
                rpt.SetParameterValue(0, inicioCentral.ctic_enc_rem)

                ' unPath is used as the full file name, and no extension is added, so the caller
                ' must supply one such as ".xls".
                xdisk.DiskFileName = unPath
                With rpt.ExportOptions
                    .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
                    .ExportFormatType = CrystalDecisions.Shared.ExportFormatType.Excel
                    .DestinationOptions = xdisk
                    .FormatOptions = xexcel
                End With
                rpt.Export()
            Case "PDF"
                Dim xdisk As New DiskFileDestinationOptions()
                Dim xpdf As New CrystalDecisions.Shared.PdfRtfWordFormatOptions()
                rpt.SetDataSource(dt)
                rpt.Refresh()

                xdisk.DiskFileName = unPath
                With rpt.ExportOptions
                    .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
                    .ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat
                    .DestinationOptions = xdisk
                    .FormatOptions = xpdf
                End With
                ' In this branch the parameter is set after the export options rather than before
                ' them; either way it is in place before Export runs.
                rpt.SetParameterValue(0, inicioCentral.ctic_enc_rem)
                rpt.Export()
            Case Else
                ' When the stored printer setting is the literal "Impresora por defecto", the name
                ' held in ImpresoraPorDefecto is used; otherwise the stored value is taken as the
                ' printer name. IIf evaluates both arguments every time.
                rpt.PrintOptions.PrinterName = IIf(inicioCentral.sys_imp_Remito = "Impresora por defecto", ImpresoraPorDefecto, inicioCentral.sys_imp_Remito)
                rpt.SetDataSource(dt)
                rpt.Refresh()
                rpt.SetParameterValue(0, inicioCentral.ctic_enc_rem)
                ' sys_can_rem gives the copy count, uncollated, and page range 0 to 0 prints all
                ' pages; for example, a value of 2 prints the whole report twice.
                rpt.PrintToPrinter(inicioCentral.sys_can_rem, False, 0, 0)
        End Select
        rpt.Close()
        rpt.Dispose()
    End Sub

    ''' <summary>
    ''' Follows the same query, logon, binding and output steps as the routine above, but always
    ''' uses ENTREGA_Comprobante. The report is strongly typed here, so its calls are bound at
    ''' compile time.
    ''' </summary>
    Public Sub Imprimir_Comprobante_Entrega(ByVal unNumeroVenta As Double, ByVal unTipo As String, ByVal unNombre As String, ByVal unPath As String)

        Dim unaSQL As String = "SELECT * FROM view_ventas_detalle  WHERE   numero= " & unNumeroVenta & " "
        Dim rpt As New ENTREGA_Comprobante

        '=================
        Dim crtableLogonInfos As New CrystalDecisions.Shared.TableLogOnInfos
        Dim crtableLogoninfo As New CrystalDecisions.Shared.TableLogOnInfo
        Dim crConnectionInfo As New CrystalDecisions.Shared.ConnectionInfo
        Dim CrTables As CrystalDecisions.CrystalReports.Engine.Tables
        Dim CrTable As CrystalDecisions.CrystalReports.Engine.Table
        CrTables = rpt.Database.Tables
        For Each CrTable In CrTables

            crtableLogoninfo = CrTable.LogOnInfo
            crConnectionInfo.ServerName = vsistema_DSN
            crConnectionInfo.DatabaseName = class_ConexionODBC.vdb
            crConnectionInfo.IntegratedSecurity = True
            crtableLogoninfo.ConnectionInfo = crConnectionInfo
            CrTable.ApplyLogOnInfo(crtableLogoninfo)

            CrTable.Location.Substring(CrTable.Location.LastIndexOf(".") + 1)
        Next
        '================

        Dim sqlda As New Data.Odbc.OdbcDataAdapter(unaSQL, class_ConexionODBC.CONN_STRING)
        Dim dt As New Data.DataTable
        sqlda.Fill(dt)

        Select Case unTipo
            Case "XLS"
                Dim xdisk As New DiskFileDestinationOptions()
                Dim xexcel As New CrystalDecisions.Shared.ExcelFormatOptions()
                rpt.SetDataSource(dt)
                rpt.Refresh()
                rpt.SetParameterValue(0, inicioCentral.ctic_enc_rem)

                xdisk.DiskFileName = unPath
                With rpt.ExportOptions
                    .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
                    .ExportFormatType = CrystalDecisions.Shared.ExportFormatType.Excel
                    .DestinationOptions = xdisk
                    .FormatOptions = xexcel
                End With
                rpt.Export()
            Case "PDF"
                Dim xdisk As New DiskFileDestinationOptions()
                Dim xpdf As New CrystalDecisions.Shared.PdfRtfWordFormatOptions()
                rpt.SetDataSource(dt)
                rpt.Refresh()

                xdisk.DiskFileName = unPath
                With rpt.ExportOptions
                    .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
                    .ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat
                    .DestinationOptions = xdisk
                    .FormatOptions = xpdf
                End With
                rpt.SetParameterValue(0, inicioCentral.ctic_enc_rem)
                rpt.Export()
            Case Else
                ' Uses the same printer setting and copy count as the remito routines, so this
                ' receipt goes to the same printer with the same number of copies.
                rpt.PrintOptions.PrinterName = IIf(inicioCentral.sys_imp_Remito = "Impresora por defecto", ImpresoraPorDefecto, inicioCentral.sys_imp_Remito)
                rpt.SetDataSource(dt)
                rpt.Refresh()
                rpt.SetParameterValue(0, inicioCentral.ctic_enc_rem)
                rpt.PrintToPrinter(inicioCentral.sys_can_rem, False, 0, 0)
        End Select
        rpt.Close()
        rpt.Dispose()

    End Sub

    ''' <summary>
    ''' Reads view_ventas_detalle_img into imp_remito_img and always uses that report regardless of
    ''' rem_format. Unlike the two routines above, it fills the DataTable before applying table
    ''' logon info.
    ''' </summary>
    Public Sub ImpresionRemito_CON_IMAGEN_OLD(ByVal unNumeroVenta As Double, ByVal unTipo As String, ByVal unNombre As String, ByVal unPath As String)


        ' The query is built from two concatenated pieces; the leading space in the second piece
        ' keeps the view name and WHERE apart.
        Dim unaSQL As String = "SELECT * FROM view_ventas_detalle_img " _
                            & " WHERE   numero= " & unNumeroVenta & " "

        Dim rpt As New imp_remito_img
        Dim sqlda As New Data.Odbc.OdbcDataAdapter(unaSQL, class_ConexionODBC.CONN_STRING)
        Dim dt As New Data.DataTable
        sqlda.Fill(dt)


        '=================
        Dim crtableLogonInfos As New CrystalDecisions.Shared.TableLogOnInfos
        Dim crtableLogoninfo As New CrystalDecisions.Shared.TableLogOnInfo
        Dim crConnectionInfo As New CrystalDecisions.Shared.ConnectionInfo
        Dim CrTables As CrystalDecisions.CrystalReports.Engine.Tables
        Dim CrTable As CrystalDecisions.CrystalReports.Engine.Table
        CrTables = rpt.Database.Tables
        ' Applies the same DSN, database and integrated security to every table, as in the other
        ' routines.
        For Each CrTable In CrTables

            crtableLogoninfo = CrTable.LogOnInfo
            crConnectionInfo.ServerName = vsistema_DSN
            crConnectionInfo.DatabaseName = class_ConexionODBC.vdb
            crConnectionInfo.IntegratedSecurity = True
            crtableLogoninfo.ConnectionInfo = crConnectionInfo
            CrTable.ApplyLogOnInfo(crtableLogoninfo)

            CrTable.Location.Substring(CrTable.Location.LastIndexOf(".") + 1)
        Next
        '================

        Select Case unTipo
            Case "XLS"
                Dim xdisk As New DiskFileDestinationOptions()
                Dim xexcel As New CrystalDecisions.Shared.ExcelFormatOptions()
                rpt.SetDataSource(dt)
                rpt.Refresh()
                rpt.SetParameterValue(0, inicioCentral.ctic_enc_rem)

                xdisk.DiskFileName = unPath
                With rpt.ExportOptions
                    .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
                    .ExportFormatType = CrystalDecisions.Shared.ExportFormatType.Excel
                    .DestinationOptions = xdisk
                    .FormatOptions = xexcel
                End With
                rpt.Export()
            Case "PDF"
                Dim xdisk As New DiskFileDestinationOptions()
                Dim xpdf As New CrystalDecisions.Shared.PdfRtfWordFormatOptions()
                rpt.SetDataSource(dt)
                rpt.Refresh()
                ' Here the parameter is set before the PDF export options, still after Refresh and
                ' before Export.
                rpt.SetParameterValue(0, inicioCentral.ctic_enc_rem)

                xdisk.DiskFileName = unPath
                With rpt.ExportOptions
                    .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
                    .ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat
                    .DestinationOptions = xdisk
                    .FormatOptions = xpdf
                End With
                rpt.Export()
            Case Else
                rpt.PrintOptions.PrinterName = IIf(inicioCentral.sys_imp_Remito = "Impresora por defecto", ImpresoraPorDefecto, inicioCentral.sys_imp_Remito)
                rpt.SetDataSource(dt)
                rpt.Refresh()
                rpt.SetParameterValue(0, inicioCentral.ctic_enc_rem)
                ' Prints with the shared copy count and the full page range, as in the other
                ' routines.
                rpt.PrintToPrinter(inicioCentral.sys_can_rem, False, 0, 0)
        End Select
        ' Releases the report engine resources held by this report instance once output is done.
        rpt.Close()
        rpt.Dispose()
    End Sub

End Module
