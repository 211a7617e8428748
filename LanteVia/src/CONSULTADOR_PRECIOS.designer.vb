<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CONSULTADOR_PRECIOS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CONSULTADOR_PRECIOS))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lprecio = New System.Windows.Forms.Label()
        Me.ldetalle = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tcod = New System.Windows.Forms.TextBox()
        Me.lConsulta = New System.Windows.Forms.Label()
        Me.NotStockCrit = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.AplicationDataSet = New LanteVia.AplicationDataSet()
        Me.pImagenTipo = New System.Windows.Forms.PictureBox()
        Me.lventa_help = New System.Windows.Forms.Label()
        Me.vTimer = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.AplicationDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pImagenTipo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lprecio)
        Me.GroupBox1.Controls.Add(Me.ldetalle)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.tcod)
        Me.GroupBox1.Location = New System.Drawing.Point(29, 204)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1088, 474)
        Me.GroupBox1.TabIndex = 69
        Me.GroupBox1.TabStop = False
        '
        'lprecio
        '
        Me.lprecio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lprecio.Font = New System.Drawing.Font("Arial Black", 60.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lprecio.ForeColor = System.Drawing.Color.Maroon
        Me.lprecio.Location = New System.Drawing.Point(11, 322)
        Me.lprecio.Name = "lprecio"
        Me.lprecio.Size = New System.Drawing.Size(1065, 140)
        Me.lprecio.TabIndex = 87
        Me.lprecio.Text = "$ 0.00"
        Me.lprecio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ldetalle
        '
        Me.ldetalle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ldetalle.Font = New System.Drawing.Font("Arial", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ldetalle.ForeColor = System.Drawing.Color.Maroon
        Me.ldetalle.Location = New System.Drawing.Point(11, 112)
        Me.ldetalle.Name = "ldetalle"
        Me.ldetalle.Size = New System.Drawing.Size(1065, 211)
        Me.ldetalle.TabIndex = 86
        Me.ldetalle.Text = "CONSULTA DE PRODUCTOS"
        Me.ldetalle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(323, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(426, 19)
        Me.Label3.TabIndex = 65
        Me.Label3.Text = "Codigo de Producto"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tcod
        '
        Me.tcod.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tcod.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tcod.Font = New System.Drawing.Font("Arial", 24.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcod.Location = New System.Drawing.Point(323, 54)
        Me.tcod.Name = "tcod"
        Me.tcod.Size = New System.Drawing.Size(426, 45)
        Me.tcod.TabIndex = 0
        Me.tcod.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lConsulta
        '
        Me.lConsulta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lConsulta.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lConsulta.ForeColor = System.Drawing.Color.Maroon
        Me.lConsulta.Location = New System.Drawing.Point(25, 108)
        Me.lConsulta.Name = "lConsulta"
        Me.lConsulta.Size = New System.Drawing.Size(1092, 26)
        Me.lConsulta.TabIndex = 85
        Me.lConsulta.Text = "CONSULTA DE PRODUCTOS"
        Me.lConsulta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NotStockCrit
        '
        Me.NotStockCrit.Text = "NotifyIcon1"
        Me.NotStockCrit.Visible = True
        '
        'AplicationDataSet
        '
        Me.AplicationDataSet.DataSetName = "AplicationDataSet"
        Me.AplicationDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'pImagenTipo
        '
        Me.pImagenTipo.Image = My.Resources.Resources.logoYour
        Me.pImagenTipo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.pImagenTipo.Location = New System.Drawing.Point(12, 21)
        Me.pImagenTipo.Name = "pImagenTipo"
        Me.pImagenTipo.Size = New System.Drawing.Size(197, 139)
        Me.pImagenTipo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pImagenTipo.TabIndex = 168
        Me.pImagenTipo.TabStop = False
        '
        'lventa_help
        '
        Me.lventa_help.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lventa_help.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lventa_help.ForeColor = System.Drawing.Color.Maroon
        Me.lventa_help.Location = New System.Drawing.Point(183, 147)
        Me.lventa_help.Name = "lventa_help"
        Me.lventa_help.Size = New System.Drawing.Size(760, 25)
        Me.lventa_help.TabIndex = 86
        Me.lventa_help.Text = "Ingrese un codigo de producto, utilizando la pistola de codigos de barras o pres" & _
            "ione Enter."
        Me.lventa_help.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'vTimer
        '
        Me.vTimer.Interval = 1000
        '
        'CONSULTADOR_PRECIOS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1139, 690)
        Me.Controls.Add(Me.pImagenTipo)
        Me.Controls.Add(Me.lventa_help)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lConsulta)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "CONSULTADOR_PRECIOS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CONSULTA DE PRODUCTOS"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.AplicationDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pImagenTipo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AplicationDataSet As LanteVia.AplicationDataSet
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tcod As System.Windows.Forms.TextBox
    Friend WithEvents lConsulta As System.Windows.Forms.Label
    Friend WithEvents NotStockCrit As System.Windows.Forms.NotifyIcon
    Friend WithEvents pImagenTipo As System.Windows.Forms.PictureBox
    Friend WithEvents lventa_help As System.Windows.Forms.Label
    Friend WithEvents lprecio As System.Windows.Forms.Label
    Friend WithEvents ldetalle As System.Windows.Forms.Label
    Friend WithEvents vTimer As System.Windows.Forms.Timer
End Class
