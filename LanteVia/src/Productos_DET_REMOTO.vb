' Shows the details of one remote product in a form. On load, RecuperoDatos_Producto looks up the
' product whose id is in unCodigo, stores the row's values in the private string fields, and Load
' then copies them into the controls. Escape closes the form and Enter moves focus to the next
' control.
Imports System.Data.Odbc
Public Class Productos_DET_REMOTO

    ''' <summary>
    ''' Set this before the form loads. Nothing is sent as an empty string parameter.
    ''' </summary>
    Public unCodigo As String

    ''' <summary>
    ''' Each field starts empty, so a missing row leaves its control blank.
    ''' </summary>
    Private vTitulo As String = ""
    Private vDetalle As String = ""
    Private vPrecio As String = ""
    Private vStock As String = ""
    Private vVisitas As String = ""

    Private Sub Productos_RES_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        'los eventos generales del formulario
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            ' Enter acts like Tab by sending a Tab keystroke.
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub Productos_RES_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        RecuperoDatos_Producto()

        ltitulo.Text = vTitulo
        tdes.Text = vDetalle
        '
        tprecio.Text = vPrecio
        tstock.Text = vStock
        tvisitas.Text = vVisitas

    End Sub

    Public Sub RecuperoDatos_Producto()

        AbrirConexion_Remota(inicioCentral.com_host_usu, _
                                inicioCentral.com_host_pas, _
                                inicioCentral.com_host, _
                                inicioCentral.com_host_db, _
                                "3306")

        Dim Com_pik_web As OdbcCommand
        Dim DR_pik_web As OdbcDataReader = Nothing
        Dim strS_pik_web As String
        '-----------------------------------------------
        strS_pik_web = "SELECT * FROM products p INNER JOIN  products_description pd ON p.products_id=pd.products_id where p.products_id= ? "

        Com_pik_web = New OdbcCommand(strS_pik_web, CONN_REMOTA)
        ' ODBC binds the ? placeholder by position, not by this parameter name.
        Com_pik_web.Parameters.Add(New OdbcParameter("products_id", If(unCodigo, "")))
        Try
        DR_pik_web = Com_pik_web.ExecuteReader

        '-------------------------------

        If DR_pik_web.Read Then

            vTitulo = Convert.ToString(DR_pik_web("products_name"))
            vDetalle = Convert.ToString(DR_pik_web("products_description"))
            vPrecio = Convert.ToString(DR_pik_web("products_price"))
            vStock = Convert.ToString(DR_pik_web("products_quantity"))
            vVisitas = "Cant Visitas " & Convert.ToString(DR_pik_web("products_viewed"))

        End If

        Finally
            ' The reader is closed before the connection, even when the query throws. The
            ' exception still reaches Load.
            If DR_pik_web IsNot Nothing Then DR_pik_web.Close()
            CerrarConexion_Remota()
        End Try


    End Sub

End Class
