''' <summary>
''' A dialog for entering one supplier payment detail. The user picks a payment method in cfpago,
''' and the form shows only the matching group box: cash, cards, other, bank transfer or
''' withholdings. The five boxes are placed at the same spot, so visibility alone decides which one
''' appears. Callers read and write the entered data through string properties that pass straight
''' through to each control's Text, with no parsing or checks. The apply menu item only closes the
''' form, so nothing is stored outside the controls.
''' </summary>
Public Class PROVEEDOR_PAGOS_V2_det

    ''' <summary>
    ''' Every group box gets the same location and size (16,177 and 638x180), so they overlap and
    ''' only visibility tells them apart. The method selector, the bank and card combos, and the
    ''' default values are then set up for a bank transfer.
    ''' </summary>
    Private Sub Clientes_PAGOS_V2_det_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        gFP_EFE.Visible = False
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

        gFP_ret.Visible = True
        gFP_ret.Location = New Point(16, 177)
        gFP_ret.Size = New Size(638, 180)

        ' The bank and card combos are filled before any defaults are written, so the names that
        ' TransferenciasBanco and TarjetaTarjeta return can come from these lists.
        LIBRERIAS.LlenoCombo_BANCOS(cbco)
        LIBRERIAS.LlenoCombo_TARJETAS(ctar)

        cfpago.Text = "TRANSFERENCIA BANCARIA"
        ttiporet.Text = "IVA"
        ' Each amount starts as the string "0", so an untouched amount property still returns text
        ' that can be read as a number.
        timpefe.Text = "0"
        timpotros.Text = "0"
        timptar.Text = "0"
        timptrans.Text = "0"
        timpret.Text = "0"

    End Sub

    ''' <summary>
    ''' The match is on the displayed label, not the index. Each recognised label shows exactly one
    ''' group and hides the other four. For example, "TARJETAS" shows only gFP_TAR. Text that
    ''' matches none of the five labels leaves visibility as it was.
    ''' </summary>
    Private Sub cfpago_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cfpago.SelectedIndexChanged
        Select Case cfpago.Text
            Case "EFECTIVO"
                gFP_EFE.Visible = True
                gFP_otros.Visible = False
                gFP_TAR.Visible = False
                gFP_TRANS.Visible = False
                gFP_ret.Visible = False
            Case "TARJETAS"
                gFP_EFE.Visible = False
                gFP_otros.Visible = False
                gFP_TAR.Visible = True
                gFP_TRANS.Visible = False
                gFP_ret.Visible = False
            Case "OTRAS FORMAS DE PAGO"
                gFP_EFE.Visible = False
                gFP_otros.Visible = True
                gFP_TAR.Visible = False
                gFP_TRANS.Visible = False
                gFP_ret.Visible = False
            Case "TRANSFERENCIA BANCARIA"
                gFP_EFE.Visible = False
                gFP_otros.Visible = False
                gFP_TAR.Visible = False
                gFP_TRANS.Visible = True
                gFP_ret.Visible = False
            Case "RETENCIONES"
                gFP_EFE.Visible = False
                gFP_otros.Visible = False
                gFP_TAR.Visible = False
                gFP_TRANS.Visible = False
                gFP_ret.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' Returns the raw label from the selector. Code that branches on it must use the same five
    ''' strings as the Select Case above.
    ''' </summary>
    Overloads Property FormaPago() As String
        Get
            Return cfpago.Text
        End Get
        Set(ByVal Value As String)
            cfpago.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' The amount properties hand back and accept plain text. Any number conversion or validation
    ''' is up to the caller.
    ''' </summary>
    Overloads Property EfectivoImporte() As String
        Get
            Return timpefe.Text
        End Get
        Set(ByVal Value As String)
            timpefe.Text = Value
        End Set
    End Property

    Overloads Property TarjetaImporte() As String
        Get
            Return timptar.Text
        End Get
        Set(ByVal Value As String)
            timptar.Text = Value
        End Set
    End Property

    Overloads Property OtrosImporte() As String
        Get
            Return timpotros.Text
        End Get
        Set(ByVal Value As String)
            timpotros.Text = Value
        End Set
    End Property

    Overloads Property TransferenciasImporte() As String
        Get
            Return timptrans.Text
        End Get
        Set(ByVal Value As String)
            timptrans.Text = Value
        End Set
    End Property

    Overloads Property RetencionesImporte() As String
        Get
            Return timpret.Text
        End Get
        Set(ByVal Value As String)
            timpret.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' The bank comes from the combo's Text, so it may be typed text as well as a listed name.
    ''' </summary>
    Overloads Property TransferenciasBanco() As String
        Get
            Return cbco.Text
        End Get
        Set(ByVal Value As String)
            cbco.Text = Value
        End Set
    End Property

    Overloads Property TransferenciasTransaccion() As String
        Get
            Return ttransac.Text
        End Get
        Set(ByVal Value As String)
            ttransac.Text = Value
        End Set
    End Property

    Overloads Property RetencionesTipo() As String
        Get
            Return ttiporet.Text
        End Get
        Set(ByVal Value As String)
            ttiporet.Text = Value
        End Set
    End Property

    Overloads Property OtrosDetalle() As String
        Get
            Return totros_det.Text
        End Get
        Set(ByVal Value As String)
            totros_det.Text = Value
        End Set
    End Property

    Overloads Property RetencionesDetalle() As String
        Get
            Return tdet_ret.Text
        End Get
        Set(ByVal Value As String)
            tdet_ret.Text = Value
        End Set
    End Property

    Overloads Property TarjetaTarjeta() As String
        Get
            Return ctar.Text
        End Get
        Set(ByVal Value As String)
            ctar.Text = Value
        End Set
    End Property

    Overloads Property TarjetaPostnet() As String
        Get
            Return tpostnet.Text
        End Get
        Set(ByVal Value As String)
            tpostnet.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' Closing is the only action here. The entered values are left in the controls for the
    ''' properties to read.
    ''' </summary>
    Private Sub menuAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuAplicar.Click
        Me.Close()
    End Sub

End Class
