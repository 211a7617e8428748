' Sets up a configuration form with several setting pages, each a panel stacked in the same spot,
' of which only one is shown at a time. On load it fills every combo box with printers, copy
' counts, points of sale, businesses and states, and then loads the saved settings. It also adds
' the label formats, help texts and panel sizes, and scales the panels to the current font.
' Clicking a side-bar button hides all pages and shows the one matching the button's index. The
' Ventas page rebuilds its document-type list from the current tax condition.
Imports System.Drawing.Printing
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class Configuracion_ABM
    Inherits System.Windows.Forms.Form

    Private Sub Configuracion_ABM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Clears every page first so that only the General page, which matches button index 0, is
        ' visible when the form opens.
        ConfsInvisibles()

        lENTIDAD_LOGIN.Text = "ENTIDAD: " & vclass_login.ent_descrip
        lENTIDAD_LOGIN.Visible = True
        confCom.Visible = True

        LlenoComboTamanioFonts()

        Call LIBRERIAS.LlenoCombo_IMPRESORAS(csys_imp_fa)
        Call LIBRERIAS.LlenoCombo_IMPRESORAS(csys_imp_fb)
        Call LIBRERIAS.LlenoCombo_IMPRESORAS(csys_imp_rem)

        Call LIBRERIAS.LlenoCombo_IMPRESORAS_FISCALES(csys_imp_fis)

        Call LIBRERIAS.LlenoCombo_CantidadCopiasToPrinter(csys_can_fa)
        Call LIBRERIAS.LlenoCombo_CantidadCopiasToPrinter(csys_can_fb)
        Call LIBRERIAS.LlenoCombo_CantidadCopiasToPrinter(csys_can_rem)

        Call LIBRERIAS.LlenoCombo_PUNTOS_DE_VENTA(tptovta, "FACTURA ELECTRONICA")
        Call LIBRERIAS.LlenoCombo_PUNTOS_DE_VENTA(tptovta_fis, "CONTROLADOR FISCAL")
        Call LIBRERIAS.LlenoCombo_PUNTOS_DE_VENTA(tptovta_ped, "PEDIDO (X)")

        ' The point-of-sale combos have just been filled with entries of one document type each,
        ' and here they get the values stored in inicioCentral.
        tptovta.Text = inicioCentral.vWSDL_PTO_VTA
        tptovta_fis.Text = inicioCentral.vPTO_VENTA_FIS
        tptovta_ped.Text = inicioCentral.vPTO_VENTA_PED

        Call LIBRERIAS.LlenoCombo_IMPRESORAS(ctic_imp)
        Call LIBRERIAS.LlenoCombo_NEGOCIOS(csys_negocio)
        Call LIBRERIAS.LlenoCombo_Estados_Factura(tven_est, "")
        tven_est.Items.Remove("Todos")

        Call LIBRERIAS.LlenoCombo_Estados_Devolucion(tven_dev)

        ' The login entity label, combos and points of sale are all filled before this call, so
        ' the loaded settings can select from the combos.
        RecuperoDatosDeConfiguraciones()


        ctic_def.Items.Clear()
        ctic_def.Items.Add("SATO 54x24.5")
        ctic_def.Items.Add("BROTHER 17x54")
        ctic_def.Items.Add("BROTHER 25x15")
        ctic_def.Items.Add("BROTHER 62x20 x 2")
        ctic_def.Items.Add("BROTHER 62x20")
        ctic_def.Items.Add("BROTHER 62x20 Art.")
        ctic_def.Items.Add("BROTHER 62x29")
        ctic_def.Items.Add("BROTHER 29x42")
        ctic_def.Items.Add("BROTHER 30x15")
        ctic_def.Items.Add("HONEYWEEL 50x25")
        ctic_def.Items.Add("ZEBRA 38x20")
        ctic_def.Items.Add("ZEBRA 29x20")
        ctic_def.Items.Add("ZEBRA 40x30")
        ctic_def.Items.Add("ZEBRA 29x20 v2")
        ctic_def.Items.Add("ZEBRA 24x60")
        ctic_def.Items.Add("ZEBRA 50x25")
        ctic_def.Items.Add("Hoja A4 80x60")
        ctic_def.Items.Add("Hoja A4 80x60 PDF")
        ctic_def.Items.Add("Hoja A4 70x37 Troquelada")
        ctic_def.Items.Add("Hoja A4 38x21 Troquelada")
        ctic_def.Items.Add("Hoja A4 40x20")
        ctic_def.Items.Add("TSC 54x24.5")
        ctic_def.Items.Add("TSC 38x20")
        ctic_def.Items.Add("TSC 34x15")

        ' The import button is made visible here only for this exact user name; for any other user
        ' it keeps its designer visibility.
        If vclass_login.NombreUsuario = "usuario_soporte" Then
            bImportarSCC.Visible = True
        End If

        lpesable.Text = "Compatible con balanzas de codigos de barras que incluyen el peso." & vbCrLf & "Los primeros 7 digitos corresponden al codigo." & vbCrLf & "Los siguientes 5 Digitos corresponden al peso" & vbCrLf & "El ultimo digito es verificador"
        lBusquedaIncremental.Text = "Ventas por bulto segun cantidad: configurar el precio de acuerdo a cantidad acumulada."
        ' Reads the CUIT once, after the settings were loaded, so the label shows the stored value
        ' as it stood at load time.
        lcuit.Text = "CUIT " & tcom_cuit.Text

        layuda_MAIL.Text = "En el cuerpo del mail podra utilizar las siguientes opciones variables que le permitiran ser reemplazadas en el momento de la generacion del mail: " & vbCrLf & vbCrLf & "@Cliente: reemplazara por la razon social del cliente" & vbCrLf & "@Tipo: sera reemplazado por el tipo de comprobante Presupuesto / Factura / Remito"

        ' Every page gets the same origin and size, so the pages overlap in Panel2 and visibility
        ' alone decides which one is seen; confBD and conf_MAILS are 19 pixels shorter.
        confCom.Location = New Point(9, 9)
        confCom.Size = New Size(754, 526)

        ConfTickets.Location = New Point(9, 9)
        ConfTickets.Size = New Size(754, 526)

        ConfBarcode.Location = New Point(9, 9)
        ConfBarcode.Size = New Size(754, 526)

        ConfSistema.Location = New Point(9, 9)
        ConfSistema.Size = New Size(754, 526)

        ConfSeg.Location = New Point(9, 9)
        ConfSeg.Size = New Size(754, 526)

        confVentas.Location = New Point(9, 9)
        confVentas.Size = New Size(754, 526)

        confFacEle.Location = New Point(9, 9)
        confFacEle.Size = New Size(754, 526)

        confBD.Location = New Point(9, 9)
        confBD.Size = New Size(754, 507)

        conf_MAILS.Location = New Point(9, 9)
        conf_MAILS.Size = New Size(754, 507)
        ' These sizes are at the design font (6 x 13). Where the form was scaled to a wider font (Mono's),
        ' its contents grew with it, so the panels grow the same or they cut their contents off.
        For Each unPanel As Control In SplitContainer1.Panel2.Controls
            ' Applies to every control in Panel2. For example, a scaled width of 7 gives 754 * 7 /
            ' 6 ≈ 879.67, which becomes 880 when converted to the Integer that Size takes.
            unPanel.Size = New Size(unPanel.Width * CurrentAutoScaleDimensions.Width / 6, unPanel.Height * CurrentAutoScaleDimensions.Height / 13)
        Next

        Call CargarImagen()

    End Sub
    ''' <summary>
    ''' Offers the font sizes 7 to 13 as text entries.
    ''' </summary>
    Private Sub LlenoComboTamanioFonts()
        ccod_font.Items.Add("7")
        ccod_font.Items.Add("8")
        ccod_font.Items.Add("9")
        ccod_font.Items.Add("10")
        ccod_font.Items.Add("11")
        ccod_font.Items.Add("12")
        ccod_font.Items.Add("13")
    End Sub
    ''' <summary>
    ''' Hides all nine pages; both the load handler and the side-bar click call it before they show
    ''' a single page.
    ''' </summary>
    Private Sub ConfsInvisibles()
        confCom.Visible = False
        ConfTickets.Visible = False
        ConfSistema.Visible = False
        ConfBarcode.Visible = False
        ConfSeg.Visible = False
        confVentas.Visible = False
        confFacEle.Visible = False
        confBD.Visible = False
        conf_MAILS.Visible = False
    End Sub
    Private Sub OutlookBar1_Click(ByVal sender As Object, ByVal e As LanteVia.OutlookStyleControls.OutlookBar.ButtonClickEventArgs) Handles OutlookBar1.Click
        Dim n As Integer
        ' find which button was clicked
        n = OutlookBar1.Buttons.IndexOf(e.SelectedButton)

        ConfsInvisibles()

        ' display page based on index returned...
        Select Case n
            Case 0 'General
                confCom.Visible = True
            Case 1 'Impresion
                ConfTickets.Visible = True
            Case 2 'Sistema
                ConfSistema.Visible = True
            Case 3 'Seguridad
                ConfSeg.Visible = True
            Case 4 'Codigo de Barras
                ConfBarcode.Visible = True
            Case 5 'Ventas
                confVentas.Visible = True
                ' Rebuilt each time the Ventas page opens, so that it reflects any change to
                ' ccom_iva made on another page.
                Call ActualizoComboTipos()
            Case 6 'Factura Electronica
                confFacEle.Visible = True
            Case 7 'Base de Datos
                confBD.Visible = True
            Case 8 'MAIL
                conf_MAILS.Visible = True
        End Select
    End Sub
    Private Sub ActualizoComboTipos()
        tven_tip.Items.Clear()
        tven_tip.Items.Add("PEDIDO (X)")
        tven_tip.Items.Add("PRESUPUESTO")
        ' A "Monotributista" tax condition can only issue FACTURA C, while any other value offers
        ' FACTURA A and B instead.
        If ccom_iva.Text = "Monotributista" Then
            tven_tip.Items.Add("FACTURA C")
        Else
            tven_tip.Items.Add("FACTURA A")
            tven_tip.Items.Add("FACTURA B")
        End If

        tven_tip.Text = inicioCentral.ven_tipo

    End Sub
End Class
