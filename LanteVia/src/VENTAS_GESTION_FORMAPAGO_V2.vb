' A dialog for choosing a sale's payment form, its detail, a card brand and a postnet or control
' number. The caller fills the combos with INCIALIZO_COMBOS, then pushes earlier choices in
' through the public fields and CARGO_VALORES_INICIALES. After the form closes, the caller reads
' the choices back through the Retorno_ functions. Picking a payment form reloads the detail list
' and decides which card and number controls are shown.
Imports System.Math

Public Class VENTAS_GESTION_FORMAPAGO_V2

    ''' <summary>
    ''' CARGO_VALORES_INICIALES sets this to True once the stored values are in the controls.
    ''' </summary>
    Public vBandera As Boolean = False
    Public vFormaPago As String
    Public vFormaPagoDet As String
    Public vPosnet As String
    Public vTarjeta As String
    Public vCombinadoEfectivo As Double 'el combinado de efectivo lo tenemos que pasar para sumar 
    Public vDescuento As Double
    Public vDescuentoInterno As Double = 0
    Public vDescuentoCliente As Double

    ' ""vDescuentoInterno"" = Si los Vendedores de Sucursales pueden aplicar descuento o no|
    ' ""vDescuentoCliente"" = si el CLIENTE tiene un descuento general su mostrador' 

    Public vDescManualHabilitado As Boolean = False

    ''' <summary>
    ''' Call this before CARGO_VALORES_INICIALES, because the texts assigned there can only select
    ''' items already in these lists.
    ''' </summary>
    Public Sub INCIALIZO_COMBOS()
        LIBRERIAS.LlenoCombo_Formas_de_Pago_sin_CTA_CTE(cfpago)
        LIBRERIAS.LlenoCombo_TARJETAS(ctar)
    End Sub

    Public Sub CARGO_VALORES_INICIALES()
        ' When this text matches a listed item, it selects that item and raises
        ' cfpago_SelectedIndexChanged, which reloads cfpagodet. That is why the detail text is
        ' assigned only after this line.
        cfpago.Text = vFormaPago
        cfpagodet.Text = vFormaPagoDet
        tpostnet.Text = vPosnet
        ctar.Text = vTarjeta

        vBandera = True
        frame_tar.Size = New System.Drawing.Size(680, 470)
    End Sub

    Private Sub Ventas_forma_pago_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim cadena As String = ""
        If cadena = "SELVIVO" Then
            PictureBox2.Image = My.Resources.logo_rentero
        Else
            If cadena = "VALVITO" Then
                PictureBox2.Image = My.Resources.logo_renvavik5

            Else
                If cadena = "GESTION" Then
                    PictureBox2.Image = My.Resources.logo_gestion

                Else
                    If cadena = "LANRERIX" Then
                        PictureBox2.Image = My.Resources.logo_lanrerix2
                    Else
                        If cadena = "DALRITOR" Then
                            PictureBox2.Image = My.Resources.logo_dalritor_300x100
                        Else
                            PictureBox2.Image = My.Resources.logo_mini_scc
                        End If
                    End If
                End If
            End If
        End If
        frame_tar.Visible = True
        frame_tar.Location = New System.Drawing.Point(31, 256)
        frame_tar.Size = New System.Drawing.Size(623, 130)
    End Sub

    Private Sub cfpago_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cfpago.SelectedIndexChanged
        ' The detail list is chosen by the selected form's id (SelectedValue), not its text.
        ' Showing or hiding the controls runs after the list is reloaded.
        LIBRERIAS.LlenoCombo_Formas_de_Pago_Detalle(cfpagodet, CInt(cfpago.SelectedValue))
        Habilito_Segun_Seleccion_Forma_Pago()
    End Sub

    Private Sub cfpagodet_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cfpagodet.SelectedIndexChanged
        ' Delivery-platform cash reuses tpostnet for a control number and hides the card combo.
        ' Plain cash hides the number box. Any other detail leaves the controls as the payment
        ' form set them.
        Select Case cfpagodet.Text

            Case "EFECTIVO PEDIDOS YA"
                l1.Visible = False
                l2.Visible = True
                l2.Text = "Nro de Control"
                tpostnet.Visible = True
                ctar.Visible = False
                ctar.Text = ""

            Case "EFECTIVO RAPPI"
                l1.Visible = False
                l2.Visible = True
                l2.Text = "Nro de Control"
                tpostnet.Visible = True
                ctar.Visible = False
                ctar.Text = ""

            Case "EFECTIVO"
                l1.Visible = False
                l2.Visible = False
                tpostnet.Visible = False

                tpostnet.Text = ""
                ctar.Text = ""
        End Select
    End Sub

    Private Sub Habilito_Segun_Seleccion_Forma_Pago()
        ' Every control is hidden first and l2 gets the postnet caption again, so nothing shown
        ' for an earlier choice carries over. Forms with no case below end with all four controls
        ' hidden.
        l1.Visible = False
        l2.Visible = False
        tpostnet.Visible = False
        ctar.Visible = False

        frame_tar.Visible = True
        frame_tar.Text = cfpago.Text

        l2.Text = "Postnet Nro #"
        ' Credit, debit and combined payments show the card brand and the postnet number. The two
        ' delivery-platform forms show only the number box, captioned as a control number.
        Select Case cfpago.Text
            Case "TARJETA DE CREDITO"
                l1.Visible = True
                l2.Visible = True
                tpostnet.Visible = True
                ctar.Visible = True


            Case "TARJETA DE DEBITO"
                l1.Visible = True
                l2.Visible = True
                tpostnet.Visible = True
                ctar.Visible = True


            Case "PAGO COMBINADO"
                l1.Visible = True
                l2.Visible = True
                tpostnet.Visible = True
                ctar.Visible = True


            Case "EFECTIVO PEDIDOS YA"
                l1.Visible = False
                l2.Visible = True
                l2.Text = "Nro de Control"
                tpostnet.Visible = True
                ctar.Visible = False

            Case "EFECTIVO RAPPI"
                l1.Visible = False
                l2.Visible = True
                l2.Text = "Nro de Control"
                tpostnet.Visible = True
                ctar.Visible = False
        End Select

    End Sub

    ''' <summary>
    ''' Actualiza los datos del padre (Form ventas)
    ''' </summary>
    Private Sub tabo_TextChanged(sender As System.Object, e As System.EventArgs)
        VENTAS_ABM.ActualizoDatosEnPantalla()
    End Sub


    ''' <summary>
    ''' Closes the form, once a card brand is chosen for credit card payments. The chosen values stay in the controls, where the Retorno_ functions
    ''' read them.
    ''' </summary>
    Private Sub menuAplicar_Click(sender As System.Object, e As System.EventArgs) Handles menuAplicar.Click
        If cfpago.Text = "TARJETA DE CREDITO" AndAlso Not ValidoTarjetaCredito() Then Exit Sub
        Me.Close()
    End Sub


    ''' <summary>
    ''' Returns True unless the card text is empty. In that case it warns, focuses the card combo
    ''' and returns False, which keeps the form open. Debit and combined payments skip this check.
    ''' </summary>
    Private Function ValidoTarjetaCredito() As Boolean
        ValidoTarjetaCredito = True
        If ctar.Text = "" Then
            MsgBox("Seleccione una tarjeta", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, vsistema_nombre)
            ctar.Focus()
            ValidoTarjetaCredito = False
            Exit Function
        End If
    End Function

    ''' <summary>
    ''' These functions return display texts, not list ids, so an empty string means nothing was
    ''' selected or typed.
    ''' </summary>
    Public Function Retorno_FormaPago() As String
        Retorno_FormaPago = cfpago.Text
    End Function

    Public Function Retorno_FormaPagoDetalle() As String
        Retorno_FormaPagoDetalle = cfpagodet.Text
    End Function

    Public Function Retorno_FormaPagoTarjeta() As String
        Retorno_FormaPagoTarjeta = ctar.Text
    End Function

    Public Function Retorno_FormaPostnet() As String
        Retorno_FormaPostnet = tpostnet.Text
    End Function

End Class
