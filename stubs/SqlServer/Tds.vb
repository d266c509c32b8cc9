' Stands in for Microsoft SQL Server: the TDS 7.4 side (PRELOGIN, LOGIN7, SQL batch, RPC
' sp_executesql, result tokens), one thread per client connection.
Imports System.IO
Imports System.Net.Sockets
Imports System.Text

Module Tds
    ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}
    ReadOnly Day0 As New Date(1900, 1, 1)

    Sub Serve(o As Object)
        Dim tcp = DirectCast(o, TcpClient)
        Dim pkt = 4096
        Try
            Using tc = tcp, ses As New Session()
                Dim s = tcp.GetStream()
                Do
                    Dim typ, status As Byte
                    Dim msg = ReadMsg(s, typ, status)
                    If msg Is Nothing Then Exit Do
                    If (status And &H18) <> 0 Then ses.SessionId = Nothing
                    Dim w As New BinaryWriter(New MemoryStream())
                    Select Case typ
                        Case &H12 ' PRELOGIN: version 15.0.2000, encryption not supported
                            w.Write(New Byte() {0, 0, &H1A, 0, 6, 1, 0, &H20, 0, 1, 2, 0, &H21, 0, 1, 3, 0, &H22, 0, 0, 4, 0, &H22, 0, 1, &HFF,
                                                &HF, 0, 7, &HD0, 0, 0, 2, 0, 0})
                        Case &H10 ' LOGIN7
                            ' Any LOGIN7 is accepted, because the user name and password in the
                            ' message are never read or checked; SQL Server rejects wrong
                            ' credentials with a login error instead.
                            pkt = BitConverter.ToInt32(msg, 8)
                            ' The database named at login is echoed back in the database ENVCHANGE
                            ' whether or not it exists, whereas SQL Server fails the login for a
                            ' database it does not have.
                            Dim db = Encoding.Unicode.GetString(msg, BitConverter.ToUInt16(msg, 68), BitConverter.ToUInt16(msg, 70) * 2)
                            Tok(w, &HE3, Sub(b)
                                             b.Write(CByte(1)) : BVar(b, db) : BVar(b, "master")
                                         End Sub)
                            Tok(w, &HE3, Sub(b)
                                             b.Write(CByte(7)) : b.Write(CByte(5)) : b.Write(Collation) : b.Write(CByte(0))
                                         End Sub)
                            Tok(w, &HE3, Sub(b)
                                             b.Write(CByte(4)) : BVar(b, CStr(pkt)) : BVar(b, CStr(pkt))
                                         End Sub)
                            Tok(w, &HAD, Sub(b)
                                             b.Write(CByte(1)) : b.Write(New Byte() {&H74, 0, 0, 4})
                                             BVar(b, "Microsoft SQL Server") : b.Write(New Byte() {&HF, 0, 7, &HD0})
                                         End Sub)
                            Done(w, &HFD, 0, 0, 0)
                        Case &H1 ' SQL batch
                            Dim h = BitConverter.ToInt32(msg, 0)
                            Run(w, ses, Encoding.Unicode.GetString(msg, h, msg.Length - h), New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase), New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase), False)
                        Case &H3 ' RPC
                            Try
                                Rpc(w, ses, msg)
                            Catch ex As Exception
                                Run(w, ses, "", Nothing, Nothing, True, ex)
                            End Try
                        ' No transaction ENVCHANGE with a descriptor is sent back for a begin,
                        ' unlike SQL Server. A failed BEGIN, COMMIT or ROLLBACK is only logged and
                        ' still answered with a plain DONE. Request types other than 5, 7 and 8
                        ' get an empty DONE.
                        Case &HE ' transaction manager request: begin (5), commit (7) or rollback (8) on the session's SQLite file
                            Dim req = BitConverter.ToUInt16(msg, BitConverter.ToInt32(msg, 0))
                            If req = 5 Or req = 7 Or req = 8 Then
                                Try
                                    ses.Query(If(req = 5, "BEGIN", If(req = 7, "COMMIT", "ROLLBACK")))
                                Catch ex As Exception
                                    Console.Error.WriteLine("transaction: " & ex.Message)
                                End Try
                            End If
                            Done(w, &HFD, 0, 0, 0)
                        Case Else ' attention and anything else
                            Done(w, &HFD, If(typ = 6, &H20, 0), 0, 0)
                    End Select
                    Send(s, DirectCast(w.BaseStream, MemoryStream).ToArray(), pkt)
                Loop
            End Using
        Catch ex As Exception
            Console.Error.WriteLine("connection closed: " & ex.Message)
        End Try
    End Sub

    Function ReadMsg(s As Stream, ByRef typ As Byte, ByRef status As Byte) As Byte()
        Dim m As New MemoryStream(), hdr(7) As Byte, first = True
        Do
            If s.ReadAtLeast(hdr, 8, False) < 8 Then Return Nothing
            If first Then typ = hdr(0) : status = hdr(1) : first = False
            Dim body((hdr(2) * 256 + hdr(3)) - 9) As Byte
            s.ReadExactly(body, 0, body.Length)
            m.Write(body, 0, body.Length)
            If (hdr(1) And 1) <> 0 Then Return m.ToArray()
        Loop
    End Function

    Sub Send(s As Stream, data As Byte(), pkt As Integer)
        Dim p = 0, id As Byte = 1
        Do
            Dim n = Math.Min(pkt - 8, data.Length - p), last = p + n >= data.Length
            s.Write(New Byte() {4, If(last, 1, 0), CByte((n + 8) >> 8), CByte((n + 8) And 255), 0, 0, id, 0}, 0, 8)
            s.Write(data, p, n)
            p += n : id = CByte((id + 1) And 255)
            If last Then Exit Do
        Loop
        s.Flush()
    End Sub

    Sub Tok(w As BinaryWriter, t As Byte, body As Action(Of BinaryWriter))
        Dim b As New BinaryWriter(New MemoryStream())
        body(b)
        Dim a = DirectCast(b.BaseStream, MemoryStream).ToArray()
        w.Write(t) : w.Write(CUShort(a.Length)) : w.Write(a)
    End Sub

    Sub BVar(w As BinaryWriter, s As String)
        w.Write(CByte(s.Length)) : w.Write(Encoding.Unicode.GetBytes(s))
    End Sub

    Sub Done(w As BinaryWriter, t As Byte, status As Integer, cmd As Integer, count As Long)
        w.Write(t) : w.Write(CUShort(status)) : w.Write(CUShort(cmd)) : w.Write(count)
    End Sub

    ' Runs a batch; writes each statement's result and DONE (or DONEINPROC + DONEPROC for RPC), or ERROR.
    Sub Run(w As BinaryWriter, ses As Session, sql As String, ps As Dictionary(Of String, Object), types As Dictionary(Of String, String), rpc As Boolean, Optional err As Exception = Nothing)
        Dim out As New List(Of Res)
        ses.ScopeId = Nothing
        Try
            If err Is Nothing Then ses.RunBatch(sql, ps, types, out)
        Catch ex As Exception
            err = ex
            Console.Error.WriteLine("error: " & ex.Message & " in: " & sql)
        End Try
        For i = 0 To out.Count - 1
            WriteRes(w, out(i), If(rpc, &HFF, &HFD), rpc OrElse i < out.Count - 1 OrElse err IsNot Nothing)
        Next
        If err IsNot Nothing Then
            Dim m = err.Message.Replace("SQLite Error 1: ", "")
            ' Error numbers are guessed from the SQLite message text. Anything not recognised
            ' becomes 50000 with class 16 and state 1, rather than the number SQL Server's own
            ' engine would raise.
            Dim num = If(m.Contains("no such table"), 208, If(m.Contains("no such column"), 207, If(m.Contains("syntax"), 102, 50000)))
            Tok(w, &HAA, Sub(b)
                             b.Write(num) : b.Write(CByte(1)) : b.Write(CByte(16))
                             b.Write(CUShort(m.Length)) : b.Write(Encoding.Unicode.GetBytes(m))
                             ' The server name is fixed, the procedure name is empty and the line
                             ' number is always 1, whereas SQL Server reports the line the error
                             ' occurred on.
                             BVar(b, "JALRATIX") : BVar(b, "") : b.Write(1)
                         End Sub)
        End If
        If rpc Then
            Done(w, &HFE, If(err Is Nothing, 0, 2), &HE0, 0)
        ElseIf err IsNot Nothing Then
            Done(w, &HFD, 2, 0, 0)
        ElseIf out.Count = 0 Then
            Done(w, &HFD, 0, 0, 0)
        End If
    End Sub

    Sub WriteRes(w As BinaryWriter, r As Res, t As Byte, more As Boolean)
        If r.Names IsNot Nothing Then
            w.Write(CByte(&H81)) : w.Write(CUShort(r.Names.Length))
            For i = 0 To r.Names.Length - 1
                w.Write(0) : w.Write(CUShort(9))
                Select Case r.Kinds(i)
                    Case "i" : w.Write(CByte(&H26)) : w.Write(CByte(r.Sizes(i)))
                    Case "f" : w.Write(CByte(&H6D)) : w.Write(CByte(8))
                    Case "d" : w.Write(CByte(&H6F)) : w.Write(CByte(8))
                    ' Every kind other than integer, float and datetime is described as NVARCHAR,
                    ' either NVARCHAR(MAX) or 4000 characters, so binary, decimal, bit and other
                    ' SQL Server column types never reach the client.
                    Case Else : w.Write(CByte(&HE7)) : w.Write(CUShort(If(r.Sizes(i) < 0, &HFFFF, 8000))) : w.Write(Collation)
                End Select
                BVar(w, r.Names(i))
            Next
            For Each row In r.Rows
                w.Write(CByte(&HD1))
                For i = 0 To row.Length - 1
                    Dim v = Session.Typed(row(i), r.Kinds(i))
                    Select Case r.Kinds(i)
                        Case "i"
                            If v Is Nothing Then
                                w.Write(CByte(0))
                            ElseIf r.Sizes(i) = 4 Then
                                w.Write(CByte(4)) : w.Write(CInt(v))
                            Else
                                w.Write(CByte(8)) : w.Write(CLng(v))
                            End If
                        Case "f"
                            If v Is Nothing Then w.Write(CByte(0)) Else w.Write(CByte(8)) : w.Write(CDbl(v))
                        Case "d"
                            If v Is Nothing Then
                                w.Write(CByte(0))
                            Else
                                Dim d As Date = v
                                Dim days = CInt((d.Date - Day0).TotalDays), ticks = CLng(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3))
                                If ticks >= 25920000 Then days += 1 : ticks = 0
                                w.Write(CByte(8)) : w.Write(days) : w.Write(CUInt(ticks))
                            End If
                        Case Else
                            If v Is Nothing Then
                                If r.Sizes(i) < 0 Then w.Write(ULong.MaxValue) Else w.Write(UShort.MaxValue)
                            Else
                                Dim a = Encoding.Unicode.GetBytes(CStr(v))
                                If r.Sizes(i) < 0 Then
                                    w.Write(CULng(a.Length))
                                    If a.Length > 0 Then w.Write(a.Length) : w.Write(a)
                                    w.Write(0)
                                Else
                                    w.Write(CUShort(a.Length)) : w.Write(a)
                                End If
                            End If
                    End Select
                Next
            Next
        End If
        Done(w, t, If(r.HasCount, &H10, 0) Or If(more, 1, 0), r.Cmd, r.Count)
    End Sub

    ' RPC: sp_executesql (ProcID 10 or by name) with @stmt, @params and the typed parameter values.
    Sub Rpc(w As BinaryWriter, ses As Session, m As Byte())
        Dim p = BitConverter.ToInt32(m, 0)
        Dim nl = BitConverter.ToUInt16(m, p) : p += 2
        Dim proc = "sp_executesql"
        If nl = &HFFFF Then
            ' Procedures other than sp_executesql are not run with their parameters, unlike on SQL
            ' Server. They become a bare "EXEC" text batch, and a ProcID other than 10 becomes "#"
            ' followed by its number.
            If BitConverter.ToUInt16(m, p) <> 10 Then proc = "#" & BitConverter.ToUInt16(m, p)
            p += 2
        Else
            proc = Encoding.Unicode.GetString(m, p, nl * 2) : p += nl * 2
        End If
        ' The RPC option flags are skipped, so requests such as no-metadata are not honoured.
        p += 2
        Dim vals As New List(Of Object), names As New List(Of String)
        ' Parsing stops at the first batch separator, so only the first RPC of a multi-RPC request
        ' is run, while SQL Server runs each one.
        While p < m.Length AndAlso m(p) <> &H80 AndAlso m(p) <> &HFF
            Dim n = m(p) : p += 1
            ' The status flags byte of each parameter is skipped, so output parameters are treated
            ' as input and no RETURNVALUE tokens are ever sent back.
            names.Add(Encoding.Unicode.GetString(m, p, n * 2)) : p += n * 2 + 1
            vals.Add(ReadParam(m, p))
        End While
        Dim ps As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase), types As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        If Not proc.ToLower().EndsWith("sp_executesql") OrElse vals.Count = 0 Then
            Run(w, ses, "EXEC " & proc, ps, types, True) : Return
        End If
        If vals.Count > 1 Then
            For Each mt As RegularExpressions.Match In RegularExpressions.Regex.Matches(CStr(vals(1)), "(@\w+)\s+(\w+)")
                types(mt.Groups(1).Value) = Session.Kind(mt.Groups(2).Value)
            Next
        End If
        For i = 2 To vals.Count - 1
            ps(names(i)) = Session.Bindable(vals(i))
        Next
        Run(w, ses, CStr(vals(0)), ps, types, True)
    End Sub

    Function ReadParam(m As Byte(), ByRef p As Integer) As Object
        Dim t = m(p) : p += 1
        Select Case t
            Case &H26, &H6D, &H68, &H6F, &H6E, &H24 ' INTN FLTN BITN DATETIMN MONEYN GUID
                p += 1
                Dim n = m(p) : p += 1
                If n = 0 Then Return Nothing
                p += n
                Dim a = p - n
                Select Case t
                    Case &H26 : Return If(n = 1, CLng(m(a)), If(n = 2, CLng(BitConverter.ToInt16(m, a)), If(n = 4, CLng(BitConverter.ToInt32(m, a)), BitConverter.ToInt64(m, a))))
                    Case &H6D : Return If(n = 4, CDbl(BitConverter.ToSingle(m, a)), BitConverter.ToDouble(m, a))
                    Case &H68 : Return CLng(m(a))
                    ' MONEY values come back as a Double, not the exact fixed-point value SQL
                    ' Server keeps.
                    Case &H6E : Return If(n = 4, CLng(BitConverter.ToInt32(m, a)), (CLng(BitConverter.ToInt32(m, a)) << 32) Or BitConverter.ToUInt32(m, a + 4)) / 10000.0
                    Case &H24 : Return New Guid(m.AsSpan(a, 16)).ToString()
                    Case Else
                        If n = 4 Then Return Day0.AddDays(BitConverter.ToUInt16(m, a)).AddMinutes(BitConverter.ToUInt16(m, a + 2))
                        Return Day0.AddDays(BitConverter.ToInt32(m, a)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(m, a + 4) / 0.3))
                End Select
            Case &H6C, &H6A ' NUMERIC DECIMAL
                Dim sc = m(p + 2) : p += 3
                Dim n = m(p) : p += 1
                If n = 0 Then Return Nothing
                Dim v As Decimal = 0
                For i = n - 1 To 1 Step -1
                    v = v * 256 + m(p + i)
                Next
                p += n
                ' NUMERIC and DECIMAL values are turned into a Double, so digits beyond Double
                ' precision are lost. SQL Server keeps the full declared precision.
                Return If(m(p - n) = 0, -1, 1) * CDbl(v) / Math.Pow(10, sc)
            Case &HE7, &HA7, &HEF, &HAF, &HA5, &HAD ' (N)VARCHAR (N)CHAR VARBINARY BINARY
                Dim max = BitConverter.ToUInt16(m, p) : p += 2
                If t <> &HA5 AndAlso t <> &HAD Then p += 5
                Dim b As Byte()
                If max = &HFFFF Then
                    If BitConverter.ToUInt64(m, p) = ULong.MaxValue Then p += 8 : Return Nothing
                    p += 8
                    Dim ms As New MemoryStream()
                    Do
                        Dim c = BitConverter.ToInt32(m, p) : p += 4
                        If c = 0 Then Exit Do
                        ms.Write(m, p, c) : p += c
                    Loop
                    b = ms.ToArray()
                Else
                    Dim n = BitConverter.ToUInt16(m, p) : p += 2
                    If n = &HFFFF Then Return Nothing
                    b = m.AsSpan(p, n).ToArray() : p += n
                End If
                If t = &HA5 OrElse t = &HAD Then Return b
                Return If(t = &HE7 OrElse t = &HEF, Encoding.Unicode.GetString(b), Encoding.Latin1.GetString(b))
            Case &H63, &H23 ' NTEXT TEXT
                p += 4 + 5
                Dim n = BitConverter.ToInt32(m, p) : p += 4
                If n < 0 Then Return Nothing
                p += n
                Return If(t = &H63, Encoding.Unicode.GetString(m, p - n, n), Encoding.Latin1.GetString(m, p - n, n))
        End Select
        ' Parameter types not listed above end here, and the exception becomes an error reply.
        ' This includes DATE, TIME, DATETIME2, DATETIMEOFFSET and XML, which SQL Server accepts.
        Throw New Exception("Unsupported parameter type 0x" & t.ToString("X2"))
    End Function
End Module
