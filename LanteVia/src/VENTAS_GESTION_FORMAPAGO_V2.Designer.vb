<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VENTAS_GESTION_FORMAPAGO_V2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VENTAS_GESTION_FORMAPAGO_V2))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cfpagodet = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cfpago = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.frame_tar = New System.Windows.Forms.GroupBox()
        Me.l1 = New System.Windows.Forms.Label()
        Me.ctar = New System.Windows.Forms.ComboBox()
        Me.l2 = New System.Windows.Forms.Label()
        Me.tpostnet = New System.Windows.Forms.TextBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuAplicar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.GroupBox2.SuspendLayout()
        Me.frame_tar.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.cfpagodet)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.cfpago)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(31, 84)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(623, 160)
        Me.GroupBox2.TabIndex = 84
        Me.GroupBox2.TabStop = False
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Location = New System.Drawing.Point(29, 63)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(259, 21)
        Me.Label5.TabIndex = 100
        Me.Label5.Text = "ATENCION: no modifica ni descuentos ni importes."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(68, 120)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 16)
        Me.Label1.TabIndex = 87
        Me.Label1.Text = "Detalle"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cfpagodet
        '
        Me.cfpagodet.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cfpagodet.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cfpagodet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cfpagodet.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cfpagodet.FormattingEnabled = True
        Me.cfpagodet.Location = New System.Drawing.Point(179, 116)
        Me.cfpagodet.Name = "cfpagodet"
        Me.cfpagodet.Size = New System.Drawing.Size(398, 25)
        Me.cfpagodet.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Location = New System.Drawing.Point(68, 89)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 16)
        Me.Label3.TabIndex = 85
        Me.Label3.Text = "Forma Pago"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cfpago
        '
        Me.cfpago.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cfpago.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cfpago.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cfpago.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cfpago.FormattingEnabled = True
        Me.cfpago.Location = New System.Drawing.Point(179, 85)
        Me.cfpago.Name = "cfpago"
        Me.cfpago.Size = New System.Drawing.Size(398, 25)
        Me.cfpago.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(27, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(351, 28)
        Me.Label2.TabIndex = 86
        Me.Label2.Text = "Modificacion de Formas de Pago"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frame_tar
        '
        Me.frame_tar.Controls.Add(Me.l1)
        Me.frame_tar.Controls.Add(Me.ctar)
        Me.frame_tar.Controls.Add(Me.l2)
        Me.frame_tar.Controls.Add(Me.tpostnet)
        Me.frame_tar.Location = New System.Drawing.Point(31, 250)
        Me.frame_tar.Name = "frame_tar"
        Me.frame_tar.Size = New System.Drawing.Size(623, 157)
        Me.frame_tar.TabIndex = 88
        Me.frame_tar.TabStop = False
        Me.frame_tar.Text = "Tarjetas"
        Me.frame_tar.Visible = False
        '
        'l1
        '
        Me.l1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.l1.Location = New System.Drawing.Point(74, 35)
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
        Me.ctar.Location = New System.Drawing.Point(179, 31)
        Me.ctar.Name = "ctar"
        Me.ctar.Size = New System.Drawing.Size(300, 25)
        Me.ctar.TabIndex = 2
        '
        'l2
        '
        Me.l2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.l2.Location = New System.Drawing.Point(71, 68)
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
        Me.tpostnet.Location = New System.Drawing.Point(179, 63)
        Me.tpostnet.Name = "tpostnet"
        Me.tpostnet.Size = New System.Drawing.Size(300, 25)
        Me.tpostnet.TabIndex = 3
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.menuAplicar, Me.ToolStripSeparator2})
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
        Me.menuAplicar.Image = My.Resources.Resources.requerir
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
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.logo_mini_scc
        Me.PictureBox2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PictureBox2.Location = New System.Drawing.Point(508, 29)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(146, 49)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 167
        Me.PictureBox2.TabStop = False
        '
        'VENTAS_GESTION_FORMAPAGO_V2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(666, 431)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.frame_tar)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "VENTAS_GESTION_FORMAPAGO_V2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FORMAS DE PAGO"
        Me.GroupBox2.ResumeLayout(False)
        Me.frame_tar.ResumeLayout(False)
        Me.frame_tar.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cfpago As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cfpagodet As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents frame_tar As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuAplicar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents l2 As System.Windows.Forms.Label
    Friend WithEvents tpostnet As System.Windows.Forms.TextBox
    Friend WithEvents l1 As System.Windows.Forms.Label
    Friend WithEvents ctar As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
End Class
