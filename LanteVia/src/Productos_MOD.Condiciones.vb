' Builds the SQL WHERE clause for the product search from the form's filter controls, adding one
' AND condition for each filter that is set.
Partial Public Class Productos_MOD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The clause starts with "WHERE 1= 1" so every later condition can begin with AND.
    ''' </summary>
    Private Function Condiciones() As String
        '---------2. Construimos la consulta ---------------------------
        Dim Consult As String = " WHERE 1= 1   AND gestion_cos_subprod <> 'AUTOMATICO'  "

        'Verificamos los parametros de busqueda.
        If cneg.Checked = True Then
            Consult = Consult + "AND prod_stock_act<0 "
        End If
        '----busqueda por proveedor---
        If cprov.Text <> "" Then
            ' Doubling single quotes keeps a name like O'Neil inside the SQL literal.
            Consult = Consult + " AND (prov_razsoc = '" & cprov.Text.Replace("'", "''") & "' ) "
        End If
        'plazo de pago
        If cVPS.Text <> "" Then
            ' Appending "" turns a Nothing SelectedValue into an empty string before escaping.
            Consult = Consult + "AND vps_id = '" & Replace(cVPS.SelectedValue & "", "'", "''") & "' "
        End If
        'busqueda por movimiento de fecha
        If Me.fecha1.Checked = True Then
            ' Keeps products with any history row dated on or before the chosen day.
            Consult = Consult + " AND prod_id  in (SELECT prod_id from productos_prehis " _
             + "where fecha <= '" & Format(Me.fecha1.Value, "yyyy-MM-dd 00:00:00") & "' ) "
        End If
        ' An empty box gives '%%', which matches any non-null value.
        Consult += " and ((prod_descrip like '%" & tbus.Text.Replace("'", "''") & "%' ) AND (prod_id like '%" & tcod.Text.Replace("'", "''") & "%' )  " _
        + "AND (marca like '%" & cmar.Text.Replace("'", "''") & "%' ) AND (rubro like '%" & crub.Text.Replace("'", "''") & "%' )  ) "
        ' vCompra is pasted as-is, so it must already be a comma-separated id list.
        If vCompra <> "" Then Consult += " AND prod_id IN (" & vCompra & ") "
        Condiciones = Consult
    End Function

End Class
