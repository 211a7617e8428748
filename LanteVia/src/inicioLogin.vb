Imports System.Data.Odbc

''' <summary>
''' Login shown by inicioCentral at start (and from the session menu): connects through the DSN,
''' brings the database up to this version, checks user and password against usuarios and loads
''' the chosen entity's configuration. Closing it with no user logged in ends the program.
''' </summary>
Public Class inicioLogin
    Dim vtitulo As String = "INGRESO AL SISTEMA"
    ' User name whose entities are in the combo.
    Dim vUsuarioEntidades As String = Nothing

    Private Sub inicioLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = vtitulo
        ltitulo.Text = vsistema_nombre & " " & vsistema_version

        If CONN Is Nothing OrElse CONN.State = ConnectionState.Closed Then
            CrearConexion()
        End If
        ' CrearConexion has already told why the connection failed.
        If Not CBool(isConnected) Then End

        VerificoVersion()
    End Sub

    Private Sub inicioLogin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            If ActiveControl Is tusu Then tclave.Focus() Else menuIngresar.PerformClick()
        End If
    End Sub

    Private Sub inicioLogin_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not CBool(vclass_login.Usuario_Conectado) Then End
    End Sub

    Private Sub tusu_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tusu.Leave
        CargoEntidades(tusu.Text)
    End Sub

    Private Sub CargoEntidades(ByVal unUsuario As String)
        If unUsuario = vUsuarioEntidades Then Exit Sub
        LlenoCombo_ENTIDADES_USER(cent, unUsuario)
        vUsuarioEntidades = unUsuario
    End Sub

    Private Sub menuIngresar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuIngresar.Click
        If Ingreso(tusu.Text, tclave.Text) Then
            Me.Close()
        Else
            tclave.Text = ""
            tclave.Focus()
        End If
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Logs the user into the entity selected in the combo (the user's default one unless another
    ''' was picked). A refusal is shown and returns False, leaving the session as it was.
    ''' </summary>
    Public Function Ingreso(ByVal unUsuario As String, ByVal unaClave As String) As Boolean
        If Trim(unUsuario) = "" Then
            MsgBox("Ingrese el nombre de usuario.", MsgBoxStyle.Critical, vsistema_nombre)
            Return False
        End If
        CargoEntidades(unUsuario)

        Dim sql As String = "SELECT usu_id, usu_nombre, usu_nomyap, usu_perfil, initctacte FROM usuarios " & _
                            "WHERE usu_nombre = ? AND usu_clave = password(?) AND usu_activo = 'SI' "
        Dim cmd As New OdbcCommand(sql, CONN)
        cmd.Parameters.Add(New OdbcParameter("usu_nombre", unUsuario))
        cmd.Parameters.Add(New OdbcParameter("usu_clave", If(unaClave, "")))
        Dim rs As OdbcDataReader = cmd.ExecuteReader()
        If Not rs.Read() Then
            rs.Close()
            MsgBox("Usuario o clave incorrectos.", MsgBoxStyle.Critical, vsistema_nombre)
            Return False
        End If
        If cent.SelectedIndex = -1 Then
            rs.Close()
            MsgBox("El usuario no tiene acceso a ninguna Entidad.", MsgBoxStyle.Critical, vsistema_nombre)
            Return False
        End If

        vclass_login = New class_login(Convert.ToString(rs("usu_nombre")), Convert.ToString(rs("usu_nomyap")), _
                                       Convert.ToString(rs("usu_perfil")), Convert.ToString(cent.SelectedValue), cent.Text)
        vclass_login.IdUsuario = Convert.ToDouble(rs("usu_id"))
        vclass_login.InicializaCtaCtePermiso = Convert.ToString(rs("initctacte"))
        rs.Close()
        vclass_login.ClaveUsuario = unaClave
        vclass_login.Usuario_Conectado = True
        vclass_login.Proceso_Datos_VPS()

        RecuperoConf_GRAL()
        RecuperoConf_AFIP()
        RecuperoConf_Comercial()
        RecuperoConf_Sistema()
        RecuperoConf_LOCAL()
        RecuperoConf_Seguridad()
        RecuperoConf_Ventas()
        RecuperoConf_Etiquetas()
        RecuperoConf_CodigoBarras()
        RecuperoConf_REMOTA()
        RecuperoConf_LICENCIA()
        RecuperoConf_Caja()

        inicioCentral.ControloMenusInicio(True)
        Permisos.Permisos_Perfiles()
        inicioCentral.BarraEstado_CONN.Text = DatosDeConexion()
        inicioCentral.BarraEstado_USER.Text = vclass_login.DatosUsuario
        inicioCentral.barraEstado_VPS_CONECTED.Text = vclass_login.ent_descrip & " / " & vclass_login.VPS_DESC

        CargoEventoLog("Ingreso al Sistema", "Ingreso al sistema del usuario: " & vclass_login.NombreUsuario)
        Return True
    End Function
End Class
