' Part of the stand-in for SQL Server (see MariaDbConnection.vb): rewrites the T-SQL that LINQ
' to SQL generates into MariaDB SQL.
Imports System.Text
Imports System.Text.RegularExpressions

Friend Module TSql

    Public Function ParaMariaDb(ByVal sql As String) As String
        sql = Identificadores(sql)
        ' An INSERT is followed, with no separator, by the read of the new identity.
        sql = Regex.Replace(sql, "(\s*)(SELECT CONVERT\(\w+,\s*)SCOPE_IDENTITY\(\)", ";$1$2LAST_INSERT_ID()")
        sql = Converts(sql)
        Return Tops(sql)
    End Function

    ''' <summary>[name] becomes `name`, outside string literals.</summary>
    Private Function Identificadores(ByVal sql As String) As String
        Dim sb As New StringBuilder(sql.Length)
        Dim emTexto As Boolean = False
        For Each c As Char In sql
            If c = "'"c Then emTexto = Not emTexto
            If Not emTexto AndAlso (c = "["c OrElse c = "]"c) Then c = "`"c
            sb.Append(c)
        Next
        Return sb.ToString()
    End Function

    ''' <summary>Index of the ")" that closes the parenthesis opened before inicio, or the end.</summary>
    Private Function FimDoNivel(ByVal sql As String, ByVal inicio As Integer) As Integer
        Dim nivel As Integer = 0
        For i As Integer = inicio To sql.Length - 1
            If sql(i) = "("c Then nivel += 1
            If sql(i) = ")"c Then
                If nivel = 0 Then Return i
                nivel -= 1
            End If
        Next
        Return sql.Length
    End Function

    ''' <summary>CONVERT(type, x) becomes CAST(x AS type), with the type in MariaDB's terms.</summary>
    Private Function Converts(ByVal sql As String) As String
        Dim m As Match = Regex.Match(sql, "\bCONVERT\(", RegexOptions.IgnoreCase)
        While m.Success
            Dim inicio As Integer = m.Index + m.Length
            Dim fim As Integer = FimDoNivel(sql, inicio)
            Dim corpo As String = sql.Substring(inicio, fim - inicio)
            ' The type ends at the first comma outside parentheses, as in Decimal(29,4).
            Dim virgula As Integer = corpo.IndexOf(","c)
            If corpo.IndexOf("("c) >= 0 AndAlso corpo.IndexOf("("c) < virgula Then virgula = corpo.IndexOf(","c, corpo.IndexOf(")"c))
            Dim tipo As String = TipoMariaDb(corpo.Substring(0, virgula).Trim())
            Dim cast As String = "CAST(" & Converts(corpo.Substring(virgula + 1).Trim()) & " AS " & tipo & ")"
            sql = sql.Substring(0, m.Index) & cast & sql.Substring(Math.Min(fim + 1, sql.Length))
            m = Regex.Match(sql, "\bCONVERT\(", RegexOptions.IgnoreCase)
        End While
        Return sql
    End Function

    Private Function TipoMariaDb(ByVal tipo As String) As String
        Dim nome As String = Regex.Match(tipo, "^\w+").Value.ToLowerInvariant()
        Select Case nome
            Case "int", "bigint", "smallint", "tinyint", "bit"
                Return "SIGNED"
            Case "varchar", "nvarchar", "char", "nchar", "text", "ntext"
                Return "CHAR"
            Case "decimal", "numeric"
                Return "DECIMAL" & tipo.Substring(nome.Length)
            Case "money"
                Return "DECIMAL(19,4)"
            Case "smallmoney"
                Return "DECIMAL(10,4)"
            Case "datetime", "smalldatetime", "datetime2"
                Return "DATETIME(6)"
            Case "float", "real"
                Return "DOUBLE"
            Case "uniqueidentifier"
                Return "CHAR(36)"
        End Select
        Return tipo
    End Function

    ''' <summary>SELECT TOP (n) ... becomes SELECT ... LIMIT n, at the end of that SELECT.</summary>
    Private Function Tops(ByVal sql As String) As String
        Dim m As Match = Regex.Match(sql, "\bTOP\s*\((?<n>[^)]+)\)\s*", RegexOptions.IgnoreCase)
        While m.Success
            Dim fim As Integer = FimDoNivel(sql, m.Index + m.Length)
            sql = sql.Substring(0, m.Index) & sql.Substring(m.Index + m.Length, fim - m.Index - m.Length) & " LIMIT " & m.Groups("n").Value & sql.Substring(fim)
            m = Regex.Match(sql, "\bTOP\s*\((?<n>[^)]+)\)\s*", RegexOptions.IgnoreCase)
        End While
        Return sql
    End Function

End Module
