' Prints or exports a type A electronic invoice for one sale. It builds a query over
' view_ventas_detalle joined to conf_com, picks a report layout from the configured format (with
' overrides for two company codes), logs the action in factura_hist, loads the rows through ODBC
' and points each report table at the configured DSN and database. Depending on unTipo it then
' exports an Excel or PDF file to unPath or sends the invoice to the invoice printer. The Finally
' block closes and disposes the report on every path out of the Try, and errors still propagate
' because nothing catches them.
Partial Module Configuracion_IMPRESION

    Public Sub ImpresionFacturaElectronicaA(unNumeroVenta As Double, unTipo As String, unPath As String, TipoFact As String)

        Dim oRep As Object
        Dim accion As String


        Dim condicionvm As String = ""
        ' The numbering type is embedded as a quoted literal column, tipo_numeracion, so the
        ' report reads the same value on every row.
        Dim sql_tipo_numeracion As String = CStr(vTipoNumeracion_CONFIG)
        Dim sql_um As String
        ' When imp_um is "NO" the unit column is an empty string literal; otherwise a correlated
        ' subquery returns one unit for the row's product. In both cases it is aliased as mesa_id.
        If inicioCentral.imp_um = "NO" Then
            sql_um = "''"
        Else
            sql_um = " (select unidad from view_productos h where h.prod_id = view_ventas_detalle.prod_id limit 1 ) "
        End If

        ' The two queries differ only in the constant fact_numero column: imp_fact_rem = 1 yields
        ' 1 on every row, and any other value yields 0.
        If inicioCentral.imp_fact_rem = 1 Then
            condicionvm = "SELECT 1 as fact_numero, conf_com.com_nombre, conf_com.com_direccion, conf_com.com_telefono, view_ventas_detalle.Numero, view_ventas_detalle.Fecha, view_ventas_detalle.FormaPago, view_ventas_detalle.cliente, view_ventas_detalle.prod_desc, view_ventas_detalle.prod_cant, view_ventas_detalle.prod_preciou, view_ventas_detalle.clie_localidad, view_ventas_detalle.clie_iva, view_ventas_detalle.clie_direccion, view_ventas_detalle.fact_fecha_facturacion, conf_com.com_cuit, view_ventas_detalle.Total, view_ventas_detalle.fact_obs, view_ventas_detalle.cae,view_ventas_detalle.cae_venc, view_ventas_detalle.fact_desc, view_ventas_detalle.fiscal_iva, conf_com.com_ib, conf_com.com_iniact , view_ventas_detalle.fiscal_numero, view_ventas_detalle.pto_venta, view_ventas_detalle.fiscal_total,fact_iva,prod_iva,prod_preciou_sin_iva, cae_venc, codigo_afip, clie_cuit, fact_recargo, fact_desc,fact_subtotal, fact_tipo, com_mail , iva0, iva21, iva10,iva27,prod_id  ,fact_talonario, '" & sql_tipo_numeracion & "' as tipo_numeracion      ,view_ventas_detalle.ent_id  ,view_ventas_detalle.com_id , imagen_qr                  , " & sql_um & " as mesa_id ,nota_credito_nro           FROM   view_ventas_detalle view_ventas_detalle INNER JOIN conf_com conf_com ON view_ventas_detalle.ent_id=conf_com.ent_id  WHERE   numero= " & unNumeroVenta & " "

        Else
            condicionvm = "SELECT 0 as fact_numero, conf_com.com_nombre, conf_com.com_direccion, conf_com.com_telefono, view_ventas_detalle.Numero, view_ventas_detalle.Fecha, view_ventas_detalle.FormaPago, view_ventas_detalle.cliente, view_ventas_detalle.prod_desc, view_ventas_detalle.prod_cant, view_ventas_detalle.prod_preciou, view_ventas_detalle.clie_localidad, view_ventas_detalle.clie_iva, view_ventas_detalle.clie_direccion, view_ventas_detalle.fact_fecha_facturacion, conf_com.com_cuit, view_ventas_detalle.Total, view_ventas_detalle.fact_obs, view_ventas_detalle.cae,view_ventas_detalle.cae_venc, view_ventas_detalle.fact_desc, view_ventas_detalle.fiscal_iva, conf_com.com_ib, conf_com.com_iniact , view_ventas_detalle.fiscal_numero, view_ventas_detalle.pto_venta, view_ventas_detalle.fiscal_total,fact_iva,prod_iva,prod_preciou_sin_iva, cae_venc, codigo_afip, clie_cuit, fact_recargo, fact_desc,fact_subtotal, fact_tipo, com_mail , iva0, iva21, iva10,iva27,prod_id  ,fact_talonario, '" & sql_tipo_numeracion & "' as tipo_numeracion                       ,view_ventas_detalle.ent_id  ,view_ventas_detalle.com_id  , imagen_qr , " & sql_um & " as mesa_id ,nota_credito_nro          FROM   view_ventas_detalle view_ventas_detalle INNER JOIN conf_com conf_com ON view_ventas_detalle.ent_id=conf_com.ent_id  WHERE   numero= " & unNumeroVenta & " "

        End If

        Dim Formato_3 As String = inicioCentral.fac_format

        ' Any format text not listed, including an empty one, falls back to the same A4 layout as
        ' "Factura A4".
        Select Case Formato_3
            Case "Factura A4"
                oRep = New imp_factura_A_AFIP_v2
            Case "Factura Ticket 80cm"
                oRep = New imp_factura_A_AFIP_80cm
            Case "Factura Ticket 80cm con logo"
                oRep = New imp_factura_A_AFIP_80cm_logo

            Case Else
                oRep = New imp_factura_A_AFIP_v2

        End Select

        ' These checks run after the format choice, so for these company codes the configured
        ' format is ignored.
        If inicioCentral.com_empcodigo = 1418 Then oRep = New imp_factura_A_AFIP_alnotro
        If inicioCentral.com_empcodigo = 1381 Then oRep = New imp_factura_A_AFIP_peltavorpt
        ' The Try begins after every Select branch has assigned oRep, so the Finally block never
        ' works on an unassigned report.
        Try


        accion = "Impresion de Factura A | " & unTipo
        ' The history row is written before any data is loaded, so the entry remains even if the
        ' query, export or print later fails. Single quotes in the user name and action are
        ' doubled so they stay inside their SQL string literals.
        class_ConexionODBC.ExecuteSimple("INSERT INTO factura_hist (fact_id, hst_user, hst_accion, ent_id)  VALUES('" & unNumeroVenta & "', '" & Replace(vclass_login.NombreUsuario, "'", "''") & "','" & Replace(accion, "'", "''") & "', " & vclass_login.ent_id & ")")

        ' Fill opens and closes its own connection from the connection string. A sale number with
        ' no rows leaves dtDatos empty without raising an error.
        Dim dataAdapter As New System.Data.Odbc.OdbcDataAdapter(condicionvm, class_ConexionODBC.CONN_STRING)
        Dim dtDatos As New DataTable
        dataAdapter.Fill(dtDatos)

        Dim myTableLogonInfos As New CrystalDecisions.Shared.TableLogOnInfos
        Dim myTableLogonInfo As New CrystalDecisions.Shared.TableLogOnInfo
        Dim myConnectionInfo As New CrystalDecisions.Shared.ConnectionInfo


        ' A single ConnectionInfo instance is reused for every table. Each table is set to the DSN
        ' and database with integrated security before data is bound.
        Dim myTables As CrystalDecisions.CrystalReports.Engine.Tables = oRep.Database.Tables
        For Each myTable As CrystalDecisions.CrystalReports.Engine.Table In myTables


            myTableLogonInfo = myTable.LogOnInfo
            myConnectionInfo.ServerName = vsistema_DSN
            myConnectionInfo.DatabaseName = class_ConexionODBC.vdb
            myConnectionInfo.IntegratedSecurity = True
            myTableLogonInfo.ConnectionInfo = myConnectionInfo
            myTable.ApplyLogOnInfo(myTableLogonInfo)

            Dim reportPath As String = myTable.Location.Substring(myTable.Location.LastIndexOf(".") + 1)
        Next


        ' Only the exact strings "XLS" and "PDF" export to a file. Any other value prints.
        Select Case unTipo
            Case "XLS"

                Dim CrDiskFileDestinationOptions1 As New  _
                CrystalDecisions.Shared.DiskFileDestinationOptions

                Dim CrFormatTypeOptions1 As New CrystalDecisions.Shared.ExcelFormatOptions


                ' The parameter is set after Refresh because Refresh clears the report's current
                ' parameter values. All three branches keep this order.
                oRep.SetDataSource(dtDatos)
                oRep.Refresh()
                oRep.SetParameterValue(0, TipoFact)

                ' unPath is the full file name of the export.
                CrDiskFileDestinationOptions1.DiskFileName = unPath
                With CType(oRep.ExportOptions, CrystalDecisions.Shared.ExportOptions)
                    .ExportDestinationType = CrystalDecisions.[Shared].ExportDestinationType.DiskFile
                    .ExportFormatType = CrystalDecisions.[Shared].ExportFormatType.Excel
                    .DestinationOptions = CrDiskFileDestinationOptions1
                    .FormatOptions = CrFormatTypeOptions1

                End With
                oRep.Export()

            Case "PDF"
                Dim CrDiskFileDestinationOptions1 As New  _
              CrystalDecisions.Shared.DiskFileDestinationOptions
                ' Default PDF options export every page.
                Dim CrFormatTypeOptions1 As New CrystalDecisions.Shared.PdfRtfWordFormatOptions


                oRep.SetDataSource(dtDatos)
                oRep.Refresh()
                oRep.SetParameterValue(0, TipoFact)


                CrDiskFileDestinationOptions1.DiskFileName = unPath
                With CType(oRep.ExportOptions, CrystalDecisions.Shared.ExportOptions)
                    .ExportDestinationType = CrystalDecisions.[Shared].ExportDestinationType.DiskFile
                    .ExportFormatType = CrystalDecisions.[Shared].ExportFormatType.PortableDocFormat
                    .DestinationOptions = CrDiskFileDestinationOptions1
                    .FormatOptions = CrFormatTypeOptions1

                End With
                oRep.Export()
            Case Else
                ' The printer is chosen before the data is bound, and the name comes from
                ' ImpresoraFacturaA.
                oRep.PrintOptions.PrinterName = ImpresoraFacturaA()


                oRep.SetDataSource(dtDatos)
                oRep.Refresh()
                oRep.SetParameterValue(0, TipoFact)

                ' The arguments are copies, collated = False, start page 0 and end page 0, and
                ' zero for both pages prints the whole report. For example, sys_can_fa = 2 prints
                ' two uncollated copies.
                oRep.PrintToPrinter(inicioCentral.sys_can_fa, False, 0, 0)


        End Select
        Finally
            ' Close and then Dispose release the report engine's resources on every path out of
            ' the Try, including a failed query or export.
            oRep.Close()
            oRep.Dispose()
        End Try


    End Sub


End Module
