Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' One printed document of each family through the program's own print routines (Configuracion_IMPRESION,
''' the CrystalReport form): what the report stand-in received ends in the exported file, the printer's
''' text or the viewer.
''' </summary>
Public Class ReportesTests

    ''' <summary>A customer with a saved sale of two items and one payment on account; returns {clie_id, fact_id, cta_id}.</summary>
    Private Shared Function VentaGuardada(ByVal cliente As String) As Integer()
        ' Ejecuto returns the LAST_INSERT_ID of each insert, so clie, fact and cta are the keys of
        ' the new customer, sale and payment, all under entity 1.
        Dim clie = Ejecuto("INSERT INTO clientes (clie_nombres, ent_id) VALUES (?, 1)", cliente)
        ' The sale total of 350 is the sum of its two detail lines below: 2 × 100 for the yerba
        ' plus 1 × 150 for the sugar.
        Dim fact = Ejecuto("INSERT INTO factura (ent_id, fact_fecha, fact_total, fact_subtotal, fact_fpago, fact_estado, fact_tipo) " &
                           "VALUES (1, NOW(), 350, 350, 'Cuenta Corriente', 'Confirmado', 'Remito')")
        Valor("INSERT INTO factura_cliente (fact_id, clie_id, clie_nomyape) VALUES (?, ?, ?)", fact, clie, cliente)
        Valor("INSERT INTO factura_detalle (fact_id, prod_id, prod_desc, prod_cant, prod_preciou) VALUES (?, '1', 'Yerba 1kg', 2, 100), (?, '2', 'Azucar 1kg', 1, 150)", fact, fact)
        ' The sale enters the customer's account as +350 and the payment below as -120, so this
        ' customer has two movements that net to 230.
        Valor("INSERT INTO cuenta_corriente (cliente_id, fact_id, fecha, operacion, monto, ent_id) VALUES (?, ?, NOW(), 'Venta', 350, 1)", clie, fact)
        ' Only the payment row's id is returned, as the third element; the receipt test prints
        ' from it.
        Dim cta = Ejecuto("INSERT INTO cuenta_corriente (cliente_id, fecha, operacion, monto, ent_id) VALUES (?, NOW(), 'Pago', -120, 1)", clie)
        Return {clie, fact, cta}
    End Function

    ''' <summary>
    ''' Each call gives a new temp path whose GUID, in N format (32 hex digits, no hyphens), keeps
    ''' the exports of different tests apart; the print routine writes the file.
    ''' </summary>
    Private Shared Function Archivo(ByVal extension As String) As String
        Return Path.Combine(Path.GetTempPath(), "reporte_" & Guid.NewGuid().ToString("N") & extension)
    End Function

    <Fact>
    Public Sub La_factura_B_impresa_lleva_el_tipo_y_los_items()
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim v = VentaGuardada("Cliente Factura")
                 ' v(1) is the sale id. The last argument is the copy label, which must be
                 ' parameter #0, printed right after the report file name.
                 ImpresionFacturaElectronicaB(v(1), "", "", "ORIGINAL")
                 Dim texto = ReportDocument.LastPrinted
                 Assert.StartsWith("imp_factura_B_AFIP_v2.rpt" & vbCrLf & "#0: ORIGINAL", texto)
                 Assert.Contains("Yerba 1kg", texto)
                 Assert.Contains("Azucar 1kg", texto)
                 ' No printer is named, so the job must go to the system default printer.
                 Assert.Equal(ImpresoraPorDefecto(), ReportDocument.LastPrinterName)
             End Sub)
    End Sub

    <Fact>
    Public Sub El_remito_en_PDF_lleva_los_items_de_la_venta()
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim v = VentaGuardada("Cliente Remito")
                 Dim pdf = Archivo(".pdf")
                 ' The destination is PDF and the file path comes third; what the report received
                 ' is what lands in the file.
                 ImpresionREMITO_v2(v(1), "PDF", pdf, 0)
                 Dim lineas = File.ReadAllLines(pdf)
                 ' The export holds the report name, one line of column names and one line per
                 ' item: 1 + 1 + 2 = 4, so no item may be repeated or dropped.
                 Assert.Equal("imp_REMITO_v2.rpt", lineas(0))
                 Assert.Equal(4, lineas.Length)
                 Assert.Contains(lineas, Function(l) l.Contains("Yerba 1kg"))
                 Assert.Contains(lineas, Function(l) l.Contains("Azucar 1kg"))
             End Sub)
    End Sub

    <Fact>
    Public Sub La_nota_de_credito_C_en_PDF_lleva_sus_items()
        EnUI(Sub()
                 IngresoAdministrador()
                 ' A time-based id keeps the product key unique between runs, since this test
                 ' never deletes the row.
                 Dim prod = "NCC" & Now.ToString("HHmmssfff")
                 Valor("INSERT INTO productos (prod_id, prod_descrip, prov_id, rubro_id, marca_id, iva_id, vps_id) VALUES (?, 'Yerba NC', 1, 1, 1, 1, 1)", prod)
                 ' The credit note needs a factura row for its id, plus a factura_notas_credito
                 ' row under the same fact_id whose detail refers to the new product.
                 Dim nc = Ejecuto("INSERT INTO factura (ent_id, fact_fecha, fact_total, fact_subtotal, fact_estado, fact_tipo) VALUES (1, NOW(), 200, 200, 'Confirmado', 'NOTA CREDITO C')")
                 Valor("INSERT INTO factura_notas_credito (fact_id, ent_id, fact_fecha, fact_total, fact_subtotal, fact_estado, fact_tipo) VALUES (?, 1, NOW(), 200, 200, 'Confirmado', 'NOTA CREDITO C')", nc)
                 Valor("INSERT INTO factura_notas_credito_det (fact_id, prod_id, prod_desc, prod_cant, prod_preciou, prod_prov_id) VALUES (?, ?, 'Yerba NC', 2, 100, 1)", nc, prod)
                 Dim pdf = Archivo(".pdf")
                 ' C is the note's letter and matches the NOTA CREDITO C type stored above.
                 ImpresionFacturaElectronica_NCC(nc, "PDF", pdf, "C")
                 Assert.Contains(File.ReadAllLines(pdf), Function(l) l.Contains("Yerba NC"))
             End Sub)
    End Sub

    <Fact>
    Public Sub El_recibo_de_un_pago_se_ve_en_el_visor()
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim v = VentaGuardada("Cliente Recibo")
                 ' This is the report form's default instance on the UI thread. It is closed at
                 ' the end so the next viewer test builds a new one.
                 Dim visor = LanteVia.My.MyProject.Forms.CrystalReport
                 ' v(2) is the payment movement, not the sale, so the receipt is built from the
                 ' -120 account row and its customer.
                 visor.Impresion_RECIBO_PAGO(v(2))
                 Dim texto = visor.CrystalReportViewer1.Text
                 Assert.StartsWith("imp_RECIBO_CTACTE.rpt", texto)
                 Assert.Contains("Cliente Recibo", texto)
                 Assert.Contains("-120", texto)
                 visor.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub El_presupuesto_en_planilla_lleva_los_items()
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim v = VentaGuardada("Cliente Presupuesto")
                 Dim xls = Archivo(".xls")
                 ' Here the format is the second argument and the file path the fourth, unlike the
                 ' remito routine.
                 ImpresionPresupuesto(v(1), "XLS", "", xls)
                 Dim texto = File.ReadAllText(xls)
                 Assert.StartsWith("imp_PRESUPUESTO_v2.rpt", texto)
                 Assert.Contains("Yerba 1kg", texto)
                 Assert.Contains("Azucar 1kg", texto)
             End Sub)
    End Sub

    <Fact>
    Public Sub Las_etiquetas_van_a_la_impresora_de_etiquetas()
        EnUI(Sub()
                 IngresoAdministrador()
                 ' Ticks make the label code unique, and the row is deleted right after printing,
                 ' so productos_temp is left as it was.
                 Dim codigo = "ETQ" & Now.Ticks
                 Valor("INSERT INTO productos_temp (prod_id, prod_descrip, prod_precio) VALUES (?, 'Fideos 500g', 75.5)", codigo)
                 ' The query renames prod_precio to prod_pre1 for the label report.
                 AbroReporte_ZEBRA_40x30("SELECT prod_descrip, prod_id, prod_precio AS prod_pre1 FROM productos_temp ORDER BY prod_descrip")
                 Valor("DELETE FROM productos_temp WHERE prod_id = ?", codigo)
                 Assert.StartsWith("barcode_zebra_40x30.rpt", ReportDocument.LastPrinted)
                 ' Each row prints as description, code and price separated by tabs. CStr writes
                 ' 75.5 with the current culture's decimal separator.
                 Assert.Contains("Fideos 500g" & vbTab & codigo & vbTab & CStr(75.5), ReportDocument.LastPrinted)
             End Sub)
    End Sub

    <Fact>
    Public Sub El_estado_de_cuenta_en_el_visor_lleva_los_movimientos_del_cliente()
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim v = VentaGuardada("Cliente Ficha")
                 ' A second customer's sale exists only so the statement can be shown to leave it
                 ' out.
                 VentaGuardada("Otro Cliente")
                 Dim visor = LanteVia.My.MyProject.Forms.CrystalReport
                 visor.Impresion_CLIENTE_ESTADO_DE_CTA_CTE(v(0))
                 ' Blank lines are dropped before counting.
                 Dim lineas = visor.CrystalReportViewer1.Lines.Where(Function(l) l <> "").ToArray()
                 visor.Close()
                 Assert.Equal("rep_cliente_FICHA_CtaCte.rpt", lineas(0))
                 ' The four lines are the report name, the column names, and this customer's two
                 ' movements (sale +350, payment -120); nothing from Otro Cliente may appear.
                 Assert.Equal(4, lineas.Length)
                 ' Every movement row starts with the customer id and name, separated by a tab.
                 Assert.All(lineas.Skip(2), Sub(l) Assert.StartsWith(v(0) & vbTab & "Cliente Ficha", l))
             End Sub)
    End Sub

    <Fact>
    Public Sub El_remito_y_el_presupuesto_con_imagenes_llevan_cada_item_una_vez()
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim v = VentaGuardada("Cliente Remito Imagen")
                 ' Product 1 gets two image rows, so a plain join on productos_imagen would list
                 ' the yerba twice; product 2 gets none.
                 Valor("DELETE FROM productos_imagen WHERE prod_id IN ('1', '2')")
                 Valor("INSERT INTO productos_imagen (prod_id, imagen, vps_id) VALUES ('1', 'a', 1), ('1', 'b', 2)")
                 Dim pdf = Archivo(".pdf")
                 ImpresionRemito_CON_IMAGEN(v(1), "PDF", "", pdf)
                 Dim lineas = File.ReadAllLines(pdf)
                 ' Each item must appear once despite the two images, and the sugar must still
                 ' appear although it has no image.
                 Assert.Equal(1, lineas.Count(Function(l) l.Contains("Yerba 1kg")))
                 Assert.Equal(1, lineas.Count(Function(l) l.Contains("Azucar 1kg")))
                 ' The budget also carries the image of the item that has one.
                 ImpresionPresupuesto_CON_IMAGEN(v(1), "PDF", "", pdf)
                 lineas = File.ReadAllLines(pdf)
                 ' The second line holds the tab-separated column names, and the image column's
                 ' index picks the cell on the item row.
                 Dim columna = Array.IndexOf(lineas(1).Split(ControlChars.Tab), "imagen")
                 Assert.True(columna >= 0)
                 ' The yerba's image cell holds a byte array, which the export writes as its type
                 ' name.
                 Assert.Equal("System.Byte[]", lineas.Single(Function(l) l.Contains("Yerba 1kg")).Split(ControlChars.Tab)(columna))
                 Assert.Equal(1, lineas.Count(Function(l) l.Contains("Azucar 1kg")))
             End Sub)
    End Sub
End Class
