''' <summary>
''' A sale invoiced on the fiscal printer through LIBRERIA_FACTURACION_GRAL (GENERACION_DE_FACTURA with
''' sys_FormaFactura "IMPRESORA FISCAL", then CIERRE_Z), once per fiscal printer library: the invoice
''' reaches the printer's journal with its items and total, the number the printer gave is stored in
''' factura, and the Z closing reports that invoice.
''' </summary>
Public Class FiscalTests

    ''' <summary>Lines the printer's journal gained while the action ran.</summary>
    Private Shared Function Diario(ByVal impresora As String, ByVal accion As Action) As String()
        Dim carpeta = Environment.GetEnvironmentVariable("LANTEVIA_FISCAL_DIR")
        If String.IsNullOrEmpty(carpeta) Then carpeta = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "fiscal")
        Dim archivo = IO.Path.Combine(carpeta, impresora & ".journal")
        Dim antes = If(IO.File.Exists(archivo), IO.File.ReadAllLines(archivo).Length, 0)
        accion()
        Return IO.File.ReadAllLines(archivo).Skip(antes).ToArray()
    End Function

    ''' <summary>A saved sale of two products, 181.50 in all, loaded as the program loads it.</summary>
    Private Shared Function Venta() As VENTAS_Class
        If CInt(Valor("SELECT count(*) FROM productos WHERE prod_id = 'FIS-YER'")) = 0 Then
            Valor("INSERT INTO productos (prod_id, prod_descrip, prod_precio_manual, es_servicio, prod_pre1, prod_precos, iva_id, prov_id, rubro_id, marca_id, prod_habilitado, prod_stock_act, vps_id, fecha_alta, fecha_ult_mov) VALUES " &
                  "('FIS-YER', 'Yerba fiscal', 'NO', 0, 121, 60, 1, 1, 1, 1, 'SI', 100, 1, NOW(), NOW()), ('FIS-AZU', 'Azucar fiscal', 'NO', 0, 30.25, 15, 1, 1, 1, 1, 'SI', 100, 1, NOW(), NOW())")
        End If
        Valor("INSERT INTO factura (ent_id, fact_fecha, fact_total, fact_subtotal, fact_iva, fact_items, iva21, fact_fpago, fact_estado, fact_tipo, fact_vendedor, devol_stock, fact_talonario) " &
              "VALUES (1, NOW(), 181.5, 181.5, 31.5, 3, 181.5, 'EFECTIVO', 'Inicial', 'FACTURA B', 'admin', 'NO', 0)")
        Dim fact = CInt(Valor("SELECT LAST_INSERT_ID()"))
        Valor("INSERT INTO factura_cliente (fact_id, clie_id, clie_nomyape, clie_iva, clie_transport) VALUES (?, 0, 'Consumidor Final', 'Consumidor Final', '')", fact)
        Dim v As New VENTAS_Class
        v.buscarUnaVenta(fact)
        Return v
    End Function

    Private Shared Function Grilla() As DataGridView
        Dim g As New DataGridView With {.AllowUserToAddRows = False}
        For Each c In {"Codigo", "Producto", "Cant", "PUnit"}
            g.Columns.Add(c, c)
        Next
        g.Rows.Add("FIS-YER", "Yerba fiscal", 1, 121)
        g.Rows.Add("FIS-AZU", "Azucar fiscal", 2, 30.25)
        Return g
    End Function

    ''' <summary>Runs the action with sys_imp_fis naming the fiscal printer the invoices go to.</summary>
    Private Shared Sub ConImpresoraFiscal(ByVal sys_imp_fis As String, ByVal accion As Action)
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim forma = Central.sys_FormaFactura, fiscal = Central.sys_imp_fis
                 Try
                     Central.sys_FormaFactura = "IMPRESORA FISCAL"
                     Central.sys_imp_fis = sys_imp_fis
                     Central.sys_imp_port = 1
                     Central.com_INIACT = "01/01/2020" : Central.com_IB = "901-123456-7"
                     Central.vWSDL_PTO_VTA = "0001" : Central.vWSDL_CONCEPTO = "Productos"
                     accion()
                 Finally
                     Central.sys_FormaFactura = forma
                     Central.sys_imp_fis = fiscal
                 End Try
             End Sub)
    End Sub

    ''' <summary>Invoices a FACTURA B and closes the day on the printer sys_imp_fis names.</summary>
    Private Shared Sub FacturaYCierreZ(ByVal sys_imp_fis As String, ByVal diarioImpresora As String, ByVal mensajesZ As Integer)
        ConImpresoraFiscal(sys_imp_fis,
            Sub()
                Dim v = Venta()
                ' A closing first, so the one after the invoice reports that invoice alone.
                For i = 1 To mensajesZ * 2
                    ResponderMensaje()
                Next
                CIERRE_Z()

                Dim factura = Diario(diarioImpresora, Sub() GENERACION_DE_FACTURA("FACTURA B", v, Grilla(), Now, "", "0001"))
                Assert.Contains(factura, Function(l) l.Contains("ITEM Yerba fiscal") And l.Contains("1.00 x 121.00"))
                Assert.Contains(factura, Function(l) l.Contains("ITEM Azucar fiscal") And l.Contains("2.00 x 30.25"))
                Dim cierre = factura.Last(Function(l) l.Contains("CIERRA Nro "))
                Assert.Contains("| total 181.50 | IVA 31.50", cierre)
                Dim numero = cierre.Split({"CIERRA Nro "}, StringSplitOptions.None)(1).Split(" "c)(0)
                Assert.Equal(numero, CStr(Valor("SELECT fiscal_numero FROM factura WHERE fact_id = ?", v.factura_numero)))
                Assert.Equal(181.5, CDbl(Valor("SELECT fiscal_total FROM factura WHERE fact_id = ?", v.factura_numero)))

                Dim z = Diario(diarioImpresora, Sub() CIERRE_Z())
                Assert.Contains(z, Function(l) l.Contains("CIERRE Z Nro") And l.Contains("DF_Total 181.50"))
            End Sub)
    End Sub

    <Fact>
    Public Sub Hasar_primera_generacion()
        FacturaYCierreZ("MODELO_P320", "hasar", 0)
    End Sub

    <Fact>
    Public Sub Hasar_segunda_generacion()
        FacturaYCierreZ("HASAR 1000F", "hasar2g", 1)
    End Sub

    <Fact>
    Public Sub Sam4s()
        FacturaYCierreZ("SAM4S", "sam4s", 1)
    End Sub

    ''' <summary>A FACTURA C printed on the 1st generation Hasar is stored as a FACTURA C.</summary>
    <Fact>
    Public Sub Hasar_primera_generacion_guarda_la_factura_C()
        ConImpresoraFiscal("MODELO_P320",
            Sub()
                Dim v = Venta()
                GENERACION_DE_FACTURA("FACTURA C", v, Grilla(), Now, "", "0001")
                Assert.Equal("FACTURA C", CStr(Valor("SELECT fact_tipo FROM factura WHERE fact_id = ?", v.factura_numero)))
            End Sub)
    End Sub

    ''' <summary>The 2nd generation Hasar gets a sale's discount as a discount, not as a surcharge.</summary>
    <Fact>
    Public Sub Hasar_segunda_generacion_resta_el_descuento()
        ConImpresoraFiscal("HASAR 1000F",
            Sub()
                Dim v = Venta()
                v.descuentos_porc = "10"
                Dim factura = Diario("hasar2g", Sub() GENERACION_DE_FACTURA("FACTURA B", v, Grilla(), Now, "", "0001"))
                Assert.Contains(factura, Function(l) l.Contains("AJUSTE Descuento") And l.EndsWith("| -18.15"))
                Assert.Contains("| total 163.35", factura.Last(Function(l) l.Contains("CIERRA Nro ")))
                ' 163.35 holds 28.35 of VAT at 21%: the discount is taken off once.
                Assert.Equal(28.35, CDbl(Valor("SELECT fiscal_iva FROM factura WHERE fact_id = ?", v.factura_numero)), 2)
            End Sub)
    End Sub

    ''' <summary>The 2nd generation Hasar adds a sale's surcharge to a B invoice, as the C invoice and the other libraries do.</summary>
    <Fact>
    Public Sub Hasar_segunda_generacion_suma_el_recargo()
        ConImpresoraFiscal("HASAR 1000F",
            Sub()
                Dim v = Venta()
                v.intereses_porc = "10"
                Dim factura = Diario("hasar2g", Sub() GENERACION_DE_FACTURA("FACTURA B", v, Grilla(), Now, "", "0001"))
                Assert.Contains(factura, Function(l) l.Contains("AJUSTE Recargo") And l.EndsWith("| 18.15"))
                Assert.Contains("| total 199.65", factura.Last(Function(l) l.Contains("CIERRA Nro ")))
            End Sub)
    End Sub

    ''' <summary>A credit note on the 2nd generation Hasar is saved as a credit note of the sale, which keeps its own type.</summary>
    <Fact>
    Public Sub Hasar_segunda_generacion_guarda_la_nota_de_credito()
        ConImpresoraFiscal("HASAR 1000F",
            Sub()
                Dim v = Venta()
                ' The sale's grid reaches column 10 (weighted quantity), which the credit note stores.
                Dim g = Grilla()
                For i = 4 To 10
                    g.Columns.Add("c" & i, "c" & i)
                    For Each r As DataGridViewRow In g.Rows
                        r.Cells(i).Value = 1
                    Next
                Next
                GENERACION_DE_FACTURA("NOTA CREDITO B", v, g, Now, "", "0001", 77)
                Assert.Equal("FACTURA B", CStr(Valor("SELECT fact_tipo FROM factura WHERE fact_id = ?", v.factura_numero)))
                Assert.Equal("NOTA CREDITO B|-181.5|77|2", CStr(Valor("SELECT concat(fact_tipo, '|', 0 + fiscal_total, '|', remito_vinculante, '|', (SELECT count(*) FROM factura_notas_credito_det d WHERE d.fact_id = n.fact_id)) FROM factura_notas_credito n WHERE fact_id = ?", v.factura_numero)))
            End Sub)
    End Sub

    ''' <summary>A preprinted B invoice whose row amount is not a number is reported and not recorded.</summary>
    <Fact>
    Public Sub La_factura_B_preimpresa_sin_importe_en_una_fila_no_se_guarda()
        ConImpresoraFiscal("", Sub()
            Dim impresora = Central.sys_imp_factB, items = Central.sys_can_item_fb
            Central.sys_FormaFactura = "FACTURA PREIMPRESA" : Central.sys_imp_factB = "Impresora por defecto" : Central.sys_can_item_fb = 0
            Dim v = Venta()
            Dim g = Grilla()
            g.Columns.Add("Importe", "Importe")
            g.Rows(0).Cells(4).Value = 121
            g.Rows(1).Cells(4).Value = ""
            ResponderMensaje()
            GENERACION_DE_FACTURA("FACTURA B", v, g, Now, "Todo", "0001")
            Assert.Contains("El importe de la fila 2 no es un numero", Mensajes(0))
            Dim total = Valor("SELECT fiscal_total FROM factura WHERE fact_id = ?", v.factura_numero)
            Assert.NotEqual(121.0, If(IsDBNull(total), 0.0, CDbl(total)))
            Central.sys_imp_factB = impresora : Central.sys_can_item_fb = items
        End Sub)
    End Sub
End Class
