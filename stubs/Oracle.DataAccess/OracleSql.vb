' Stand-in for Oracle's ODP.NET client (Oracle.DataAccess.Client): hands the work on to PostgreSQL through Npgsql.
' Not the vendor's code. Rewrites the Oracle outer-join marker (+) so PostgreSQL runs the program's SQL.
Imports System.Text.RegularExpressions

Namespace Oracle.DataAccess.Client

    Friend Module OracleSql
        Private ReadOnly rxQuery As New Regex("^(?<head>.*?\bFROM\b)(?<from>.*?)\bWHERE\b(?<where>.*?)(?<tail>\b(ORDER|GROUP)\s+BY\b.*)?$",
                                              RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        Private ReadOnly rxMarked As New Regex("(\w+)\.\w+\s*\(\+\)")

        ''' <summary>
        ''' "FROM T1 A, T2 B WHERE ... AND A.X = B.X(+)" becomes "FROM T1 A LEFT JOIN T2 B ON A.X = B.X WHERE ...":
        ''' each table marked (+) is left-joined on all its (+) conditions, the other conditions stay. SQL without (+) is kept.
        ''' </summary>
        Public Function Translate(ByVal sql As String) As String
            If Not sql.Contains("(+)") Then Return sql
            Dim m As Match = rxQuery.Match(sql)
            If Not m.Success Then Return sql
            Dim joins As New Dictionary(Of String, List(Of String))(StringComparer.OrdinalIgnoreCase)
            Dim conds As New List(Of String)
            For Each c As String In SplitAnd(m.Groups("where").Value)
                Dim mk As Match = rxMarked.Match(c)
                If mk.Success Then
                    If Not joins.ContainsKey(mk.Groups(1).Value) Then joins(mk.Groups(1).Value) = New List(Of String)
                    joins(mk.Groups(1).Value).Add(c.Replace("(+)", ""))
                Else
                    conds.Add(c)
                End If
            Next
            Dim inner As New List(Of String)
            Dim outer As String = ""
            For Each t As String In m.Groups("from").Value.Split(","c)
                t = t.Trim()
                Dim ali As String = t.Split(New Char() {}, StringSplitOptions.RemoveEmptyEntries).Last()
                If joins.ContainsKey(ali) Then
                    outer &= " LEFT JOIN " & t & " ON " & String.Join(" AND ", joins(ali))
                Else
                    inner.Add(t)
                End If
            Next
            Return m.Groups("head").Value & " " & String.Join(" CROSS JOIN ", inner) & outer &
                If(conds.Count > 0, " WHERE " & String.Join(" AND ", conds), "") & " " & m.Groups("tail").Value
        End Function

        ''' <summary>Splits a WHERE clause at its top-level ANDs (not inside brackets, quotes or BETWEEN ... AND).</summary>
        Private Function SplitAnd(ByVal s As String) As List(Of String)
            Dim parts As New List(Of String)
            Dim start As Integer = 0
            For Each a As Match In Regex.Matches(s, "\bAND\b", RegexOptions.IgnoreCase)
                Dim piece As String = s.Substring(start, a.Index - start)
                If piece.Count(Function(ch) ch = "("c) = piece.Count(Function(ch) ch = ")"c) AndAlso
                   piece.Count(Function(ch) ch = "'"c) Mod 2 = 0 AndAlso
                   Regex.Matches(piece, "\bBETWEEN\b", RegexOptions.IgnoreCase).Count = Regex.Matches(piece, "\bAND\b", RegexOptions.IgnoreCase).Count Then
                    parts.Add(piece.Trim())
                    start = a.Index + a.Length
                End If
            Next
            parts.Add(s.Substring(start).Trim())
            Return parts
        End Function
    End Module

End Namespace
