' A stand-in for the Jet OLE DB provider that hands on to Mono.Data.Sqlite: rewrites the Jet SQL
' that SQLite rejects or reads differently.
Imports System.Text.RegularExpressions

Namespace OleDb
''' <summary>
''' The program's SQL stays Jet SQL. Each command is rewritten here before SQLite gets it:
''' "text" becomes 'text' (Jet reads double quotes as text, SQLite first as a name);
''' [SELECT ...]. AS x, Jet's bracketed derived table, becomes (SELECT ...) AS x;
''' SELECT TOP n ... becomes SELECT ... LIMIT n, the LIMIT at the end of that SELECT;
''' UCase( becomes upper(; ISNULL(x) becomes (x IS NULL);
''' a / b becomes a * 1.0 / b, because Jet's / always divides as floating point (57 / 10 is 5.7).
''' Quoted text is set aside first, so nothing inside it is rewritten.
''' </summary>
Friend Module JetSql
    ' Stands for a literal while it is set aside; it cannot occur in the program's SQL.
    Private Const MARK As Char = ChrW(1)

    Private ReadOnly s_Literal As New Regex("'(?:[^']|'')*'|""(?:[^""]|"""")*""")
    Private ReadOnly s_SetAside As New Regex(MARK & "(\d+)" & MARK)
    Private ReadOnly s_BracketSelect As New Regex("\[\s*(SELECT\b[^\[\]]*)\]\.", RegexOptions.IgnoreCase)
    Private ReadOnly s_Top As New Regex("\bSELECT\s+(DISTINCT\s+)?TOP\s+(\d+)\s+", RegexOptions.IgnoreCase)
    Private ReadOnly s_UCase As New Regex("\bUCASE\s*\(", RegexOptions.IgnoreCase)
    Private ReadOnly s_IsNull As New Regex("\bISNULL\s*\(([^()]*)\)", RegexOptions.IgnoreCase)

    Public Function Translate(ByVal sql As String) As String
        Dim literals As New List(Of String)
        Dim s As String = s_Literal.Replace(sql, Function(m As Match) XSetAside(m.Value, literals))

        s = s_BracketSelect.Replace(s, "($1)")
        s = XTopToLimit(s)
        s = s_UCase.Replace(s, "upper(")
        s = s_IsNull.Replace(s, "($1 IS NULL)")
        s = s.Replace("/", " * 1.0 /")

        Return s_SetAside.Replace(s, Function(m As Match) literals(CInt(m.Groups(1).Value)))
    End Function

    Private Function XSetAside(ByVal literal As String, ByVal literals As List(Of String)) As String
        If literal.StartsWith("""") Then
            literal = "'" & literal.Substring(1, literal.Length - 2).Replace("""""", """").Replace("'", "''") & "'"
        End If
        literals.Add(literal)
        Return MARK & CStr(literals.Count - 1) & MARK
    End Function

    ''' <summary>
    ''' The SELECT that had TOP ends at the parenthesis that closes its sub-query, or at the end of
    ''' the text. For example "... IN (SELECT TOP 3 x FROM t ORDER BY x) AND ..." becomes
    ''' "... IN (SELECT x FROM t ORDER BY x LIMIT 3) AND ...".
    ''' </summary>
    Private Function XTopToLimit(ByVal s As String) As String
        Dim m As Match = s_Top.Match(s)
        Dim i As Integer
        Dim depth As Integer

        While m.Success
            s = s.Substring(0, m.Index) & "SELECT " & m.Groups(1).Value & s.Substring(m.Index + m.Length)
            depth = 0
            For i = m.Index To s.Length - 1
                If s(i) = "("c Then depth += 1
                If s(i) = ")"c Then
                    If depth = 0 Then Exit For
                    depth -= 1
                End If
            Next
            s = s.Substring(0, i).TrimEnd() & " LIMIT " & m.Groups(2).Value & " " & s.Substring(i)
            m = s_Top.Match(s)
        End While
        Return s
    End Function
End Module
End Namespace
