' Form for reviewing and editing the customer data printed on one invoice: name, address, document
' number and type, VAT category and e-mail. The caller sets the public properties, vFact_ID and
' vTipoFactura before showing it, and Load copies them into the controls. The Aplicar menu runs
' GuardoDatos, which checks the document number and copies the controls back into the properties.
' It then writes the data to the database, sets vGuarde and closes the form, so the caller can
' read vGuarde and the properties afterwards.
Imports System.Data.Odbc
Public Class Ventas_DATOS_CLIENTE
    Dim vNombreyApellido As String
    Dim vDireccion As String
    Dim vCuit As String
    Dim vClienteID As Double
    Dim vTipoIVA As String
    Dim vDocTipo As String
    Dim vMail As String
    ''' <summary>
    ''' Stays False when the form is closed with Escape or the CUIT check fails, and becomes True
    ''' only after both updates have run.
    ''' </summary>
    Public vGuarde As Boolean = False
    ''' <summary>
    ''' Key of the factura_cliente row that GuardoDatos always updates.
    ''' </summary>
    Public vFact_ID As Double = 0
    Public vTipoFactura As String

    Private Sub Ventas_DATOS_CLIENTE_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If

        ' Enter moves focus to the next tab stop, wrapping around, so it behaves like Tab.
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        End If
    End Sub

    Private Sub menuAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuAplicar.Click
        GuardoDatos()
    End Sub

    Private Sub GuardoDatos()
        Dim cm As New OdbcCommand
        ' Reset first so that an earlier successful save cannot leave a stale True behind.
        vGuarde = False

        ' The length is checked only for the "CUIT" document type. For example, a 10-character
        ' entry is rejected, while other document types accept any length.
        If Len(tcuit.Text) <> 11 And cdocTip.Text = "CUIT" Then
            MsgBox("El numero de Cuit ingresado no es válido" & vbNewLine & _
                   "Ingrese un numero de cuit valido", MsgBoxStyle.Critical, "ATENCION")
            Exit Sub
        End If

        Me.Nombre_y_Apellido = tnom.Text
        Me.Direccion = tdir.Text
        Me.Cuit = tcuit.Text
        Me.vTipoIVA = civa.Text
        Me.vMail = Me.tmail.Text
        Me.vDocTipo = Me.cdocTip.Text

        ' One command object serves both statements.
        cm.Connection = class_ConexionODBC.CONN
        Dim sSQL As String
        ' The customer master row is overwritten only when "SI" is chosen. Load sets this to "NO",
        ' so by default only the invoice's copy changes.
        If cReemplazoCliente.Text = "SI" Then
            sSQL = "UPDATE clientes set clie_nombres=?,clie_direccion=?" & _
                    ",clie_cuit=?" & _
                    ", clie_tipo_doc = ?" & _
                    ", clie_iva=?,  clie_mail=?  WHERE clie_id= ? "
            cm.CommandText = sSQL
            ' ODBC binds the ? markers by position, so parameters must be added in the same order
            ' as the columns in the SQL.
            cm.Parameters.Add(New OdbcParameter("?", Me.Nombre_y_Apellido))
            cm.Parameters.Add(New OdbcParameter("?", Me.Direccion))
            cm.Parameters.Add(New OdbcParameter("?", Me.Cuit))
            cm.Parameters.Add(New OdbcParameter("?", Me.cdocTip.Text))
            cm.Parameters.Add(New OdbcParameter("?", civa.Text))
            cm.Parameters.Add(New OdbcParameter("?", tmail.Text))
            cm.Parameters.Add(New OdbcParameter("?", CStr(Me.vClienteID)))
            cm.ExecuteNonQuery()
        End If

        sSQL = "UPDATE factura_cliente set clie_nomyape=?" & _
               ", clie_direccion=?" & _
               ", clie_iva=?" & _
               ", clie_cuit=?" & _
               ", clie_tipo_doc= ?" & _
               ", clie_mail=?   WHERE fact_id= ? "
        cm.CommandText = sSQL
        ' Clearing is needed because the clientes branch may already have added seven parameters,
        ' which would otherwise shift every positional binding.
        cm.Parameters.Clear()
        ' In this statement the IVA value comes before the CUIT, unlike in the clientes update.
        cm.Parameters.Add(New OdbcParameter("?", Me.Nombre_y_Apellido))
        cm.Parameters.Add(New OdbcParameter("?", Me.Direccion))
        cm.Parameters.Add(New OdbcParameter("?", civa.Text))
        cm.Parameters.Add(New OdbcParameter("?", Me.Cuit))
        cm.Parameters.Add(New OdbcParameter("?", Me.cdocTip.Text))
        cm.Parameters.Add(New OdbcParameter("?", tmail.Text))
        cm.Parameters.Add(New OdbcParameter("?", CStr(Me.vFact_ID)))
        cm.ExecuteNonQuery()
        vGuarde = True
        Me.Close()
    End Sub

    Public Property Nombre_y_Apellido() As String
        Get
            Return vNombreyApellido
        End Get
        Set(ByVal value As String)
            vNombreyApellido = value
        End Set
    End Property

    Public Property Direccion() As String
        Get
            Return vDireccion
        End Get
        Set(ByVal value As String)
            vDireccion = value
        End Set
    End Property

    Public Property Cuit() As String
        Get
            Return vCuit
        End Get
        Set(ByVal value As String)
            vCuit = value
        End Set
    End Property

    Public Property DocumentoTipo() As String
        Get
            Return vDocTipo
        End Get
        Set(ByVal value As String)
            vDocTipo = value
        End Set
    End Property

    Public Property Mail() As String
        Get
            Return vMail
        End Get
        Set(ByVal value As String)
            vMail = value
        End Set
    End Property


    ''' <summary>
    ''' The string is converted to and from the Double field, so "15" is stored as 15.
    ''' </summary>
    Public Property ClienteID() As String
        Get
            Return vClienteID
        End Get
        Set(ByVal value As String)
            vClienteID = value
        End Set
    End Property
    Public Property TipoIVA() As String
        Get
            Return vTipoIVA
        End Get
        Set(ByVal value As String)
            vTipoIVA = value
        End Set
    End Property

    Private Sub Ventas_DATOS_CLIENTE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.lTipoFactura.Text = Me.vTipoFactura
        LIBRERIAS.LlenoCombo_Categoria_IVA(Me.civa)
        ' The first category is selected before the stored category text is assigned below.
        Me.civa.SelectedIndex = 0
        Me.tnom.Text = Me.Nombre_y_Apellido
        Me.tdir.Text = Me.Direccion
        Me.tcuit.Text = Me.vCuit
        Me.civa.Text = Me.vTipoIVA
        Me.cReemplazoCliente.Text = "NO"
        Me.tmail.Text = Me.vMail
        Me.cdocTip.Text = Me.vDocTipo
    End Sub
End Class
