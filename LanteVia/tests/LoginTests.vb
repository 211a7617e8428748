''' <summary>
''' The login of the start path (inicioLogin): the seeded administrator gets in, the main window's
''' menus and status bar follow and logs holds the entry; a wrong password or an empty name is refused.
''' </summary>
Public Class LoginTests

    Private Function Ingresos() As Integer
        Return CInt(Valor("SELECT count(*) FROM logs WHERE log_tipo='Ingreso al Sistema' AND log_usu='admin'"))
    End Function

    <Fact>
    Public Sub El_administrador_ingresa()
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim antes = Ingresos()
                 Dim f As New inicioLogin
                 f.Show()
                 Assert.True(f.Ingreso("admin", "admin"))
                 f.Close()

                 Assert.Equal(antes + 1, Ingresos())
                 Assert.Equal("1", vclass_login.PermisosUsuario)
                 Assert.Equal("Comercio Demo", vclass_login.ent_descrip)
                 Assert.Equal("1", vclass_login.VPS_ID)
                 Assert.True(Central.ProductosMenu.Enabled)
                 Assert.True(Central.SubMenuVentas.Enabled)
                 Assert.Equal(DatosDeConexion(), Central.BarraEstado_CONN.Text)
             End Sub)
    End Sub

    ''' <summary>A purchasing manager (profile 4) after the administrator: no manual stock control, no second mass modification.</summary>
    <Fact>
    Public Sub El_encargado_de_compras_no_hereda_menus_del_administrador()
        EnUI(Sub()
                 IngresoAdministrador()
                 Try
                     vclass_login.PermisosUsuario = "4"
                     Permisos_Perfiles()
                     Assert.True(Central.ProductosMenu.Enabled)
                     Assert.False(Central.MenuModificacionMasivaProductos2.Enabled)
                     Assert.False(Central.menuControlManualStock.Enabled)
                     Assert.False(Central.ControlManualDeStockConLectoraToolStripMenuItem.Enabled)
                 Finally
                     vclass_login.PermisosUsuario = "1"
                     Permisos_Perfiles()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub Una_clave_equivocada_o_un_usuario_vacio_no_ingresan()
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim antes = Ingresos()
                 Dim sesion = vclass_login
                 Dim f As New inicioLogin
                 f.Show()
                 ResponderMensaje()
                 ResponderMensaje()
                 Assert.False(f.Ingreso("admin", "otra"))
                 Assert.False(f.Ingreso("", "admin"))
                 Assert.True(f.Visible)
                 f.Close()

                 Assert.Equal({"Usuario o clave incorrectos.", "Ingrese el nombre de usuario."}, Mensajes.ToArray())
                 Assert.Same(sesion, vclass_login)
                 Assert.Equal(antes, Ingresos())
             End Sub)
    End Sub

    ''' <summary>
    ''' A program whose version part reaches two digits is newer than a stored single-digit one: the login's upgrade pass runs.
    ''' It maps the web menus of every profile, and a view it cannot create stops it before the version is recorded.
    ''' </summary>
    <Fact>
    Public Sub Una_version_con_parte_de_dos_digitos_corre_la_actualizacion()
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim programa = vsistema_version
                 Dim guardada = CStr(Valor("SELECT version FROM version"))
                 Try
                     Valor("DROP TABLE IF EXISTS permisos_maq, permisos_perfiles, usuarios_permisos")
                     Valor("ALTER TABLE usuarios DROP COLUMN conf_vista_web")
                     Valor("UPDATE version SET version = '4.5.9'")
                     vsistema_version = "4.5.10"
                     Assert.Equal(1, VerificoVersion())
                     Assert.Equal("4.5.10", CStr(Valor("SELECT version FROM version")))
                     Assert.Equal("20|7", CStr(Valor("SELECT concat(sum(perfil_id = 2), '|', sum(perfil_id = 3)) FROM permisos_perfiles")))
                     Valor("ALTER TABLE servicios CHANGE user_alta usuario_alta VARCHAR(45) NOT NULL")
                     Valor("UPDATE version SET version = '4.5.9'")
                     ResponderMensaje()
                     Assert.ThrowsAny(Of Exception)(Function() VerificoVersion())
                     Assert.Equal("4.5.9", CStr(Valor("SELECT version FROM version")))
                 Finally
                     ' The next start, with the column back, builds the views again.
                     Valor("ALTER TABLE servicios CHANGE COLUMN IF EXISTS usuario_alta user_alta VARCHAR(45) NOT NULL")
                     Valor("UPDATE version SET version = '4.5.9'")
                     VerificoVersion()
                     vsistema_version = programa
                     Valor("UPDATE version SET version = ?", guardada)
                 End Try
             End Sub)
    End Sub
End Class
