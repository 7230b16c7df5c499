' Part of the SQL Server stand-in: what SqlBulkCopy needs — SET FMTONLY, sp_tablecollations_100, INSERT BULK and
' the rows of the bulk load message that follows it.
Namespace Engine
    Partial Public Class Executor
        ''' <summary>System procedures the client library itself calls; False when name is not one of them.</summary>
        Private Function SystemProc(name As String, args As List(Of ProcArg), ByRef rc As Integer) As Boolean
            If Not name.StartsWith("sp_tablecollations", StringComparison.OrdinalIgnoreCase) Then Return False
            Dim t = Tr.ResolveTable(New TSql160Parser(True).ParseSchemaObjectName(New StringReader(Conversions.ToText(args(0).Value)), Nothing))
            Sink.Columns({New ResultColumn With {.Name = "colid", .Type = SqlType.Int}, New ResultColumn With {.Name = "name", .Type = SqlType.NVarChar(128)},
                          New ResultColumn With {.Name = "tds_collation_100", .Type = New SqlType("binary", 5)}, New ResultColumn With {.Name = "collation_name", .Type = SqlType.NVarChar(128)}})
            For i = 0 To t.Columns.Count - 1
                Dim isStr = t.Columns(i).Type IsNot Nothing AndAlso t.Columns(i).Type.Family = TypeFamily.Str
                Sink.Row({i + 1, t.Columns(i).Name, If(isStr, CObj(New Byte() {&H9, &H4, &HD0, &H0, &H34}), DBNull.Value), If(isStr, "SQL_Latin1_General_CP1_CI_AS", CObj(DBNull.Value))})
            Next
            Sink.StatementDone(t.Columns.Count, True, False)
            rc = 0
            Return True
        End Function

        ''' <summary>INSERT BULK: remembers the table the next bulk load message fills.</summary>
        Private Sub InsertBulk(st As InsertBulkStatement)
            S.BulkTarget = Tr.ResolveTable(st.To)
            Sink.StatementDone(0, False, False)
        End Sub

        ''' <summary>The rows of a bulk load message, into the table of the last INSERT BULK. Returns the rows inserted.</summary>
        Public Function BulkLoad(columns As List(Of String), rows As List(Of Object())) As Integer
            Dim t = S.BulkTarget
            If t Is Nothing Then Throw New SqlServerException(4804, "While reading current row from host, a premature end-of-message was encountered--an incoming data stream was interrupted when the server expected to see more data.", 16, 1)
            Dim cols = columns.Select(Function(n)
                                          Dim c = t.Find(n)
                                          If c Is Nothing Then Throw SqlServerException.InvalidColumn(n)
                                          Return c
                                      End Function).ToList
            S.EnsureTran()
            Dim own = S.TranCount = 0
            If own Then S.Exec("BEGIN IMMEDIATE")
            Try
                Using cmd = S.Command($"INSERT INTO {t.SqlName} ({String.Join(", ", cols.Select(Function(c) Catalog.Q(c.Name)))}) VALUES ({String.Join(", ", cols.Select(Function(c, i) "@p" & i))})")
                    For i = 0 To cols.Count - 1
                        cmd.Parameters.Add(New SqliteParameter("@p" & i, DBNull.Value))
                    Next
                    For Each r In rows
                        For i = 0 To cols.Count - 1
                            cmd.Parameters(i).Value = cols(i).Type.ToStorage(Conversions.Convert(r(i), cols(i).Type, True))
                        Next
                        cmd.ExecuteNonQuery()
                    Next
                End Using
                If own Then S.Exec("COMMIT")
            Catch ex As Exception
                If own Then S.Exec("ROLLBACK")
                If TypeOf ex Is SqliteException Then Throw SqlServerException.FromSqlite(ex, t.Name, S.Database)
                Throw
            End Try
            If rows.Count > 0 AndAlso t.IdentityColumn IsNot Nothing Then S.LastIdentity = Catalog.CurrentIdentity(S, t)
            Return rows.Count
        End Function
    End Class
End Namespace
