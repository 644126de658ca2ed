Imports Xunit

Public Class ConfigTests

    <Fact>
    Public Sub Properties_ReadAppSettings()
        ' Each expected value must match the appSettings in the test project's config file.
        Assert.Equal("pt-BR", Config.IdiomaPadrao)
        Assert.Equal(New Date(1753, 1, 1), Config.DateMinValue)
        Assert.True(Config.ModoDebug)
        Assert.Equal(Enumeracao.EnumAmbiente.Homologacao, Config.Ambiente)
    End Sub

End Class
