<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Configuracion_ABM
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend lets any code in the same assembly reach these controls, and WithEvents lets methods
    ''' in this class handle their events through Handles clauses. Assigning a new control to one of
    ''' these fields moves those handlers from the old control to the new one.
    ''' </summary>
    Friend WithEvents tmail_cc As System.Windows.Forms.TextBox
    Friend WithEvents Label131 As System.Windows.Forms.Label
    Friend WithEvents tmail_firma As System.Windows.Forms.TextBox
    Friend WithEvents Label130 As System.Windows.Forms.Label
    Friend WithEvents tmail_cuerpo As System.Windows.Forms.TextBox
    Friend WithEvents layuda_MAIL As System.Windows.Forms.Label
    Friend WithEvents Label132 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each CheckBox field is a reference that stays Nothing until a control is assigned to it.
    ''' Reading Checked before that throws a null reference exception rather than returning False.
    ''' </summary>
    Friend WithEvents cConsultaPrecioNegRemoto As System.Windows.Forms.CheckBox
    Friend WithEvents Label133 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label103 As System.Windows.Forms.Label
    ''' <summary>
    ''' TextBox.Text is always a String, so a value of another type must be parsed from it.
    ''' </summary>
    Friend WithEvents tdb_hash As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A Button does nothing on its own. Its Click event only runs code that a handler in this
    ''' class attaches to it.
    ''' </summary>
    Friend WithEvents bRecepcionSCC_Cloud As System.Windows.Forms.Button
    Friend WithEvents Label136 As System.Windows.Forms.Label
    Friend WithEvents Label135 As System.Windows.Forms.Label
    ''' <summary>
    ''' A blank or non-numeric entry in this box reaches any parsing code as ordinary text, so that
    ''' code must handle a failed conversion.
    ''' </summary>
    Friend WithEvents tseg_bloq_ctacte_fa As System.Windows.Forms.TextBox
    ''' <summary>
    ''' ComboBox.SelectedIndex is -1 while nothing is selected, so code reading the choice must
    ''' allow for that value.
    ''' </summary>
    Friend WithEvents ctic_UM As System.Windows.Forms.ComboBox
    Friend WithEvents Label137 As System.Windows.Forms.Label
    Friend WithEvents Label138 As System.Windows.Forms.Label
    Friend WithEvents cAlquilerProductos As System.Windows.Forms.CheckBox
    Friend WithEvents cLimitesCtaCte As System.Windows.Forms.CheckBox
    Friend WithEvents Label139 As System.Windows.Forms.Label
    Friend WithEvents cVuelto As System.Windows.Forms.CheckBox
    Friend WithEvents Label140 As System.Windows.Forms.Label
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents seg_gedit_ven As System.Windows.Forms.CheckBox
    Friend WithEvents Label141 As System.Windows.Forms.Label
    Friend WithEvents seg_gedit_enc As System.Windows.Forms.CheckBox
    Friend WithEvents Label142 As System.Windows.Forms.Label
    Friend WithEvents cFormaInicializarVenta As System.Windows.Forms.ComboBox
    Friend WithEvents Label143 As System.Windows.Forms.Label
    Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
    Friend WithEvents Label144 As System.Windows.Forms.Label
    Friend WithEvents seg_vis_stock_ven As System.Windows.Forms.CheckBox
    Friend WithEvents seg_vis_stock_enc As System.Windows.Forms.CheckBox
    Friend WithEvents Label145 As System.Windows.Forms.Label
    Friend WithEvents cBultoRentabilidad As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Private, unlike the controls above, so only this class can read or set it. As a String field
    ''' it is Nothing until something assigns it, so reads before that must allow for Nothing as
    ''' well as an empty string.
    ''' </summary>
    Private vlog As String
End Class
