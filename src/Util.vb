' Static helpers copy values between objects of different classes by matching public property
' names, convert dates and times to and from culture-specific text, and read a whole text file.
' List conversion applies the same name-matching copy as the single-object version to each
' element.
Imports System.IO

Public Class Util
    Public Shared Function ConverterListas(Of T1 As Class, T2 As Class)(ByVal listaOrigem As List(Of T1)) As List(Of T2)
        Dim listaResposta As New List(Of T2)
        For Each item As T1 In listaOrigem
            ' T2 is built with its public parameterless constructor, so a T2 without one makes the
            ' call fail; each source item gets its own new target.
            Dim itemResposta As T2 = Activator.CreateInstance(GetType(T2), Reflection.BindingFlags.CreateInstance, Nothing, Nothing, Nothing)

            ' Properties come from each item's runtime type and are matched to the target by name
            ' only; a name missing on T2 is skipped, while a matching name with an incompatible
            ' type or no setter makes SetValue throw.
            For Each prop As Reflection.PropertyInfo In item.GetType.GetProperties
                Dim propTarget As Reflection.PropertyInfo = itemResposta.GetType.GetProperty(prop.Name)
                If (Not propTarget Is Nothing) Then
                    propTarget.SetValue(itemResposta, prop.GetValue(item, Nothing), Nothing)
                End If
            Next
            listaResposta.Add(itemResposta)
        Next

        Return listaResposta
    End Function

    Public Shared Function ConverterObjetos(Of T1 As Class, T2 As Class)(ByVal objOrigem As T1) As T2
        Dim objResposta As T2 = Activator.CreateInstance(GetType(T2), Reflection.BindingFlags.CreateInstance, Nothing, Nothing, Nothing)
        ' Same name-matching copy as ConverterListas, for one object; a Nothing source throws on
        ' GetType.
        For Each prop As Reflection.PropertyInfo In objOrigem.GetType.GetProperties
            Dim propTarget As Reflection.PropertyInfo = objResposta.GetType.GetProperty(prop.Name)
            If (Not propTarget Is Nothing) Then
                propTarget.SetValue(objResposta, prop.GetValue(objOrigem, Nothing), Nothing)
            End If
        Next
        Return objResposta
    End Function

    '"pt-br"
    Public Shared Function ConverterDataCulture(ByVal pData As String, ByVal pCulture As String) As Nullable(Of Date)
        ' The culture is built before the empty check, so an unknown culture name throws even when
        ' pData is empty.
        Dim culture As New System.Globalization.CultureInfo(pCulture)
        Dim dataConvertida As Date
        ' Null or empty text, or text that fails to parse, gives Nothing.
        If pData Is Nothing OrElse String.Empty = pData Then
            Return Nothing
        Else
            If Not Date.TryParse(pData, culture, Globalization.DateTimeStyles.None, dataConvertida) Then Return Nothing
            Return dataConvertida
        End If

    End Function

    Public Shared Function ConverterDataCulture(ByVal pData As Date, ByVal pCulture As String) As String
        Dim culture As New System.Globalization.CultureInfo(pCulture)
        ' "d" is the culture's short date pattern, so the result has no time part.
        Return pData.ToString("d", culture)
    End Function

    Public Shared Function ConverterHoraCulture(ByVal pData As Date, ByVal pCulture As String) As String
        Dim culture As New System.Globalization.CultureInfo(pCulture)
        ' "t" is the culture's short time pattern, so the result has no date part.
        Return pData.ToString("t", culture)
    End Function

    Public Shared Function ReadFileContent(ByVal fileWithPath As String) As String
        Dim msgResult As String = String.Empty

        Dim log As log4net.ILog = log4net.LogManager.GetLogger("LogInFile")
        Try
            ' True makes the reader detect the encoding from a byte-order mark. An error is
            ' logged and gives Nothing, so it is not taken for an empty file.
            Using sr As StreamReader = New StreamReader(fileWithPath, True)
                msgResult = sr.ReadToEnd()
            End Using
        Catch ex As Exception
            log.Error("ReadFileContent (VELDAREN.Util): " + ex.Message)
            msgResult = Nothing
        End Try
        Return msgResult

    End Function
End Class
