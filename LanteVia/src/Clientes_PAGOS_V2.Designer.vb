<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Clientes_PAGOS_V2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Clientes_PAGOS_V2))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.bBotonNuevo = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.bvalidarPago = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.menuGuardar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.grilla = New System.Windows.Forms.DataGridView
        Me.tobs = New System.Windows.Forms.TextBox
        Me.lsaldo = New System.Windows.Forms.Label
        Me.ccaja = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.lClieID = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.menuContextRemitos = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.VerEstadoDeCuentaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EliminarRemitoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.bAgregoCheque = New System.Windows.Forms.Button
        Me.bAgregoFormaPago = New System.Windows.Forms.Button
        Me.bAgregoRemito = New System.Windows.Forms.Button
        Me.grilla_fpago = New System.Windows.Forms.DataGridView
        Me.FormaPago = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Detalle = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Transaccion = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.prod_desc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.menuContextFPago = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.grilla_remitos = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Pago = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.tclie = New System.Windows.Forms.TextBox
        Me.bcliente = New System.Windows.Forms.Button
        Me.cimp = New System.Windows.Forms.CheckBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.lTotalFormasPago = New System.Windows.Forms.Label
        Me.lsaldofavor = New System.Windows.Forms.Label
        Me.lTotalRemitoPagar = New System.Windows.Forms.Label
        Me.lTotalRemitoDeuda = New System.Windows.Forms.Label
        Me.timpEfe = New LanteVia.NumericTextBox
        Me.timpTot = New LanteVia.NumericTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.menuContextRemitos.SuspendLayout()
        CType(Me.grilla_fpago, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.menuContextFPago.SuspendLayout()
        CType(Me.grilla_remitos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.bBotonNuevo, Me.ToolStripSeparator3, Me.bvalidarPago, Me.ToolStripSeparator4, Me.menuGuardar, Me.ToolStripSeparator2})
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
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape2, Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(781, 647)
        Me.ShapeContainer1.TabIndex = 104
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape2
        '
        Me.LineShape2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 8
        Me.LineShape2.X2 = 764
        Me.LineShape2.Y1 = 514
        Me.LineShape2.Y2 = 514
        '
        'LineShape1
        '
        Me.LineShape1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 6
        Me.LineShape1.X2 = 762
        Me.LineShape1.Y1 = 84
        Me.LineShape1.Y2 = 84
        '
        'grilla
        '
        Me.grilla.AllowUserToAddRows = False
        Me.grilla.AllowUserToDeleteRows = False
        Me.grilla.AllowUserToOrderColumns = True
        Me.grilla.AllowUserToResizeRows = False
        Me.grilla.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.grilla.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.ActiveBorder
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grilla.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.grilla.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grilla.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grilla.Location = New System.Drawing.Point(159, 428)
        Me.grilla.MultiSelect = False
        Me.grilla.Name = "grilla"
        Me.grilla.ReadOnly = True
        Me.grilla.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.ActiveBorder
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grilla.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.grilla.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grilla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla.Size = New System.Drawing.Size(563, 78)
        Me.grilla.StandardTab = True
        Me.grilla.TabIndex = 146
        Me.grilla.TabStop = False
        '
        'tobs
        '
        Me.tobs.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.tobs.Location = New System.Drawing.Point(159, 525)
        Me.tobs.Multiline = True
        Me.tobs.Name = "tobs"
        Me.tobs.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tobs.Size = New System.Drawing.Size(563, 39)
        Me.tobs.TabIndex = 10
        '
        'lsaldo
        '
        Me.lsaldo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsaldo.ForeColor = System.Drawing.Color.Maroon
        Me.lsaldo.Location = New System.Drawing.Point(417, 123)
        Me.lsaldo.Name = "lsaldo"
        Me.lsaldo.Size = New System.Drawing.Size(239, 16)
        Me.lsaldo.TabIndex = 153
        Me.lsaldo.Text = "Saldo"
        Me.lsaldo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ccaja
        '
        Me.ccaja.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.ccaja.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ccaja.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ccaja.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ccaja.FormattingEnabled = True
        Me.ccaja.Items.AddRange(New Object() {"SI", "NO"})
        Me.ccaja.Location = New System.Drawing.Point(696, 49)
        Me.ccaja.Name = "ccaja"
        Me.ccaja.Size = New System.Drawing.Size(57, 22)
        Me.ccaja.TabIndex = 11
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(615, 53)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(69, 15)
        Me.Label9.TabIndex = 155
        Me.Label9.Text = "Afecta Caja"
        '
        'lClieID
        '
        Me.lClieID.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lClieID.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lClieID.Location = New System.Drawing.Point(159, 123)
        Me.lClieID.Name = "lClieID"
        Me.lClieID.Size = New System.Drawing.Size(271, 16)
        Me.lClieID.TabIndex = 161
        Me.lClieID.Text = "Cliente #"
        Me.lClieID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 151)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(146, 16)
        Me.Label2.TabIndex = 167
        Me.Label2.Text = "Remitos"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(5, 177)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(150, 58)
        Me.Label3.TabIndex = 168
        Me.Label3.Text = "Ingrese los remitos que desea incorporar al pago, utilizando el boton derecho de" & _
            "l mouse"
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
        Me.Label7.Location = New System.Drawing.Point(5, 447)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(150, 36)
        Me.Label7.TabIndex = 171
        Me.Label7.Text = "Ingrese todos los cheques recibids"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 323)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(147, 49)
        Me.Label10.TabIndex = 174
        Me.Label10.Text = "Ingrese las formas de pagos (Efectivo, Tarjetas de Credito / Debito, etc)"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(7, 298)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(148, 16)
        Me.Label11.TabIndex = 173
        Me.Label11.Text = "Formas de Pago"
        '
        'bAgregoCheque
        '
        Me.bAgregoCheque.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.bAgregoCheque.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.bAgregoCheque.Image = My.Resources.Resources.add_icon16x16
        Me.bAgregoCheque.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bAgregoCheque.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.bAgregoCheque.Location = New System.Drawing.Point(728, 426)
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
        Me.bAgregoFormaPago.Location = New System.Drawing.Point(728, 309)
        Me.bAgregoFormaPago.Name = "bAgregoFormaPago"
        Me.bAgregoFormaPago.Size = New System.Drawing.Size(25, 21)
        Me.bAgregoFormaPago.TabIndex = 176
        Me.bAgregoFormaPago.TabStop = False
        Me.bAgregoFormaPago.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bAgregoFormaPago.UseVisualStyleBackColor = True
        '
        'bAgregoRemito
        '
        Me.bAgregoRemito.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.bAgregoRemito.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.bAgregoRemito.Image = My.Resources.Resources.add_icon16x16
        Me.bAgregoRemito.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bAgregoRemito.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.bAgregoRemito.Location = New System.Drawing.Point(728, 151)
        Me.bAgregoRemito.Name = "bAgregoRemito"
        Me.bAgregoRemito.Size = New System.Drawing.Size(25, 21)
        Me.bAgregoRemito.TabIndex = 175
        Me.bAgregoRemito.TabStop = False
        Me.bAgregoRemito.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bAgregoRemito.UseVisualStyleBackColor = True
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
        Me.grilla_fpago.Location = New System.Drawing.Point(159, 309)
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
        'grilla_remitos
        '
        Me.grilla_remitos.AllowUserToAddRows = False
        Me.grilla_remitos.AllowUserToDeleteRows = False
        Me.grilla_remitos.AllowUserToOrderColumns = True
        Me.grilla_remitos.AllowUserToResizeRows = False
        Me.grilla_remitos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grilla_remitos.ColumnHeadersHeight = 22
        Me.grilla_remitos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.grilla_remitos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.Pago})
        Me.grilla_remitos.ContextMenuStrip = Me.menuContextRemitos
        Me.grilla_remitos.Location = New System.Drawing.Point(159, 151)
        Me.grilla_remitos.MultiSelect = False
        Me.grilla_remitos.Name = "grilla_remitos"
        Me.grilla_remitos.ReadOnly = True
        Me.grilla_remitos.RowHeadersWidth = 10
        Me.grilla_remitos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla_remitos.Size = New System.Drawing.Size(563, 118)
        Me.grilla_remitos.TabIndex = 230
        Me.grilla_remitos.TabStop = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Remito #"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 70
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Fecha"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 120
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Tipo"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 120
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Importe"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 110
        '
        'Pago
        '
        Me.Pago.HeaderText = "Pago"
        Me.Pago.Name = "Pago"
        Me.Pago.ReadOnly = True
        Me.Pago.Width = 110
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(7, 100)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(146, 16)
        Me.Label6.TabIndex = 231
        Me.Label6.Text = "Cliente"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(7, 428)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(148, 16)
        Me.Label5.TabIndex = 232
        Me.Label5.Text = "Cheques"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(7, 528)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(148, 16)
        Me.Label8.TabIndex = 233
        Me.Label8.Text = "Observaciones"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 608)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(148, 16)
        Me.Label1.TabIndex = 234
        Me.Label1.Text = "Total Pagos $"
        '
        'tclie
        '
        Me.tclie.Enabled = False
        Me.tclie.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tclie.Location = New System.Drawing.Point(159, 97)
        Me.tclie.Name = "tclie"
        Me.tclie.Size = New System.Drawing.Size(497, 22)
        Me.tclie.TabIndex = 235
        '
        'bcliente
        '
        Me.bcliente.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.bcliente.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.bcliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.35!)
        Me.bcliente.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bcliente.Location = New System.Drawing.Point(662, 97)
        Me.bcliente.Name = "bcliente"
        Me.bcliente.Size = New System.Drawing.Size(91, 23)
        Me.bcliente.TabIndex = 236
        Me.bcliente.TabStop = False
        Me.bcliente.Text = "Busca Cliente"
        Me.bcliente.UseVisualStyleBackColor = True
        '
        'cimp
        '
        Me.cimp.AutoSize = True
        Me.cimp.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cimp.Checked = True
        Me.cimp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cimp.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cimp.Location = New System.Drawing.Point(578, 25)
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
        Me.Label12.Location = New System.Drawing.Point(3, 574)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(148, 16)
        Me.Label12.TabIndex = 241
        Me.Label12.Text = "Pago en Efectivo $"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(574, 570)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(148, 16)
        Me.Label13.TabIndex = 242
        '
        'lTotalFormasPago
        '
        Me.lTotalFormasPago.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lTotalFormasPago.Location = New System.Drawing.Point(507, 401)
        Me.lTotalFormasPago.Name = "lTotalFormasPago"
        Me.lTotalFormasPago.Size = New System.Drawing.Size(215, 16)
        Me.lTotalFormasPago.TabIndex = 243
        Me.lTotalFormasPago.Text = "Total $ 0"
        Me.lTotalFormasPago.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lsaldofavor
        '
        Me.lsaldofavor.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsaldofavor.ForeColor = System.Drawing.Color.Maroon
        Me.lsaldofavor.Location = New System.Drawing.Point(283, 579)
        Me.lsaldofavor.Name = "lsaldofavor"
        Me.lsaldofavor.Size = New System.Drawing.Size(163, 16)
        Me.lsaldofavor.TabIndex = 246
        Me.lsaldofavor.Text = "Saldo a Favor $XXXXX"
        Me.lsaldofavor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lTotalRemitoPagar
        '
        Me.lTotalRemitoPagar.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lTotalRemitoPagar.Location = New System.Drawing.Point(447, 272)
        Me.lTotalRemitoPagar.Name = "lTotalRemitoPagar"
        Me.lTotalRemitoPagar.Size = New System.Drawing.Size(275, 16)
        Me.lTotalRemitoPagar.TabIndex = 248
        Me.lTotalRemitoPagar.Text = "Total a Pagar $"
        Me.lTotalRemitoPagar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lTotalRemitoDeuda
        '
        Me.lTotalRemitoDeuda.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lTotalRemitoDeuda.Location = New System.Drawing.Point(159, 272)
        Me.lTotalRemitoDeuda.Name = "lTotalRemitoDeuda"
        Me.lTotalRemitoDeuda.Size = New System.Drawing.Size(282, 16)
        Me.lTotalRemitoDeuda.TabIndex = 247
        Me.lTotalRemitoDeuda.Text = "Total Deuda $"
        Me.lTotalRemitoDeuda.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'timpEfe
        '
        Me.timpEfe.AllowSpace = False
        Me.timpEfe.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.timpEfe.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timpEfe.Location = New System.Drawing.Point(159, 570)
        Me.timpEfe.MaxLength = 9
        Me.timpEfe.Name = "timpEfe"
        Me.timpEfe.Size = New System.Drawing.Size(118, 29)
        Me.timpEfe.TabIndex = 240
        Me.timpEfe.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'timpTot
        '
        Me.timpTot.AllowSpace = False
        Me.timpTot.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.timpTot.Enabled = False
        Me.timpTot.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timpTot.Location = New System.Drawing.Point(159, 605)
        Me.timpTot.MaxLength = 9
        Me.timpTot.Name = "timpTot"
        Me.timpTot.Size = New System.Drawing.Size(118, 29)
        Me.timpTot.TabIndex = 0
        Me.timpTot.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(7, 34)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(334, 48)
        Me.Label4.TabIndex = 249
        Me.Label4.Text = "Ingrese los datos correspondientes al pago del cliente.          Presione el bo" & _
            "ton Guardar para aplicar los cambios.                    Presione Validar im" & _
            "porte para acomodar el monto de cada remito"
        '
        'Clientes_PAGOS_V2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(781, 647)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lTotalRemitoPagar)
        Me.Controls.Add(Me.lTotalRemitoDeuda)
        Me.Controls.Add(Me.lsaldofavor)
        Me.Controls.Add(Me.lTotalFormasPago)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.timpEfe)
        Me.Controls.Add(Me.cimp)
        Me.Controls.Add(Me.bcliente)
        Me.Controls.Add(Me.tclie)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.grilla_remitos)
        Me.Controls.Add(Me.grilla_fpago)
        Me.Controls.Add(Me.bAgregoCheque)
        Me.Controls.Add(Me.bAgregoFormaPago)
        Me.Controls.Add(Me.bAgregoRemito)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lClieID)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ccaja)
        Me.Controls.Add(Me.lsaldo)
        Me.Controls.Add(Me.tobs)
        Me.Controls.Add(Me.grilla)
        Me.Controls.Add(Me.timpTot)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Clientes_PAGOS_V2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PAGO DE CTA CTE DE CLIENTES"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.menuContextRemitos.ResumeLayout(False)
        CType(Me.grilla_fpago, System.ComponentModel.ISupportInitialize).EndInit()
        Me.menuContextFPago.ResumeLayout(False)
        CType(Me.grilla_remitos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents timpTot As NumericTextBox
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents grilla As System.Windows.Forms.DataGridView
    Friend WithEvents menuGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tobs As System.Windows.Forms.TextBox
    Friend WithEvents lsaldo As System.Windows.Forms.Label
    Friend WithEvents ccaja As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lClieID As System.Windows.Forms.Label
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents menuContextRemitos As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents VerEstadoDeCuentaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EliminarRemitoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents bAgregoRemito As System.Windows.Forms.Button
    Friend WithEvents bAgregoFormaPago As System.Windows.Forms.Button
    Friend WithEvents bAgregoCheque As System.Windows.Forms.Button
    Friend WithEvents grilla_fpago As System.Windows.Forms.DataGridView
    Friend WithEvents grilla_remitos As System.Windows.Forms.DataGridView
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tclie As System.Windows.Forms.TextBox
    Friend WithEvents bcliente As System.Windows.Forms.Button
    Friend WithEvents cimp As System.Windows.Forms.CheckBox
    Friend WithEvents FormaPago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Detalle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Transaccion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents prod_desc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents timpEfe As NumericTextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lTotalFormasPago As System.Windows.Forms.Label
    Friend WithEvents menuContextFPago As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bBotonNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lsaldofavor As System.Windows.Forms.Label
    Friend WithEvents lTotalRemitoPagar As System.Windows.Forms.Label
    Friend WithEvents lTotalRemitoDeuda As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Pago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents bvalidarPago As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
End Class
