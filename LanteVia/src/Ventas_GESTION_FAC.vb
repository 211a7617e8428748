''' <summary>
''' A modal dialog where the user picks the voucher type, point of sale, date and page to print. For
''' credit or debit notes, it also takes the remito or invoice the voucher is linked to. The
''' constructor loads the type list, works out how many printed pages the grid items need and fills
''' the page list. Each change of type reruns Ejecuto_Computo, which redoes that count, sets up the
''' link controls and then reloads the point-of-sale list through TIPO_PUNTO_VENTA. The link number
''' lives in vVinculante and is fed by the constructor seeds, the search dialog and the typed text.
''' Aplicar validates the choice and is the only handler that clears vCancelado, so the caller shows
''' the form, waits for it to close and then reads Cancelado and the public properties.
''' </summary>
Public Class Ventas_GESTION_FAC
    ''' <summary>
    ''' Type requested by the caller: an invoice type locks the link controls in Ejecuto_Computo,
    ''' and "PEDIDO (X)" fixes the remito link for NOTA CREDITO R.
    ''' </summary>
    Private vTipoFact As String
    ''' <summary>
    ''' Starts True in the constructor and is cleared only by Aplicar, so closing the window any
    ''' other way reports a cancel.
    ''' </summary>
    Private vCancelado As Boolean
    Private vCantPaginas As Integer
    Private vCantItemGrilla As Integer
    Private vClienteID As Double
    ''' <summary>
    ''' Link seeds from the caller: vRemitoVinc is used for NOTA CREDITO R when the caller is a
    ''' PEDIDO (X), and vFactVinc for lettered credit and debit notes.
    ''' </summary>
    Private vRemitoVinc As Double = 0, vFactVinc As Double = 0
    ''' <summary>
    ''' Current link number, read by Aplicar and exposed as Remito_o_Factura_Vinculante; zero means
    ''' no link was chosen.
    ''' </summary>
    Private vVinculante As Double = 0

    Public Sub New(Optional ByVal unTipoFactura As String = "", Optional ByVal unaFecha As String = "", _
                    Optional ByVal cantItemsGrilla As Integer = 0, Optional ByVal unClieID As Double = 0, _
                    Optional ByVal unRemitoNro As Double = 0, Optional ByVal unaFACTURANRO As Double = 0)

        Dim auxCantPaginas As Double = 0
    ' Llamada necesaria para el diseñador.
    InitializeComponent()

    ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
    vCancelado = True
    vTipoFact = unTipoFactura
    ' A nonempty unaFecha must parse as a date. The empty default keeps the control's date.
    If unaFecha <> "" Then tfec.Value = Convert.ToDateTime(unaFecha)
        vCantItemGrilla = cantItemsGrilla
        vClienteID = unClieID
    ' The seeds are stored before cfac is filled, so any selection event raised while filling
    ' already sees them.
    vRemitoVinc = unRemitoNro
    vFactVinc = unaFACTURANRO

    LlenoCombo_FACTURAS(cfac, vTipoFact)

    'DETERMINO CUANTAS PAGINAS LLEVA LA IMPRESA A REALIZAR
    If cfac.Text = "FACTURA B" And inicioCentral.sys_can_item_fb <> 0 Then
            ' Ceiling division of grid items by the per-page limit: 23 items with a limit of 10
            ' give 23 \ 10 = 2, plus 1 for the remainder 3, so 3 pages, while 20 items give
            ' exactly 2. A zero limit or any other type leaves the count at 0.
            auxCantPaginas = vCantItemGrilla \ inicioCentral.sys_can_item_fb
            auxCantPaginas += IIf(vCantItemGrilla Mod inicioCentral.sys_can_item_fb > 0, 1, 0)
        End If

    If cfac.Text = "FACTURA A" And inicioCentral.sys_can_item_fa <> 0 Then
            auxCantPaginas = vCantItemGrilla \ inicioCentral.sys_can_item_fa
            auxCantPaginas += IIf(vCantItemGrilla Mod inicioCentral.sys_can_item_fa > 0, 1, 0)
        End If

    ' FACTURA C prints through Imprimir_Factura_SubDividida_B, so it pages by the B limit.
    If cfac.Text = "FACTURA C" And inicioCentral.sys_can_item_fb <> 0 Then
            auxCantPaginas = vCantItemGrilla \ inicioCentral.sys_can_item_fb
            auxCantPaginas += IIf(vCantItemGrilla Mod inicioCentral.sys_can_item_fb > 0, 1, 0)
        End If

    vCantPaginas = auxCantPaginas
    LlenoCombo_Paginas(cpag, vCantPaginas)

End Sub

    Private Sub menuAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuAplicar.Click

        Dim ultFacNRO As String = ""

    ' Every type needs a point of sale; lettered credit and debit notes also need a nonzero link,
    ' while the R notes do not.
    If cpto.Text = "" Then
            MsgBox("ERROR, Debe seleccionar un punto de venta", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, vsistema_nombre)
            Exit Sub
    End If

    If (cfac.Text = "NOTA CREDITO A" Or cfac.Text = "NOTA CREDITO B" Or cfac.Text = "NOTA CREDITO C" Or cfac.Text = "NOTA DEBITO C" Or cfac.Text = "NOTA DEBITO B" Or cfac.Text = "NOTA DEBITO A") And vVinculante = 0 Then
            MsgBox("ERROR, debe seleccionar una factura vinculante", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, vsistema_nombre)
            Exit Sub
    End If

    'VERIFICO QUE LA FACTURA ORIGINAL EXISTA
    If cfac.Text = "NOTA CREDITO A" Or cfac.Text = "NOTA CREDITO B" Or cfac.Text = "NOTA CREDITO C" Or cfac.Text = "NOTA DEBITO C" Or cfac.Text = "NOTA DEBITO B" Or cfac.Text = "NOTA DEBITO A" Then
            ' Each lettered note maps to the invoice of the same letter, and that is the type
            ' looked up for the linked number.
            Dim auxPRESU As String = ""

        If cfac.Text = "NOTA CREDITO A" Then
        auxPRESU = "FACTURA A"
            End If

        If cfac.Text = "NOTA CREDITO B" Then
        auxPRESU = "FACTURA B"
            End If

        If cfac.Text = "NOTA CREDITO C" Then
        auxPRESU = "FACTURA C"
            End If

        If cfac.Text = "NOTA DEBITO A" Then
        auxPRESU = "FACTURA A"
            End If

        If cfac.Text = "NOTA DEBITO B" Then
        auxPRESU = "FACTURA B"
            End If

        If cfac.Text = "NOTA DEBITO C" Then
        auxPRESU = "FACTURA C"
            End If

            ' An empty return is treated as "not found".
            ultFacNRO = RECUPERO_EXISTENCIA_FACTURA(auxPRESU, vVinculante)

            If ultFacNRO = "" Then
                ' Defaults to No; the DialogResult is compared with MsgBoxResult, which works
                ' because both enumerations give No the same value.
                Dim Rc As MsgBoxResult = MessageBox.Show("No se encontro la factura a vincular. ¿Desea vincularla de todos modos?", vsistema_nombre, _
                                        MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
                If Rc = MsgBoxResult.No Then Exit Sub
            End If
    End If

    vCancelado = False
    Me.Close()
End Sub

    ''' <summary>
    ''' Esc sets vCancelado before closing and Enter runs the Aplicar checks, so the caller reads the outcome from Cancelado.
    ''' </summary>
    Private Sub cest_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cfac.KeyPress

    If e.KeyChar() = Chr(27) Then
            ' Marked handled so the combo does not process Esc any further.
            e.Handled = True
        vCancelado = True
        Me.Close()
    End If

    If e.KeyChar() = Chr(13) Then
        menuAplicar_Click(menuAplicar, EventArgs.Empty)
    End If

End Sub

    Private Sub cfac_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cfac.SelectedIndexChanged
        Ejecuto_Computo()
    End Sub

    Private Sub Ejecuto_Computo()

        ' Recounts pages for the new type with the same ceiling division as the constructor. It
        ' then resets the link controls, so each type starts disabled and empty before the
        ' branches below enable what it needs.
        Dim auxCantPaginas As Double = 0
        bVerRemitos.Enabled = False
        tnro_vinc.Enabled = False
        lVinculadoCon.Text = ""
        ' Clearing the text does not reset vVinculante, because the TextChanged handler ignores
        ' non-numeric text, so the previous link number carries over until a branch below or the
        ' user replaces it.
        tnro_vinc.Text = ""

        If cfac.Text = "FACTURA B" And inicioCentral.sys_can_item_fb <> 0 Then
            auxCantPaginas = vCantItemGrilla \ inicioCentral.sys_can_item_fb
            auxCantPaginas += IIf(vCantItemGrilla Mod inicioCentral.sys_can_item_fb > 0, 1, 0)
        End If

        If cfac.Text = "FACTURA A" And inicioCentral.sys_can_item_fa <> 0 Then
            auxCantPaginas = vCantItemGrilla \ inicioCentral.sys_can_item_fa
            auxCantPaginas += IIf(vCantItemGrilla Mod inicioCentral.sys_can_item_fa > 0, 1, 0)
        End If

        If cfac.Text = "FACTURA C" And inicioCentral.sys_can_item_fb <> 0 Then
            auxCantPaginas = vCantItemGrilla \ inicioCentral.sys_can_item_fb
            auxCantPaginas += IIf(vCantItemGrilla Mod inicioCentral.sys_can_item_fb > 0, 1, 0)
        End If

        vCantPaginas = auxCantPaginas
        LlenoCombo_Paginas(cpag, vCantPaginas)

        '**************************************************************************
        'ACTIVO EL BUSCADOR DE REMITOS O FACTURAS PARA LAS NOTAS DE CREDITO
        If cfac.Text = "NOTA CREDITO R" Then
            bVerRemitos.Enabled = True
            bVerRemitos.Text = "Vincular a Remito"
            lNroTipo.Text = "Nro Remito"

            ' When the caller is a PEDIDO (X), the remito is fixed to the seed and can be neither
            ' edited nor searched; otherwise both the text box and the search button are usable.
            If vTipoFact = "PEDIDO (X)" Then
                tnro_vinc.Enabled = False
                bVerRemitos.Enabled = False
                vVinculante = vRemitoVinc
                ' Setting the text also goes through tnro_vinc_TextChanged, which stores the same
                ' value back into vVinculante.
                tnro_vinc.Text = vVinculante.ToString

            Else
                tnro_vinc.Enabled = True
            End If

            lVinculadoCon.Text = "VINCULADO A REMITO: " & vVinculante.ToString
        End If

        ' Lettered notes always start from the caller's invoice seed; the search button stays off,
        ' so the invoice number can only be typed.
        If cfac.Text = "NOTA CREDITO A" Or cfac.Text = "NOTA CREDITO B" Or cfac.Text = "NOTA CREDITO C" Or cfac.Text = "NOTA DEBITO C" Or cfac.Text = "NOTA DEBITO A" Or cfac.Text = "NOTA DEBITO B" Then
            bVerRemitos.Enabled = False
            tnro_vinc.Enabled = True
            bVerRemitos.Text = "Vincular a Factura"
            lNroTipo.Text = "Nro Factura"
            vVinculante = vFactVinc
            tnro_vinc.Text = vVinculante.ToString
            lVinculadoCon.Text = "VINCULADO A FACTURA: " & vVinculante.ToString
        End If

        ' Runs last, so an invoice caller keeps the link controls locked whatever type is chosen.
        If vTipoFact = "FACTURA A" Or vTipoFact = "FACTURA B" Or vTipoFact = "FACTURA C" Then
            tnro_vinc.Enabled = False
            bVerRemitos.Enabled = False
        End If
        '***************************************************************************

        TIPO_PUNTO_VENTA()
    End Sub

    Private Sub bVerRemitos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bVerRemitos.Click
        ' The search uses the default instance of the form, filtered by this client.
        BUSCAR_REMITO_O_FACTURA_VINCULANTE.vClieID = vClienteID
        BUSCAR_REMITO_O_FACTURA_VINCULANTE.ShowDialog()
        vRemitoVinc = BUSCAR_REMITO_O_FACTURA_VINCULANTE.RetornoRemito()
        ' Writing the text fires tnro_vinc_TextChanged, which puts a numeric result into
        ' vVinculante before Ejecuto_Computo clears the box, so for NOTA CREDITO R the label still
        ' shows the chosen number.
        tnro_vinc.Text = BUSCAR_REMITO_O_FACTURA_VINCULANTE.RetornoRemito
        Ejecuto_Computo()
        ' Disposed only after RetornoRemito has been read and the form recomputed.
        BUSCAR_REMITO_O_FACTURA_VINCULANTE.Dispose()
    End Sub

    '*************************************************************************
    'RUTINA PARA DETERMINAR EL TIPO DE PUNTO DE VENTA QUE VA A USAR, EN FUNCION
    'DEL TIPO DE FACTURACION PARAMETRIZADO EN CAJA 1
    '*************************************************************************
    Private Sub TIPO_PUNTO_VENTA()

        'EN TODOS LOS PUNTOS DE VENTA SE VERIFICA QUE SE USO EL ELECTRONICO, SIEMPRE Q ESTE PARAM. EN CONFIG.
        If (cfac.Text = "FACTURA A" Or cfac.Text = "FACTURA B" Or cfac.Text = "FACTURA C" _
            Or cfac.Text = "NOTA CREDITO A" Or cfac.Text = "NOTA CREDITO B" Or cfac.Text = "NOTA CREDITO C" _
            Or cfac.Text = "NOTA DEBITO C" Or cfac.Text = "NOTA DEBITO A" Or cfac.Text = "NOTA DEBITO B") And inicioCentral.sys_FormaFactura = "FACTURA ELECTRONICA" Then
            ' Electronic invoicing covers invoices and both kinds of lettered notes.
            LlenoCombo_PUNTOS_DE_VENTA(cpto, "FACTURA ELECTRONICA")
        End If

        ' The fiscal-printer list covers invoices and credit notes but not debit notes. A type
        ' that matches no branch, such as NOTA DEBITO A under IMPRESORA FISCAL, leaves cpto with
        ' whatever it last held.
        If (cfac.Text = "FACTURA A" Or cfac.Text = "FACTURA B" Or cfac.Text = "FACTURA C" _
            Or cfac.Text = "NOTA CREDITO A" Or cfac.Text = "NOTA CREDITO B" Or cfac.Text = "NOTA CREDITO C") And inicioCentral.sys_FormaFactura = "IMPRESORA FISCAL" Then
            LlenoCombo_PUNTOS_DE_VENTA(cpto, "CONTROLADOR FISCAL")
        End If

        ' Internal documents use the PEDIDO (X) list whatever invoicing mode is configured.
        If cfac.Text = "PEDIDO (X)" Or cfac.Text = "PRESUPUESTO" Or cfac.Text = "NOTA CREDITO R" Or cfac.Text = "NOTA DEBITO R" Then
            LlenoCombo_PUNTOS_DE_VENTA(cpto, "PEDIDO (X)")
        End If

    End Sub

    Private Sub tnro_vinc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tnro_vinc.TextChanged
        ' IsNumeric guards the implicit conversion of the text to Double; any other text,
        ' including empty, keeps the previous link number.
        If IsNumeric(tnro_vinc.Text) Then
            vVinculante = tnro_vinc.Text
            ' Only NOTA CREDITO R links to a remito; every other type is labelled as a factura
            ' link.
            If cfac.Text = "NOTA CREDITO R" Then
                lVinculadoCon.Text = "VINCULADO A REMITO: " & vVinculante.ToString
            Else
                lVinculadoCon.Text = "VINCULADO A FACTURA: " & vVinculante.ToString
            End If
        End If
    End Sub

#Region "Getters & Setters"

    Public Property Tipo_de_Factura_Seleccionado() As String
        Get
            ' Setting this to the text of another item changes the selection and so reruns
            ' Ejecuto_Computo.
            Return Me.cfac.Text
        End Get
        Set(ByVal Value As String)
            Me.cfac.Text = Value
        End Set
    End Property

    Public Property Punto_Venta_Selected() As String
        Get
            Return Me.cpto.Text
        End Get
        Set(ByVal Value As String)
            Me.cpto.Text = Value
        End Set
    End Property

    Public Property Cancelado() As Boolean
        Get
            Return Me.vCancelado
        End Get
        Set(ByVal Value As Boolean)
            Me.vCancelado = Value
        End Set
    End Property

    Public Property Fecha_Factura_Seleccionado() As Date
        Get
            Return Me.tfec.Value
        End Get
        Set(ByVal Value As Date)
            Me.tfec.Value = Value
        End Set
    End Property

    Public Property Pagina_to_Print() As String
        Get
            ' Returns the text chosen in cpag, whose entries were filled from the page count.
            Return Me.cpag.Text
        End Get
        Set(ByVal Value As String)
            Me.cpag.Text = Value
        End Set
    End Property

    Public Property Remito_o_Factura_Vinculante() As String
        Get
            ' The Double link number crosses as text through implicit conversion, so 1234 reads
            ' back as "1234"; a value given to the setter must be numeric text to convert.
            Return Me.vVinculante
        End Get
        Set(ByVal Value As String)
            Me.vVinculante = Value
        End Set
    End Property

#End Region

End Class
