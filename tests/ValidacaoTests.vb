''' <summary>
''' Checks standalone validation helpers, using CNPJ and CPF pairs that differ only in the last
''' check digit. It also checks Inscrição Estadual formatting under the pt-BR culture set on the
''' test thread; a five-digit SP number comes back unchanged. ValidaTamanhoIE returns the failure
''' text through its message argument, and Crypt applied twice must give back the original text.
''' </summary>
Public Class ValidacaoTests

    <Fact>
    Public Sub CnpjECpf()
        Assert.True(IsCnpjValido("11.222.333/0001-81"))
        Assert.False(IsCnpjValido("11.222.333/0001-82"))
        Assert.True(IsCpfValido("529.982.247-25"))
        Assert.False(IsCpfValido("529.982.247-26"))
    End Sub

    <Fact>
    Public Sub InscricaoEstadualFormatoETamanho()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-BR")
        Assert.Equal("123.456.789.012", FormatIE("123456789012", "SP"))
        Assert.Equal("12345", FormatIE("12345", "SP"))
        Dim mensagem As String = ""
        Assert.True(ValidaTamanhoIE("123.456.789.012", "SP", mensagem))
        Assert.Equal("", mensagem)
        Assert.False(ValidaTamanhoIE("12345678", "AC", mensagem))
        Assert.Equal("A Incrição Estadual precisa ter 13 caracteres.", mensagem)
    End Sub

    <Fact>
    Public Sub CryptDuasVezesDevolveOTexto()
        Assert.Equal("fatt senha", Crypt(Crypt("fatt senha")))
        Assert.NotEqual("fatt", Crypt("fatt"))
    End Sub

End Class
