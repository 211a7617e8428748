Partial Class Configuracion_ABM
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Configuracion_ABM))
        Me.lpesable.Location = New System.Drawing.Point(383, 243)
        Me.lpesable.Name = "lpesable"
        Me.lpesable.Size = New System.Drawing.Size(306, 57)
        Me.lpesable.TabIndex = 312
        Me.Label90.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.Location = New System.Drawing.Point(243, 241)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(110, 23)
        Me.Label90.TabIndex = 311
        Me.Label90.Text = "Modulo Pesable"
        Me.Label90.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ctic_balanza.AutoSize = True
        Me.ctic_balanza.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ctic_balanza.Location = New System.Drawing.Point(364, 245)
        Me.ctic_balanza.Name = "ctic_balanza"
        Me.ctic_balanza.Size = New System.Drawing.Size(15, 14)
        Me.ctic_balanza.TabIndex = 508
        Me.ctic_balanza.UseVisualStyleBackColor = True
        Me.Label117.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label117.Location = New System.Drawing.Point(246, 57)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(110, 23)
        Me.Label117.TabIndex = 188
        Me.Label117.Text = "Modulo Adicional"
        Me.Label117.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label116.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label116.Location = New System.Drawing.Point(49, 187)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(307, 23)
        Me.Label116.TabIndex = 186
        Me.Label116.Text = "Mostrar / Ocultar el Precio en el Remito de Venta "
        Me.Label116.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.imp_rem_pre.AutoSize = True
        Me.imp_rem_pre.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.imp_rem_pre.Location = New System.Drawing.Point(364, 192)
        Me.imp_rem_pre.Name = "imp_rem_pre"
        Me.imp_rem_pre.Size = New System.Drawing.Size(15, 14)
        Me.imp_rem_pre.TabIndex = 506
        Me.imp_rem_pre.UseVisualStyleBackColor = True
        Me.Label115.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label115.Location = New System.Drawing.Point(19, 214)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(336, 23)
        Me.Label115.TabIndex = 184
        Me.Label115.Text = "Mosrar / Ocultar el Remito # en Factura Electronica"
        Me.Label115.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.imp_fact_rem.AutoSize = True
        Me.imp_fact_rem.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.imp_fact_rem.Location = New System.Drawing.Point(364, 219)
        Me.imp_fact_rem.Name = "imp_fact_rem"
        Me.imp_fact_rem.Size = New System.Drawing.Size(15, 14)
        Me.imp_fact_rem.TabIndex = 507
        Me.imp_fact_rem.UseVisualStyleBackColor = True
        Me.Label92.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.Location = New System.Drawing.Point(103, 161)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(253, 23)
        Me.Label92.TabIndex = 182
        Me.Label92.Text = "Modulo Sub Productos"
        Me.Label92.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.csys_subprod.AutoSize = True
        Me.csys_subprod.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.csys_subprod.Location = New System.Drawing.Point(364, 165)
        Me.csys_subprod.Name = "csys_subprod"
        Me.csys_subprod.Size = New System.Drawing.Size(15, 14)
        Me.csys_subprod.TabIndex = 505
        Me.csys_subprod.UseVisualStyleBackColor = True
        Me.Label80.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.Location = New System.Drawing.Point(213, 83)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(142, 23)
        Me.Label80.TabIndex = 180
        Me.Label80.Text = "Modulo Produccion"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.sys_prod.AutoSize = True
        Me.sys_prod.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.sys_prod.Location = New System.Drawing.Point(364, 88)
        Me.sys_prod.Name = "sys_prod"
        Me.sys_prod.Size = New System.Drawing.Size(15, 14)
        Me.sys_prod.TabIndex = 501
        Me.sys_prod.UseVisualStyleBackColor = True
        Me.Label79.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.Location = New System.Drawing.Point(146, 107)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(210, 23)
        Me.Label79.TabIndex = 178
        Me.Label79.Text = "Modulo Monedas y Cotizaciones"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.sys_precios.AutoSize = True
        Me.sys_precios.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.sys_precios.Location = New System.Drawing.Point(364, 111)
        Me.sys_precios.Name = "sys_precios"
        Me.sys_precios.Size = New System.Drawing.Size(15, 14)
        Me.sys_precios.TabIndex = 502
        Me.sys_precios.UseVisualStyleBackColor = True
        Me.Label51.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(567, 16)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(123, 23)
        Me.Label51.TabIndex = 176
        Me.Label51.Text = "INVISIBLE NO VA"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label51.Visible = False
        Me.csys_remimg.AutoSize = True
        Me.csys_remimg.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.csys_remimg.Location = New System.Drawing.Point(685, 20)
        Me.csys_remimg.Name = "csys_remimg"
        Me.csys_remimg.Size = New System.Drawing.Size(15, 14)
        Me.csys_remimg.TabIndex = 175
        Me.csys_remimg.UseVisualStyleBackColor = True
        Me.csys_remimg.Visible = False
        Me.Label50.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(149, 134)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(207, 23)
        Me.Label50.TabIndex = 174
        Me.Label50.Text = "Modulo Transportistas"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.csys_transp.AutoSize = True
        Me.csys_transp.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.csys_transp.Location = New System.Drawing.Point(364, 139)
        Me.csys_transp.Name = "csys_transp"
        Me.csys_transp.Size = New System.Drawing.Size(15, 14)
        Me.csys_transp.TabIndex = 503
        Me.csys_transp.UseVisualStyleBackColor = True
        Me.tcod_busq.AutoSize = True
        Me.tcod_busq.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tcod_busq.Location = New System.Drawing.Point(364, 301)
        Me.tcod_busq.Name = "tcod_busq"
        Me.tcod_busq.Size = New System.Drawing.Size(15, 14)
        Me.tcod_busq.TabIndex = 509
        Me.tcod_busq.UseVisualStyleBackColor = True
        Me.Label78.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.Location = New System.Drawing.Point(52, 291)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(304, 32)
        Me.Label78.TabIndex = 118
        Me.Label78.Text = "Campo Codigo de Producto. Busquda Incremental"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ShapeContainer1.Location = New System.Drawing.Point(3, 16)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(733, 335)
        Me.ShapeContainer1.TabIndex = 315
        Me.ShapeContainer1.TabStop = False
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 15
        Me.LineShape1.X2 = 724
        Me.LineShape1.Y1 = 328
        Me.LineShape1.Y2 = 328
        Me.Label122.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label122.Location = New System.Drawing.Point(479, 57)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(219, 23)
        Me.Label122.TabIndex = 554
        Me.Label122.Text = "Modulo de Consulta de Precios"
        Me.Label122.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ConfTickets.Controls.Add(Me.ctic_UM)
        Me.ConfTickets.Controls.Add(Me.Label137)
        Me.ConfTickets.Controls.Add(Me.Label133)
        Me.ConfTickets.Controls.Add(Me.tcodmarsup)
        Me.ConfTickets.Controls.Add(Me.Label18)
        Me.ConfTickets.Controls.Add(Me.tcodmarizq)
        Me.ConfTickets.Controls.Add(Me.Label17)
        Me.ConfTickets.Controls.Add(Me.ccod_font)
        Me.ConfTickets.Controls.Add(Me.Label14)
        Me.ConfTickets.Controls.Add(Me.tcod_visua)
        Me.ConfTickets.Controls.Add(Me.Label15)
        Me.ConfTickets.Controls.Add(Me.Label16)
        Me.ConfTickets.Controls.Add(Me.tfac_format)
        Me.ConfTickets.Controls.Add(Me.Label114)
        Me.ConfTickets.Controls.Add(Me.ttick_rec)
        Me.ConfTickets.Controls.Add(Me.Label97)
        Me.ConfTickets.Controls.Add(Me.ttick_desc)
        Me.ConfTickets.Controls.Add(Me.Label96)
        Me.ConfTickets.Controls.Add(Me.trem_format)
        Me.ConfTickets.Controls.Add(Me.Label87)
        Me.ConfTickets.Controls.Add(Me.ttex_presup)
        Me.ConfTickets.Controls.Add(Me.Label81)
        Me.ConfTickets.Controls.Add(Me.ctic_def)
        Me.ConfTickets.Controls.Add(Me.Label49)
        Me.ConfTickets.Controls.Add(Me.tenc_rem)
        Me.ConfTickets.Controls.Add(Me.Label48)
        Me.ConfTickets.Controls.Add(Me.ctic_imp)
        Me.ConfTickets.Controls.Add(Me.Label45)
        Me.ConfTickets.Controls.Add(Me.ctic_pie_tic)
        Me.ConfTickets.Controls.Add(Me.Label43)
        Me.ConfTickets.Controls.Add(Me.ctic_enc_tic)
        Me.ConfTickets.Controls.Add(Me.Label44)
        Me.ConfTickets.Controls.Add(Me.Label12)
        Me.ConfTickets.Location = New System.Drawing.Point(760, 80)
        Me.ConfTickets.Name = "ConfTickets"
        Me.ConfTickets.Size = New System.Drawing.Size(753, 52)
        Me.ConfTickets.TabIndex = 119
        Me.ConfTickets.TabStop = False
        Me.ctic_UM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctic_UM.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctic_UM.FormattingEnabled = True
        Me.ctic_UM.Items.AddRange(New Object() {"NO", "SI"})
        Me.ctic_UM.Location = New System.Drawing.Point(200, 384)
        Me.ctic_UM.Name = "ctic_UM"
        Me.ctic_UM.Size = New System.Drawing.Size(65, 22)
        Me.ctic_UM.TabIndex = 326
        Me.Label137.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label137.Location = New System.Drawing.Point(10, 380)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(185, 32)
        Me.Label137.TabIndex = 325
        Me.Label137.Text = "Mostrar UM en Remito, Presup y Facturas (Solo A4)"
        Me.Label137.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label133.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label133.Location = New System.Drawing.Point(558, 270)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(128, 30)
        Me.Label133.TabIndex = 324
        Me.Label133.Text = "Incluye formato de remito y de cierre de caja"
        Me.Label133.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tcodmarsup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcodmarsup.Location = New System.Drawing.Point(668, 488)
        Me.tcodmarsup.Name = "tcodmarsup"
        Me.tcodmarsup.Size = New System.Drawing.Size(61, 22)
        Me.tcodmarsup.TabIndex = 323
        Me.tcodmarsup.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(583, 489)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(79, 21)
        Me.Label18.TabIndex = 322
        Me.Label18.Text = "Margen Sup"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tcodmarizq.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcodmarizq.Location = New System.Drawing.Point(511, 488)
        Me.tcodmarizq.Name = "tcodmarizq"
        Me.tcodmarizq.Size = New System.Drawing.Size(61, 22)
        Me.tcodmarizq.TabIndex = 320
        Me.tcodmarizq.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(426, 489)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(79, 18)
        Me.Label17.TabIndex = 318
        Me.Label17.Text = "Margen Izq"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ccod_font.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ccod_font.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ccod_font.FormattingEnabled = True
        Me.ccod_font.Location = New System.Drawing.Point(347, 487)
        Me.ccod_font.Name = "ccod_font"
        Me.ccod_font.Size = New System.Drawing.Size(65, 22)
        Me.ccod_font.TabIndex = 317
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(9, 483)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(342, 32)
        Me.Label14.TabIndex = 316
        Me.Label14.Text = "Tamaño de Fuente de Codigo de Barras al Imprimir"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tcod_visua.AutoSize = True
        Me.tcod_visua.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tcod_visua.Location = New System.Drawing.Point(347, 465)
        Me.tcod_visua.Name = "tcod_visua"
        Me.tcod_visua.Size = New System.Drawing.Size(15, 14)
        Me.tcod_visua.TabIndex = 315
        Me.tcod_visua.UseVisualStyleBackColor = True
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(9, 438)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(237, 16)
        Me.Label15.TabIndex = 314
        Me.Label15.Text = "Configuracion de Codigos de Barras"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(9, 455)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(342, 32)
        Me.Label16.TabIndex = 313
        Me.Label16.Text = "Visualizar Codigo de Barras durante el alta de productos"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tfac_format.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tfac_format.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfac_format.FormattingEnabled = True
        Me.tfac_format.Items.AddRange(New Object() {"Factura A4", "Factura Ticket 80cm", "Factura Ticket 80cm con logo"})
        Me.tfac_format.Location = New System.Drawing.Point(200, 297)
        Me.tfac_format.Name = "tfac_format"
        Me.tfac_format.Size = New System.Drawing.Size(354, 22)
        Me.tfac_format.TabIndex = 312
        Me.Label114.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.Location = New System.Drawing.Point(56, 299)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(141, 16)
        Me.Label114.TabIndex = 311
        Me.Label114.Text = "Formato de Facturas"
        Me.Label114.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttick_rec.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ttick_rec.Location = New System.Drawing.Point(408, 242)
        Me.ttick_rec.Name = "ttick_rec"
        Me.ttick_rec.Size = New System.Drawing.Size(146, 22)
        Me.ttick_rec.TabIndex = 306
        Me.Label97.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.Location = New System.Drawing.Point(352, 244)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(53, 20)
        Me.Label97.TabIndex = 162
        Me.Label97.Text = "Recargo:"
        Me.Label97.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttick_desc.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ttick_desc.Location = New System.Drawing.Point(200, 242)
        Me.ttick_desc.Name = "ttick_desc"
        Me.ttick_desc.Size = New System.Drawing.Size(146, 22)
        Me.ttick_desc.TabIndex = 305
        Me.Label96.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.Location = New System.Drawing.Point(74, 236)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(120, 32)
        Me.Label96.TabIndex = 160
        Me.Label96.Text = "Ticket Fiscal Desc:"
        Me.Label96.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.trem_format.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.trem_format.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.trem_format.FormattingEnabled = True
        Me.trem_format.Items.AddRange(New Object() {"Remito A4", "Remito A4 Sin Datos", "Remito Simple A4", "Remito Comandera 80mm", "Remito Comandera 80mm Sin Datos", "Remito Comandera 80mm con logo", "Ticket Comandera 80mm", "Remito Doble Horizontal", "Remito Estrecho", "Remito Comandera 55mm"})
        Me.trem_format.Location = New System.Drawing.Point(200, 270)
        Me.trem_format.Name = "trem_format"
        Me.trem_format.Size = New System.Drawing.Size(354, 22)
        Me.trem_format.TabIndex = 307
        Me.Label87.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.Location = New System.Drawing.Point(56, 271)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(141, 16)
        Me.Label87.TabIndex = 132
        Me.Label87.Text = "Formato de Remito"
        Me.Label87.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttex_presup.Location = New System.Drawing.Point(200, 324)
        Me.ttex_presup.Multiline = True
        Me.ttex_presup.Name = "ttex_presup"
        Me.ttex_presup.Size = New System.Drawing.Size(354, 47)
        Me.ttex_presup.TabIndex = 309
        Me.Label81.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.Location = New System.Drawing.Point(57, 324)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(141, 16)
        Me.Label81.TabIndex = 131
        Me.Label81.Text = "Texto en Presupuesto:"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ctic_def.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctic_def.FormattingEnabled = True
        Me.ctic_def.Items.AddRange(New Object() {"NO", "SIMPLE", "MULTIPLE"})
        Me.ctic_def.Location = New System.Drawing.Point(200, 83)
        Me.ctic_def.Name = "ctic_def"
        Me.ctic_def.Size = New System.Drawing.Size(354, 22)
        Me.ctic_def.TabIndex = 301
        Me.Label49.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(74, 77)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(120, 32)
        Me.Label49.TabIndex = 128
        Me.Label49.Text = "Medida por Defecto"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tenc_rem.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tenc_rem.Location = New System.Drawing.Point(200, 111)
        Me.tenc_rem.Name = "tenc_rem"
        Me.tenc_rem.Size = New System.Drawing.Size(354, 22)
        Me.tenc_rem.TabIndex = 302
        Me.Label48.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(74, 105)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(120, 32)
        Me.Label48.TabIndex = 126
        Me.Label48.Text = "Encabezado de Remito"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ctic_imp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctic_imp.FormattingEnabled = True
        Me.ctic_imp.Items.AddRange(New Object() {"NO", "SIMPLE", "MULTIPLE"})
        Me.ctic_imp.Location = New System.Drawing.Point(200, 55)
        Me.ctic_imp.Name = "ctic_imp"
        Me.ctic_imp.Size = New System.Drawing.Size(354, 22)
        Me.ctic_imp.TabIndex = 300
        Me.Label45.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(74, 49)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(120, 32)
        Me.Label45.TabIndex = 124
        Me.Label45.Text = "Impresora Etiquetas"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ctic_pie_tic.Location = New System.Drawing.Point(200, 191)
        Me.ctic_pie_tic.Multiline = True
        Me.ctic_pie_tic.Name = "ctic_pie_tic"
        Me.ctic_pie_tic.Size = New System.Drawing.Size(354, 47)
        Me.ctic_pie_tic.TabIndex = 304
        Me.Label43.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(92, 191)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(99, 16)
        Me.Label43.TabIndex = 118
        Me.Label43.Text = "Pie de Ticket"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ctic_enc_tic.Location = New System.Drawing.Point(200, 139)
        Me.ctic_enc_tic.Multiline = True
        Me.ctic_enc_tic.Name = "ctic_enc_tic"
        Me.ctic_enc_tic.Size = New System.Drawing.Size(354, 47)
        Me.ctic_enc_tic.TabIndex = 303
        Me.Label44.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(77, 139)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(114, 36)
        Me.Label44.TabIndex = 116
        Me.Label44.Text = "Ticket Encabezado"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(6, 26)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(235, 16)
        Me.Label12.TabIndex = 110
        Me.Label12.Text = "Configuracion de Tickets / Etiquetas"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.confCom.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.confCom.Controls.Add(Me.Label11)
        Me.confCom.Controls.Add(Me.lENTIDAD_LOGIN)
        Me.confCom.Controls.Add(Me.ccom_iva)
        Me.confCom.Controls.Add(Me.Label120)
        Me.confCom.Controls.Add(Me.Label88)
        Me.confCom.Controls.Add(Me.Label82)
        Me.confCom.Controls.Add(Me.tcom_mail)
        Me.confCom.Controls.Add(Me.pImagenTipo)
        Me.confCom.Controls.Add(Me.bSubirImagen)
        Me.confCom.Controls.Add(Me.Label75)
        Me.confCom.Controls.Add(Me.tcom_IB)
        Me.confCom.Controls.Add(Me.Label74)
        Me.confCom.Controls.Add(Me.tcom_INIACT)
        Me.confCom.Controls.Add(Me.Label47)
        Me.confCom.Controls.Add(Me.tcom_codigo)
        Me.confCom.Controls.Add(Me.Label6)
        Me.confCom.Controls.Add(Me.Label5)
        Me.confCom.Controls.Add(Me.tcom_tel)
        Me.confCom.Controls.Add(Me.Label3)
        Me.confCom.Controls.Add(Me.Label2)
        Me.confCom.Controls.Add(Me.tcom_cuit)
        Me.confCom.Controls.Add(Me.tcom_dir)
        Me.confCom.Controls.Add(Me.tcom_com)
        Me.confCom.Controls.Add(Me.Label4)
        Me.confCom.Location = New System.Drawing.Point(763, 13)
        Me.confCom.Name = "confCom"
        Me.confCom.Size = New System.Drawing.Size(717, 52)
        Me.confCom.TabIndex = 118
        Me.confCom.TabStop = False
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(490, 243)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(195, 32)
        Me.Label11.TabIndex = 151
        Me.Label11.Text = "Medidas 400px (ancho) x 280px (alto). Utilice el logo como nombre de fantasia"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lENTIDAD_LOGIN.AutoSize = True
        Me.lENTIDAD_LOGIN.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lENTIDAD_LOGIN.Location = New System.Drawing.Point(20, 25)
        Me.lENTIDAD_LOGIN.Name = "lENTIDAD_LOGIN"
        Me.lENTIDAD_LOGIN.Size = New System.Drawing.Size(177, 19)
        Me.lENTIDAD_LOGIN.TabIndex = 150
        Me.lENTIDAD_LOGIN.Text = "ENTIDAD: PRINCIPAL"
        Me.ccom_iva.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ccom_iva.FormattingEnabled = True
        Me.ccom_iva.Items.AddRange(New Object() {"Responsable Inscripto", "Monotributista"})
        Me.ccom_iva.Location = New System.Drawing.Point(163, 330)
        Me.ccom_iva.Name = "ccom_iva"
        Me.ccom_iva.Size = New System.Drawing.Size(207, 21)
        Me.ccom_iva.TabIndex = 149
        Me.Label120.AutoSize = True
        Me.Label120.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label120.Location = New System.Drawing.Point(36, 332)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(122, 16)
        Me.Label120.TabIndex = 148
        Me.Label120.Text = "Tipo de Facturacion"
        Me.Label120.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label88.AutoSize = True
        Me.Label88.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.Location = New System.Drawing.Point(190, 68)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(176, 14)
        Me.Label88.TabIndex = 147
        Me.Label88.Text = "(Datos legales para la Facturacion)"
        Me.Label88.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label82.AutoSize = True
        Me.Label82.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.Location = New System.Drawing.Point(37, 304)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(71, 16)
        Me.Label82.TabIndex = 146
        Me.Label82.Text = "Mail / Web"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tcom_mail.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcom_mail.Location = New System.Drawing.Point(163, 302)
        Me.tcom_mail.Name = "tcom_mail"
        Me.tcom_mail.Size = New System.Drawing.Size(208, 22)
        Me.tcom_mail.TabIndex = 107
        Me.pImagenTipo.Image = My.Resources.Resources.logoYour
        Me.pImagenTipo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.pImagenTipo.Location = New System.Drawing.Point(489, 102)
        Me.pImagenTipo.Name = "pImagenTipo"
        Me.pImagenTipo.Size = New System.Drawing.Size(197, 139)
        Me.pImagenTipo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pImagenTipo.TabIndex = 144
        Me.pImagenTipo.TabStop = False
        Me.bSubirImagen.Image = My.Resources.Resources.ico_upload_16x16
        Me.bSubirImagen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bSubirImagen.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.bSubirImagen.Location = New System.Drawing.Point(489, 279)
        Me.bSubirImagen.Name = "bSubirImagen"
        Me.bSubirImagen.Size = New System.Drawing.Size(197, 20)
        Me.bSubirImagen.TabIndex = 120
        Me.bSubirImagen.Text = "Cargar LOGO"
        Me.bSubirImagen.UseVisualStyleBackColor = True
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.Location = New System.Drawing.Point(37, 221)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(99, 16)
        Me.Label75.TabIndex = 142
        Me.Label75.Text = "Ingresos Brutos"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tcom_IB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcom_IB.Location = New System.Drawing.Point(163, 218)
        Me.tcom_IB.Name = "tcom_IB"
        Me.tcom_IB.Size = New System.Drawing.Size(208, 22)
        Me.tcom_IB.TabIndex = 104
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.Location = New System.Drawing.Point(37, 249)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(104, 16)
        Me.Label74.TabIndex = 140
        Me.Label74.Text = "Incio Actividades"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tcom_INIACT.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcom_INIACT.Location = New System.Drawing.Point(163, 246)
        Me.tcom_INIACT.Name = "tcom_INIACT"
        Me.tcom_INIACT.Size = New System.Drawing.Size(208, 22)
        Me.tcom_INIACT.TabIndex = 105
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(37, 277)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(108, 16)
        Me.Label47.TabIndex = 135
        Me.Label47.Text = "Codigo Empresa:"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tcom_codigo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcom_codigo.Location = New System.Drawing.Point(163, 274)
        Me.tcom_codigo.Name = "tcom_codigo"
        Me.tcom_codigo.Size = New System.Drawing.Size(208, 22)
        Me.tcom_codigo.TabIndex = 106
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(18, 67)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(173, 16)
        Me.Label6.TabIndex = 125
        Me.Label6.Text = "Informacion del Comercio"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(37, 162)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 16)
        Me.Label5.TabIndex = 124
        Me.Label5.Text = "Telefono"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tcom_tel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcom_tel.Location = New System.Drawing.Point(163, 162)
        Me.tcom_tel.Name = "tcom_tel"
        Me.tcom_tel.Size = New System.Drawing.Size(208, 22)
        Me.tcom_tel.TabIndex = 102
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(37, 193)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 16)
        Me.Label3.TabIndex = 123
        Me.Label3.Text = "Cuit: "
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(37, 108)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 16)
        Me.Label2.TabIndex = 121
        Me.Label2.Text = "Razon Social:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tcom_cuit.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcom_cuit.Location = New System.Drawing.Point(163, 190)
        Me.tcom_cuit.Name = "tcom_cuit"
        Me.tcom_cuit.Size = New System.Drawing.Size(208, 22)
        Me.tcom_cuit.TabIndex = 103
        Me.tcom_dir.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcom_dir.Location = New System.Drawing.Point(163, 134)
        Me.tcom_dir.Name = "tcom_dir"
        Me.tcom_dir.Size = New System.Drawing.Size(208, 22)
        Me.tcom_dir.TabIndex = 101
        Me.tcom_com.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tcom_com.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcom_com.Location = New System.Drawing.Point(163, 105)
        Me.tcom_com.Name = "tcom_com"
        Me.tcom_com.Size = New System.Drawing.Size(208, 22)
        Me.tcom_com.TabIndex = 100
        Me.tcom_com.TabStop = False
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(37, 134)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 16)
        Me.Label4.TabIndex = 122
        Me.Label4.Text = "Direccion: "
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.PictureBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PictureBox1.Image = My.Resources.Resources.banner_green
        Me.PictureBox1.Location = New System.Drawing.Point(-2, 25)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(1055, 43)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 13
        Me.PictureBox1.TabStop = False
        Me.Label145.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label145.Location = New System.Drawing.Point(441, 184)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(253, 23)
        Me.Label145.TabIndex = 568
        Me.Label145.Text = "Codigo por bulto - Precio por Rentabilidad"
        Me.Label145.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cBultoRentabilidad.AutoSize = True
        Me.cBultoRentabilidad.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cBultoRentabilidad.Location = New System.Drawing.Point(702, 188)
        Me.cBultoRentabilidad.Name = "cBultoRentabilidad"
        Me.cBultoRentabilidad.Size = New System.Drawing.Size(15, 14)
        Me.cBultoRentabilidad.TabIndex = 569
        Me.cBultoRentabilidad.UseVisualStyleBackColor = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1053, 644)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Configuracion_ABM"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CONFIGURACION DEL SISTEMA"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.conf_MAILS.ResumeLayout(False)
        Me.conf_MAILS.PerformLayout()
        Me.confBD.ResumeLayout(False)
        Me.confBD.PerformLayout()
        Me.confFacEle.ResumeLayout(False)
        Me.confFacEle.PerformLayout()
        Me.confVentas.ResumeLayout(False)
        Me.confVentas.PerformLayout()
        Me.ConfSeg.ResumeLayout(False)
        Me.ConfSeg.PerformLayout()
        Me.ConfSistema.ResumeLayout(False)
        Me.ConfSistema.PerformLayout()
        Me.ConfBarcode.ResumeLayout(False)
        Me.ConfBarcode.PerformLayout()
        Me.ConfTickets.ResumeLayout(False)
        Me.ConfTickets.PerformLayout()
        Me.confCom.ResumeLayout(False)
        Me.confCom.PerformLayout()
        CType(Me.pImagenTipo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
