' Part of the SQL Server stand-in: translates ScriptDom statements (queries, INSERT/UPDATE/DELETE) to SQLite SQL.
' Expressions are translated in Expressions.vb, function calls in Functions.vb.
Namespace Engine
    ''' <summary>A translated expression: its SQLite text and T-SQL type (Nothing when unknown); Value when it is a constant.</summary>
    Public Class TExpr
        Public Sql As String
        Public Type As SqlType
        Public IsConst As Boolean
        Public Value As Object
        Sub New(sql As String, type As SqlType)
            Me.Sql = sql : Me.Type = type
        End Sub
    End Class

    ''' <summary>A table, view or derived table in a FROM clause.</summary>
    Public Class Source
        Public [Alias] As String           ' the name the query uses for it
        Public Table As TableDef           ' Nothing for a derived table
        Public Columns As New List(Of ColumnDef)
    End Class

    Public Class Scope
        Public ReadOnly Sources As New List(Of Source)
        Public ReadOnly Parent As Scope
        Public OutputAliases As Dictionary(Of String, SqlType)  ' the query's column names, while translating its ORDER BY
        Sub New(parent As Scope)
            Me.Parent = parent
        End Sub
    End Class

    ''' <summary>One column of a translated query: its name for the client, the alias SQLite gives it, its type; Variable for SELECT @v = ...</summary>
    Public Class OutColumn
        Public Name As String, SqlAlias As String, Type As SqlType, Variable As String, Nullable As Boolean = True, Identity As Boolean
    End Class

    Public Class Translated
        Public Sql As String
        Public Columns As New List(Of OutColumn)
        Public Target As TableDef           ' the table an INSERT writes (for @@IDENTITY)
    End Class

    Partial Public Class Translator
        Public ReadOnly S As Session
        Public ReadOnly Vars As Frame
        ''' <summary>The variables the SQL uses, by the SQLite parameter name they got.</summary>
        Public ReadOnly UsedVars As New Dictionary(Of String, Variable)
        Private aliasNo As Integer

        Sub New(session As Session, vars As Frame)
            S = session : Me.Vars = vars
        End Sub

        Public Shared Function TextOf(f As TSqlFragment) As String
            If f Is Nothing Then Return ""
            Dim sb As New StringBuilder
            For i = f.FirstTokenIndex To f.LastTokenIndex
                sb.Append(f.ScriptTokenStream(i).Text)
            Next
            Return sb.ToString
        End Function

        ' ---------------------------------------------------------------- tables
        ''' <summary>Finds a named table; a missing one is SQL Server's error 208.</summary>
        Public Function ResolveTable(n As SchemaObjectName) As TableDef
            Dim name = n.BaseIdentifier.Value
            Dim schema = If(name.StartsWith("#"), "temp", S.SchemaOf(n.DatabaseIdentifier?.Value))
            If schema = "temp" AndAlso TempTable?.Invoke(Me, name) IsNot Nothing Then Return TempTable(Me, name)
            Dim t = Catalog.GetTable(S, schema, name)
            If t Is Nothing Then Throw SqlServerException.InvalidObject(TextOf(n).Replace("[", "").Replace("]", ""))
            Return t
        End Function

        Private Function TableSql(r As TableReference, sc As Scope) As String
            Select Case True
                Case TypeOf r Is NamedTableReference
                    Dim n = CType(r, NamedTableReference)
                    For Each h In MoreNamed : Dim x = h(Me, n, sc) : If x IsNot Nothing Then Return x
                    Next
                    Dim t = ResolveTable(n.SchemaObject)
                    Dim src As New Source With {.Alias = If(n.Alias?.Value, t.Name), .Table = t}
                    src.Columns.AddRange(t.Columns)
                    sc.Sources.Add(src)
                    Return t.SqlName & " AS " & Catalog.Q(src.Alias)
                Case TypeOf r Is QueryDerivedTable
                    Dim d = CType(r, QueryDerivedTable)
                    Dim q = Query(d.QueryExpression, sc.Parent, False, If(d.Columns.Count > 0, d.Columns.Select(Function(c) c.Value).ToList, Nothing))
                    Dim src As New Source With {.Alias = d.Alias.Value}
                    For Each c In q.Columns
                        src.Columns.Add(New ColumnDef With {.Name = c.SqlAlias, .Type = c.Type})
                    Next
                    sc.Sources.Add(src)
                    Return "(" & q.Sql & ") AS " & Catalog.Q(src.Alias)
                Case TypeOf r Is QualifiedJoin
                    Dim j = CType(r, QualifiedJoin)
                    Dim a = TableSql(j.FirstTableReference, sc), b = TableSql(j.SecondTableReference, sc)
                    If TypeOf j.SecondTableReference Is JoinTableReference Then b = "(" & b & ")"   ' A JOIN B JOIN C ON .. ON ..
                    Dim kind = JoinKw(j.QualifiedJoinType)
                    Return a & kind & b & " ON " & Bool(j.SearchCondition, sc)
                Case TypeOf r Is UnqualifiedJoin
                    Dim j = CType(r, UnqualifiedJoin)
                    ' Only CROSS JOIN gets through here. In this stub, CROSS APPLY and OUTER APPLY
                    ' raise an unsupported error, while SQL Server evaluates both.
                    If j.UnqualifiedJoinType <> UnqualifiedJoinType.CrossJoin Then Throw SqlServerException.Unsupported("CROSS/OUTER APPLY")
                    Return TableSql(j.FirstTableReference, sc) & " CROSS JOIN " & TableSql(j.SecondTableReference, sc)
                Case TypeOf r Is JoinParenthesisTableReference
                    Return "(" & TableSql(CType(r, JoinParenthesisTableReference).Join, sc) & ")"
                Case Else
                    For Each h In MoreTables
                        Dim x = h(Me, r, sc)
                        If x IsNot Nothing Then Return x
                    Next
                    ' Table sources that no registered hook handles, such as a table-valued
                    ' function not added by a hook, raise an unsupported error in this stub, while
                    ' SQL Server accepts them in FROM.
                    Throw SqlServerException.Unsupported(r.GetType.Name)
            End Select
        End Function
        ''' <summary>Other table sources (table variables, functions, system views) added with the later parts.</summary>
        Public Shared ReadOnly MoreTables As New List(Of Func(Of Translator, TableReference, Scope, String))

        Private Shared Function JoinKw(t As QualifiedJoinType) As String
            Select Case t
                Case QualifiedJoinType.LeftOuter : Return " LEFT JOIN "
                Case QualifiedJoinType.RightOuter : Return " RIGHT JOIN "
                Case QualifiedJoinType.FullOuter : Return " FULL JOIN "
                Case Else : Return " JOIN "
            End Select
        End Function

        Private Function FromSql(f As FromClause, sc As Scope) As String
            If f Is Nothing Then Return ""
            Return " FROM " & String.Join(", ", f.TableReferences.Select(Function(r) TableSql(r, sc)))
        End Function

        ' ---------------------------------------------------------------- queries
        ''' <summary>Translates a query; outer gives the scope of a correlated subquery.</summary>
        ''' <param name="names">Names for the output columns (a derived table's column list), or Nothing.</param>
        Public Function Query(q As QueryExpression, outer As Scope, top As Boolean, Optional names As IList(Of String) = Nothing) As Translated
            Select Case True
                Case TypeOf q Is QuerySpecification
                    Return Spec(q, outer, names)
                Case TypeOf q Is QueryParenthesisExpression
                    Dim r = Query(CType(q, QueryParenthesisExpression).QueryExpression, outer, top, names)
                    r.Sql = "SELECT * FROM (" & r.Sql & ")" & OrderAndOffset(q, r, Nothing)
                    Return r
                Case TypeOf q Is BinaryQueryExpression
                    Dim b = CType(q, BinaryQueryExpression)
                    Dim l = Query(b.FirstQueryExpression, outer, False, names), rr = Query(b.SecondQueryExpression, outer, False)
                    If l.Columns.Count <> rr.Columns.Count Then Throw New SqlServerException(205, "All queries combined using a UNION, INTERSECT or EXCEPT operator must have an equal number of expressions in their target lists.", 16, 1, True)
                    For i = 0 To l.Columns.Count - 1
                        l.Columns(i).Type = Wider(l.Columns(i).Type, rr.Columns(i).Type)
                    Next
                    Dim op = SetOpKw(b.BinaryQueryExpressionType, b.All)
                    l.Sql = "SELECT * FROM (" & l.Sql & ")" & op & "SELECT * FROM (" & rr.Sql & ")" & OrderAndOffset(q, l, Nothing)
                    Return l
                Case Else
                    Throw SqlServerException.Unsupported(q.GetType.Name)
            End Select
        End Function

        Private Shared Function SetOpKw(t As BinaryQueryExpressionType, all As Boolean) As String
            Select Case t
                Case BinaryQueryExpressionType.Union : Return If(all, " UNION ALL ", " UNION ")
                Case BinaryQueryExpressionType.Except : Return " EXCEPT "
                Case Else : Return " INTERSECT "
            End Select
        End Function

        Private Function Spec(q As QuerySpecification, outer As Scope, names As IList(Of String)) As Translated
            Dim sc As New Scope(outer)
            Dim r As New Translated
            Dim from = FromSql(q.FromClause, sc)
            Dim items As New List(Of String)
            For Each el In q.SelectElements
                Select Case True
                    Case TypeOf el Is SelectStarExpression
                        Dim qual = CType(el, SelectStarExpression).Qualifier
                        Dim qn = If(qual Is Nothing, Nothing, qual.Identifiers.Last.Value)
                        Dim any = False
                        For Each src In sc.Sources
                            If qn IsNot Nothing AndAlso Not String.Equals(qn, src.Alias, StringComparison.OrdinalIgnoreCase) Then Continue For
                            any = True
                            For Each c In src.Columns
                                AddOut(r, items, New TExpr(Catalog.Q(src.Alias) & "." & Catalog.Q(c.Name), c.Type), c.Name, Nothing, names)
                                r.Columns.Last.Identity = c.Identity
                            Next
                        Next
                        If Not any Then Throw New SqlServerException(If(qn Is Nothing, 263, 4104), If(qn Is Nothing, "Must specify table to select from.", $"The multi-part identifier ""{TextOf(qual)}"" could not be bound."), 16, 1, True)
                    Case TypeOf el Is SelectScalarExpression
                        Dim se = CType(el, SelectScalarExpression)
                        Dim e = Expr(se.Expression, sc)
                        Dim nm = se.ColumnName?.Value
                        If nm Is Nothing AndAlso TypeOf se.Expression Is ColumnReferenceExpression Then nm = CType(se.Expression, ColumnReferenceExpression).MultiPartIdentifier?.Identifiers.Last.Value
                        AddOut(r, items, e, If(nm, ""), Nothing, names)
                    Case TypeOf el Is SelectSetVariable
                        Dim sv = CType(el, SelectSetVariable)
                        Dim e = Expr(sv.Expression, sc)
                        If sv.AssignmentKind <> AssignmentKind.Equals Then e = Arith(Expr(sv.Variable, sc), e, CompoundOp(sv.AssignmentKind))
                        AddOut(r, items, e, "", sv.Variable.Name, names)
                End Select
            Next
            Dim sb As New StringBuilder("SELECT ")
            If q.UniqueRowFilter = UniqueRowFilter.Distinct Then sb.Append("DISTINCT ")
            sb.Append(String.Join(", ", items)).Append(from)
            If q.WhereClause IsNot Nothing Then sb.Append(" WHERE ").Append(Bool(q.WhereClause.SearchCondition, sc))
            If q.GroupByClause IsNot Nothing Then
                ' Each grouping item is cast to a plain expression grouping. GROUP BY ROLLUP, CUBE
                ' or GROUPING SETS therefore fails with a cast error in this stub, while SQL
                ' Server accepts them.
                sb.Append(" GROUP BY ").Append(String.Join(", ", q.GroupByClause.GroupingSpecifications.Select(Function(g) Expr(CType(g, ExpressionGroupingSpecification).Expression, sc).Sql)))
            End If
            If q.HavingClause IsNot Nothing Then sb.Append(" HAVING ").Append(Bool(q.HavingClause.SearchCondition, sc))
            sb.Append(OrderAndOffset(q, r, sc))
            If q.TopRowFilter IsNot Nothing Then
                If q.TopRowFilter.Percent Then
                    Dim n = Expr(q.TopRowFilter.Expression, sc).Sql
                    sb.Append($" LIMIT (SELECT CAST(ceil(count(*) * ({n}) / 100.0) AS INTEGER) FROM (SELECT 1{from}{If(q.WhereClause Is Nothing, "", " WHERE " & Bool(q.WhereClause.SearchCondition, sc))}))")
                Else
                    sb.Append(" LIMIT ").Append(Expr(q.TopRowFilter.Expression, sc).Sql)
                End If
            End If
            r.Sql = sb.ToString
            If q.ForClause IsNot Nothing Then
                ' Without the MoreFor hook set, a FOR clause raises an unsupported error in this
                ' stub. SQL Server supports SELECT ... FOR XML.
                If MoreFor Is Nothing Then Throw SqlServerException.Unsupported("FOR XML")
                Return MoreFor(Me, q, r)
            End If
            Return r
        End Function
        ''' <summary>SELECT ... FOR XML, added with the functions.</summary>
        Public Shared MoreFor As Func(Of Translator, QuerySpecification, Translated, Translated)

        Private Sub AddOut(r As Translated, items As List(Of String), e As TExpr, name As String, variable As String, names As IList(Of String))
            Dim i = r.Columns.Count
            If names IsNot Nothing AndAlso i < names.Count Then name = names(i)
            Dim al = If(name = "", "__c" & i, name)
            r.Columns.Add(New OutColumn With {.Name = name, .SqlAlias = al, .Type = e.Type, .Variable = variable})
            items.Add(e.Sql & " AS " & Catalog.Q(al))
        End Sub

        Private Function OrderAndOffset(q As QueryExpression, r As Translated, sc As Scope) As String
            Dim sb As New StringBuilder
            If q.OrderByClause IsNot Nothing Then
                Dim osc As New Scope(Nothing)
                If sc IsNot Nothing Then osc = sc
                osc.OutputAliases = New Dictionary(Of String, SqlType)(StringComparer.OrdinalIgnoreCase)
                For Each c In r.Columns
                    If c.Name <> "" Then osc.OutputAliases(c.SqlAlias) = c.Type
                Next
                sb.Append(" ORDER BY ").Append(String.Join(", ", q.OrderByClause.OrderByElements.Select(
                    Function(o)
                        Dim e As TExpr
                        If TypeOf o.Expression Is IntegerLiteral Then
                            e = New TExpr(CType(o.Expression, IntegerLiteral).Value, Nothing)
                        Else
                            e = Expr(o.Expression, osc)
                            If e.Type IsNot Nothing AndAlso e.Type.Family = TypeFamily.Str Then e.Sql &= " COLLATE CI"
                        End If
                        Return e.Sql & If(o.SortOrder = SortOrder.Descending, " DESC", "")
                    End Function)))
                osc.OutputAliases = Nothing
            End If
            If q.OffsetClause IsNot Nothing Then
                sb.Append(" LIMIT ").Append(Expr(q.OffsetClause.FetchExpression, sc).Sql).Append(" OFFSET ").Append(Expr(q.OffsetClause.OffsetExpression, sc).Sql)
            End If
            Return sb.ToString
        End Function

        ''' <summary>The type two branches of a UNION/CASE/COALESCE give: the higher precedence.</summary>
        Public Shared Function Wider(a As SqlType, b As SqlType) As SqlType
            If a Is Nothing Then Return b
            If b Is Nothing Then Return a
            If a.Family = TypeFamily.Str AndAlso b.Family = TypeFamily.Str Then
                Return New SqlType(If(a.IsUnicode OrElse b.IsUnicode, "nvarchar", "varchar"), If(a.Length < 0 OrElse b.Length < 0, -1, Math.Max(a.Length, b.Length)))
            End If
            If a.Family = TypeFamily.Exact AndAlso b.Family = TypeFamily.Exact Then
                Dim s = Math.Max(a.Scale, b.Scale)
                Return SqlType.Dec(Math.Max(a.Precision - a.Scale, b.Precision - b.Scale) + s, s)
            End If
            Return If(b.Precedence > a.Precedence, b, a)
        End Function

        ' ---------------------------------------------------------------- INSERT / UPDATE / DELETE
        Public Function Insert(ins As InsertSpecification) As Translated
            Dim target = TryCast(ins.Target, NamedTableReference)
            If target Is Nothing Then
                If MoreInsertTarget IsNot Nothing Then Return MoreInsertTarget(Me, ins)
                ' Without the MoreInsertTarget hook, an INSERT whose target is not a named table
                ' (for example a table variable) raises an unsupported error here, while SQL
                ' Server accepts such targets.
                Throw SqlServerException.Unsupported("this INSERT target")
            End If
            Dim t = ResolveTable(target.SchemaObject)
            Dim cols As List(Of ColumnDef)
            If ins.Columns.Count > 0 Then
                cols = ins.Columns.Select(Function(c)
                                              Dim nm = c.MultiPartIdentifier.Identifiers.Last.Value
                                              Dim cd = t.Find(nm)
                                              If cd Is Nothing Then Throw SqlServerException.InvalidColumn(nm)
                                              Return cd
                                          End Function).ToList
            Else
                cols = t.Columns.Where(Function(c) Not c.Identity AndAlso Not c.Computed).ToList
            End If
            Dim id = t.IdentityColumn
            If id IsNot Nothing AndAlso cols.Contains(id) AndAlso Not String.Equals(S.IdentityInsert, t.Name, StringComparison.OrdinalIgnoreCase) Then
                Throw New SqlServerException(544, $"Cannot insert explicit value for identity column in table '{t.Name}' when IDENTITY_INSERT is set to OFF.", 16, 1)
            End If
            Dim defaults = t.Columns.Where(Function(c) Not cols.Contains(c) AndAlso c.DefaultSql IsNot Nothing).ToList
            Dim dsql = defaults.Select(Function(c) Coerce(Expr(ParseExpr(c.DefaultSql), New Scope(Nothing)), c.Type, True).Sql).ToList
            Dim colList = String.Join(", ", cols.Concat(defaults).Select(Function(c) Catalog.Q(c.Name)))
            Dim r As New Translated With {.Target = t}
            Select Case True
                Case TypeOf ins.InsertSource Is ValuesInsertSource
                    Dim v = CType(ins.InsertSource, ValuesInsertSource)
                    If v.IsDefaultValues Then
                        r.Sql = If(defaults.Count = 0, $"INSERT INTO {t.SqlName} DEFAULT VALUES", $"INSERT INTO {t.SqlName} ({colList}) VALUES ({String.Join(", ", dsql)})")
                        Return r
                    End If
                    Dim rows = v.RowValues.Select(Function(row)
                                                      If row.ColumnValues.Count <> cols.Count Then Throw CountMismatch(row.ColumnValues.Count > cols.Count)
                                                      Dim vals = row.ColumnValues.Select(Function(e, i) Coerce(Expr(e, New Scope(Nothing)), cols(i).Type, True).Sql).Concat(dsql)
                                                      Return "(" & String.Join(", ", vals) & ")"
                                                  End Function)
                    r.Sql = $"INSERT INTO {t.SqlName} ({colList}) VALUES {String.Join(", ", rows)}"
                Case TypeOf ins.InsertSource Is SelectInsertSource
                    Dim q = Query(CType(ins.InsertSource, SelectInsertSource).Select, Nothing, False, Enumerable.Range(0, 4096).Select(Function(i) "__c" & i).ToList)
                    If q.Columns.Count <> cols.Count Then Throw CountMismatch(q.Columns.Count > cols.Count)
                    Dim vals = q.Columns.Select(Function(c, i) Coerce(New TExpr(Catalog.Q(c.SqlAlias), c.Type), cols(i).Type, True).Sql).Concat(dsql)
                    r.Sql = $"INSERT INTO {t.SqlName} ({colList}) SELECT {String.Join(", ", vals)} FROM ({q.Sql})"
                Case Else
                    If MoreInsertSource IsNot Nothing Then Return MoreInsertSource(Me, ins, t, cols)
                    ' Without the MoreInsertSource hook, INSERT ... EXEC raises an unsupported
                    ' error in this stub. SQL Server runs the procedure and inserts its result
                    ' set.
                    Throw SqlServerException.Unsupported("INSERT ... EXEC")
            End Select
            Return r
        End Function
        ''' <summary>INSERT into a table variable, INSERT ... EXEC: added with the procedures.</summary>
        Public Shared MoreInsertTarget As Func(Of Translator, InsertSpecification, Translated)
        Public Shared MoreInsertSource As Func(Of Translator, InsertSpecification, TableDef, List(Of ColumnDef), Translated)

        Private Shared Function CountMismatch(moreValues As Boolean) As SqlServerException
            If moreValues Then Return New SqlServerException(110, "There are fewer columns in the INSERT statement than values specified in the VALUES clause. The number of values in the VALUES clause must match the number of columns specified in the INSERT statement.", 15, 1, True)
            Return New SqlServerException(109, "There are more columns in the INSERT statement than values specified in the VALUES clause. The number of values in the VALUES clause must match the number of columns specified in the INSERT statement.", 15, 1, True)
        End Function

        Public Shared Function ParseExpr(text As String) As ScalarExpression
            Dim errs As IList(Of ParseError) = Nothing
            Dim e = New TSql160Parser(True).ParseExpression(New StringReader(text), errs)
            If errs.Count > 0 Then Throw New SqlServerException(102, $"Incorrect syntax near '{text}'.", 15, 1, True)
            Return e
        End Function

        ''' <summary>UPDATE and DELETE: the target table, its alias in the statement and the FROM clause around it.</summary>
        Private Function DmlTarget(target As TableReference, from As FromClause, sc As Scope, ByRef fromText As String) As TableDef
            Dim nt = TryCast(target, NamedTableReference)
            ' Only a named table is accepted as the target here. SQL Server also lets UPDATE and
            ' DELETE target a table variable, which this stub rejects as unsupported.
            If nt Is Nothing Then Throw SqlServerException.Unsupported("this UPDATE/DELETE target")
            Dim name = nt.SchemaObject.BaseIdentifier.Value
            fromText = FromSql(from, sc)
            If from IsNot Nothing AndAlso nt.SchemaObject.SchemaIdentifier Is Nothing Then
                Dim src = sc.Sources.Find(Function(x) String.Equals(x.Alias, name, StringComparison.OrdinalIgnoreCase))
                If src Is Nothing Then src = sc.Sources.Find(Function(x) x.Table IsNot Nothing AndAlso String.Equals(x.Table.Name, name, StringComparison.OrdinalIgnoreCase))
                If src IsNot Nothing AndAlso src.Table IsNot Nothing Then aliasNo = sc.Sources.IndexOf(src) : Return src.Table
            End If
            Dim t = ResolveTable(nt.SchemaObject)
            Dim own As New Source With {.Alias = If(nt.Alias?.Value, t.Name), .Table = t}
            own.Columns.AddRange(t.Columns)
            sc.Sources.Insert(0, own)
            aliasNo = -1
            Return t
        End Function

        Public Function Update(u As UpdateSpecification) As Translated
            Dim sc As New Scope(Nothing), fromText As String = Nothing
            Dim t = DmlTarget(u.Target, u.FromClause, sc, fromText)
            Dim sets = u.SetClauses.Select(Function(x)
                                               Dim a = TryCast(x, AssignmentSetClause)
                                               ' A SET clause that assigns a variable (SET @v =
                                               ' ...) is rejected in this stub. SQL Server allows
                                               ' variable assignments in an UPDATE's SET list.
                                               If a Is Nothing OrElse a.Column Is Nothing Then Throw SqlServerException.Unsupported("this SET clause")
                                               Dim nm = a.Column.MultiPartIdentifier.Identifiers.Last.Value
                                               Dim c = t.Find(nm)
                                               If c Is Nothing Then Throw SqlServerException.InvalidColumn(nm)
                                               If c.Identity Then Throw New SqlServerException(8102, $"Cannot update identity column '{c.Name}'.", 16, 1)
                                               Dim e = Expr(a.NewValue, sc)
                                               If a.AssignmentKind <> AssignmentKind.Equals Then e = Arith(Expr(a.Column, sc), e, CompoundOp(a.AssignmentKind))
                                               Return Catalog.Q(c.Name) & " = " & Coerce(e, c.Type, True).Sql
                                           End Function).ToList
            Dim where = If(u.WhereClause Is Nothing, Nothing, Bool(u.WhereClause.SearchCondition, sc))
            Dim r As New Translated With {.Target = t}
            If aliasNo < 0 AndAlso u.FromClause Is Nothing Then
                r.Sql = $"UPDATE {t.SqlName} AS {Catalog.Q(sc.Sources(0).Alias)} SET {String.Join(", ", sets)}{If(where Is Nothing, "", " WHERE " & where)}{Limit(u.TopRowFilter, sc)}"
            Else
                Dim al = If(aliasNo < 0, sc.Sources(0).Alias, sc.Sources(aliasNo).Alias)
                Dim src = If(aliasNo < 0, t.SqlName & " AS " & Catalog.Q(al) & If(fromText = "", "", ", " & fromText.Substring(6)), fromText.Substring(6))
                r.Sql = $"UPDATE {t.SqlName} AS ""__upd"" SET {String.Join(", ", sets)} FROM {src} WHERE ""__upd"".rowid = {Catalog.Q(al)}.rowid{If(where Is Nothing, "", " AND (" & where & ")")}"
            End If
            Return r
        End Function

        Public Function Delete(d As DeleteSpecification) As Translated
            Dim sc As New Scope(Nothing), fromText As String = Nothing
            Dim t = DmlTarget(d.Target, d.FromClause, sc, fromText)
            Dim where = If(d.WhereClause Is Nothing, Nothing, Bool(d.WhereClause.SearchCondition, sc))
            Dim r As New Translated With {.Target = t}
            If aliasNo < 0 AndAlso d.FromClause Is Nothing Then
                r.Sql = $"DELETE FROM {t.SqlName} AS {Catalog.Q(sc.Sources(0).Alias)}{If(where Is Nothing, "", " WHERE " & where)}{Limit(d.TopRowFilter, sc)}"
            Else
                Dim al = If(aliasNo < 0, sc.Sources(0).Alias, sc.Sources(aliasNo).Alias)
                Dim src = If(aliasNo < 0, t.SqlName & " AS " & Catalog.Q(al) & If(fromText = "", "", ", " & fromText.Substring(6)), fromText.Substring(6))
                r.Sql = $"DELETE FROM {t.SqlName} WHERE rowid IN (SELECT {Catalog.Q(al)}.rowid FROM {src}{If(where Is Nothing, "", " WHERE " & where)})"
            End If
            Return r
        End Function

        Private Function Limit(top As TopRowFilter, sc As Scope) As String
            If top Is Nothing Then Return ""
            ' Any TOP on UPDATE or DELETE raises an unsupported error in this stub, while SQL
            ' Server accepts TOP (n) on both statements.
            Throw SqlServerException.Unsupported("UPDATE/DELETE TOP")
        End Function

        Private Shared Function CompoundOp(k As AssignmentKind) As BinaryExpressionType
            Select Case k
                Case AssignmentKind.AddEquals : Return BinaryExpressionType.Add
                Case AssignmentKind.SubtractEquals : Return BinaryExpressionType.Subtract
                Case AssignmentKind.MultiplyEquals : Return BinaryExpressionType.Multiply
                Case AssignmentKind.DivideEquals : Return BinaryExpressionType.Divide
                Case AssignmentKind.ModEquals : Return BinaryExpressionType.Modulo
                Case AssignmentKind.BitwiseAndEquals : Return BinaryExpressionType.BitwiseAnd
                Case AssignmentKind.BitwiseOrEquals : Return BinaryExpressionType.BitwiseOr
                Case Else : Return BinaryExpressionType.BitwiseXor
            End Select
        End Function
    End Class
End Namespace
