''' <summary>
''' Creates each Form type in the application's assembly, checks that there are 27 and that each has
''' an icon, then checks that the main form loads its terms text.
''' </summary>
Public Class FormsTests
    <Fact>
    Public Sub Cada_formulario_se_cria_com_seus_recursos()
        Dim tipos As Type() = GetType(TaltaZo.F1Principal).Assembly.GetTypes().Where(Function(t) GetType(Form).IsAssignableFrom(t)).ToArray()
        Assert.Equal(27, tipos.Length)
        For Each t In tipos
            Using f As Form = CType(Activator.CreateInstance(t), Form)
                Assert.NotNull(f.Icon)
            End Using
        Next
        Using f As New TaltaZo.F1Principal
            Assert.StartsWith("TERMOS E CONDIÇÕES", f.TBTermo.Text)
        End Using
    End Sub
End Class
