' Draws a type B invoice onto a print page and produces the delivery-note report for a sale.
' print_FacturaB draws the date parts, customer fields and grid rows vDesde to vHasta-1 of
' vGrilla, taking each field's margins and font size from a Configuracion_CLASS layout and placing
' them through ConversionCM_to_Pixel. It then records the summed amount with
' Guardo_Datos_de_Factura. ImpresionRemito loads the view_ventas_detalle rows for one sale number
' into the imp_remito report, which it exports to Excel or PDF or prints.
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.Odbc
Imports CrystalDecisions.Shared
Partial Module Configuracion_IMPRESION

    '' VARIABLES


    '' PRINT DOCUMENTS
    Private Sub print_FacturaB(sender As Object, e As PrintPageEventArgs)
        ' A failing step is skipped and drawing continues, so later fields and the final record
        ' still run. Only a unit price or amount that cannot be read as a number stops the print
        ' with an error, so the invoice is not recorded with that row left out.
        On Error Resume Next

        Dim vfont As Font

        ' Layout named "FacturaB"; each field object supplies margen_izq and margen_sup in the
        ' units ConversionCM_to_Pixel scales, plus the font size tamanio.
        Dim vctl As New Configuracion_CLASS("FacturaB")
        Dim Xpos, Ypos, Ypos_cant, Ypos_detalle, Ypos_importe, Ypos_punit As Single

        Dim vImporte, vImporteTotal As Double

        vImporte = 0 : vImporteTotal = 0

        ' vHasta is exclusive because the loop stops at vHasta-1, so clamping to RowCount keeps
        ' the last index valid: RowCount 5 and vHasta 8 give rows up to index 4. If vDesde is not
        ' below vHasta, no rows are drawn and the total stays 0.
        If vHasta > vGrilla.RowCount Then vHasta = vGrilla.RowCount

        '' FECHA día
        Xpos = vctl.vdia.margen_izq
        vfont = New Font("Arial", vctl.vdia.tamanio, FontStyle.Regular)
        Ypos = vctl.vdia.margen_sup
        ' The Y argument adds the font height to the scaled margin while X adds 0, so every text
        ' line sits one font height below its configured top margin.
        e.Graphics.DrawString(dtFecha.ToString("dd"), vfont, Brushes.Black, ConversionCM_to_Pixel(Xpos, 0), ConversionCM_to_Pixel(Ypos, vfont.Height))


        '' FECHA mes
        Xpos = vctl.vmes.margen_izq
        ' Each field may use its own size, so the previous font is released before the next one is
        ' created.
        vfont.Dispose()
        vfont = New Font("Arial", vctl.vmes.tamanio, FontStyle.Regular)
        Ypos = vctl.vmes.margen_sup
        e.Graphics.DrawString(dtFecha.ToString("MM"), vfont, Brushes.Black, ConversionCM_to_Pixel(Xpos, 0), ConversionCM_to_Pixel(Ypos, vfont.Height))

        '' FECHA año
        Xpos = vctl.vanio.margen_izq
        vfont.Dispose()
        vfont = New Font("Arial", vctl.vanio.tamanio, FontStyle.Regular)
        Ypos = vctl.vanio.margen_sup
        e.Graphics.DrawString(dtFecha.ToString("yy"), vfont, Brushes.Black, ConversionCM_to_Pixel(Xpos, 0), ConversionCM_to_Pixel(Ypos, vfont.Height))

        '' CLIENTE
        Xpos = vctl.vclie_dat.margen_izq
        vfont.Dispose()
        vfont = New Font("Arial", vctl.vclie_dat.tamanio, FontStyle.Regular)
        Ypos = vctl.vclie_dat.margen_sup
        e.Graphics.DrawString(vVenta.cliente_desc_venta, vfont, Brushes.Black, ConversionCM_to_Pixel(Xpos, 0), ConversionCM_to_Pixel(Ypos, vfont.Height))

        '' LOCALIDAD
        Xpos = vctl.vlocalidad.margen_izq
        vfont.Dispose()
        vfont = New Font("Arial", vctl.vlocalidad.tamanio, FontStyle.Regular)
        Ypos = vctl.vlocalidad.margen_sup
        e.Graphics.DrawString(vVenta.cliente_loc_venta, vfont, Brushes.Black, ConversionCM_to_Pixel(Xpos, 0), ConversionCM_to_Pixel(Ypos, vfont.Height))

        '' CONDICION DE IVA
        Xpos = vctl.vcondiva.margen_izq
        vfont.Dispose()
        vfont = New Font("Arial", vctl.vcondiva.tamanio, FontStyle.Regular)
        Ypos = vctl.vcondiva.margen_sup
        e.Graphics.DrawString(vVenta.cliente_iva_venta, vfont, Brushes.Black, ConversionCM_to_Pixel(Xpos, 0), ConversionCM_to_Pixel(Ypos, vfont.Height))

        '' DIRECCION
        Xpos = vctl.vclie_dir.margen_izq
        vfont.Dispose()
        vfont = New Font("Arial", vctl.vclie_dir.tamanio, FontStyle.Regular)
        Ypos = vctl.vclie_dir.margen_sup
        e.Graphics.DrawString(vVenta.cliente_dir_venta & "-" & vVenta.cliente_loc_venta, vfont, Brushes.Black, ConversionCM_to_Pixel(Xpos, 0), ConversionCM_to_Pixel(Ypos, vfont.Height))

        '' CUIT
        Xpos = vctl.vcuit.margen_izq
        vfont.Dispose()
        vfont = New Font("Arial", vctl.vcuit.tamanio, FontStyle.Regular)
        Ypos = vctl.vcuit.margen_sup
        e.Graphics.DrawString(vVenta.cliente_cuit, vfont, Brushes.Black, ConversionCM_to_Pixel(Xpos, 0), ConversionCM_to_Pixel(Ypos, vfont.Height))

        '' DETALLE DE VENTA
        Ypos_cant = vctl.vcant.margen_sup
        Ypos_detalle = vctl.vdetalle.margen_sup
        Ypos_punit = vctl.vpunit.margen_sup
        Ypos_importe = vctl.vimporte.margen_sup

        For X = vDesde To vHasta - 1

            '' CANTIDAD
            Xpos = vctl.vcant.margen_izq
            vfont.Dispose()
            vfont = New Font("Arial", vctl.vcant.tamanio, FontStyle.Regular)
            ' Grid columns used: 0 code, 1 description, 2 quantity, 3 unit price, 4 amount.
            e.Graphics.DrawString(vGrilla.Item(2, X).Value, vfont, Brushes.Black, ConversionCM_to_Pixel(Xpos, 0), ConversionCM_to_Pixel(Ypos_cant, vfont.Height))

            '' CODIGO
            Xpos = vctl.vcodigo.margen_izq
            vfont.Dispose()
            vfont = New Font("Arial", vctl.vcodigo.tamanio, FontStyle.Regular)
            ' The code is drawn at the quantity column's vertical cursor, so it shares that
            ' column's row height.
            e.Graphics.DrawString(vGrilla.Item(0, X).Value, vfont, Brushes.Black, ConversionCM_to_Pixel(Xpos, 0), ConversionCM_to_Pixel(Ypos_cant, vfont.Height))

            '' detalle
            Xpos = vctl.vdetalle.margen_izq
            vfont.Dispose()
            vfont = New Font("Arial", vctl.vdetalle.tamanio, FontStyle.Regular)
            e.Graphics.DrawString(vGrilla.Item(1, X).Value, vfont, Brushes.Black, ConversionCM_to_Pixel(Xpos, 0), ConversionCM_to_Pixel(Ypos_detalle, vfont.Height))

            '' PRECIO UNITARIO
            Err.Clear()
            ' The cell value is converted implicitly to Double and rounded to sys_cant_dec
            ' decimals, e.g. 12.3456 with 2 decimals prints as 12.35.
            vImporte = Math.Round(vGrilla.Item(3, X).Value, inicioCentral.sys_cant_dec)
            ' Error handling is switched off before throwing so the exception leaves the handler
            ' instead of being skipped by Resume Next; the row number is reported 1-based.
            If Err.Number <> 0 Then On Error GoTo 0 : Throw New InvalidCastException("El precio unitario de la fila " & (X + 1) & " no es un numero")
            Xpos = vctl.vpunit.margen_izq
            vfont.Dispose()
            vfont = New Font("Arial", vctl.vpunit.tamanio, FontStyle.Regular)
            e.Graphics.DrawString(vImporte.ToString, vfont, Brushes.Black, ConversionCM_to_Pixel(Xpos, 0), ConversionCM_to_Pixel(Ypos_punit, vfont.Height))

            '' IMPORTE
            Xpos = vctl.vimporte.margen_izq
            vfont.Dispose()
            vfont = New Font("Arial", vctl.vimporte.tamanio, FontStyle.Regular)
            ' The amount cell is drawn as stored, without the rounding applied to the unit price.
            e.Graphics.DrawString(vGrilla.Item(4, X).Value, vfont, Brushes.Black, ConversionCM_to_Pixel(Xpos, 0), ConversionCM_to_Pixel(Ypos_importe, vfont.Height))


            Err.Clear()
            ' The total sums column 4 as stored, not unit price times quantity, so it matches the
            ' printed amounts rather than the rounded prices.
            vImporteTotal = vImporteTotal + CDbl(vGrilla.Item(4, X).Value)
            If Err.Number <> 0 Then On Error GoTo 0 : Throw New InvalidCastException("El importe de la fila " & (X + 1) & " no es un numero")

            ' A step of 0.5 becomes 20 units after the ×40 scaling, so rows starting at 8 land at
            ' 8, 8.5 and 9.
            Ypos_cant = Ypos_cant + 0.5
            Ypos_detalle = Ypos_detalle + 0.5
            Ypos_punit = Ypos_punit + 0.5
            Ypos_importe = Ypos_importe + 0.5
        Next

        '' PIE DE VENTA
        '' importe total
        Xpos = vctl.vtotal.margen_izq
        vfont.Dispose()
        vfont = New Font("Arial", vctl.vtotal.tamanio, FontStyle.Regular)
        Ypos = vctl.vtotal.margen_sup
        ' Drawn with the default Double format, with no fixed number of decimals.
        e.Graphics.DrawString(vImporteTotal.ToString, vfont, Brushes.Black, ConversionCM_to_Pixel(Xpos, 0), ConversionCM_to_Pixel(Ypos, vfont.Height))
        vfont.Dispose()

        ' The whole invoice fits on one page, so the print job ends after this page.
        e.HasMorePages = False
        ' Runs each time this page handler finishes, saving the invoice number, drawn total, IVA
        ' total and point of sale with the current time. Under Resume Next, a failure here is
        ' skipped without notice.
        Call Guardo_Datos_de_Factura(vVenta.factura_numero, vImporteTotal, vVenta.total_iva_venta, 0, "FACTURA B", "", "", "", inicioCentral.vWSDL_PTO_VTA, Now)

    End Sub

    ''IMPRESIONES
    Public Function ConversionCM_to_Pixel(unCM As Double, alturaFont As Double)
        ' Scales by 40 and adds the font height: 2 with a height of 15 gives 95. No return type is
        ' declared, so the result is an Object.
        ConversionCM_to_Pixel = ((unCM * 40) + (alturaFont))
    End Function


    ''' <summary>
    ''' "XLS" and "PDF" write the report to unPath; any other unTipo sends sys_can_rem copies to the
    ''' configured printer.
    ''' </summary>
    Public Sub ImpresionRemito(ByVal unNumeroVenta As Double, ByVal unTipo As String, ByVal unNombre As String, ByVal unPath As String)

        Dim vSql As String
        ' ODBC binds "?" placeholders by position, so the "@numero" name below is not used for
        ' matching; order of added parameters is what counts.
        vSql = "SELECT * FROM view_ventas_detalle " & _
        " WHERE   " & _
        "numero= ? "

        Dim imp_Rem_obj As New imp_remito
        Dim data_adapter_r As New OdbcDataAdapter(vSql, class_ConexionODBC.CONN_STRING)
        data_adapter_r.SelectCommand.Parameters.AddWithValue("@numero", unNumeroVenta)
        Dim data_tabla_r As New DataTable
        data_adapter_r.Fill(data_tabla_r)
        Select Case unTipo
            Case "XLS"
                Dim myDiskFileDestinationOptions As New DiskFileDestinationOptions
                Dim myExcelFormatOptions As New ExcelFormatOptions
                imp_Rem_obj.SetDataSource(data_tabla_r)
                imp_Rem_obj.Refresh()
                ' Report parameter 0 receives the header text ctic_enc_rem.
                imp_Rem_obj.SetParameterValue(0, inicioCentral.ctic_enc_rem)

                myDiskFileDestinationOptions.DiskFileName = unPath

                With imp_Rem_obj.ExportOptions
                    .ExportDestinationType = ExportDestinationType.DiskFile
                    .ExportFormatType = ExportFormatType.Excel

                    .DestinationOptions = myDiskFileDestinationOptions
                    .FormatOptions = myExcelFormatOptions
                End With
                imp_Rem_obj.Export()

            Case "PDF"

                Dim myDiskFileDestinationOptions As New DiskFileDestinationOptions
                ' Despite the variable name, these are PDF/RTF/Word format options, matching the
                ' PortableDocFormat export type.
                Dim myExcelFormatOptions As New PdfRtfWordFormatOptions
                imp_Rem_obj.SetDataSource(data_tabla_r)
                imp_Rem_obj.Refresh()

                imp_Rem_obj.SetParameterValue(0, inicioCentral.ctic_enc_rem)

                myDiskFileDestinationOptions.DiskFileName = unPath

                With imp_Rem_obj.ExportOptions
                    .ExportDestinationType = ExportDestinationType.DiskFile
                    .ExportFormatType = ExportFormatType.PortableDocFormat

                    .DestinationOptions = myDiskFileDestinationOptions
                    .FormatOptions = myExcelFormatOptions
                End With
                imp_Rem_obj.Export()

            Case Else
                ' IIf evaluates both branches, so ImpresoraPorDefecto() is called even when a
                ' named printer is configured.
                imp_Rem_obj.PrintOptions.PrinterName = IIf(inicioCentral.sys_imp_Remito = "Impresora por defecto", ImpresoraPorDefecto(), (inicioCentral.sys_imp_Remito))
                imp_Rem_obj.SetDataSource(data_tabla_r)
                imp_Rem_obj.Refresh()
                imp_Rem_obj.SetParameterValue(0, inicioCentral.ctic_enc_rem)
                ' Collation off; start and end page 0 print every page.
                imp_Rem_obj.PrintToPrinter(inicioCentral.sys_can_rem, False, 0, 0)
        End Select
        ' Reached after any of the three branches when no step throws, releasing the report.
        imp_Rem_obj.Close()
        imp_Rem_obj.Dispose()

    End Sub

End Module
