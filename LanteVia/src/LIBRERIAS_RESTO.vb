Imports System.Data.Odbc

''' <summary>
''' Rutinas de la pantalla de restaurant (RESTO_ABM).
''' </summary>
Module LIBRERIAS_RESTO

    ''' <summary>
    ''' Combo de productos de RESTO_ABM: muestra la descripcion y su SelectedValue es el codigo, que
    ''' RESTO_ABM pasa a tcod al presionar Enter. Solo productos habilitados del deposito del usuario.
    ''' </summary>
    Public Sub LlenoCombo_Productos(ByRef unCombo As ComboBox)
        Dim da As New OdbcDataAdapter("SELECT DISTINCT prod_id, prod_descrip FROM view_productos WHERE vps_id = ? AND prod_habilitado = 'SI' ORDER BY prod_descrip", CONN_STRING)
        da.SelectCommand.Parameters.Add(New OdbcParameter("@vps_id", vclass_login.VPS_ID))
        Dim dt As New DataTable
        da.Fill(dt)
        unCombo.DisplayMember = "prod_descrip"
        unCombo.ValueMember = "prod_id"
        unCombo.DataSource = dt
    End Sub
End Module
