' Builds and outputs two sale documents from a sale number: a proforma, and a quote whose lines
' can carry product images. Each public routine reads the sale-detail view joined to the company
' configuration and writes a row to factura_hist. It then points every table of a report object at
' the configured DSN and database. Finally it either exports the report to unPath as Excel or PDF,
' or sends it to the delivery-note printer. The report object and the data adapter are released in
' a Finally block, and the two private helpers resolve the printer names for invoice types A and
' B.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Microsoft.VisualBasic.PowerPacks
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared.TableLogOnInfos
Imports System.Drawing.Printing
Imports System.Data.Odbc

Partial Module Configuracion_IMPRESION

    ''' <summary>
    ''' Produces a proforma for sale unNumeroVenta. An unTipo of "XLS" or "PDF" writes the file at
    ''' unPath, and any other value prints sys_can_rem copies. Every row is labelled 'Proforma' in
    ''' enc_remito, whereas the quote takes enc_remito from conf_com.
    ''' </summary>
    Public Sub ImpresionPROFORMA_v2(ByVal unNumeroVenta As Double, ByVal unTipo As String, ByVal unPath As String)
        Dim sql As String

        Dim StrCom As New OdbcDataAdapter
        Dim DtsCom As DataTable
        Dim obj_ds As Object

        ' The sale number is concatenated as a Double, so 1520 gives "numero= 1520". The INNER
        ' JOIN on ent_id means a sale whose entity has no conf_com row yields an empty table.
        sql = "SELECT view_ventas_detalle.fact_numero, conf_com.com_nombre, conf_com.com_direccion, conf_com.com_telefono, view_ventas_detalle.Numero, view_ventas_detalle.Fecha, view_ventas_detalle.FormaPago, view_ventas_detalle.cliente, view_ventas_detalle.prod_desc, view_ventas_detalle.prod_cant, view_ventas_detalle.prod_preciou, view_ventas_detalle.clie_localidad, view_ventas_detalle.clie_iva, view_ventas_detalle.clie_direccion, view_ventas_detalle.fact_fecha_facturacion, conf_com.com_cuit, view_ventas_detalle.Total, view_ventas_detalle.fact_obs, view_ventas_detalle.cae, view_ventas_detalle.fact_desc, view_ventas_detalle.fiscal_iva, fact_subtotal,conf_com.logo , prod_id, fact_recargo, fact_desc,fact_subtotal , fact_tipo , com_mail,clie_tipo_doc , clie_mail, clie_cp, clie_id ,clie_telefono2   , clie_telefono, clie_tipo_doc, clie_cuit , 'Proforma' as enc_remito     ,view_ventas_detalle.ent_id  ,view_ventas_detalle.com_id " _
    & "                           FROM   view_ventas_detalle view_ventas_detalle INNER JOIN conf_com conf_com ON view_ventas_detalle.ent_id=conf_com.ent_id  " _
    & " WHERE   numero= " & unNumeroVenta & " "

        Try
        ' The report object is created inside the Try, so if Fill or a later step throws, the
        ' Finally block still releases it.
        obj_ds = New imp_PROFORMA_v2_alnotro
        StrCom = New OdbcDataAdapter(sql, CONN_STRING)
        DtsCom = New DataTable
        StrCom.Fill(DtsCom)

        Dim Tabla As Table
        Dim myTableLogonInfo As TableLogOnInfo
        Dim myTableLogonInfos As TableLogOnInfos
        Dim myConnectionInfo As ConnectionInfo
        Dim TablasReporte As Tables

        Dim Accion As String
        Accion = "Impresion de Proforma | " & unTipo
        ' The sale number goes into fact_id as a quoted literal. Single quotes in the user name
        ' and in the action, for example "Impresion de Proforma | PDF", are doubled so the SQL
        ' literal stays closed. The row is written before any output, so a failed export or print
        ' still leaves a history entry.
        Dim sql2 = "INSERT INTO factura_hist (fact_id, hst_user, hst_accion, ent_id) " & _
           " VALUES('" & unNumeroVenta & "', '" & Replace(vclass_login.NombreUsuario, "'", "''") & "','" & Replace(Accion, "'", "''") & "', " & vclass_login.ent_id & ")"


        ExecuteSimple(sql2)

        myTableLogonInfos = New TableLogOnInfos
        myTableLogonInfo = New TableLogOnInfo
        myConnectionInfo = New ConnectionInfo
        TablasReporte = obj_ds.Database.Tables

        ' Every report table gets the server vsistema_DSN and database vdb with integrated
        ' security. One ConnectionInfo instance is reused and reassigned for each table.
        For Each Tabla In TablasReporte
            myTableLogonInfo = Tabla.LogOnInfo

            myConnectionInfo.ServerName = vsistema_DSN
            myConnectionInfo.DatabaseName = vdb
            myConnectionInfo.IntegratedSecurity = True

            myTableLogonInfo.ConnectionInfo = myConnectionInfo
            Tabla.ApplyLogOnInfo(myTableLogonInfo)

            Dim alt2 As String
            alt2 = Tabla.Location
            Dim len2 As Integer
            len2 = alt2.LastIndexOf(".") + 1
            alt2 = alt2.Substring(len2)
        Next

        Select Case unTipo
            Case Is = "XLS"
                Dim informe As New DiskFileDestinationOptions
                Dim formatOptions As New ExcelFormatOptions

                ' SetDataSource hands the report the table filled above, so the output holds
                ' exactly the rows that query returned, one per sale-detail line.
                obj_ds.SetDataSource(DtsCom)
                obj_ds.Refresh()

                informe.DiskFileName = unPath


                ' The file is written to unPath exactly as passed; no extension or folder is added
                ' here.
                With obj_ds.ExportOptions
                    .ExportDestinationType = ExportDestinationType.DiskFile
                    .ExportFormatType = ExportFormatType.Excel
                    .DestinationOptions = informe
                    .FormatOptions = formatOptions
                End With
                obj_ds.Export()
            Case Is = "PDF"
                Dim informe As New DiskFileDestinationOptions
                Dim formatOptions As New PdfRtfWordFormatOptions

                obj_ds.SetDataSource(DtsCom)
                obj_ds.Refresh()

                informe.DiskFileName = unPath


                With obj_ds.ExportOptions
                    .ExportDestinationType = ExportDestinationType.DiskFile
                    .ExportFormatType = ExportFormatType.PortableDocFormat
                    .DestinationOptions = informe
                    .FormatOptions = formatOptions
                End With
                obj_ds.Export()
            Case Else
                ' If sys_imp_Remito is the literal "Impresora por defecto", ImpresoraPorDefecto is
                ' used; otherwise the setting itself is taken as the printer name. IIf evaluates
                ' both branches, so ImpresoraPorDefecto is called even when the setting names a
                ' printer.
                obj_ds.PrintOptions.PrinterName = IIf(inicioCentral.sys_imp_Remito = "Impresora por defecto", ImpresoraPorDefecto, inicioCentral.sys_imp_Remito)
                obj_ds.SetDataSource(DtsCom)
                obj_ds.Refresh()

                ' The arguments are the copy count from sys_can_rem, no collation, and start and
                ' end pages of 0, which prints the whole report.
                obj_ds.PrintToPrinter(inicioCentral.sys_can_rem, False, 0, 0)
        End Select
        Finally
            ' Runs whether the output succeeded or threw. The Nothing check covers a failure
            ' before the report was created.
            If obj_ds IsNot Nothing Then
                obj_ds.Close()
                obj_ds.Dispose()
            End If
            StrCom.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Both "FACTURA ELECTRONICA" and "Impresora por defecto" resolve to the default printer. Any
    ''' other value of sys_imp_factA is returned as a printer name.
    ''' </summary>
    Private Function ImpresoraFacturaA() As String
        Select Case inicioCentral.sys_imp_factA
            Case Is = "FACTURA ELECTRONICA"
                ImpresoraFacturaA = ImpresoraPorDefecto()
            Case Is = "Impresora por defecto"
                ImpresoraFacturaA = ImpresoraPorDefecto()

            Case Else

                ImpresoraFacturaA = inicioCentral.sys_imp_factA
        End Select
    End Function
    ''' <summary>
    ''' Same rule as ImpresoraFacturaA, applied to sys_imp_factB.
    ''' </summary>
    Private Function ImpresoraFacturaB() As String
        Select Case inicioCentral.sys_imp_factB
            Case Is = "FACTURA ELECTRONICA"
                ImpresoraFacturaB = ImpresoraPorDefecto()
            Case Is = "Impresora por defecto"
                ImpresoraFacturaB = ImpresoraPorDefecto()

            Case Else

                ImpresoraFacturaB = inicioCentral.sys_imp_factB

        End Select
    End Function

    ''' <summary>
    ''' Produces a quote for sale unNumeroVenta with the same output rules as the proforma. The
    ''' report layout is chosen from rem_format. The rows add the product image, the customer's
    ''' balance, numbering fields and a unit-of-measure column.
    ''' </summary>
    Public Sub ImpresionPresupuesto_CON_IMAGEN(ByVal unNumeroVenta As Double, ByVal unTipo As String, ByVal unNombre As String, ByVal unPath As String)
        Dim sql As String = ""

        Dim StrCom As New OdbcDataAdapter
        Dim DtsCom As DataTable
        Dim obj_ds As Object

        ' When imp_um is "NO", the unit column is the SQL empty literal. Otherwise a subquery
        ' takes one unit from view_productos for the line's product, and limit 1 keeps it to a
        ' single value if several rows match. Either way the value is aliased mesa_id.
        Dim mostrar_um As String
        If inicioCentral.imp_um = "NO" Then
            mostrar_um = "''"
        Else
            mostrar_um = " (select unidad from view_productos h where h.prod_id = view_ventas_detalle.prod_id limit 1 ) "
        End If

        ' The image is a LEFT JOIN on prod_id and vps_id (its key), so every line is printed once,
        ' with an empty image when its product has none. fnc_monto carries the customer's
        ' balance from f_cliente_deuda.
        sql = "SELECT fact_numero, conf_com.com_nombre, conf_com.com_direccion, conf_com.com_telefono, view_ventas_detalle.Numero, view_ventas_detalle.Fecha, view_ventas_detalle.FormaPago, view_ventas_detalle.cliente, view_ventas_detalle.prod_desc, view_ventas_detalle.prod_cant, view_ventas_detalle.prod_preciou, view_ventas_detalle.clie_localidad, view_ventas_detalle.clie_iva, view_ventas_detalle.clie_direccion, view_ventas_detalle.fact_fecha_facturacion, conf_com.com_cuit, view_ventas_detalle.Total, view_ventas_detalle.fact_obs, view_ventas_detalle.cae, view_ventas_detalle.fact_desc, view_ventas_detalle.fiscal_iva, fact_subtotal,conf_com.logo , pi.imagen, view_ventas_detalle.prod_id, fact_recargo, fact_desc,fact_subtotal , fact_tipo , com_mail,clie_tipo_doc , clie_mail, clie_cp, clie_id ,clie_telefono2   , clie_telefono, clie_tipo_doc, clie_cuit    , conf_com.enc_remito     ,  f_cliente_deuda(clie_id) as fnc_monto ,fact_numero,  tipo_numeracion ,pto_venta ,fact_talonario    ,view_ventas_detalle.ent_id  ,view_ventas_detalle.com_id, " & mostrar_um & " as mesa_id " _
    & "     FROM   view_ventas_detalle view_ventas_detalle INNER JOIN conf_com conf_com ON view_ventas_detalle.ent_id=conf_com.ent_id" _
    & " LEFT JOIN productos_imagen pi ON view_ventas_detalle.prod_id= pi.prod_id AND view_ventas_detalle.vps_id=pi.vps_id " _
    & " WHERE   numero= " & unNumeroVenta & " "

        Try
        ' The three 80mm comandera formats use imp_PRESUP_v2_80cm. The two A4 formats, the 55mm
        ' format and any unrecognised value use imp_PRESUPUESTO_v2_Imagen.
        Select Case inicioCentral.rem_format

            Case Is = "Remito A4"
                obj_ds = New imp_PRESUPUESTO_v2_Imagen
            Case Is = "Remito Simple A4"
                obj_ds = New imp_PRESUPUESTO_v2_Imagen

            Case Is = "Remito Comandera 80mm Sin Datos"
                obj_ds = New imp_PRESUP_v2_80cm
            Case Is = "Remito Comandera 80mm"
                obj_ds = New imp_PRESUP_v2_80cm

            Case Is = "Remito Comandera 80mm con logo"
                obj_ds = New imp_PRESUP_v2_80cm

            Case Is = "Remito Comandera 55mm"
                obj_ds = New imp_PRESUPUESTO_v2_Imagen
            Case Else
                obj_ds = New imp_PRESUPUESTO_v2_Imagen
        End Select

        ' For company code 1418, the report just built is closed and disposed, then replaced by
        ' imp_PRESUPUESTO_v2_alnotro. That code therefore gets the same layout whatever rem_format
        ' holds.
        If inicioCentral.com_empcodigo = 1418 Then
            obj_ds.Close()
            obj_ds.Dispose()
            obj_ds = New imp_PRESUPUESTO_v2_alnotro
        End If

        Dim Accion As String
        Accion = "Impresion de Presupuesto | " & unTipo
        ' Unlike the proforma, the history row is inserted before the query is filled, so an entry
        ' is recorded even when Fill fails.
        Dim sql2 = "INSERT INTO factura_hist (fact_id, hst_user, hst_accion, ent_id)  VALUES('" & unNumeroVenta & "', '" & Replace(vclass_login.NombreUsuario, "'", "''") & "','" & Replace(Accion, "'", "''") & "', " & vclass_login.ent_id & ")"

        ExecuteSimple(sql2)
        StrCom = New OdbcDataAdapter(sql, CONN_STRING)
        DtsCom = New DataTable
        StrCom.Fill(DtsCom)


        Dim Tabla As Table
        Dim myTableLogonInfo As TableLogOnInfo
        Dim myTableLogonInfos As TableLogOnInfos
        Dim myConnectionInfo As ConnectionInfo
        Dim TablasReporte As Tables
        myTableLogonInfos = New TableLogOnInfos
        myTableLogonInfo = New TableLogOnInfo
        myConnectionInfo = New ConnectionInfo
        TablasReporte = obj_ds.Database.Tables


        ' This is the same log-on loop as in the proforma. It runs on whichever report object
        ' survived the code check above.
        For Each Tabla In TablasReporte
            myTableLogonInfo = Tabla.LogOnInfo
            myConnectionInfo.ServerName = vsistema_DSN
            myConnectionInfo.DatabaseName = vdb
            myConnectionInfo.IntegratedSecurity = True
            myTableLogonInfo.ConnectionInfo = myConnectionInfo
            Tabla.ApplyLogOnInfo(myTableLogonInfo)
            Dim alt2 As String
            alt2 = Tabla.Location
            Dim len2 As Integer
            len2 = alt2.LastIndexOf(".") + 1
            alt2 = alt2.Substring(len2)
        Next

        Select Case unTipo
            Case Is = "XLS"
                Dim informe As New DiskFileDestinationOptions
                Dim formatOptions As New ExcelFormatOptions

                ' The filled table, including the joined image column, becomes the report's data.
                obj_ds.SetDataSource(DtsCom)
                obj_ds.Refresh()

                informe.DiskFileName = unPath


                With obj_ds.ExportOptions
                    .ExportDestinationType = ExportDestinationType.DiskFile
                    .ExportFormatType = ExportFormatType.Excel
                    .DestinationOptions = informe
                    .FormatOptions = formatOptions
                End With
                obj_ds.Export()
            Case Is = "PDF"
                Dim informe As New DiskFileDestinationOptions
                Dim formatOptions As New PdfRtfWordFormatOptions

                obj_ds.SetDataSource(DtsCom)
                obj_ds.Refresh()

                informe.DiskFileName = unPath


                With obj_ds.ExportOptions
                    .ExportDestinationType = ExportDestinationType.DiskFile
                    .ExportFormatType = ExportFormatType.PortableDocFormat
                    .DestinationOptions = informe
                    .FormatOptions = formatOptions
                End With
                obj_ds.Export()
            Case Else
                ' The quote uses the delivery-note printer setting and copy count, exactly as the
                ' proforma does.
                obj_ds.PrintOptions.PrinterName = IIf(inicioCentral.sys_imp_Remito = "Impresora por defecto", ImpresoraPorDefecto, inicioCentral.sys_imp_Remito)
                obj_ds.SetDataSource(DtsCom)
                obj_ds.Refresh()
                obj_ds.PrintToPrinter(inicioCentral.sys_can_rem, False, 0, 0)
        End Select
        Finally
            ' Releases the report that is current at this point. The one replaced for code 1418
            ' was already closed and disposed above.
            If obj_ds IsNot Nothing Then
                obj_ds.Close()
                obj_ds.Dispose()
            End If
            StrCom.Dispose()
        End Try

    End Sub


End Module
