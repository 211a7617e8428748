''' <summary>
''' Niveles de seguridad que se comparan con vclass_login.PermisosUsuario (usuarios.usu_perfil).
''' Los valores son los ids de perfil del resto del codigo: 0 filtro especial, 1 administrador
''' (Recupero_USER_NAME_ADMIN), 2 usa los permisos seg_*_enc y 3 los seg_*_ven (Permisos.vb,
''' VENTAS_ABM.ModificoPrecioManual.vb), como los lee Permisos_Ventas.
''' </summary>
Public Enum NivelDeSeguridad
    Programador = 0
    Administrador = 1
    Vendedor = 2
    Supervisor = 3
    Cajero = 4
End Enum
