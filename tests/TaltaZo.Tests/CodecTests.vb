' The library as the program calls it, through Module1.BCcl.
Public Class CodecTests
    ''' <summary>
    ''' The shared instance is used, so the tests run the same object the program calls.
    ''' </summary>
    Private ReadOnly BCcl As BCcomplement.Class1 = TaltaZo.Module1.BCcl

    <Fact>
    Public Sub KR1_e_DK_voltam_ao_texto()
        Assert.Equal("C:\TaltaZo\Fulano\2019\Fulano_2019.xml", BCcl.DK(BCcl.KR1("C:\TaltaZo\Fulano\2019\Fulano_2019.xml")))
    End Sub

    <Fact>
    Public Sub DK2_le_nota_devida_paga_ou_de_outro_numero()
        ' The text after the last semicolon is a note number. KR2 and KR3 give 0100 and 1010 when
        ' the number matches; another number, or a KR1 code, gives 2001.
        Assert.Equal("0100", BCcl.DK2(BCcl.KR2("1001;2.500,00;1001") & ";1001"))
        Assert.Equal("1010", BCcl.DK2(BCcl.KR3("1001;2.500,00;1001") & ";1001"))
        Assert.Equal("2001", BCcl.DK2(BCcl.KR3("1001;2.500,00;1001") & ";1002"))
        Assert.Equal("2001", BCcl.DK2(BCcl.KR1("1001;2.500,00;1001") & ";1001"))
    End Sub

    <Fact>
    Public Sub DK3_mascara_valor_devido_e_mostra_valor_pago()
        Assert.Equal("2500", BCcl.DK3(BCcl.KR3("1001;2500;1001")))
        Dim mascarado As Double = CDbl(BCcl.DK3(BCcl.KR2("1001;2500;1001")))
        ' A KR2 value does not come back as 2500 but as a number between 250.01 and 625.01.
        Assert.InRange(mascarado, 250.01, 625.01)
    End Sub

    <Fact>
    Public Sub EN_e_RE_voltam_ao_texto_e_RE_recusa_codigo_danificado()
        Dim texto As String = "20180317;Fulano;2019;3;10;x;y;z;w;v;u"
        Dim codigo As String = BCcl.EN(texto)
        Assert.Equal(texto, BCcl.RE(codigo))
        Assert.Equal("Código inválido!", BCcl.RE(codigo.Substring(0, 20)))
        Assert.Equal("Código inválido!", BCcl.RE("#" & codigo.Substring(1)))
    End Sub
End Class
