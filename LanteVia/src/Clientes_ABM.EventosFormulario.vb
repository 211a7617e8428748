' Handles the client form's own events. Load sets KeyPreview so the form sees keystrokes before
' its controls, reopens the connection if needed, fills the combos and shows or hides fields from
' system settings and login permissions. Key handling and the exit menu both route through Close,
' so FormClosing can ask for confirmation while vedicion_data is set.
Partial Public Class Clientes_ABM
    Inherits System.Windows.Forms.Form

    Private Sub CLIENTES_ABM_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If vedicion_data Then
            Dim _res As New MsgBoxResult
            ' Button2 (No) is the default, so pressing Enter on this prompt keeps the form open.
            _res = MessageBox.Show("NO SE HAN GUARDADO LOS CAMBIOS," & Chr(13) & " ¿Esta seguro que desea salir?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
            If _res = vbNo Then
                e.Cancel = True
            End If
        Else
            e.Cancel = False

        End If
    End Sub
    Private Sub Form1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' Because KeyPreview is on, this swaps the apostrophe for an acute accent in every control
        ' on the form.
        If e.KeyChar = "'" Then
            e.KeyChar = "´"
        End If

        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            ' Enter is swallowed and turned into Tab, so it moves focus to the next control.
            SendKeys.Send("{TAB}")
        End If
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            ' Escape goes through FormClosing, so unsaved changes still trigger the prompt.
            Me.Close()
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'permito capturar teclas con código
        Me.KeyPreview = True
        vedicion = False
        Me.lduplicado.Text = ""

        'abro la conexion si esta cerrada
        If CONN.State = ConnectionState.Closed Then
            ' The combo fills below read from CONN, so the connection is reopened first.
            NofiticacionReconexion()
            CrearConexion()
        End If

        'carga del combo de localidades 

        LlenoCombo_LOCALIDADES(Me.cloc)
        Me.cloc.Text = ""

        'carga del combo de vendedores 

        LlenoCombo_Vendedores_NomYApellido(Me.cven)
        Me.cven.Text = ""

        'carga del combo de Listas de precios
        LlenoCombo_Listas_Precios(Me.cpre)
        ' Setting SelectedIndex to 0 throws if the fill added no items.
        Me.cpre.SelectedIndex = 0


        'combo categoria de iva 
        LlenoCombo_Categoria_IVA(Me.civa)
        Me.civa.SelectedIndex = 0

        'combo categoria de cliente 
        LlenoCombo_CategoriasClientes(Me.ccat)
        Me.ccat.Text = "Sin Especificar"


        'combos con opciones 
        'combo movimientos
        Me.cmovim.Text = "TODOS"

        'combo historial de compras
        Me.chist_comp.Text = "TODOS"

        vsaldo = 0

        ' The transport combo and its label are shown, and the combo filled, only when sys_transp
        ' is 1.
        Me.ctran.Visible = IIf(inicioCentral.sys_transp = 1, True, False)
        Me.ltran.Visible = IIf(inicioCentral.sys_transp = 1, True, False)
        If Me.ctran.Visible Then
            LlenoCombo_TRANSPORTISTA(Me.ctran)
            Me.ctran.Text = ""
        End If

        Me.lctablq.Text = "" ' limpio la etiqueta de bloqueo

        ' Only the exact string "SI" enables the menu item.
        If vclass_login.InicializaCtaCtePermiso = "SI" Then
            Me.InicializarCuentaCorrienteToolStripMenuItem.Enabled = True
        Else
            Me.InicializarCuentaCorrienteToolStripMenuItem.Enabled = False
        End If

        ' The limit label and field appear only when cLimiteCtaCte is 1.
        If inicioCentral.cLimiteCtaCte = 1 Then
            Me.Label22.Visible = True
            Me.timpMax.Visible = True
        Else
            Me.Label22.Visible = False
            Me.timpMax.Visible = False
        End If

    End Sub
    Private Sub menuSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()

        ' If FormClosing cancelled the close, the form stays visible and is not disposed.
        If Not Me.Visible Then
            Me.Dispose()
        End If

    End Sub
    'fin clase
End Class
