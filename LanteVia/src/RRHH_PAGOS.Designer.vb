<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RRHH_PAGOS
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RRHH_PAGOS))
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.bBotonNuevo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.bvalidarPago = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuGuardar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.grilla = New System.Windows.Forms.DataGridView()
        Me.tobs = New System.Windows.Forms.TextBox()
        Me.lClieID = New System.Windows.Forms.Label()
        Me.menuContextRemitos = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.VerEstadoDeCuentaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminarRemitoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.grilla_fpago = New System.Windows.Forms.DataGridView()
        Me.FormaPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Detalle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Transaccion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.prod_desc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.menuContextFPago = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tclie = New System.Windows.Forms.TextBox()
        Me.bProveedor = New System.Windows.Forms.Button()
        Me.cimp = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lTotalFormasPago = New System.Windows.Forms.Label()
        Me.bbuscoCheque = New System.Windows.Forms.Button()
        Me.bAgregoCheque = New System.Windows.Forms.Button()
        Me.bAgregoFormaPago = New System.Windows.Forms.Button()
        Me.timpEfe = New LanteVia.NumericTextBox()
        Me.timpTot = New LanteVia.NumericTextBox()
        Me.tconcepto = New System.Windows.Forms.ComboBox()
        Me.tperiodo = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.menuContextRemitos.SuspendLayout()
        CType(Me.grilla_fpago, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.menuContextFPago.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(7, 36)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(334, 48)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Ingrese los datos correspondientes al pago del Empleado, luego presione el boton " &
    "Guardar para aplicar los cambios.                    Presione Validar importe para ac" &
    "omodar el monto de cada remito"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.bBotonNuevo, Me.ToolStripSeparator3, Me.bvalidarPago, Me.ToolStripSeparator4, Me.menuGuardar, Me.ToolStripSeparator2, Me.ToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(781, 25)
        Me.ToolStrip1.TabIndex = 15
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'bBotonNuevo
        '
        Me.bBotonNuevo.Image = My.Resources.Resources.nuevo
        Me.bBotonNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bBotonNuevo.Name = "bBotonNuevo"
        Me.bBotonNuevo.Size = New System.Drawing.Size(62, 22)
        Me.bBotonNuevo.Text = "Nuevo"
        Me.bBotonNuevo.ToolTipText = "Guardar Datos"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'bvalidarPago
        '
        Me.bvalidarPago.Image = My.Resources.Resources.altaprod
        Me.bvalidarPago.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bvalidarPago.Name = "bvalidarPago"
        Me.bvalidarPago.Size = New System.Drawing.Size(107, 22)
        Me.bvalidarPago.Text = "Validar Importe"
        Me.bvalidarPago.ToolTipText = "Guardar Datos"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'menuGuardar
        '
        Me.menuGuardar.Image = My.Resources.Resources.disk_blue
        Me.menuGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuGuardar.Name = "menuGuardar"
        Me.menuGuardar.Size = New System.Drawing.Size(69, 22)
        Me.menuGuardar.Text = "Guardar"
        Me.menuGuardar.ToolTipText = "Guardar Datos"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton1.Image = My.Resources.Resources.help2
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.ToolTipText = "Ayuda"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape2, Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(781, 595)
        Me.ShapeContainer1.TabIndex = 104
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape2
        '
        Me.LineShape2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 17
        Me.LineShape2.X2 = 773
        Me.LineShape2.Y1 = 393
        Me.LineShape2.Y2 = 393
        '
        'LineShape1
        '
        Me.LineShape1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 6
        Me.LineShape1.X2 = 762
        Me.LineShape1.Y1 = 90
        Me.LineShape1.Y2 = 90
        '
        'grilla
        '
        Me.grilla.AllowUserToAddRows = False
        Me.grilla.AllowUserToDeleteRows = False
        Me.grilla.AllowUserToOrderColumns = True
        Me.grilla.AllowUserToResizeRows = False
        Me.grilla.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.grilla.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.ActiveBorder
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grilla.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grilla.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grilla.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grilla.Location = New System.Drawing.Point(161, 283)
        Me.grilla.MultiSelect = False
        Me.grilla.Name = "grilla"
        Me.grilla.ReadOnly = True
        Me.grilla.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.ActiveBorder
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grilla.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grilla.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grilla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla.Size = New System.Drawing.Size(563, 97)
        Me.grilla.StandardTab = True
        Me.grilla.TabIndex = 146
        Me.grilla.TabStop = False
        '
        'tobs
        '
        Me.tobs.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.tobs.Location = New System.Drawing.Point(159, 472)
        Me.tobs.Multiline = True
        Me.tobs.Name = "tobs"
        Me.tobs.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tobs.Size = New System.Drawing.Size(563, 39)
        Me.tobs.TabIndex = 2
        '
        'lClieID
        '
        Me.lClieID.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lClieID.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lClieID.Location = New System.Drawing.Point(159, 123)
        Me.lClieID.Name = "lClieID"
        Me.lClieID.Size = New System.Drawing.Size(271, 16)
        Me.lClieID.TabIndex = 161
        Me.lClieID.Text = "Empleado #"
        Me.lClieID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'menuContextRemitos
        '
        Me.menuContextRemitos.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VerEstadoDeCuentaToolStripMenuItem, Me.EliminarRemitoToolStripMenuItem})
        Me.menuContextRemitos.Name = "ContextMenuStrip1"
        Me.menuContextRemitos.Size = New System.Drawing.Size(159, 48)
        '
        'VerEstadoDeCuentaToolStripMenuItem
        '
        Me.VerEstadoDeCuentaToolStripMenuItem.Image = My.Resources.Resources.agregar
        Me.VerEstadoDeCuentaToolStripMenuItem.Name = "VerEstadoDeCuentaToolStripMenuItem"
        Me.VerEstadoDeCuentaToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.VerEstadoDeCuentaToolStripMenuItem.Text = "Agregar Remito"
        '
        'EliminarRemitoToolStripMenuItem
        '
        Me.EliminarRemitoToolStripMenuItem.Image = My.Resources.Resources.delete2
        Me.EliminarRemitoToolStripMenuItem.Name = "EliminarRemitoToolStripMenuItem"
        Me.EliminarRemitoToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.EliminarRemitoToolStripMenuItem.Text = "Eliminar Remito"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(7, 302)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(150, 36)
        Me.Label7.TabIndex = 171
        Me.Label7.Text = "Ingrese todos los cheques recibids"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 181)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(147, 49)
        Me.Label10.TabIndex = 174
        Me.Label10.Text = "Ingrese las formas de pagos (Efectivo, Tarjetas de Credito / Debito, etc)"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(7, 156)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(148, 16)
        Me.Label11.TabIndex = 173
        Me.Label11.Text = "Formas de Pago"
        '
        'grilla_fpago
        '
        Me.grilla_fpago.AllowUserToAddRows = False
        Me.grilla_fpago.AllowUserToDeleteRows = False
        Me.grilla_fpago.AllowUserToOrderColumns = True
        Me.grilla_fpago.AllowUserToResizeRows = False
        Me.grilla_fpago.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grilla_fpago.ColumnHeadersHeight = 22
        Me.grilla_fpago.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.grilla_fpago.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FormaPago, Me.Detalle, Me.Transaccion, Me.prod_desc})
        Me.grilla_fpago.ContextMenuStrip = Me.menuContextFPago
        Me.grilla_fpago.Location = New System.Drawing.Point(159, 156)
        Me.grilla_fpago.MultiSelect = False
        Me.grilla_fpago.Name = "grilla_fpago"
        Me.grilla_fpago.RowHeadersWidth = 10
        Me.grilla_fpago.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla_fpago.Size = New System.Drawing.Size(563, 90)
        Me.grilla_fpago.TabIndex = 229
        Me.grilla_fpago.TabStop = False
        '
        'FormaPago
        '
        Me.FormaPago.HeaderText = "F.Pago"
        Me.FormaPago.Name = "FormaPago"
        Me.FormaPago.ReadOnly = True
        Me.FormaPago.Width = 150
        '
        'Detalle
        '
        Me.Detalle.HeaderText = "Detalle"
        Me.Detalle.Name = "Detalle"
        Me.Detalle.ReadOnly = True
        Me.Detalle.Width = 150
        '
        'Transaccion
        '
        Me.Transaccion.HeaderText = "Transaccion"
        Me.Transaccion.Name = "Transaccion"
        Me.Transaccion.ReadOnly = True
        Me.Transaccion.Width = 130
        '
        'prod_desc
        '
        Me.prod_desc.HeaderText = "Importe"
        Me.prod_desc.Name = "prod_desc"
        Me.prod_desc.ReadOnly = True
        Me.prod_desc.Width = 80
        '
        'menuContextFPago
        '
        Me.menuContextFPago.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2})
        Me.menuContextFPago.Name = "ContextMenuStrip1"
        Me.menuContextFPago.Size = New System.Drawing.Size(201, 48)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Image = My.Resources.Resources.agregar
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(200, 22)
        Me.ToolStripMenuItem1.Text = "Agregar Forma de Pago"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Image = My.Resources.Resources.delete2
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(200, 22)
        Me.ToolStripMenuItem2.Text = "Eliminar Forma de Pago"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(7, 102)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(146, 16)
        Me.Label6.TabIndex = 231
        Me.Label6.Text = "Empleado"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(9, 282)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(148, 16)
        Me.Label5.TabIndex = 232
        Me.Label5.Text = "Cheques"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(7, 475)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(148, 16)
        Me.Label8.TabIndex = 233
        Me.Label8.Text = "Observaciones"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 555)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(148, 16)
        Me.Label1.TabIndex = 234
        Me.Label1.Text = "Total Pagos $"
        '
        'tclie
        '
        Me.tclie.Enabled = False
        Me.tclie.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tclie.Location = New System.Drawing.Point(159, 99)
        Me.tclie.Name = "tclie"
        Me.tclie.Size = New System.Drawing.Size(497, 22)
        Me.tclie.TabIndex = 235
        '
        'bProveedor
        '
        Me.bProveedor.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.bProveedor.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.bProveedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.35!)
        Me.bProveedor.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bProveedor.Location = New System.Drawing.Point(662, 99)
        Me.bProveedor.Name = "bProveedor"
        Me.bProveedor.Size = New System.Drawing.Size(91, 23)
        Me.bProveedor.TabIndex = 236
        Me.bProveedor.TabStop = False
        Me.bProveedor.Text = "Buscar"
        Me.bProveedor.UseVisualStyleBackColor = True
        '
        'cimp
        '
        Me.cimp.AutoSize = True
        Me.cimp.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cimp.Checked = True
        Me.cimp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cimp.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cimp.Location = New System.Drawing.Point(577, 56)
        Me.cimp.Name = "cimp"
        Me.cimp.Size = New System.Drawing.Size(175, 19)
        Me.cimp.TabIndex = 237
        Me.cimp.Text = "Imprimir Recibo al Guardar"
        Me.cimp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cimp.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(3, 521)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(148, 16)
        Me.Label12.TabIndex = 241
        Me.Label12.Text = "Pago en Efectivo $"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(574, 573)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(148, 16)
        Me.Label13.TabIndex = 242
        '
        'lTotalFormasPago
        '
        Me.lTotalFormasPago.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lTotalFormasPago.Location = New System.Drawing.Point(507, 255)
        Me.lTotalFormasPago.Name = "lTotalFormasPago"
        Me.lTotalFormasPago.Size = New System.Drawing.Size(215, 16)
        Me.lTotalFormasPago.TabIndex = 243
        Me.lTotalFormasPago.Text = "Total $ 0"
        Me.lTotalFormasPago.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'bbuscoCheque
        '
        Me.bbuscoCheque.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.bbuscoCheque.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.bbuscoCheque.Image = My.Resources.Resources.find
        Me.bbuscoCheque.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bbuscoCheque.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.bbuscoCheque.Location = New System.Drawing.Point(730, 359)
        Me.bbuscoCheque.Name = "bbuscoCheque"
        Me.bbuscoCheque.Size = New System.Drawing.Size(25, 21)
        Me.bbuscoCheque.TabIndex = 246
        Me.bbuscoCheque.TabStop = False
        Me.bbuscoCheque.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bbuscoCheque.UseVisualStyleBackColor = True
        Me.bbuscoCheque.Visible = False
        '
        'bAgregoCheque
        '
        Me.bAgregoCheque.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.bAgregoCheque.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.bAgregoCheque.Image = My.Resources.Resources.add_icon16x16
        Me.bAgregoCheque.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bAgregoCheque.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.bAgregoCheque.Location = New System.Drawing.Point(730, 283)
        Me.bAgregoCheque.Name = "bAgregoCheque"
        Me.bAgregoCheque.Size = New System.Drawing.Size(25, 21)
        Me.bAgregoCheque.TabIndex = 177
        Me.bAgregoCheque.TabStop = False
        Me.bAgregoCheque.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bAgregoCheque.UseVisualStyleBackColor = True
        '
        'bAgregoFormaPago
        '
        Me.bAgregoFormaPago.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.bAgregoFormaPago.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.bAgregoFormaPago.Image = My.Resources.Resources.add_icon16x16
        Me.bAgregoFormaPago.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bAgregoFormaPago.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.bAgregoFormaPago.Location = New System.Drawing.Point(728, 156)
        Me.bAgregoFormaPago.Name = "bAgregoFormaPago"
        Me.bAgregoFormaPago.Size = New System.Drawing.Size(25, 21)
        Me.bAgregoFormaPago.TabIndex = 176
        Me.bAgregoFormaPago.TabStop = False
        Me.bAgregoFormaPago.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bAgregoFormaPago.UseVisualStyleBackColor = True
        '
        'timpEfe
        '
        Me.timpEfe.AllowSpace = False
        Me.timpEfe.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.timpEfe.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timpEfe.Location = New System.Drawing.Point(159, 517)
        Me.timpEfe.MaxLength = 9
        Me.timpEfe.Name = "timpEfe"
        Me.timpEfe.Size = New System.Drawing.Size(118, 29)
        Me.timpEfe.TabIndex = 3
        Me.timpEfe.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'timpTot
        '
        Me.timpTot.AllowSpace = False
        Me.timpTot.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.timpTot.Enabled = False
        Me.timpTot.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timpTot.Location = New System.Drawing.Point(159, 552)
        Me.timpTot.MaxLength = 9
        Me.timpTot.Name = "timpTot"
        Me.timpTot.Size = New System.Drawing.Size(118, 29)
        Me.timpTot.TabIndex = 0
        Me.timpTot.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tconcepto
        '
        Me.tconcepto.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tconcepto.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.tconcepto.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.tconcepto.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tconcepto.FormattingEnabled = True
        Me.tconcepto.Items.AddRange(New Object() {"HABERES", "ADELANTO", "HORAS EXTRA"})
        Me.tconcepto.Location = New System.Drawing.Point(159, 413)
        Me.tconcepto.Name = "tconcepto"
        Me.tconcepto.Size = New System.Drawing.Size(565, 24)
        Me.tconcepto.TabIndex = 0
        '
        'tperiodo
        '
        Me.tperiodo.CalendarFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tperiodo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tperiodo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.tperiodo.Location = New System.Drawing.Point(159, 443)
        Me.tperiodo.Name = "tperiodo"
        Me.tperiodo.Size = New System.Drawing.Size(106, 22)
        Me.tperiodo.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 444)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(148, 16)
        Me.Label2.TabIndex = 250
        Me.Label2.Text = "Periodo"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(7, 415)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(148, 16)
        Me.Label3.TabIndex = 251
        Me.Label3.Text = "Concepto"
        '
        'RRHH_PAGOS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(781, 595)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tperiodo)
        Me.Controls.Add(Me.tconcepto)
        Me.Controls.Add(Me.bbuscoCheque)
        Me.Controls.Add(Me.lTotalFormasPago)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.timpEfe)
        Me.Controls.Add(Me.cimp)
        Me.Controls.Add(Me.bProveedor)
        Me.Controls.Add(Me.tclie)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.grilla_fpago)
        Me.Controls.Add(Me.bAgregoCheque)
        Me.Controls.Add(Me.bAgregoFormaPago)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lClieID)
        Me.Controls.Add(Me.tobs)
        Me.Controls.Add(Me.grilla)
        Me.Controls.Add(Me.timpTot)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RRHH_PAGOS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GESTON DE PAGOS"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.menuContextRemitos.ResumeLayout(False)
        CType(Me.grilla_fpago, System.ComponentModel.ISupportInitialize).EndInit()
        Me.menuContextFPago.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents timpTot As LanteVia.NumericTextBox
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents grilla As System.Windows.Forms.DataGridView
    Friend WithEvents menuGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tobs As System.Windows.Forms.TextBox
    Friend WithEvents lClieID As System.Windows.Forms.Label
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents menuContextRemitos As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents VerEstadoDeCuentaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EliminarRemitoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents bAgregoFormaPago As System.Windows.Forms.Button
    Friend WithEvents bAgregoCheque As System.Windows.Forms.Button
    Friend WithEvents grilla_fpago As System.Windows.Forms.DataGridView
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tclie As System.Windows.Forms.TextBox
    Friend WithEvents bProveedor As System.Windows.Forms.Button
    Friend WithEvents cimp As System.Windows.Forms.CheckBox
    Friend WithEvents FormaPago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Detalle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Transaccion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents prod_desc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents timpEfe As LanteVia.NumericTextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lTotalFormasPago As System.Windows.Forms.Label
    Friend WithEvents menuContextFPago As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bBotonNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents bvalidarPago As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents bbuscoCheque As System.Windows.Forms.Button
    Friend WithEvents tconcepto As System.Windows.Forms.ComboBox
    Friend WithEvents tperiodo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
