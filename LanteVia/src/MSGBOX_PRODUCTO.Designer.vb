<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MSGBOX_PRODUCTO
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MSGBOX_PRODUCTO))
        Me.Label4 = New System.Windows.Forms.Label()
        Me.bcerrar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(334, 53)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "ATENCION: el producto NO esta habilitado para la venta"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'bcerrar
        '
        Me.bcerrar.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.bcerrar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.bcerrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.35!)
        Me.bcerrar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bcerrar.Location = New System.Drawing.Point(110, 99)
        Me.bcerrar.Name = "bcerrar"
        Me.bcerrar.Size = New System.Drawing.Size(136, 31)
        Me.bcerrar.TabIndex = 74
        Me.bcerrar.TabStop = False
        Me.bcerrar.Text = "CERRAR"
        Me.bcerrar.UseVisualStyleBackColor = True
        '
        'MSGBOX_PRODUCTO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(358, 145)
        Me.Controls.Add(Me.bcerrar)
        Me.Controls.Add(Me.Label4)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MSGBOX_PRODUCTO"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ATENCION"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents bcerrar As System.Windows.Forms.Button
End Class
