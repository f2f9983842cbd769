' TSql: rewrites the SQL Server (T-SQL) text the program sends into PostgreSQL, for the
' QuavotixService stand-in. Only what the program's SQL uses:
'   SELECT TOP n ...                      -> SELECT ... LIMIT n
'   CONVERT(varchar(n), d, 120)           -> left(to_char(d, 'YYYY-MM-DD HH24:MI:SS'), n)
'   DATEDIFF(day, a, b), DATEADD(hour, ..) -> the unit quoted, for the functions of tsql_compat.sql
'   IF [NOT] EXISTS (SELECT ...) stmt     -> DO block running stmt if the test holds
'     [ELSE stmt]                         -> and the other stmt if it does not
'   RAISERROR(msg, ...) in such a branch  -> RAISE EXCEPTION with msg
'   EXECUTE proc args                     -> CALL proc(args)
'   DELETE table WHERE ...                -> DELETE FROM table WHERE ...
'   ... UNION ... ORDER BY a.x, y         -> ORDER BY the output names of the first SELECT
' GETDATE(), LEN() and datetime + n days are functions and an operator of tsql_compat.sql.
' The text is cut into tokens first, so string literals are never rewritten. Several
' statements separated by ";" give several statements.

Public Module TSql

    Private Enum TokKind
        Space
        Word
        Number
        Str
        Symbol
    End Enum

    Private Class Tok
        Public Kind As TokKind
        Public Text As String
        Public Sub New(ByVal p_kind As TokKind, ByVal p_text As String)
            Kind = p_kind
            Text = p_text
        End Sub
        Public Function IsWord(ByVal p_word As String) As Boolean
            Return Kind = TokKind.Word AndAlso String.Equals(Text, p_word, StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

    ''' <summary>The PostgreSQL statements for one text the client sent.</summary>
    Public Function Translate(ByVal p_strSql As String) As List(Of String)
        Dim toks As List(Of Tok) = Tokenize(p_strSql)
        Dim result As New List(Of String)
        Dim start As Integer = 0
        Dim depth As Integer = 0
        For i As Integer = 0 To toks.Count
            If i < toks.Count Then
                If toks(i).Text = "(" Then depth += 1
                If toks(i).Text = ")" Then depth -= 1
                If Not (toks(i).Text = ";" AndAlso depth = 0) Then Continue For
            End If
            Dim stmt As String = RenderStatement(toks.GetRange(start, i - start)).Trim()
            If stmt.Length > 0 Then result.Add(stmt)
            start = i + 1
        Next
        Return result
    End Function

    Private Function Tokenize(ByVal s As String) As List(Of Tok)
        Dim toks As New List(Of Tok)
        Dim i As Integer = 0
        While i < s.Length
            Dim c As Char = s(i)
            Dim j As Integer = i + 1
            Dim kind As TokKind
            If Char.IsWhiteSpace(c) Then
                While j < s.Length AndAlso Char.IsWhiteSpace(s(j))
                    j += 1
                End While
                kind = TokKind.Space
            ElseIf c = "'"c Then
                ' A doubled quote stays inside the literal.
                While j < s.Length
                    If s(j) = "'"c Then
                        If j + 1 < s.Length AndAlso s(j + 1) = "'"c Then
                            j += 1
                        Else
                            Exit While
                        End If
                    End If
                    j += 1
                End While
                j = Math.Min(j + 1, s.Length)
                kind = TokKind.Str
            ElseIf c = """"c Then
                j = s.IndexOf(""""c, j)
                j = If(j < 0, s.Length, j + 1)
                kind = TokKind.Word
            ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "@"c OrElse c = "#"c Then
                While j < s.Length AndAlso (Char.IsLetterOrDigit(s(j)) OrElse "_@#$".IndexOf(s(j)) >= 0)
                    j += 1
                End While
                kind = TokKind.Word
            ElseIf Char.IsDigit(c) Then
                While j < s.Length AndAlso (Char.IsDigit(s(j)) OrElse s(j) = "."c)
                    j += 1
                End While
                kind = TokKind.Number
            Else
                If j < s.Length AndAlso Array.IndexOf({"<=", ">=", "<>", "!=", "::"}, s.Substring(i, 2)) >= 0 Then j += 1
                kind = TokKind.Symbol
            End If
            toks.Add(New Tok(kind, s.Substring(i, j - i)))
            i = j
        End While
        Return toks
    End Function

    ' Index of the next token after i that is not white space, or -1.
    Private Function NextSig(ByVal t As List(Of Tok), ByVal i As Integer) As Integer
        For j As Integer = i + 1 To t.Count - 1
            If t(j).Kind <> TokKind.Space Then Return j
        Next
        Return -1
    End Function

    Private Function PrevSig(ByVal t As List(Of Tok), ByVal i As Integer) As Integer
        For j As Integer = i - 1 To 0 Step -1
            If t(j).Kind <> TokKind.Space Then Return j
        Next
        Return -1
    End Function

    ' Index of the ")" that closes the "(" at i, or t.Count if none does.
    Private Function CloseParen(ByVal t As List(Of Tok), ByVal i As Integer) As Integer
        Dim depth As Integer = 0
        For j As Integer = i To t.Count - 1
            If t(j).Text = "(" Then depth += 1
            If t(j).Text = ")" Then depth -= 1
            If depth = 0 Then Return j
        Next
        Return t.Count
    End Function

    ' Index of the first ELSE from i on outside parentheses and CASE ... END, or t.Count.
    Private Function TopLevelElse(ByVal t As List(Of Tok), ByVal i As Integer) As Integer
        Dim depth As Integer = 0
        For j As Integer = i To t.Count - 1
            If t(j).Text = "(" OrElse t(j).IsWord("CASE") Then depth += 1
            If t(j).Text = ")" OrElse t(j).IsWord("END") Then depth -= 1
            If depth = 0 AndAlso t(j).IsWord("ELSE") Then Return j
        Next
        Return t.Count
    End Function

    Private Function Part(ByVal t As List(Of Tok), ByVal a As Integer, ByVal b As Integer) As List(Of Tok)
        If b < a Then Return New List(Of Tok)
        Return t.GetRange(a, b - a + 1)
    End Function

    ' Splits at the commas outside parentheses.
    Private Function SplitCommas(ByVal t As List(Of Tok)) As List(Of List(Of Tok))
        Dim items As New List(Of List(Of Tok))
        Dim start As Integer = 0
        Dim depth As Integer = 0
        For i As Integer = 0 To t.Count
            If i < t.Count Then
                If t(i).Text = "(" Then depth += 1
                If t(i).Text = ")" Then depth -= 1
                If Not (t(i).Text = "," AndAlso depth = 0) Then Continue For
            End If
            items.Add(t.GetRange(start, i - start))
            start = i + 1
        Next
        Return items
    End Function

    ' Statement forms: IF [NOT] EXISTS (...) stmt, EXEC[UTE] proc args, DELETE without FROM.
    Private Function RenderStatement(ByVal t As List(Of Tok)) As String
        Dim i As Integer = NextSig(t, -1)
        If i < 0 Then Return ""
        If t(i).IsWord("IF") Then
            Dim j As Integer = NextSig(t, i)
            Dim strNot As String = ""
            If j >= 0 AndAlso t(j).IsWord("NOT") Then
                strNot = "NOT "
                j = NextSig(t, j)
            End If
            If j >= 0 AndAlso t(j).IsWord("EXISTS") Then
                Dim p As Integer = NextSig(t, j)
                Dim q As Integer = CloseParen(t, p)
                Dim e As Integer = TopLevelElse(t, q + 1)
                Return "DO $tsql$BEGIN IF " & strNot & "EXISTS (" & RenderExpr(Part(t, p + 1, q - 1)) & ") THEN " _
                    & RenderStatement(Part(t, q + 1, e - 1)) _
                    & If(e < t.Count, "; ELSE " & RenderStatement(Part(t, e + 1, t.Count - 1)), "") & "; END IF; END$tsql$"
            End If
        ElseIf t(i).IsWord("RAISERROR") Then
            Dim p As Integer = NextSig(t, i)
            Return "RAISE EXCEPTION '%', " & RenderExpr(SplitCommas(Part(t, p + 1, CloseParen(t, p) - 1))(0))
        ElseIf t(i).IsWord("EXEC") OrElse t(i).IsWord("EXECUTE") Then
            Dim j As Integer = NextSig(t, i)
            Dim k As Integer = j
            ' The procedure name, possibly qualified (dbo.name).
            While NextSig(t, k) >= 0 AndAlso t(NextSig(t, k)).Text = "."
                k = NextSig(t, NextSig(t, k))
            End While
            Return "CALL " & String.Concat(Part(t, j, k).Select(Function(x) x.Text)) _
                & "(" & RenderExpr(Part(t, k + 1, t.Count - 1)).Trim() & ")"
        ElseIf t(i).IsWord("DELETE") Then
            Dim j As Integer = NextSig(t, i)
            If j >= 0 AndAlso Not t(j).IsWord("FROM") Then
                Return RenderExpr(Part(t, 0, i)) & " FROM" & RenderExpr(Part(t, i + 1, t.Count - 1))
            End If
        End If
        Return RenderExpr(t)
    End Function

    ' Everything inside a statement, one parenthesis level at a time (so TOP ends up as the
    ' LIMIT of its own query).
    Private Function RenderExpr(ByVal t As List(Of Tok)) As String
        Dim sb As New System.Text.StringBuilder
        Dim strLimit As String = ""
        Dim orderAt As Integer = UnionOrderBy(t)
        Dim i As Integer = 0
        While i < t.Count
            Dim tk As Tok = t(i)
            Dim n As Integer = NextSig(t, i)
            If tk.Text = "(" Then
                Dim q As Integer = CloseParen(t, i)
                sb.Append("(").Append(RenderExpr(Part(t, i + 1, q - 1))).Append(If(q < t.Count, ")", ""))
                i = q + 1
                Continue While
            ElseIf tk.IsWord("TOP") AndAlso n >= 0 AndAlso PrevSig(t, i) >= 0 _
                AndAlso (t(PrevSig(t, i)).IsWord("SELECT") OrElse t(PrevSig(t, i)).IsWord("DISTINCT")) Then
                ' TOP n or TOP (n)
                If t(n).Text = "(" Then
                    Dim q As Integer = CloseParen(t, n)
                    strLimit = " LIMIT " & RenderExpr(Part(t, n + 1, q - 1)).Trim()
                    i = q + 1
                Else
                    strLimit = " LIMIT " & t(n).Text
                    i = n + 1
                End If
                Continue While
            ElseIf tk.IsWord("CONVERT") AndAlso n >= 0 AndAlso t(n).Text = "(" Then
                Dim q As Integer = CloseParen(t, n)
                sb.Append(RenderConvert(SplitCommas(Part(t, n + 1, q - 1))))
                i = q + 1
                Continue While
            ElseIf (tk.IsWord("DATEDIFF") OrElse tk.IsWord("DATEADD")) AndAlso n >= 0 AndAlso t(n).Text = "(" Then
                ' The unit keyword becomes a string argument: datediff('day', ...).
                Dim u As Integer = NextSig(t, n)
                Dim q As Integer = CloseParen(t, n)
                sb.Append(tk.Text).Append("(")
                If u > 0 AndAlso u < q AndAlso t(u).Kind = TokKind.Word Then
                    sb.Append("'").Append(t(u).Text.ToLowerInvariant()).Append("'")
                    sb.Append(RenderExpr(Part(t, u + 1, q - 1)))
                Else
                    sb.Append(RenderExpr(Part(t, n + 1, q - 1)))
                End If
                sb.Append(")")
                i = q + 1
                Continue While
            ElseIf i = orderAt Then
                sb.Append(RenderUnionOrderBy(t, i))
                Exit While
            End If
            sb.Append(tk.Text)
            i += 1
        End While
        Return sb.ToString() & strLimit
    End Function

    ' CONVERT(type, expr[, style]): style 120 (yyyy-mm-dd hh:mi:ss) cut to the varchar length;
    ' without a style a plain cast.
    Private Function RenderConvert(ByVal args As List(Of List(Of Tok))) As String
        Dim strType As String = String.Concat(args(0).Select(Function(x) x.Text)).Trim()
        Dim strExpr As String = RenderExpr(args(1)).Trim()
        Dim m As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(strType, "^n?(var)?char\s*(\((\d+)\))?$", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        If args.Count > 2 AndAlso m.Success Then
            Dim strStyle As String = String.Concat(args(2).Select(Function(x) x.Text)).Trim()
            If strStyle <> "120" Then Throw New NotSupportedException("CONVERT style " & strStyle)
            Dim strText As String = "to_char(" & strExpr & ", 'YYYY-MM-DD HH24:MI:SS')"
            If m.Groups(3).Success Then strText = "left(" & strText & ", " & m.Groups(3).Value & ")"
            Return strText
        End If
        strType = System.Text.RegularExpressions.Regex.Replace(strType, "^(n?varchar|nchar)", "varchar", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        strType = System.Text.RegularExpressions.Regex.Replace(strType, "^(small)?datetime$", "timestamp", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        Return "cast(" & strExpr & " as " & strType & ")"
    End Function

    ' Where a query of this level has UNION and then ORDER BY: the index of that ORDER, else -1.
    Private Function UnionOrderBy(ByVal t As List(Of Tok)) As Integer
        Dim depth As Integer = 0
        Dim blnUnion As Boolean = False
        For i As Integer = 0 To t.Count - 1
            If t(i).Text = "(" Then depth += 1
            If t(i).Text = ")" Then depth -= 1
            If depth <> 0 Then Continue For
            If t(i).IsWord("UNION") Then blnUnion = True
            If blnUnion AndAlso t(i).IsWord("ORDER") AndAlso NextSig(t, i) > 0 AndAlso t(NextSig(t, i)).IsWord("BY") Then Return i
        Next
        Return -1
    End Function

    ' PostgreSQL sorts a UNION by output columns only: a.Sub_No becomes Sub_No, and a column
    ' that is output under an alias (Chain_No As ItemNo) becomes the alias.
    Private Function RenderUnionOrderBy(ByVal t As List(Of Tok), ByVal orderAt As Integer) As String
        ' The output items of the first SELECT of this level: (expression, output name).
        Dim outputs As New List(Of KeyValuePair(Of String, String))
        Dim sel As Integer = NextSig(t, -1)
        If Not t(sel).IsWord("SELECT") Then Return String.Concat(Part(t, orderAt, t.Count - 1).Select(Function(x) x.Text))
        Dim a As Integer = NextSig(t, sel)
        While a >= 0 AndAlso (t(a).IsWord("DISTINCT") OrElse t(a).IsWord("ALL"))
            a = NextSig(t, a)
        End While
        Dim f As Integer = a
        Dim depth As Integer = 0
        While f >= 0 AndAlso f < t.Count
            If t(f).Text = "(" Then depth += 1
            If t(f).Text = ")" Then depth -= 1
            If depth = 0 AndAlso (t(f).IsWord("FROM") OrElse t(f).IsWord("UNION")) Then Exit While
            f += 1
        End While
        If a >= 0 Then
            For Each item As List(Of Tok) In SplitCommas(Part(t, a, f - 1))
                Dim sig As List(Of Tok) = item.Where(Function(x) x.Kind <> TokKind.Space).ToList()
                If sig.Count = 0 Then Continue For
                Dim strName As String = ""
                Dim asAt As Integer = sig.FindLastIndex(Function(x) x.IsWord("AS"))
                If asAt > 0 AndAlso asAt < sig.Count - 1 Then
                    strName = sig(asAt + 1).Text
                    sig = sig.GetRange(0, asAt)
                ElseIf sig.Last().Kind = TokKind.Word Then
                    strName = sig.Last().Text
                    ' An alias without AS follows an expression, not a qualifying dot.
                    If sig.Count > 1 AndAlso sig(sig.Count - 2).Text <> "." Then sig = sig.GetRange(0, sig.Count - 1)
                End If
                outputs.Add(New KeyValuePair(Of String, String)(String.Concat(sig.Select(Function(x) x.Text)), strName))
            Next
        End If
        Dim sb As New System.Text.StringBuilder
        Dim b As Integer = NextSig(t, orderAt)
        sb.Append(String.Concat(Part(t, orderAt, b).Select(Function(x) x.Text))).Append(" ")
        Dim lst As New List(Of String)
        For Each item As List(Of Tok) In SplitCommas(Part(t, b + 1, t.Count - 1))
            Dim sig As List(Of Tok) = item.Where(Function(x) x.Kind <> TokKind.Space).ToList()
            Dim strDir As String = ""
            If sig.Count > 0 AndAlso (sig.Last().IsWord("ASC") OrElse sig.Last().IsWord("DESC")) Then
                strDir = " " & sig.Last().Text
                sig.RemoveAt(sig.Count - 1)
            End If
            Dim strExpr As String = String.Concat(sig.Select(Function(x) x.Text))
            Dim strCol As String = If(sig.Count > 0, sig.Last().Text, "")
            Dim strOut As String = strExpr
            If Not outputs.Any(Function(o) String.Equals(o.Value, strExpr, StringComparison.OrdinalIgnoreCase)) Then
                For Each o As KeyValuePair(Of String, String) In outputs
                    ' The same expression, else the same column under another qualifier or name.
                    If String.Equals(o.Key, strExpr, StringComparison.OrdinalIgnoreCase) Then strOut = o.Value : Exit For
                Next
                If strOut = strExpr Then
                    If outputs.Any(Function(o) String.Equals(o.Value, strCol, StringComparison.OrdinalIgnoreCase)) Then
                        strOut = strCol
                    Else
                        For Each o As KeyValuePair(Of String, String) In outputs
                            If o.Key.EndsWith("." & strCol, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(o.Key, strCol, StringComparison.OrdinalIgnoreCase) Then strOut = o.Value : Exit For
                        Next
                    End If
                End If
            End If
            lst.Add(strOut & strDir)
        Next
        Return sb.ToString() & String.Join(",", lst)
    End Function

End Module
