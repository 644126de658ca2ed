Imports System.Configuration
Imports System.Web

Public Class Config

    ''' <summary>
    ''' Returns Nothing when the key is absent from appSettings, so every property below that calls
    ''' ToString on the result throws NullReferenceException instead of giving a default; each read
    ''' goes back to configuration with nothing cached.
    ''' </summary>
    Private Shared Function GetAppSettingsValue(ByVal chave As String) As Object
        Return ConfigurationManager.AppSettings(chave)
    End Function

#Region "Constantes da aplicação"

    Public Shared ReadOnly Property VallevikContext() As String
        Get
            Return GetAppSettingsValue("VallevikContext").ToString()
        End Get
    End Property

    Public Shared ReadOnly Property DateMinValue() As DateTime
        Get
            ' Convert.ToDateTime parses the setting text with the current culture, so the same
            ' text can read differently on servers with other regional settings; a missing key
            ' gives DateTime.MinValue rather than an error.
            Return Convert.ToDateTime(GetAppSettingsValue("DateMinValue"))
        End Get
    End Property

    Public Shared ReadOnly Property DateMaxValue() As DateTime
        Get
            Return Convert.ToDateTime(GetAppSettingsValue("DateMaxValue"))
        End Get
    End Property

    Public Shared ReadOnly Property ModoDebug() As Boolean
        Get
            ' The flag is stored as a number, not as "true"/"false": "1" becomes Int16 1 and then
            ' True, "0" becomes False, while text such as "true" fails the Int16 parse with
            ' FormatException. A missing key converts to 0 and so to False.
            Return Convert.ToBoolean(Convert.ToInt16(GetAppSettingsValue("ModoDebug")))
        End Get
    End Property

    Public Shared ReadOnly Property Ambiente() As Enumeracao.EnumAmbiente
        Get
            ' The stored integer is cast straight to the enum without checking that a matching
            ' member exists, so an unlisted number passes through as is; a missing key yields 0.
            Return CType(Convert.ToInt32(GetAppSettingsValue("Ambiente")), Enumeracao.EnumAmbiente)
        End Get
    End Property

#End Region

#Region "Web.Config"

    ''' <summary>
    ''' The string settings below all share one rule: the key must be present, or ToString on
    ''' Nothing throws.
    ''' </summary>
    Public Shared ReadOnly Property NomeResource() As String
        Get
            Return GetAppSettingsValue("NomeResource").ToString()
        End Get
    End Property

    Public Shared ReadOnly Property IdiomaPadrao() As String
        Get
            Return GetAppSettingsValue("IdiomaPadrao").ToString()
        End Get
    End Property

    Public Shared ReadOnly Property NomeCookieIdioma() As String
        Get
            Return GetAppSettingsValue("NomeCookieIdioma").ToString()
        End Get
    End Property

    Public Shared ReadOnly Property EmailFrom() As String
        Get
            Return GetAppSettingsValue("EmailFrom").ToString()
        End Get
    End Property

    Public Shared ReadOnly Property NomeFrom() As String
        Get
            Return GetAppSettingsValue("NomeFrom").ToString()
        End Get
    End Property

    Public Shared ReadOnly Property SMTPServer() As String
        Get
            Return GetAppSettingsValue("SMTPServer").ToString()
        End Get
    End Property

    Public Shared ReadOnly Property EnderecoSite() As String
        Get
            Return GetAppSettingsValue("EnderecoSite").ToString()
        End Get
    End Property

    Public Shared ReadOnly Property EnderecoImagens() As String
        Get
            Return GetAppSettingsValue("EnderecoImagens").ToString()
        End Get
    End Property

    Public Shared ReadOnly Property EmailContato() As String
        Get
            Return GetAppSettingsValue("EmailContato").ToString()
        End Get
    End Property


    Public Shared ReadOnly Property EnderecoSiteBriraro() As String
        Get
            Return GetAppSettingsValue("EnderecoSiteBriraro").ToString()
        End Get
    End Property

#End Region

End Class
