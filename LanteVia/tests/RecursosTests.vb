''' <summary>A form of the first commit opens with its resources: texts from its .resx, images from My.Resources.</summary>
Public Class RecursosTests
    <Fact> Public Sub Marcas_abre_con_sus_textos_e_imagenes()
        EnUI(Sub()
                 Using f As New Marcas_ABM
                     Assert.Equal("MARCAS", f.Text)
                     Assert.Equal("Nuevo", f.menuNuevo.Text)
                     Assert.NotNull(f.menuNuevo.Image)
                 End Using
             End Sub)
    End Sub
End Class
