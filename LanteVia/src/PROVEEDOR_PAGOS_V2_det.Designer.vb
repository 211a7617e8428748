<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PROVEEDOR_PAGOS_V2_det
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PROVEEDOR_PAGOS_V2_det))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.gFP_TAR = New System.Windows.Forms.GroupBox()
        Me.timptar = New System.Windows.Forms.TextBox()
        Me.lcomb2 = New System.Windows.Forms.Label()
        Me.l1 = New System.Windows.Forms.Label()
        Me.ctar = New System.Windows.Forms.ComboBox()
        Me.l2 = New System.Windows.Forms.Label()
        Me.tpostnet = New System.Windows.Forms.TextBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuAplicar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.bAdmin = New System.Windows.Forms.ToolStripButton()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cfpago = New System.Windows.Forms.ComboBox()
        Me.gFP_EFE = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.timpefe = New System.Windows.Forms.TextBox()
        Me.gFP_TRANS = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cbco = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ttransac = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.timptrans = New System.Windows.Forms.TextBox()
        Me.gFP_otros = New System.Windows.Forms.GroupBox()
        Me.timpotros = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.totros_det = New System.Windows.Forms.TextBox()
        Me.gFP_ret = New System.Windows.Forms.GroupBox()
        Me.timpret = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ttiporet = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tdet_ret = New System.Windows.Forms.TextBox()
        Me.gFP_TAR.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gFP_EFE.SuspendLayout()
        Me.gFP_TRANS.SuspendLayout()
        Me.gFP_otros.SuspendLayout()
        Me.gFP_ret.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(170, 28)
        Me.Label2.TabIndex = 86
        Me.Label2.Text = "ALTA DE PAGO"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gFP_TAR
        '
        Me.gFP_TAR.Controls.Add(Me.timptar)
        Me.gFP_TAR.Controls.Add(Me.lcomb2)
        Me.gFP_TAR.Controls.Add(Me.l1)
        Me.gFP_TAR.Controls.Add(Me.ctar)
        Me.gFP_TAR.Controls.Add(Me.l2)
        Me.gFP_TAR.Controls.Add(Me.tpostnet)
        Me.gFP_TAR.Location = New System.Drawing.Point(322, 177)
        Me.gFP_TAR.Name = "gFP_TAR"
        Me.gFP_TAR.Size = New System.Drawing.Size(98, 35)
        Me.gFP_TAR.TabIndex = 88
        Me.gFP_TAR.TabStop = False
        Me.gFP_TAR.Text = "Tarjetas"
        Me.gFP_TAR.Visible = False
        '
        'timptar
        '
        Me.timptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.timptar.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timptar.Location = New System.Drawing.Point(163, 115)
        Me.timptar.Name = "timptar"
        Me.timptar.Size = New System.Drawing.Size(118, 25)
        Me.timptar.TabIndex = 12
        Me.timptar.Text = "0"
        Me.timptar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lcomb2
        '
        Me.lcomb2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lcomb2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lcomb2.Location = New System.Drawing.Point(55, 119)
        Me.lcomb2.Name = "lcomb2"
        Me.lcomb2.Size = New System.Drawing.Size(102, 16)
        Me.lcomb2.TabIndex = 94
        Me.lcomb2.Text = "Importe $"
        Me.lcomb2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'l1
        '
        Me.l1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.l1.Location = New System.Drawing.Point(58, 55)
        Me.l1.Name = "l1"
        Me.l1.Size = New System.Drawing.Size(99, 16)
        Me.l1.TabIndex = 99
        Me.l1.Text = "Tarjeta"
        Me.l1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ctar
        '
        Me.ctar.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.ctar.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ctar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctar.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctar.FormattingEnabled = True
        Me.ctar.Items.AddRange(New Object() {"VISA", "MASTER CARD", "CABAL", "NARANJA"})
        Me.ctar.Location = New System.Drawing.Point(163, 51)
        Me.ctar.Name = "ctar"
        Me.ctar.Size = New System.Drawing.Size(300, 25)
        Me.ctar.TabIndex = 10
        '
        'l2
        '
        Me.l2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.l2.Location = New System.Drawing.Point(55, 88)
        Me.l2.Name = "l2"
        Me.l2.Size = New System.Drawing.Size(102, 16)
        Me.l2.TabIndex = 97
        Me.l2.Text = "Postnet Nro #"
        Me.l2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tpostnet
        '
        Me.tpostnet.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tpostnet.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tpostnet.Location = New System.Drawing.Point(163, 83)
        Me.tpostnet.Name = "tpostnet"
        Me.tpostnet.Size = New System.Drawing.Size(300, 25)
        Me.tpostnet.TabIndex = 11
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.menuAplicar, Me.ToolStripSeparator2, Me.bAdmin})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(666, 25)
        Me.ToolStrip1.TabIndex = 90
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'menuAplicar
        '
        Me.menuAplicar.Image = Global.LanteVia.My.Resources.Resources.requerir
        Me.menuAplicar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuAplicar.Name = "menuAplicar"
        Me.menuAplicar.Size = New System.Drawing.Size(64, 22)
        Me.menuAplicar.Text = "Aplicar"
        Me.menuAplicar.ToolTipText = "Guardar Datos"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'bAdmin
        '
        Me.bAdmin.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.bAdmin.Image = Global.LanteVia.My.Resources.Resources.users2
        Me.bAdmin.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bAdmin.Name = "bAdmin"
        Me.bAdmin.Size = New System.Drawing.Size(103, 22)
        Me.bAdmin.Text = "Administrador"
        Me.bAdmin.ToolTipText = "Guardar Datos"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = Global.LanteVia.My.Resources.Resources.tarjetas
        Me.PictureBox2.Location = New System.Drawing.Point(430, 37)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(224, 37)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 85
        Me.PictureBox2.TabStop = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Location = New System.Drawing.Point(81, 110)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 16)
        Me.Label3.TabIndex = 92
        Me.Label3.Text = "Seleccione Tipo"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cfpago
        '
        Me.cfpago.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cfpago.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cfpago.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cfpago.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cfpago.FormattingEnabled = True
        Me.cfpago.Items.AddRange(New Object() {"TRANSFERENCIA BANCARIA", "TARJETAS", "RETENCIONES", "OTRAS FORMAS DE PAGO"})
        Me.cfpago.Location = New System.Drawing.Point(179, 106)
        Me.cfpago.Name = "cfpago"
        Me.cfpago.Size = New System.Drawing.Size(345, 25)
        Me.cfpago.TabIndex = 0
        '
        'gFP_EFE
        '
        Me.gFP_EFE.Controls.Add(Me.Label5)
        Me.gFP_EFE.Controls.Add(Me.timpefe)
        Me.gFP_EFE.Location = New System.Drawing.Point(152, 184)
        Me.gFP_EFE.Name = "gFP_EFE"
        Me.gFP_EFE.Size = New System.Drawing.Size(71, 26)
        Me.gFP_EFE.TabIndex = 93
        Me.gFP_EFE.TabStop = False
        Me.gFP_EFE.Text = "Efectivo"
        Me.gFP_EFE.Visible = False
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Location = New System.Drawing.Point(52, 70)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(99, 16)
        Me.Label5.TabIndex = 97
        Me.Label5.Text = "Efectivo $"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'timpefe
        '
        Me.timpefe.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.timpefe.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timpefe.Location = New System.Drawing.Point(163, 66)
        Me.timpefe.Name = "timpefe"
        Me.timpefe.Size = New System.Drawing.Size(118, 25)
        Me.timpefe.TabIndex = 20
        Me.timpefe.Text = "0"
        Me.timpefe.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'gFP_TRANS
        '
        Me.gFP_TRANS.Controls.Add(Me.Label14)
        Me.gFP_TRANS.Controls.Add(Me.cbco)
        Me.gFP_TRANS.Controls.Add(Me.Label12)
        Me.gFP_TRANS.Controls.Add(Me.ttransac)
        Me.gFP_TRANS.Controls.Add(Me.Label1)
        Me.gFP_TRANS.Controls.Add(Me.timptrans)
        Me.gFP_TRANS.Location = New System.Drawing.Point(229, 179)
        Me.gFP_TRANS.Name = "gFP_TRANS"
        Me.gFP_TRANS.Size = New System.Drawing.Size(87, 33)
        Me.gFP_TRANS.TabIndex = 94
        Me.gFP_TRANS.TabStop = False
        Me.gFP_TRANS.Text = "Transferencia Bancaria"
        Me.gFP_TRANS.Visible = False
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label14.Location = New System.Drawing.Point(112, 57)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(48, 16)
        Me.Label14.TabIndex = 175
        Me.Label14.Text = "Banco"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbco
        '
        Me.cbco.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbco.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbco.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbco.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbco.FormattingEnabled = True
        Me.cbco.Location = New System.Drawing.Point(163, 53)
        Me.cbco.Name = "cbco"
        Me.cbco.Size = New System.Drawing.Size(270, 25)
        Me.cbco.TabIndex = 100
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label12.Location = New System.Drawing.Point(102, 87)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(58, 16)
        Me.Label12.TabIndex = 174
        Me.Label12.Text = "Transac:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ttransac
        '
        Me.ttransac.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ttransac.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ttransac.Location = New System.Drawing.Point(163, 84)
        Me.ttransac.Name = "ttransac"
        Me.ttransac.Size = New System.Drawing.Size(270, 25)
        Me.ttransac.TabIndex = 101
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(58, 119)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 16)
        Me.Label1.TabIndex = 97
        Me.Label1.Text = "Importe $"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'timptrans
        '
        Me.timptrans.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.timptrans.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timptrans.Location = New System.Drawing.Point(163, 115)
        Me.timptrans.Name = "timptrans"
        Me.timptrans.Size = New System.Drawing.Size(118, 25)
        Me.timptrans.TabIndex = 102
        Me.timptrans.Text = "0"
        Me.timptrans.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'gFP_otros
        '
        Me.gFP_otros.Controls.Add(Me.timpotros)
        Me.gFP_otros.Controls.Add(Me.Label6)
        Me.gFP_otros.Controls.Add(Me.Label8)
        Me.gFP_otros.Controls.Add(Me.totros_det)
        Me.gFP_otros.Location = New System.Drawing.Point(16, 177)
        Me.gFP_otros.Name = "gFP_otros"
        Me.gFP_otros.Size = New System.Drawing.Size(130, 37)
        Me.gFP_otros.TabIndex = 95
        Me.gFP_otros.TabStop = False
        Me.gFP_otros.Text = "Otras Formas de Pago"
        Me.gFP_otros.Visible = False
        '
        'timpotros
        '
        Me.timpotros.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.timpotros.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timpotros.Location = New System.Drawing.Point(163, 101)
        Me.timpotros.Name = "timpotros"
        Me.timpotros.Size = New System.Drawing.Size(118, 25)
        Me.timpotros.TabIndex = 31
        Me.timpotros.Text = "0"
        Me.timpotros.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Location = New System.Drawing.Point(55, 105)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(102, 16)
        Me.Label6.TabIndex = 94
        Me.Label6.Text = "Importe $"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label8.Location = New System.Drawing.Point(55, 74)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(102, 16)
        Me.Label8.TabIndex = 97
        Me.Label8.Text = "Forma de Pago"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'totros_det
        '
        Me.totros_det.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.totros_det.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.totros_det.Location = New System.Drawing.Point(163, 69)
        Me.totros_det.Name = "totros_det"
        Me.totros_det.Size = New System.Drawing.Size(300, 25)
        Me.totros_det.TabIndex = 30
        '
        'gFP_ret
        '
        Me.gFP_ret.Controls.Add(Me.timpret)
        Me.gFP_ret.Controls.Add(Me.Label4)
        Me.gFP_ret.Controls.Add(Me.Label7)
        Me.gFP_ret.Controls.Add(Me.ttiporet)
        Me.gFP_ret.Controls.Add(Me.Label9)
        Me.gFP_ret.Controls.Add(Me.tdet_ret)
        Me.gFP_ret.Location = New System.Drawing.Point(16, 228)
        Me.gFP_ret.Name = "gFP_ret"
        Me.gFP_ret.Size = New System.Drawing.Size(638, 158)
        Me.gFP_ret.TabIndex = 96
        Me.gFP_ret.TabStop = False
        Me.gFP_ret.Text = "Retenciones"
        Me.gFP_ret.Visible = False
        '
        'timpret
        '
        Me.timpret.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.timpret.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timpret.Location = New System.Drawing.Point(163, 115)
        Me.timpret.Name = "timpret"
        Me.timpret.Size = New System.Drawing.Size(118, 25)
        Me.timpret.TabIndex = 12
        Me.timpret.Text = "0"
        Me.timpret.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Location = New System.Drawing.Point(55, 119)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(102, 16)
        Me.Label4.TabIndex = 94
        Me.Label4.Text = "Importe $"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.Location = New System.Drawing.Point(41, 55)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(116, 15)
        Me.Label7.TabIndex = 99
        Me.Label7.Text = "Tipo de Retencion"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ttiporet
        '
        Me.ttiporet.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.ttiporet.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ttiporet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ttiporet.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ttiporet.FormattingEnabled = True
        Me.ttiporet.Items.AddRange(New Object() {"IVA", "IIBB", "GANANCIAS", "C. SOCIALES"})
        Me.ttiporet.Location = New System.Drawing.Point(163, 51)
        Me.ttiporet.Name = "ttiporet"
        Me.ttiporet.Size = New System.Drawing.Size(300, 25)
        Me.ttiporet.TabIndex = 10
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label9.Location = New System.Drawing.Point(55, 88)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(102, 16)
        Me.Label9.TabIndex = 97
        Me.Label9.Text = "Detalle"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tdet_ret
        '
        Me.tdet_ret.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tdet_ret.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tdet_ret.Location = New System.Drawing.Point(163, 83)
        Me.tdet_ret.Name = "tdet_ret"
        Me.tdet_ret.Size = New System.Drawing.Size(300, 25)
        Me.tdet_ret.TabIndex = 11
        '
        'PROVEEDOR_PAGOS_V2_det
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(666, 398)
        Me.Controls.Add(Me.gFP_ret)
        Me.Controls.Add(Me.gFP_otros)
        Me.Controls.Add(Me.gFP_TRANS)
        Me.Controls.Add(Me.gFP_EFE)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cfpago)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.gFP_TAR)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PictureBox2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PROVEEDOR_PAGOS_V2_det"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AGREGAR PAGO"
        Me.gFP_TAR.ResumeLayout(False)
        Me.gFP_TAR.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gFP_EFE.ResumeLayout(False)
        Me.gFP_EFE.PerformLayout()
        Me.gFP_TRANS.ResumeLayout(False)
        Me.gFP_TRANS.PerformLayout()
        Me.gFP_otros.ResumeLayout(False)
        Me.gFP_otros.PerformLayout()
        Me.gFP_ret.ResumeLayout(False)
        Me.gFP_ret.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents gFP_TAR As System.Windows.Forms.GroupBox
    Friend WithEvents lcomb2 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuAplicar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents bAdmin As System.Windows.Forms.ToolStripButton
    Friend WithEvents l2 As System.Windows.Forms.Label
    Friend WithEvents tpostnet As System.Windows.Forms.TextBox
    Friend WithEvents l1 As System.Windows.Forms.Label
    Friend WithEvents ctar As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cfpago As System.Windows.Forms.ComboBox
    Friend WithEvents gFP_EFE As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents timpefe As System.Windows.Forms.TextBox
    Friend WithEvents gFP_TRANS As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents timptrans As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cbco As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ttransac As System.Windows.Forms.TextBox
    Friend WithEvents gFP_otros As System.Windows.Forms.GroupBox
    Friend WithEvents timpotros As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents totros_det As System.Windows.Forms.TextBox
    Friend WithEvents timptar As System.Windows.Forms.TextBox
    Friend WithEvents gFP_ret As System.Windows.Forms.GroupBox
    Friend WithEvents timpret As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ttiporet As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tdet_ret As System.Windows.Forms.TextBox
End Class
