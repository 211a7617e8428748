Imports System.Data.Odbc
''' <summary>
''' Busqueda de empleados (legajos). Desde el menu abre el legajo elegido en RRHH_Legajos; con
''' vLlamado = "PAGOS" lo devuelve al llamador (RetornoLegajoID, 0 si no se eligio ninguno).
''' </summary>
Public Class RRHH_BUS

    ''' <summary>
    ''' Sits between the query's DataTable and the grid, so Aplicar_Filtro can filter the rows in
    ''' memory without running the query again.
    ''' </summary>
    Dim bindingSource1 As New BindingSource
    Dim vtitulo As String = "BUSQUEDA DE EMPLEADOS"
    ''' <summary>
    ''' Only the empty value is tested. Empty means the window was opened from the menu, and
    ''' Selecciono opens the row in RRHH_Legajos. Any other value stores the choice in vleg_id and
    ''' vleg_desc for the caller to read.
    ''' </summary>
    Public vLlamado As String = ""
    ''' <summary>
    ''' Stays 0 when the window closes without a pick, and RetornoLegajoID hands that 0 back to the
    ''' caller.
    ''' </summary>
    Private vleg_id As Double = 0
    Private vleg_desc As String = ""

    Private Sub RRHH_BUS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            ' Enter only moves the focus into the grid. A further Enter there selects the current
            ' row through grilla_KeyDown.
            grilla.Focus()
        End If
    End Sub

    Private Sub RRHH_BUS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ltitulo.Text = vtitulo
        Me.Text = vtitulo
        EjecutoConsulta()
    End Sub

    Private Sub EjecutoConsulta()
        Try
            Dim sql As String = "SELECT leg_id as Nro, leg_numero as Legajo, leg_nomyap as Empleado, leg_dni as DNI, leg_cuit as Cuit, " & _
                "leg_tel as Telefono, leg_puesto as Puesto, leg_hab as Habilitado FROM legajos ORDER BY leg_nomyap "
            Dim adaptador As New OdbcDataAdapter(sql, class_ConexionODBC.CONN)
            Dim tabladatos As New DataTable
            adaptador.Fill(tabladatos)
            bindingSource1.DataSource = tabladatos
            grilla.DataSource = bindingSource1
            ' Column 2 is Empleado in the SELECT order. Selecciono reads the same index for the
            ' name and index 0 for leg_id, so reordering the SELECT would break both.
            grilla.Columns(2).Width = 220
            ' Applied after every load, so text already typed in tbus still narrows the new rows.
            Aplicar_Filtro()
        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & Chr(13) & Chr(10) & ex.Message)
        End Try
    End Sub

    ''' <summary>Filtra en memoria por parte del nombre o del DNI.</summary>
    Private Sub Aplicar_Filtro()
        ' Escapes for DataView filter syntax: quotes are doubled and [, % and * are wrapped in
        ' brackets so they match literally. For example, typing 12% becomes 12[%]. Empty text
        ' gives '%%', which keeps every row.
        Dim patron As String = tbus.Text.Trim.Replace("'", "''").Replace("[", "[[]").Replace("%", "[%]").Replace("*", "[*]")
        ' DNI is matched with LIKE too, so a partial number works: "345" keeps any row whose name
        ' or DNI contains 345.
        bindingSource1.Filter = "([Empleado] like '%" & patron & "%' OR [DNI] like '%" & patron & "%')"
    End Sub

    Private Sub tbus_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbus.TextChanged
        Aplicar_Filtro()
    End Sub

    Private Sub Selecciono()
        If grilla.Rows.Count = 0 OrElse grilla.CurrentRow Is Nothing Then Exit Sub
        ' Column 0 is leg_id, which is aliased as Nro.
        Dim vid As Double = grilla.Item(0, grilla.CurrentRow.Index).Value
        If vLlamado = "" Then
            RRHH_Legajos.Show()
            RRHH_Legajos.RecuperoDatosRRHH(vid)
            RRHH_Legajos.Focus()
        Else
            vleg_id = vid
            vleg_desc = Convert.ToString(grilla.Item(2, grilla.CurrentRow.Index).Value)
        End If
        ' The grid is still inside its own event: the window closes once that event has returned.
        Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
    End Sub

    Private Sub grilla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla.DoubleClick
        Selecciono()
    End Sub

    Private Sub grilla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grilla.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Keeps the Enter from also reaching the grid's own key handling.
            e.SuppressKeyPress = True
            Selecciono()
        End If
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Read by the caller once the window has closed. The value is 0 when nothing was chosen or
    ''' when vLlamado was empty.
    ''' </summary>
    Public Function RetornoLegajoID() As Double
        Return vleg_id
    End Function

    Public Function RetornoLegajoDesc() As String
        Return vleg_desc
    End Function
End Class
