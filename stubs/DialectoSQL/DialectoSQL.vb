' Part of the SQL Server/Access stand-in: MariaDB runs here in their place, and this module rewrites the
' few constructs of their dialect that the library's given SQL uses into MariaDB's, before ConexionBD
' sends a statement. It is not a translator: anything else goes through as it is written.

Public Module DialectoSQL

    Private ReadOnly Literal As New Regex("'(?:[^']|'')*'")
    Private ReadOnly Top As New Regex("^\s*select\s+top\s+(\d+)\s+", RegexOptions.IgnoreCase)
    Private ReadOnly Llamada As New Regex("\b(isnull|convert)\s*\(", RegexOptions.IgnoreCase)

    ''' <summary>Returns sql in MariaDB's dialect.</summary>
    Public Function AMariaDB(sql As String) As String
        Dim limite As String = ""
        Dim m As Match = Top.Match(sql)
        If m.Success Then
            limite = " limit " & m.Groups(1).Value
            sql = "select " & sql.Substring(m.Length)
        End If
        ' The plain rewrites apply outside the string literals only.
        Dim sb As New StringBuilder
        Dim desde As Integer = 0
        For Each lit As Match In Literal.Matches(sql)
            sb.Append(FueraDeLiterales(sql.Substring(desde, lit.Index - desde))).Append(lit.Value)
            desde = lit.Index + lit.Length
        Next
        sb.Append(FueraDeLiterales(sql.Substring(desde)))
        sql = Funciones(sb.ToString())
        If limite <> "" Then sql = sql.TrimEnd().TrimEnd(";"c) & limite
        Return sql
    End Function

    Private Function FueraDeLiterales(s As String) As String
        s = Regex.Replace(s, "\bgetdate\s*\(\s*\)", "now()", RegexOptions.IgnoreCase)
        s = Regex.Replace(s, "\bAS\s+money\b", "AS decimal(19,4)", RegexOptions.IgnoreCase)
        s = Regex.Replace(s, "\bdbo\.", "", RegexOptions.IgnoreCase)
        s = Regex.Replace(s, "\[([^\[\]]+)\]", "`$1`")
        Return Regex.Replace(s, "#(\d{1,2})/(\d{1,2})/(\d{4})#",
                             Function(d) String.Format("'{0}-{1:00}-{2:00}'", d.Groups(3).Value, CInt(d.Groups(1).Value), CInt(d.Groups(2).Value)))
    End Function

    ''' <summary>Two-argument isnull(a, b) becomes ifnull(a, b); CONVERT(varchar[(n)], x, 103|111) becomes date_format.</summary>
    Private Function Funciones(sql As String) As String
        Dim pos As Integer = 0
        Do
            Dim m As Match = Llamada.Match(sql, pos)
            If Not m.Success Then Return sql
            Dim partes As List(Of String) = Argumentos(sql, m.Index + m.Length)
            If partes Is Nothing Then Return sql
            Dim fin As Integer = m.Index + m.Length + String.Join(",", partes).Length + 1
            Dim nuevo As String = Nothing
            If m.Groups(1).Value.ToLower() = "isnull" AndAlso partes.Count = 2 Then
                nuevo = "ifnull(" & String.Join(",", partes) & ")"
            ElseIf m.Groups(1).Value.ToLower() = "convert" AndAlso partes.Count = 3 AndAlso
                   partes(0).Trim().ToLower().StartsWith("varchar") Then
                Select Case partes(2).Trim()
                    Case "103" : nuevo = "date_format(" & partes(1) & ", '%d/%m/%Y')"
                    Case "111" : nuevo = "date_format(" & partes(1) & ", '%Y/%m/%d')"
                End Select
            End If
            If nuevo Is Nothing Then
                pos = m.Index + m.Length
            Else
                sql = sql.Substring(0, m.Index) & nuevo & sql.Substring(fin)
                pos = m.Index + nuevo.IndexOf("("c) + 1
            End If
        Loop
    End Function

    ''' <summary>The top-level arguments of the call whose text starts at inicio, up to its closing parenthesis.</summary>
    Private Function Argumentos(sql As String, inicio As Integer) As List(Of String)
        Dim lista As New List(Of String)
        Dim nivel As Integer = 0
        Dim desde As Integer = inicio
        Dim i As Integer = inicio
        While i < sql.Length
            Select Case sql(i)
                Case "'"c
                    i = sql.IndexOf("'"c, i + 1)
                    If i < 0 Then Return Nothing
                Case "("c : nivel += 1
                Case ")"c
                    If nivel = 0 Then
                        lista.Add(sql.Substring(desde, i - desde))
                        Return lista
                    End If
                    nivel -= 1
                Case ","c
                    If nivel = 0 Then
                        lista.Add(sql.Substring(desde, i - desde))
                        desde = i + 1
                    End If
            End Select
            i += 1
        End While
        Return Nothing
    End Function
End Module
