' Part of the stand-in for System.Data.OleDb (the Microsoft Jet OLE DB 4.0 provider): turns Jet's SQL into
' SQLite's and Jet's values into the stored forms (Date/Time as 'yyyy-MM-dd HH:mm:ss', a time of day on Jet's
' zero date 1899-12-30; Yes/No as 1/0).
Imports System.Collections.Generic
Imports System.Globalization
Imports Sqlite = Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend NotInheritable Class JetSql

        Friend Enum Kind
            Other
            DateTime
            Bit
        End Enum

        Friend Class Translation
            Public Sql As String
            Public ParameterKinds As New List(Of Kind)
        End Class

        Friend Const StoredFormat As String = "yyyy-MM-dd HH:mm:ss"

        ' ---------------------------------------------------------------- tokens
        Private Enum TokType
            Space
            Word
            Bracket
            Str
            Num
            Param
            Op
            Group
        End Enum

        Private Class Tok
            Public Type As TokType
            Public Text As String
            Public Children As List(Of Tok)
            Public ParamKind As Kind
            Public Suffix As String = ""

            Public Sub New(ByVal type As TokType, ByVal text As String)
                Me.Type = type
                Me.Text = text
            End Sub

            Public Function Clone() As Tok
                Dim t As New Tok(Type, Text)
                t.ParamKind = ParamKind
                t.Suffix = Suffix
                If Children IsNot Nothing Then t.Children = CloneList(Children)
                Return t
            End Function
        End Class

        Private Shared Function CloneList(ByVal list As List(Of Tok)) As List(Of Tok)
            Dim copy As New List(Of Tok)
            For Each t As Tok In list
                copy.Add(t.Clone())
            Next
            Return copy
        End Function

        Private Shared Function Group(ByVal children As List(Of Tok)) As Tok
            Dim g As New Tok(TokType.Group, "")
            g.Children = children
            Return g
        End Function

        Private Shared Function Quote(ByVal text As String) As String
            Return "'" & text.Replace("'", "''") & "'"
        End Function

        Private Shared Function Unquote(ByVal literal As String) As String
            Return literal.Substring(1, literal.Length - 2).Replace("''", "'")
        End Function

        ''' <summary>Jet SQL as tokens, with every (...) made one Group token.</summary>
        Private Shared Function Tokenize(ByVal sql As String) As List(Of Tok)
            Dim flat As New List(Of Tok)
            Dim i As Integer = 0
            While i < sql.Length
                Dim ch As Char = sql(i)
                Dim j As Integer = i + 1
                If Char.IsWhiteSpace(ch) Then
                    While j < sql.Length AndAlso Char.IsWhiteSpace(sql(j))
                        j += 1
                    End While
                    flat.Add(New Tok(TokType.Space, sql.Substring(i, j - i)))
                ElseIf ch = "'"c OrElse ch = """"c Then
                    Dim sb As New Text.StringBuilder()
                    While j < sql.Length
                        If sql(j) = ch Then
                            If j + 1 < sql.Length AndAlso sql(j + 1) = ch Then
                                sb.Append(ch)
                                j += 2
                                Continue While
                            End If
                            Exit While
                        End If
                        sb.Append(sql(j))
                        j += 1
                    End While
                    j = Math.Min(j + 1, sql.Length)
                    flat.Add(New Tok(TokType.Str, Quote(sb.ToString())))
                ElseIf ch = "#"c AndAlso sql.IndexOf("#"c, j) > 0 Then
                    ' #date# literal: Jet reads it the American way first.
                    j = sql.IndexOf("#"c, j) + 1
                    Dim inner As String = sql.Substring(i + 1, j - i - 2)
                    flat.Add(New Tok(TokType.Str, Quote(If(NormalizeDate(inner, True), inner.Trim()))))
                ElseIf ch = "["c Then
                    j = sql.IndexOf("]"c, j)
                    j = If(j < 0, sql.Length, j + 1)
                    flat.Add(New Tok(TokType.Bracket, sql.Substring(i, j - i)))
                ElseIf Char.IsDigit(ch) OrElse (ch = "."c AndAlso j < sql.Length AndAlso Char.IsDigit(sql(j))) Then
                    While j < sql.Length AndAlso (Char.IsDigit(sql(j)) OrElse sql(j) = "."c)
                        j += 1
                    End While
                    If j + 1 < sql.Length AndAlso (sql(j) = "e"c OrElse sql(j) = "E"c) AndAlso (Char.IsDigit(sql(j + 1)) OrElse sql(j + 1) = "-"c OrElse sql(j + 1) = "+"c) Then
                        j += 2
                        While j < sql.Length AndAlso Char.IsDigit(sql(j))
                            j += 1
                        End While
                    End If
                    flat.Add(New Tok(TokType.Num, sql.Substring(i, j - i)))
                ElseIf Char.IsLetter(ch) OrElse ch = "_"c Then
                    While j < sql.Length AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c)
                        j += 1
                    End While
                    flat.Add(New Tok(TokType.Word, sql.Substring(i, j - i)))
                ElseIf String.Compare(sql, i, "@@IDENTITY", 0, 10, StringComparison.OrdinalIgnoreCase) = 0 Then
                    ' Jet's @@IDENTITY: the counter value this connection inserted last.
                    j = i + 10
                    flat.Add(New Tok(TokType.Word, "last_insert_rowid()"))
                ElseIf ch = "?"c OrElse ch = "@"c Then
                    ' ? and @name alike are bound by position.
                    If ch = "@"c Then
                        While j < sql.Length AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c)
                            j += 1
                        End While
                    End If
                    flat.Add(New Tok(TokType.Param, "?"))
                Else
                    Dim two As String = If(j < sql.Length, sql.Substring(i, 2), "")
                    If two = "<=" OrElse two = ">=" OrElse two = "<>" OrElse two = "!=" Then j += 1
                    flat.Add(New Tok(TokType.Op, sql.Substring(i, j - i)))
                End If
                i = j
            End While
            Dim pos As Integer = 0
            Return Nest(flat, pos)
        End Function

        ''' <summary>
        ''' Groups the tokens between brackets. A ")" without its "(" stays a plain token, so SQLite
        ''' refuses the text as Jet does instead of running the part before it.
        ''' </summary>
        Private Shared Function Nest(ByVal flat As List(Of Tok), ByRef pos As Integer, Optional ByVal nested As Boolean = False) As List(Of Tok)
            Dim list As New List(Of Tok)
            While pos < flat.Count
                Dim t As Tok = flat(pos)
                pos += 1
                If t.Type = TokType.Op AndAlso t.Text = "(" Then
                    list.Add(Group(Nest(flat, pos, True)))
                ElseIf t.Type = TokType.Op AndAlso t.Text = ")" AndAlso nested Then
                    Return list
                Else
                    list.Add(t)
                End If
            End While
            Return list
        End Function

        Private Shared Sub Render(ByVal list As List(Of Tok), ByVal sb As Text.StringBuilder, ByVal kinds As List(Of Kind))
            For Each t As Tok In list
                Select Case t.Type
                    Case TokType.Group
                        sb.Append("("c)
                        Render(t.Children, sb, kinds)
                        sb.Append(")"c)
                    Case TokType.Param
                        sb.Append("?"c)
                        kinds.Add(t.ParamKind)
                    Case Else
                        sb.Append(t.Text)
                End Select
                sb.Append(t.Suffix)
            Next
        End Sub

        Private Shared Function IsWord(ByVal t As Tok, ByVal word As String) As Boolean
            Return t IsNot Nothing AndAlso t.Type = TokType.Word AndAlso String.Equals(t.Text, word, StringComparison.OrdinalIgnoreCase)
        End Function

        Private Shared Function IsOp(ByVal t As Tok, ByVal op As String) As Boolean
            Return t IsNot Nothing AndAlso t.Type = TokType.Op AndAlso t.Text = op
        End Function

        ''' <summary>Index of the next token after i that is not space, or -1.</summary>
        Private Shared Function NextIndex(ByVal list As List(Of Tok), ByVal i As Integer) As Integer
            For j As Integer = i + 1 To list.Count - 1
                If list(j).Type <> TokType.Space Then Return j
            Next
            Return -1
        End Function

        Private Shared Function PrevIndex(ByVal list As List(Of Tok), ByVal i As Integer) As Integer
            For j As Integer = i - 1 To 0 Step -1
                If list(j).Type <> TokType.Space Then Return j
            Next
            Return -1
        End Function

        Private Shared Function At(ByVal list As List(Of Tok), ByVal i As Integer) As Tok
            If i < 0 OrElse i >= list.Count Then Return Nothing
            Return list(i)
        End Function

        Private Shared Function SplitCommas(ByVal list As List(Of Tok)) As List(Of List(Of Tok))
            Dim parts As New List(Of List(Of Tok))
            Dim part As New List(Of Tok)
            For Each t As Tok In list
                If IsOp(t, ",") Then
                    parts.Add(part)
                    part = New List(Of Tok)
                Else
                    part.Add(t)
                End If
            Next
            parts.Add(part)
            Return parts
        End Function

        Private Shared Function JoinCommas(ByVal parts As List(Of List(Of Tok))) As List(Of Tok)
            Dim list As New List(Of Tok)
            For i As Integer = 0 To parts.Count - 1
                If i > 0 Then list.Add(New Tok(TokType.Op, ","))
                list.AddRange(parts(i))
            Next
            Return list
        End Function

        Private Shared Function Solid(ByVal list As List(Of Tok)) As List(Of Tok)
            Return list.FindAll(Function(t) t.Type <> TokType.Space)
        End Function

        ' Words that end an arithmetic expression.
        Private Shared ReadOnly Keywords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "SELECT", "DISTINCT", "DISTINCTROW", "TOP", "PERCENT", "FROM", "WHERE", "AND", "OR", "NOT", "ON", "AS",
            "JOIN", "INNER", "LEFT", "RIGHT", "OUTER", "FULL", "CROSS", "GROUP", "BY", "ORDER", "HAVING", "ASC", "DESC",
            "BETWEEN", "LIKE", "IS", "IN", "SET", "VALUES", "INTO", "INSERT", "UPDATE", "DELETE", "CREATE", "DROP",
            "ALTER", "VIEW", "TABLE", "UNION", "ALL", "CASE", "WHEN", "THEN", "ELSE", "END", "ESCAPE", "LIMIT",
            "PRIMARY", "KEY", "CONSTRAINT", "EXISTS", "XOR", "MOD"}

        ' Jet functions SQLite lacks or does differently, and what they become.
        Private Shared ReadOnly Functions As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
            {"IsNull", "jet_isnull"}, {"Day", "jet_day"}, {"Month", "jet_month"}, {"Year", "jet_year"},
            {"DatePart", "jet_datepart"}, {"CDate", "jet_cdate"}, {"Round", "jet_round"}, {"IIf", "iif"}}

        ' ---------------------------------------------------------------- translation

        Friend Shared Function Translate(ByVal jet As String, ByVal connection As Sqlite.SqliteConnection) As Translation
            Dim list As List(Of Tok) = Tokenize(jet)
            Dim schema As New Schema(connection)
            CollectNames(list, schema.Referenced)
            MapWords(list)
            Dim s As List(Of Tok) = Solid(list)
            Dim first As Tok = At(s, 0)
            If IsWord(first, "CREATE") AndAlso IsWord(At(s, 1), "TABLE") Then
                MapTableTypes(list)
            ElseIf IsWord(first, "DROP") AndAlso s.Count >= 3 Then
                ' Jet drops a saved query as a table or a view; SQLite needs the right word.
                Dim actual As String = schema.ObjectType(NameText(s(2)))
                If actual <> "" Then s(1).Text = actual.ToUpperInvariant()
            ElseIf IsWord(first, "INSERT") Then
                MarkInsert(list, schema)
            End If
            MarkComparisons(list, schema)
            If IsWord(first, "UPDATE") Then MarkUpdate(list, schema)
            ProcessSelect(list)
            RewriteArithmetic(list)
            Dim t As New Translation()
            Dim sb As New Text.StringBuilder()
            Render(list, sb, t.ParameterKinds)
            t.Sql = sb.ToString()
            Return t
        End Function

        Private Shared Sub CollectNames(ByVal list As List(Of Tok), ByVal names As List(Of String))
            For Each t As Tok In list
                If t.Type = TokType.Group Then
                    CollectNames(t.Children, names)
                ElseIf t.Type = TokType.Word OrElse t.Type = TokType.Bracket Then
                    names.Add(NameText(t))
                End If
            Next
        End Sub

        Private Shared Function NameText(ByVal t As Tok) As String
            If t.Type = TokType.Bracket Then Return t.Text.Trim("["c, "]"c)
            Return t.Text
        End Function

        ''' <summary>Renames Jet's functions, brackets bare Limit, drops the * of DELETE * FROM.</summary>
        Private Shared Sub MapWords(ByVal list As List(Of Tok))
            For i As Integer = list.Count - 1 To 0 Step -1
                Dim t As Tok = list(i)
                If t.Type = TokType.Group Then
                    MapWords(t.Children)
                ElseIf t.Type = TokType.Word Then
                    Dim n As Integer = NextIndex(list, i)
                    Dim f As String = Nothing
                    If String.Equals(t.Text, "Limit", StringComparison.OrdinalIgnoreCase) Then
                        t.Type = TokType.Bracket
                        t.Text = "[" & t.Text & "]"
                    ElseIf At(list, n) IsNot Nothing AndAlso list(n).Type = TokType.Group AndAlso Functions.TryGetValue(t.Text, f) AndAlso Not IsOp(At(list, PrevIndex(list, i)), ".") Then
                        t.Text = f
                    ElseIf IsWord(t, "DELETE") AndAlso IsOp(At(list, n), "*") Then
                        list.RemoveAt(n)
                    ElseIf IsWord(t, "IN") AndAlso At(list, n) IsNot Nothing AndAlso list(n).Type = TokType.Group Then
                        ' The program's value lists end in a comma: IN (1,2,)
                        Dim items As List(Of Tok) = list(n).Children
                        Dim last As Integer = PrevIndex(items, items.Count)
                        If last > 0 AndAlso IsOp(items(last), ",") Then items.RemoveAt(last)
                    End If
                End If
            Next
        End Sub

        ''' <summary>Jet's DDL types (Counter, Number, text(n), Date, ...) as the stored ones.</summary>
        Private Shared Sub MapTableTypes(ByVal list As List(Of Tok))
            Dim g As Tok = list.Find(Function(x) x.Type = TokType.Group)
            If g Is Nothing Then Return
            Dim defs As List(Of List(Of Tok)) = SplitCommas(g.Children)
            For Each def As List(Of Tok) In defs
                Dim s As List(Of Tok) = Solid(def)
                If s.Count < 2 OrElse s(1).Type <> TokType.Word OrElse IsWord(s(0), "CONSTRAINT") OrElse IsWord(s(0), "PRIMARY") Then Continue For
                Dim type As String = s(1).Text.ToUpperInvariant()
                Dim mapped As String
                Select Case type
                    Case "COUNTER", "IDENTITY", "AUTOINCREMENT", "AUTONUMBER"
                        mapped = "INTEGER PRIMARY KEY AUTOINCREMENT"
                        ' The key is already said; Jet's PRIMARY KEY after it goes.
                        Dim k As Integer = def.FindIndex(Function(x) IsWord(x, "PRIMARY"))
                        If k >= 0 AndAlso IsWord(At(def, NextIndex(def, k)), "KEY") Then def.RemoveRange(k, NextIndex(def, k) - k + 1)
                    Case "INTEGER", "INT", "LONG", "NUMBER", "BYTE", "SHORT", "SMALLINT", "TINYINT", "BIGINT", "INTEGER1", "INTEGER2", "INTEGER4"
                        mapped = "INTEGER"
                    Case "DOUBLE", "SINGLE", "FLOAT", "REAL", "CURRENCY", "MONEY", "NUMERIC", "DECIMAL"
                        mapped = "DOUBLE"
                    Case "DATE", "TIME", "DATETIME", "TIMESTAMP"
                        mapped = "DATETIME"
                    Case "BIT", "YESNO", "LOGICAL", "BOOLEAN"
                        mapped = "BIT"
                    Case "TEXT", "VARCHAR", "NVARCHAR", "CHAR", "NCHAR", "CHARACTER", "MEMO", "LONGTEXT", "STRING", "NTEXT"
                        mapped = "TEXT COLLATE NOCASE"
                    Case Else
                        Continue For
                End Select
                s(1).Text = mapped
                ' A size or seed after the type: text(50), Counter(1,1).
                Dim ti As Integer = def.IndexOf(s(1))
                Dim ni As Integer = NextIndex(def, ti)
                If At(def, ni) IsNot Nothing AndAlso def(ni).Type = TokType.Group Then def.RemoveAt(ni)
            Next
            g.Children = JoinCommas(defs)
        End Sub

        ''' <summary>INSERT INTO t (cols) VALUES (...): text and parameters going into Date/Time and Yes/No columns.</summary>
        Private Shared Sub MarkInsert(ByVal list As List(Of Tok), ByVal schema As Schema)
            Dim s As List(Of Tok) = Solid(list)
            If s.Count < 4 OrElse Not IsWord(s(1), "INTO") Then Return
            Dim table As String = NameText(s(2))
            Dim columns As New List(Of String)
            Dim k As Integer = 3
            If s(k).Type = TokType.Group Then
                For Each c As List(Of Tok) In SplitCommas(s(k).Children)
                    Dim cs As List(Of Tok) = Solid(c)
                    columns.Add(If(cs.Count > 0, NameText(cs(cs.Count - 1)), ""))
                Next
                k += 1
            Else
                columns = schema.ColumnNames(table)
            End If
            If k + 1 >= s.Count OrElse Not IsWord(s(k), "VALUES") OrElse s(k + 1).Type <> TokType.Group Then Return
            Dim values As List(Of List(Of Tok)) = SplitCommas(s(k + 1).Children)
            For i As Integer = 0 To Math.Min(values.Count, columns.Count) - 1
                MarkValue(Solid(values(i)), schema.ColumnKind(New Column With {.Name = columns(i)}, table))
            Next
        End Sub

        ''' <summary>UPDATE t SET col = value, ...</summary>
        Private Shared Sub MarkUpdate(ByVal list As List(Of Tok), ByVal schema As Schema)
            Dim s As List(Of Tok) = Solid(list)
            If s.Count < 3 OrElse Not IsWord(s(2), "SET") Then Return
            Dim tables As String() = {NameText(s(1))}
            Dim i As Integer = 3
            While i + 2 < s.Count AndAlso Not IsWord(s(i), "WHERE")
                If IsOp(s(i + 1), "=") Then
                    ' Jet allows SET t.col = ...; SQLite wants the bare column.
                    If i >= 2 AndAlso IsOp(s(i - 1), ".") AndAlso list.Contains(s(i - 2)) Then
                        list.RemoveRange(list.IndexOf(s(i - 2)), list.IndexOf(s(i)) - list.IndexOf(s(i - 2)))
                    End If
                    Dim value As New List(Of Tok)
                    Dim j As Integer = i + 2
                    While j < s.Count AndAlso Not IsOp(s(j), ",") AndAlso Not IsWord(s(j), "WHERE")
                        value.Add(s(j))
                        j += 1
                    End While
                    If value.Count = 1 Then value(0).Suffix = ""
                    MarkValue(value, schema.ColumnKind(ColumnOf(s, i), tables(0)))
                    i = j
                Else
                    i += 1
                End If
                If i < s.Count AndAlso IsOp(s(i), ",") Then i += 1
            End While
        End Sub

        ''' <summary>The column name of the reference ending at s(i) (t.col, [t].[col], col).</summary>
        Private Shared Function ColumnOf(ByVal s As List(Of Tok), ByVal i As Integer) As Column
            If i < 0 OrElse i >= s.Count Then Return Nothing
            If s(i).Type <> TokType.Word AndAlso s(i).Type <> TokType.Bracket Then Return Nothing
            If s(i).Type = TokType.Word AndAlso Keywords.Contains(s(i).Text) Then Return Nothing
            Dim c As New Column With {.Name = NameText(s(i))}
            If i >= 2 AndAlso IsOp(s(i - 1), ".") Then c.Table = NameText(s(i - 2))
            Return c
        End Function

        Private Class Column
            Public Table As String
            Public Name As String
        End Class

        ''' <summary>A value written to or compared with a column of the given kind: a text or a parameter alone.</summary>
        Private Shared Sub MarkValue(ByVal value As List(Of Tok), ByVal kind As Kind)
            If value.Count <> 1 OrElse kind = JetSql.Kind.Other Then Return
            Dim t As Tok = value(0)
            If t.Type = TokType.Group Then
                MarkValue(Solid(t.Children), kind)
            ElseIf t.Type = TokType.Param Then
                t.ParamKind = kind
            ElseIf t.Type = TokType.Str Then
                Dim text As String = Unquote(t.Text)
                If kind = JetSql.Kind.DateTime Then
                    Dim d As String = NormalizeDate(text, False)
                    If d IsNot Nothing Then t.Text = Quote(d)
                ElseIf kind = JetSql.Kind.Bit Then
                    Dim b As Object = NormalizeBit(text)
                    If b IsNot Nothing Then
                        t.Type = TokType.Num
                        t.Text = CStr(b)
                    End If
                End If
            End If
        End Sub

        Private Shared ReadOnly Comparisons As String() = {"=", "<>", "<", ">", "<=", ">=", "!="}

        ''' <summary>col = value, value = col, col BETWEEN value AND value, everywhere in the statement.</summary>
        Private Shared Sub MarkComparisons(ByVal list As List(Of Tok), ByVal schema As Schema)
            Dim s As List(Of Tok) = Solid(list)
            For i As Integer = 0 To s.Count - 1
                If s(i).Type = TokType.Group Then MarkComparisons(s(i).Children, schema)
                Dim isCompare As Boolean = s(i).Type = TokType.Op AndAlso Array.IndexOf(Comparisons, s(i).Text) >= 0
                If isCompare AndAlso i > 0 AndAlso i + 1 < s.Count Then
                    ' Jet compares text ignoring case.
                    If IsLoneValue(s, i + 1) AndAlso EndsOperand(s, i + 1) Then s(i + 1).Suffix = " COLLATE NOCASE"
                    If IsLoneValue(s, i - 1) AndAlso Not (i >= 2 AndAlso s(i - 2).Type = TokType.Op AndAlso "+-*/&".Contains(s(i - 2).Text)) Then s(i - 1).Suffix = " COLLATE NOCASE"
                    Dim leftColumn As Column = ColumnOf(s, i - 1)
                    Dim rightColumn As Column = ColumnOf(s, i + 1)
                    If leftColumn IsNot Nothing AndAlso Not IsGroupNext(s, i + 1) AndAlso IsValue(s(i + 1)) AndAlso EndsOperand(s, i + 1) Then
                        MarkValue(New List(Of Tok) From {s(i + 1)}, schema.ColumnKind(leftColumn, Nothing))
                    ElseIf rightColumn IsNot Nothing AndAlso IsValue(s(i - 1)) AndAlso Not (i >= 2 AndAlso s(i - 2).Type = TokType.Word AndAlso s(i - 1).Type = TokType.Group) Then
                        If Not IsOp(At(s, i + 2), ".") AndAlso Not IsGroupNext(s, i + 1) Then MarkValue(New List(Of Tok) From {s(i - 1)}, schema.ColumnKind(rightColumn, Nothing))
                    End If
                ElseIf IsWord(s(i), "BETWEEN") AndAlso i > 0 AndAlso i + 3 < s.Count AndAlso IsWord(s(i + 2), "AND") Then
                    Dim column As Column = ColumnOf(s, i - 1)
                    If column IsNot Nothing Then
                        Dim kind As Kind = schema.ColumnKind(column, Nothing)
                        MarkValue(New List(Of Tok) From {s(i + 1)}, kind)
                        MarkValue(New List(Of Tok) From {s(i + 3)}, kind)
                    End If
                End If
            Next
        End Sub

        Private Shared Function IsLoneValue(ByVal s As List(Of Tok), ByVal i As Integer) As Boolean
            Return (s(i).Type = TokType.Str OrElse s(i).Type = TokType.Param) AndAlso Not IsGroupNext(s, i)
        End Function

        Private Shared Function IsValue(ByVal t As Tok) As Boolean
            Return t.Type = TokType.Str OrElse t.Type = TokType.Param OrElse (t.Type = TokType.Group AndAlso Solid(t.Children).Count = 1 AndAlso IsValue(Solid(t.Children)(0)))
        End Function

        Private Shared Function IsGroupNext(ByVal s As List(Of Tok), ByVal i As Integer) As Boolean
            Return i + 1 < s.Count AndAlso s(i + 1).Type = TokType.Group
        End Function

        ''' <summary>Nothing arithmetic follows s(i), so the value stands alone.</summary>
        Private Shared Function EndsOperand(ByVal s As List(Of Tok), ByVal i As Integer) As Boolean
            Dim n As Tok = At(s, i + 1)
            Return n Is Nothing OrElse Not (n.Type = TokType.Op AndAlso "+-*/&".Contains(n.Text))
        End Function

        ''' <summary>
        ''' The select list: TOP n becomes LIMIT n, an alias named earlier in the list stands for its expression
        ''' (Jet allows that), and an unnamed expression gets Jet's name Expr1000 + its position.
        ''' </summary>
        Private Shared Sub ProcessSelect(ByVal list As List(Of Tok))
            Dim start As Integer = list.FindIndex(Function(x) IsWord(x, "SELECT"))
            If start < 0 Then Return
            Dim i As Integer = start + 1
            Dim n As Integer = NextIndex(list, start)
            If IsWord(At(list, n), "DISTINCT") OrElse IsWord(At(list, n), "DISTINCTROW") OrElse IsWord(At(list, n), "ALL") Then
                If IsWord(list(n), "DISTINCTROW") Then list(n).Text = "DISTINCT"
                i = n + 1
                n = NextIndex(list, n)
            End If
            Dim top As String = Nothing
            If IsWord(At(list, n), "TOP") Then
                Dim m As Integer = NextIndex(list, n)
                If At(list, m) IsNot Nothing AndAlso list(m).Type = TokType.Num Then
                    top = list(m).Text
                    list.RemoveRange(n, m - n + 1)
                End If
            End If
            Dim e As Integer = i
            While e < list.Count AndAlso Not (IsWord(list(e), "FROM") OrElse IsWord(list(e), "WHERE") OrElse IsWord(list(e), "GROUP") OrElse IsWord(list(e), "ORDER") OrElse IsWord(list(e), "HAVING") OrElse IsWord(list(e), "UNION") OrElse IsWord(list(e), "INTO") OrElse IsOp(list(e), ";"))
                e += 1
            End While
            Dim items As List(Of List(Of Tok)) = SplitCommas(list.GetRange(i, e - i))
            Dim aliases As New Dictionary(Of String, List(Of Tok))(StringComparer.OrdinalIgnoreCase)
            For k As Integer = 0 To items.Count - 1
                Dim item As List(Of Tok) = items(k)
                Dim s As List(Of Tok) = Solid(item)
                Dim aliasName As String = Nothing
                Dim expr As List(Of Tok) = item
                If s.Count >= 3 AndAlso IsWord(s(s.Count - 2), "AS") Then
                    aliasName = NameText(s(s.Count - 1))
                    Dim asIndex As Integer = item.IndexOf(s(s.Count - 2))
                    expr = item.GetRange(0, asIndex)
                    SubstituteAliases(expr, aliases)
                    item.RemoveRange(0, asIndex)
                    item.InsertRange(0, expr)
                Else
                    SubstituteAliases(expr, aliases)
                End If
                If aliasName IsNot Nothing Then
                    If Not ContainsParam(expr) Then aliases(aliasName) = CloneList(expr)
                ElseIf Not IsPlainColumn(s) Then
                    Dim trailing As Integer = item.Count
                    While trailing > 0 AndAlso item(trailing - 1).Type = TokType.Space
                        trailing -= 1
                    End While
                    item.InsertRange(trailing, {New Tok(TokType.Space, " "), New Tok(TokType.Word, "AS"), New Tok(TokType.Space, " "), New Tok(TokType.Word, "Expr" & (1000 + k).ToString())})
                End If
            Next
            list.RemoveRange(i, e - i)
            list.InsertRange(i, JoinCommas(items))
            If top IsNot Nothing Then
                Dim last As Integer = list.Count - 1
                While last >= 0 AndAlso (list(last).Type = TokType.Space OrElse IsOp(list(last), ";"))
                    last -= 1
                End While
                list.InsertRange(last + 1, {New Tok(TokType.Space, " "), New Tok(TokType.Word, "LIMIT"), New Tok(TokType.Space, " "), New Tok(TokType.Num, top)})
            End If
        End Sub

        Private Shared Function IsPlainColumn(ByVal s As List(Of Tok)) As Boolean
            If s.Count = 0 Then Return True
            For k As Integer = 0 To s.Count - 1
                Dim t As Tok = s(k)
                If k Mod 2 = 1 Then
                    If Not IsOp(t, ".") Then Return False
                ElseIf Not (t.Type = TokType.Bracket OrElse (t.Type = TokType.Word AndAlso Not Keywords.Contains(t.Text)) OrElse IsOp(t, "*")) Then
                    Return False
                End If
            Next
            Return s.Count Mod 2 = 1
        End Function

        Private Shared Function ContainsParam(ByVal list As List(Of Tok)) As Boolean
            For Each t As Tok In list
                If t.Type = TokType.Param Then Return True
                If t.Type = TokType.Group AndAlso ContainsParam(t.Children) Then Return True
            Next
            Return False
        End Function

        Private Shared Sub SubstituteAliases(ByVal list As List(Of Tok), ByVal aliases As Dictionary(Of String, List(Of Tok)))
            If aliases.Count = 0 Then Return
            For i As Integer = 0 To list.Count - 1
                Dim t As Tok = list(i)
                Dim expr As List(Of Tok) = Nothing
                If t.Type = TokType.Group Then
                    SubstituteAliases(t.Children, aliases)
                ElseIf (t.Type = TokType.Word OrElse t.Type = TokType.Bracket) AndAlso aliases.TryGetValue(NameText(t), expr) Then
                    Dim p As Tok = At(list, PrevIndex(list, i))
                    Dim n As Tok = At(list, NextIndex(list, i))
                    If Not IsOp(p, ".") AndAlso Not IsOp(n, ".") AndAlso Not (n IsNot Nothing AndAlso n.Type = TokType.Group AndAlso t.Type = TokType.Word) Then
                        list(i) = Group(CloneList(expr))
                    End If
                End If
            Next
        End Sub

        ''' <summary>
        ''' Jet's + joins text and adds numbers, & joins text, / divides in floating point: in every expression
        ''' these become jet_add, jet_cat and * 1.0 /.
        ''' </summary>
        Private Shared Sub RewriteArithmetic(ByVal list As List(Of Tok))
            For Each t As Tok In list
                If t.Type = TokType.Group Then RewriteArithmetic(t.Children)
                If IsOp(t, "/") Then t.Text = "* 1.0 /"
            Next
            Dim result As New List(Of Tok)
            Dim span As New List(Of Tok)
            For Each t As Tok In list
                If IsBoundary(t) Then
                    result.AddRange(RewriteSpan(span))
                    span = New List(Of Tok)
                    result.Add(t)
                Else
                    span.Add(t)
                End If
            Next
            result.AddRange(RewriteSpan(span))
            list.Clear()
            list.AddRange(result)
        End Sub

        Private Shared Function IsBoundary(ByVal t As Tok) As Boolean
            If t.Type = TokType.Word Then Return Keywords.Contains(t.Text)
            If t.Type = TokType.Op Then Return Not (t.Text = "+" OrElse t.Text = "-" OrElse t.Text = "*" OrElse t.Text = "* 1.0 /" OrElse t.Text = "&" OrElse t.Text = ".")
            Return False
        End Function

        Private Shared Function RewriteSpan(ByVal span As List(Of Tok)) As List(Of Tok)
            If Not span.Exists(Function(x) IsOp(x, "&") OrElse IsOp(x, "+")) Then Return span
            ' Keep the spaces around the expression outside it.
            Dim a As Integer = 0
            While a < span.Count AndAlso span(a).Type = TokType.Space
                a += 1
            End While
            Dim b As Integer = span.Count
            While b > a AndAlso span(b - 1).Type = TokType.Space
                b -= 1
            End While
            Dim core As List(Of Tok) = span.GetRange(a, b - a)
            Dim parts As New List(Of List(Of Tok))
            Dim part As New List(Of Tok)
            For Each t As Tok In core
                If IsOp(t, "&") Then
                    parts.Add(part)
                    part = New List(Of Tok)
                Else
                    part.Add(t)
                End If
            Next
            parts.Add(part)
            Dim acc As List(Of Tok) = RewritePlus(parts(0))
            For k As Integer = 1 To parts.Count - 1
                acc = CallOf("jet_cat", acc, RewritePlus(parts(k)))
            Next
            Dim result As New List(Of Tok)(span.GetRange(0, a))
            result.AddRange(acc)
            result.AddRange(span.GetRange(b, span.Count - b))
            Return result
        End Function

        Private Shared Function CallOf(ByVal name As String, ByVal x As List(Of Tok), ByVal y As List(Of Tok)) As List(Of Tok)
            Dim args As New List(Of Tok)(x)
            args.Add(New Tok(TokType.Op, ","))
            args.AddRange(y)
            Return New List(Of Tok) From {New Tok(TokType.Word, name), Group(args)}
        End Function

        ''' <summary>a + b - c: the terms split at binary + and -, folded left with jet_add for +.</summary>
        Private Shared Function RewritePlus(ByVal part As List(Of Tok)) As List(Of Tok)
            Dim terms As New List(Of List(Of Tok))
            Dim ops As New List(Of String)
            Dim term As New List(Of Tok)
            Dim previous As Tok = Nothing
            For Each t As Tok In part
                Dim binary As Boolean = (IsOp(t, "+") OrElse IsOp(t, "-")) AndAlso previous IsNot Nothing AndAlso
                    (previous.Type = TokType.Word OrElse previous.Type = TokType.Bracket OrElse previous.Type = TokType.Str OrElse
                     previous.Type = TokType.Num OrElse previous.Type = TokType.Param OrElse previous.Type = TokType.Group)
                If binary Then
                    terms.Add(term)
                    ops.Add(t.Text)
                    term = New List(Of Tok)
                Else
                    term.Add(t)
                End If
                If t.Type <> TokType.Space Then previous = t
            Next
            terms.Add(term)
            If Not ops.Contains("+") Then Return part
            Dim acc As List(Of Tok) = terms(0)
            For k As Integer = 1 To terms.Count - 1
                If ops(k - 1) = "+" Then
                    acc = CallOf("jet_add", acc, terms(k))
                Else
                    acc.Add(New Tok(TokType.Op, "-"))
                    acc.AddRange(terms(k))
                End If
            Next
            Return acc
        End Function

        ' ---------------------------------------------------------------- schema

        ''' <summary>Column names and kinds read from the database, as a statement needs them.</summary>
        Private Class Schema
            Private ReadOnly _connection As Sqlite.SqliteConnection
            Private _objects As Dictionary(Of String, String)
            Private ReadOnly _columns As New Dictionary(Of String, List(Of KeyValuePair(Of String, Kind)))(StringComparer.OrdinalIgnoreCase)

            Public Sub New(ByVal connection As Sqlite.SqliteConnection)
                _connection = connection
            End Sub

            ''' <summary>"table" or "view" for a name in the database, else "".</summary>
            Public Function ObjectType(ByVal name As String) As String
                If _objects Is Nothing Then
                    _objects = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                    Using c As New Sqlite.SqliteCommand("SELECT name, type FROM sqlite_master WHERE type IN ('table','view')", _connection)
                        Using r As Sqlite.SqliteDataReader = c.ExecuteReader()
                            While r.Read()
                                _objects(r.GetString(0)) = r.GetString(1)
                            End While
                        End Using
                    End Using
                End If
                Dim type As String = Nothing
                Return If(_objects.TryGetValue(name, type), type, "")
            End Function

            Private Function Columns(ByVal table As String) As List(Of KeyValuePair(Of String, Kind))
                Dim list As List(Of KeyValuePair(Of String, Kind)) = Nothing
                If _columns.TryGetValue(table, list) Then Return list
                list = New List(Of KeyValuePair(Of String, Kind))
                If ObjectType(table) <> "" Then
                    Using c As New Sqlite.SqliteCommand("PRAGMA table_info(" & Quote(table) & ")", _connection)
                        Using r As Sqlite.SqliteDataReader = c.ExecuteReader()
                            While r.Read()
                                list.Add(New KeyValuePair(Of String, Kind)(r.GetString(1), KindOf(If(r.IsDBNull(2), "", r.GetString(2)))))
                            End While
                        End Using
                    End Using
                End If
                _columns(table) = list
                Return list
            End Function

            Public Function ColumnNames(ByVal table As String) As List(Of String)
                Return Columns(table).ConvertAll(Function(c) c.Key)
            End Function

            ''' <summary>
            ''' The kind of a column: of the named table; else of the tables the statement names; else of any table.
            ''' </summary>
            Public Function ColumnKind(ByVal column As Column, ByVal table As String) As Kind
                If column Is Nothing Then Return Kind.Other
                Dim found As Kind
                If table IsNot Nothing AndAlso FindKind(column.Name, {table}, found) Then Return found
                If column.Table IsNot Nothing AndAlso FindKind(column.Name, {column.Table}, found) Then Return found
                If FindKind(column.Name, Referenced.ToArray(), found) Then Return found
                ObjectType("")
                Dim tables As New List(Of String)
                For Each o As KeyValuePair(Of String, String) In _objects
                    If o.Value = "table" Then tables.Add(o.Key)
                Next
                FindKind(column.Name, tables.ToArray(), found)
                Return found
            End Function

            ''' <summary>The names of tables and views the statement mentions.</summary>
            Public Referenced As New List(Of String)

            Private Function FindKind(ByVal column As String, ByVal tables As String(), ByRef found As Kind) As Boolean
                Dim any As Boolean = False
                found = Kind.Other
                For Each table As String In tables
                    For Each c As KeyValuePair(Of String, Kind) In Columns(table)
                        If String.Equals(c.Key, column, StringComparison.OrdinalIgnoreCase) Then
                            any = True
                            If c.Value <> Kind.Other Then found = c.Value
                        End If
                    Next
                Next
                Return any
            End Function
        End Class

        Friend Shared Function KindOf(ByVal declared As String) As Kind
            Dim d As String = declared.ToUpperInvariant()
            If d.Contains("DATE") OrElse d.Contains("TIME") Then Return Kind.DateTime
            If d.StartsWith("BIT") OrElse d.StartsWith("BOOL") OrElse d.StartsWith("YESNO") OrElse d.StartsWith("LOGICAL") Then Return Kind.Bit
            Return Kind.Other
        End Function

        ' ---------------------------------------------------------------- Jet's functions, run by SQLite

        Private Shared _registered As Boolean

        Friend Shared Sub RegisterFunctions()
            If _registered Then Return
            _registered = True
            For Each f As Type In {GetType(AddFunction), GetType(CatFunction), GetType(DayFunction), GetType(MonthFunction),
                                   GetType(YearFunction), GetType(DatePartFunction), GetType(CDateFunction),
                                   GetType(RoundFunction), GetType(IsNullFunction)}
                Sqlite.SqliteFunction.RegisterFunction(f)
            Next
        End Sub

        <Sqlite.SqliteFunction(Name:="jet_add", Arguments:=2, FuncType:=Sqlite.FunctionType.Scalar)>
        Friend Class AddFunction
            Inherits Sqlite.SqliteFunction
            Public Overrides Function Invoke(ByVal args As Object()) As Object
                Return Add(args(0), args(1))
            End Function
        End Class

        <Sqlite.SqliteFunction(Name:="jet_cat", Arguments:=2, FuncType:=Sqlite.FunctionType.Scalar)>
        Friend Class CatFunction
            Inherits Sqlite.SqliteFunction
            Public Overrides Function Invoke(ByVal args As Object()) As Object
                Return TextOf(args(0)) & TextOf(args(1))
            End Function
        End Class

        <Sqlite.SqliteFunction(Name:="jet_day", Arguments:=1, FuncType:=Sqlite.FunctionType.Scalar)>
        Friend Class DayFunction
            Inherits Sqlite.SqliteFunction
            Public Overrides Function Invoke(ByVal args As Object()) As Object
                Return DatePart("d", args(0), 1)
            End Function
        End Class

        <Sqlite.SqliteFunction(Name:="jet_month", Arguments:=1, FuncType:=Sqlite.FunctionType.Scalar)>
        Friend Class MonthFunction
            Inherits Sqlite.SqliteFunction
            Public Overrides Function Invoke(ByVal args As Object()) As Object
                Return DatePart("m", args(0), 1)
            End Function
        End Class

        <Sqlite.SqliteFunction(Name:="jet_year", Arguments:=1, FuncType:=Sqlite.FunctionType.Scalar)>
        Friend Class YearFunction
            Inherits Sqlite.SqliteFunction
            Public Overrides Function Invoke(ByVal args As Object()) As Object
                Return DatePart("yyyy", args(0), 1)
            End Function
        End Class

        <Sqlite.SqliteFunction(Name:="jet_datepart", Arguments:=-1, FuncType:=Sqlite.FunctionType.Scalar)>
        Friend Class DatePartFunction
            Inherits Sqlite.SqliteFunction
            Public Overrides Function Invoke(ByVal args As Object()) As Object
                Return DatePart(TextOf(args(0)), args(1), If(args.Length > 2 AndAlso IsNumber(args(2)), Convert.ToInt32(args(2)), 1))
            End Function
        End Class

        <Sqlite.SqliteFunction(Name:="jet_cdate", Arguments:=1, FuncType:=Sqlite.FunctionType.Scalar)>
        Friend Class CDateFunction
            Inherits Sqlite.SqliteFunction
            Public Overrides Function Invoke(ByVal args As Object()) As Object
                Dim d As Date
                If Not ToDate(args(0), d) Then Return DBNull.Value
                Return FormatStored(d)
            End Function
        End Class

        <Sqlite.SqliteFunction(Name:="jet_round", Arguments:=-1, FuncType:=Sqlite.FunctionType.Scalar)>
        Friend Class RoundFunction
            Inherits Sqlite.SqliteFunction
            Public Overrides Function Invoke(ByVal args As Object()) As Object
                Dim x As Double
                If TypeOf args(0) Is Long OrElse Not TryNumber(args(0), x) Then Return args(0)
                Dim digits As Integer = If(args.Length > 1 AndAlso IsNumber(args(1)), Convert.ToInt32(args(1)), 0)
                ' Jet rounds halves to even.
                Return Math.Round(x, digits, MidpointRounding.ToEven)
            End Function
        End Class

        <Sqlite.SqliteFunction(Name:="jet_isnull", Arguments:=1, FuncType:=Sqlite.FunctionType.Scalar)>
        Friend Class IsNullFunction
            Inherits Sqlite.SqliteFunction
            Public Overrides Function Invoke(ByVal args As Object()) As Object
                Return If(IsNull(args(0)), 1, 0)
            End Function
        End Class

        Private Shared Function IsNull(ByVal v As Object) As Boolean
            Return v Is Nothing OrElse TypeOf v Is DBNull
        End Function

        Private Shared Function IsNumber(ByVal v As Object) As Boolean
            Return TypeOf v Is Long OrElse TypeOf v Is Double OrElse TypeOf v Is Integer
        End Function

        Private Shared Function TryNumber(ByVal v As Object, ByRef x As Double) As Boolean
            If IsNumber(v) Then
                x = Convert.ToDouble(v)
                Return True
            End If
            Dim s As String = TryCast(v, String)
            Return s IsNot Nothing AndAlso (Double.TryParse(s, NumberStyles.Float, CultureInfo.CurrentCulture, x) OrElse Double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, x))
        End Function

        ''' <summary>A value as Jet shows it in text; Null as "".</summary>
        Private Shared Function TextOf(ByVal v As Object) As String
            If IsNull(v) Then Return ""
            If TypeOf v Is Double Then Return CDbl(v).ToString(CultureInfo.CurrentCulture)
            Return Convert.ToString(v, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>Jet's +: Null if either side is Null; text joins text; a number adds to a number or to numeric text.</summary>
        Friend Shared Function Add(ByVal a As Object, ByVal b As Object) As Object
            If IsNull(a) OrElse IsNull(b) Then Return DBNull.Value
            If TypeOf a Is String AndAlso TypeOf b Is String Then Return CStr(a) & CStr(b)
            If TypeOf a Is Long AndAlso TypeOf b Is Long Then
                Try
                    Return CLng(a) + CLng(b)
                Catch ex As OverflowException
                End Try
            End If
            Dim x, y As Double
            If TryNumber(a, x) AndAlso TryNumber(b, y) Then
                Dim sum As Double = x + y
                If Math.Floor(sum) = sum AndAlso Math.Abs(sum) < Long.MaxValue AndAlso Not (TypeOf a Is Double OrElse TypeOf b Is Double) Then Return CLng(sum)
                Return sum
            End If
            Return TextOf(a) & TextOf(b)
        End Function

        Private Shared Function ToDate(ByVal v As Object, ByRef d As Date) As Boolean
            If IsNull(v) Then Return False
            If IsNumber(v) Then
                d = Date.FromOADate(Convert.ToDouble(v))
                Return True
            End If
            Dim s As String = TextOf(v)
            Return Date.TryParseExact(s, StoredFormat, CultureInfo.InvariantCulture, DateTimeStyles.None, d) OrElse TryParseDate(s, False, d)
        End Function

        ''' <summary>Jet's DatePart (and Day, Month, Year); weekday "w" counts from firstDay (1 = Sunday).</summary>
        Private Shared Function DatePart(ByVal interval As String, ByVal v As Object, ByVal firstDay As Integer) As Object
            Dim d As Date
            If Not ToDate(v, d) Then Return DBNull.Value
            Select Case interval.Trim().ToLowerInvariant()
                Case "yyyy" : Return CLng(d.Year)
                Case "q" : Return CLng((d.Month - 1) \ 3 + 1)
                Case "m" : Return CLng(d.Month)
                Case "y" : Return CLng(d.DayOfYear)
                Case "d" : Return CLng(d.Day)
                Case "w" : Return CLng((CInt(d.DayOfWeek) - (firstDay - 1) + 7) Mod 7 + 1)
                Case "ww" : Return CLng(CultureInfo.InvariantCulture.Calendar.GetWeekOfYear(d, CalendarWeekRule.FirstDay, CType((firstDay - 1) Mod 7, DayOfWeek)))
                Case "h" : Return CLng(d.Hour)
                Case "n" : Return CLng(d.Minute)
                Case "s" : Return CLng(d.Second)
            End Select
            Return DBNull.Value
        End Function

        ' ---------------------------------------------------------------- values

        ''' <summary>A parameter's value as it is stored.</summary>
        Friend Shared Function ToStored(ByVal value As Object, ByVal kind As Kind) As Object
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return DBNull.Value
            If TypeOf value Is Date Then Return FormatStored(CDate(value))
            If TypeOf value Is Boolean Then Return If(CBool(value), 1, 0)
            If TypeOf value Is Decimal Then Return Convert.ToDouble(value)
            If TypeOf value Is String Then
                If kind = JetSql.Kind.DateTime Then Return If(NormalizeDate(CStr(value), False), value)
                If kind = JetSql.Kind.Bit Then Return If(NormalizeBit(CStr(value)), value)
            End If
            Return value
        End Function

        Friend Shared Function FormatStored(ByVal d As Date) As String
            ' A Date with no day part (VB's #9:30 AM#) is a time of day: Jet keeps it on its zero date.
            If d.Date = Date.MinValue.Date Then d = New Date(1899, 12, 30) + d.TimeOfDay
            Return d.ToString(StoredFormat, CultureInfo.InvariantCulture)
        End Function

        Private Shared ReadOnly ExtraFormats As String() = {
            "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd", "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-ddTHH:mm:ss",
            "d MMM, yyyy", "MMM d, yyyy", "d MMM yyyy", "MMM d yyyy", "d MMM, yyyy H:mm:ss", "MMM d, yyyy H:mm:ss",
            "d MMM, yyyy h:mm:ss tt", "MMM d, yyyy h:mm:ss tt", "H:mm", "H:mm:ss", "h:mm tt", "h:mm:ss tt"}

        ''' <summary>
        ''' Text Jet would take as a date in the stored form, or Nothing when it is no date. A #literal# (usFirst)
        ''' is read the American way first, a quoted string by the system's settings first.
        ''' </summary>
        Friend Shared Function NormalizeDate(ByVal text As String, ByVal usFirst As Boolean) As String
            Dim d As Date
            If TryParseDate(text, usFirst, d) Then Return FormatStored(d)
            Return Nothing
        End Function

        Friend Shared Function TryParseDate(ByVal text As String, ByVal usFirst As Boolean, ByRef result As Date) As Boolean
            Dim s As String = text.Trim()
            If s = "" Then Return False
            Dim styles As DateTimeStyles = DateTimeStyles.AllowWhiteSpaces Or DateTimeStyles.NoCurrentDateDefault
            If Date.TryParseExact(s, ExtraFormats, CultureInfo.InvariantCulture, styles, result) Then Return True
            Dim us As CultureInfo = CultureInfo.GetCultureInfo("en-US")
            Dim cultures As CultureInfo() = If(usFirst,
                {us, CultureInfo.CurrentCulture, CultureInfo.InvariantCulture},
                {CultureInfo.CurrentCulture, us, CultureInfo.InvariantCulture})
            For Each c As CultureInfo In cultures
                If Date.TryParseExact(s, ExtraFormats, c, styles, result) Then Return True
                If Date.TryParse(s, c, styles, result) Then Return True
            Next
            Return False
        End Function

        Friend Shared Function NormalizeBit(ByVal text As String) As Object
            Select Case text.Trim().ToLowerInvariant()
                Case "true", "yes", "on", "-1", "1" : Return 1
                Case "false", "no", "off", "0" : Return 0
            End Select
            Return Nothing
        End Function

        ''' <summary>The column's declared SQLite type, or "" for an expression.</summary>
        Friend Shared Function DeclaredType(ByVal reader As Sqlite.SqliteDataReader, ByVal ordinal As Integer) As String
            Return If(reader.GetDataTypeName(ordinal), "")
        End Function

        ''' <summary>The stored value; the text itself for a Date/Time column (Mono would read it its own way).</summary>
        Friend Shared Function RawValue(ByVal reader As Sqlite.SqliteDataReader, ByVal ordinal As Integer, ByVal declared As String) As Object
            If reader.IsDBNull(ordinal) Then Return DBNull.Value
            Try
                If KindOf(declared) = Kind.DateTime Then Return reader.GetString(ordinal)
                Return reader.GetValue(ordinal)
            Catch ex As Exception
            End Try
            Try
                Return reader.GetValue(ordinal)
            Catch ex As Exception
                Return DBNull.Value
            End Try
        End Function

        ''' <summary>The .NET type Jet gives the column: by its declared type, or for an expression by its values.</summary>
        Friend Shared Function ColumnType(ByVal declared As String, ByVal rows As List(Of Object()), ByVal ordinal As Integer) As Type
            Dim d As String = declared.ToUpperInvariant()
            Dim fitsInteger As Boolean = True, allLong As Boolean = True, allNumber As Boolean = True
            Dim allText As Boolean = True, allDates As Boolean = True, allBytes As Boolean = True, any As Boolean = False
            For Each row As Object() In rows
                Dim v As Object = row(ordinal)
                If IsNull(v) Then Continue For
                any = True
                If TypeOf v Is Long Then
                    If CLng(v) > Integer.MaxValue OrElse CLng(v) < Integer.MinValue Then fitsInteger = False
                Else
                    allLong = False
                End If
                If Not IsNumber(v) Then allNumber = False
                If TypeOf v Is String Then
                    If Not StoredPattern.IsMatch(CStr(v)) Then allDates = False
                Else
                    allText = False
                End If
                If Not TypeOf v Is Byte() Then allBytes = False
            Next
            If d <> "" Then
                If KindOf(d) = Kind.DateTime Then Return GetType(Date)
                If KindOf(d) = Kind.Bit Then Return GetType(Boolean)
                If d.Contains("INT") OrElse d.StartsWith("COUNTER") OrElse d.StartsWith("LONG") OrElse d.StartsWith("BYTE") OrElse d.StartsWith("NUMBER") OrElse d.StartsWith("SHORT") Then
                    Return If(fitsInteger, GetType(Integer), GetType(Long))
                End If
                For Each name As String In {"DOUBLE", "FLOAT", "REAL", "SINGLE", "CURRENCY", "MONEY", "NUMERIC", "DECIMAL"}
                    If d.StartsWith(name) Then Return GetType(Double)
                Next
                If d.Contains("BLOB") OrElse d.Contains("BINARY") OrElse d.Contains("IMAGE") OrElse d.StartsWith("OLE") Then Return GetType(Byte())
                Return GetType(String)
            End If
            If Not any Then Return GetType(Object)
            If allLong Then Return If(fitsInteger, GetType(Integer), GetType(Long))
            If allNumber Then Return GetType(Double)
            If allText Then Return If(allDates, GetType(Date), GetType(String))
            If allBytes Then Return GetType(Byte())
            Return GetType(Object)
        End Function

        Private Shared ReadOnly StoredPattern As New Text.RegularExpressions.Regex("^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d$")

        Friend Shared Function ToColumnType(ByVal v As Object, ByVal type As Type) As Object
            If IsNull(v) Then Return DBNull.Value
            Dim x As Double
            If type Is GetType(Integer) OrElse type Is GetType(Long) Then
                If TypeOf v Is Boolean Then v = If(CBool(v), -1L, 0L)
                If Not TryNumber(v, x) Then Return DBNull.Value
                If type Is GetType(Integer) Then Return CInt(Math.Truncate(x))
                Return CLng(Math.Truncate(x))
            ElseIf type Is GetType(Double) Then
                If TypeOf v Is Boolean Then Return If(CBool(v), -1.0, 0.0)
                If Not TryNumber(v, x) Then Return DBNull.Value
                Return x
            ElseIf type Is GetType(Boolean) Then
                If TypeOf v Is Boolean Then Return v
                If TryNumber(v, x) Then Return x <> 0
                Dim b As Object = NormalizeBit(TextOf(v))
                If b Is Nothing Then Return DBNull.Value
                Return CInt(b) <> 0
            ElseIf type Is GetType(Date) Then
                If TypeOf v Is Date Then Return v
                Dim d As Date
                If ToDate(v, d) Then Return d
                Return DBNull.Value
            ElseIf type Is GetType(String) Then
                If TypeOf v Is Date Then Return FormatStored(CDate(v))
                If TypeOf v Is Byte() Then Return Text.Encoding.UTF8.GetString(DirectCast(v, Byte()))
                Return TextOf(v)
            End If
            Return v
        End Function
    End Class

End Namespace
