Imports System.IO

''' <summary>
''' Configures log4net once from the test App.config and reads back what the LogInFile logger
''' wrote to its file.
''' </summary>
Public Module LogTestes
    Private configurado As Boolean = False

    Public Sub Configurar()
        SyncLock GetType(LogTestes)
            If Not configurado Then
                log4net.Config.XmlConfigurator.Configure()
                configurado = True
            End If
        End SyncLock
    End Sub

    Public Function LerLog() As String
        Dim arquivo As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Path.Combine("logs", "veldaren.log"))
        If Not File.Exists(arquivo) Then Return String.Empty
        Using fs As New FileStream(arquivo, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            Using sr As New StreamReader(fs)
                Return sr.ReadToEnd()
            End Using
        End Using
    End Function
End Module
