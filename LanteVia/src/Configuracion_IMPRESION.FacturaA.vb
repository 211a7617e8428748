' Draws an "A" type invoice onto one printed page and then records its totals. The handler loads
' the "FacturaA" layout, whose entries give each field's left and top margin and font size. It
' then draws the date and customer header at fixed positions and prints grid rows vDesde to vHasta
' - 1 as lines that move down the page. It sums those rows into subtotal, tax and total boxes and
' passes the figures to Guardo_Datos_de_Factura. It reads shared module state (vGrilla, vDesde,
' vHasta, dtFecha, vVenta), which must be set before printing starts.
Imports CrystalDecisions.CrystalReports.Engine

Partial Module Configuracion_IMPRESION

    Private Sub print_FacturaA(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' Any statement that fails is skipped and execution carries on, so a bad cell or missing
        ' layout entry leaves a blank or stale value rather than stopping the page, and the
        ' figures at the end are still recorded. Only a unit price or amount that cannot be read as
        ' a number stops the print with an error, so the invoice is not recorded without that row.
        On Error Resume Next

        Dim vFuente As Font, cImporte, dImporte As Double
        Dim vCant_Mostrar, vPrecio_Mostrar, vDetalle_Mostrar, vTOT_IVA_Mostrar, vTOT_FINAL_Mostrar As Single
        Dim vCant_X, vPrecio_X, vDetalle_X, vTOT_IVA_X, vTOT_FINAL_X As Single
        Dim vCant_Y, vPrecio_Y, vDetalle_Y, vTOT_IVA_Y, vTOT_FINAL_Y As Single
        Dim i As Integer

        ' Every position below comes from this object; each entry's margen_izq and margen_sup go
        ' through ConversionCM_to_Pixel, and tamanio becomes the Arial font size.
        Dim configRecuperada = New Configuracion_CLASS("FacturaA")


        Dim vSubtot_x As Single
        Dim vSubtot_y As Single
        Dim vSubtot_Mostrar As Single

        Dim vTOT_IVA_X_x As Single
        Dim vTOT_IVA_X_y As Single
        Dim vTOT_IVA_X_Mostrar As Single


        Dim vTotal_x As Single
        Dim vTotal_y As Single
        Dim vTotal_Mostrar As Single
        Dim subTotal_acum As Double = 0
        Dim subTotal_acumX As Double = 0

        Dim tot_iva_acum As Double = 0
        Dim tot_fact_acum As Double = 0
        Dim suma_subt_iva_MOSTRAR As Double = 0
        Dim tot_fact_acum_MOSTRAR As Double = 0
        cImporte = 0
        dImporte = 0


        i = 0

        ' This trims the shared vHasta so the row loop stops at the last grid row; the trimmed
        ' value stays in the module variable after printing.
        If vHasta > vGrilla.RowCount Then
            vHasta = vGrilla.RowCount
        End If

        ' These are the starting tops of the four line-item columns; unlike the header fields,
        ' they grow as rows are printed.
        vCant_Mostrar = configRecuperada.vcant.margen_sup
        vDetalle_Mostrar = configRecuperada.vdetalle.margen_sup
        vPrecio_Mostrar = configRecuperada.vpunit.margen_sup
        vTOT_IVA_Mostrar = configRecuperada.vimporte.margen_sup

        '----------------------------------------------------------------------DIA
        vCant_X = configRecuperada.vdia.margen_izq
        vFuente = New Font("Arial", configRecuperada.vdia.tamanio, FontStyle.Regular)
        vCant_Y = configRecuperada.vdia.margen_sup

        ' The "dd", "MM" and "yy" formats give two-digit, zero-padded day, month and year, each at
        ' its own layout position.
        e.Graphics.DrawString(dtFecha.ToString("dd"), vFuente, Brushes.Black, ConversionCM_to_Pixel(vCant_X, 0), ConversionCM_to_Pixel(vCant_Y, vFuente.Height))

        '-------------------------------------------------------------------------MES
        vCant_X = configRecuperada.vmes.margen_izq
        vFuente = New Font("Arial", configRecuperada.vmes.tamanio, FontStyle.Regular)
        vCant_Y = configRecuperada.vmes.margen_sup

        e.Graphics.DrawString(dtFecha.ToString("MM"), vFuente, Brushes.Black, ConversionCM_to_Pixel(vCant_X, 0), ConversionCM_to_Pixel(vCant_Y, vFuente.Height))

        '-------------------------------------------------------------------------AÑO
        vCant_X = configRecuperada.vanio.margen_izq
        vFuente = New Font("Arial", configRecuperada.vanio.tamanio, FontStyle.Regular)
        vCant_Y = configRecuperada.vanio.margen_sup

        e.Graphics.DrawString(dtFecha.ToString("yy"), vFuente, Brushes.Black, ConversionCM_to_Pixel(vCant_X, 0), ConversionCM_to_Pixel(vCant_Y, vFuente.Height))

        '-------------------------------------------------------CLIENTE DATOS
        vCant_X = configRecuperada.vclie_dat.margen_izq
        vFuente = New Font("Arial", configRecuperada.vclie_dat.tamanio, FontStyle.Regular)
        vCant_Y = configRecuperada.vclie_dat.margen_sup

        e.Graphics.DrawString(vVenta.cliente_desc_venta, vFuente, Brushes.Black, ConversionCM_to_Pixel(vCant_X, 0), ConversionCM_to_Pixel(vCant_Y, vFuente.Height))

        '--------------------------------------------------------LOCALIDAD DATOS

        vCant_X = configRecuperada.vlocalidad.margen_izq
        vFuente = New Font("Arial", configRecuperada.vlocalidad.tamanio, FontStyle.Regular)
        vCant_Y = configRecuperada.vlocalidad.margen_sup

        e.Graphics.DrawString(vVenta.cliente_loc_venta, vFuente, Brushes.Black, ConversionCM_to_Pixel(vCant_X, 0), ConversionCM_to_Pixel(vCant_Y, vFuente.Height))

        '--------------------------------------------------------CON IVA
        vCant_X = configRecuperada.vcondiva.margen_izq
        vFuente = New Font("Arial", configRecuperada.vcondiva.tamanio, FontStyle.Regular)
        vCant_Y = configRecuperada.vcondiva.margen_sup

        e.Graphics.DrawString(vVenta.cliente_iva_venta, vFuente, Brushes.Black, ConversionCM_to_Pixel(vCant_X, 0), ConversionCM_to_Pixel(vCant_Y, vFuente.Height))

        '--------------------------------------------------------DIRECCION
        vCant_X = configRecuperada.vclie_dir.margen_izq
        vFuente = New Font("Arial", configRecuperada.vclie_dir.tamanio, FontStyle.Regular)
        vCant_Y = configRecuperada.vclie_dir.margen_sup

        e.Graphics.DrawString(vVenta.cliente_dir_venta & "-" & vVenta.cliente_loc_venta, vFuente, Brushes.Black, ConversionCM_to_Pixel(vCant_X, 0), ConversionCM_to_Pixel(vCant_Y, vFuente.Height))

        '--------------------------------------------------------CUIT
        vCant_X = configRecuperada.vcuit.margen_izq
        vFuente = New Font("Arial", configRecuperada.vcuit.tamanio, FontStyle.Regular)
        vCant_Y = configRecuperada.vcuit.margen_sup

        e.Graphics.DrawString(vVenta.cliente_cuit, vFuente, Brushes.Black, ConversionCM_to_Pixel(vCant_X, 0), ConversionCM_to_Pixel(vCant_Y, vFuente.Height))


        '------------------------------------------------------------------------
        For i = vDesde To vHasta - 1
            dImporte = 0
            cImporte = 0

            '--------------------------------------------------------CANTIDAD
            vCant_X = configRecuperada.vcant.margen_izq
            vFuente = New Font("Arial", configRecuperada.vcant.tamanio, FontStyle.Regular)

            ' Column 2 of the grid holds the quantity; it is printed and also used as the
            ' multiplier for the line amount.
            e.Graphics.DrawString(vGrilla.Item(2, i).Value, vFuente, Brushes.Black, ConversionCM_to_Pixel(vCant_X, 0), ConversionCM_to_Pixel(vCant_Mostrar, vFuente.Height))
            vFuente.Dispose()


            '--------------------------------------------------------CODIGO

            vCant_X = configRecuperada.vcodigo.margen_izq
            vFuente = New Font("Arial", configRecuperada.vcodigo.tamanio, FontStyle.Regular)

            ' The code uses its own left margin but the quantity column's running top, so it stays
            ' on the same line as the quantity.
            e.Graphics.DrawString(vGrilla.Item(0, i).Value, vFuente, Brushes.Black, ConversionCM_to_Pixel(vCant_X, 0), ConversionCM_to_Pixel(vCant_Mostrar, vFuente.Height))
            vFuente.Dispose()

            '--------------------------------------------------------DETALLE
            vDetalle_X = configRecuperada.vdetalle.margen_izq
            vFuente = New Font("Arial", configRecuperada.vdetalle.tamanio, FontStyle.Regular)

            e.Graphics.DrawString(vGrilla.Item(1, i).Value, vFuente, Brushes.Black, ConversionCM_to_Pixel(vDetalle_X, 0), ConversionCM_to_Pixel(vDetalle_Mostrar, vFuente.Height))
            vFuente.Dispose()


            '---------------------------------------------------------UNITARIO

            Err.Clear()
            ' The grid cell is converted to Double and rounded to the system's decimal count; with
            ' sys_cant_dec 2, a value of 12.3456 becomes 12.35.
            dImporte = Math.Round(vGrilla.Item(6, i).Value, My.Forms.inicioCentral.sys_cant_dec)
            ' On Error GoTo 0 must come first, or Resume Next would swallow the Throw and printing
            ' would go on with a zero price.
            If Err.Number <> 0 Then On Error GoTo 0 : Throw New InvalidCastException("El precio unitario de la fila " & (i + 1) & " no es un numero")

            vPrecio_X = configRecuperada.vpunit.margen_izq
            vFuente = New Font("Arial", configRecuperada.vpunit.tamanio, FontStyle.Regular)

            e.Graphics.DrawString(dImporte.ToString, vFuente, Brushes.Black, ConversionCM_to_Pixel(vPrecio_X, 0), ConversionCM_to_Pixel(vPrecio_Mostrar, vFuente.Height))
            vFuente.Dispose()
            '-------------------------------------------------------IMPORTE
            cImporte = Math.Round((dImporte * vGrilla.Item(2, i).Value), My.Forms.inicioCentral.sys_cant_dec)

            vTOT_IVA_X = configRecuperada.vimporte.margen_izq
            vFuente = New Font("Arial", configRecuperada.vimporte.tamanio, FontStyle.Regular)

            e.Graphics.DrawString(cImporte.ToString, vFuente, Brushes.Black, ConversionCM_to_Pixel(vTOT_IVA_X, 0), ConversionCM_to_Pixel(vTOT_IVA_Mostrar, vFuente.Height))
            vFuente.Dispose()

            ' Each row moves every column down by 0.5 in layout units, so a column starting at 8
            ' prints rows at 8, 8.5, 9 and so on.
            vCant_Mostrar = vCant_Mostrar + 0.5
            vDetalle_Mostrar = vDetalle_Mostrar + 0.5
            vPrecio_Mostrar = vPrecio_Mostrar + 0.5
            vTOT_IVA_Mostrar = vTOT_IVA_Mostrar + 0.5

            ' The subtotal adds the amounts computed here, rounding after each addition.
            subTotal_acum = Math.Round(subTotal_acum + cImporte, My.Forms.inicioCentral.sys_cant_dec)
            Err.Clear()
            ' The total is taken straight from grid column 4, not from the computed amount, and it
            ' is not rounded.
            tot_fact_acum = tot_fact_acum + CDbl(vGrilla.Item(4, i).Value)
            If Err.Number <> 0 Then On Error GoTo 0 : Throw New InvalidCastException("El importe de la fila " & (i + 1) & " no es un numero")
        Next

        ' The tax shown is whatever column 4 adds beyond the computed amounts; for example, column
        ' 4 summing to 121 against a subtotal of 100 gives 21.
        suma_subt_iva_MOSTRAR = tot_fact_acum - subTotal_acum


        '-----------------------------------SUBTOTAL

        vSubtot_x = configRecuperada.vsubtot.margen_izq
        vFuente = New Font("Arial", configRecuperada.vsubtot.tamanio, FontStyle.Regular)
        vSubtot_y = configRecuperada.vsubtot.margen_sup

        e.Graphics.DrawString(subTotal_acum.ToString, vFuente, Brushes.Black, ConversionCM_to_Pixel(vSubtot_x, 0), ConversionCM_to_Pixel(vSubtot_y, vFuente.Height))

        '----------------------------------TOTAL IVA
        vTOT_IVA_X_x = configRecuperada.vtotiva.margen_izq
        vFuente = New Font("Arial", configRecuperada.vtotiva.tamanio, FontStyle.Regular)
        vTOT_IVA_X_y = configRecuperada.vtotiva.margen_sup

        e.Graphics.DrawString(suma_subt_iva_MOSTRAR.ToString, vFuente, Brushes.Black, ConversionCM_to_Pixel(vTOT_IVA_X_x, 0), ConversionCM_to_Pixel(vTOT_IVA_X_y, vFuente.Height))

        '-----------------------------------TOTAL

        vTotal_x = configRecuperada.vtotal.margen_izq
        vFuente = New Font("Arial", configRecuperada.vtotal.tamanio, FontStyle.Regular)
        vTotal_y = configRecuperada.vtotal.margen_sup

        e.Graphics.DrawString(tot_fact_acum.ToString, vFuente, Brushes.Black, ConversionCM_to_Pixel(vTotal_x, 0), ConversionCM_to_Pixel(vTotal_y, vFuente.Height))

        ' Only one page is produced, so rows outside vDesde to vHasta are not printed by this
        ' handler.
        e.HasMorePages = False

        ' The invoice is recorded after drawing, with the column 4 total, the computed subtotal,
        ' the point of sale from the main form and the current time. Because of Resume Next, this
        ' also runs when header drawing failed.
        Guardo_Datos_de_Factura(vVenta.factura_numero, tot_fact_acum, subTotal_acum, 0, "FACTURA A", "", "", "", My.Forms.inicioCentral.vWSDL_PTO_VTA, Now)

    End Sub

End Module
