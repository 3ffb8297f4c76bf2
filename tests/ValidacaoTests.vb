Public Class ValidacaoTests

    <Fact>
    Public Sub CnpjECpf()
        Assert.True(IsCnpjValido("11.222.333/0001-81"))
        Assert.False(IsCnpjValido("11.222.333/0001-82"))
        Assert.True(IsCpfValido("529.982.247-25"))
        Assert.False(IsCpfValido("529.982.247-26"))
    End Sub

    <Fact>
    Public Sub CryptDuasVezesDevolveOTexto()
        Assert.Equal("fatt senha", Crypt(Crypt("fatt senha")))
        Assert.NotEqual("fatt", Crypt("fatt"))
    End Sub

End Class
