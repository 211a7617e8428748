''' <summary>
''' Collects the details of one client payment through a form with four panels that share a single
''' spot on screen, one panel per payment method. Choosing a method in the cfpago combo shows that
''' method's panel and hides the other three. On load the form starts on bank transfer, with every
''' amount set to "0". Other code reads and writes the fields through string properties that map
''' directly onto control text. The apply menu only closes the form.
''' </summary>
Public Class Clientes_PAGOS_V2_det

    Private Sub Clientes_PAGOS_V2_det_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' DEFINIMOS LAS VISIBILI

        gFP_EFE.Visible = False
        ' All four groups get this same location and size, so they stack exactly and only the
        ' Visible flags decide which fields are seen; transfer alone starts visible, matching the
        ' default method set below.
        gFP_EFE.Location = New Point(16, 177)
        gFP_EFE.Size = New Size(638, 180)

        gFP_otros.Visible = False
        gFP_otros.Location = New Point(16, 177)
        gFP_otros.Size = New Size(638, 180)

        gFP_TAR.Visible = False
        gFP_TAR.Location = New Point(16, 177)
        gFP_TAR.Size = New Size(638, 180)

        gFP_TRANS.Visible = True
        gFP_TRANS.Location = New Point(16, 177)
        gFP_TRANS.Size = New Size(638, 180)

        ' FIN DEFINICION VISIBILI
        Call LIBRERIAS.LlenoCombo_BANCOS(cbco)
        Call LIBRERIAS.LlenoCombo_TARJETAS(ctar)

        ' Load runs when the form is first shown, so these defaults overwrite any FormaPago or
        ' amount values a caller set through the properties before showing it.
        cfpago.Text = "TRANSFERENCIA BANCARIA"
        timpefe.Text = "0"
        timpotros.Text = "0"
        timptar.Text = "0"
        timptrans.Text = "0"

    End Sub
    Private Sub cfpago_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cfpago.SelectedIndexChanged
        ' Each case shows exactly one group and hides the other three; text matching none of the
        ' four labels, such as "CHEQUE", leaves the current visibility unchanged.
        Select Case cfpago.Text
            Case "EFECTIVO"
                gFP_EFE.Visible = True
                gFP_otros.Visible = False
                gFP_TAR.Visible = False
                gFP_TRANS.Visible = False
            Case "TARJETAS"
                gFP_EFE.Visible = False
                gFP_otros.Visible = False
                gFP_TAR.Visible = True
                gFP_TRANS.Visible = False
            Case "OTRAS FORMAS DE PAGO"
                gFP_EFE.Visible = False
                gFP_otros.Visible = True
                gFP_TAR.Visible = False
                gFP_TRANS.Visible = False
            Case "TRANSFERENCIA BANCARIA"
                gFP_EFE.Visible = False
                gFP_otros.Visible = False
                gFP_TAR.Visible = False
                gFP_TRANS.Visible = True
        End Select
    End Sub
    ''' <summary>
    ''' Every property passes straight through to a control's Text with no conversion or validation,
    ''' so amounts travel as strings like "0" and callers must parse them.
    ''' </summary>
    Public Property FormaPago() As String
        Get
            Return cfpago.Text
        End Get
        Set(ByVal value As String)
            ' This only sets the combo text; the groups switch only if the combo raises
            ' SelectedIndexChanged.
            cfpago.Text = value
        End Set
    End Property
    Public Property EfectivoImporte() As String
        Get
            Return timpefe.Text
        End Get
        Set(ByVal value As String)
            timpefe.Text = value
        End Set
    End Property
    Public Property TarjetaImporte() As String
        Get
            Return timptar.Text
        End Get
        Set(ByVal value As String)
            timptar.Text = value
        End Set
    End Property

    Public Property OtrosImporte() As String
        Get
            Return timpotros.Text
        End Get
        Set(ByVal value As String)
            timpotros.Text = value
        End Set
    End Property
    Public Property TransferenciasImporte() As String
        Get
            Return timptrans.Text
        End Get
        Set(ByVal value As String)
            timptrans.Text = value
        End Set
    End Property
    Public Property TransferenciasBanco() As String
        Get
            Return cbco.Text
        End Get
        Set(ByVal value As String)
            cbco.Text = value
        End Set
    End Property
    Public Property TransferenciasTransaccion() As String
        Get
            Return ttransac.Text
        End Get
        Set(ByVal value As String)
            ttransac.Text = value
        End Set
    End Property
    Public Property OtrosDetalle() As String
        Get
            Return totros_det.Text
        End Get
        Set(ByVal value As String)
            totros_det.Text = value
        End Set
    End Property
    Public Property TarjetaTarjeta() As String
        Get
            Return ctar.Text
        End Get
        Set(ByVal value As String)
            ctar.Text = value
        End Set
    End Property
    Public Property TarjetaPostnet() As String
        Get
            Return tpostnet.Text
        End Get
        Set(ByVal value As String)
            tpostnet.Text = value
        End Set
    End Property

    Private Sub menuAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuAplicar.Click
        ' Apply only closes; entered values stay in the controls and are read back through the
        ' properties.
        Me.Close()
    End Sub
End Class
