Imports System.IO
Imports Xunit

Public Class UtilTests

    ''' <summary>
    ''' Origem and Destino share Codigo and Nome by name and type, and each has one property the
    ''' other lacks, so the conversion tests can check both the copied members and the skipped ones.
    ''' </summary>
    Public Class Origem
        Public Property Codigo As Integer
        Public Property Nome As String
        Public Property SoNaOrigem As String
    End Class

    Public Class Destino
        Public Property Codigo As Integer
        Public Property Nome As String
        Public Property SoNoDestino As String
    End Class

    <Fact>
    Public Sub ConverterListas_CopiesMatchingPropertiesAndSkipsOthers()
        Dim lista As New List(Of Origem) From {
            New Origem With {.Codigo = 1, .Nome = "Ana", .SoNaOrigem = "x"},
            New Origem With {.Codigo = 2, .Nome = "Bia", .SoNaOrigem = "y"}}
        Dim resultado As List(Of Destino) = Util.ConverterListas(Of Origem, Destino)(lista)
        Assert.Equal(2, resultado.Count)
        ' Checking the second element shows that order is kept: index 1 must carry Codigo 2 and
        ' the name given second.
        Assert.Equal(2, resultado(1).Codigo)
        Assert.Equal("Bia", resultado(1).Nome)
        ' SoNoDestino has no source property of the same name, so it keeps its default of Nothing.
        Assert.Null(resultado(0).SoNoDestino)
    End Sub

    <Fact>
    Public Sub ConverterObjetos_CopiesMatchingPropertiesAndSkipsOthers()
        Dim resultado As Destino = Util.ConverterObjetos(Of Origem, Destino)(New Origem With {.Codigo = 7, .Nome = "Caio", .SoNaOrigem = "z"})
        Assert.Equal(7, resultado.Codigo)
        Assert.Equal("Caio", resultado.Nome)
        Assert.Null(resultado.SoNoDestino)
    End Sub

    <Fact>
    Public Sub ConverterDataCulture_FromText()
        Assert.Equal(New Date(2010, 12, 25), Util.ConverterDataCulture("25/12/2010", "pt-BR").Value)
        ' Text that is empty and text that is not a date both give Nothing instead of throwing.
        Assert.Null(Util.ConverterDataCulture("", "pt-BR"))
        Assert.Null(Util.ConverterDataCulture("não é data", "pt-BR"))
    End Sub

    <Fact>
    Public Sub ConverterDataCultureAndHora_ToText()
        Dim data As New Date(2010, 12, 25, 14, 30, 0)
        Assert.Equal("25/12/2010", Util.ConverterDataCulture(data, "pt-BR"))
        ' The time is expected as hours and minutes only, so the seconds part of the value is
        ' dropped.
        Assert.Equal("14:30", Util.ConverterHoraCulture(data, "pt-BR"))
    End Sub

    <Fact>
    Public Sub ReadFileContent_ReadsFile()
        Dim arquivo As String = Path.GetTempFileName()
        ' The content has a non-ASCII letter and is written as UTF-8, so the read must decode
        ' UTF-8 to match.
        File.WriteAllText(arquivo, "conteúdo do arquivo", Text.Encoding.UTF8)
        Try
            Assert.Equal("conteúdo do arquivo", Util.ReadFileContent(arquivo))
        Finally
            File.Delete(arquivo)
        End Try
    End Sub

    <Fact>
    Public Sub ReadFileContent_MissingFile_GivesNothingAndLogsError()
        ' The log is set up before the call so that the error the method catches leaves an entry,
        ' tagged with method and class, that LerLog can return.
        LogTestes.Configurar()
        ' A fresh GUID file name in the temp folder gives a path that no earlier run has created.
        Dim arquivo As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".txt")
        Assert.Null(Util.ReadFileContent(arquivo))
        Assert.Contains("ReadFileContent (VELDAREN.Util)", LogTestes.LerLog())
    End Sub

End Class
