Imports System.Data.Odbc

Partial Module mod_declaraciones
    
    ''' <summary>
    ''' This rebuilds web permissions as one menu template (permisos_maq) plus a profile-to-branch
    ''' map (permisos_perfiles). Each statement runs on its own, with no transaction, and MySQL
    ''' commits DDL implicitly. If a step fails, the earlier steps stay applied and the rest are
    ''' skipped.
    ''' </summary>
    Private Sub PERMISOS_MAQ_PLATAFORMA_WEB()
        ' One command object serves every statement in the method. Only CommandText changes
        ' between calls, so the statements run strictly in the written order on the shared
        ' connection.
        Dim Comando As New OdbcCommand

        Try
            ' ExecuteNonQuery needs this shared connection to be open. If it is closed, the first
            ' call throws, the Catch reports it, and no statement in the method runs.
            Comando.Connection = class_ConexionODBC.CONN
            '******************************************************************************************************************************
            Comando.CommandText = "CREATE TABLE  permisos_maq (  id int(10) unsigned NOT NULL AUTO_INCREMENT,  orden tinyint(3) unsigned NOT NULL DEFAULT '0',  rama_id double NOT NULL,  rama varchar(45) NOT NULL DEFAULT '',  subrama varchar(45) NOT NULL DEFAULT '',  icono varchar(45) NOT NULL,  link varchar(60) NOT NULL,  PRIMARY KEY (id)) ENGINE=InnoDB AUTO_INCREMENT=1 DEFAULT CHARSET=latin1 COMMENT='Perfiles Permisos a Modulos';"
            ' There is no IF NOT EXISTS, so if permisos_maq already exists this first statement
            ' fails and none of the copy, drop or grant steps below run. rama_id is a double here,
            ' as in perfiles_permisos, so copied values such as 20 or 184 keep their value.
            Comando.ExecuteNonQuery()

            ' This copy must run before the DROP below, because it is the only place profile 1's
            ' rows reach permisos_maq. permisos_maq has no perfil_id, so profile 1's menu becomes
            ' the single template. It needs perfiles_permisos from PERMISOS_PLATAFORMA_WEB to
            ' exist already; otherwise the statement fails and nothing after it runs.
            Comando.CommandText = "INSERT INTO permisos_maq (orden,rama_id,rama,subrama, icono,link) SELECT orden,rama_id,rama,subrama, icono,link FROM perfiles_permisos where perfil_id=1;"
            Comando.ExecuteNonQuery()

            ' The composite key allows each branch to be assigned to a profile only once. A
            ' repeated (rama_id, perfil_id) pair is rejected. rama_id values copied from the
            ' double columns of permisos_maq and perfiles_permisos are stored here as integers.
            Comando.CommandText = "CREATE TABLE  permisos_perfiles (  rama_id int(11) NOT NULL,  perfil_id int(11) NOT NULL,  PRIMARY KEY (rama_id,perfil_id)) ENGINE=InnoDB DEFAULT CHARSET=latin1 COMMENT='Maqueta Permisos perfiles';"
            Comando.ExecuteNonQuery()

            '...actualizo tabla de perfiles sacando del perfil 1 la visisbilidad (asignando todas las ramas que tenga el perfil 1)
            Comando.CommandText = "insert into permisos_perfiles (rama_id, perfil_id) SELECT rama_id, 1 FROM permisos_maq;"
            ' Header rows with an empty subrama are copied too, so with the seeded data profile 1
            ' is mapped to all 24 of its branches, headers included. This runs before the Clientes
            ' row with rama_id 86 is added further down, so this method maps that branch to no
            ' profile.
            Comando.ExecuteNonQuery()

            ' Every other profile (2, 3 and any other) keeps the branches it had.
            Comando.CommandText = "INSERT INTO permisos_perfiles (rama_id, perfil_id) SELECT DISTINCT rama_id, perfil_id FROM perfiles_permisos WHERE perfil_id<>1;"
            ' DISTINCT collapses repeated rama_id and perfil_id pairs in perfiles_permisos. For
            ' example, two profile 2 rows with rama_id 81 give one row instead of a primary key
            ' violation. Profile 1 is left out because the statement above already added it from
            ' permisos_maq.
            Comando.ExecuteNonQuery()

            ' Dropping before the copies above would lose the menu rows.
            Comando.CommandText = "DROP TABLE IF EXISTS perfiles_permisos;"
            Comando.ExecuteNonQuery()

            ' orden 85 places this entry between Clientes (orden 80) and Cuentas Ctes Saldos
            ' (orden 90) when the menu is sorted by orden.
            Comando.CommandText = "INSERT INTO permisos_maq (orden,rama_id,rama,subrama, icono,link) VALUES (85,86,'Clientes','Gestion Clientes','','clientes_erp.php');"
            ' rama_id 86 follows the Clientes numbering of 80 to 85 in the seeded menu. It has an
            ' empty icono and a non-empty subrama, so it has the shape of a leaf row under the
            ' Clientes header.
            Comando.ExecuteNonQuery()


            '...para el usuario autorizado asigno las ramas disponibles 
            ' User 1's branches from PERMISOS_PLATAFORMA_WEB are replaced by the full set below.
            Comando.CommandText = "DELETE FROM usuarios_permisos WHERE usu_id=1;"
            Comando.ExecuteNonQuery()
            ' The inner join keeps only the permisos_maq rows whose rama_id is mapped to profile 1
            ' in permisos_perfiles. Branch 86 was added after that mapping was built, so it has no
            ' match and is not granted here. If permisos_maq held one rama_id twice, the join
            ' would return it twice and the unique (usu_id, rama_id) key would reject the insert.
            Comando.CommandText = "INSERT INTO  usuarios_permisos (usu_id,rama_id) SELECT 1 , pp.rama_id FROM permisos_maq m INNER JOIN permisos_perfiles pp ON pp.rama_id=m.rama_id and pp.perfil_id=1;"
            Comando.ExecuteNonQuery()

            ' Existing users get conf_vista_web 'Lista'.
            Comando.CommandText = "ALTER TABLE usuarios ADD COLUMN conf_vista_web VARCHAR(20) NOT NULL DEFAULT 'Lista';"
            ' This is the last statement, so the column is added only when every earlier statement
            ' in the method succeeded.
            Comando.ExecuteNonQuery()



        Catch ex As Exception
            ' The exception is only shown, not rethrown, so the caller cannot tell this step
            ' stopped partway.
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try


    End Sub

    ''' <summary>
    ''' Creates the client follow-up table and then its attachment table. The second statement does
    ''' not refer to the first table, but a failure in the first CREATE still stops the second from
    ''' running.
    ''' </summary>
    Private Sub CREO_TABLA_CLIENTES_GESTION()
        Dim Comando As New OdbcCommand

        Try
            Comando.Connection = class_ConexionODBC.CONN
            '******************************************************************************************************************************
            Comando.CommandText = "CREATE TABLE clientes_gestion ( gestion_id INTEGER UNSIGNED NOT NULL AUTO_INCREMENT," & _
                                "  clie_id INTEGER UNSIGNED NOT NULL," & _
                                "  fecha DATETIME NOT NULL," & _
                                "  fecha_act TIMESTAMP NOT NULL," & _
                                "  operador VARCHAR(45) NOT NULL," & _
                                "  titulo VARCHAR(145) NOT NULL, " & _
                                "  descripcion VARCHAR(4500) DEFAULT ''," & _
                                "  resolucion VARCHAR(4500) DEFAULT '', " & _
                                "  importe DOUBLE NOT NULL DEFAULT 0, " & _
                                "  estado VARCHAR(45) NOT NULL DEFAULT 'Pendiente', " & _
                                "  PRIMARY KEY (gestion_id) )" & _
                                ";"
            ' clientes_gestion names no engine or charset, so it takes the server defaults, unlike
            ' clientes_gestion_adj below, which fixes InnoDB and latin1. An insert that leaves out
            ' estado gets 'Pendiente', and one that leaves out importe gets 0.
            Comando.ExecuteNonQuery()

            ' ON UPDATE CURRENT_TIMESTAMP means any change to a row, such as editing adj_obs,
            ' moves adj_fecalta to the time of that change.
            Comando.CommandText = "CREATE TABLE  clientes_gestion_adj ( arch_id int(10) unsigned NOT NULL AUTO_INCREMENT,  clie_id varchar(45) NOT NULL,  adj_tipo varchar(200) NOT NULL,  adj_obs varchar(5000) DEFAULT NULL,  adj_fecalta timestamp NOT NULL DEFAULT CURRENT_TIMESTAMP ON UPDATE CURRENT_TIMESTAMP,  adjunto longblob,  archivo_orig varchar(500) NOT NULL DEFAULT '',  tam varchar(45) NOT NULL,  tipo varchar(45) NOT NULL,  PRIMARY KEY (arch_id)) ENGINE=InnoDB DEFAULT CHARSET=latin1;"
            ' adj_obs and adjunto may be NULL. tam and tipo are NOT NULL with no default, so every
            ' insert must supply them.
            Comando.ExecuteNonQuery()

        Catch ex As Exception
            ' If the clientes_gestion CREATE fails, the attachment table is not attempted. The
            ' message box is the only trace, and the method then returns normally.
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try

    End Sub

    ''' <summary>
    ''' Adds one column to productos. Rows that already exist get 'MANUAL' through the default.
    ''' </summary>
    Private Sub CAMPOS_PRODUCTOS_GESTION_COSTOS_SUBPRODUCTOS()
        Dim Comando As New OdbcCommand

        Try
            Comando.Connection = class_ConexionODBC.CONN
            '******************************************************************************************************************************
            Comando.CommandText = "ALTER TABLE productos ADD COLUMN gestion_cos_subprod VARCHAR(20) NOT NULL DEFAULT 'MANUAL';"
            Comando.ExecuteNonQuery()


        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try

    End Sub

    ''' <summary>
    ''' Both columns are added in one ALTER statement, so a single ExecuteNonQuery applies both.
    ''' servicios must already exist, so AGREG_TABLA_SERVICIOS has to run first; otherwise this
    ''' fails with an unknown-table error that is only shown.
    ''' </summary>
    Private Sub CAMPOS_SERVICIOS_CODIGO_PATRON()
        Dim Comando As New OdbcCommand

        Try
            Comando.Connection = class_ConexionODBC.CONN
            '******************************************************************************************************************************
            Comando.CommandText = "ALTER TABLE servicios ADD COLUMN codigo_patron VARCHAR(245) NOT NULL DEFAULT ''," & _
                                "  ADD COLUMN otros  VARCHAR(245) NOT NULL DEFAULT '' ;"
            Comando.ExecuteNonQuery()


        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try

    End Sub

    ''' <summary>
    ''' Both flags are nullable TINYINT(1) with default 1. Existing conf_seguridad rows get 1 in
    ''' each, while an insert that passes NULL explicitly stores NULL.
    ''' </summary>
    Private Sub Agrego_Campos_Seguridad_VISTA_STOCK()
        Dim Comando As New OdbcCommand

        Try
            Comando.Connection = class_ConexionODBC.CONN
            '******************************************************************************************************************************
            Comando.CommandText = "ALTER TABLE conf_seguridad ADD COLUMN seg_vis_stock_ven TINYINT(1) UNSIGNED DEFAULT 1, ADD COLUMN seg_vis_stock_enc TINYINT(1) UNSIGNED DEFAULT 1"
            Comando.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

    ''' <summary>
    ''' Existing conf_ventas rows get init_venta_forma 'Mensaje', which fits within the 20
    ''' characters allowed.
    ''' </summary>
    Private Sub Agrego_Campos_CONFIGURACIONES_VENTA_INICIALIZO_VENTA()
        Dim Comando As New OdbcCommand

        Try
            Comando.Connection = class_ConexionODBC.CONN
            '******************************************************************************************************************************
            Comando.CommandText = "ALTER TABLE conf_ventas ADD COLUMN init_venta_forma varchar(20) NOT NULL DEFAULT 'Mensaje' ;"
            Comando.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

    ''' <summary>
    ''' The three forma_pago columns are NOT NULL with no default. MySQL fills existing factura_web
    ''' rows with an empty string, and under strict SQL mode a later insert that leaves them out is
    ''' rejected.
    ''' </summary>
    Private Sub Agrego_Campos_FACTURA_WEB_FPAGO()
        Dim Comando As New OdbcCommand

        Try
            Comando.Connection = class_ConexionODBC.CONN
            '******************************************************************************************************************************
            Comando.CommandText = "ALTER TABLE factura_web ADD COLUMN forma_pago VARCHAR(65) NOT NULL , " & _
            " ADD COLUMN forma_pago_det VARCHAR(65) NOT NULL , " & _
            " ADD COLUMN forma_pago_comb VARCHAR(65) NOT NULL ," & _
            " ADD COLUMN importe1 DOUBLE NOT NULL DEFAULT 0 , " & _
            " ADD COLUMN importe2 VARCHAR(45) NOT NULL DEFAULT 0 ;"
            Comando.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

    ''' <summary>
    ''' Creates the technical service table, adds two audit columns to it, then creates the history
    ''' and technician tables. Every statement creates or alters only tables made in this method,
    ''' but a second run fails at the first CREATE and skips the rest.
    ''' </summary>
    Private Sub AGREG_TABLA_SERVICIOS()
        Dim Comando As New OdbcCommand

        Try
            Comando.Connection = class_ConexionODBC.CONN
            '******************************************************************************************************************************
            Comando.CommandText = "CREATE TABLE servicios (serv_id INTEGER UNSIGNED NOT NULL AUTO_INCREMENT," & _
                            "clie_razsoc VARCHAR(145) NOT NULL," & _
                            "clie_dni VARCHAR(45) NOT NULL," & _
                            "clie_tel VARCHAR(45) NOT NULL," & _
                            "clie_mail VARCHAR(45) NOT NULL," & _
                            "serv_fing DATETIME NOT NULL," & _
                            "serv_equipo VARCHAR(145) NOT NULL, " & _
                            "serv_sn VARCHAR(45) NOT NULL," & _
                            "serv_falla VARCHAR(2000) NOT NULL," & _
                            "serv_garantia VARCHAR(2) NOT NULL DEFAULT 'NO'," & _
                            "serv_humedad VARCHAR(2) NOT NULL DEFAULT 'NO'," & _
                            "serv_tecnico VARCHAR(45) NOT NULL, " & _
                            "serv_estado VARCHAR(45) NOT NULL DEFAULT 'INGRESO'," & _
                            "serv_reparacion VARCHAR(1000) NOT NULL," & _
                            "serv_importe DOUBLE NOT NULL DEFAULT 0," & _
                            "serv_fretiro DATETIME DEFAULT NULL," & _
                            "ent_id int(10) unsigned NOT NULL DEFAULT '1'," & _
                            "PRIMARY KEY (serv_id))" & _
                            "ENGINE = InnoDB COMMENT = 'Servicios tecnicos';"
            ' servicios states no charset, so it takes the database default, unlike servicios_hist
            ' and tecnicos below. ent_id defaults to 1, so a row inserted without it gets entity
            ' 1. serv_fretiro is the only DATETIME column here that may be NULL.
            Comando.ExecuteNonQuery()

            ' This must follow the CREATE, because AFTER refers to serv_fretiro. NOT NULL without
            ' a default is accepted because the table was just created and is empty.
            Comando.CommandText = "ALTER TABLE servicios ADD COLUMN user_alta VARCHAR(45) NOT NULL AFTER serv_fretiro, " & _
            " ADD COLUMN fecha_alta DATETIME NOT NULL AFTER user_alta;"
            Comando.ExecuteNonQuery()

            ' As with other ON UPDATE timestamps, editing a history row moves its fecha, so fecha
            ' reflects the last change rather than the original movement.
            Comando.CommandText = "CREATE TABLE  servicios_hist (id int(10) unsigned NOT NULL AUTO_INCREMENT, fecha timestamp NOT NULL DEFAULT CURRENT_TIMESTAMP ON UPDATE CURRENT_TIMESTAMP COMMENT 'Fecha de Movimiento', hist_id varchar(200) DEFAULT NULL, detalle varchar(1550) DEFAULT NULL COMMENT 'Detalle', " & _
             " usuario varchar(45) DEFAULT NULL, " & _
             " host varchar(145) DEFAULT NULL, vps_id int(10) unsigned NOT NULL DEFAULT '1', " & _
             " PRIMARY KEY (id), " & _
             " KEY idx_srv_id_serv (hist_id) ) ENGINE=InnoDB AUTO_INCREMENT=1 DEFAULT CHARSET=latin1 COMMENT='Historico de Servicios';"
            ' idx_srv_id_serv is a plain, non-unique key on hist_id. Many history rows can share
            ' one hist_id and be found through the index, and vps_id defaults to 1.
            Comando.ExecuteNonQuery()

            ' AUTO_INCREMENT=9 makes the first technician inserted get id 9.
            Comando.CommandText = "CREATE TABLE  tecnicos (  id int(10) unsigned NOT NULL AUTO_INCREMENT,  tecnico varchar(60) DEFAULT NULL,  activo varchar(2) DEFAULT 'SI',  ent_id int(10) unsigned NOT NULL DEFAULT '1',  PRIMARY KEY (id) ) ENGINE=InnoDB AUTO_INCREMENT=9 DEFAULT CHARSET=latin1;"
            ' activo defaults to 'SI' and ent_id to 1, so a technician inserted with only a name
            ' is active and belongs to entity 1.
            Comando.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub


    ''' <summary>
    ''' Existing liquidaciones rows get an empty metodo.
    ''' </summary>
    Private Sub Agrego_Campos_Liquidaciones_metodo()
        Dim Comando As New OdbcCommand

        Try
            Comando.Connection = class_ConexionODBC.CONN
            '******************************************************************************************************************************
            Comando.CommandText = "ALTER TABLE liquidaciones ADD COLUMN metodo varchar(50) NOT NULL DEFAULT '' ;"
            Comando.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub


    ''' <summary>
    ''' The stock-view flags default to 1, but these two default to 0, so existing conf_seguridad
    ''' rows start with 0 in both.
    ''' </summary>
    Private Sub Agrego_Campos_Seguridad_GESTION_VENTA_EDIT_DEL()
        Dim Comando As New OdbcCommand

        Try
            Comando.Connection = class_ConexionODBC.CONN
            '******************************************************************************************************************************
            Comando.CommandText = "ALTER TABLE conf_seguridad ADD COLUMN seg_gedit_ven TINYINT(1) UNSIGNED DEFAULT 0, ADD COLUMN seg_gedit_enc TINYINT(1) UNSIGNED DEFAULT 0;"
            Comando.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

    ''' <summary>
    ''' Adds abona_con to invoices, back-fills it from each invoice total, then adds the vuelto
    ''' switch to conf_sistema. The UPDATE depends on the first ALTER having succeeded, and the last
    ''' ALTER depends on the UPDATE not throwing.
    ''' </summary>
    Private Sub VUELTO_FACTURA()
        Dim Comando As New OdbcCommand

        Try
            Comando.Connection = class_ConexionODBC.CONN
            '******************************************************************************************************************************
            Comando.CommandText = "ALTER TABLE factura ADD COLUMN abona_con DOUBLE DEFAULT 0 COMMENT 'Abona con Importe';"
            Comando.ExecuteNonQuery()

            ' The ALTER above fills existing invoices with the default 0. This sets each one to
            ' its own total instead, so an old invoice with fact_total 1500 gets abona_con 1500.
            ' It must follow the ALTER, because the column does not exist before it.
            Comando.CommandText = "UPDATE factura SET abona_con = fact_total;"
            ' There is no WHERE clause, so every factura row is rewritten. A row whose fact_total
            ' is NULL gets NULL, which the nullable abona_con accepts.
            Comando.ExecuteNonQuery()

            ' Existing conf_sistema rows get vuelto 0.
            Comando.CommandText = "ALTER TABLE conf_sistema ADD COLUMN vuelto  TINYINT(1) NOT NULL DEFAULT 0 ;"
            Comando.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub


    ''' <summary>
    ''' Existing products get an empty prod_estado.
    ''' </summary>
    Private Sub PRODUCTOS_ESTADO()
        Dim Comando As New OdbcCommand

        Try
            Comando.Connection = class_ConexionODBC.CONN
            '******************************************************************************************************************************
            Comando.CommandText = "ALTER TABLE productos ADD COLUMN prod_estado varchar(50) NOT NULL DEFAULT '' ; "
            Comando.ExecuteNonQuery()


        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

    ''' <summary>
    ''' The three statements touch usuarios, perfiles and factura_web in turn and stop at the first
    ''' failure.
    ''' </summary>
    Private Sub CLIENTES_USUARIOS()
        Dim Comando As New OdbcCommand

        Try
            Comando.Connection = class_ConexionODBC.CONN
            '******************************************************************************************************************************
            Comando.CommandText = "ALTER TABLE usuarios ADD COLUMN clie_id DOUBLE  NOT NULL DEFAULT '0' ;"
            ' The default is written as the string '0'. MySQL converts it to the number 0 for this
            ' DOUBLE column, so every existing user gets clie_id 0.
            Comando.ExecuteNonQuery()

            ' Profile 6 is inserted with a fixed id. If this fails, the factura_web ALTER after it
            ' does not run, while usuarios.clie_id stays added.
            Comando.CommandText = "INSERT INTO perfiles (id,descrip) VALUES (6,'Clientes') "
            Comando.ExecuteNonQuery()

            ' observacion is a nullable LONGBLOB, so existing factura_web rows get NULL.
            Comando.CommandText = "ALTER TABLE factura_web ADD COLUMN observacion LONGBLOB DEFAULT NULL ; "
            Comando.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

    ''' <summary>
    ''' Adds a per-client account limit and a system switch for it, then changes the alert and block
    ''' amounts in conf_seguridad to DOUBLE. The three statements run in order, and a failure leaves
    ''' the earlier ones applied.
    ''' </summary>
    Private Sub CLIENTES_IMPORTE_MAX_CTA_CTE()
        Dim Comando As New OdbcCommand

        Try
            Comando.Connection = class_ConexionODBC.CONN
            '******************************************************************************************************************************
            Comando.CommandText = "ALTER TABLE clientes ADD COLUMN importe_max_cta DOUBLE DEFAULT 0 COMMENT 'Importe limite para cuenta corriente del cliente';"
            ' importe_max_cta is nullable with default 0, so existing clients get 0.
            Comando.ExecuteNonQuery()

            ' limite_cta_clientes is NOT NULL with default 0, so existing conf_sistema rows start
            ' with 0.
            Comando.CommandText = "ALTER TABLE conf_sistema ADD COLUMN limite_cta_clientes  TINYINT(1) NOT NULL DEFAULT 0 ;"
            Comando.ExecuteNonQuery()

            ' MODIFY replaces the whole column definition, so any NOT NULL, comment or other
            ' attribute these columns had is dropped unless it is restated here. Stored values are
            ' converted to DOUBLE, which allows fractional amounts.
            Comando.CommandText = "ALTER TABLE conf_seguridad MODIFY COLUMN seg_aler_ctacte DOUBLE DEFAULT 0, MODIFY COLUMN seg_bloq_ctacte DOUBLE DEFAULT 0;"
            Comando.ExecuteNonQuery()


        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

    ''' <summary>
    ''' Creates the per-profile menu table and the per-user grant table, seeds the menu for profiles
    ''' 1, 2 and 3, and grants user 1 every branch of profile 1. PERMISOS_MAQ_PLATAFORMA_WEB reads
    ''' perfiles_permisos and then drops it, so this method has to run before that one.
    ''' </summary>
    Private Sub PERMISOS_PLATAFORMA_WEB()
        Dim Comando As New OdbcCommand

        Try
            Comando.Connection = class_ConexionODBC.CONN
            '******************************************************************************************************************************
            Comando.CommandText = "CREATE TABLE perfiles_permisos (  id int(10) unsigned NOT NULL AUTO_INCREMENT,  orden tinyint(3) unsigned NOT NULL DEFAULT '0',  perfil_id int(10) NOT NULL,  rama_id double NOT NULL,  rama varchar(45) NOT NULL DEFAULT '',  subrama varchar(45) NOT NULL DEFAULT '',  icono varchar(45) NOT NULL,  link varchar(60) NOT NULL,  PRIMARY KEY (id) ) ENGINE=InnoDB AUTO_INCREMENT=1 DEFAULT CHARSET=latin1 COMMENT='Perfiles Permisos a Modulos';"
            ' Only id is a key, so the same perfil_id and rama_id pair can be stored twice. The
            ' copy for profiles other than 1 in PERMISOS_MAQ_PLATAFORMA_WEB collapses such pairs
            ' with DISTINCT.
            Comando.ExecuteNonQuery()

            ' usu_id and rama_id are TINYINT UNSIGNED, which holds 0 to 255. The branch ids seeded
            ' below run from 20 to 184.
            Comando.CommandText = "CREATE TABLE usuarios_permisos (  id int(10) unsigned NOT NULL AUTO_INCREMENT,  usu_id tinyint(3) unsigned NOT NULL,  rama_id tinyint(3) unsigned NOT NULL,  PRIMARY KEY (id),  UNIQUE KEY Index_unique (usu_id,rama_id) USING BTREE) ENGINE=InnoDB AUTO_INCREMENT=1 DEFAULT CHARSET=latin1 COMMENT='Permisos de usuarios con perfiles';"
            Comando.ExecuteNonQuery()

            ' ids are given explicitly and leave gaps (17, 18, 27, 33, 34 and others). Rows with
            ' an empty subrama and link are group headers that carry the icon; rows with a subrama
            ' carry the page link. orden sets menu position within each profile. Profile 2 has no
            ' Proveedores, Gestion de Usuarios or Sucesos. Profile 3 only has Pedidos and
            ' Configuracion.
            Comando.CommandText = "INSERT INTO perfiles_permisos (id,orden,perfil_id,rama_id,rama,subrama,icono,link) VALUES " & _
                                    "   (1,0,1,20,'Productos','','fas fa-address-card',''), " & _
                                    "   (2,10,1,21,'Productos','Buscar Productos','','productos.php'), " & _
                                    "   (3,20,1,22,'Productos','Rubros / Subrubros','','rubros.php'), " & _
                                    "   (4,30,1,23,'Productos','Marcas','','marcas.php'), " & _
                                    "   (5,40,1,24,'Productos','Listado de Precios','','listaprecios.php'), " & _
                                    "   (6,50,1,40,'Proveedores','','fas fa-money',''), " & _
                                    "   (7,60,1,41,'Proveedores','Alta de Proveedores','','proveedores.php'), " & _
                                    "   (8,70,1,80,'Clientes','','fas fa-users',''), " & _
                                    "   (9,80,1,81,'Clientes','Clientes','','clientes.php'), " & _
                                    "   (10,90,1,82,'Clientes','Cuentas Ctes Saldos','','cuentascorrientes.php'), " & _
                                    "   (11,100,1,83,'Clientes','Cuentas Ctes Movim','','cuentascorrientes_movim.php'), " & _
                                    "   (12,110,1,84,'Clientes','Cobranzas Cta Cte','','cuentascorrientes_payment.php'), " & _
                                    "  (13,120,1,85,'Clientes','Listado de Cobranzas Cta','','cuentascorrientes_payment_list.php '), " & _
                                    "   (14,130,1,60,'Pedidos (X)','','fas fa-box-tissue',''), " & _
                                    "   (15,140,1,61,'Pedidos (X)','Alta de Pedido (X)','','alta.php'), " & _
                                    "   (16,150,1,62,'Pedidos (X)','Alta de Presupuesto','','presupuesto.php'), " & _
                                    "   (19,180,1,65,'Pedidos (X)','Listado de Ventas','','ventas.php'), " & _
                                    "   (20,190,1,100,'Caja','','fas fa-bank',''), " & _
                                    "  (21,200,1,101,'Caja','Listado de Caja','','list_caja.php'), " & _
                                    "    (22,210,1,180,'Configuracion','','fas fa-cube',''), " & _
                                    "   (23,220,1,181,'Configuracion','Cambio de Contraseña','','password.php'), " & _
                                    "  (24,230,1,182,'Configuracion','Gestion de Usuarios','','usuarios.php'),  " & _
                                    "    (25,240,1,183,'Configuracion','Gestion de Localidades','','localidades.php'), " & _
                                    "   (26,250,1,184,'Configuracion','Sucesos','','sucesos.php'), " & _
                                    "   (28,0,2,20,'Productos','','fas fa-address-card',''), " & _
                                    " (29,10,2,21,'Productos','Buscar Productos','','productos.php')," & _
                                    " (30,20,2,22,'Productos','Rubros / Subrubros','','rubros.php')," & _
                                    " (31,30,2,23,'Productos','Marcas','','marcas.php')," & _
                                    " (32,40,2,24,'Productos','Listado de Precios','','listaprecios.php')," & _
                                    " (35,70,2,80,'Clientes','','fas fa-users','')," & _
                                    " (36,80,2,81,'Clientes','Gestion de Clientes','','clientes.php')," & _
                                    " (37,90,2,82,'Clientes','Cuentas Ctes Saldos','','cuentascorrientes.php')," & _
                                    " (38,100,2,83,'Clientes','Cuentas Ctes Movim','','cuentascorrientes_movim.php')," & _
                                    " (39,110,2,84,'Clientes','Cobranzas Cta Cte','','cuentascorrientes_payment.php')," & _
                                    " (40,120,2,85,'Clientes','Listado de Cobranzas Cta','','cuentascorrientes_payment_list.php')," & _
                                    " (41,130,2,60,'Pedidos (X)','','fas fa-box-tissue','')," & _
                                    " (42,140,2,61,'Pedidos (X)','Alta de Pedido (X)','','alta.php')," & _
                                    " (43,150,2,62,'Pedidos (X)','Alta de Presupuesto','','presupuesto.php')," & _
                                    " (46,180,2,65,'Pedidos (X)','Listado de Ventas','','ventas.php')," & _
                                    " (47,190,2,100,'Caja','','fas fa-bank','')," & _
                                    " (48,200,2,101,'Caja','Listado de Caja','','list_caja.php')," & _
                                    " (49,210,2,180,'Configuracion','','fas fa-cube','')," & _
                                    " (50,220,2,181,'Configuracion','Cambio de Contraseña','','password.php')," & _
                                    " (52,240,2,183,'Configuracion','Gestion de Localidades','','localidades.php')," & _
                                    " (72,130,3,60,'Pedidos (X)','','fas fa-box-tissue','')," & _
                                    " (73,140,3,61,'Pedidos (X)','Alta de Pedido (X)','','alta.php')," & _
                                    " (74,150,3,62,'Pedidos (X)','Alta de Presupuesto','','presupuesto.php')," & _
                                    " (77,180,3,65,'Pedidos (X)','Listado de Ventas','','ventas.php')," & _
                                    " (80,210,3,180,'Configuracion','','fas fa-cube','')," & _
                                    " (81,220,3,181,'Configuracion','Cambio de Contraseña','','password.php')," & _
                                    " (83,240,3,183,'Configuracion','Gestion de Localidades','','localidades.php');"
            ' This single INSERT adds 51 rows: 24 for profile 1, 20 for profile 2 and 7 for
            ' profile 3. Because the ids are given explicitly up to 83, the next AUTO_INCREMENT id
            ' becomes 84.
            Comando.ExecuteNonQuery()

            ' This gives user 1 the 24 branches of profile 1: rows 1 to 16 and 19 to 26.
            Comando.CommandText = "INSERT INTO usuarios_permisos (usu_id, rama_id) SELECT 1, rama_id FROM perfiles_permisos WHERE perfil_id=1;"
            Comando.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub


    ''' <summary>
    ''' Adds rental support by changing conf_sistema, productos, clientes, talonario and factura, in
    ''' that order.
    ''' </summary>
    Private Sub AGREGO_CONF_SISTEMA_ALQUILERES()
        Dim Comando As New OdbcCommand

        Try
            Comando.Connection = class_ConexionODBC.CONN
            '******************************************************************************************************************************
            Comando.CommandText = "ALTER TABLE conf_sistema ADD COLUMN alquiler_productos  TINYINT(1) NOT NULL DEFAULT 0 ;"
            ' Each statement in this step adds to a different table. A failure leaves the earlier
            ' tables altered and the later ones untouched.
            Comando.ExecuteNonQuery()

            ' Existing products get prod_alquiler 0.
            Comando.CommandText = "ALTER TABLE productos ADD COLUMN prod_alquiler  TINYINT(1) NOT NULL DEFAULT 0 ;"
            Comando.ExecuteNonQuery()

            ' Existing clients get clie_tipo 'Sistema'.
            Comando.CommandText = "ALTER TABLE clientes ADD COLUMN clie_tipo  VARCHAR(20) NOT NULL DEFAULT 'Sistema' ;"
            Comando.ExecuteNonQuery()

            ' This adds one ALQUILER numbering row per existing entity, starting at 1. If
            ' entidades is empty, no row is added and no error is raised. Entities created later
            ' get nothing from this step.
            Comando.CommandText = "INSERT INTO talonario (tal_id, tal_numero, ent_id) " & _
                                    " SELECT 'ALQUILER',1, ent_id FROM entidades  "
            Comando.ExecuteNonQuery()

            ' Existing invoices get NULL in both new DATETIME columns and 0 in alq_garantia and
            ' alq_senia.
            Comando.CommandText = "ALTER TABLE factura ADD COLUMN fecha_retiro DATETIME DEFAULT NULL, " & _
                " ADD COLUMN fecha_devolucion DATETIME DEFAULT NULL , " & _
                " ADD COLUMN alq_garantia DOUBLE NOT NULL DEFAULT 0  , " & _
                " ADD COLUMN alq_senia DOUBLE NOT NULL DEFAULT 0  ;"
            Comando.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

    ''' <summary>
    ''' Existing config_tickets rows get imp_um 'NO'.
    ''' </summary>
    Private Sub AGREGO_CONFIG_TICKETS_UM()
        Dim Comando As New OdbcCommand

        Try
            Comando.Connection = class_ConexionODBC.CONN
            '******************************************************************************************************************************
            Comando.CommandText = "ALTER TABLE config_tickets ADD COLUMN imp_um  VARCHAR(2) NOT NULL DEFAULT 'NO' ;"
            Comando.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

    ''' <summary>
    ''' Existing vendors get ent_id 1, the same default that servicios and tecnicos use for ent_id.
    ''' </summary>
    Private Sub AGREGO_VENDEDORES_ENTIDAD()
        Dim Comando As New OdbcCommand

        Try
            Comando.Connection = class_ConexionODBC.CONN
            '******************************************************************************************************************************
            Comando.CommandText = "ALTER TABLE vendedores ADD COLUMN ent_id  INTEGER UNSIGNED NOT NULL DEFAULT 1 ;"
            Comando.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

End Module
