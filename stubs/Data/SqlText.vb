' Stands in for the Jet and SQL Server SQL dialects: rewrites the statements the program sends into SQLite.

Friend Class Tok
    Public Ws As String   ' the white space before the token
    Public T As String
    Public K As Char      ' w word or name, s string, d #date#, n number, p parameter, o other
    Public ReadOnly Property U As String
        Get
            Return If(K = "w"c, T.ToUpperInvariant, "")
        End Get
    End Property
End Class

Friend Class Xlated
    Public Sql As String
    Public Aliases As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Public Ddl As Boolean
    Public CreateDb As String
End Class

Friend Module SqlText
    Private ReadOnly US As New CultureInfo("en-US")
    Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Private ReadOnly Keywords As New HashSet(Of String)({"ON", "LEFT", "RIGHT", "INNER", "OUTER", "JOIN", "WHERE", "ORDER", "GROUP", "SET", "HAVING", "UNION", "LIMIT", "FROM", "AS"})
    Private ReadOnly DateText As New Regex("^\d{1,2}/\d{1,2}/\d{2,4}( +\d{1,2}:\d{2}(:\d{2})?( *[AP]M)?)?$", RegexOptions.IgnoreCase)

    ' Jet and SQL Server read dates as text in US order; two-digit years 30-99 are 19xx, 00-29 20xx.
    Friend Function ToDate(ByVal v As Object, ByRef d As DateTime) As Boolean
        If Not TypeOf v Is String Then Return False
        If Not DateTime.TryParse(v, US, DateTimeStyles.NoCurrentDateDefault Or DateTimeStyles.AllowWhiteSpaces, d) Then Return False
        If d.Date = DateTime.MinValue.Date Then d = New DateTime(1899, 12, 30) + d.TimeOfDay
        Return True
    End Function

    Friend Function Iso(ByVal d As DateTime) As String
        Return d.ToString("yyyy-MM-dd HH:mm:ss", Inv)
    End Function

    Private Function Lex(ByVal sql As String) As List(Of Tok)
        Dim L As New List(Of Tok), i = 0, n = sql.Length
        While i < n
            Dim s = i
            While i < n AndAlso Char.IsWhiteSpace(sql(i)) : i += 1 : End While
            If i >= n Then Exit While
            Dim t As New Tok With {.Ws = sql.Substring(s, i - s), .K = "o"c}
            s = i
            Dim c = sql(i)
            If c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso i + 1 < n AndAlso sql(i + 1) = "'"c) Then
                If c <> "'"c Then i += 1 : s = i
                i += 1
                While i < n AndAlso Not (sql(i) = "'"c AndAlso (i + 1 >= n OrElse sql(i + 1) <> "'"c))
                    i += If(sql(i) = "'"c, 2, 1)
                End While
                i += 1 : t.K = "s"c
            ElseIf c = "#"c Then
                i = sql.IndexOf("#"c, i + 1) + 1 : t.K = "d"c
            ElseIf c = "["c OrElse c = "_"c OrElse Char.IsLetter(c) OrElse (c = "@"c AndAlso i + 1 < n AndAlso sql(i + 1) = "@"c) Then
                Do
                    If sql(i) = "["c Then
                        i = sql.IndexOf("]"c, i) + 1
                    ElseIf sql(i) = "*"c Then
                        i += 1
                    Else
                        While i < n AndAlso (Char.IsLetterOrDigit(sql(i)) OrElse "_$@".Contains(sql(i))) : i += 1 : End While
                    End If
                    If i + 1 < n AndAlso sql(i) = "."c AndAlso (Char.IsLetter(sql(i + 1)) OrElse "[_*".Contains(sql(i + 1))) Then i += 1 Else Exit Do
                Loop
                t.K = "w"c
            ElseIf Char.IsDigit(c) Then
                While i < n AndAlso (Char.IsDigit(sql(i)) OrElse sql(i) = "."c) : i += 1 : End While
                t.K = "n"c
            ElseIf c = "?"c OrElse c = "@"c Then
                i += 1
                While i < n AndAlso (Char.IsLetterOrDigit(sql(i)) OrElse sql(i) = "_"c) : i += 1 : End While
                t.K = "p"c
            ElseIf i + 1 < n AndAlso {"<>", "<=", ">=", "||", "!="}.Contains(sql.Substring(i, 2)) Then
                i += 2
            Else
                i += 1
            End If
            t.T = sql.Substring(s, i - s)
            L.Add(t)
        End While
        Return L
    End Function

    Private Function Close(ByVal L As List(Of Tok), ByVal i As Integer) As Integer
        Dim Depth = 0
        For j = i To L.Count - 1
            If L(j).T = "(" Then Depth += 1
            If L(j).T = ")" Then Depth -= 1 : If Depth = 0 Then Return j
        Next
        Return L.Count - 1
    End Function

    ' Index of the first top-level word w (upper case) in [a, b), or b.
    Private Function Find(ByVal L As List(Of Tok), ByVal w As String, ByVal a As Integer, ByVal b As Integer) As Integer
        Dim j = a
        While j < b
            If L(j).T = "(" Then j = Close(L, j) : Continue While
            If L(j).U = w Then Return j
            j += 1
        End While
        Return b
    End Function

    ' Splits [a, b) at top-level commas.
    Private Function Split(ByVal L As List(Of Tok), ByVal a As Integer, ByVal b As Integer) As List(Of Integer())
        Dim R As New List(Of Integer()), s = a, j = a
        While j < b
            If L(j).T = "(" Then j = Close(L, j)
            If L(j).T = "," Then R.Add({s, j}) : s = j + 1
            j += 1
        End While
        R.Add({s, b})
        Return R
    End Function

    Private Function Raw(ByVal L As List(Of Tok), ByVal a As Integer, ByVal b As Integer) As String
        Return String.Concat(L.Skip(a).Take(b - a).Select(Function(t) t.Ws & t.T))
    End Function

    ' Table name -> alias for every "table alias" after FROM or JOIN.
    Private Sub Aliases(ByVal L As List(Of Tok), ByVal a As Integer, ByVal b As Integer, ByVal A2 As Dictionary(Of String, String))
        For j = a To b - 2
            If L(j).U <> "FROM" AndAlso L(j).U <> "JOIN" AndAlso L(j).U <> "UPDATE" Then Continue For
            Dim k = j + 1
            While k < b - 1 AndAlso L(k).T = "(" : k += 1 : End While
            If L(k).K <> "w"c Then Continue For
            Dim Al = k + 1
            If Al < b AndAlso L(Al).U = "AS" Then Al += 1
            Dim T = L(k).T.Replace("[dbo].", "")
            If Not A2.ContainsKey(T) Then A2(T) = If(Al < b AndAlso L(Al).K = "w"c AndAlso Not Keywords.Contains(L(Al).U), L(Al).T, T)
        Next
    End Sub

    Private Function IsText(ByVal cn As OleDbConnection, ByVal name As String) As Boolean
        Dim Col = name.Substring(name.LastIndexOf("."c) + 1).Trim("["c, "]"c)
        Return cn.Columns().Any(Function(c) c(2).Contains("TEXT") AndAlso String.Equals(c(1), Col, StringComparison.OrdinalIgnoreCase))
    End Function

    ' Translates the expression tokens [a, b); Str tells whether the result is text (for + and &).
    Private Function Expr(ByVal L As List(Of Tok), ByVal a As Integer, ByVal b As Integer, ByVal cn As OleDbConnection, ByRef Str As Boolean) As String
        Dim Items As New List(Of String), IsStr As New List(Of Boolean), Plus As New List(Of Boolean)
        Dim j = a
        While j < b
            Dim t = L(j), S = False, X As String
            If t.K = "w"c AndAlso j + 1 < b AndAlso L(j + 1).T = "(" Then
                Dim e = Close(L, j + 1)
                X = t.Ws & Func(t.T, L, j + 2, e, cn, S)
                j = e
            ElseIf t.T = "(" Then
                Dim e = Close(L, j)
                X = t.Ws & "(" & Expr(L, j + 1, e, cn, S) & L(e).Ws & ")"
                j = e
            Else
                X = Word(t, cn, S)
            End If
            Items.Add(X) : IsStr.Add(S) : Plus.Add(t.T = "+" OrElse t.T = "&")
            j += 1
        End While
        Str = False
        For k = 0 To Items.Count - 1
            If Plus(k) AndAlso (Items(k).Trim = "&" OrElse (k > 0 AndAlso IsStr(k - 1)) OrElse (k + 1 < Items.Count AndAlso IsStr(k + 1))) Then
                Items(k) = Items(k).Replace("+", "||").Replace("&", "||")
                IsStr(k) = True
            End If
            Str = Str OrElse IsStr(k)
        Next
        Return String.Concat(Items)
    End Function

    Private Function Word(ByVal t As Tok, ByVal cn As OleDbConnection, ByRef S As Boolean) As String
        Dim d As DateTime
        Select Case t.K
            Case "d"c
                If ToDate(t.T.Trim("#"c), d) Then Return t.Ws & "'" & Iso(d) & "'"
            Case "s"c
                S = True
                If DateText.IsMatch(t.T.Trim("'"c)) AndAlso ToDate(t.T.Trim("'"c), d) Then Return t.Ws & "'" & Iso(d) & "'"
            Case "p"c
                Return t.Ws & "?"
            Case "w"c
                Select Case t.T.ToLowerInvariant
                    Case "@@identity" : Return t.Ws & "last_insert_rowid()"
                    Case "sys.tables" : Return t.Ws & "(SELECT name COLLATE NOCASE AS name, 'U' AS type FROM sqlite_master WHERE type='table')"
                    Case "master.sys.databases" : Return t.Ws & Store.DatabasesTable(cn.Server)
                End Select
                S = IsText(cn, t.T)
                Return t.Ws & t.T.Replace("[dbo].", "")
        End Select
        Return t.Ws & t.T
    End Function

    ' Jet and T-SQL functions as SQLite expressions or the functions below.
    Private Function Func(ByVal name As String, ByVal L As List(Of Tok), ByVal a As Integer, ByVal b As Integer, ByVal cn As OleDbConnection, ByRef S As Boolean) As String
        Dim Args As New List(Of String), Strs As New List(Of Boolean)
        For Each r In Split(L, a, b)
            Dim s1 As Boolean
            Args.Add(Expr(L, r(0), r(1), cn, s1)) : Strs.Add(s1)
        Next
        S = True
        Select Case name.ToLowerInvariant
            Case "format$", "format" : Return "vbformat(" & Args(0) & "," & Args(1) & ")"
            Case "cstr" : Return "CAST(" & Args(0) & " AS TEXT)"
            Case "ucase" : Return "upper(" & Args(0) & ")"
            Case "right" : Return "substr(" & Args(0) & ",-(" & Args(1) & "))"
            Case "rtrim", "upper" : Return name & "(" & String.Join(",", Args) & ")"
            Case "iif" : S = Strs(1) OrElse Strs(2) : Return name & "(" & String.Join(",", Args) & ")"
            Case "cast"
                Dim k = Find(L, "AS", a, b)
                Return "CAST(" & Expr(L, a, k, cn, False) & " AS " & If(L(k + 1).T.ToLower.Contains("char"), "TEXT", Raw(L, k + 1, b)) & ")"
            Case "convert"
                Dim Ty = Raw(L, a, Split(L, a, b)(0)(1)).Trim.ToLowerInvariant
                If Ty = "datetime" Then S = False : Return "vbcdate(" & Args(1) & ")"
                Return "ssconvert('" & Ty & "'," & Args(1) & "," & If(Args.Count > 2, Args(2), "NULL") & ")"
        End Select
        S = False
        Select Case name.ToLowerInvariant
            ' Only the first argument is used, so T-SQL's two-argument ISNULL(x, y) becomes a true
            ' or false test here, where SQL Server gives y when x is null.
            Case "isnull" : Return "(" & Args(0) & " IS NULL)"
            ' SQLite's length counts trailing spaces, as Jet's Len does, unlike T-SQL's LEN, which
            ' leaves them out.
            Case "len" : Return "length(" & Args(0) & ")"
            Case "cdate" : Return "vbcdate(" & Args(0) & ")"
        End Select
        Return name & "(" & String.Join(",", Args) & L(b).Ws & ")"
    End Function

    ' A column definition of Jet or T-SQL DDL with SQLite types; text compares case-insensitively as in Jet.
    Private Function ColumnDef(ByVal L As List(Of Tok), ByVal a As Integer, ByVal b As Integer) As String
        ' An AUTOINCREMENT or IDENTITY column always becomes the primary key here, and the rest of
        ' its definition is dropped, unlike Jet and SQL Server, where such a column is not a key
        ' by itself.
        If Enumerable.Range(a, b - a).Any(Function(k) L(k).U = "AUTOINCREMENT" OrElse L(k).U = "IDENTITY") Then
            Return L(a).Ws & L(a).T & " INTEGER PRIMARY KEY AUTOINCREMENT"
        End If
        Dim k2 = a + 2
        ' The size in parentheses is skipped, so SQLite stores longer text whole, where Jet and
        ' SQL Server reject text longer than the column.
        If k2 < b AndAlso L(k2).T = "(" Then k2 = Close(L, k2) + 1
        Return L(a).Ws & L(a).T & " " & SqlType(L(a + 1).T) & Raw(L, k2, b)
    End Function

    Private Function SqlType(ByVal t As String) As String
        Select Case t.Trim("["c, "]"c).ToLowerInvariant
            Case "int", "integer", "long" : Return "INT"
            Case "double", "float", "real" : Return "DOUBLE"
            Case "datetime", "date" : Return "DATETIME"
            Case "oleobject", "image" : Return "BLOB"
            ' Any other type, such as bit, money or decimal, gets text affinity, so SQLite stores
            ' its numbers as text, unlike Jet and SQL Server, which keep them numeric.
            Case Else : Return "TEXT COLLATE NOCASE"
        End Select
    End Function

    Friend Function Translate(ByVal sql As String, ByVal cn As OleDbConnection) As Xlated
        Dim L = Lex(sql), X As New Xlated, n = L.Count, S As Boolean
        If n = 0 Then Return X
        Dim W1 = If(n > 1, L(1).U, "")
        Select Case L(0).U
            Case "CREATE"
                If W1 = "DATABASE" Then
                    X.CreateDb = L(2).T.Substring(1, L(2).T.Length - 2).Replace("]]", "]")
                    Return X
                End If
                ' CREATE TABLE name ( columns ) [ON [PRIMARY]]
                Dim o = Enumerable.Range(0, n).First(Function(k) L(k).T = "(")
                X.Sql = "CREATE TABLE " & L(o - 1).T.Replace("[dbo].", "") & "(" &
                    String.Join(",", Split(L, o + 1, Close(L, o)).Select(Function(r) ColumnDef(L, r(0), r(1)))) & ")"
                X.Ddl = True
            Case "ALTER"
                X.Ddl = True
                ' Alter Column changes only the size of a text column, which SQLite does not keep.
                If n > 3 AndAlso L(3).U = "ADD" Then X.Sql = "ALTER TABLE " & L(2).T & " ADD " & ColumnDef(L, 4, n)
            Case "UPDATE"
                Dim iSet = Find(L, "SET", 0, n), iFrom = Find(L, "FROM", iSet, n), iWhere = Find(L, "WHERE", iSet, n)
                If iFrom = n AndAlso iSet = 2 Then X.Sql = Expr(L, 0, n, cn, S) : Exit Select
                X.Sql = UpdateJoin(L, iSet, iFrom, iWhere, cn)
            Case Else
                Dim Top = If(L(0).U = "SELECT" AndAlso W1 = "TOP", L(2).T, Nothing)
                If Top IsNot Nothing Then L.RemoveRange(1, 2) : n -= 2
                Aliases(L, 0, n, X.Aliases)
                If L(0).U = "SELECT" Then OrderBy(L, X.Aliases, cn)
                X.Sql = Expr(L, 0, n, cn, S) & If(Top Is Nothing, "", " LIMIT " & Top)
        End Select
        Return X
    End Function

    ' Jet sorts by the base column where SQLite takes an output alias of the same name, as in
    ' "Format$(StartDate,'MM/dd/yy') as StartDate ... Order by StartDate": name the column with its table.
    Private Sub OrderBy(ByVal L As List(Of Tok), ByVal Al As Dictionary(Of String, String), ByVal cn As OleDbConnection)
        Dim n = L.Count, iFrom = Find(L, "FROM", 1, n), iOrd = Find(L, "ORDER", iFrom, n)
        If iOrd >= n - 2 Then Return
        Dim Src As New Dictionary(Of String, Integer())(StringComparer.OrdinalIgnoreCase)
        For Each r In Split(L, 1, iFrom)
            If r(1) - r(0) > 3 AndAlso L(r(1) - 2).U = "AS" AndAlso L(r(0) + 1).T = "(" Then Src(L(r(1) - 1).T) = r
        Next
        For Each r In Split(L, iOrd + 2, n)
            Dim C = L(r(0)).T, E As Integer() = Nothing
            If r(1) - r(0) > 2 OrElse Not Src.TryGetValue(C, E) Then Continue For
            Dim Q = L.Skip(E(0)).Take(E(1) - E(0)).FirstOrDefault(Function(k) k.T.EndsWith("." & C, StringComparison.OrdinalIgnoreCase))
            Dim T = Al.FirstOrDefault(Function(p) cn.Columns().Any(Function(x) String.Equals(x(0), p.Key, StringComparison.OrdinalIgnoreCase) AndAlso String.Equals(x(1), C, StringComparison.OrdinalIgnoreCase)))
            If Q IsNot Nothing Then L(r(0)).T = Q.T Else If T.Value IsNot Nothing Then L(r(0)).T = T.Value & "." & C
        Next
    End Sub

    ' Jet "UPDATE T A join ... SET ..." and T-SQL "UPDATE A SET ... FROM T A join ...": SQLite updates one
    ' table, so each value becomes a subquery over the same joins, for the rows the joins and WHERE select.
    Private Function UpdateJoin(ByVal L As List(Of Tok), ByVal iSet As Integer, ByVal iFrom As Integer, ByVal iWhere As Integer, ByVal cn As OleDbConnection) As String
        Dim n = L.Count, S As Boolean, fA, fB, sB As Integer
        If iFrom < n Then fA = iFrom + 1 : fB = iWhere : sB = iFrom Else fA = 1 : fB = iSet : sB = iWhere
        Dim Al As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Aliases(L, fA - 1, fB, Al)
        Dim Target = If(iFrom < n, L(1).T, L(1 + Enumerable.Range(1, n).TakeWhile(Function(k) L(k).T = "(").Count).T)
        Dim Tbl = Al.FirstOrDefault(Function(p) String.Equals(p.Value, Target, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(p.Key, Target, StringComparison.OrdinalIgnoreCase))
        Dim From = Expr(L, fA, fB, cn, S), Where = If(iWhere < n, " WHERE " & Expr(L, iWhere + 1, n, cn, S), "")
        Dim Sets = Split(L, iSet + 1, sB).Select(Function(r)
                                                      Dim Eq = Enumerable.Range(r(0), r(1) - r(0)).First(Function(k) L(k).T = "=")
                                                      Dim Col = L(r(0)).T.Substring(L(r(0)).T.LastIndexOf("."c) + 1)
                                                      Return Col & " = (SELECT " & Expr(L, Eq + 1, r(1), cn, S) & " FROM " & From & " WHERE " & Tbl.Value & ".rowid = w__t.rowid)"
                                                  End Function)
        Return "UPDATE " & Tbl.Key & " AS w__t SET " & String.Join(", ", Sets) &
            " WHERE w__t.rowid IN (SELECT " & Tbl.Value & ".rowid FROM " & From & Where & ")"
    End Function
End Module

' Jet's Format$ for the date, time and number patterns the program uses.
<SqliteFunction(Name:="vbformat", Arguments:=2, FuncType:=FunctionType.Scalar)>
Public Class VbFormat
    Inherits SqliteFunction
    Public Overrides Function Invoke(ByVal args() As Object) As Object
        Dim v = args(0), p As String = args(1).ToString, d As DateTime
        If IsDBNull(v) Then Return DBNull.Value
        If p.Contains("#") Then Return Convert.ToDouble(v).ToString(p, CultureInfo.InvariantCulture)
        If Not SqlText.ToDate(v, d) Then Return v.ToString
        If Not p.ToLower.Contains("h") Then p = p.Replace("mm", "MM")
        Dim s = d.ToString(p.Replace("am/pm", "tt"), CultureInfo.InvariantCulture)
        Return If(p.Contains("am/pm"), s.ToLower, s)
    End Function
End Class

' Jet's CDate and T-SQL's Convert(Datetime, x): text to a stored date; a time alone is on 1899-12-30.
<SqliteFunction(Name:="vbcdate", Arguments:=1, FuncType:=FunctionType.Scalar)>
Public Class VbCDate
    Inherits SqliteFunction
    Public Overrides Function Invoke(ByVal args() As Object) As Object
        Dim d As DateTime
        If SqlText.ToDate(args(0), d) Then Return SqlText.Iso(d)
        ' Text that is not a date gives NULL here, where Jet's CDate and SQL Server's Convert
        ' raise a conversion error; so does any value that is not text, such as a number, which
        ' CDate would turn into a date.
        Return DBNull.Value
    End Function
End Class

' T-SQL's Convert(varchar, date, style) and Convert(decimal(p,s), number).
<SqliteFunction(Name:="ssconvert", Arguments:=3, FuncType:=FunctionType.Scalar)>
Public Class SsConvert
    Inherits SqliteFunction
    Public Overrides Function Invoke(ByVal args() As Object) As Object
        Dim Ty As String = args(0), v = args(1), d As DateTime, Inv = CultureInfo.InvariantCulture
        If IsDBNull(v) Then Return DBNull.Value
        If Ty.StartsWith("decimal") Then
            Dim Sc = CInt(Val(Ty.Substring(Ty.IndexOf(","c) + 1)))
            Return Math.Round(Convert.ToDouble(v), Sc, MidpointRounding.AwayFromZero).ToString("F" & Sc, Inv)
        End If
        ' With no style, a date comes back as its stored text, unlike SQL Server, whose default
        ' style gives "Mon dd yyyy hh:miAM".
        If IsDBNull(args(2)) OrElse Not SqlText.ToDate(v, d) Then Return v.ToString
        Select Case CInt(args(2))
            Case 101 : Return d.ToString("MM/dd/yyyy", Inv)
            Case 11 : Return d.ToString("yy/MM/dd", Inv)
            Case 111 : Return d.ToString("yyyy/MM/dd", Inv)
            Case 3 : Return d.ToString("dd/MM/yy", Inv)
            Case 103 : Return d.ToString("dd/MM/yyyy", Inv)
            Case 100 : Return d.ToString("MMM", Inv) & " " & d.Day.ToString.PadLeft(2) & " " & d.Year & " " & d.ToString("%h", Inv).PadLeft(2) & d.ToString(":mmtt", Inv)
            ' Any other style gives MM/dd/yy, where SQL Server has its own format for each style,
            ' such as 120 for yyyy-mm-dd hh:mi:ss.
            Case Else : Return d.ToString("MM/dd/yy", Inv)
        End Select
    End Function
End Class
