Imports System.Data.Odbc
''' <summary>
''' Busqueda de clientes. Con vedicion_cliente abre el cliente elegido en Clientes_ABM; sin ella
''' lo devuelve al llamador (vseleccion, RetornoProducto, RetornoClienteDESC). Cerrar sin elegir
''' deja vseleccion en False y RetornoProducto en 0.
''' </summary>
Public Class Clientes_BUS

    Dim bindingSource1 As New BindingSource
    ''' <summary>
    ''' Protected so a subclass can set its own title; Clientes_BUS_ALQ sets it in its constructor,
    ''' and Load copies it into the label and the window caption.
    ''' </summary>
    Protected vtitulo As String = "BUSQUEDA DE CLIENTES"
    ''' <summary>
    ''' Set by the caller before the form is shown, since it decides whether a chosen row opens the
    ''' customer editor or is handed back.
    ''' </summary>
    Public vedicion_cliente As Boolean
    Public vseleccion As Boolean
    Private vclie_id As Double = 0
    Private vclie_desc As String = ""

    Private Sub Clientes_BUS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            grilla.Focus()
        End If
    End Sub

    Private Sub Clientes_BUS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reset on every load, so a caller reading vseleccion sees True only after a pick made in
        ' this showing.
        vseleccion = False
        ltitulo.Text = vtitulo
        Me.Text = vtitulo
        EjecutoConsulta()
    End Sub

    Private Sub EjecutoConsulta()
        Try
            ' The aliases Cliente, Cuit and Direccion are the names the filter uses, and
            ' Selecciono reads the id and the name by column position, so the order and names of
            ' the first columns must stay as they are.
            Dim sql As String = "SELECT clie_id as Nro, clie_nombres as Cliente, clie_direccion as Direccion, localidad as Localidad, " & _
                "clie_telefono as Telefono, clie_cuit as Cuit, clie_iva as IVA, SaldoClie as Saldo FROM view_clientes v WHERE 1=1 "
            ' Los clientes de otras entidades solo se ven cuando son publicos.
            If inicioCentral.vClientesPublicos = "NO" Then sql = sql & " AND v.ent_id = ? "
            sql = sql & " ORDER BY clie_nombres "
            Dim adaptador As New OdbcDataAdapter(sql, class_ConexionODBC.CONN)
            ' The parameter is added under the same test that appended the ? marker, so the two
            ' must change together.
            If inicioCentral.vClientesPublicos = "NO" Then adaptador.SelectCommand.Parameters.AddWithValue("ent_id", vclass_login.ent_id)
            Dim tabladatos As New DataTable
            adaptador.Fill(tabladatos)
            bindingSource1.DataSource = tabladatos
            grilla.DataSource = bindingSource1
            grilla.Columns(0).Width = 50
            grilla.Columns(1).Width = 220
            grilla.Columns(2).Width = 200
            ' Applies whatever text is already in the search box to the freshly loaded rows.
            Aplicar_Filtro()
        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & Chr(13) & Chr(10) & ex.Message)
        End Try
    End Sub

    ''' <summary>Filtra en memoria por parte del nombre, del CUIT o de la direccion.</summary>
    Private Sub Aplicar_Filtro()
        ' The [ is escaped first, because the later replacements add brackets of their own. For
        ' example, O'Neil 50% becomes O''Neil 50[%].
        Dim patron As String = tbus.Text.Trim.Replace("'", "''").Replace("[", "[[]").Replace("%", "[%]").Replace("*", "[*]")
        bindingSource1.Filter = "([Cliente] like '%" & patron & "%' OR [Cuit] like '%" & patron & "%' OR [Direccion] like '%" & patron & "%')"
    End Sub

    Private Sub tbus_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbus.TextChanged
        Aplicar_Filtro()
    End Sub

    Private Sub Selecciono()
        If grilla.Rows.Count = 0 OrElse grilla.CurrentRow Is Nothing Then Exit Sub
        Dim vid As Double = grilla.Item(0, grilla.CurrentRow.Index).Value
        If vedicion_cliente Then
            Dim cliente As New Clientes_ABM
            ' Shown before loading the data, so the editor's Load event has already filled its
            ' lists.
            cliente.Show()
            cliente.RecuperoDatosCLIENTE(vid)
            cliente.Focus()
        Else
            vclie_id = vid
            vclie_desc = Convert.ToString(grilla.Item(1, grilla.CurrentRow.Index).Value)
            vseleccion = True
        End If
        ' The grid is still inside its own event: the window closes once that event has returned.
        Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
    End Sub

    Private Sub grilla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla.DoubleClick
        Selecciono()
    End Sub

    Private Sub grilla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grilla.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' SuppressKeyPress also cancels the KeyPress that would follow, so the form's KeyPress
            ' handler does not act on this Enter.
            e.SuppressKeyPress = True
            Selecciono()
        End If
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub

    ''' <summary>Codigo del cliente elegido; 0 si no se eligio ninguno.</summary>
    Public Function RetornoProducto() As Double
        Return vclie_id
    End Function

    Public Function RetornoClienteDESC() As String
        Return vclie_desc
    End Function
End Class
