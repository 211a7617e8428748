<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Configuracion_WEB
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Configuracion_WEB))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.mrefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuGuardar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuSalir = New System.Windows.Forms.ToolStripButton()
        Me.bContactoTelefonico = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tab = New System.Windows.Forms.TabControl()
        Me.tab_confp = New System.Windows.Forms.TabPage()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tcolormens = New System.Windows.Forms.TextBox()
        Me.tmensppal = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tmens3 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tmens2 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tmens1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.bCambiarImagenPortada = New System.Windows.Forms.Button()
        Me.contextMenuMovCtaCtte = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.VerRemitoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerRemitoConDetalleDePagosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimirReciboDePagoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.DesAsociarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.AsignarPagoRemitoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuGrillaHistoricoCompra = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuHistoricoCompra = New System.Windows.Forms.ToolStripMenuItem()
        Me.OtroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PagoParcialDeFacturaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.EnviarACuentaCorrienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ths3 = New System.Windows.Forms.TextBox()
        Me.ths2 = New System.Windows.Forms.TextBox()
        Me.ths1 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cwhasapp = New System.Windows.Forms.ComboBox()
        Me.twhasappnro = New System.Windows.Forms.TextBox()
        Me.tmail = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ToolStrip.SuspendLayout()
        Me.Tab.SuspendLayout()
        Me.tab_confp.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.contextMenuMovCtaCtte.SuspendLayout()
        Me.ContextMenuGrillaHistoricoCompra.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mrefresh, Me.ToolStripSeparator4, Me.menuGuardar, Me.ToolStripSeparator3, Me.menuSalir, Me.bContactoTelefonico})
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Name = "ToolStrip"
        '
        'mrefresh
        '
        Me.mrefresh.Image = My.Resources.Resources.refresh1
        resources.ApplyResources(Me.mrefresh, "mrefresh")
        Me.mrefresh.Name = "mrefresh"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'menuGuardar
        '
        Me.menuGuardar.Image = My.Resources.Resources.disk_blue
        resources.ApplyResources(Me.menuGuardar, "menuGuardar")
        Me.menuGuardar.Name = "menuGuardar"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'menuSalir
        '
        Me.menuSalir.Image = My.Resources.Resources.isalir
        resources.ApplyResources(Me.menuSalir, "menuSalir")
        Me.menuSalir.Name = "menuSalir"
        '
        'bContactoTelefonico
        '
        Me.bContactoTelefonico.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.bContactoTelefonico.Image = My.Resources.Resources.world_wide_web
        resources.ApplyResources(Me.bContactoTelefonico, "bContactoTelefonico")
        Me.bContactoTelefonico.Name = "bContactoTelefonico"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Name = "ToolStripButton2"
        resources.ApplyResources(Me.ToolStripButton2, "ToolStripButton2")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'Tab
        '
        Me.Tab.Controls.Add(Me.tab_confp)
        resources.ApplyResources(Me.Tab, "Tab")
        Me.Tab.Name = "Tab"
        Me.Tab.SelectedIndex = 0
        '
        'tab_confp
        '
        Me.tab_confp.Controls.Add(Me.tmail)
        Me.tab_confp.Controls.Add(Me.Label12)
        Me.tab_confp.Controls.Add(Me.twhasappnro)
        Me.tab_confp.Controls.Add(Me.Label11)
        Me.tab_confp.Controls.Add(Me.cwhasapp)
        Me.tab_confp.Controls.Add(Me.Label8)
        Me.tab_confp.Controls.Add(Me.Label7)
        Me.tab_confp.Controls.Add(Me.ths3)
        Me.tab_confp.Controls.Add(Me.ths2)
        Me.tab_confp.Controls.Add(Me.ths1)
        Me.tab_confp.Controls.Add(Me.Label9)
        Me.tab_confp.Controls.Add(Me.Label6)
        Me.tab_confp.Controls.Add(Me.Label4)
        Me.tab_confp.Controls.Add(Me.tcolormens)
        Me.tab_confp.Controls.Add(Me.tmensppal)
        Me.tab_confp.Controls.Add(Me.Label3)
        Me.tab_confp.Controls.Add(Me.tmens3)
        Me.tab_confp.Controls.Add(Me.Label2)
        Me.tab_confp.Controls.Add(Me.tmens2)
        Me.tab_confp.Controls.Add(Me.Label5)
        Me.tab_confp.Controls.Add(Me.tmens1)
        Me.tab_confp.Controls.Add(Me.Label1)
        Me.tab_confp.Controls.Add(Me.Label121)
        Me.tab_confp.Controls.Add(Me.PictureBox2)
        Me.tab_confp.Controls.Add(Me.Label104)
        Me.tab_confp.Controls.Add(Me.bCambiarImagenPortada)
        resources.ApplyResources(Me.tab_confp, "tab_confp")
        Me.tab_confp.Name = "tab_confp"
        Me.tab_confp.UseVisualStyleBackColor = True
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'tcolormens
        '
        resources.ApplyResources(Me.tcolormens, "tcolormens")
        Me.tcolormens.Name = "tcolormens"
        '
        'tmensppal
        '
        resources.ApplyResources(Me.tmensppal, "tmensppal")
        Me.tmensppal.Name = "tmensppal"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'tmens3
        '
        resources.ApplyResources(Me.tmens3, "tmens3")
        Me.tmens3.Name = "tmens3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'tmens2
        '
        resources.ApplyResources(Me.tmens2, "tmens2")
        Me.tmens2.Name = "tmens2"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'tmens1
        '
        resources.ApplyResources(Me.tmens1, "tmens1")
        Me.tmens1.Name = "tmens1"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label121
        '
        resources.ApplyResources(Me.Label121, "Label121")
        Me.Label121.Name = "Label121"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.logoYour
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        '
        'Label104
        '
        resources.ApplyResources(Me.Label104, "Label104")
        Me.Label104.Name = "Label104"
        '
        'bCambiarImagenPortada
        '
        Me.bCambiarImagenPortada.Image = My.Resources.Resources.ico_upload_16x16
        resources.ApplyResources(Me.bCambiarImagenPortada, "bCambiarImagenPortada")
        Me.bCambiarImagenPortada.Name = "bCambiarImagenPortada"
        Me.bCambiarImagenPortada.UseVisualStyleBackColor = True
        '
        'contextMenuMovCtaCtte
        '
        Me.contextMenuMovCtaCtte.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VerRemitoToolStripMenuItem, Me.VerRemitoConDetalleDePagosToolStripMenuItem, Me.ImprimirReciboDePagoToolStripMenuItem, Me.ToolStripMenuItem1, Me.DesAsociarToolStripMenuItem, Me.ToolStripMenuItem2, Me.AsignarPagoRemitoToolStripMenuItem})
        Me.contextMenuMovCtaCtte.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.contextMenuMovCtaCtte, "contextMenuMovCtaCtte")
        '
        'VerRemitoToolStripMenuItem
        '
        Me.VerRemitoToolStripMenuItem.Image = My.Resources.Resources.eye
        Me.VerRemitoToolStripMenuItem.Name = "VerRemitoToolStripMenuItem"
        resources.ApplyResources(Me.VerRemitoToolStripMenuItem, "VerRemitoToolStripMenuItem")
        '
        'VerRemitoConDetalleDePagosToolStripMenuItem
        '
        Me.VerRemitoConDetalleDePagosToolStripMenuItem.Image = My.Resources.Resources.tipoiva
        Me.VerRemitoConDetalleDePagosToolStripMenuItem.Name = "VerRemitoConDetalleDePagosToolStripMenuItem"
        resources.ApplyResources(Me.VerRemitoConDetalleDePagosToolStripMenuItem, "VerRemitoConDetalleDePagosToolStripMenuItem")
        '
        'ImprimirReciboDePagoToolStripMenuItem
        '
        Me.ImprimirReciboDePagoToolStripMenuItem.Image = My.Resources.Resources.printer
        Me.ImprimirReciboDePagoToolStripMenuItem.Name = "ImprimirReciboDePagoToolStripMenuItem"
        resources.ApplyResources(Me.ImprimirReciboDePagoToolStripMenuItem, "ImprimirReciboDePagoToolStripMenuItem")
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'DesAsociarToolStripMenuItem
        '
        Me.DesAsociarToolStripMenuItem.Image = My.Resources.Resources.delete2
        Me.DesAsociarToolStripMenuItem.Name = "DesAsociarToolStripMenuItem"
        resources.ApplyResources(Me.DesAsociarToolStripMenuItem, "DesAsociarToolStripMenuItem")
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        '
        'AsignarPagoRemitoToolStripMenuItem
        '
        Me.AsignarPagoRemitoToolStripMenuItem.Image = My.Resources.Resources.cashreg
        Me.AsignarPagoRemitoToolStripMenuItem.Name = "AsignarPagoRemitoToolStripMenuItem"
        resources.ApplyResources(Me.AsignarPagoRemitoToolStripMenuItem, "AsignarPagoRemitoToolStripMenuItem")
        '
        'ContextMenuGrillaHistoricoCompra
        '
        Me.ContextMenuGrillaHistoricoCompra.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuHistoricoCompra, Me.OtroToolStripMenuItem, Me.PagoParcialDeFacturaToolStripMenuItem, Me.ToolStripMenuItem3, Me.EnviarACuentaCorrienteToolStripMenuItem})
        Me.ContextMenuGrillaHistoricoCompra.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuGrillaHistoricoCompra, "ContextMenuGrillaHistoricoCompra")
        '
        'MenuHistoricoCompra
        '
        Me.MenuHistoricoCompra.Image = My.Resources.Resources.view
        Me.MenuHistoricoCompra.Name = "MenuHistoricoCompra"
        resources.ApplyResources(Me.MenuHistoricoCompra, "MenuHistoricoCompra")
        '
        'OtroToolStripMenuItem
        '
        Me.OtroToolStripMenuItem.Image = My.Resources.Resources.tipoiva
        Me.OtroToolStripMenuItem.Name = "OtroToolStripMenuItem"
        resources.ApplyResources(Me.OtroToolStripMenuItem, "OtroToolStripMenuItem")
        '
        'PagoParcialDeFacturaToolStripMenuItem
        '
        Me.PagoParcialDeFacturaToolStripMenuItem.Image = My.Resources.Resources.money_envelope
        Me.PagoParcialDeFacturaToolStripMenuItem.Name = "PagoParcialDeFacturaToolStripMenuItem"
        resources.ApplyResources(Me.PagoParcialDeFacturaToolStripMenuItem, "PagoParcialDeFacturaToolStripMenuItem")
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        resources.ApplyResources(Me.ToolStripMenuItem3, "ToolStripMenuItem3")
        '
        'EnviarACuentaCorrienteToolStripMenuItem
        '
        Me.EnviarACuentaCorrienteToolStripMenuItem.Image = My.Resources.Resources.blue_but
        Me.EnviarACuentaCorrienteToolStripMenuItem.Name = "EnviarACuentaCorrienteToolStripMenuItem"
        resources.ApplyResources(Me.EnviarACuentaCorrienteToolStripMenuItem, "EnviarACuentaCorrienteToolStripMenuItem")
        '
        'Label111
        '
        resources.ApplyResources(Me.Label111, "Label111")
        Me.Label111.Name = "Label111"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.banner_new_multi
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.Resources.printer
        resources.ApplyResources(Me.ToolStripButton1, "ToolStripButton1")
        Me.ToolStripButton1.Name = "ToolStripButton1"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton3, "ToolStripButton3")
        Me.ToolStripButton3.Name = "ToolStripButton3"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton4, "ToolStripButton4")
        Me.ToolStripButton4.Name = "ToolStripButton4"
        '
        'ths3
        '
        resources.ApplyResources(Me.ths3, "ths3")
        Me.ths3.Name = "ths3"
        '
        'ths2
        '
        resources.ApplyResources(Me.ths2, "ths2")
        Me.ths2.Name = "ths2"
        '
        'ths1
        '
        resources.ApplyResources(Me.ths1, "ths1")
        Me.ths1.Name = "ths1"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'cwhasapp
        '
        Me.cwhasapp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cwhasapp, "cwhasapp")
        Me.cwhasapp.FormattingEnabled = True
        Me.cwhasapp.Items.AddRange(New Object() {resources.GetString("cwhasapp.Items"), resources.GetString("cwhasapp.Items1")})
        Me.cwhasapp.Name = "cwhasapp"
        '
        'twhasappnro
        '
        resources.ApplyResources(Me.twhasappnro, "twhasappnro")
        Me.twhasappnro.Name = "twhasappnro"
        '
        'tmail
        '
        resources.ApplyResources(Me.tmail, "tmail")
        Me.tmail.Name = "tmail"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Configuracion_WEB
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label111)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Tab)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Configuracion_WEB"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.Tab.ResumeLayout(False)
        Me.tab_confp.ResumeLayout(False)
        Me.tab_confp.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.contextMenuMovCtaCtte.ResumeLayout(False)
        Me.ContextMenuGrillaHistoricoCompra.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents menuSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tab As System.Windows.Forms.TabControl
    Friend WithEvents tab_confp As System.Windows.Forms.TabPage
    Friend WithEvents contextMenuMovCtaCtte As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DesAsociarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuGrillaHistoricoCompra As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuHistoricoCompra As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerRemitoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OtroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerRemitoConDetalleDePagosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PagoParcialDeFacturaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnviarACuentaCorrienteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mrefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImprimirReciboDePagoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AsignarPagoRemitoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents Label121 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents bCambiarImagenPortada As System.Windows.Forms.Button
    Friend WithEvents tmens2 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tmens1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tmens3 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tmensppal As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tcolormens As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents bContactoTelefonico As System.Windows.Forms.ToolStripButton
    Friend WithEvents ths3 As System.Windows.Forms.TextBox
    Friend WithEvents ths2 As System.Windows.Forms.TextBox
    Friend WithEvents ths1 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents twhasappnro As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cwhasapp As System.Windows.Forms.ComboBox
    Friend WithEvents tmail As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
End Class
