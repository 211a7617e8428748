''' <summary>
''' The forms send "{TAB}" on Enter to go to the next field, and Mono's SendKeys sends nothing. The
''' program's calls come here: "{TAB}" moves the focus as the key does (in the window that has the focus:
''' without a window manager Mono has no active form); other keys go to Windows Forms.
''' </summary>
Public NotInheritable Class SendKeys
    Public Shared Sub Send(ByVal teclas As String)
        If teclas <> "{TAB}" Then
            System.Windows.Forms.SendKeys.Send(teclas)
            Exit Sub
        End If
        Dim f As Form = Form.ActiveForm
        For Each abierta As Form In Application.OpenForms
            If f Is Nothing AndAlso abierta.ContainsFocus Then f = abierta
        Next
        If f IsNot Nothing AndAlso f.ActiveMdiChild IsNot Nothing Then f = f.ActiveMdiChild
        If f Is Nothing OrElse f.ActiveControl Is Nothing Then Exit Sub
        Dim c As Control = f.ActiveControl
        Do While TypeOf c Is ContainerControl AndAlso CType(c, ContainerControl).ActiveControl IsNot Nothing
            c = CType(c, ContainerControl).ActiveControl
        Loop
        f.SelectNextControl(c, True, True, True, True)
    End Sub
End Class
