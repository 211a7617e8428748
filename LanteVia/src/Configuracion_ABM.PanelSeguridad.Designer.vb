Partial Class Configuracion_ABM
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Me.confFacEle.Controls.Add(Me.Label66)
        Me.confFacEle.Controls.Add(Me.cwsdl_fe)
        Me.confFacEle.Controls.Add(Me.Label65)
        Me.confFacEle.Controls.Add(Me.cwsdl_aut)
        Me.confFacEle.Controls.Add(Me.Label67)
        Me.confFacEle.Controls.Add(Me.Label70)
        Me.confFacEle.Location = New System.Drawing.Point(762, 373)
        Me.confFacEle.Name = "confFacEle"
        Me.confFacEle.Size = New System.Drawing.Size(635, 44)
        Me.confFacEle.TabIndex = 126
        Me.confFacEle.TabStop = False
        '
        'bDeleteAFIP_TA
        '
        Me.bDeleteAFIP_TA.Location = New System.Drawing.Point(473, 25)
        Me.bDeleteAFIP_TA.Name = "bDeleteAFIP_TA"
        Me.bDeleteAFIP_TA.Size = New System.Drawing.Size(135, 22)
        Me.bDeleteAFIP_TA.TabIndex = 159
        Me.bDeleteAFIP_TA.Text = "Eliminar Ticket AFIP"
        Me.bDeleteAFIP_TA.UseVisualStyleBackColor = True
        '
        'tptovta
        '
        Me.tptovta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tptovta.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tptovta.FormattingEnabled = True
        Me.tptovta.Items.AddRange(New Object() {"Productos", "Servicios", "Productos y Servicios"})
        Me.tptovta.Location = New System.Drawing.Point(151, 310)
        Me.tptovta.Name = "tptovta"
        Me.tptovta.Size = New System.Drawing.Size(98, 22)
        Me.tptovta.TabIndex = 158
        '
        'Label110
        '
        Me.Label110.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label110.Location = New System.Drawing.Point(11, 360)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(136, 16)
        Me.Label110.TabIndex = 157
        Me.Label110.Text = "Tipo Comprob:"
        Me.Label110.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cwsdl_tipo_comp
        '
        Me.cwsdl_tipo_comp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cwsdl_tipo_comp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cwsdl_tipo_comp.FormattingEnabled = True
        Me.cwsdl_tipo_comp.Items.AddRange(New Object() {"Productos", "Servicios", "Productos y Servicios"})
        Me.cwsdl_tipo_comp.Location = New System.Drawing.Point(151, 358)
        Me.cwsdl_tipo_comp.Name = "cwsdl_tipo_comp"
        Me.cwsdl_tipo_comp.Size = New System.Drawing.Size(397, 22)
        Me.cwsdl_tipo_comp.TabIndex = 156
        '
        'Label76
        '
        Me.Label76.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.Location = New System.Drawing.Point(149, 335)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(197, 12)
        Me.Label76.TabIndex = 155
        Me.Label76.Text = "El punto de venta debe contener 4 digitos Ej: 0001"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label73
        '
        Me.Label73.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.Location = New System.Drawing.Point(37, 311)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(108, 22)
        Me.Label73.TabIndex = 153
        Me.Label73.Text = "Punto de Venta:"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lcuit
        '
        Me.lcuit.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lcuit.Location = New System.Drawing.Point(11, 158)
        Me.lcuit.Name = "lcuit"
        Me.lcuit.Size = New System.Drawing.Size(136, 16)
        Me.lcuit.TabIndex = 136
        Me.lcuit.Text = "CUIT:"
        Me.lcuit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(501, 260)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(48, 22)
        Me.Button2.TabIndex = 135
        Me.Button2.Text = "Buscar"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label71
        '
        Me.Label71.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.Location = New System.Drawing.Point(15, 264)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(130, 16)
        Me.Label71.TabIndex = 134
        Me.Label71.Text = "Llave KEY"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'twsdl_pass
        '
        Me.twsdl_pass.Enabled = False
        Me.twsdl_pass.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.twsdl_pass.Location = New System.Drawing.Point(151, 260)
        Me.twsdl_pass.Name = "twsdl_pass"
        Me.twsdl_pass.Size = New System.Drawing.Size(344, 22)
        Me.twsdl_pass.TabIndex = 133
        '
        'bFileBus
        '
        Me.bFileBus.Location = New System.Drawing.Point(500, 231)
        Me.bFileBus.Name = "bFileBus"
        Me.bFileBus.Size = New System.Drawing.Size(48, 22)
        Me.bFileBus.TabIndex = 132
        Me.bFileBus.Text = "Buscar"
        Me.bFileBus.UseVisualStyleBackColor = True
        '
        'Label69
        '
        Me.Label69.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(15, 236)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(130, 16)
        Me.Label69.TabIndex = 131
        Me.Label69.Text = "Certificado CRT"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'twsdl_arch
        '
        Me.twsdl_arch.Enabled = False
        Me.twsdl_arch.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.twsdl_arch.Location = New System.Drawing.Point(151, 232)
        Me.twsdl_arch.Name = "twsdl_arch"
        Me.twsdl_arch.Size = New System.Drawing.Size(344, 22)
        Me.twsdl_arch.TabIndex = 130
        '
        'Label68
        '
        Me.Label68.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.Location = New System.Drawing.Point(17, 206)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(133, 16)
        Me.Label68.TabIndex = 129
        Me.Label68.Text = "Certificado Digital AFIP"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label66
        '
        Me.Label66.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(11, 128)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(136, 16)
        Me.Label66.TabIndex = 128
        Me.Label66.Text = "Fact. Electonica (WSFEv1)"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cwsdl_fe
        '
        Me.cwsdl_fe.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cwsdl_fe.FormattingEnabled = True
        Me.cwsdl_fe.Items.AddRange(New Object() {"https://wswhomo.afip.gov.ar/wsfev1/service.asmx?wsdl", "https://servicios1.afip.gov.ar/wsfev1/service.asmx?WSDL"})
        Me.cwsdl_fe.Location = New System.Drawing.Point(151, 126)
        Me.cwsdl_fe.Name = "cwsdl_fe"
        Me.cwsdl_fe.Size = New System.Drawing.Size(397, 22)
        Me.cwsdl_fe.TabIndex = 127
        '
        'Label65
        '
        Me.Label65.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(17, 100)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(130, 16)
        Me.Label65.TabIndex = 126
        Me.Label65.Text = "Autentificacion (WSAA)"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cwsdl_aut
        '
        Me.cwsdl_aut.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cwsdl_aut.FormattingEnabled = True
        Me.cwsdl_aut.Items.AddRange(New Object() {"https://wsaahomo.afip.gov.ar/ws/services/LoginCms?wsdl", "https://wsaa.afip.gov.ar/ws/services/LoginCms?wsdl"})
        Me.cwsdl_aut.Location = New System.Drawing.Point(151, 98)
        Me.cwsdl_aut.Name = "cwsdl_aut"
        Me.cwsdl_aut.Size = New System.Drawing.Size(397, 22)
        Me.cwsdl_aut.TabIndex = 125
        '
        'Label67
        '
        Me.Label67.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(23, 68)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(133, 16)
        Me.Label67.TabIndex = 124
        Me.Label67.Text = "Servicios Web AFIP"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.Location = New System.Drawing.Point(6, 26)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(278, 16)
        Me.Label70.TabIndex = 110
        Me.Label70.Text = "Configuracion de Factura Electronica AFIP"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'confVentas
        '
        Me.confVentas.Controls.Add(Me.Label143)
        Me.confVentas.Controls.Add(Me.Label142)
        Me.confVentas.Controls.Add(Me.cFormaInicializarVenta)
        Me.confVentas.Controls.Add(Me.cbusquedaStock)
        Me.confVentas.Controls.Add(Me.cUniticoProductosVenta)
        Me.confVentas.Controls.Add(Me.Label105)
        Me.confVentas.Controls.Add(Me.Label106)
        Me.confVentas.Controls.Add(Me.tven_lprec)
        Me.confVentas.Controls.Add(Me.tven_recargo)
        Me.confVentas.Controls.Add(Me.Label89)
        Me.confVentas.Controls.Add(Me.ccant_boton_def)
        Me.confVentas.Controls.Add(Me.tven_ctacte)
        Me.confVentas.Controls.Add(Me.Label63)
        Me.confVentas.Controls.Add(Me.ven_dias_cad)
        Me.confVentas.Controls.Add(Me.Label62)
        Me.confVentas.Controls.Add(Me.Label61)
        Me.confVentas.Controls.Add(Me.Label60)
        Me.confVentas.Controls.Add(Me.tven_dev)
        Me.confVentas.Controls.Add(Me.Label57)
        Me.confVentas.Controls.Add(Me.Label58)
        Me.confVentas.Controls.Add(Me.tven_est)
        Me.confVentas.Controls.Add(Me.tven_listas_act)
        Me.confVentas.Controls.Add(Me.tven_listas)
        Me.confVentas.Controls.Add(Me.tven_fac)
        Me.confVentas.Controls.Add(Me.tven_pre)
        Me.confVentas.Controls.Add(Me.tven_ped)
        Me.confVentas.Controls.Add(Me.Label29)
        Me.confVentas.Controls.Add(Me.Label30)
        Me.confVentas.Controls.Add(Me.tven_ent)
        Me.confVentas.Controls.Add(Me.Label28)
        Me.confVentas.Controls.Add(Me.Label27)
        Me.confVentas.Controls.Add(Me.tven_tip)
        Me.confVentas.Controls.Add(Me.Label26)
        Me.confVentas.Location = New System.Drawing.Point(760, 307)
        Me.confVentas.Name = "confVentas"
        Me.confVentas.Size = New System.Drawing.Size(698, 52)
        Me.confVentas.TabIndex = 124
        Me.confVentas.TabStop = False
        '
        'Label143
        '
        Me.Label143.AutoSize = True
        Me.Label143.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label143.Location = New System.Drawing.Point(335, 491)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(328, 12)
        Me.Label143.TabIndex = 152
        Me.Label143.Text = "Utiliza el boton Limpiar Venta desde la Pantalla de Ventas / Pedidos y Presup"
        Me.Label143.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label142
        '
        Me.Label142.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label142.Location = New System.Drawing.Point(8, 487)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(147, 21)
        Me.Label142.TabIndex = 151
        Me.Label142.Text = "Forma de Limpiar Venta"
        Me.Label142.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cFormaInicializarVenta
        '
        Me.cFormaInicializarVenta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cFormaInicializarVenta.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cFormaInicializarVenta.FormattingEnabled = True
        Me.cFormaInicializarVenta.Items.AddRange(New Object() {"Mensaje", "Contraseña Admin", "Contraseña User"})
        Me.cFormaInicializarVenta.Location = New System.Drawing.Point(158, 486)
        Me.cFormaInicializarVenta.Name = "cFormaInicializarVenta"
        Me.cFormaInicializarVenta.Size = New System.Drawing.Size(172, 23)
        Me.cFormaInicializarVenta.TabIndex = 150
        '
        'cbusquedaStock
        '
        Me.cbusquedaStock.AutoSize = True
        Me.cbusquedaStock.Location = New System.Drawing.Point(157, 461)
        Me.cbusquedaStock.Name = "cbusquedaStock"
        Me.cbusquedaStock.Size = New System.Drawing.Size(186, 17)
        Me.cbusquedaStock.TabIndex = 149
        Me.cbusquedaStock.Text = "Busqueda Defecto Stock Positivo"
        Me.cbusquedaStock.UseVisualStyleBackColor = True
        '
        'cUniticoProductosVenta
        '
        Me.cUniticoProductosVenta.AutoSize = True
        Me.cUniticoProductosVenta.Location = New System.Drawing.Point(158, 440)
        Me.cUniticoProductosVenta.Name = "cUniticoProductosVenta"
        Me.cUniticoProductosVenta.Size = New System.Drawing.Size(269, 17)
        Me.cUniticoProductosVenta.TabIndex = 148
        Me.cUniticoProductosVenta.Text = "Agrupar productos segun codigo en grilla de ventas"
        Me.cUniticoProductosVenta.UseVisualStyleBackColor = True
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label105.Location = New System.Drawing.Point(336, 284)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(60, 12)
        Me.Label105.TabIndex = 147
        Me.Label105.Text = "* por defecto"
        Me.Label105.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label106
        '
        Me.Label106.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.Location = New System.Drawing.Point(53, 282)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(98, 16)
        Me.Label106.TabIndex = 146
        Me.Label106.Text = "Lista de Precio"
        Me.Label106.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tven_lprec
        '
        Me.tven_lprec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tven_lprec.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tven_lprec.FormattingEnabled = True
        Me.tven_lprec.Items.AddRange(New Object() {"Lista 1", "Lista 2", "Lista 3", "Lista 4"})
        Me.tven_lprec.Location = New System.Drawing.Point(158, 278)
        Me.tven_lprec.Name = "tven_lprec"
        Me.tven_lprec.Size = New System.Drawing.Size(172, 23)
        Me.tven_lprec.TabIndex = 145
        '
        'tven_recargo
        '
        Me.tven_recargo.AutoSize = True
        Me.tven_recargo.Location = New System.Drawing.Point(158, 252)
        Me.tven_recargo.Name = "tven_recargo"
        Me.tven_recargo.Size = New System.Drawing.Size(294, 17)
        Me.tven_recargo.TabIndex = 144
        Me.tven_recargo.Text = "Aplica el recargo de la venta en precios de los productos"
        Me.tven_recargo.UseVisualStyleBackColor = True
        '
        'Label89
        '
        Me.Label89.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.Location = New System.Drawing.Point(22, 404)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(130, 30)
        Me.Label89.TabIndex = 143
        Me.Label89.Text = "Combinacion de Teclas para Cantidad"
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ccant_boton_def
        '
        Me.ccant_boton_def.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ccant_boton_def.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ccant_boton_def.FormattingEnabled = True
        Me.ccant_boton_def.Items.AddRange(New Object() {"Tecla + para sumar y / para restar", "No utilizar Teclas para suma/resta"})
        Me.ccant_boton_def.Location = New System.Drawing.Point(158, 406)
        Me.ccant_boton_def.Name = "ccant_boton_def"
        Me.ccant_boton_def.Size = New System.Drawing.Size(237, 23)
        Me.ccant_boton_def.TabIndex = 142
        '
        'tven_ctacte
        '
        Me.tven_ctacte.AutoSize = True
        Me.tven_ctacte.Location = New System.Drawing.Point(158, 229)
        Me.tven_ctacte.Name = "tven_ctacte"
        Me.tven_ctacte.Size = New System.Drawing.Size(266, 17)
        Me.tven_ctacte.TabIndex = 141
        Me.tven_ctacte.Text = "Utilizar Cta Cte en Ventas al Seleccionar un Cliente"
        Me.tven_ctacte.UseVisualStyleBackColor = True
        '
        'Label63
        '
        Me.Label63.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(205, 374)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(311, 43)
        Me.Label63.TabIndex = 140
        Me.Label63.Text = "Cantidad de dias habiles en caducar automatiacmente. Si se encuentra en 0 No se " & _
            "efectua la actualizacion automatica al abrir el sistema"
        '
        'ven_dias_cad
        '
        Me.ven_dias_cad.Location = New System.Drawing.Point(157, 372)
        Me.ven_dias_cad.Name = "ven_dias_cad"
        Me.ven_dias_cad.Size = New System.Drawing.Size(42, 20)
        Me.ven_dias_cad.TabIndex = 139
        '
        'Label62
        '
        Me.Label62.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(22, 375)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(129, 16)
        Me.Label62.TabIndex = 138
        Me.Label62.Text = "Dias Caduca:"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(336, 347)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(230, 12)
        Me.Label61.TabIndex = 137
        Me.Label61.Text = "Devuelve al Stock al cambiar al estado seleccionado "
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label60
        '
        Me.Label60.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(22, 341)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(129, 16)
        Me.Label60.TabIndex = 136
        Me.Label60.Text = "Devolucion Stock:"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tven_dev
        '
        Me.tven_dev.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tven_dev.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tven_dev.FormattingEnabled = True
        Me.tven_dev.Items.AddRange(New Object() {"Retira en Comercio", "Envio a Domicilio"})
        Me.tven_dev.Location = New System.Drawing.Point(158, 339)
        Me.tven_dev.Name = "tven_dev"
        Me.tven_dev.Size = New System.Drawing.Size(172, 23)
        Me.tven_dev.TabIndex = 135
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(336, 313)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(60, 12)
        Me.Label57.TabIndex = 134
        Me.Label57.Text = "* por defecto"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label58
        '
        Me.Label58.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(53, 309)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(98, 16)
        Me.Label58.TabIndex = 133
        Me.Label58.Text = "Estado:"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tven_est
        '
        Me.tven_est.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tven_est.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tven_est.FormattingEnabled = True
        Me.tven_est.Items.AddRange(New Object() {"Retira en Comercio", "Envio a Domicilio"})
        Me.tven_est.Location = New System.Drawing.Point(158, 307)
        Me.tven_est.Name = "tven_est"
        Me.tven_est.Size = New System.Drawing.Size(172, 23)
        Me.tven_est.TabIndex = 132
        '
        'tven_listas_act
        '
        Me.tven_listas_act.AutoSize = True
        Me.tven_listas_act.Location = New System.Drawing.Point(158, 206)
        Me.tven_listas_act.Name = "tven_listas_act"
        Me.tven_listas_act.Size = New System.Drawing.Size(281, 17)
        Me.tven_listas_act.TabIndex = 131
        Me.tven_listas_act.Text = "Actualizar Precios de Grilla al Cambiar Lista de Precios"
        Me.tven_listas_act.UseVisualStyleBackColor = True
        '
        'tven_listas
        '
        Me.tven_listas.AutoSize = True
        Me.tven_listas.Location = New System.Drawing.Point(158, 183)
        Me.tven_listas.Name = "tven_listas"
        Me.tven_listas.Size = New System.Drawing.Size(203, 17)
        Me.tven_listas.TabIndex = 130
        Me.tven_listas.Text = "Conservar Lista de Precios en Ventas"
        Me.tven_listas.UseVisualStyleBackColor = True
        '
        'tven_fac
        '
        Me.tven_fac.AutoSize = True
        Me.tven_fac.Location = New System.Drawing.Point(157, 130)
        Me.tven_fac.Name = "tven_fac"
        Me.tven_fac.Size = New System.Drawing.Size(171, 17)
        Me.tven_fac.TabIndex = 129
        Me.tven_fac.Text = "Imprimir Factura al cerrar venta"
        Me.tven_fac.UseVisualStyleBackColor = True
        '
        'tven_pre
        '
        Me.tven_pre.AutoSize = True
        Me.tven_pre.Location = New System.Drawing.Point(157, 107)
        Me.tven_pre.Name = "tven_pre"
        Me.tven_pre.Size = New System.Drawing.Size(194, 17)
        Me.tven_pre.TabIndex = 128
        Me.tven_pre.Text = "Imprimir Presupuesto al cerrar venta"
        Me.tven_pre.UseVisualStyleBackColor = True
        '
        'tven_ped
        '
        Me.tven_ped.AutoSize = True
        Me.tven_ped.Location = New System.Drawing.Point(157, 84)
        Me.tven_ped.Name = "tven_ped"
        Me.tven_ped.Size = New System.Drawing.Size(168, 17)
        Me.tven_ped.TabIndex = 127
        Me.tven_ped.Text = "Imprimir Pedido al cerrar venta"
        Me.tven_ped.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(335, 160)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(60, 12)
        Me.Label29.TabIndex = 126
        Me.Label29.Text = "* por defecto"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(53, 156)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(98, 16)
        Me.Label30.TabIndex = 125
        Me.Label30.Text = "Forma Entrega:"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tven_ent
        '
        Me.tven_ent.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tven_ent.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tven_ent.FormattingEnabled = True
        Me.tven_ent.Items.AddRange(New Object() {"Retira en Comercio", "Envio a Domicilio"})
        Me.tven_ent.Location = New System.Drawing.Point(157, 154)
        Me.tven_ent.Name = "tven_ent"
        Me.tven_ent.Size = New System.Drawing.Size(172, 23)
        Me.tven_ent.TabIndex = 124
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(335, 62)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(60, 12)
        Me.Label28.TabIndex = 123
        Me.Label28.Text = "* por defecto"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(59, 58)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(95, 16)
        Me.Label27.TabIndex = 122
        Me.Label27.Text = "Tipo de Venta: "
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tven_tip
        '
        Me.tven_tip.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tven_tip.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tven_tip.FormattingEnabled = True
        Me.tven_tip.Items.AddRange(New Object() {"PEDIDO (X)", "PRESUPUESTO", "FACTURA A", "FACTURA B"})
        Me.tven_tip.Location = New System.Drawing.Point(157, 56)
        Me.tven_tip.Name = "tven_tip"
        Me.tven_tip.Size = New System.Drawing.Size(172, 23)
        Me.tven_tip.TabIndex = 111
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(6, 26)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(163, 16)
        Me.Label26.TabIndex = 110
        Me.Label26.Text = "Configuracion de Ventas"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ConfSeg
        '
        Me.ConfSeg.Controls.Add(Me.CheckBox13)
        Me.ConfSeg.Controls.Add(Me.Label144)
        Me.ConfSeg.Controls.Add(Me.seg_vis_stock_ven)
        Me.ConfSeg.Controls.Add(Me.seg_vis_stock_enc)
        Me.ConfSeg.Controls.Add(Me.CheckBox11)
        Me.ConfSeg.Controls.Add(Me.seg_gedit_ven)
        Me.ConfSeg.Controls.Add(Me.Label141)
        Me.ConfSeg.Controls.Add(Me.seg_gedit_enc)
        Me.ConfSeg.Controls.Add(Me.Label136)
        Me.ConfSeg.Controls.Add(Me.Label135)
        Me.ConfSeg.Controls.Add(Me.tseg_bloq_ctacte_fa)
        Me.ConfSeg.Controls.Add(Me.CheckBox10)
        Me.ConfSeg.Controls.Add(Me.Label121)
        Me.ConfSeg.Controls.Add(Me.seg_etiqueta_ven)
        Me.ConfSeg.Controls.Add(Me.seg_etiqueta_enc)
        Me.ConfSeg.Controls.Add(Me.CheckBox8)
        Me.ConfSeg.Controls.Add(Me.Label119)
        Me.ConfSeg.Controls.Add(Me.seg_prodopen_ven)
        Me.ConfSeg.Controls.Add(Me.seg_prodopen_enc)
        Me.ConfSeg.Controls.Add(Me.CheckBox7)
        Me.ConfSeg.Controls.Add(Me.Label113)
        Me.ConfSeg.Controls.Add(Me.seg_compras_ven)
        Me.ConfSeg.Controls.Add(Me.seg_compras_enc)
        Me.ConfSeg.Controls.Add(Me.CheckBox5)
        Me.ConfSeg.Controls.Add(Me.Label112)
        Me.ConfSeg.Controls.Add(Me.seg_lisven_ven_det)
        Me.ConfSeg.Controls.Add(Me.seg_lisven_enc_det)
        Me.ConfSeg.Controls.Add(Me.CheckBox4)
        Me.ConfSeg.Controls.Add(Me.Label98)
        Me.ConfSeg.Controls.Add(Me.seg_listodo_ven)
        Me.ConfSeg.Controls.Add(Me.seg_listodo_enc)
        Me.ConfSeg.Controls.Add(Me.Label95)
        Me.ConfSeg.Controls.Add(Me.tseg_bloq_ctacte)
        Me.ConfSeg.Controls.Add(Me.Label94)
        Me.ConfSeg.Controls.Add(Me.tseg_aler_ctacte)
        Me.ConfSeg.Controls.Add(Me.CheckBox2)
        Me.ConfSeg.Controls.Add(Me.seg_busprod_ven)
        Me.ConfSeg.Controls.Add(Me.Label83)
        Me.ConfSeg.Controls.Add(Me.seg_busprod_enc)
        Me.ConfSeg.Controls.Add(Me.CheckBox6)
        Me.ConfSeg.Controls.Add(Me.seg_lisven_ven)
        Me.ConfSeg.Controls.Add(Me.Label84)
        Me.ConfSeg.Controls.Add(Me.seg_lisven_enc)
        Me.ConfSeg.Controls.Add(Me.CheckBox9)
        Me.ConfSeg.Controls.Add(Me.seg_clialt_ven)
        Me.ConfSeg.Controls.Add(Me.Label85)
        Me.ConfSeg.Controls.Add(Me.seg_clialt_enc)
        Me.ConfSeg.Controls.Add(Me.CheckBox12)
        Me.ConfSeg.Controls.Add(Me.seg_gest_ven)
        Me.ConfSeg.Controls.Add(Me.Label86)
        Me.ConfSeg.Controls.Add(Me.seg_gest_enc)
        Me.ConfSeg.Controls.Add(Me.seg_det_adm)
        Me.ConfSeg.Controls.Add(Me.seg_det_ven)
        Me.ConfSeg.Controls.Add(Me.Label52)
        Me.ConfSeg.Controls.Add(Me.seg_det_enc)
        Me.ConfSeg.Controls.Add(Me.CheckBox3)
        Me.ConfSeg.Controls.Add(Me.seg_imp_ven)
        Me.ConfSeg.Controls.Add(Me.Label42)
        Me.ConfSeg.Controls.Add(Me.seg_imp_enc)
        Me.ConfSeg.Controls.Add(Me.seg_mas_adm)
        Me.ConfSeg.Controls.Add(Me.seg_mas_ven)
        Me.ConfSeg.Controls.Add(Me.Label24)
        Me.ConfSeg.Controls.Add(Me.seg_mas_enc)
        Me.ConfSeg.Controls.Add(Me.Label23)
        Me.ConfSeg.Controls.Add(Me.CheckBox1)
        Me.ConfSeg.Controls.Add(Me.seg_gen_ven)
        Me.ConfSeg.Controls.Add(Me.Label22)
        Me.ConfSeg.Controls.Add(Me.Label21)
        Me.ConfSeg.Controls.Add(Me.Label20)
        Me.ConfSeg.Controls.Add(Me.seg_gen_enc)
        Me.ConfSeg.Controls.Add(Me.Label7)
        Me.ConfSeg.Location = New System.Drawing.Point(760, 202)
        Me.ConfSeg.Name = "ConfSeg"
        Me.ConfSeg.Size = New System.Drawing.Size(606, 44)
        Me.ConfSeg.TabIndex = 123
        Me.ConfSeg.TabStop = False
        '
        'CheckBox13
        '
        Me.CheckBox13.AutoSize = True
        Me.CheckBox13.Checked = True
        Me.CheckBox13.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox13.Enabled = False
        Me.CheckBox13.Location = New System.Drawing.Point(450, 363)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox13.TabIndex = 182
        Me.CheckBox13.UseVisualStyleBackColor = True
        '
        'Label144
        '
        Me.Label144.Location = New System.Drawing.Point(6, 363)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(242, 21)
        Me.Label144.TabIndex = 181
        Me.Label144.Text = "Visualiza Stock en busqueda de productos"
        '
        'seg_vis_stock_ven
        '
        Me.seg_vis_stock_ven.AutoSize = True
        Me.seg_vis_stock_ven.Location = New System.Drawing.Point(314, 363)
        Me.seg_vis_stock_ven.Name = "seg_vis_stock_ven"
        Me.seg_vis_stock_ven.Size = New System.Drawing.Size(15, 14)
        Me.seg_vis_stock_ven.TabIndex = 180
        Me.seg_vis_stock_ven.UseVisualStyleBackColor = True
        '
        'seg_vis_stock_enc
        '
        Me.seg_vis_stock_enc.AutoSize = True
        Me.seg_vis_stock_enc.Location = New System.Drawing.Point(381, 363)
        Me.seg_vis_stock_enc.Name = "seg_vis_stock_enc"
        Me.seg_vis_stock_enc.Size = New System.Drawing.Size(15, 14)
        Me.seg_vis_stock_enc.TabIndex = 179
        Me.seg_vis_stock_enc.UseVisualStyleBackColor = True
        '
        'CheckBox11
        '
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.Checked = True
        Me.CheckBox11.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox11.Enabled = False
        Me.CheckBox11.Location = New System.Drawing.Point(450, 164)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox11.TabIndex = 178
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'seg_gedit_ven
        '
        Me.seg_gedit_ven.AutoSize = True
        Me.seg_gedit_ven.Location = New System.Drawing.Point(314, 164)
        Me.seg_gedit_ven.Name = "seg_gedit_ven"
        Me.seg_gedit_ven.Size = New System.Drawing.Size(15, 14)
        Me.seg_gedit_ven.TabIndex = 177
        Me.seg_gedit_ven.UseVisualStyleBackColor = True
        '
        'Label141
        '
        Me.Label141.Location = New System.Drawing.Point(6, 164)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(298, 21)
        Me.Label141.TabIndex = 176
        Me.Label141.Text = "Acceso a Gestion de Ventas sin permiso de Eliminar ni Editar"
        '
        'seg_gedit_enc
        '
        Me.seg_gedit_enc.AutoSize = True
        Me.seg_gedit_enc.Location = New System.Drawing.Point(381, 164)
        Me.seg_gedit_enc.Name = "seg_gedit_enc"
        Me.seg_gedit_enc.Size = New System.Drawing.Size(15, 14)
        Me.seg_gedit_enc.TabIndex = 175
        Me.seg_gedit_enc.UseVisualStyleBackColor = True
        '
        'Label136
        '
        Me.Label136.AutoSize = True
        Me.Label136.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label136.Location = New System.Drawing.Point(6, 398)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(203, 16)
        Me.Label136.TabIndex = 174
        Me.Label136.Text = "Cuentas Corrientes de Clientes"
        Me.Label136.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label135
        '
        Me.Label135.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label135.Location = New System.Drawing.Point(6, 483)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(350, 38)
        Me.Label135.TabIndex = 172
        Me.Label135.Text = "Bloquear Cta Cte de Cliente si no recibe ningun pago luego de Cantidad de Dias a " & _
            "partir de la factura impaga mas antigua"
        '
        'tseg_bloq_ctacte_fa
        '
        Me.tseg_bloq_ctacte_fa.Location = New System.Drawing.Point(381, 482)
        Me.tseg_bloq_ctacte_fa.Name = "tseg_bloq_ctacte_fa"
        Me.tseg_bloq_ctacte_fa.Size = New System.Drawing.Size(59, 20)
        Me.tseg_bloq_ctacte_fa.TabIndex = 173
        '
        'CheckBox10
        '
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.Checked = True
        Me.CheckBox10.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox10.Enabled = False
        Me.CheckBox10.Location = New System.Drawing.Point(450, 341)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox10.TabIndex = 171
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'Label121
        '
        Me.Label121.Location = New System.Drawing.Point(6, 341)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(242, 21)
        Me.Label121.TabIndex = 170
        Me.Label121.Text = "Generacion e Impresion de Etiquetas"
        '
        'seg_etiqueta_ven
        '
        Me.seg_etiqueta_ven.AutoSize = True
        Me.seg_etiqueta_ven.Location = New System.Drawing.Point(314, 341)
        Me.seg_etiqueta_ven.Name = "seg_etiqueta_ven"
        Me.seg_etiqueta_ven.Size = New System.Drawing.Size(15, 14)
        Me.seg_etiqueta_ven.TabIndex = 169
        Me.seg_etiqueta_ven.UseVisualStyleBackColor = True
        '
        'seg_etiqueta_enc
        '
        Me.seg_etiqueta_enc.AutoSize = True
        Me.seg_etiqueta_enc.Location = New System.Drawing.Point(381, 341)
        Me.seg_etiqueta_enc.Name = "seg_etiqueta_enc"
        Me.seg_etiqueta_enc.Size = New System.Drawing.Size(15, 14)
        Me.seg_etiqueta_enc.TabIndex = 168
        Me.seg_etiqueta_enc.UseVisualStyleBackColor = True
        '
        'CheckBox8
        '
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Checked = True
        Me.CheckBox8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox8.Enabled = False
        Me.CheckBox8.Location = New System.Drawing.Point(450, 320)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox8.TabIndex = 167
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'Label119
        '
        Me.Label119.Location = New System.Drawing.Point(6, 320)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(242, 21)
        Me.Label119.TabIndex = 166
        Me.Label119.Text = "Abrir y modificar datos de productos"
        '
        'seg_prodopen_ven
        '
        Me.seg_prodopen_ven.AutoSize = True
        Me.seg_prodopen_ven.Location = New System.Drawing.Point(314, 320)
        Me.seg_prodopen_ven.Name = "seg_prodopen_ven"
        Me.seg_prodopen_ven.Size = New System.Drawing.Size(15, 14)
        Me.seg_prodopen_ven.TabIndex = 165
        Me.seg_prodopen_ven.UseVisualStyleBackColor = True
        '
        'seg_prodopen_enc
        '
        Me.seg_prodopen_enc.AutoSize = True
        Me.seg_prodopen_enc.Location = New System.Drawing.Point(381, 320)
        Me.seg_prodopen_enc.Name = "seg_prodopen_enc"
        Me.seg_prodopen_enc.Size = New System.Drawing.Size(15, 14)
        Me.seg_prodopen_enc.TabIndex = 164
        Me.seg_prodopen_enc.UseVisualStyleBackColor = True
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Checked = True
        Me.CheckBox7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox7.Enabled = False
        Me.CheckBox7.Location = New System.Drawing.Point(450, 298)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox7.TabIndex = 163
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'Label113
        '
        Me.Label113.Location = New System.Drawing.Point(6, 298)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(242, 21)
        Me.Label113.TabIndex = 162
        Me.Label113.Text = "Carga y visualizacion de Compras a Proveedores"
        '
        'seg_compras_ven
        '
        Me.seg_compras_ven.AutoSize = True
        Me.seg_compras_ven.Location = New System.Drawing.Point(314, 298)
        Me.seg_compras_ven.Name = "seg_compras_ven"
        Me.seg_compras_ven.Size = New System.Drawing.Size(15, 14)
        Me.seg_compras_ven.TabIndex = 161
        Me.seg_compras_ven.UseVisualStyleBackColor = True
        '
        'seg_compras_enc
        '
        Me.seg_compras_enc.AutoSize = True
        Me.seg_compras_enc.Location = New System.Drawing.Point(381, 298)
        Me.seg_compras_enc.Name = "seg_compras_enc"
        Me.seg_compras_enc.Size = New System.Drawing.Size(15, 14)
        Me.seg_compras_enc.TabIndex = 160
        Me.seg_compras_enc.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Checked = True
        Me.CheckBox5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox5.Enabled = False
        Me.CheckBox5.Location = New System.Drawing.Point(450, 252)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox5.TabIndex = 159
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'Label112
        '
        Me.Label112.Location = New System.Drawing.Point(6, 252)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(242, 21)
        Me.Label112.TabIndex = 158
        Me.Label112.Text = "Visualiza solo Informes de Ventas Detallado"
        '
        'seg_lisven_ven_det
        '
        Me.seg_lisven_ven_det.AutoSize = True
        Me.seg_lisven_ven_det.Location = New System.Drawing.Point(314, 252)
        Me.seg_lisven_ven_det.Name = "seg_lisven_ven_det"
        Me.seg_lisven_ven_det.Size = New System.Drawing.Size(15, 14)
        Me.seg_lisven_ven_det.TabIndex = 157
        Me.seg_lisven_ven_det.UseVisualStyleBackColor = True
        '
        'seg_lisven_enc_det
        '
        Me.seg_lisven_enc_det.AutoSize = True
        Me.seg_lisven_enc_det.Location = New System.Drawing.Point(381, 252)
        Me.seg_lisven_enc_det.Name = "seg_lisven_enc_det"
        Me.seg_lisven_enc_det.Size = New System.Drawing.Size(15, 14)
        Me.seg_lisven_enc_det.TabIndex = 156
        Me.seg_lisven_enc_det.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Checked = True
        Me.CheckBox4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox4.Enabled = False
        Me.CheckBox4.Location = New System.Drawing.Point(450, 275)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox4.TabIndex = 155
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'Label98
        '
        Me.Label98.Location = New System.Drawing.Point(6, 275)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(242, 21)
        Me.Label98.TabIndex = 154
        Me.Label98.Text = "Visualiza todos los informes"
        '
        'seg_listodo_ven
        '
        Me.seg_listodo_ven.AutoSize = True
        Me.seg_listodo_ven.Location = New System.Drawing.Point(314, 275)
        Me.seg_listodo_ven.Name = "seg_listodo_ven"
        Me.seg_listodo_ven.Size = New System.Drawing.Size(15, 14)
        Me.seg_listodo_ven.TabIndex = 153
        Me.seg_listodo_ven.UseVisualStyleBackColor = True
        '
        'seg_listodo_enc
        '
        Me.seg_listodo_enc.AutoSize = True
        Me.seg_listodo_enc.Location = New System.Drawing.Point(381, 275)
        Me.seg_listodo_enc.Name = "seg_listodo_enc"
        Me.seg_listodo_enc.Size = New System.Drawing.Size(15, 14)
        Me.seg_listodo_enc.TabIndex = 152
        Me.seg_listodo_enc.UseVisualStyleBackColor = True
        '
        'Label95
        '
        Me.Label95.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label95.Location = New System.Drawing.Point(6, 450)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(369, 38)
        Me.Label95.TabIndex = 149
        Me.Label95.Text = "Bloquear Cta Cte de Cliente si no recibe ningun pago luego de Dias desde el ultimo" & _
            " pago generado."
        '
        'tseg_bloq_ctacte
        '
        Me.tseg_bloq_ctacte.Location = New System.Drawing.Point(381, 449)
        Me.tseg_bloq_ctacte.Name = "tseg_bloq_ctacte"
        Me.tseg_bloq_ctacte.Size = New System.Drawing.Size(59, 20)
        Me.tseg_bloq_ctacte.TabIndex = 151
        '
        'Label94
        '
        Me.Label94.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.Location = New System.Drawing.Point(6, 427)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(369, 17)
        Me.Label94.TabIndex = 147
        Me.Label94.Text = "Generar Alerta por ultimo pago de Cliente en Cta Cte. Cantidad de Dias:"
        '
        'tseg_aler_ctacte
        '
        Me.tseg_aler_ctacte.Location = New System.Drawing.Point(381, 424)
        Me.tseg_aler_ctacte.Name = "tseg_aler_ctacte"
        Me.tseg_aler_ctacte.Size = New System.Drawing.Size(59, 20)
        Me.tseg_aler_ctacte.TabIndex = 150
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.Enabled = False
        Me.CheckBox2.Location = New System.Drawing.Point(450, 231)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox2.TabIndex = 145
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'seg_busprod_ven
        '
        Me.seg_busprod_ven.AutoSize = True
        Me.seg_busprod_ven.Location = New System.Drawing.Point(314, 211)
        Me.seg_busprod_ven.Name = "seg_busprod_ven"
        Me.seg_busprod_ven.Size = New System.Drawing.Size(15, 14)
        Me.seg_busprod_ven.TabIndex = 144
        Me.seg_busprod_ven.UseVisualStyleBackColor = True
        '
        'Label83
        '
        Me.Label83.Location = New System.Drawing.Point(6, 231)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(242, 21)
        Me.Label83.TabIndex = 143
        Me.Label83.Text = "Visualiza solo Informes de Ventas"
        '
        'seg_busprod_enc
        '
        Me.seg_busprod_enc.AutoSize = True
        Me.seg_busprod_enc.Location = New System.Drawing.Point(381, 211)
        Me.seg_busprod_enc.Name = "seg_busprod_enc"
        Me.seg_busprod_enc.Size = New System.Drawing.Size(15, 14)
        Me.seg_busprod_enc.TabIndex = 142
        Me.seg_busprod_enc.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Checked = True
        Me.CheckBox6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox6.Enabled = False
        Me.CheckBox6.Location = New System.Drawing.Point(450, 209)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox6.TabIndex = 141
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'seg_lisven_ven
        '
        Me.seg_lisven_ven.AutoSize = True
        Me.seg_lisven_ven.Location = New System.Drawing.Point(314, 231)
        Me.seg_lisven_ven.Name = "seg_lisven_ven"
        Me.seg_lisven_ven.Size = New System.Drawing.Size(15, 14)
        Me.seg_lisven_ven.TabIndex = 140
        Me.seg_lisven_ven.UseVisualStyleBackColor = True
        '
        'Label84
        '
        Me.Label84.Location = New System.Drawing.Point(6, 209)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(242, 21)
        Me.Label84.TabIndex = 139
        Me.Label84.Text = "Buscar Productos (Mercaderia)"
    End Sub

End Class
