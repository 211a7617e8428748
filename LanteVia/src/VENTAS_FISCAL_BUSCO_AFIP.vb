''' <summary>
''' Looks an authorised electronic voucher up at AFIP by type, point of sale and number through
''' FacturaElectronica.BUSCO_FE and shows what the service answers.
''' </summary>
Public Class VENTAS_FISCAL_BUSCO_AFIP

    Private Sub VENTAS_FISCAL_BUSCO_AFIP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The combo lists invoices, credit notes and debit notes of classes A, B and C; its text
        ' is passed to BUSCO_FE as the voucher type.
        ctipo.Items.AddRange(New Object() {"FACTURA A", "FACTURA B", "FACTURA C", "NOTA CREDITO A", "NOTA CREDITO B", "NOTA CREDITO C", "NOTA DEBITO A", "NOTA DEBITO B", "NOTA DEBITO C"})
        ctipo.SelectedIndex = 0
        LlenoCombo_PUNTOS_DE_VENTA(cpto, "FACTURA ELECTRONICA")
        ' With no electronic points of sale in the combo, the point falls back to
        ' inicioCentral.vWSDL_PTO_VTA.
        If cpto.Items.Count > 0 Then cpto.SelectedIndex = 0 Else cpto.Text = inicioCentral.vWSDL_PTO_VTA
    End Sub

    Private Sub menuBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuBuscar.Click
        Dim xImporte As String = "", xFecha As String = "", xCae As String = "", xCaeVenc As String = "", xIVA As String = "", xCUIT As String = ""
        If Not IsNumeric(tnro.Text) Or cpto.Text = "" Then
            MsgBox("Ingrese el punto de venta y el numero del comprobante.", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        Dim unaFE As New FacturaElectronica
        ' SolicitoAutorizacionTA is called before each lookup.
        unaFE.SolicitoAutorizacionTA()
        ' Only BUSCO_FE's return value is shown; the amount, date, CAE and other variables passed
        ' in are not read afterwards.
        tresultado.Text = unaFE.BUSCO_FE(ctipo.Text, cpto.Text, tnro.Text, xImporte, xFecha, xCae, xCaeVenc, xIVA, xCUIT)
        Cursor = Cursors.Default
        ' An empty answer is shown as not found, with the type, point and number searched.
        If tresultado.Text = "" Then tresultado.Text = "No se encontro el comprobante " & ctipo.Text & " " & cpto.Text & "-" & tnro.Text
    End Sub

    Private Sub VENTAS_FISCAL_BUSCO_AFIP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub
End Class
