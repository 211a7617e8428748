Partial Class Configuracion_ABM
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        'seg_lisven_enc
        '
        Me.seg_lisven_enc.AutoSize = True
        Me.seg_lisven_enc.Location = New System.Drawing.Point(381, 231)
        Me.seg_lisven_enc.Name = "seg_lisven_enc"
        Me.seg_lisven_enc.Size = New System.Drawing.Size(15, 14)
        Me.seg_lisven_enc.TabIndex = 138
        Me.seg_lisven_enc.UseVisualStyleBackColor = True
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Checked = True
        Me.CheckBox9.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox9.Enabled = False
        Me.CheckBox9.Location = New System.Drawing.Point(450, 186)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox9.TabIndex = 137
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'seg_clialt_ven
        '
        Me.seg_clialt_ven.AutoSize = True
        Me.seg_clialt_ven.Location = New System.Drawing.Point(314, 186)
        Me.seg_clialt_ven.Name = "seg_clialt_ven"
        Me.seg_clialt_ven.Size = New System.Drawing.Size(15, 14)
        Me.seg_clialt_ven.TabIndex = 136
        Me.seg_clialt_ven.UseVisualStyleBackColor = True
        '
        'Label85
        '
        Me.Label85.Location = New System.Drawing.Point(6, 186)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(242, 21)
        Me.Label85.TabIndex = 135
        Me.Label85.Text = "Alta de Clientes"
        '
        'seg_clialt_enc
        '
        Me.seg_clialt_enc.AutoSize = True
        Me.seg_clialt_enc.Location = New System.Drawing.Point(381, 186)
        Me.seg_clialt_enc.Name = "seg_clialt_enc"
        Me.seg_clialt_enc.Size = New System.Drawing.Size(15, 14)
        Me.seg_clialt_enc.TabIndex = 134
        Me.seg_clialt_enc.UseVisualStyleBackColor = True
        '
        'CheckBox12
        '
        Me.CheckBox12.AutoSize = True
        Me.CheckBox12.Checked = True
        Me.CheckBox12.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox12.Enabled = False
        Me.CheckBox12.Location = New System.Drawing.Point(450, 142)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox12.TabIndex = 133
        Me.CheckBox12.UseVisualStyleBackColor = True
        '
        'seg_gest_ven
        '
        Me.seg_gest_ven.AutoSize = True
        Me.seg_gest_ven.Location = New System.Drawing.Point(314, 142)
        Me.seg_gest_ven.Name = "seg_gest_ven"
        Me.seg_gest_ven.Size = New System.Drawing.Size(15, 14)
        Me.seg_gest_ven.TabIndex = 132
        Me.seg_gest_ven.UseVisualStyleBackColor = True
        '
        'Label86
        '
        Me.Label86.Location = New System.Drawing.Point(6, 142)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(242, 21)
        Me.Label86.TabIndex = 131
        Me.Label86.Text = "Acceso a Gestion de Ventas"
        '
        'seg_gest_enc
        '
        Me.seg_gest_enc.AutoSize = True
        Me.seg_gest_enc.Location = New System.Drawing.Point(381, 142)
        Me.seg_gest_enc.Name = "seg_gest_enc"
        Me.seg_gest_enc.Size = New System.Drawing.Size(15, 14)
        Me.seg_gest_enc.TabIndex = 130
        Me.seg_gest_enc.UseVisualStyleBackColor = True
        '
        'seg_det_adm
        '
        Me.seg_det_adm.AutoSize = True
        Me.seg_det_adm.Location = New System.Drawing.Point(450, 118)
        Me.seg_det_adm.Name = "seg_det_adm"
        Me.seg_det_adm.Size = New System.Drawing.Size(15, 14)
        Me.seg_det_adm.TabIndex = 129
        Me.seg_det_adm.UseVisualStyleBackColor = True
        '
        'seg_det_ven
        '
        Me.seg_det_ven.AutoSize = True
        Me.seg_det_ven.Location = New System.Drawing.Point(314, 118)
        Me.seg_det_ven.Name = "seg_det_ven"
        Me.seg_det_ven.Size = New System.Drawing.Size(15, 14)
        Me.seg_det_ven.TabIndex = 128
        Me.seg_det_ven.UseVisualStyleBackColor = True
        '
        'Label52
        '
        Me.Label52.Location = New System.Drawing.Point(6, 118)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(242, 21)
        Me.Label52.TabIndex = 127
        Me.Label52.Text = "Modificación de Precio / Descripcion en Venta"
        '
        'seg_det_enc
        '
        Me.seg_det_enc.AutoSize = True
        Me.seg_det_enc.Location = New System.Drawing.Point(381, 118)
        Me.seg_det_enc.Name = "seg_det_enc"
        Me.seg_det_enc.Size = New System.Drawing.Size(15, 14)
        Me.seg_det_enc.TabIndex = 126
        Me.seg_det_enc.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Checked = True
        Me.CheckBox3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox3.Enabled = False
        Me.CheckBox3.Location = New System.Drawing.Point(450, 96)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox3.TabIndex = 125
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'seg_imp_ven
        '
        Me.seg_imp_ven.AutoSize = True
        Me.seg_imp_ven.Location = New System.Drawing.Point(314, 96)
        Me.seg_imp_ven.Name = "seg_imp_ven"
        Me.seg_imp_ven.Size = New System.Drawing.Size(15, 14)
        Me.seg_imp_ven.TabIndex = 124
        Me.seg_imp_ven.UseVisualStyleBackColor = True
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(6, 96)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(242, 21)
        Me.Label42.TabIndex = 123
        Me.Label42.Text = "Importacion de Productos desde Excel"
        '
        'seg_imp_enc
        '
        Me.seg_imp_enc.AutoSize = True
        Me.seg_imp_enc.Location = New System.Drawing.Point(381, 96)
        Me.seg_imp_enc.Name = "seg_imp_enc"
        Me.seg_imp_enc.Size = New System.Drawing.Size(15, 14)
        Me.seg_imp_enc.TabIndex = 122
        Me.seg_imp_enc.UseVisualStyleBackColor = True
        '
        'seg_mas_adm
        '
        Me.seg_mas_adm.AutoSize = True
        Me.seg_mas_adm.Checked = True
        Me.seg_mas_adm.CheckState = System.Windows.Forms.CheckState.Checked
        Me.seg_mas_adm.Location = New System.Drawing.Point(450, 73)
        Me.seg_mas_adm.Name = "seg_mas_adm"
        Me.seg_mas_adm.Size = New System.Drawing.Size(15, 14)
        Me.seg_mas_adm.TabIndex = 121
        Me.seg_mas_adm.UseVisualStyleBackColor = True
        '
        'seg_mas_ven
        '
        Me.seg_mas_ven.AutoSize = True
        Me.seg_mas_ven.Location = New System.Drawing.Point(314, 73)
        Me.seg_mas_ven.Name = "seg_mas_ven"
        Me.seg_mas_ven.Size = New System.Drawing.Size(15, 14)
        Me.seg_mas_ven.TabIndex = 120
        Me.seg_mas_ven.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(6, 73)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(242, 21)
        Me.Label24.TabIndex = 119
        Me.Label24.Text = "Modificacion Masiva de Productos"
        '
        'seg_mas_enc
        '
        Me.seg_mas_enc.AutoSize = True
        Me.seg_mas_enc.Location = New System.Drawing.Point(381, 73)
        Me.seg_mas_enc.Name = "seg_mas_enc"
        Me.seg_mas_enc.Size = New System.Drawing.Size(15, 14)
        Me.seg_mas_enc.TabIndex = 118
        Me.seg_mas_enc.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(425, 25)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(63, 12)
        Me.Label23.TabIndex = 117
        Me.Label23.Text = "Administrador"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Enabled = False
        Me.CheckBox1.Location = New System.Drawing.Point(450, 50)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox1.TabIndex = 116
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'seg_gen_ven
        '
        Me.seg_gen_ven.AutoSize = True
        Me.seg_gen_ven.Location = New System.Drawing.Point(314, 50)
        Me.seg_gen_ven.Name = "seg_gen_ven"
        Me.seg_gen_ven.Size = New System.Drawing.Size(15, 14)
        Me.seg_gen_ven.TabIndex = 115
        Me.seg_gen_ven.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(295, 25)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(45, 12)
        Me.Label22.TabIndex = 114
        Me.Label22.Text = "Vendedor"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(360, 25)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(49, 12)
        Me.Label21.TabIndex = 113
        Me.Label21.Text = "Encargado"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(6, 50)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(242, 21)
        Me.Label20.TabIndex = 112
        Me.Label20.Text = "Generacion de Pedidos"
        '
        'seg_gen_enc
        '
        Me.seg_gen_enc.AutoSize = True
        Me.seg_gen_enc.Location = New System.Drawing.Point(381, 50)
        Me.seg_gen_enc.Name = "seg_gen_enc"
        Me.seg_gen_enc.Size = New System.Drawing.Size(15, 14)
        Me.seg_gen_enc.TabIndex = 111
        Me.seg_gen_enc.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(6, 19)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(187, 16)
        Me.Label7.TabIndex = 110
        Me.Label7.Text = "Configuracion de Seguridad"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ConfSistema
        '
        Me.ConfSistema.Controls.Add(Me.tptovta_ped)
        Me.ConfSistema.Controls.Add(Me.Label59)
        Me.ConfSistema.Controls.Add(Me.tptovta_fis)
        Me.ConfSistema.Controls.Add(Me.Label56)
        Me.ConfSistema.Controls.Add(Me.Label118)
        Me.ConfSistema.Controls.Add(Me.csys_lispre_auto)
        Me.ConfSistema.Controls.Add(Me.Label109)
        Me.ConfSistema.Controls.Add(Me.csys_backup_auto)
        Me.ConfSistema.Controls.Add(Me.Label93)
        Me.ConfSistema.Controls.Add(Me.csys_decim_fisc)
        Me.ConfSistema.Controls.Add(Me.Label91)
        Me.ConfSistema.Controls.Add(Me.civa_fa)
        Me.ConfSistema.Controls.Add(Me.Label72)
        Me.ConfSistema.Controls.Add(Me.csys_form_fact)
        Me.ConfSistema.Controls.Add(Me.csys_negocio)
        Me.ConfSistema.Controls.Add(Me.Label64)
        Me.ConfSistema.Controls.Add(Me.Label40)
        Me.ConfSistema.Controls.Add(Me.csys_val_cuit)
        Me.ConfSistema.Controls.Add(Me.csys_port)
        Me.ConfSistema.Controls.Add(Me.Label39)
        Me.ConfSistema.Controls.Add(Me.Label38)
        Me.ConfSistema.Controls.Add(Me.csys_imp_fis)
        Me.ConfSistema.Controls.Add(Me.Label37)
        Me.ConfSistema.Controls.Add(Me.csys_can_rem)
        Me.ConfSistema.Controls.Add(Me.Label36)
        Me.ConfSistema.Controls.Add(Me.csys_can_fb)
        Me.ConfSistema.Controls.Add(Me.Label35)
        Me.ConfSistema.Controls.Add(Me.csys_can_fa)
        Me.ConfSistema.Controls.Add(Me.Label34)
        Me.ConfSistema.Controls.Add(Me.csys_imp_rem)
        Me.ConfSistema.Controls.Add(Me.Label33)
        Me.ConfSistema.Controls.Add(Me.csys_imp_fb)
        Me.ConfSistema.Controls.Add(Me.Label32)
        Me.ConfSistema.Controls.Add(Me.csys_imp_fa)
        Me.ConfSistema.Controls.Add(Me.Label31)
        Me.ConfSistema.Controls.Add(Me.csys_caj)
        Me.ConfSistema.Controls.Add(Me.Label25)
        Me.ConfSistema.Controls.Add(Me.csys_dias)
        Me.ConfSistema.Controls.Add(Me.Label9)
        Me.ConfSistema.Controls.Add(Me.cdec_sys)
        Me.ConfSistema.Controls.Add(Me.Label19)
        Me.ConfSistema.Controls.Add(Me.Label8)
        Me.ConfSistema.Location = New System.Drawing.Point(760, 146)
        Me.ConfSistema.Name = "ConfSistema"
        Me.ConfSistema.Size = New System.Drawing.Size(646, 41)
        Me.ConfSistema.TabIndex = 121
        Me.ConfSistema.TabStop = False
        '
        'tptovta_ped
        '
        Me.tptovta_ped.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tptovta_ped.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tptovta_ped.FormattingEnabled = True
        Me.tptovta_ped.Items.AddRange(New Object() {"Productos", "Servicios", "Productos y Servicios"})
        Me.tptovta_ped.Location = New System.Drawing.Point(370, 126)
        Me.tptovta_ped.Name = "tptovta_ped"
        Me.tptovta_ped.Size = New System.Drawing.Size(83, 22)
        Me.tptovta_ped.TabIndex = 179
        '
        'Label59
        '
        Me.Label59.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(272, 126)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(95, 22)
        Me.Label59.TabIndex = 178
        Me.Label59.Text = "Pto Venta Pedidos"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tptovta_fis
        '
        Me.tptovta_fis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tptovta_fis.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tptovta_fis.FormattingEnabled = True
        Me.tptovta_fis.Items.AddRange(New Object() {"Productos", "Servicios", "Productos y Servicios"})
        Me.tptovta_fis.Location = New System.Drawing.Point(181, 441)
        Me.tptovta_fis.Name = "tptovta_fis"
        Me.tptovta_fis.Size = New System.Drawing.Size(98, 22)
        Me.tptovta_fis.TabIndex = 177
        '
        'Label56
        '
        Me.Label56.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(58, 440)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(117, 22)
        Me.Label56.TabIndex = 175
        Me.Label56.Text = "Pto Venta Cont. Fiscal:"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label118
        '
        Me.Label118.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label118.Location = New System.Drawing.Point(177, 318)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(258, 18)
        Me.Label118.TabIndex = 174
        Me.Label118.Text = "Descarga Diaria Lista de Precios en esta PC"
        Me.Label118.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'csys_lispre_auto
        '
        Me.csys_lispre_auto.AutoSize = True
        Me.csys_lispre_auto.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.csys_lispre_auto.Location = New System.Drawing.Point(439, 320)
        Me.csys_lispre_auto.Name = "csys_lispre_auto"
        Me.csys_lispre_auto.Size = New System.Drawing.Size(15, 14)
        Me.csys_lispre_auto.TabIndex = 173
        Me.csys_lispre_auto.UseVisualStyleBackColor = True
        '
        'Label109
        '
        Me.Label109.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label109.Location = New System.Drawing.Point(240, 301)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(195, 13)
        Me.Label109.TabIndex = 164
        Me.Label109.Text = "Habilitar Backups Automaticos Diarios"
        Me.Label109.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'csys_backup_auto
        '
        Me.csys_backup_auto.AutoSize = True
        Me.csys_backup_auto.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.csys_backup_auto.Location = New System.Drawing.Point(439, 302)
        Me.csys_backup_auto.Name = "csys_backup_auto"
        Me.csys_backup_auto.Size = New System.Drawing.Size(15, 14)
        Me.csys_backup_auto.TabIndex = 163
        Me.csys_backup_auto.UseVisualStyleBackColor = True
        '
        'Label93
        '
        Me.Label93.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.Location = New System.Drawing.Point(246, 409)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(191, 16)
        Me.Label93.TabIndex = 162
        Me.Label93.Text = "Aplicar decimales a Reportes Fiscales"
        Me.Label93.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'csys_decim_fisc
        '
        Me.csys_decim_fisc.AutoSize = True
        Me.csys_decim_fisc.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.csys_decim_fisc.Location = New System.Drawing.Point(438, 411)
        Me.csys_decim_fisc.Name = "csys_decim_fisc"
        Me.csys_decim_fisc.Size = New System.Drawing.Size(15, 14)
        Me.csys_decim_fisc.TabIndex = 161
        Me.csys_decim_fisc.UseVisualStyleBackColor = True
        '
        'Label91
        '
        Me.Label91.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.Location = New System.Drawing.Point(564, 189)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(70, 28)
        Me.Label91.TabIndex = 158
        Me.Label91.Text = "Aplicar IVA a los productos"
        Me.Label91.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'civa_fa
        '
        Me.civa_fa.AutoSize = True
        Me.civa_fa.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.civa_fa.Location = New System.Drawing.Point(639, 195)
        Me.civa_fa.Name = "civa_fa"
        Me.civa_fa.Size = New System.Drawing.Size(15, 14)
        Me.civa_fa.TabIndex = 157
        Me.civa_fa.Tag = "fsdfsdf"
        Me.civa_fa.UseVisualStyleBackColor = True
        '
        'Label72
        '
        Me.Label72.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.Location = New System.Drawing.Point(55, 158)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(120, 32)
        Me.Label72.TabIndex = 150
        Me.Label72.Text = "Forma de Facturacion:"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'csys_form_fact
        '
        Me.csys_form_fact.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.csys_form_fact.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.csys_form_fact.FormattingEnabled = True
        Me.csys_form_fact.Items.AddRange(New Object() {"SIN FACTURA", "FACTURA PREIMPRESA", "IMPRESORA FISCAL", "FACTURA ELECTRONICA"})
        Me.csys_form_fact.Location = New System.Drawing.Point(181, 163)
        Me.csys_form_fact.Name = "csys_form_fact"
        Me.csys_form_fact.Size = New System.Drawing.Size(272, 22)
        Me.csys_form_fact.TabIndex = 124
        '
        'csys_negocio
        '
        Me.csys_negocio.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.csys_negocio.FormattingEnabled = True
        Me.csys_negocio.Items.AddRange(New Object() {"NO", "SIMPLE", "MULTIPLE"})
        Me.csys_negocio.Location = New System.Drawing.Point(181, 275)
        Me.csys_negocio.Name = "csys_negocio"
        Me.csys_negocio.Size = New System.Drawing.Size(272, 22)
        Me.csys_negocio.TabIndex = 148
        '
        'Label64
        '
        Me.Label64.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(17, 275)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(158, 22)
        Me.Label64.TabIndex = 147
        Me.Label64.Text = "Caja Multiple"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label40
        '
        Me.Label40.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(309, 429)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(126, 22)
        Me.Label40.TabIndex = 140
        Me.Label40.Text = "Valida Cuit de Cliente:"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'csys_val_cuit
        '
        Me.csys_val_cuit.AutoSize = True
        Me.csys_val_cuit.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.csys_val_cuit.Location = New System.Drawing.Point(438, 433)
        Me.csys_val_cuit.Name = "csys_val_cuit"
        Me.csys_val_cuit.Size = New System.Drawing.Size(15, 14)
        Me.csys_val_cuit.TabIndex = 139
        Me.csys_val_cuit.UseVisualStyleBackColor = True
        '
        'csys_port
        '
        Me.csys_port.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.csys_port.Location = New System.Drawing.Point(181, 410)
        Me.csys_port.Name = "csys_port"
        Me.csys_port.Size = New System.Drawing.Size(55, 22)
        Me.csys_port.TabIndex = 138
        Me.csys_port.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label39
        '
        Me.Label39.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(110, 411)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(65, 22)
        Me.Label39.TabIndex = 137
        Me.Label39.Text = "Puerto:"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(17, 350)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(226, 16)
        Me.Label38.TabIndex = 136
        Me.Label38.Text = "Configuracion de Impresora Fiscal"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'csys_imp_fis
        '
        Me.csys_imp_fis.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.csys_imp_fis.FormattingEnabled = True
        Me.csys_imp_fis.Items.AddRange(New Object() {"NO", "SIMPLE", "MULTIPLE"})
        Me.csys_imp_fis.Location = New System.Drawing.Point(181, 379)
        Me.csys_imp_fis.Name = "csys_imp_fis"
        Me.csys_imp_fis.Size = New System.Drawing.Size(272, 22)
        Me.csys_imp_fis.TabIndex = 135
        '
        'Label37
        '
        Me.Label37.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(55, 373)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(120, 32)
        Me.Label37.TabIndex = 134
        Me.Label37.Text = "Impresora Fiscal:"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'csys_can_rem
        '
        Me.csys_can_rem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.csys_can_rem.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.csys_can_rem.FormattingEnabled = True
        Me.csys_can_rem.Items.AddRange(New Object() {"1", "2", "3", "4", "5"})
        Me.csys_can_rem.Location = New System.Drawing.Point(512, 247)
        Me.csys_can_rem.Name = "csys_can_rem"
        Me.csys_can_rem.Size = New System.Drawing.Size(42, 22)
        Me.csys_can_rem.TabIndex = 133
        '
        'Label36
        '
        Me.Label36.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(459, 247)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(47, 23)
        Me.Label36.TabIndex = 132
        Me.Label36.Text = "Copias"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'csys_can_fb
        '
        Me.csys_can_fb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.csys_can_fb.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.csys_can_fb.FormattingEnabled = True
        Me.csys_can_fb.Items.AddRange(New Object() {"1", "2", "3", "4", "5"})
        Me.csys_can_fb.Location = New System.Drawing.Point(512, 219)
        Me.csys_can_fb.Name = "csys_can_fb"
        Me.csys_can_fb.Size = New System.Drawing.Size(42, 22)
        Me.csys_can_fb.TabIndex = 131
        '
        'Label35
        '
        Me.Label35.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(459, 219)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(47, 23)
        Me.Label35.TabIndex = 130
        Me.Label35.Text = "Copias"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'csys_can_fa
        '
        Me.csys_can_fa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.csys_can_fa.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.csys_can_fa.FormattingEnabled = True
        Me.csys_can_fa.Items.AddRange(New Object() {"1", "2", "3", "4", "5"})
        Me.csys_can_fa.Location = New System.Drawing.Point(512, 191)
        Me.csys_can_fa.Name = "csys_can_fa"
        Me.csys_can_fa.Size = New System.Drawing.Size(42, 22)
        Me.csys_can_fa.TabIndex = 129
        '
        'Label34
        '
        Me.Label34.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(459, 191)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(47, 23)
        Me.Label34.TabIndex = 128
        Me.Label34.Text = "Copias"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'csys_imp_rem
        '
        Me.csys_imp_rem.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.csys_imp_rem.FormattingEnabled = True
        Me.csys_imp_rem.Items.AddRange(New Object() {"NO", "SIMPLE", "MULTIPLE"})
        Me.csys_imp_rem.Location = New System.Drawing.Point(181, 247)
        Me.csys_imp_rem.Name = "csys_imp_rem"
        Me.csys_imp_rem.Size = New System.Drawing.Size(272, 22)
        Me.csys_imp_rem.TabIndex = 127
        '
        'Label33
        '
        Me.Label33.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(9, 241)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(166, 32)
        Me.Label33.TabIndex = 126
        Me.Label33.Text = "Impresora Remitos y Presupuestos"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'csys_imp_fb
        '
        Me.csys_imp_fb.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.csys_imp_fb.FormattingEnabled = True
        Me.csys_imp_fb.Items.AddRange(New Object() {"NO", "SIMPLE", "MULTIPLE"})
        Me.csys_imp_fb.Location = New System.Drawing.Point(181, 219)
        Me.csys_imp_fb.Name = "csys_imp_fb"
        Me.csys_imp_fb.Size = New System.Drawing.Size(272, 22)
        Me.csys_imp_fb.TabIndex = 125
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(55, 213)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(120, 32)
        Me.Label32.TabIndex = 124
        Me.Label32.Text = "Impresora Factura B"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'csys_imp_fa
        '
        Me.csys_imp_fa.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.csys_imp_fa.FormattingEnabled = True
        Me.csys_imp_fa.Items.AddRange(New Object() {"NO", "SIMPLE", "MULTIPLE"})
        Me.csys_imp_fa.Location = New System.Drawing.Point(181, 191)
        Me.csys_imp_fa.Name = "csys_imp_fa"
        Me.csys_imp_fa.Size = New System.Drawing.Size(272, 22)
        Me.csys_imp_fa.TabIndex = 123
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(55, 186)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(120, 32)
        Me.Label31.TabIndex = 122
        Me.Label31.Text = "Impresora Factura A"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'csys_caj
        '
        Me.csys_caj.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.csys_caj.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.csys_caj.FormattingEnabled = True
        Me.csys_caj.Items.AddRange(New Object() {"NO", "UNICA", "MULTIPLE"})
        Me.csys_caj.Location = New System.Drawing.Point(181, 125)
        Me.csys_caj.Name = "csys_caj"
        Me.csys_caj.Size = New System.Drawing.Size(85, 22)
        Me.csys_caj.TabIndex = 121
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(55, 119)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(120, 32)
        Me.Label25.TabIndex = 120
        Me.Label25.Text = "Control de Caja"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'csys_dias
        '
        Me.csys_dias.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.csys_dias.Location = New System.Drawing.Point(181, 97)
        Me.csys_dias.Name = "csys_dias"
        Me.csys_dias.Size = New System.Drawing.Size(42, 22)
        Me.csys_dias.TabIndex = 119
        Me.csys_dias.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(17, 93)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(158, 32)
        Me.Label9.TabIndex = 118
        Me.Label9.Text = "Cantidad de dias por defecto"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cdec_sys
        '
        Me.cdec_sys.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cdec_sys.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cdec_sys.FormattingEnabled = True
        Me.cdec_sys.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5"})
        Me.cdec_sys.Location = New System.Drawing.Point(181, 69)
        Me.cdec_sys.Name = "cdec_sys"
        Me.cdec_sys.Size = New System.Drawing.Size(42, 22)
        Me.cdec_sys.TabIndex = 117
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(55, 63)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(120, 32)
        Me.Label19.TabIndex = 114
        Me.Label19.Text = "Cantidad de Decimales"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(6, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(176, 16)
        Me.Label8.TabIndex = 110
        Me.Label8.Text = "Configuracion del Sistema"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ConfBarcode
        '
        Me.ConfBarcode.Controls.Add(Me.Label145)
        Me.ConfBarcode.Controls.Add(Me.cBultoRentabilidad)
        Me.ConfBarcode.Controls.Add(Me.cVuelto)
        Me.ConfBarcode.Controls.Add(Me.Label140)
        Me.ConfBarcode.Controls.Add(Me.cLimitesCtaCte)
        Me.ConfBarcode.Controls.Add(Me.Label139)
        Me.ConfBarcode.Controls.Add(Me.Label138)
        Me.ConfBarcode.Controls.Add(Me.cAlquilerProductos)
        Me.ConfBarcode.Controls.Add(Me.Label132)
        Me.ConfBarcode.Controls.Add(Me.cConsultaPrecioNegRemoto)
        Me.ConfBarcode.Controls.Add(Me.sys_serv)
        Me.ConfBarcode.Controls.Add(Me.lBusquedaIncremental)
        Me.ConfBarcode.Controls.Add(Me.tlista5)
        Me.ConfBarcode.Controls.Add(Me.Label104)
        Me.ConfBarcode.Controls.Add(Me.sys_modprecios)
        Me.ConfBarcode.Controls.Add(Me.tlista4)
        Me.ConfBarcode.Controls.Add(Me.Label54)
        Me.ConfBarcode.Controls.Add(Me.tlista3)
        Me.ConfBarcode.Controls.Add(Me.Label55)
        Me.ConfBarcode.Controls.Add(Me.tlista2)
        Me.ConfBarcode.Controls.Add(Me.Label53)
        Me.ConfBarcode.Controls.Add(Me.tlista1)
        Me.ConfBarcode.Controls.Add(Me.Label41)
        Me.ConfBarcode.Controls.Add(Me.Label13)
        Me.ConfBarcode.Controls.Add(Me.Label10)
        Me.ConfBarcode.Controls.Add(Me.lpesable)
        Me.ConfBarcode.Controls.Add(Me.Label90)
        Me.ConfBarcode.Controls.Add(Me.ctic_balanza)
        Me.ConfBarcode.Controls.Add(Me.Label117)
        Me.ConfBarcode.Controls.Add(Me.Label116)
        Me.ConfBarcode.Controls.Add(Me.imp_rem_pre)
        Me.ConfBarcode.Controls.Add(Me.Label115)
        Me.ConfBarcode.Controls.Add(Me.imp_fact_rem)
        Me.ConfBarcode.Controls.Add(Me.Label92)
        Me.ConfBarcode.Controls.Add(Me.csys_subprod)
        Me.ConfBarcode.Controls.Add(Me.Label80)
        Me.ConfBarcode.Controls.Add(Me.sys_prod)
        Me.ConfBarcode.Controls.Add(Me.Label79)
        Me.ConfBarcode.Controls.Add(Me.sys_precios)
        Me.ConfBarcode.Controls.Add(Me.Label51)
        Me.ConfBarcode.Controls.Add(Me.csys_remimg)
        Me.ConfBarcode.Controls.Add(Me.Label50)
        Me.ConfBarcode.Controls.Add(Me.csys_transp)
        Me.ConfBarcode.Controls.Add(Me.tcod_busq)
        Me.ConfBarcode.Controls.Add(Me.Label78)
        Me.ConfBarcode.Controls.Add(Me.ShapeContainer1)
        Me.ConfBarcode.Controls.Add(Me.Label122)
        Me.ConfBarcode.Location = New System.Drawing.Point(3, 13)
        Me.ConfBarcode.Name = "ConfBarcode"
        Me.ConfBarcode.Size = New System.Drawing.Size(739, 354)
        Me.ConfBarcode.TabIndex = 122
        Me.ConfBarcode.TabStop = False
        '
        'cVuelto
        '
        Me.cVuelto.AutoSize = True
        Me.cVuelto.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cVuelto.Location = New System.Drawing.Point(702, 161)
        Me.cVuelto.Name = "cVuelto"
        Me.cVuelto.Size = New System.Drawing.Size(15, 14)
        Me.cVuelto.TabIndex = 567
        Me.cVuelto.UseVisualStyleBackColor = True
        '
        'Label140
        '
        Me.Label140.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label140.Location = New System.Drawing.Point(418, 157)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(282, 23)
        Me.Label140.TabIndex = 566
        Me.Label140.Text = "Habilitar Modulo Vueltos al cerrar venta"
        Me.Label140.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cLimitesCtaCte
        '
        Me.cLimitesCtaCte.AutoSize = True
        Me.cLimitesCtaCte.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cLimitesCtaCte.Location = New System.Drawing.Point(702, 135)
        Me.cLimitesCtaCte.Name = "cLimitesCtaCte"
        Me.cLimitesCtaCte.Size = New System.Drawing.Size(15, 14)
        Me.cLimitesCtaCte.TabIndex = 565
        Me.cLimitesCtaCte.UseVisualStyleBackColor = True
        '
        'Label139
        '
        Me.Label139.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label139.Location = New System.Drawing.Point(418, 131)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(282, 23)
        Me.Label139.TabIndex = 564
        Me.Label139.Text = "Habilitar limites para Cta Cte Clientes"
        Me.Label139.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label138
        '
        Me.Label138.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label138.Location = New System.Drawing.Point(416, 107)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(282, 23)
        Me.Label138.TabIndex = 562
        Me.Label138.Text = "Modulo de Alquiler de Productos"
        Me.Label138.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cAlquilerProductos
        '
        Me.cAlquilerProductos.AutoSize = True
        Me.cAlquilerProductos.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cAlquilerProductos.Location = New System.Drawing.Point(702, 111)
        Me.cAlquilerProductos.Name = "cAlquilerProductos"
        Me.cAlquilerProductos.Size = New System.Drawing.Size(15, 14)
        Me.cAlquilerProductos.TabIndex = 563
        Me.cAlquilerProductos.UseVisualStyleBackColor = True
        '
        'Label132
        '
        Me.Label132.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label132.Location = New System.Drawing.Point(416, 82)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(282, 23)
        Me.Label132.TabIndex = 560
        Me.Label132.Text = "Consulta de Productos en Negocios Remotos"
        Me.Label132.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cConsultaPrecioNegRemoto
        '
        Me.cConsultaPrecioNegRemoto.AutoSize = True
        Me.cConsultaPrecioNegRemoto.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cConsultaPrecioNegRemoto.Location = New System.Drawing.Point(702, 86)
        Me.cConsultaPrecioNegRemoto.Name = "cConsultaPrecioNegRemoto"
        Me.cConsultaPrecioNegRemoto.Size = New System.Drawing.Size(15, 14)
        Me.cConsultaPrecioNegRemoto.TabIndex = 561
        Me.cConsultaPrecioNegRemoto.UseVisualStyleBackColor = True
        '
        'sys_serv
        '
        Me.sys_serv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.sys_serv.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sys_serv.FormattingEnabled = True
        Me.sys_serv.Items.AddRange(New Object() {"Ninguno", "Servicios", "Optica", "Resto"})
        Me.sys_serv.Location = New System.Drawing.Point(364, 57)
        Me.sys_serv.Name = "sys_serv"
        Me.sys_serv.Size = New System.Drawing.Size(109, 22)
        Me.sys_serv.TabIndex = 559
        Me.sys_serv.TabStop = False
        '
        'lBusquedaIncremental
        '
        Me.lBusquedaIncremental.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.lBusquedaIncremental.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lBusquedaIncremental.Location = New System.Drawing.Point(385, 305)
        Me.lBusquedaIncremental.Name = "lBusquedaIncremental"
        Me.lBusquedaIncremental.Size = New System.Drawing.Size(306, 32)
        Me.lBusquedaIncremental.TabIndex = 558
        '
        'tlista5
        '
        Me.tlista5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tlista5.Location = New System.Drawing.Point(201, 495)
        Me.tlista5.Name = "tlista5"
        Me.tlista5.Size = New System.Drawing.Size(221, 22)
        Me.tlista5.TabIndex = 557
        '
        'Label104
        '
        Me.Label104.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label104.Location = New System.Drawing.Point(75, 494)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(120, 22)
        Me.Label104.TabIndex = 556
        Me.Label104.Text = "Lista de Precios 5"
        Me.Label104.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'sys_modprecios
        '
        Me.sys_modprecios.AutoSize = True
        Me.sys_modprecios.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.sys_modprecios.Location = New System.Drawing.Point(702, 62)
        Me.sys_modprecios.Name = "sys_modprecios"
        Me.sys_modprecios.Size = New System.Drawing.Size(15, 14)
        Me.sys_modprecios.TabIndex = 555
        Me.sys_modprecios.UseVisualStyleBackColor = True
        '
        'tlista4
        '
        Me.tlista4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tlista4.Location = New System.Drawing.Point(201, 467)
        Me.tlista4.Name = "tlista4"
        Me.tlista4.Size = New System.Drawing.Size(221, 22)
        Me.tlista4.TabIndex = 553
        '
        'Label54
        '
        Me.Label54.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(75, 466)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(120, 22)
        Me.Label54.TabIndex = 323
        Me.Label54.Text = "Lista de Precios 4"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tlista3
        '
        Me.tlista3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tlista3.Location = New System.Drawing.Point(201, 438)
        Me.tlista3.Name = "tlista3"
        Me.tlista3.Size = New System.Drawing.Size(221, 22)
        Me.tlista3.TabIndex = 552
        '
        'Label55
        '
        Me.Label55.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(75, 438)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(120, 22)
        Me.Label55.TabIndex = 321
        Me.Label55.Text = "Lista de Precios 3"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tlista2
        '
        Me.tlista2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tlista2.Location = New System.Drawing.Point(201, 410)
        Me.tlista2.Name = "tlista2"
        Me.tlista2.Size = New System.Drawing.Size(221, 22)
        Me.tlista2.TabIndex = 551
        '
        'Label53
        '
        Me.Label53.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(75, 409)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(120, 22)
        Me.Label53.TabIndex = 319
        Me.Label53.Text = "Lista de Precios 2"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tlista1
        '
        Me.tlista1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tlista1.Location = New System.Drawing.Point(201, 381)
        Me.tlista1.Name = "tlista1"
        Me.tlista1.Size = New System.Drawing.Size(221, 22)
        Me.tlista1.TabIndex = 550
        '
        'Label41
        '
        Me.Label41.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(75, 381)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(120, 22)
        Me.Label41.TabIndex = 317
        Me.Label41.Text = "Lista de Precios 1"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(17, 355)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(228, 16)
        Me.Label13.TabIndex = 316
        Me.Label13.Text = "Configuracion de Listas de Precios"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(17, 27)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(253, 16)
        Me.Label10.TabIndex = 314
        Me.Label10.Text = "Configuracion de Modulos del Sistema"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lpesable
        '
        Me.lpesable.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.lpesable.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub

End Class
