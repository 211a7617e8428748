' Changes a product's code to the value typed in tcod, replacing vCodigoOriginal. Valido first
' rejects an empty code or one already present in the product id, bulk-code or alternative-code
' columns. A password dialog then supplies the confirming user. All renames run in one ODBC
' transaction on the shared connection: the related tables first and productos last. After the
' commit, an event-log entry is written with that user, and the form closes.
Imports System.Data.Odbc

Public Class PRODUCTOS_CAMBIO_CODIGO
    Public vCodigoOriginal As String
    ''' <summary>
    ''' Each Exit Function leaves lRetorno unused and returns the function's default value, False.
    ''' Only a code that passes all four checks reaches Return True.
    ''' </summary>
    Private Function Valido() As Boolean
        Dim lRetorno As Boolean = True

        If tcod.Text = "" Then
            MsgBox("ERROR, el codigo del producto no puede ser vacio.", vbCritical, vsistema_nombre)
            lRetorno = False
            Exit Function
        End If

        '-----------------------------------------------------

        If Existe_DatoEnTabla(tcod.Text, "productos", "prod_id") Then
            MsgBox("ERROR. codigo ingresado existe otro producto", vbCritical, "ATENCION")
            lRetorno = False
            Exit Function
        End If

        '-----------------------------------------------------

        If Existe_DatoEnTabla(tcod.Text, "productos", "prod_cod_bulto") Then
            MsgBox("ERROR. codigo ingresado existe en un Codigo por Bulto otro producto", vbCritical, "ATENCION")
            lRetorno = False
            Exit Function
        End If

        '-----------------------------------------------------

        If Existe_DatoEnTabla(tcod.Text, "productos", "prod_cod_alternativo") Then
            MsgBox("ERROR. codigo ingresado existe en un Codigo Alternativo de otro producto", vbCritical, "ATENCION")
            lRetorno = False
            Exit Function
        End If
        Return lRetorno
    End Function

    Private Sub CargoParametros(ByVal pCmd As OdbcCommand, ByVal ParamArray pValores() As String)
        ' The same command object is reused for every statement, so the previous statement's
        ' parameters must be removed first.
        pCmd.Parameters.Clear()
        For vIndice As Integer = 0 To pValores.Length - 1
            pCmd.Parameters.Add(New OdbcParameter("@p" & vIndice, pValores(vIndice)))
        Next
    End Sub

    Private Sub menuAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuAplicar.Click
        Dim miTx As OdbcTransaction
        Dim vMensajeLOG As String
        Dim vUsuario As String = ""
        If Not Valido() Then Exit Sub

        '-----------------------------------------

        Dim myCmd As New OdbcCommand
        ' The change proceeds only after a confirmed password. The user returned by the dialog is
        ' recorded in the log instead of the logged-in session.
        Dim vfrm As New Password_CONF
        vfrm.ShowDialog()
        If Not vfrm.ConfirmacionCorrecta() Then
            vfrm.Dispose()
            MessageBox.Show("La clave ingresada es incorrecta, Ud. no posee permisos", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        vUsuario = vfrm.RecuperoUsuario()
        vfrm.Dispose()

        '-----------------------------------------

        Dim lQuery As String = ""
        myCmd.Connection = CONN
        ' Every statement below is attached to this transaction. A failure in any of them rolls
        ' back all the earlier renames.
        miTx = CONN.BeginTransaction

        '-----------------------------------------

        Try
            myCmd.Connection = CONN
            myCmd.Transaction = miTx
            myCmd.CommandText = "UPDATE productos_hist set prod_id= ? where prod_id = ? " & _
                                "AND vps_id =  " & vclass_login.VPS_ID & " "
            CargoParametros(myCmd, tcod.Text, vCodigoOriginal)
            myCmd.ExecuteNonQuery()

            myCmd.CommandText = "UPDATE productos_imagen set prod_id= ? where prod_id = ? " & _
                                "AND vps_id =  " & vclass_login.VPS_ID & " "
            CargoParametros(myCmd, tcod.Text, vCodigoOriginal)
            myCmd.ExecuteNonQuery()

            ' Filtered by vps_id, so only rows of the current vps_id are renamed. The next table
            ' has no vps_id column.
            myCmd.CommandText = "UPDATE productos_matprim set prod_id= ? where prod_id = ? " & _
                                "AND vps_id =  " & vclass_login.VPS_ID & " "
            CargoParametros(myCmd, tcod.Text, vCodigoOriginal)
            myCmd.ExecuteNonQuery()

            myCmd.CommandText = "UPDATE productos_producidos set prod_id= ? where prod_id = ?  "
            CargoParametros(myCmd, tcod.Text, vCodigoOriginal)
            myCmd.ExecuteNonQuery()


            'tengo que primero borrar
            myCmd.CommandText = "DELETE FROM proveedores_listas  where prod_id = ? " & "" & _
                                "AND vps_id =  " & vclass_login.VPS_ID & " "
            ' This binds only the new code. It removes rows of this vps_id that already carry that
            ' code, so after the following UPDATE only the renamed rows hold it.
            CargoParametros(myCmd, tcod.Text)
            myCmd.ExecuteNonQuery()

            'ahora reemplazo
            myCmd.CommandText = "UPDATE proveedores_listas set prod_id= ? where prod_id = ? " & "" & _
                                "AND vps_id =  " & vclass_login.VPS_ID & " "
            CargoParametros(myCmd, tcod.Text, vCodigoOriginal)
            myCmd.ExecuteNonQuery()


            'para el query
            lQuery = "UPDATE productos set prod_id= ? where prod_id = ? " & "" & _
                               "AND vps_id =  " & vclass_login.VPS_ID & " "

            'ahora reemplazo
            myCmd.CommandText = lQuery
            ' lQuery keeps the productos statement text, with its ? markers, so the log records
            ' the query that was run.
            CargoParametros(myCmd, tcod.Text, vCodigoOriginal)

            myCmd.ExecuteNonQuery()
            miTx.Commit()

            '-----------------------------------------------------
            'OBTENEMOS EL MENSAJE QUE VA A IR EN EL LOG
            '-----------------------------------------------------
            vMensajeLOG = "Cambio de Codigo de Producto: " & lProdDesc.Text & " " & _
                            "| Codigo Anterior: " & vCodigoOriginal & " " & _
                            "| Codigo Nuevo: " & tcod.Text
            ' The log is written after Commit. If it throws, the Catch still runs and the rollback
            ' fails silently.
            CargoEventoLogQuery_c_Usuario("Cambio de Codigo de Producto", vMensajeLOG, lQuery, vUsuario)
            Me.Close()

        Catch myError As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & myError.Message, vbCritical, "ATENCION")
            Try
                ' The rollback sits in its own Try so that a failure there does not hide the error
                ' message already shown.
                miTx.Rollback()
            Catch
            End Try
        End Try
    End Sub
End Class
