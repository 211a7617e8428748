''' <summary>
''' Detail of a service item of the sale: type, brand or model, serial number, notes and price.
''' Closing without Aplicar returns what the caller passed in.
''' </summary>
Public Class Ventas_ABM_SERVICIOS
    ''' <summary>
    ''' Set only by Aplicar once the price passes its check. FormClosing reads it to decide whether
    ''' to restore the original values.
    ''' </summary>
    Private vAplicado As Boolean = False
    ''' <summary>
    ''' Values as the caller filled them, in the order price, type, brand, serial, notes. The
    ''' indexes must match the restore in FormClosing.
    ''' </summary>
    Private vOrig() As String

    ''' <summary>
    ''' The price text goes through Convertir and then Val. After a cancel, this returns the
    ''' restored original price.
    ''' </summary>
    Public Function Recupero_Precio() As Double
        Return Val(Convertir(tprecio.Text))
    End Function

    Public Function Recupero_Tipo() As String
        Return ttipo.Text
    End Function

    Public Function Recupero_Marca() As String
        Return tmarca.Text
    End Function

    Public Function Recupero_Serie() As String
        Return tserie.Text
    End Function

    Public Function Recupero_Obs() As String
        Return tobs.Text
    End Function

    Private Sub Ventas_ABM_SERVICIOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        vOrig = New String() {tprecio.Text, ttipo.Text, tmarca.Text, tserie.Text, tobs.Text}
    End Sub

    Private Sub menuAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuAplicar.Click
        ' A non-numeric price, including an empty one, keeps the form open with focus on the
        ' price.
        If Not IsNumeric(tprecio.Text) Then
            MsgBox("Verifique el precio ingresado.", MsgBoxStyle.Critical, vsistema_nombre)
            tprecio.Focus()
            Exit Sub
        End If
        vAplicado = True
        Me.Close()
    End Sub

    Private Sub Ventas_ABM_SERVICIOS_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not vAplicado Then
            ' Escape and the window's close button both end here. Restoring makes the Recupero_
            ' functions return the caller's values.
            tprecio.Text = vOrig(0) : ttipo.Text = vOrig(1) : tmarca.Text = vOrig(2) : tserie.Text = vOrig(3) : tobs.Text = vOrig(4)
        End If
    End Sub

    Private Sub Ventas_ABM_SERVICIOS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub
End Class
