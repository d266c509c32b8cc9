' Stands in for Microsoft SQL Server: one client session over the SQLite file. Splits a T-SQL
' batch into statements, runs DECLARE/SET/EXEC itself, rewrites the rest for SQLite and runs it.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Microsoft.Data.Sqlite

Public Class Res
    Public Names() As String, Kinds() As String, Sizes() As Integer, Rows As New List(Of Object())
    Public Count As Long, Cmd As Integer, HasCount As Boolean
End Class

Public Class Session
    Implements IDisposable
    Public Db As SqliteConnection, SessionId As Object, ScopeId As Object
    Dim Cols As New Dictionary(Of String, Dictionary(Of String, String))(StringComparer.OrdinalIgnoreCase)
    Shared ReadOnly Starters As String() = {"select", "insert", "update", "delete", "declare", "set", "exec", "execute", "create", "drop", "alter", "use", "go"}
    Shared ReadOnly IsoRx As New Regex("^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d\.\d{3}$")
    Shared ReadOnly MdyRx As New Regex("^(\d{1,2})/(\d{1,2})/(\d{4})(?:\s+(\d{1,2}):(\d{1,2})(?::(\d{1,2})(?:\.(\d{1,7}))?)?\s*([AaPp][Mm])?)?$")
    Shared ReadOnly YmdRx As New Regex("^(\d{4})-(\d{1,2})-(\d{1,2})(?:[ T](\d{1,2}):(\d{1,2})(?::(\d{1,2})(?:\.(\d{1,7}))?)?\s*([AaPp][Mm])?)?$")
    Shared ReadOnly Formats As String() = {"d MMM yyyy", "d MMMM yyyy", "dd MMM, yyyy", "MMM d, yyyy", "MMMM d, yyyy", "dddd, MMMM d, yyyy", "d MMM yyyy HH:mm:ss", "d MMM yyyy h:mm:ss tt"}

    Sub New()
        Db = New SqliteConnection("Data Source=" & DbPath)
        Db.Open()
        Using c = Db.CreateCommand()
            c.CommandText = "PRAGMA journal_mode=WAL" : c.ExecuteNonQuery()
        End Using
        ' GETDATE and NOW give local time as ISO text to the millisecond, where SQL Server returns
        ' a datetime value.
        Db.CreateFunction("getdate", Function() CObj(Iso(Date.Now)))
        Db.CreateFunction("now", Function() CObj(Iso(Date.Now)))
        Db.CreateFunction("scope_identity", Function() ScopeId)
        Db.CreateFunction("ident", Function() SessionId)
        Db.CreateFunction("dt", Function(a As Object) If(ToDate(a) Is Nothing, Nothing, CObj(Iso(ToDate(a)))))
        Db.CreateFunction("year", Function(a As Object) If(ToDate(a) Is Nothing, Nothing, CObj(CLng(ToDate(a).Value.Year))))
        Db.CreateFunction("month", Function(a As Object) If(ToDate(a) Is Nothing, Nothing, CObj(CLng(ToDate(a).Value.Month))))
        Db.CreateFunction("day", Function(a As Object) If(ToDate(a) Is Nothing, Nothing, CObj(CLng(ToDate(a).Value.Day))))
        Db.CreateFunction("len", Function(a As Object) If(a Is DBNull.Value, Nothing, CObj(CLng(CStr(a).TrimEnd().Length))))
        Db.CreateFunction("datepart", Function(p As String, a As Object) If(ToDate(a) Is Nothing, Nothing, CObj(DatePartOf(p, ToDate(a).Value))))
        Db.CreateFunction("dateadd", Function(p As String, n As Object, a As Object) If(ToDate(a) Is Nothing OrElse n Is DBNull.Value, Nothing, CObj(Iso(Add(p, CDbl(n), ToDate(a).Value)))))
        Db.CreateFunction("datediff", Function(p As String, a As Object, b As Object) If(ToDate(a) Is Nothing OrElse ToDate(b) Is Nothing, Nothing, CObj(Diff(p, ToDate(a).Value, ToDate(b).Value))))
        LoadCols()
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        Db.Dispose()
    End Sub

    Sub LoadCols()
        Cols.Clear()
        For Each tb In Query("SELECT name FROM sqlite_master WHERE type IN ('table','view')")
            Dim d As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each c In Query("PRAGMA table_info([" & tb(0) & "])")
                d(c(1)) = Kind(CStr(c(2)))
            Next
            Cols(tb(0)) = d
        Next
    End Sub

    Function Query(sql As String) As List(Of Object())
        Dim l As New List(Of Object())
        Using c = Db.CreateCommand()
            c.CommandText = sql
            Using r = c.ExecuteReader()
                While r.Read()
                    Dim a(r.FieldCount - 1) As Object
                    r.GetValues(a)
                    l.Add(a)
                End While
            End Using
        End Using
        Return l
    End Function

    ' ---- dates ----
    Shared Function Iso(d As Date) As String
        Return d.ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture)
    End Function

    Shared Function ParseDate(s As String) As Date?
        s = s.Trim()
        ' Slashed dates are always read month first, whatever SET DATEFORMAT or the language would
        ' make SQL Server do.
        Dim m = MdyRx.Match(s), y = 3, mo = 1, d = 2
        If Not m.Success Then m = YmdRx.Match(s) : y = 1 : mo = 2 : d = 3
        Try
            If m.Success Then
                Dim g = Function(i As Integer) If(m.Groups(i).Success, CInt(m.Groups(i).Value), 0)
                Dim h = g(4)
                If m.Groups(8).Success Then h = (h Mod 12) + If(m.Groups(8).Value.ToUpper() = "PM", 12, 0)
                Dim r = New Date(g(y), g(mo), g(d), h, g(5), g(6))
                If m.Groups(7).Success Then r = r.AddMilliseconds(Math.Round(Double.Parse("0." & m.Groups(7).Value, CultureInfo.InvariantCulture) * 1000))
                Return r
            End If
        Catch
            Return Nothing
        End Try
        Dim x As Date
        If Date.TryParseExact(s, Formats, CultureInfo.InvariantCulture, DateTimeStyles.None, x) Then Return x
        Return Nothing
    End Function

    Shared Function ToDate(a As Object) As Date?
        If TypeOf a Is Date Then Return a
        If TypeOf a Is String Then Return If(CStr(a).Trim() = "", New Date(1900, 1, 1), ParseDate(a))
        Return Nothing
    End Function

    Shared Function Normalize(s As String) As String
        Dim d = If(s.Length < 6 OrElse s.Length > 40, Nothing, ParseDate(s))
        Return If(d Is Nothing, s, Iso(d.Value))
    End Function

    Shared Function DatePartOf(p As String, d As Date) As Long
        Select Case p.ToLower()
            Case "year", "yy", "yyyy" : Return d.Year
            Case "month", "mm", "m" : Return d.Month
            Case "day", "dd", "d" : Return d.Day
            Case "hour", "hh" : Return d.Hour
            Case "minute", "mi", "n" : Return d.Minute
            Case "second", "ss", "s" : Return d.Second
            ' Sunday is 1, as under SQL Server's default DATEFIRST; SET DATEFIRST has no effect
            ' here.
            Case "weekday", "dw" : Return d.DayOfWeek + 1
            ' Any other part, such as quarter, week or millisecond, gives the day of the year
            ' instead of that part.
            Case Else : Return d.DayOfYear
        End Select
    End Function

    Shared Function Add(p As String, n As Double, d As Date) As Date
        Select Case p.ToLower()
            Case "year", "yy", "yyyy" : Return d.AddYears(CInt(n))
            Case "month", "mm", "m" : Return d.AddMonths(CInt(n))
            Case "week", "wk", "ww" : Return d.AddDays(7 * Math.Truncate(n))
            Case "hour", "hh" : Return d.AddHours(Math.Truncate(n))
            Case "minute", "mi", "n" : Return d.AddMinutes(Math.Truncate(n))
            Case "second", "ss", "s" : Return d.AddSeconds(Math.Truncate(n))
            ' Parts not listed, such as quarter or millisecond, add whole days, not quarters or
            ' milliseconds.
            Case Else : Return d.AddDays(Math.Truncate(n))
        End Select
    End Function

    Shared Function Diff(p As String, a As Date, b As Date) As Long
        Select Case p.ToLower()
            Case "year", "yy", "yyyy" : Return b.Year - a.Year
            Case "month", "mm", "m" : Return (b.Year - a.Year) * 12 + b.Month - a.Month
            Case "hour", "hh" : Return CLng(Math.Floor((b - a.Date).TotalHours) - Math.Floor((a - a.Date).TotalHours))
            Case "minute", "mi", "n" : Return CLng(Math.Floor((b - a.Date).TotalMinutes) - Math.Floor((a - a.Date).TotalMinutes))
            Case "second", "ss", "s" : Return CLng(Math.Floor((b - a.Date).TotalSeconds) - Math.Floor((a - a.Date).TotalSeconds))
            ' Week and other unlisted parts count days, where SQL Server's DATEDIFF(week) counts
            ' week boundaries; for example, 14 days gives 14, not 2.
            Case Else : Return CLng((b.Date - a.Date).TotalDays)
        End Select
    End Function

    ' ---- types: i int, f float, d datetime, s text, "" unknown ----
    Public Shared Function Kind(t As String) As String
        t = t.ToLower()
        If t.Contains("(") Then t = t.Substring(0, t.IndexOf("("c))
        Select Case t.Trim()
            Case "int", "integer", "bigint", "smallint", "tinyint", "bit" : Return "i"
            Case "float", "real", "decimal", "numeric", "money", "smallmoney" : Return "f"
            Case "datetime", "date", "smalldatetime", "datetime2" : Return "d"
            Case "nvarchar", "varchar", "nchar", "char", "ntext", "text", "sysname", "uniqueidentifier" : Return "s"
        End Select
        Return ""
    End Function

    ' A parameter value as SQLite stores it (dates and date-like text as ISO text).
    Public Shared Function Bindable(v As Object) As Object
        If TypeOf v Is Date Then Return Iso(v)
        ' Any parameter text that parses as a date is stored as ISO text, even when it is bound to
        ' a text column; SQL Server keeps the string as sent.
        If TypeOf v Is String Then Return Normalize(v)
        Return v
    End Function

    ' A stored value as the client gets it for column kind k (Nothing for NULL).
    Public Shared Function Typed(v As Object, k As String) As Object
        If v Is Nothing OrElse v Is DBNull.Value Then Return Nothing
        Select Case k
            Case "i", "f"
                Dim x As Double
                If TypeOf v Is String AndAlso Not Double.TryParse(v, NumberStyles.Float, CultureInfo.InvariantCulture, x) Then Return Nothing
                x = If(TypeOf v Is String, x, CDbl(v))
                Return If(k = "i", CObj(CLng(Math.Round(x))), x)
            Case "d" : Return ToDate(v)
            Case Else
                If TypeOf v Is Byte() Then Return Convert.ToBase64String(v)
                Return Convert.ToString(v, CultureInfo.InvariantCulture)
        End Select
    End Function

    ' ---- batches ----
    Public Sub RunBatch(sql As String, ps As Dictionary(Of String, Object), types As Dictionary(Of String, String), out As List(Of Res))
        For Each st In SplitStmts(Tokenize(sql))
            Dim f = Nx(st, -1), w0 = Wd(st(f))
            Select Case w0
                Case "declare"
                    For Each pt In SplitTop(st.GetRange(f + 1, st.Count - f - 1))
                        Dim v = Nx(pt, -1), eq = pt.IndexOf("=")
                        types(pt(v)) = Kind(String.Join("", pt.GetRange(v + 1, If(eq < 0, pt.Count, eq) - v - 1)))
                        ps(pt(v)) = If(eq < 0, Nothing, Eval(pt.GetRange(eq + 1, pt.Count - eq - 1), ps, types))
                    Next
                Case "set"
                    Dim v = Nx(st, f), eq = st.IndexOf("=")
                    If st(v).StartsWith("@") AndAlso eq > v Then
                        Dim x = Eval(st.GetRange(eq + 1, st.Count - eq - 1), ps, types)
                        ps(st(v)) = If(types.GetValueOrDefault(st(v)) = "d" AndAlso ToDate(x) IsNot Nothing, Iso(ToDate(x)), x)
                    End If
                Case "exec", "execute"
                    Dim v = Nx(st, f)
                    If v >= st.Count OrElse (st(v) <> "(" AndAlso Not st(v).StartsWith("@") AndAlso Not st(v).StartsWith("'")) Then
                        ' A named stored procedure is never run; it always fails with SQL Server's
                        ' not-found message.
                        Throw New Exception("Could not find stored procedure '" & String.Join("", st.GetRange(v, st.Count - v)).Trim() & "'.")
                    End If
                    RunBatch(CStr(Eval(st.GetRange(v, st.Count - v), ps, types)), New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase), New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase), out)
                ' USE does not switch databases; all statements run against the one SQLite file.
                Case "use", "go"
                Case Else
                    ' CREATE DATABASE is skipped, not run.
                    If w0 = "create" AndAlso Wd(st(Nx(st, f))) = "database" Then Continue For
                    out.Add(Exec(Rewrite(st, types), ps, w0))
                    If w0 = "create" OrElse w0 = "alter" OrElse w0 = "drop" Then LoadCols()
            End Select
        Next
    End Sub

    Function Eval(t As List(Of String), ps As Dictionary(Of String, Object), types As Dictionary(Of String, String)) As Object
        Dim r = Exec("SELECT " & Rewrite(t, types), ps, "select")
        Return r.Rows(0)(0)
    End Function

    Function Exec(sql As String, ps As Dictionary(Of String, Object), w0 As String) As Res
        Dim res As New Res With {.Cmd = Array.IndexOf({"select", "", "insert", "delete", "update"}, w0) + &HC1}
        If res.Cmd = &HC0 OrElse res.Cmd = &HC2 Then res.Cmd = 0
        Using c = Db.CreateCommand()
            c.CommandText = sql
            For Each kv In ps
                c.Parameters.AddWithValue(kv.Key.ToLowerInvariant(), If(kv.Value, DBNull.Value))
            Next
            Dim r As SqliteDataReader
            Try
                r = c.ExecuteReader()
            Catch
                Console.Error.WriteLine("sqlite: " & sql)
                Throw
            End Try
            Using r
            Dim n = r.FieldCount
            If n > 0 Then
                ReDim res.Names(n - 1), res.Kinds(n - 1), res.Sizes(n - 1)
                For i = 0 To n - 1
                    res.Names(i) = If(Regex.IsMatch(r.GetName(i), "^[A-Za-z_@#][\w@#$]*$"), r.GetName(i), "")
                    Try
                        Dim dn = r.GetDataTypeName(i)
                        If Not {"INTEGER", "REAL", "TEXT", "BLOB"}.Contains(dn) Then res.Kinds(i) = Kind(dn)
                    Catch
                    End Try
                Next
                While r.Read()
                    Dim a(n - 1) As Object
                    For i = 0 To n - 1
                        a(i) = If(r.IsDBNull(i), Nothing, r.GetValue(i))
                    Next
                    res.Rows.Add(a)
                End While
                For i = 0 To n - 1
                    Dim ci = i
                    Dim vs = res.Rows.Select(Function(x) x(ci)).Where(Function(x) x IsNot Nothing).ToList()
                    ' Where SQLite declares no type, the kind is guessed from the values: all
                    ' integers give int, all numbers give float, ISO-pattern text gives datetime,
                    ' and anything else gives text; an all-NULL or empty column is reported as
                    ' text.
                    If String.IsNullOrEmpty(res.Kinds(i)) Then
                        res.Kinds(i) = If(vs.Count = 0, "s", If(vs.All(Function(x) TypeOf x Is Long), "i", If(vs.All(Function(x) TypeOf x Is Long OrElse TypeOf x Is Double), "f",
                                       If(vs.All(Function(x) TypeOf x Is String AndAlso IsoRx.IsMatch(x)), "d", "s"))))
                    End If
                    ' Sizes come from the returned values, not from declared column sizes as in
                    ' SQL Server: an int column is 4 bytes unless a value leaves Integer range,
                    ' and text changes size once a value exceeds 4000 characters.
                    res.Sizes(i) = If(res.Kinds(i) = "i", If(vs.All(Function(x) Math.Abs(CDbl(If(Typed(x, "i"), 0L))) <= Integer.MaxValue), 4, 8),
                                   If(vs.Any(Function(x) CStr(Typed(x, "s")).Length > 4000), -1, 8000))
                Next
                res.Count = res.Rows.Count
                res.HasCount = True
            End If
            r.Close()
            If n = 0 AndAlso r.RecordsAffected >= 0 AndAlso res.Cmd <> 0 Then res.Count = r.RecordsAffected : res.HasCount = True
            If w0 = "insert" AndAlso r.RecordsAffected > 0 Then
                ' SCOPE_IDENTITY() and @@IDENTITY both report SQLite's last rowid after any insert
                ' in this session, so triggers or scopes never make them differ as they can in SQL
                ' Server.
                ScopeId = Query("SELECT last_insert_rowid()")(0)(0) : SessionId = ScopeId
            End If
            End Using
        End Using
        Return res
    End Function

    ' ---- tokens ----
    Shared Function Wd(t As String) As String
        If t.Length = 0 OrElse Not (Char.IsLetter(t(0)) OrElse t(0) = "_"c OrElse t(0) = "["c OrElse t(0) = "#"c) Then Return ""
        Return t.Trim("["c, "]"c).ToLower()
    End Function

    Shared Function Nx(t As List(Of String), i As Integer) As Integer
        i += 1
        While i < t.Count AndAlso t(i) = " " : i += 1 : End While
        Return i
    End Function

    Shared Function Pv(t As List(Of String), i As Integer) As Integer
        i -= 1
        While i >= 0 AndAlso t(i) = " " : i -= 1 : End While
        Return i
    End Function

    Shared Function Close(t As List(Of String), i As Integer) As Integer
        Dim d = 0
        For j = i To t.Count - 1
            If t(j) = "(" Then d += 1
            If t(j) = ")" Then d -= 1 : If d = 0 Then Return j
        Next
        Return t.Count - 1
    End Function

    Shared Function Tokenize(s As String) As List(Of String)
        Dim t As New List(Of String), i = 0, n = s.Length
        While i < n
            Dim c = s(i), j = i + 1
            If Char.IsWhiteSpace(c) OrElse c = "{"c OrElse c = "}"c Then
                If t.Count = 0 OrElse t(t.Count - 1) <> " " Then t.Add(" ")
                If c = "{"c Then
                    Dim m = Regex.Match(s.Substring(i + 1), "^\s*fn\b", RegexOptions.IgnoreCase)
                    j = i + 1 + If(m.Success, m.Length, 0)
                End If
            ElseIf c = "-"c AndAlso j < n AndAlso s(j) = "-"c Then
                j = s.IndexOf(vbLf, i) : If j < 0 Then j = n
                t.Add(" ")
            ElseIf c = "/"c AndAlso j < n AndAlso s(j) = "*"c Then
                j = s.IndexOf("*/", i + 2) : j = If(j < 0, n, j + 2)
                t.Add(" ")
            ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso j < n AndAlso s(j) = "'"c) Then
                Dim k = If(c = "'"c, i, i + 1), sb As New Text.StringBuilder()
                j = k + 1
                While j < n
                    If s(j) = "'"c Then
                        If j + 1 < n AndAlso s(j + 1) = "'"c Then j += 1 Else Exit While
                    End If
                    sb.Append(s(j)) : j += 1
                End While
                j += 1
                ' Every string literal that parses as a date is rewritten to ISO text first, even
                ' in a text comparison or a text column insert; for example, '1/2/2024' becomes
                ' '2024-01-02 00:00:00.000'.
                t.Add("'" & Normalize(sb.ToString()).Replace("'", "''") & "'")
            ElseIf c = "["c OrElse c = """"c Then
                j = s.IndexOf(If(c = "["c, "]"c, """"c), j) + 1 : If j = 0 Then j = n
                t.Add(s.Substring(i, j - i))
            ElseIf Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "@"c OrElse c = "#"c OrElse (c = "."c AndAlso j < n AndAlso Char.IsDigit(s(j)) AndAlso (t.Count = 0 OrElse Wd(t(t.Count - 1)) = "")) Then
                While j < n AndAlso (Char.IsLetterOrDigit(s(j)) OrElse s(j) = "_"c OrElse s(j) = "@"c OrElse s(j) = "#"c OrElse s(j) = "$"c OrElse
                        (Char.IsDigit(c) AndAlso (s(j) = "."c OrElse ((s(j) = "+"c OrElse s(j) = "-"c) AndAlso Char.ToLower(s(j - 1)) = "e"c))))
                    j += 1
                End While
                t.Add(s.Substring(i, j - i))
            ElseIf j < n AndAlso {"<>", ">=", "<=", "!=", "||"}.Contains(s.Substring(i, 2)) Then
                j += 1 : t.Add(s.Substring(i, 2))
            Else
                t.Add(c)
            End If
            i = j
        End While
        Return t
    End Function

    ' Statements end at ";" or where a top-level keyword starts the next one.
    Shared Function SplitStmts(t As List(Of String)) As List(Of List(Of String))
        Dim res As New List(Of List(Of String)), cur As New List(Of String), depth = 0, first = "", prev = ""
        Dim sawValues = False, sawSelect = False, sawSet = False
        Dim flush = Sub()
                        If cur.Any(Function(x) x <> " ") Then res.Add(cur)
                        cur = New List(Of String) : first = "" : sawValues = False : sawSelect = False : sawSet = False
                    End Sub
        For Each tk In t
            Dim w = If(tk.StartsWith("["), "", Wd(tk))
            If tk = "(" Then depth += 1
            If tk = ")" Then depth -= 1
            If depth = 0 AndAlso tk = ";" Then flush() : Continue For
            If depth = 0 AndAlso first <> "" AndAlso Starters.Contains(w) Then
                Dim cont = (w = "select" AndAlso ((first = "insert" AndAlso Not sawValues AndAlso Not sawSelect) OrElse {"union", "all", "as", "except", "intersect"}.Contains(prev))) OrElse
                           (w = "set" AndAlso first = "update" AndAlso Not sawSet)
                If Not cont Then flush()
            End If
            If depth = 0 AndAlso w <> "" Then
                If first = "" Then first = w
                If w = "values" Then sawValues = True
                If w = "select" Then sawSelect = True
                If w = "set" Then sawSet = True
            End If
            cur.Add(tk)
            If tk <> " " Then prev = w
        Next
        flush()
        Return res
    End Function

    ' Splits at top-level commas.
    Shared Function SplitTop(t As List(Of String)) As List(Of List(Of String))
        Dim res As New List(Of List(Of String)) From {New List(Of String)}, d = 0
        For Each tk In t
            If tk = "(" Then d += 1
            If tk = ")" Then d -= 1
            If d = 0 AndAlso tk = "," Then res.Add(New List(Of String)) Else res(res.Count - 1).Add(tk)
        Next
        Return res
    End Function

    ' ---- T-SQL to SQLite ----
    Function Rewrite(src As List(Of String), types As Dictionary(Of String, String)) As String
        Dim t As New List(Of String)(src)
        Dim tables = t.Select(Function(x) Wd(x)).Where(Function(x) Cols.ContainsKey(x)).Distinct().ToList()
        ' a column's kind, looked up first in the tables of the SELECT around token j
        Dim colKind = Function(name As String, j As Integer) As String
                          Dim st = j, d = 0
                          While st >= 0
                              If t(st) = ")" Then d += 1
                              If t(st) = "(" Then
                                  If d = 0 AndAlso Wd(t(Nx(t, st))) = "select" Then Exit While
                                  d = Math.Max(0, d - 1)
                              End If
                              st -= 1
                          End While
                          Dim near As New List(Of String)
                          d = 0
                          For q = st + 1 To t.Count - 1
                              If t(q) = "(" Then d += 1
                              If t(q) = ")" Then d -= 1 : If d < 0 Then Exit For
                              If d = 0 AndAlso Cols.ContainsKey(Wd(t(q))) Then near.Add(Wd(t(q)))
                          Next
                          For Each tb In near.Concat(tables).Concat(Cols.Keys)
                              If Cols(tb).ContainsKey(name) Then Return Cols(tb)(name)
                          Next
                          Return ""
                      End Function
        ' [db].[dbo].name and dbo.name -> name; @@IDENTITY; COLLATE x -> NOCASE
        For i = t.Count - 1 To 0 Step -1
            If i >= t.Count Then Continue For
            Dim w = Wd(t(i))
            If w = "dbo" AndAlso Nx(t, i) < t.Count AndAlso t(Nx(t, i)) = "." Then
                t.RemoveRange(i, Nx(t, i) - i + 1)
                Dim p = Pv(t, i)
                If p > 0 AndAlso t(p) = "." AndAlso Wd(t(p - 1)) <> "" Then t.RemoveRange(p - 1, 2)
            ElseIf t(i).ToLower() = "@@identity" Then
                t(i) = "ident()"
            ElseIf t(i).StartsWith("@") Then
                t(i) = t(i).ToLowerInvariant()
            ElseIf w = "collate" AndAlso Nx(t, i) < t.Count Then
                ' Every COLLATE clause becomes NOCASE, so case-sensitive collations still compare
                ' without case here.
                t(Nx(t, i)) = "NOCASE"
            End If
        Next
        ' functions, innermost first
        For i = t.Count - 1 To 0 Step -1
            Dim w = Wd(t(i)), o = Nx(t, i)
            If w = "" OrElse o >= t.Count OrElse t(o) <> "(" Then Continue For
            Dim c = Close(t, o), args = SplitTop(t.GetRange(o + 1, c - o - 1))
            Select Case w
                Case "isnull"
                    Dim a = args(0), k = ""
                    For j = 0 To a.Count - 1
                        If a(j).StartsWith("@") Then k = types.GetValueOrDefault(a(j), "")
                        If Wd(a(j)) = "count" Then k = "i"
                        If k = "" AndAlso Wd(a(j)) <> "" AndAlso (Nx(a, j) >= a.Count OrElse a(Nx(a, j)) <> "(") Then k = colKind(Wd(a(j)), o + 1 + j)
                        If k <> "" Then Exit For
                    Next
                    t(i) = "coalesce"
                    If k <> "" AndAlso args.Count = 2 Then
                        Dim cm = o + 1 + a.Count
                        If k = "d" Then
                            t.Insert(c, ")") : t.InsertRange(cm + 1, {"dt", "("})
                        Else
                            t.InsertRange(c, {" ", "AS", " ", If(k = "i", "INTEGER", If(k = "f", "REAL", "TEXT")), ")"}) : t.InsertRange(cm + 1, {"CAST", "("})
                        End If
                    End If
                Case "cast", "convert"
                    Dim ty As List(Of String), ex As List(Of String)
                    If w = "cast" Then
                        Dim asI = t.FindLastIndex(c, c - o, Function(x) Wd(x) = "as")
                        ty = t.GetRange(asI + 1, c - asI - 1) : ex = t.GetRange(o + 1, asI - o - 1)
                    Else
                        ty = args(0) : ex = args(1)
                    End If
                    Dim k = Kind(String.Join("", ty))
                    Dim repl As New List(Of String)
                    If k = "d" Then
                        repl.AddRange({"dt", "("}) : repl.AddRange(ex) : repl.Add(")")
                    Else
                        repl.AddRange({"CAST", "("}) : repl.AddRange(ex)
                        repl.AddRange({" ", "AS", " ", If(k = "i", "INTEGER", If(k = "f", "REAL", If(k = "s", "TEXT", String.Join("", ty)))), ")"})
                    End If
                    t.RemoveRange(i, c - i + 1) : t.InsertRange(i, repl)
                Case "dateadd", "datediff", "datepart"
                    Dim p = Nx(t, o)
                    If Wd(t(p)) <> "" Then t(p) = "'" & Wd(t(p)) & "'"
                Case "substring"
                    t(i) = "substr"
                Case "nchar"
                    t(i) = "char"
            End Select
        Next
        ' TOP n -> LIMIT n at the end of that SELECT
        Dim i2 = -1
        While i2 < t.Count - 1
            i2 += 1
            Dim i = i2
            If Wd(t(i)) <> "top" OrElse Not {"select", "distinct", "all"}.Contains(Wd(t(Math.Max(0, Pv(t, i))))) Then Continue While
            Dim a = Nx(t, i), b = a
            If t(a) = "(" Then b = Close(t, a)
            Dim n = String.Join("", t.GetRange(a, b - a + 1))
            t.RemoveRange(i, b - i + 1)
            Dim d = 0, e = i
            While e < t.Count
                If t(e) = "(" Then d += 1
                If t(e) = ")" Then d -= 1 : If d < 0 Then Exit While
                If d = 0 AndAlso Wd(t(e)) = "union" Then Exit While
                e += 1
            End While
            t.InsertRange(e, {" ", "LIMIT", " ", n, " "})
        End While
        ' + is concatenation where an operand is text
        Dim isText As Func(Of Integer, Boolean) = Nothing
        isText = Function(j As Integer) As Boolean
                     If j < 0 OrElse j >= t.Count Then Return False
                     If t(j).StartsWith("'") Then Return True
                     If t(j).StartsWith("@") Then Return types.GetValueOrDefault(t(j), "") = "s"
                     If Wd(t(j)) <> "" AndAlso Nx(t, j) < t.Count AndAlso t(Nx(t, j)) = "(" Then j = Close(t, Nx(t, j))
                     If t(j) <> ")" Then Return Wd(t(j)) <> "" AndAlso colKind(Wd(t(j)), j) = "s"
                     Dim o = j, d = 0
                     While o > 0
                         If t(o) = ")" Then d += 1
                         If t(o) = "(" Then d -= 1 : If d = 0 Then Exit While
                         o -= 1
                     End While
                     Dim f = Wd(t(Math.Max(0, Pv(t, o))))
                     If f = "cast" Then Return t(Pv(t, j)) = "TEXT"
                     If {"substr", "upper", "lower", "ltrim", "rtrim", "trim", "replace", "char"}.Contains(f) Then Return True
                     Return (f = "" OrElse f = "coalesce") AndAlso isText(Pv(t, j))
                 End Function
        For i = 0 To t.Count - 1
            If t(i) = "+" AndAlso (isText(Pv(t, i)) OrElse isText(Nx(t, i))) Then t(i) = "||"
        Next
        If {"create", "alter"}.Contains(Wd(t(Nx(t, -1)))) AndAlso Wd(t(Nx(t, Nx(t, -1)))) = "table" Then CreateTable(t)
        Return String.Join("", t)
    End Function

    ' CREATE TABLE: int IDENTITY -> integer PRIMARY KEY AUTOINCREMENT, (max) dropped, text columns COLLATE NOCASE (SQL Server's CI default).
    Shared Sub CreateTable(t As List(Of String))
        For i = t.Count - 1 To 0 Step -1
            Dim w = Wd(t(i)), o = Nx(t, i)
            If w = "max" AndAlso t(Pv(t, i)) = "(" Then
                ' (max) is dropped; SQLite puts no length limit on text anyway.
                t.RemoveRange(Pv(t, i), o - Pv(t, i) + 1)
            ElseIf w = "clustered" OrElse w = "nonclustered" Then
                t.RemoveAt(i)
            ElseIf w = "identity" Then
                Dim e = If(o < t.Count AndAlso t(o) = "(", Close(t, o), i)
                Dim k = e + 1, d = 0
                While k < t.Count AndAlso Not (d = 0 AndAlso (t(k) = "," OrElse t(k) = ")"))
                    If t(k) = "(" Then d += 1
                    If t(k) = ")" Then d -= 1
                    If Wd(t(k)) = "primary" Then t(k) = "" : t(Nx(t, k)) = ""
                    k += 1
                End While
                t.RemoveRange(i, e - i + 1)
                ' The IDENTITY seed and increment are dropped, so keys start at 1 and step by 1
                ' whatever IDENTITY(seed, increment) asked for.
                t(Pv(t, i)) = "integer PRIMARY KEY AUTOINCREMENT"
            ElseIf Kind(w) = "s" AndAlso Wd(t(Pv(t, i))) <> "" AndAlso t(Pv(t, i)) <> "NOCASE" Then
                Dim e = If(o < t.Count AndAlso t(o) = "(", Close(t, o), i)
                t.Insert(e + 1, " COLLATE NOCASE")
            End If
        Next
    End Sub
End Class
