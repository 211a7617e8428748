' Prints label reports and exports one customer sheet to PDF with Crystal Reports, each fed by an
' ODBC query run through class_ConexionODBC.CONN_STRING. Every AbroReporte_ routine follows the
' same order: fill a DataTable from the caller's SQL, choose the printer from
' inicioCentral.ctic_imp_eti, bind the table, refresh, print one copy, then close and dispose the
' report. The routines differ only in which report class they create, and just the SATO and TSC
' 51x24 ones also set parameter 0. Impresion_CLIENTE_FICHA binds a customer id into its own query,
' points every report table at the configured DSN and database, and exports the result to a PDF
' file at the given path.
Imports System.Data.Odbc

Partial Module Configuracion_IMPRESION

    ''' <summary>
    ''' Prints the rows of unaQuery on the barcode_sato_51x24_x2 layout. The SQL is passed through
    ''' unchanged with no parameters added, so it must be a complete statement without ? marks, and
    ''' its columns must carry the fields the layout reads.
    ''' </summary>
    Public Sub AbroReporte_SATO_51x24(ByVal unaQuery As String)
        Dim daReporteEtiqueta As OdbcDataAdapter
        Dim dtReporteEtiqueta As DataTable
        Dim reportDoc As New barcode_sato_51x24_x2()
        ' The adapter opens and closes its own connection inside Fill, so no connection stays open
        ' afterwards. A bad query or unreachable DSN throws here, and the exception goes straight
        ' to the caller before anything is printed.
        daReporteEtiqueta = New OdbcDataAdapter(unaQuery, class_ConexionODBC.CONN_STRING)
        dtReporteEtiqueta = New DataTable
        ' A query that returns no rows is not an error: the table stays empty and the remaining
        ' steps still run against it.
        daReporteEtiqueta.Fill(dtReporteEtiqueta)
        ' IIf is an ordinary function, so both branches are evaluated and ImpresoraPorDefecto()
        ' runs on every call, even when a named printer is configured. Only the literal text
        ' "Impresora por defecto" selects the system default; any other value, such as a shared
        ' printer name, is used verbatim as PrinterName.
        reportDoc.PrintOptions.PrinterName = IIf(inicioCentral.ctic_imp_eti = "Impresora por defecto", ImpresoraPorDefecto(), inicioCentral.ctic_imp_eti)
        ' The data source is bound before Refresh, and the parameter is set after Refresh, so the
        ' value is in place when PrintToPrinter runs; keep this order when editing.
        reportDoc.SetDataSource(dtReporteEtiqueta)
        reportDoc.Refresh()
        ' Index 0 is the layout's first parameter field and receives inicioCentral.com_nombre. The
        ' layout must declare at least one parameter, otherwise this call throws.
        reportDoc.SetParameterValue(0, inicioCentral.com_nombre)
        ' Arguments are one copy, not collated, start page 0 and end page 0; zero for both page
        ' bounds prints the whole report.
        reportDoc.PrintToPrinter(1, False, 0, 0)
        ' Close releases the loaded layout and data before Dispose frees the object. Both lines
        ' run only when every earlier step has succeeded.
        reportDoc.Close()
        reportDoc.Dispose()
    End Sub

    ''' <summary>
    ''' Same steps as the SATO routine but with barcode_TSC_51x24, which must likewise declare a
    ''' parameter field because parameter 0 is set below.
    ''' </summary>
    Public Sub AbroReporte_TSC_51x24(ByVal unaQuery As String)
        Dim daReporteEtiqueta As OdbcDataAdapter
        Dim dtReporteEtiqueta As DataTable
        Dim reportDoc As New barcode_TSC_51x24()
        daReporteEtiqueta = New OdbcDataAdapter(unaQuery, class_ConexionODBC.CONN_STRING)
        dtReporteEtiqueta = New DataTable
        daReporteEtiqueta.Fill(dtReporteEtiqueta)
        reportDoc.PrintOptions.PrinterName = IIf(inicioCentral.ctic_imp_eti = "Impresora por defecto", ImpresoraPorDefecto(), inicioCentral.ctic_imp_eti)
        reportDoc.SetDataSource(dtReporteEtiqueta)
        reportDoc.Refresh()
        reportDoc.SetParameterValue(0, inicioCentral.com_nombre)
        reportDoc.PrintToPrinter(1, False, 0, 0)
        reportDoc.Close()
        reportDoc.Dispose()
    End Sub

    ''' <summary>
    ''' Uses barcode_TSC_38x20. From here on no routine sets a parameter, so these layouts are
    ''' filled from the query columns alone.
    ''' </summary>
    Public Sub AbroReporte_TSC_38x20(ByVal unaQuery As String)
        Dim daReporteEtiqueta As OdbcDataAdapter
        Dim dtReporteEtiqueta As DataTable
        Dim reportDoc As New barcode_TSC_38x20()
        daReporteEtiqueta = New OdbcDataAdapter(unaQuery, class_ConexionODBC.CONN_STRING)
        dtReporteEtiqueta = New DataTable
        daReporteEtiqueta.Fill(dtReporteEtiqueta)
        reportDoc.PrintOptions.PrinterName = IIf(inicioCentral.ctic_imp_eti = "Impresora por defecto", ImpresoraPorDefecto(), inicioCentral.ctic_imp_eti)
        reportDoc.SetDataSource(dtReporteEtiqueta)
        reportDoc.Refresh()
        reportDoc.PrintToPrinter(1, False, 0, 0)
        reportDoc.Close()
        reportDoc.Dispose()
    End Sub

    ''' <summary>
    ''' Uses barcode_TSC_34x15 with the same fill, printer choice and single-copy print.
    ''' </summary>
    Public Sub AbroReporte_TSC_34x15(ByVal unaQuery As String)
        Dim daReporteEtiqueta As OdbcDataAdapter
        Dim dtReporteEtiqueta As DataTable
        Dim reportDoc As New barcode_TSC_34x15()
        daReporteEtiqueta = New OdbcDataAdapter(unaQuery, class_ConexionODBC.CONN_STRING)
        dtReporteEtiqueta = New DataTable
        daReporteEtiqueta.Fill(dtReporteEtiqueta)
        reportDoc.PrintOptions.PrinterName = IIf(inicioCentral.ctic_imp_eti = "Impresora por defecto", ImpresoraPorDefecto(), inicioCentral.ctic_imp_eti)
        reportDoc.SetDataSource(dtReporteEtiqueta)
        reportDoc.Refresh()
        reportDoc.PrintToPrinter(1, False, 0, 0)
        reportDoc.Close()
        reportDoc.Dispose()
    End Sub

    ''' <summary>
    ''' Uses barcode_HONEYWEEL_50x25; the flow matches the other label routines.
    ''' </summary>
    Public Sub AbroReporte_HONEYWEEL_50x25(ByVal unaQuery As String)
        Dim daReporteEtiqueta As OdbcDataAdapter
        Dim dtReporteEtiqueta As DataTable
        Dim reportDoc As New barcode_HONEYWEEL_50x25()
        daReporteEtiqueta = New OdbcDataAdapter(unaQuery, class_ConexionODBC.CONN_STRING)
        dtReporteEtiqueta = New DataTable
        daReporteEtiqueta.Fill(dtReporteEtiqueta)
        reportDoc.PrintOptions.PrinterName = IIf(inicioCentral.ctic_imp_eti = "Impresora por defecto", ImpresoraPorDefecto(), inicioCentral.ctic_imp_eti)
        reportDoc.SetDataSource(dtReporteEtiqueta)
        reportDoc.Refresh()
        reportDoc.PrintToPrinter(1, False, 0, 0)
        reportDoc.Close()
        reportDoc.Dispose()
    End Sub

    ''' <summary>
    ''' Creates barcode_zebra_38x23_x2. Callers select by this routine's name, so replacing the
    ''' class here changes what every caller of AbroReporte_ZEBRA_38x20 prints.
    ''' </summary>
    Public Sub AbroReporte_ZEBRA_38x20(ByVal unaQuery As String)
        Dim daReporteEtiqueta As OdbcDataAdapter
        Dim dtReporteEtiqueta As DataTable
        Dim reportDoc As New barcode_zebra_38x23_x2()
        daReporteEtiqueta = New OdbcDataAdapter(unaQuery, class_ConexionODBC.CONN_STRING)
        dtReporteEtiqueta = New DataTable
        daReporteEtiqueta.Fill(dtReporteEtiqueta)
        reportDoc.PrintOptions.PrinterName = IIf(inicioCentral.ctic_imp_eti = "Impresora por defecto", ImpresoraPorDefecto(), inicioCentral.ctic_imp_eti)
        reportDoc.SetDataSource(dtReporteEtiqueta)
        reportDoc.Refresh()
        reportDoc.PrintToPrinter(1, False, 0, 0)
        reportDoc.Close()
        reportDoc.Dispose()
    End Sub

    ''' <summary>
    ''' Creates barcode_zebra_29x30_x3. The barcode_zebra_29x20_new layout is reached only through
    ''' AbroReporte_ZEBRA_29x20_NEW, so the caller decides which of the two is printed.
    ''' </summary>
    Public Sub AbroReporte_ZEBRA_29x20(ByVal unaQuery As String)
        Dim daReporteEtiqueta As OdbcDataAdapter
        Dim dtReporteEtiqueta As DataTable
        Dim reportDoc As New barcode_zebra_29x30_x3()
        daReporteEtiqueta = New OdbcDataAdapter(unaQuery, class_ConexionODBC.CONN_STRING)
        dtReporteEtiqueta = New DataTable
        daReporteEtiqueta.Fill(dtReporteEtiqueta)
        reportDoc.PrintOptions.PrinterName = IIf(inicioCentral.ctic_imp_eti = "Impresora por defecto", ImpresoraPorDefecto(), inicioCentral.ctic_imp_eti)
        reportDoc.SetDataSource(dtReporteEtiqueta)
        reportDoc.Refresh()
        reportDoc.PrintToPrinter(1, False, 0, 0)
        reportDoc.Close()
        reportDoc.Dispose()
    End Sub

    ''' <summary>
    ''' Uses barcode_zebra_40x30 with the shared fill, printer choice and print steps.
    ''' </summary>
    Public Sub AbroReporte_ZEBRA_40x30(ByVal unaQuery As String)
        Dim daReporteEtiqueta As OdbcDataAdapter
        Dim dtReporteEtiqueta As DataTable
        Dim reportDoc As New barcode_zebra_40x30()
        daReporteEtiqueta = New OdbcDataAdapter(unaQuery, class_ConexionODBC.CONN_STRING)
        dtReporteEtiqueta = New DataTable
        daReporteEtiqueta.Fill(dtReporteEtiqueta)
        reportDoc.PrintOptions.PrinterName = IIf(inicioCentral.ctic_imp_eti = "Impresora por defecto", ImpresoraPorDefecto(), inicioCentral.ctic_imp_eti)
        reportDoc.SetDataSource(dtReporteEtiqueta)
        reportDoc.Refresh()
        reportDoc.PrintToPrinter(1, False, 0, 0)
        reportDoc.Close()
        reportDoc.Dispose()
    End Sub

    ''' <summary>
    ''' Uses barcode_zebra_29x20_new; apart from the class, identical to AbroReporte_ZEBRA_29x20.
    ''' </summary>
    Public Sub AbroReporte_ZEBRA_29x20_NEW(ByVal unaQuery As String)
        Dim daReporteEtiqueta As OdbcDataAdapter
        Dim dtReporteEtiqueta As DataTable
        Dim reportDoc As New barcode_zebra_29x20_new()
        daReporteEtiqueta = New OdbcDataAdapter(unaQuery, class_ConexionODBC.CONN_STRING)
        dtReporteEtiqueta = New DataTable
        daReporteEtiqueta.Fill(dtReporteEtiqueta)
        reportDoc.PrintOptions.PrinterName = IIf(inicioCentral.ctic_imp_eti = "Impresora por defecto", ImpresoraPorDefecto(), inicioCentral.ctic_imp_eti)
        reportDoc.SetDataSource(dtReporteEtiqueta)
        reportDoc.Refresh()
        reportDoc.PrintToPrinter(1, False, 0, 0)
        reportDoc.Close()
        reportDoc.Dispose()
    End Sub

    ''' <summary>
    ''' Uses barcode_zebra_24x60.
    ''' </summary>
    Public Sub AbroReporte_ZEBRA_24x60(ByVal unaQuery As String)
        Dim daReporteEtiqueta As OdbcDataAdapter
        Dim dtReporteEtiqueta As DataTable
        Dim reportDoc As New barcode_zebra_24x60()
        daReporteEtiqueta = New OdbcDataAdapter(unaQuery, class_ConexionODBC.CONN_STRING)
        dtReporteEtiqueta = New DataTable
        daReporteEtiqueta.Fill(dtReporteEtiqueta)
        reportDoc.PrintOptions.PrinterName = IIf(inicioCentral.ctic_imp_eti = "Impresora por defecto", ImpresoraPorDefecto(), inicioCentral.ctic_imp_eti)
        reportDoc.SetDataSource(dtReporteEtiqueta)
        reportDoc.Refresh()
        reportDoc.PrintToPrinter(1, False, 0, 0)
        reportDoc.Close()
        reportDoc.Dispose()
    End Sub

    ''' <summary>
    ''' Uses barcode_zebra_50x25.
    ''' </summary>
    Public Sub AbroReporte_ZEBRA_50x25(ByVal unaQuery As String)
        Dim daReporteEtiqueta As OdbcDataAdapter
        Dim dtReporteEtiqueta As DataTable
        Dim reportDoc As New barcode_zebra_50x25()
        daReporteEtiqueta = New OdbcDataAdapter(unaQuery, class_ConexionODBC.CONN_STRING)
        dtReporteEtiqueta = New DataTable
        daReporteEtiqueta.Fill(dtReporteEtiqueta)
        reportDoc.PrintOptions.PrinterName = IIf(inicioCentral.ctic_imp_eti = "Impresora por defecto", ImpresoraPorDefecto(), inicioCentral.ctic_imp_eti)
        reportDoc.SetDataSource(dtReporteEtiqueta)
        reportDoc.Refresh()
        reportDoc.PrintToPrinter(1, False, 0, 0)
        reportDoc.Close()
        reportDoc.Dispose()
    End Sub

    ''' <summary>
    ''' Creates barcode_brother_29x90, whose dimensions appear in the opposite order to this
    ''' routine's name.
    ''' </summary>
    Public Sub AbroReporte_BROTHER_90x29(ByVal unaQuery As String)
        Dim daReporteEtiqueta As OdbcDataAdapter
        Dim dtReporteEtiqueta As DataTable
        Dim reportDoc As New barcode_brother_29x90()
        daReporteEtiqueta = New OdbcDataAdapter(unaQuery, class_ConexionODBC.CONN_STRING)
        dtReporteEtiqueta = New DataTable
        daReporteEtiqueta.Fill(dtReporteEtiqueta)
        reportDoc.PrintOptions.PrinterName = IIf(inicioCentral.ctic_imp_eti = "Impresora por defecto", ImpresoraPorDefecto(), inicioCentral.ctic_imp_eti)
        reportDoc.SetDataSource(dtReporteEtiqueta)
        reportDoc.Refresh()
        reportDoc.PrintToPrinter(1, False, 0, 0)
        reportDoc.Close()
        reportDoc.Dispose()
    End Sub

    ''' <summary>
    ''' Uses barcode_brother_25x15.
    ''' </summary>
    Public Sub AbroReporte_BROTHER_25x15(ByVal unaQuery As String)
        Dim daReporteEtiqueta As OdbcDataAdapter
        Dim dtReporteEtiqueta As DataTable
        Dim reportDoc As New barcode_brother_25x15()
        daReporteEtiqueta = New OdbcDataAdapter(unaQuery, class_ConexionODBC.CONN_STRING)
        dtReporteEtiqueta = New DataTable
        daReporteEtiqueta.Fill(dtReporteEtiqueta)
        reportDoc.PrintOptions.PrinterName = IIf(inicioCentral.ctic_imp_eti = "Impresora por defecto", ImpresoraPorDefecto(), inicioCentral.ctic_imp_eti)
        reportDoc.SetDataSource(dtReporteEtiqueta)
        reportDoc.Refresh()
        reportDoc.PrintToPrinter(1, False, 0, 0)
        reportDoc.Close()
        reportDoc.Dispose()
    End Sub

    ''' <summary>
    ''' Uses barcode_brother_29x42.
    ''' </summary>
    Public Sub AbroReporte_BROTHER_29x42(ByVal unaQuery As String)
        Dim daReporteEtiqueta As OdbcDataAdapter
        Dim dtReporteEtiqueta As DataTable
        Dim reportDoc As New barcode_brother_29x42()
        daReporteEtiqueta = New OdbcDataAdapter(unaQuery, class_ConexionODBC.CONN_STRING)
        dtReporteEtiqueta = New DataTable
        daReporteEtiqueta.Fill(dtReporteEtiqueta)
        reportDoc.PrintOptions.PrinterName = IIf(inicioCentral.ctic_imp_eti = "Impresora por defecto", ImpresoraPorDefecto(), inicioCentral.ctic_imp_eti)
        reportDoc.SetDataSource(dtReporteEtiqueta)
        reportDoc.Refresh()
        reportDoc.PrintToPrinter(1, False, 0, 0)
        reportDoc.Close()
        reportDoc.Dispose()
    End Sub

    ''' <summary>
    ''' Uses barcode_brother_30x15.
    ''' </summary>
    Public Sub AbroReporte_BROTHER_30x15(ByVal unaQuery As String)
        Dim daReporteEtiqueta As OdbcDataAdapter
        Dim dtReporteEtiqueta As DataTable
        Dim reportDoc As New barcode_brother_30x15()
        daReporteEtiqueta = New OdbcDataAdapter(unaQuery, class_ConexionODBC.CONN_STRING)
        dtReporteEtiqueta = New DataTable
        daReporteEtiqueta.Fill(dtReporteEtiqueta)
        reportDoc.PrintOptions.PrinterName = IIf(inicioCentral.ctic_imp_eti = "Impresora por defecto", ImpresoraPorDefecto(), inicioCentral.ctic_imp_eti)
        reportDoc.SetDataSource(dtReporteEtiqueta)
        reportDoc.Refresh()
        reportDoc.PrintToPrinter(1, False, 0, 0)
        reportDoc.Close()
        reportDoc.Dispose()
    End Sub

    ''' <summary>
    ''' Uses barcode_brother_17x54.
    ''' </summary>
    Public Sub AbroReporte_BROTHER_17x54(ByVal unaQuery As String)
        Dim daReporteEtiqueta As OdbcDataAdapter
        Dim dtReporteEtiqueta As DataTable
        Dim reportDoc As New barcode_brother_17x54()
        daReporteEtiqueta = New OdbcDataAdapter(unaQuery, class_ConexionODBC.CONN_STRING)
        dtReporteEtiqueta = New DataTable
        daReporteEtiqueta.Fill(dtReporteEtiqueta)
        reportDoc.PrintOptions.PrinterName = IIf(inicioCentral.ctic_imp_eti = "Impresora por defecto", ImpresoraPorDefecto(), inicioCentral.ctic_imp_eti)
        reportDoc.SetDataSource(dtReporteEtiqueta)
        reportDoc.Refresh()
        reportDoc.PrintToPrinter(1, False, 0, 0)
        reportDoc.Close()
        reportDoc.Dispose()
    End Sub

    ''' <summary>
    ''' The _x2 routine creates barcode_brother_62x20, while the _x1 and _Art routines below create
    ''' barcode_brother_62x20_x1 and barcode_brother_62x20_art; the three 62x20 routines differ only
    ''' in that class.
    ''' </summary>
    Public Sub AbroReporte_BROTHER_62x20_x2(ByVal unaQuery As String)
        Dim daReporteEtiqueta As OdbcDataAdapter
        Dim dtReporteEtiqueta As DataTable
        Dim reportDoc As New barcode_brother_62x20()
        daReporteEtiqueta = New OdbcDataAdapter(unaQuery, class_ConexionODBC.CONN_STRING)
        dtReporteEtiqueta = New DataTable
        daReporteEtiqueta.Fill(dtReporteEtiqueta)
        reportDoc.PrintOptions.PrinterName = IIf(inicioCentral.ctic_imp_eti = "Impresora por defecto", ImpresoraPorDefecto(), inicioCentral.ctic_imp_eti)
        reportDoc.SetDataSource(dtReporteEtiqueta)
        reportDoc.Refresh()
        reportDoc.PrintToPrinter(1, False, 0, 0)
        reportDoc.Close()
        reportDoc.Dispose()
    End Sub

    ''' <summary>
    ''' Uses barcode_brother_62x20_x1.
    ''' </summary>
    Public Sub AbroReporte_BROTHER_62x20_x1(ByVal unaQuery As String)
        Dim daReporteEtiqueta As OdbcDataAdapter
        Dim dtReporteEtiqueta As DataTable
        Dim reportDoc As New barcode_brother_62x20_x1()
        daReporteEtiqueta = New OdbcDataAdapter(unaQuery, class_ConexionODBC.CONN_STRING)
        dtReporteEtiqueta = New DataTable
        daReporteEtiqueta.Fill(dtReporteEtiqueta)
        reportDoc.PrintOptions.PrinterName = IIf(inicioCentral.ctic_imp_eti = "Impresora por defecto", ImpresoraPorDefecto(), inicioCentral.ctic_imp_eti)
        reportDoc.SetDataSource(dtReporteEtiqueta)
        reportDoc.Refresh()
        reportDoc.PrintToPrinter(1, False, 0, 0)
        reportDoc.Close()
        reportDoc.Dispose()
    End Sub

    ''' <summary>
    ''' Uses barcode_brother_62x20_art.
    ''' </summary>
    Public Sub AbroReporte_BROTHER_62x20_Art(ByVal unaQuery As String)
        Dim daReporteEtiqueta As OdbcDataAdapter
        Dim dtReporteEtiqueta As DataTable
        Dim reportDoc As New barcode_brother_62x20_art()
        daReporteEtiqueta = New OdbcDataAdapter(unaQuery, class_ConexionODBC.CONN_STRING)
        dtReporteEtiqueta = New DataTable
        daReporteEtiqueta.Fill(dtReporteEtiqueta)
        reportDoc.PrintOptions.PrinterName = IIf(inicioCentral.ctic_imp_eti = "Impresora por defecto", ImpresoraPorDefecto(), inicioCentral.ctic_imp_eti)
        reportDoc.SetDataSource(dtReporteEtiqueta)
        reportDoc.Refresh()
        reportDoc.PrintToPrinter(1, False, 0, 0)
        reportDoc.Close()
        reportDoc.Dispose()
    End Sub

    ''' <summary>
    ''' Uses barcode_brother_62x29.
    ''' </summary>
    Public Sub AbroReporte_BROTHER_62x29(ByVal unaQuery As String)
        Dim daReporteEtiqueta As OdbcDataAdapter
        Dim dtReporteEtiqueta As DataTable
        Dim reportDoc As New barcode_brother_62x29()
        daReporteEtiqueta = New OdbcDataAdapter(unaQuery, class_ConexionODBC.CONN_STRING)
        dtReporteEtiqueta = New DataTable
        daReporteEtiqueta.Fill(dtReporteEtiqueta)
        reportDoc.PrintOptions.PrinterName = IIf(inicioCentral.ctic_imp_eti = "Impresora por defecto", ImpresoraPorDefecto(), inicioCentral.ctic_imp_eti)
        reportDoc.SetDataSource(dtReporteEtiqueta)
        reportDoc.Refresh()
        reportDoc.PrintToPrinter(1, False, 0, 0)
        reportDoc.Close()
        reportDoc.Dispose()
    End Sub

    ''' <summary>
    ''' Uses barcode_brother_62x29_sp, the only other 62x29 layout.
    ''' </summary>
    Public Sub AbroReporte_BROTHER_62x29_sp(ByVal unaQuery As String)
        Dim daReporteEtiqueta As OdbcDataAdapter
        Dim dtReporteEtiqueta As DataTable
        Dim reportDoc As New barcode_brother_62x29_sp()
        daReporteEtiqueta = New OdbcDataAdapter(unaQuery, class_ConexionODBC.CONN_STRING)
        dtReporteEtiqueta = New DataTable
        daReporteEtiqueta.Fill(dtReporteEtiqueta)
        reportDoc.PrintOptions.PrinterName = IIf(inicioCentral.ctic_imp_eti = "Impresora por defecto", ImpresoraPorDefecto(), inicioCentral.ctic_imp_eti)
        reportDoc.SetDataSource(dtReporteEtiqueta)
        reportDoc.Refresh()
        reportDoc.PrintToPrinter(1, False, 0, 0)
        reportDoc.Close()
        reportDoc.Dispose()
    End Sub


    ''' <summary>
    ''' Writes the sheet for the customer unClieID to a PDF at unPath. Failures while querying or
    ''' applying logons reach the caller. Failures while binding or exporting are only shown in a
    ''' message box, so the caller cannot tell whether the file was written.
    ''' </summary>
    Public Sub Impresion_CLIENTE_FICHA(ByVal unClieID As Double, ByVal unPath As String)

        'Declaro las variables QUERYS
        Dim unaQuery_CLIENTES As String
        ' The inner join means a customer with no cuenta_corriente row produces an empty table,
        ' and one with several matching rows produces one row per match. SELECT * returns the
        ' columns of both tables, which the report fields must match.
        unaQuery_CLIENTES = "SELECT *  FROM   clientes c INNER JOIN cuenta_corriente cc ON c.clie_id=cc.cliente_id " & _
                            " WHERE c.clie_id= ? "

        'Declaro REPORTE
        Dim reportDoc As New rep_cliente_FICHA_CtaCte()

        'Declaro DA y DT
        Dim daCLIENTES As OdbcDataAdapter
        Dim dtCLIENTES As DataTable

        'Relleno los DA con las QUERYS 
        daCLIENTES = New OdbcDataAdapter(unaQuery_CLIENTES, class_ConexionODBC.CONN_STRING)
        ' ODBC binds parameters by position, not by name, so this value fills the single ? and
        ' "clie_id" is only a label. Any added ? marks need parameters added in the same order.
        daCLIENTES.SelectCommand.Parameters.AddWithValue("clie_id", unClieID)

        'Relleno los DT con los DA 
        dtCLIENTES = New DataTable
        ' This Fill runs outside the Try below, so a query or connection error here propagates to
        ' the caller.
        daCLIENTES.Fill(dtCLIENTES)

        'Declaro las variables de proveedor y tablas
        Dim oTables As CrystalDecisions.CrystalReports.Engine.Tables
        Dim oTable As CrystalDecisions.CrystalReports.Engine.Table
        Dim oLogoninfo As CrystalDecisions.Shared.TableLogOnInfo
        Dim oLogoninfos As CrystalDecisions.Shared.TableLogOnInfos
        Dim oConnectionInfo As CrystalDecisions.Shared.ConnectionInfo

        'Asigno los objetos
        oLogoninfos = New CrystalDecisions.Shared.TableLogOnInfos()
        oLogoninfo = New CrystalDecisions.Shared.TableLogOnInfo()
        oConnectionInfo = New CrystalDecisions.Shared.ConnectionInfo()

        'Asgino el valor de las tablas
        oTables = reportDoc.Database.Tables

        'En cada tabla del report origen de datos hace la colocacion de la estructura de conexion para la reimpresion durante el tiempo de ejecucion
        For Each oTable In oTables

            'asigmo a lainformacion de login el valor de la tabla especificada
            'y asigno a la conexion los nombres de la conexion de la tablas
            oLogoninfo = oTable.LogOnInfo
            ' A single ConnectionInfo instance is reused for every table, so all tables end up on
            ' vsistema_DSN and class_ConexionODBC.vdb. For an ODBC report, ServerName carries the
            ' DSN name.
            oConnectionInfo.ServerName = vsistema_DSN
            oConnectionInfo.DatabaseName = class_ConexionODBC.vdb
            ' Integrated security is set, so no user name or password is placed on the connection.
            oConnectionInfo.IntegratedSecurity = True

            'Sobre escribimos la informacion de la tabla con la que declaramos en tiempo de ejecucion
            oLogoninfo.ConnectionInfo = oConnectionInfo
            ' Applying the logon table by table is needed because any table left out would keep
            ' the connection saved in the report file.
            oTable.ApplyLogOnInfo(oLogoninfo)

            'Obtiene la extencion de la tabla
            Dim vExtension As String = oTable.Location.Substring(oTable.Location.LastIndexOf(".") + 1)

        Next

        ' Only binding, refreshing and exporting are guarded. The Finally block disposes the
        ' report whether the export succeeds or fails.
        Try

            'Declaro la variable de opciones
            Dim dfdo As New CrystalDecisions.Shared.DiskFileDestinationOptions
            ' Created with default settings; none of its properties are changed before export.
            Dim pfwfo As New CrystalDecisions.Shared.PdfRtfWordFormatOptions

            'Cargo el reporte con el datasoruce correspondiente
            reportDoc.SetDataSource(dtCLIENTES)
            ' As in the label routines, Refresh follows SetDataSource, and it runs here before the
            ' export options are configured.
            reportDoc.Refresh()

            'PPassing directly the name  
            dfdo.DiskFileName = unPath
            Dim ReportExportOptions As CrystalDecisions.Shared.ExportOptions
            ' ExportOptions belongs to the report itself, so the settings in the With block apply
            ' directly to the Export call below.
            ReportExportOptions = reportDoc.ExportOptions

            With ReportExportOptions
                ' QUE TIPO DE EXPORTACION QUIERO QUE HAGA
                .ExportDestinationType = CrystalDecisions.[Shared].ExportDestinationType.DiskFile
                ' Agrego el tipo de formato que quiero que haga la exportacion
                .ExportFormatType = CrystalDecisions.[Shared].ExportFormatType.PortableDocFormat
                ' Dictamino donde se exportara el archivo con la informacion
                .DestinationOptions = dfdo
                ' Exporta segun el tipo de formato que queremos
                .FormatOptions = pfwfo

            End With

            ' Writes the PDF to unPath using the options set above. A missing folder or locked
            ' file throws here and is handled by the Catch.
            reportDoc.Export()

        Catch ex As Exception

            ' In a Catch block, Err.Description holds the caught exception's message. The error is
            ' not rethrown, so execution returns to the caller normally after the message box.
            MsgBox("Se produjo el siguiente error: " & Err.Description, MsgBoxStyle.Critical, vsistema_nombre)

        Finally

            ' Runs after success and after the handled error alike, releasing the report created
            ' at the start of the routine.
            reportDoc.Close()
            reportDoc.Dispose()

        End Try

    End Sub

End Module
