Option Strict Off
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.Odbc
Imports CrystalDecisions
Imports CrystalDecisions.ReportSource
Imports System
Partial Public Class CrystalReport


    ''' <summary>
    ''' Runs the caller's SQL text (unRegistro holds the whole query, not an id) and loads the rows
    ''' into the barcode_sato_51x24_x2 layout. It then points that layout at the configured label
    ''' printer and previews it in CrystalReportViewer1.
    ''' </summary>
    Public Sub AbroReporte_ETIQUETA_SATO_TEMP(ByVal unRegistro As String)
        Dim rptDoc As New barcode_sato_51x24_x2
        ' Fill on this adapter creates the connection from CONN_STRING, runs the query and closes
        ' the connection again. A bad query raises an exception here, before any report state
        ' changes.
        Dim oDa As New OdbcDataAdapter(unRegistro, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        ' IIf evaluates both arguments before choosing, so ImpresoraPorDefecto() runs on every
        ' call. Only when ctic_imp_eti is exactly "Impresora por defecto" does its result become
        ' the printer name; otherwise the configured text is used as the printer name.
        rptDoc.PrintOptions.PrinterName = IIf(inicioCentral.ctic_imp_eti = "Impresora por defecto", ImpresoraPorDefecto(), inicioCentral.ctic_imp_eti)
        ' SetDataSource pushes the filled DataTable into the layout. Its column names must match
        ' the fields the layout was designed against.
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        ' The form has one viewer, so assigning ReportSource replaces whatever report it showed
        ' before. The viewer Refresh after it redraws the preview with the new document.
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub

    ''' <summary>
    ''' Shows one supplier order. The numeric id is concatenated into a quoted literal, so
    ''' unRegistro = 42 gives ped_id= '42'. The Double becomes text using the current culture, so a
    ''' fractional value would carry the local decimal separator.
    ''' </summary>
    Public Sub AbroReporte_PEDIDO_PROVEEDOR(ByVal unRegistro As Double)
        Dim rptDoc As New rep_prov_ped
        Dim unaQuery As String = " SELECT * from view_pedidos where ped_id= '" & unRegistro & "' "
        Dim oDa As New OdbcDataAdapter(unaQuery, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)

        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub

    ''' <summary>
    ''' Daily order summary. It builds a title from the date and selects every view_pedidos row
    ''' whose ped_fecha falls on that calendar day and whose prod_stock_ped is positive. The rows
    ''' are previewed with rep_prov_ped_resumen.
    ''' </summary>
    Public Sub AbroReporte_PEDIDO_PROVEEDOR_RESUMEN_DIARIO(ByVal unRegistro As Date)
        Dim rptDoc As New rep_prov_ped_resumen
        'Para el titulo
        Dim campoNombre As New ParameterField
        campoNombre.ParameterFieldName = "Titulo"
        Dim valorNombre As New ParameterDiscreteValue
        ' ToLongDateString follows the current culture, so the wording of the title changes with
        ' the machine's regional settings.
        valorNombre.Value = "Resumen de Pedido del dia " & unRegistro.ToLongDateString
        campoNombre.CurrentValues.Add(valorNombre)
        ' The viewer uses ParameterFieldInfo to answer the report's prompts. The field name must
        ' match a parameter defined in the layout, here "Titulo", or the value is not picked up.
        Dim clf As New ParameterFields
        clf.Add(campoNombre)

        CrystalReportViewer1.ParameterFieldInfo = clf

        ' Both bounds use only the date part of unRegistro, from 00:00:00 to 23:59:59 of the same
        ' day and both inclusive. Any time of day in the argument is dropped by the format
        ' strings.
        Dim unaQuery As String = " SELECT * from view_pedidos where  ped_fecha >= '" & Format(unRegistro, "yyyy-MM-dd 00:00:00") & "' " & _
        " and ped_fecha <=  '" & Format(unRegistro, "yyyy-MM-dd 23:59:59") & "' " & _
        " AND prod_stock_ped >0 "
        ' Fill opens and closes the ODBC connection on its own, so no explicit Open or Close is
        ' needed. If no rows match, the report still opens with an empty detail section.
        Dim oDa As New OdbcDataAdapter(unaQuery, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        ' The same title is also set on the document by position. The report's first parameter
        ' (index 0) must therefore be the title; reordering parameters in the layout would send
        ' this text to a different one.
        rptDoc.SetParameterValue(0, valorNombre.Value)
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub


    ''' <summary>
    ''' Sales list. The caller supplies the complete query. The shown title is "Listado de Ventas "
    ''' followed by unTitulo and is passed to the report's "unTitulo" parameter through the viewer.
    ''' </summary>
    Public Sub AbroReporte_INFORME_VENTAS(ByVal unaQuery As String, ByVal unTitulo As String)
        Dim rptDoc As New rep_ventas
        'Para el titulo
        Dim campoTitulo As New ParameterField
        campoTitulo.ParameterFieldName = "unTitulo"
        Dim valorTitulo As New ParameterDiscreteValue
        ' The fixed prefix ends in a space, so unTitulo " sucursal 2" yields "Listado de Ventas
        ' sucursal 2" with a double gap. Callers normally pass the bare text.
        valorTitulo.Value = "Listado de Ventas " & unTitulo
        campoTitulo.CurrentValues.Add(valorTitulo)

        Dim clf As New ParameterFields
        clf.Add(campoTitulo)
        ' Parameters are handed to the viewer before it receives the document, so they are in
        ' place when the viewer first renders and it does not prompt.
        CrystalReportViewer1.ParameterFieldInfo = clf

        Dim unaQueryRep As String = unaQuery

        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub

    ''' <summary>
    ''' Same flow as the plain sales list, but with rep_ventas_tarjetas and a title prefix for
    ''' credit card sales. The caller's query alone decides which sales appear; this method adds no
    ''' filter.
    ''' </summary>
    Public Sub AbroReporte_INFORME_VENTAS_TARJETA(ByVal unaQuery As String, ByVal unTitulo As String)
        Dim rptDoc As New rep_ventas_tarjetas
        'Para el titulo
        Dim campoTitulo As New ParameterField
        campoTitulo.ParameterFieldName = "unTitulo"
        Dim valorTitulo As New ParameterDiscreteValue
        valorTitulo.Value = "Listado de Ventas con Tarjetas de Credito " & unTitulo
        campoTitulo.CurrentValues.Add(valorTitulo)

        Dim clf As New ParameterFields
        clf.Add(campoTitulo)
        CrystalReportViewer1.ParameterFieldInfo = clf

        Dim unaQueryRep As String = unaQuery

        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub

    ''' <summary>
    ''' Detailed sales preview with rep_detallado_ventas. No parameter collection is given to the
    ''' viewer, so if the layout declared parameters, the viewer would prompt for them.
    ''' </summary>
    Public Sub AbroReporte_INFORME_VENTAS_DETALLE(ByVal unaQuery As String, ByVal unTitulo As String)
        Dim rptDoc As New rep_detallado_ventas

        Dim unaQueryRep As String = unaQuery

        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub

    ''' <summary>
    ''' Same data path as the detailed sales preview, with the rep_detallado_ventas_ganancia layout.
    ''' The query must return the columns that layout binds to.
    ''' </summary>
    Public Sub AbroReporte_INFORME_VENTAS_DETALLE_CON_GANANCIAS(ByVal unaQuery As String, ByVal unTitulo As String)
        Dim rptDoc As New rep_detallado_ventas_ganancia

        Dim unaQueryRep As String = unaQuery

        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub


    ''' <summary>
    ''' Stock report: runs the caller's query and previews it with rep_stock_inf, with no
    ''' parameters.
    ''' </summary>
    Public Sub AbroReporte_INFORME_STOCK(ByVal unaQuery As String)
        Dim rptDoc As New rep_stock_inf

        Dim unaQueryRep As String = unaQuery

        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub


    ''' <summary>
    ''' Cash report in the rep_caja layout. The narrower variant below takes the same query and
    ''' differs only in the layout class.
    ''' </summary>
    Public Sub AbroReporte_INFORME_CAJA(ByVal unaQuery As String)
        Dim rptDoc As New rep_caja

        Dim unaQueryRep As String = unaQuery

        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub

    ''' <summary>
    ''' Cash report in the rep_caja_80 layout. The data path is identical to the rep_caja method
    ''' above.
    ''' </summary>
    Public Sub AbroReporte_INFORME_CAJA_80(ByVal unaQuery As String)
        Dim rptDoc As New rep_caja_80

        Dim unaQueryRep As String = unaQuery

        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub

    ''' <summary>
    ''' Price list. The caller's title goes to the "Titulo" parameter unchanged, unlike the sales
    ''' reports, which prepend fixed text.
    ''' </summary>
    Public Sub AbroReporte_LISTADO_PRECIOS(ByVal unaQuery As String, ByVal unTitulo As String)
        Dim rptDoc As New rep_lista_precios

        'Para el titulo
        Dim campoNombre As New ParameterField
        campoNombre.ParameterFieldName = "Titulo"
        Dim valorNombre As New ParameterDiscreteValue
        valorNombre.Value = unTitulo
        campoNombre.CurrentValues.Add(valorNombre)
        Dim clf As New ParameterFields
        clf.Add(campoNombre)

        CrystalReportViewer1.ParameterFieldInfo = clf

        Dim unaQueryRep As String = unaQuery

        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub

    ''' <summary>
    ''' Supplier purchase list driven by a caller query, with unTitulo sent to "Titulo". An overload
    ''' further down takes a Double id instead; the compiler picks between them by argument types.
    ''' </summary>
    Public Sub AbroReporte_COMPRA_PROVEEDOR(ByVal unaQuery As String, ByVal unTitulo As String)
        Dim rptDoc As New rep_compra_prov

        'Para el titulo
        Dim campoNombre As New ParameterField
        campoNombre.ParameterFieldName = "Titulo"
        Dim valorNombre As New ParameterDiscreteValue
        valorNombre.Value = unTitulo
        campoNombre.CurrentValues.Add(valorNombre)
        Dim clf As New ParameterFields
        clf.Add(campoNombre)

        ' The parameter set is assigned to the viewer first; the data fetch follows and does not
        ' depend on it.
        CrystalReportViewer1.ParameterFieldInfo = clf

        'abro la querie
        Dim unaQueryRep As String = unaQuery
        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub


    ''' <summary>
    ''' Sales detail preview with rep_ventas_detalle. No parameters are passed.
    ''' </summary>
    Public Sub AbroReporte_VENTAS_DETALLE(ByVal unaQuery As String)
        Dim rptDoc As New rep_ventas_detalle

        Dim unaQueryRep As String = unaQuery

        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub

    ''' <summary>
    ''' Cash movements report. The title goes to the "unTitulo" parameter verbatim.
    ''' </summary>
    Public Sub AbroReporte_MOVIMIENTOS_CAJA(ByVal unaQuery As String, ByVal unTitulo As String)
        Dim rptDoc As New rep_movim_caja

        'Para el titulo
        Dim campoNombre As New ParameterField
        campoNombre.ParameterFieldName = "unTitulo"
        Dim valorNombre As New ParameterDiscreteValue
        valorNombre.Value = unTitulo
        campoNombre.CurrentValues.Add(valorNombre)
        Dim clf As New ParameterFields
        clf.Add(campoNombre)
        CrystalReportViewer1.ParameterFieldInfo = clf

        'abro la querie
        Dim unaQueryRep As String = unaQuery
        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)

        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub

    ''' <summary>
    ''' On-screen delivery note. It fills the "unTitulo" parameter and previews rep_remito.
    ''' AbroReporte_REMITO below uses the same layout but prints it without showing it.
    ''' </summary>
    Public Sub AbroReporte_REMITO_CLIENTE(ByVal unaQuery As String, ByVal unTitulo As String)
        Dim rptDoc As New rep_remito

        'Para el titulo
        Dim campoNombre As New ParameterField
        campoNombre.ParameterFieldName = "unTitulo"
        Dim valorNombre As New ParameterDiscreteValue
        valorNombre.Value = unTitulo
        campoNombre.CurrentValues.Add(valorNombre)
        Dim clf As New ParameterFields
        clf.Add(campoNombre)
        CrystalReportViewer1.ParameterFieldInfo = clf
        'abro la querie
        Dim unaQueryRep As String = unaQuery
        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)

        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub
    ''' <summary>
    ''' Prints a delivery note directly, with no preview. The title must therefore reach the
    ''' document itself, not only the viewer's parameter set.
    ''' </summary>
    Public Sub AbroReporte_REMITO(ByVal unaQuery As String, ByVal unTitulo As String)
        Dim rptDoc As New rep_remito

        'Para el titulo
        Dim campoNombre As New ParameterField
        campoNombre.ParameterFieldName = "unTitulo"
        Dim valorNombre As New ParameterDiscreteValue
        valorNombre.Value = unTitulo
        campoNombre.CurrentValues.Add(valorNombre)
        Dim clf As New ParameterFields
        clf.Add(campoNombre)
        CrystalReportViewer1.ParameterFieldInfo = clf
        'abro la querie

        Dim unaQueryRep As String = unaQuery
        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)
        ' Adding the value to the document's own "unTitulo" parameter is what fills the title when
        ' printing, because this document never passes through the viewer. The name must match the
        ' layout exactly.
        rptDoc.DataDefinition.ParameterFields.Item("unTitulo").CurrentValues.Add(valorNombre)
        rptDoc.Refresh()
        ' Prints one copy, uncollated; 0 for both start and end page prints every page. The target
        ' is the printer held in the report's print options, since none is set here.
        rptDoc.PrintToPrinter(1, False, 0, 0)
        ' Close and Dispose free the engine's resources right after printing, so rptDoc must not
        ' be touched after this point. If printing throws, these two calls do not run.
        rptDoc.Close()
        rptDoc.Dispose()
    End Sub

    ''' <summary>
    ''' Stock valuation report. The title goes to "Titulo" verbatim.
    ''' </summary>
    Public Sub AbroReporte_INFORME_VALORIZADO(ByVal unaQuery As String, ByVal unTitulo As String)
        Dim rptDoc As New rep_valorizado

        'Para el titulo
        Dim campoNombre As New ParameterField
        campoNombre.ParameterFieldName = "Titulo"
        Dim valorNombre As New ParameterDiscreteValue
        valorNombre.Value = unTitulo
        campoNombre.CurrentValues.Add(valorNombre)
        Dim clf As New ParameterFields
        clf.Add(campoNombre)

        CrystalReportViewer1.ParameterFieldInfo = clf

        Dim unaQueryRep As String = unaQuery

        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub

    ''' <summary>
    ''' Shelf label preview. The caller's query must return the columns Etiqueta_Gondola binds to.
    ''' Later label methods repeat this path and change only the layout class.
    ''' </summary>
    Public Sub AbroReporte_GONDOLA(ByVal unaQuery As String)
        Dim rptDoc As New Etiqueta_Gondola

        Dim unaQueryRep As String = unaQuery

        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub
    ''' <summary>
    ''' Shelf label preview with the Etiqueta_Gondola_Amp layout. Same data path as the method
    ''' above.
    ''' </summary>
    Public Sub AbroReporte_GONDOLA_AMP(ByVal unaQuery As String)
        Dim rptDoc As New Etiqueta_Gondola_Amp

        Dim unaQueryRep As String = unaQuery

        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub

    ''' <summary>
    ''' Shelf label preview with the 70x50 layout. Same data path.
    ''' </summary>
    Public Sub AbroReporte_GONDOLA_70x50(ByVal unaQuery As String)
        Dim rptDoc As New etiqueta_gondola_70x50

        Dim unaQueryRep As String = unaQuery

        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub


    ''' <summary>
    ''' Barcode preview with the bcode_1 layout. The query alone decides which products appear.
    ''' </summary>
    Public Sub AbroReporte_BCODE1(ByVal unaQuery As String)
        Dim rptDoc As New bcode_1

        Dim unaQueryRep As String = unaQuery

        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub

    ''' <summary>
    ''' Barcode preview with the bcode_2 layout. Same data path as bcode_1.
    ''' </summary>
    Public Sub AbroReporte_BCODE2(ByVal unaQuery As String)
        Dim rptDoc As New bcode_2

        Dim unaQueryRep As String = unaQuery

        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub


    ''' <summary>
    ''' Fiscal sales list. The title parameter is "unTitulo", with a fixed prefix.
    ''' </summary>
    Public Sub AbroReporte_INFORME_FISCAL(ByVal unaQuery As String, ByVal unTitulo As String)
        Dim rptDoc As New rep_fiscal
        'Para el titulo
        Dim campoTitulo As New ParameterField
        campoTitulo.ParameterFieldName = "unTitulo"
        Dim valorTitulo As New ParameterDiscreteValue

        ' The prefix has no trailing space, so unTitulo " sucursal 2" yields "Listado de Ventas
        ' Fiscal sucursal 2". Any separator must come from the caller's text.
        valorTitulo.Value = "Listado de Ventas Fiscal" & unTitulo
        campoTitulo.CurrentValues.Add(valorTitulo)

        Dim clf As New ParameterFields
        clf.Add(campoTitulo)
        CrystalReportViewer1.ParameterFieldInfo = clf

        Dim unaQueryRep As String = unaQuery

        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub

    ''' <summary>
    ''' Sales by seller with rep_ventas_sabana. The title is "Listado de Ventas por Vendedor " plus
    ''' unTitulo.
    ''' </summary>
    Public Sub AbroReporte_INFORME_VENTAS_SABANA(ByVal unaQuery As String, ByVal unTitulo As String)
        Dim rptDoc As New rep_ventas_sabana

        'Para el titulo

        Dim campoTitulo As New ParameterField
        campoTitulo.ParameterFieldName = "unTitulo"
        Dim valorTitulo As New ParameterDiscreteValue

        valorTitulo.Value = "Listado de Ventas por Vendedor " & unTitulo
        campoTitulo.CurrentValues.Add(valorTitulo)

        Dim clf As New ParameterFields
        clf.Add(campoTitulo)
        CrystalReportViewer1.ParameterFieldInfo = clf

        Dim unaQueryRep As String = unaQuery

        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub


    ''' <summary>
    ''' Single purchase preview. A Double argument selects this overload, which builds its own query
    ''' on view_compras with compra_id quoted as text: 17 becomes compra_id= '17'. It uses
    ''' rep_prov_compra, not the rep_compra_prov layout of the String overload.
    ''' </summary>
    Public Sub AbroReporte_COMPRA_PROVEEDOR(ByVal unRegistro As Double)
        Dim rptDoc As New rep_prov_compra
        Dim unaQuery As String = " SELECT * from view_compras where compra_id= '" & unRegistro & "' "
        Dim oDa As New OdbcDataAdapter(unaQuery, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)

        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub

    ''' <summary>
    ''' Sales with profit. The title goes to "unTitulo" verbatim.
    ''' </summary>
    Public Sub AbroReporte_INFORME_VENTAS_GANANCIA(ByVal unaQuery As String, ByVal unTitulo As String)
        Dim rptDoc As New rep_ventas_ganancia
        'Para el titulo
        Dim campoTitulo As New ParameterField
        campoTitulo.ParameterFieldName = "unTitulo"
        Dim valorTitulo As New ParameterDiscreteValue
        valorTitulo.Value = unTitulo
        campoTitulo.CurrentValues.Add(valorTitulo)
        Dim clf As New ParameterFields
        clf.Add(campoTitulo)
        CrystalReportViewer1.ParameterFieldInfo = clf
        'Cargo los datos 
        Dim unaQueryRep As String = unaQuery
        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub

    ''' <summary>
    ''' Settlement report. Before loading data, it repoints every table of rep_liquidacion_det at
    ''' the application's DSN and database with integrated security, then pushes the rows from the
    ''' caller's query.
    ''' </summary>
    Public Sub AbroReporte_LIQUIDACION_HISTORICO(ByVal unaQuery As String)
        Dim rptDoc As New rep_liquidacion_det

        Dim myTablas As Tables
        Dim myTabla As Table
        Dim myTablalogoninfo As TableLogOnInfo
        Dim mytablaslogoninfos As TableLogOnInfos
        Dim myconexioninfo As ConnectionInfo

        ' These objects are created once. The single ConnectionInfo is refilled inside the loop
        ' and attached to each table, so all tables end up with the same server and database.
        mytablaslogoninfos = New TableLogOnInfos
        myTablalogoninfo = New TableLogOnInfo
        myconexioninfo = New ConnectionInfo
        myTablas = rptDoc.Database.Tables

        ' Each table keeps its own LogOnInfo object; only its ConnectionInfo is replaced. If the
        ' report has no tables, the loop does nothing.
        For Each myTabla In myTablas
            myTablalogoninfo = myTabla.LogOnInfo
            ' For an ODBC connection the engine uses ServerName as the DSN, so vsistema_DSN must
            ' name a DSN that exists on this machine. DatabaseName comes from
            ' class_ConexionODBC.vdb.
            myconexioninfo.ServerName = vsistema_DSN
            myconexioninfo.DatabaseName = class_ConexionODBC.vdb
            myconexioninfo.IntegratedSecurity = True

            myTablalogoninfo.ConnectionInfo = myconexioninfo
            ' The settings take effect only once applied to the table; filling the ConnectionInfo
            ' alone does not change the report.
            myTabla.ApplyLogOnInfo(myTablalogoninfo)

            ' Keeps the text after the last dot of the table location: "dbo.view_x" gives
            ' "view_x". With no dot, LastIndexOf returns -1, so the start index is 0 and the whole
            ' location is kept.
            Dim loc As String = myTabla.Location.Substring(myTabla.Location.LastIndexOf(".") + 1)

        Next

        Dim unaQueryRep As String = unaQuery

        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub

    ''' <summary>
    ''' Clients per seller. unTitulo feeds the "unVendedor" parameter rather than a title parameter,
    ''' so the text appears wherever the layout places that field.
    ''' </summary>
    Public Sub AbroReporte_CLIENTES_POR_VENDEDOR(ByVal unaQuery As String, ByVal unTitulo As String)
        Dim rptDoc As New rep_clientes

        'Para el titulo
        Dim campoVendedor As New ParameterField
        campoVendedor.ParameterFieldName = "unVendedor"
        Dim valorVendedor As New ParameterDiscreteValue
        valorVendedor.Value = unTitulo
        campoVendedor.CurrentValues.Add(valorVendedor)
        Dim clf As New ParameterFields
        clf.Add(campoVendedor)
        CrystalReportViewer1.ParameterFieldInfo = clf

        Dim unaQueryRep As String = unaQuery

        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub

    ''' <summary>
    ''' Seller report with rep_vend_sabana. The title goes to "unTitulo" verbatim.
    ''' </summary>
    Public Sub AbroReporte_SABANA(ByVal unaQuery As String, ByVal unTitulo As String)
        Dim rptDoc As New rep_vend_sabana
        'Para el titulo
        Dim campoTitulo As New ParameterField
        campoTitulo.ParameterFieldName = "unTitulo"
        Dim valorTitulo As New ParameterDiscreteValue
        valorTitulo.Value = unTitulo
        campoTitulo.CurrentValues.Add(valorTitulo)
        Dim clf As New ParameterFields
        clf.Add(campoTitulo)
        CrystalReportViewer1.ParameterFieldInfo = clf
        'Cargo los datos 
        Dim unaQueryRep As String = unaQuery
        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub

    ''' <summary>
    ''' Sales VAT book with two string parameters, "Titulo" and "vRangoFecha". The date range is
    ''' passed only as a parameter value; the rows come entirely from unaQuery, so the caller must
    ''' build the query for the same period.
    ''' </summary>
    Public Sub AbroReporte_LIBRO_IVA_VENTAS(ByVal unaQuery As String, ByVal unTitulo As String, ByVal vRangoFecha As String)
        Dim rptDoc As New rep_libro_iva_ventas
        'Para el titulo
        Dim campoTitulo As New ParameterField
        campoTitulo.ParameterFieldName = "Titulo"
        Dim campoFecha As New ParameterField
        campoFecha.ParameterFieldName = "vRangoFecha"
        Dim valorTitulo As New ParameterDiscreteValue
        valorTitulo.Value = unTitulo
        campoTitulo.CurrentValues.Add(valorTitulo)
        Dim valorFecha As New ParameterDiscreteValue
        valorFecha.Value = vRangoFecha
        campoFecha.CurrentValues.Add(valorFecha)
        ' Both fields go into one collection handed to the viewer. Each name must match a
        ' parameter declared in rep_libro_iva_ventas.
        Dim clf As New ParameterFields
        clf.Add(campoTitulo)
        clf.Add(campoFecha)
        CrystalReportViewer1.ParameterFieldInfo = clf
        'Cargo los datos 
        Dim unaQueryRep As String = unaQuery
        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)

        ' Here the tables are repointed after the data is fetched and before SetDataSource, using
        ' the same per-table log-on routine as the settlement report.
        Dim myTablas As Tables
        Dim myTabla As Table
        Dim myTablalogoninfo As TableLogOnInfo
        Dim mytablaslogoninfos As TableLogOnInfos
        Dim myconexioninfo As ConnectionInfo

        mytablaslogoninfos = New TableLogOnInfos
        myTablalogoninfo = New TableLogOnInfo
        myconexioninfo = New ConnectionInfo
        myTablas = rptDoc.Database.Tables

        For Each myTabla In myTablas
            myTablalogoninfo = myTabla.LogOnInfo
            myconexioninfo.ServerName = vsistema_DSN
            myconexioninfo.DatabaseName = class_ConexionODBC.vdb
            myconexioninfo.IntegratedSecurity = True

            myTablalogoninfo.ConnectionInfo = myconexioninfo
            myTabla.ApplyLogOnInfo(myTablalogoninfo)

            Dim loc As String = myTabla.Location.Substring(myTabla.Location.LastIndexOf(".") + 1)

        Next
        ' The rows fetched earlier are pushed only now, after every table has received the new
        ' connection settings.
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub
    ''' <summary>
    ''' Purchases VAT book. Same two-parameter flow and table log-on order as the sales book, using
    ''' the rep_libro_iva_compras layout.
    ''' </summary>
    Public Sub AbroReporte_LIBRO_IVA_COMPRAS(ByVal unaQuery As String, ByVal unTitulo As String, ByVal vRangoFecha As String)
        Dim rptDoc As New rep_libro_iva_compras
        'Para el titulo
        Dim campoTitulo As New ParameterField
        campoTitulo.ParameterFieldName = "Titulo"
        Dim campoFecha As New ParameterField
        campoFecha.ParameterFieldName = "vRangoFecha"
        Dim valorTitulo As New ParameterDiscreteValue
        valorTitulo.Value = unTitulo
        campoTitulo.CurrentValues.Add(valorTitulo)
        Dim valorFecha As New ParameterDiscreteValue
        valorFecha.Value = vRangoFecha
        campoFecha.CurrentValues.Add(valorFecha)
        Dim clf As New ParameterFields
        clf.Add(campoTitulo)
        clf.Add(campoFecha)
        CrystalReportViewer1.ParameterFieldInfo = clf
        'Cargo los datos 
        Dim unaQueryRep As String = unaQuery
        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)

        Dim myTablas As Tables
        Dim myTabla As Table
        Dim myTablalogoninfo As TableLogOnInfo
        Dim mytablaslogoninfos As TableLogOnInfos
        Dim myconexioninfo As ConnectionInfo

        mytablaslogoninfos = New TableLogOnInfos
        myTablalogoninfo = New TableLogOnInfo
        myconexioninfo = New ConnectionInfo
        myTablas = rptDoc.Database.Tables

        For Each myTabla In myTablas
            myTablalogoninfo = myTabla.LogOnInfo
            myconexioninfo.ServerName = vsistema_DSN
            myconexioninfo.DatabaseName = class_ConexionODBC.vdb
            myconexioninfo.IntegratedSecurity = True

            myTablalogoninfo.ConnectionInfo = myconexioninfo
            myTabla.ApplyLogOnInfo(myTablalogoninfo)

            Dim loc As String = myTabla.Location.Substring(myTabla.Location.LastIndexOf(".") + 1)

        Next
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub

    ''' <summary>
    ''' Uses the same rep_libro_iva_compras layout as the method above. It passes only "Titulo" and
    ''' skips the table log-on step.
    ''' </summary>
    Public Sub AbroReporte_LIBRO_IVA_COMPRAS_NO_VA_MAS(ByVal unaQuery As String, ByVal unTitulo As String)
        Dim rptDoc As New rep_libro_iva_compras
        'Para el titulo
        Dim campoTitulo As New ParameterField
        campoTitulo.ParameterFieldName = "Titulo"
        Dim valorTitulo As New ParameterDiscreteValue

        valorTitulo.Value = unTitulo
        campoTitulo.CurrentValues.Add(valorTitulo)
        Dim clf As New ParameterFields
        clf.Add(campoTitulo)
        CrystalReportViewer1.ParameterFieldInfo = clf
        'Cargo los datos 
        Dim unaQueryRep As String = unaQuery
        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub
    ''' <summary>
    ''' VAT purchases listing. Here SetDataSource runs before the table log-on loop, the reverse of
    ''' the VAT books: the rows are loaded first and the connection settings applied afterwards.
    ''' </summary>
    Public Sub AbroReporte_LISTADO_IVA_COMPRAS(ByVal unaQuery As String, ByVal unTitulo As String)

        Dim rptDoc As New rep_listado_iva_compras
        'Para el titulo
        Dim campoTitulo As New ParameterField
        campoTitulo.ParameterFieldName = "Titulo"
        Dim valorTitulo As New ParameterDiscreteValue
        valorTitulo.Value = unTitulo
        campoTitulo.CurrentValues.Add(valorTitulo)
        Dim clf As New ParameterFields
        clf.Add(campoTitulo)
        CrystalReportViewer1.ParameterFieldInfo = clf
        'Cargo los datos 
        Dim unaQueryRep As String = unaQuery
        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)

        Dim myTablas As Tables
        Dim myTabla As Table
        Dim myTablalogoninfo As TableLogOnInfo
        Dim mytablaslogoninfos As TableLogOnInfos
        Dim myconexioninfo As ConnectionInfo

        mytablaslogoninfos = New TableLogOnInfos
        myTablalogoninfo = New TableLogOnInfo
        myconexioninfo = New ConnectionInfo
        myTablas = rptDoc.Database.Tables

        For Each myTabla In myTablas
            myTablalogoninfo = myTabla.LogOnInfo
            myconexioninfo.ServerName = vsistema_DSN
            myconexioninfo.DatabaseName = class_ConexionODBC.vdb
            myconexioninfo.IntegratedSecurity = True

            myTablalogoninfo.ConnectionInfo = myconexioninfo
            myTabla.ApplyLogOnInfo(myTablalogoninfo)

            Dim loc As String = myTabla.Location.Substring(myTabla.Location.LastIndexOf(".") + 1)

        Next

        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub

    ''' <summary>
    ''' Client account statement with a subreport. The subreport rows come from cuenta_corriente,
    ''' and unaCondicion is appended straight after the table name. It must be empty, selecting all
    ''' rows, or a full clause such as "WHERE cliente_id = 5".
    ''' </summary>
    Public Sub AbroReporte_CLIENTE_DETALLE_DE_CUENTA(ByVal unaQuery As String, ByVal unTitulo As String, ByVal unaCondicion As String)
        'Para el titulo
        Dim rptDoc As New rep_cliente_estado_cuenta
        Dim rptSUB As New rep_cta_cte

        Dim oDs As DataTable
        Dim oDa As OdbcDataAdapter
        Dim unaQueryRep As String
        'Subreporte
        Dim querysub As String = "SELECT * from cuenta_corriente  " & unaCondicion

        ' The subreport table is filled first, before the main query runs. The two fetches are
        ' independent and share only the connection string.
        Dim oDASub As New OdbcDataAdapter(querysub, CONN_STRING)
        Dim oDsSub As New DataTable
        oDASub.Fill(oDsSub)
        Dim campoTitulo As New ParameterField
        campoTitulo.ParameterFieldName = "unTitulo"
        Dim valorTitulo As New ParameterDiscreteValue
        valorTitulo.Value = unTitulo
        campoTitulo.CurrentValues.Add(valorTitulo)
        Dim clf As New ParameterFields
        clf.Add(campoTitulo)
        CrystalReportViewer1.ParameterFieldInfo = clf
        ' The main report takes the caller's query; its rows are separate from the subreport's.
        unaQueryRep = unaQuery
        oDa = New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        oDs = New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        ' Subreports.Item(0) is the first subreport in the layout, and it must exist or this call
        ' throws. SetDataSource on the main document does not reach subreports, so their rows are
        ' set here, after the main Refresh and before the viewer gets the document.
        rptDoc.Subreports.Item(0).SetDataSource(oDsSub)
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub

    ''' <summary>
    ''' Profit report with rep_ganancias_prov_mar_rub. The title goes to "unTitulo" verbatim.
    ''' </summary>
    Public Sub AbroReporte_INFORME_GANANCIA_PROV_MAR_RUB(ByVal unaQuery As String, ByVal unTitulo As String)
        Dim rptDoc As New rep_ganancias_prov_mar_rub
        'Para el titulo
        Dim campoTitulo As New ParameterField
        campoTitulo.ParameterFieldName = "unTitulo"
        Dim valorTitulo As New ParameterDiscreteValue
        valorTitulo.Value = unTitulo
        campoTitulo.CurrentValues.Add(valorTitulo)
        Dim clf As New ParameterFields
        clf.Add(campoTitulo)
        CrystalReportViewer1.ParameterFieldInfo = clf
        'Cargo los datos 
        Dim unaQueryRep As String = unaQuery
        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub


    ''' <summary>
    ''' Stock movements report. The title goes to "Titulo" verbatim.
    ''' </summary>
    Public Sub AbroReporte_STOCK_MOV(ByVal unaQuery As String, ByVal unTitulo As String)
        Dim rptDoc As New rep_stock_MOV

        'Para el titulo
        Dim campoNombre As New ParameterField
        campoNombre.ParameterFieldName = "Titulo"
        Dim valorNombre As New ParameterDiscreteValue
        valorNombre.Value = unTitulo
        campoNombre.CurrentValues.Add(valorNombre)
        Dim clf As New ParameterFields
        clf.Add(campoNombre)

        CrystalReportViewer1.ParameterFieldInfo = clf

        Dim unaQueryRep As String = unaQuery

        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub


    ''' <summary>
    ''' A4 label sheet previewed with the Etiqueta_A4_80x60 layout.
    ''' </summary>
    Public Sub AbroReporte_ETIQUETA_A4_80x60(ByVal unaQuery As String)
        Dim rptDoc As New Etiqueta_A4_80x60

        Dim unaQueryRep As String = unaQuery

        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub

    ''' <summary>
    ''' Uses the same layout as the preview above, but writes the result to a PDF file at unPath
    ''' instead of showing it. The viewer is not touched.
    ''' </summary>
    Public Sub AbroReporte_ETIQUETA_A4_80x60_PDF(ByVal unaQuery As String, ByVal unPath As String)
        Dim unaQueryRep As String = unaQuery
        Dim rptDoc As New Etiqueta_A4_80x60
        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        ' DiskFileDestinationOptions names the target file. The PDF format options keep their
        ' defaults.
        Dim DiskOpts As New DiskFileDestinationOptions
        Dim exportOpts As ExportOptions
        Dim pdfOpts As New PdfRtfWordFormatOptions
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        DiskOpts.DiskFileName = unPath
        exportOpts = rptDoc.ExportOptions
        ' Destination type, format and both option objects must all be set before Export, which
        ' writes the file in one step.
        With exportOpts
            .ExportDestinationType = ExportDestinationType.DiskFile
            .ExportFormatType = ExportFormatType.PortableDocFormat
            .DestinationOptions = DiskOpts
            .FormatOptions = pdfOpts
        End With
        ' If the path cannot be written, Export throws. Close and Dispose below are then skipped
        ' and the exception reaches the caller.
        rptDoc.Export()
        ' Close and Dispose release the document once the file exists.
        rptDoc.Close()
        rptDoc.Dispose()
    End Sub

    ''' <summary>
    ''' Credit note preview with imp_notacredito, built from the caller's query.
    ''' </summary>
    Public Sub AbroReporte_NOTA_CREDITO(ByVal unaQuery As String)
        Dim rptDoc As New imp_notacredito
        Dim unaQueryRep As String = unaQuery

        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub

    ''' <summary>
    ''' A4 label sheet previewed with the Etiqueta_A4_70x37 layout.
    ''' </summary>
    Public Sub AbroReporte_ETIQUETA_A4_70x37(ByVal unaQuery As String)
        Dim rptDoc As New Etiqueta_A4_70x37

        Dim unaQueryRep As String = unaQuery

        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub



    ''' <summary>
    ''' A4 label sheet previewed with the Etiqueta_A4_38x21 layout.
    ''' </summary>
    Public Sub AbroReporte_ETIQUETA_A4_38x21(ByVal unaQuery As String)
        Dim rptDoc As New Etiqueta_A4_38x21

        Dim unaQueryRep As String = unaQuery

        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub

    ''' <summary>
    ''' A4 label sheet previewed with the Etiqueta_A4_40x20 layout.
    ''' </summary>
    Public Sub AbroReporte_ETIQUETA_A4_40x20(ByVal unaQuery As String)
        Dim rptDoc As New Etiqueta_A4_40x20

        Dim unaQueryRep As String = unaQuery

        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub

    ''' <summary>
    ''' Client account card. It builds its own query joining clientes to cuenta_corriente on the
    ''' client id, with unClieID unquoted, so 42 yields "WHERE c.clie_id= 42". The join is an INNER
    ''' JOIN, so a client without account rows returns no rows at all.
    ''' </summary>
    Public Sub Impresion_CLIENTE_ESTADO_DE_CTA_CTE(ByVal unClieID As Double)
        'proceso
        Dim unaQueryRep As String = "SELECT *  FROM   clientes c INNER JOIN cuenta_corriente cc ON c.clie_id=cc.cliente_id  WHERE c.clie_id= " & unClieID & " "
        Dim rptDoc As New rep_cliente_FICHA_CtaCte
        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        Dim myTablas As Tables
        Dim myTabla As Table
        Dim myTablalogoninfo As TableLogOnInfo
        Dim mytablaslogoninfos As TableLogOnInfos
        Dim myconexioninfo As ConnectionInfo
        ' The rows are fetched before the tables are repointed; then the same per-table log-on
        ' routine runs and SetDataSource comes last.
        oDa.Fill(oDs)
        mytablaslogoninfos = New TableLogOnInfos
        myTablalogoninfo = New TableLogOnInfo
        myconexioninfo = New ConnectionInfo
        myTablas = rptDoc.Database.Tables
        For Each myTabla In myTablas
            myTablalogoninfo = myTabla.LogOnInfo
            myconexioninfo.ServerName = vsistema_DSN
            myconexioninfo.DatabaseName = class_ConexionODBC.vdb
            myconexioninfo.IntegratedSecurity = True
            myTablalogoninfo.ConnectionInfo = myconexioninfo
            myTabla.ApplyLogOnInfo(myTablalogoninfo)
            Dim loc As String = myTabla.Location.Substring(myTabla.Location.LastIndexOf(".") + 1)
        Next
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub


    ''' <summary>
    ''' Client account summary. The layout class depends on inicioCentral.com_empcodigo, and the
    ''' caller's SQL supplies the rows.
    ''' </summary>
    Public Sub Impresion_CLIENTE_RESUMEN_CUENTA_CORRIENTE(ByVal vSQL As String)
        ' Declared As Object so either layout class can be stored here. With Option Strict Off,
        ' the Database, SetDataSource and Refresh calls below are resolved at run time against
        ' whichever class was created.
        Dim rptDoc As Object

        ' The test compares text exactly. Only an equal code selects the alternative layout; any
        ' other value, including an empty one, gets rep_cliente_RESUMEN_CUENTA.
        If inicioCentral.com_empcodigo = "1610" Then
            rptDoc = New rep_cliente_RESUMEN_CUENTA_PELROVEX
        Else
            rptDoc = New rep_cliente_RESUMEN_CUENTA
        End If
        'proceso


        Dim oDa As New OdbcDataAdapter(vSQL, CONN_STRING)
        Dim oDs As New DataTable
        Dim myTablas As Tables
        Dim myTabla As Table
        Dim myTablalogoninfo As TableLogOnInfo
        Dim mytablaslogoninfos As TableLogOnInfos
        Dim myconexioninfo As ConnectionInfo
        oDa.Fill(oDs)
        mytablaslogoninfos = New TableLogOnInfos
        myTablalogoninfo = New TableLogOnInfo
        myconexioninfo = New ConnectionInfo
        ' This late-bound access works because both candidate layouts expose the same Database
        ' object.
        myTablas = rptDoc.Database.Tables
        For Each myTabla In myTablas
            myTablalogoninfo = myTabla.LogOnInfo
            myconexioninfo.ServerName = vsistema_DSN
            myconexioninfo.DatabaseName = class_ConexionODBC.vdb
            myconexioninfo.IntegratedSecurity = True
            myTablalogoninfo.ConnectionInfo = myconexioninfo
            myTabla.ApplyLogOnInfo(myTablalogoninfo)
            Dim loc As String = myTabla.Location.Substring(myTabla.Location.LastIndexOf(".") + 1)
        Next
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub

    ''' <summary>
    ''' Client debt summary with rep_cliente_RESUMEN_CUENTA_DEUDA. It uses the same late-bound
    ''' document and table log-on as the summary above, with the caller's SQL.
    ''' </summary>
    Public Sub Impresion_CLIENTE_RESUMEN_CUENTA_CORRIENTE_DEUDA(ByVal vSQL As String)
        Dim rptDoc As Object
        rptDoc = New rep_cliente_RESUMEN_CUENTA_DEUDA

        Dim oDa As New OdbcDataAdapter(vSQL, CONN_STRING)
        Dim oDs As New DataTable
        Dim myTablas As Tables
        Dim myTabla As Table
        Dim myTablalogoninfo As TableLogOnInfo
        Dim mytablaslogoninfos As TableLogOnInfos
        Dim myconexioninfo As ConnectionInfo
        oDa.Fill(oDs)
        mytablaslogoninfos = New TableLogOnInfos
        myTablalogoninfo = New TableLogOnInfo
        myconexioninfo = New ConnectionInfo
        myTablas = rptDoc.Database.Tables
        For Each myTabla In myTablas
            myTablalogoninfo = myTabla.LogOnInfo
            myconexioninfo.ServerName = vsistema_DSN
            myconexioninfo.DatabaseName = class_ConexionODBC.vdb
            myconexioninfo.IntegratedSecurity = True
            myTablalogoninfo.ConnectionInfo = myconexioninfo
            myTabla.ApplyLogOnInfo(myTablalogoninfo)
            Dim loc As String = myTabla.Location.Substring(myTabla.Location.LastIndexOf(".") + 1)
        Next
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub


    ''' <summary>
    ''' Client payment receipt. It picks the receipt layout from the configured remito format, then
    ''' builds its own query on view_cta_cte for the given id and previews the result.
    ''' </summary>
    Public Sub Impresion_RECIBO_PAGO(ByVal unID As Double)
        Dim rptDoc
        ' Select Case matches the configured text exactly. The three "Remito Comandera 80mm"
        ' entries and "Remito Comandera 55mm" get imp_RECIBO_CTACTE_80mm; every other listed
        ' format, and any unlisted one, gets imp_RECIBO_CTACTE.
        Select Case inicioCentral.rem_format
            Case "Remito Defecto"
                rptDoc = New imp_RECIBO_CTACTE
            Case "Remito A4"
                rptDoc = New imp_RECIBO_CTACTE
            Case "Remito Simple A4 "
                rptDoc = New imp_RECIBO_CTACTE
            Case "Remito Simple"
                rptDoc = New imp_RECIBO_CTACTE
            Case "Remito Comandera 80mm Sin Datos"
                rptDoc = New imp_RECIBO_CTACTE_80mm
            Case "Remito Comandera 80mm"
                rptDoc = New imp_RECIBO_CTACTE_80mm
            Case "Remito Comandera 80mm con logo"
                rptDoc = New imp_RECIBO_CTACTE_80mm
            Case "Remito Doble Horizontal"
                rptDoc = New imp_RECIBO_CTACTE
            Case "Remito Comandera 55mm"
                rptDoc = New imp_RECIBO_CTACTE_80mm
            Case "Remito Estrecho"
                rptDoc = New imp_RECIBO_CTACTE
            Case Else
                rptDoc = New imp_RECIBO_CTACTE
        End Select

        ' The receipt number is not read from the view. NUMERO_RECIBO_RELLENO builds it from the
        ' "0001-" prefix and unID, and it is injected as the constant column recibo_nro, so every
        ' returned row carries the same value. The id is compared as a quoted literal.
        Dim unaQueryRep As String = "  SELECT view_cta_cte.monto, view_cta_cte.cheque_nro, view_cta_cte.firmante, view_cta_cte.cheque_imp, view_cta_cte.banco, view_cta_cte.tot_efe, view_cta_cte.tot_tar, view_cta_cte.retencion, '" & NUMERO_RECIBO_RELLENO("0001-", unID) & "' as recibo_nro, view_cta_cte.com_nombre, view_cta_cte.com_direccion, view_cta_cte.com_telefono, view_cta_cte.com_cuit, view_cta_cte.obs, view_cta_cte.fecha, view_cta_cte.cheq_fvencim, view_cta_cte.clie_nombres, view_cta_cte.SaldoClie, transf, view_cta_cte.transf_banco, view_cta_cte.transf_trans, view_cta_cte.cheq_fcobro , ccid    FROM   view_cta_cte view_cta_cte WHERE id= '" & unID & "'  "

        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)

        Dim myTablas As Tables
        Dim myTabla As Table
        Dim myTablalogoninfo As TableLogOnInfo
        Dim mytablaslogoninfos As TableLogOnInfos
        Dim myconexioninfo As ConnectionInfo

        mytablaslogoninfos = New TableLogOnInfos
        myTablalogoninfo = New TableLogOnInfo
        myconexioninfo = New ConnectionInfo
        myTablas = rptDoc.Database.Tables

        ' The log-on routine runs on whichever receipt layout the Select Case chose.
        For Each myTabla In myTablas
            myTablalogoninfo = myTabla.LogOnInfo
            myconexioninfo.ServerName = vsistema_DSN
            myconexioninfo.DatabaseName = class_ConexionODBC.vdb
            myconexioninfo.IntegratedSecurity = True

            myTablalogoninfo.ConnectionInfo = myconexioninfo
            myTabla.ApplyLogOnInfo(myTablalogoninfo)

            Dim loc As String = myTabla.Location.Substring(myTabla.Location.LastIndexOf(".") + 1)

        Next


        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub

    ''' <summary>
    ''' Price list grouped by supplier. SetDatabaseLogon gives the credentials held in vuid and vpwd
    ''' to the report's tables, instead of the per-table integrated security routine used elsewhere.
    ''' The title goes to "Titulo".
    ''' </summary>
    Public Sub AbroReporte_LISTADO_PRECIOS_AGRUP_PROV(ByVal unaQuery As String, ByVal unTitulo As String)
        Dim rptDoc As New rep_lista_precios_agrup_prov
        rptDoc.SetDatabaseLogon(vuid, vpwd)
        'Para el titulo
        Dim campoNombre As New ParameterField
        campoNombre.ParameterFieldName = "Titulo"
        Dim valorNombre As New ParameterDiscreteValue
        valorNombre.Value = unTitulo
        campoNombre.CurrentValues.Add(valorNombre)
        Dim clf As New ParameterFields
        clf.Add(campoNombre)

        CrystalReportViewer1.ParameterFieldInfo = clf

        Dim unaQueryRep As String = unaQuery

        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub

    ''' <summary>
    ''' Client balances list previewed with imp_clie_saldos.
    ''' </summary>
    Public Sub AbroReporte_LISTADO_CLIENTES_SALDO(ByVal unaQuery As String)
        Dim rptDoc As New imp_clie_saldos

        Dim unaQueryRep As String = unaQuery

        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub
    ''' <summary>
    ''' Variant of the client balance list using imp_clie_saldos_datos. Same data path.
    ''' </summary>
    Public Sub AbroReporte_LISTADO_CLIENTES_SALDO_DATOS(ByVal unaQuery As String)
        Dim rptDoc As New imp_clie_saldos_datos

        Dim unaQueryRep As String = unaQuery

        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub


    ''' <summary>
    ''' Balance report built from the caller's query with Balance_report.
    ''' </summary>
    Public Sub AbroReporte_BALANCE(ByVal unaQuery As String)
        Dim rptDoc As New Balance_report

        Dim unaQueryRep As String = unaQuery

        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub




    ''' <summary>
    ''' Supplier payment receipt. It queries view_cta_cte_prov with reciboID as a quoted literal, so
    ''' 9 becomes reciboID= '9', and previews the result with imp_RECIBO_OProv_DEUDA after the table
    ''' log-on.
    ''' </summary>
    Public Sub Impresion_RECIBO_PAGO_PROVEEDOR(ByVal unID As Double)
        'proceso
        Dim rptDoc As New imp_RECIBO_OProv_DEUDA
        Dim unaQueryRep As String = " SELECT *  FROM   view_cta_cte_prov  WHERE reciboID= '" & unID & "'  "

        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        Dim myTablas As Tables
        Dim myTabla As Table
        Dim myTablalogoninfo As TableLogOnInfo
        Dim mytablaslogoninfos As TableLogOnInfos
        Dim myconexioninfo As ConnectionInfo
        oDa.Fill(oDs)
        mytablaslogoninfos = New TableLogOnInfos
        myTablalogoninfo = New TableLogOnInfo
        myconexioninfo = New ConnectionInfo
        myTablas = rptDoc.Database.Tables
        For Each myTabla In myTablas
            myTablalogoninfo = myTabla.LogOnInfo
            myconexioninfo.ServerName = vsistema_DSN
            myconexioninfo.DatabaseName = class_ConexionODBC.vdb
            myconexioninfo.IntegratedSecurity = True
            myTablalogoninfo.ConnectionInfo = myconexioninfo
            myTabla.ApplyLogOnInfo(myTablalogoninfo)
            Dim loc As String = myTabla.Location.Substring(myTabla.Location.LastIndexOf(".") + 1)
        Next
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub
    ''' <summary>
    ''' Uses the same layout as Impresion_RECIBO_PAGO_PROVEEDOR, but the caller supplies the whole
    ''' SQL, so the filter and row count are up to the caller.
    ''' </summary>
    Public Sub AbroReporte_PROVEEDOR_VER_PAGO_PROVEEDOR_DEUDA(ByVal vSQL As String)
        Dim rptDoc As Object
        rptDoc = New imp_RECIBO_OProv_DEUDA
        Dim oDa As New OdbcDataAdapter(vSQL, CONN_STRING)

        Dim oDs As New DataTable
        Dim myTablas As Tables
        Dim myTabla As Table
        Dim myTablalogoninfo As TableLogOnInfo
        Dim mytablaslogoninfos As TableLogOnInfos
        Dim myconexioninfo As ConnectionInfo
        oDa.Fill(oDs)
        mytablaslogoninfos = New TableLogOnInfos
        myTablalogoninfo = New TableLogOnInfo
        myconexioninfo = New ConnectionInfo
        myTablas = rptDoc.Database.Tables
        For Each myTabla In myTablas
            myTablalogoninfo = myTabla.LogOnInfo
            myconexioninfo.ServerName = vsistema_DSN
            myconexioninfo.DatabaseName = class_ConexionODBC.vdb
            myconexioninfo.IntegratedSecurity = True
            myTablalogoninfo.ConnectionInfo = myconexioninfo
            myTabla.ApplyLogOnInfo(myTablalogoninfo)
            Dim loc As String = myTabla.Location.Substring(myTabla.Location.LastIndexOf(".") + 1)
        Next
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub


    ''' <summary>
    ''' Supplier account summary with imp_PROV_RESUMEN_CUENTA_CTE. It uses the caller's SQL, a
    ''' late-bound document and the table log-on.
    ''' </summary>
    Public Sub Impresion_PROVEEDOR_RESUMEN_CUENTA_CORRIENTE(ByVal vSQL As String)
        Dim rptDoc As Object
        rptDoc = New imp_PROV_RESUMEN_CUENTA_CTE

        Dim oDa As New OdbcDataAdapter(vSQL, CONN_STRING)
        Dim oDs As New DataTable
        Dim myTablas As Tables
        Dim myTabla As Table
        Dim myTablalogoninfo As TableLogOnInfo
        Dim mytablaslogoninfos As TableLogOnInfos
        Dim myconexioninfo As ConnectionInfo
        oDa.Fill(oDs)
        mytablaslogoninfos = New TableLogOnInfos
        myTablalogoninfo = New TableLogOnInfo
        myconexioninfo = New ConnectionInfo
        myTablas = rptDoc.Database.Tables
        For Each myTabla In myTablas
            myTablalogoninfo = myTabla.LogOnInfo
            myconexioninfo.ServerName = vsistema_DSN
            myconexioninfo.DatabaseName = class_ConexionODBC.vdb
            myconexioninfo.IntegratedSecurity = True
            myTablalogoninfo.ConnectionInfo = myconexioninfo
            myTabla.ApplyLogOnInfo(myTablalogoninfo)
            Dim loc As String = myTabla.Location.Substring(myTabla.Location.LastIndexOf(".") + 1)
        Next
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub
    ''' <summary>
    ''' Product ranking with rep_ranking_prod. Same late-bound pattern and log-on routine as the
    ''' summaries above.
    ''' </summary>
    Public Sub Impresion_REPORTE_RANKING_PROD(ByVal vSQL As String)
        Dim rptDoc As Object
        rptDoc = New rep_ranking_prod

        Dim oDa As New OdbcDataAdapter(vSQL, CONN_STRING)
        Dim oDs As New DataTable
        Dim myTablas As Tables
        Dim myTabla As Table
        Dim myTablalogoninfo As TableLogOnInfo
        Dim mytablaslogoninfos As TableLogOnInfos
        Dim myconexioninfo As ConnectionInfo
        oDa.Fill(oDs)
        mytablaslogoninfos = New TableLogOnInfos
        myTablalogoninfo = New TableLogOnInfo
        myconexioninfo = New ConnectionInfo
        myTablas = rptDoc.Database.Tables
        For Each myTabla In myTablas
            myTablalogoninfo = myTabla.LogOnInfo
            myconexioninfo.ServerName = vsistema_DSN
            myconexioninfo.DatabaseName = class_ConexionODBC.vdb
            myconexioninfo.IntegratedSecurity = True
            myTablalogoninfo.ConnectionInfo = myconexioninfo
            myTabla.ApplyLogOnInfo(myTablalogoninfo)
            Dim loc As String = myTabla.Location.Substring(myTabla.Location.LastIndexOf(".") + 1)
        Next
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub

    ''' <summary>
    ''' Shelf label preview with the Etiqueta_GondolaA5 layout.
    ''' </summary>
    Public Sub AbroReporte_GONDOLA_A5(ByVal unaQuery As String)
        Dim rptDoc As New Etiqueta_GondolaA5

        Dim unaQueryRep As String = unaQuery

        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub

    ''' <summary>
    ''' Shelf label preview with the Etiqueta_Gondola10x10 layout.
    ''' </summary>
    Public Sub AbroReporte_GONDOLA_10x10(ByVal unaQuery As String)
        Dim rptDoc As New Etiqueta_Gondola10x10

        Dim unaQueryRep As String = unaQuery

        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub
    ''' <summary>
    ''' Supplier payment view with imp_RECIBO_OProv, not the _DEUDA layout of the two supplier
    ''' receipt methods above.
    ''' </summary>
    Public Sub AbroReporte_PROVEEDOR_VER_PAGO(ByVal vSQL As String)
        Dim rptDoc As Object
        rptDoc = New imp_RECIBO_OProv

        Dim oDa As New OdbcDataAdapter(vSQL, CONN_STRING)
        Dim oDs As New DataTable
        Dim myTablas As Tables
        Dim myTabla As Table
        Dim myTablalogoninfo As TableLogOnInfo
        Dim mytablaslogoninfos As TableLogOnInfos
        Dim myconexioninfo As ConnectionInfo
        oDa.Fill(oDs)
        mytablaslogoninfos = New TableLogOnInfos
        myTablalogoninfo = New TableLogOnInfo
        myconexioninfo = New ConnectionInfo
        myTablas = rptDoc.Database.Tables
        For Each myTabla In myTablas
            myTablalogoninfo = myTabla.LogOnInfo
            myconexioninfo.ServerName = vsistema_DSN
            myconexioninfo.DatabaseName = class_ConexionODBC.vdb
            myconexioninfo.IntegratedSecurity = True
            myTablalogoninfo.ConnectionInfo = myconexioninfo
            myTabla.ApplyLogOnInfo(myTablalogoninfo)
            Dim loc As String = myTabla.Location.Substring(myTabla.Location.LastIndexOf(".") + 1)
        Next
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub

    ''' <summary>
    ''' Takes no input. It runs the fixed query over view_entidades_vps and previews the result with
    ''' the Entidades layout after the table log-on.
    ''' </summary>
    Public Sub AbroReporte_ENTIDADES_VPS()
        Dim rptDoc As Object
        rptDoc = New Entidades

        Dim oDa As New OdbcDataAdapter("Select * from view_entidades_vps", CONN_STRING)
        Dim oDs As New DataTable
        Dim myTablas As Tables
        Dim myTabla As Table
        Dim myTablalogoninfo As TableLogOnInfo
        Dim mytablaslogoninfos As TableLogOnInfos
        Dim myconexioninfo As ConnectionInfo
        oDa.Fill(oDs)
        mytablaslogoninfos = New TableLogOnInfos
        myTablalogoninfo = New TableLogOnInfo
        myconexioninfo = New ConnectionInfo
        myTablas = rptDoc.Database.Tables
        For Each myTabla In myTablas
            myTablalogoninfo = myTabla.LogOnInfo
            myconexioninfo.ServerName = vsistema_DSN
            myconexioninfo.DatabaseName = class_ConexionODBC.vdb
            myconexioninfo.IntegratedSecurity = True
            myTablalogoninfo.ConnectionInfo = myconexioninfo
            myTabla.ApplyLogOnInfo(myTablalogoninfo)
            Dim loc As String = myTabla.Location.Substring(myTabla.Location.LastIndexOf(".") + 1)
        Next
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub

    ''' <summary>
    ''' Client payment view. It chooses the layout from the remito format exactly as
    ''' Impresion_RECIBO_PAGO does, but the caller provides the SQL, so any receipt number comes
    ''' from that query instead of being computed here.
    ''' </summary>
    Public Sub AbroReporte_CLIENTE_VER_PAGO(ByVal vSQL As String)
        Dim rptDoc

        Select Case inicioCentral.rem_format
            Case "Remito Defecto"
                rptDoc = New imp_RECIBO_CTACTE
            Case "Remito A4"
                rptDoc = New imp_RECIBO_CTACTE
            Case "Remito Simple A4 "
                rptDoc = New imp_RECIBO_CTACTE
            Case "Remito Simple"
                rptDoc = New imp_RECIBO_CTACTE
            Case "Remito Comandera 80mm Sin Datos"
                rptDoc = New imp_RECIBO_CTACTE_80mm
            Case "Remito Comandera 80mm"
                rptDoc = New imp_RECIBO_CTACTE_80mm
            Case "Remito Comandera 80mm con logo"
                rptDoc = New imp_RECIBO_CTACTE_80mm
            Case "Remito Doble Horizontal"
                rptDoc = New imp_RECIBO_CTACTE
            Case "Remito Comandera 55mm"
                rptDoc = New imp_RECIBO_CTACTE_80mm
            Case "Remito Estrecho"
                rptDoc = New imp_RECIBO_CTACTE
            Case Else
                rptDoc = New imp_RECIBO_CTACTE
        End Select


        Dim oDa As New OdbcDataAdapter(vSQL, CONN_STRING)
        Dim oDs As New DataTable
        Dim myTablas As Tables
        Dim myTabla As Table
        Dim myTablalogoninfo As TableLogOnInfo
        Dim mytablaslogoninfos As TableLogOnInfos
        Dim myconexioninfo As ConnectionInfo
        oDa.Fill(oDs)
        mytablaslogoninfos = New TableLogOnInfos
        myTablalogoninfo = New TableLogOnInfo
        myconexioninfo = New ConnectionInfo
        myTablas = rptDoc.Database.Tables
        For Each myTabla In myTablas
            myTablalogoninfo = myTabla.LogOnInfo
            myconexioninfo.ServerName = vsistema_DSN
            myconexioninfo.DatabaseName = class_ConexionODBC.vdb
            myconexioninfo.IntegratedSecurity = True
            myTablalogoninfo.ConnectionInfo = myconexioninfo
            myTabla.ApplyLogOnInfo(myTablalogoninfo)
            Dim loc As String = myTabla.Location.Substring(myTabla.Location.LastIndexOf(".") + 1)
        Next
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub

    ''' <summary>
    ''' Delivery note with payment detail, using REPORTE_REM_DET_CTACTE. It uses the caller's SQL, a
    ''' late-bound document and the table log-on.
    ''' </summary>
    Public Sub AbroReporte_REMITO_CLIENTE_CON_DETALLE_PAGOS(ByVal vSQL As String)
        Dim rptDoc As Object
        rptDoc = New REPORTE_REM_DET_CTACTE

        Dim oDa As New OdbcDataAdapter(vSQL, CONN_STRING)
        Dim oDs As New DataTable
        Dim myTablas As Tables
        Dim myTabla As Table
        Dim myTablalogoninfo As TableLogOnInfo
        Dim mytablaslogoninfos As TableLogOnInfos
        Dim myconexioninfo As ConnectionInfo
        oDa.Fill(oDs)
        mytablaslogoninfos = New TableLogOnInfos
        myTablalogoninfo = New TableLogOnInfo
        myconexioninfo = New ConnectionInfo
        myTablas = rptDoc.Database.Tables
        For Each myTabla In myTablas
            myTablalogoninfo = myTabla.LogOnInfo
            myconexioninfo.ServerName = vsistema_DSN
            myconexioninfo.DatabaseName = class_ConexionODBC.vdb
            myconexioninfo.IntegratedSecurity = True
            myTablalogoninfo.ConnectionInfo = myconexioninfo
            myTabla.ApplyLogOnInfo(myTablalogoninfo)
            Dim loc As String = myTabla.Location.Substring(myTabla.Location.LastIndexOf(".") + 1)
        Next
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub

    ''' <summary>
    ''' Preview with OPTICA_rep from the caller's query, with no parameters.
    ''' </summary>
    Public Sub AbroReporte_OPTICA(ByVal unaQuery As String)
        Dim rptDoc As New OPTICA_rep

        Dim unaQueryRep As String = unaQuery

        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub


    ''' <summary>
    ''' Employee payment receipt with imp_RECIBO_EMPLEADO. It uses the caller's SQL and the same
    ''' table log-on routine.
    ''' </summary>
    Public Sub AbroReporte_EMPLEADO_RECIBO_PAGO(ByVal vSQL As String)
        Dim rptDoc As Object
        rptDoc = New imp_RECIBO_EMPLEADO

        Dim oDa As New OdbcDataAdapter(vSQL, CONN_STRING)
        Dim oDs As New DataTable
        Dim myTablas As Tables
        Dim myTabla As Table
        Dim myTablalogoninfo As TableLogOnInfo
        Dim mytablaslogoninfos As TableLogOnInfos
        Dim myconexioninfo As ConnectionInfo
        oDa.Fill(oDs)
        mytablaslogoninfos = New TableLogOnInfos
        myTablalogoninfo = New TableLogOnInfo
        myconexioninfo = New ConnectionInfo
        myTablas = rptDoc.Database.Tables
        For Each myTabla In myTablas
            myTablalogoninfo = myTabla.LogOnInfo
            myconexioninfo.ServerName = vsistema_DSN
            myconexioninfo.DatabaseName = class_ConexionODBC.vdb
            myconexioninfo.IntegratedSecurity = True
            myTablalogoninfo.ConnectionInfo = myconexioninfo
            myTabla.ApplyLogOnInfo(myTablalogoninfo)
            Dim loc As String = myTabla.Location.Substring(myTabla.Location.LastIndexOf(".") + 1)
        Next
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub


    ''' <summary>
    ''' Shelf label preview with the Etiqueta_Gondola_5x15 layout.
    ''' </summary>
    Public Sub AbroReporte_GONDOLA_5x15(ByVal unaQuery As String)
        Dim rptDoc As New Etiqueta_Gondola_5x15

        Dim unaQueryRep As String = unaQuery

        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub
    ''' <summary>
    ''' Account movement report. Here rep_cta_cte, the layout used above as a subreport, is shown on
    ''' its own as the main document, with rows from the caller's query.
    ''' </summary>
    Public Sub AbroReporte_PROVEEDOR_MOVIMIENTO_CTA(ByVal unaQuery As String)
        Dim rptSUB As New rep_cta_cte

        Dim unaQuerysub As String = "SELECT * from cuenta_corriente  "
        Dim oDa As New OdbcDataAdapter(unaQuery, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptSUB.SetDataSource(oDs)
        rptSUB.Refresh()
        CrystalReportViewer1.ReportSource = rptSUB
        CrystalReportViewer1.Refresh()
    End Sub

    ''' <summary>
    ''' Shelf label preview with a further layout class. Same data path as the other label methods.
    ''' </summary>
    Public Sub AbroReporte_GONDOLA_TALNOREX(ByVal unaQuery As String)
        Dim rptDoc As New Etiqueta_Gondola_TALNOREX

        Dim unaQueryRep As String = unaQuery

        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub


    ''' <summary>
    ''' Second variant of the layout above, with an identical data path.
    ''' </summary>
    Public Sub AbroReporte_GONDOLA_TALNOREX_2(ByVal unaQuery As String)
        Dim rptDoc As New Etiqueta_Gondola_TALNOREX_2

        Dim unaQueryRep As String = unaQuery

        Dim oDa As New OdbcDataAdapter(unaQueryRep, CONN_STRING)
        Dim oDs As New DataTable
        oDa.Fill(oDs)
        rptDoc.SetDataSource(oDs)
        rptDoc.Refresh()
        CrystalReportViewer1.ReportSource = rptDoc
        CrystalReportViewer1.Refresh()
    End Sub
End Class
