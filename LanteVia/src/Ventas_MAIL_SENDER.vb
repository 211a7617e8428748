Imports System.Net.Mail

''' <summary>
''' Form that mails one document to a client. Callers set the public fields before showing it, Load
''' copies them into the text boxes, and the Aplicar menu sends the mail.
''' </summary>
Public Class Ventas_MAIL_SENDER

    Public vMailCliente As String
    ''' <summary>
    ''' Stored as fact_id in the factura_hist row written after a successful send.
    ''' </summary>
    Public vNumeroRemito As String
    Public vTitulo As String
    ''' <summary>
    ''' Path of the file attached to the mail. A missing file makes the Attachment constructor
    ''' throw, and the catch reports it before anything is sent.
    ''' </summary>
    Public vAdjuntoPath As String
    Public vUnTipo As String
    Public vUnCliente As String

    Private Sub menuAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuAplicar.Click
        Call EnvioUnMailaCliente()
    End Sub

    ''' <summary>
    ''' Builds the SMTP client from the inicioCentral settings and the message from the text boxes,
    ''' sends it, then logs the send in factura_hist. Any exception, whether from the attachment,
    ''' addresses, send or insert, shows an error and leaves the form open.
    ''' </summary>
    Private Sub EnvioUnMailaCliente()
        Try

            Dim miAdjunto As New Attachment(vAdjuntoPath)

            Dim vCopiaMail As String = "" : vCopiaMail = tmail_copia.Text
            Dim mainCliente As String

            Dim mySmtpClient As New SmtpClient
            Dim msg As New MailMessage

            Dim miBody As String : miBody = tmail_cuerpo.Text

            mySmtpClient.Credentials = New System.Net.NetworkCredential(inicioCentral.vmail_user, inicioCentral.vmail_pas)
            mySmtpClient.Port = CInt(inicioCentral.vmail_port)
            mySmtpClient.Host = inicioCentral.vmail_host
            mySmtpClient.EnableSsl = False
            
            msg = New MailMessage
            msg.From = New System.Net.Mail.MailAddress(inicioCentral.vmail_from)
            msg.To.Add(tmail_to.Text)

            If vCopiaMail <> "" Then : msg.To.Add(vCopiaMail) : End If
            msg.Subject = tmail_titulo.Text
            msg.Body = miBody

            msg.Attachments.Add(miAdjunto)
            mySmtpClient.Send(msg)


            mainCliente = "Envio de Mail a Cliente: " & vMailCliente & " | Tipo " & vUnTipo

            ' Single quotes are doubled so text values stay inside SQL string literals; ent_id
            ' goes in unquoted.
            Call class_ConexionODBC.ExecuteSimple("INSERT INTO factura_hist (fact_id, hst_user, hst_accion, ent_id) " & _
                                              " VALUES('" & Replace(vNumeroRemito, "'", "''") & "', '" & Replace(vclass_login.NombreUsuario, "'", "''") & "','" & _
                                              Replace(mainCliente, "'", "''") & "', " & vclass_login.ent_id & ")")

            MsgBox("El mail fue enviado correctamente", MsgBoxStyle.Information, vsistema_nombre)
            ' Reached only after both the send and the insert succeed.
            Me.Close()

        Catch ex As Exception
            MsgBox("Error al enviar mail a: " & tmail_to.Text & vbCrLf & _
                   "Verifique los datos de configuracion de correo" & vbCrLf & vbCrLf & _
                   ex.ToString, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        End Try

    End Sub

    Private Sub Ventas_MAIL_SENDER_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim pCliente As String = ""

        If pCliente = "SELVIVO" Then
            PictureBox2.Image = My.Resources.logo_rentero
        ElseIf pCliente = "VALVITO" Then
            PictureBox2.Image = My.Resources.logo_renvavik5
        ElseIf pCliente = "GESTION" Then
            PictureBox2.Image = My.Resources.logo_gestion
        ElseIf pCliente = "LANRERIX" Then
            PictureBox2.Image = My.Resources.logo_lanrerix2
        ElseIf pCliente = "DALRITOR" Then
            PictureBox2.Image = My.Resources.logo_dalritor_300x100
        Else
            PictureBox2.Image = My.Resources.logo_mini_scc
        End If

        tmail_to.Text = vMailCliente
        tmail_cuerpo.Text = inicioCentral.vmail_cuerpo & vbCrLf & vbCrLf & inicioCentral.vmail_firma

        tmail_titulo.Text = vTitulo


        ' Replace compares case-sensitively by default, so "Estimado @Cliente" with vUnCliente
        ' "Perez" becomes "Estimado Perez", but "@cliente" stays unchanged.
        tmail_cuerpo.Text = Replace(tmail_cuerpo.Text, "@Cliente", vUnCliente)
        tmail_cuerpo.Text = Replace(tmail_cuerpo.Text, "@Tipo", vUnTipo)

        lTipoEnvio.Text = vTitulo
        tmail_copia.Text = inicioCentral.vmail_cc

    End Sub

End Class
