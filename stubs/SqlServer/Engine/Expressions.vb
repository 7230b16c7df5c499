' Part of the SQL Server stand-in: the one place where T-SQL expressions and predicates become SQLite SQL, with the
' T-SQL type of each expression (type precedence, decimal precision/scale, implicit conversions, case-insensitive text).
Namespace Engine
    Partial Public Class Translator
        Private Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

        ''' <summary>A constant: its SQLite literal as kept for type t.</summary>
        Public Shared Function Constant(v As Object, t As SqlType) As TExpr
            Dim sv = If(t Is Nothing, v, t.ToStorage(v))
            Dim sql As String
            Select Case True
                Case sv Is Nothing OrElse TypeOf sv Is DBNull : sql = "NULL"
                Case TypeOf sv Is String : sql = Catalog.Lit(CStr(sv))
                Case TypeOf sv Is Double
                    sql = CDbl(sv).ToString("R", Inv)
                    If Not sql.Contains("."c) AndAlso Not sql.Contains("E"c) Then sql &= ".0"
                Case TypeOf sv Is Byte() : sql = "X'" & System.Convert.ToHexString(CType(sv, Byte())) & "'"
                Case TypeOf sv Is Boolean : sql = If(CBool(sv), "1", "0")
                Case TypeOf sv Is Date : sql = Catalog.Lit(Conversions.DateToStorage(CDate(sv)))
                Case Else : sql = System.Convert.ToString(sv, Inv)
            End Select
            Return New TExpr(sql, t) With {.IsConst = True, .Value = If(v, DBNull.Value)}
        End Function

        Public Function Expr(e As ScalarExpression, sc As Scope) As TExpr
            Select Case True
                Case TypeOf e Is ColumnReferenceExpression : Return Column(CType(e, ColumnReferenceExpression), sc)
                Case TypeOf e Is IntegerLiteral
                    Dim v = Decimal.Parse(CType(e, IntegerLiteral).Value, Inv)
                    If v <= Integer.MaxValue Then Return Constant(CInt(v), SqlType.Int)
                    Return Constant(v, SqlType.Dec(v.ToString(Inv).Length, 0))
                Case TypeOf e Is NumericLiteral
                    Dim txt = CType(e, NumericLiteral).Value, v = Decimal.Parse(txt, Inv)
                    Dim sc2 = If(txt.Contains("."c), txt.Length - txt.IndexOf("."c) - 1, 0)
                    Return Constant(v, SqlType.Dec(Math.Max(txt.Replace(".", "").TrimStart("0"c).Length, sc2), sc2))
                Case TypeOf e Is RealLiteral : Return Constant(Double.Parse(CType(e, RealLiteral).Value, Inv), SqlType.Float)
                Case TypeOf e Is MoneyLiteral : Return Constant(Decimal.Parse(CType(e, MoneyLiteral).Value.TrimStart("$"c), Inv), New SqlType("money"))
                Case TypeOf e Is StringLiteral
                    Dim l = CType(e, StringLiteral)
                    Return Constant(l.Value, New SqlType(If(l.IsNational, "nvarchar", "varchar"), Math.Max(1, l.Value.Length)))
                Case TypeOf e Is NullLiteral : Return Constant(DBNull.Value, Nothing)
                Case TypeOf e Is BinaryLiteral
                    Dim h = CType(e, BinaryLiteral).Value.Substring(2)
                    Return Constant(System.Convert.FromHexString(If(h.Length Mod 2 = 1, "0" & h, h)), New SqlType("varbinary", Math.Max(1, h.Length \ 2)))
                Case TypeOf e Is VariableReference : Return Var(CType(e, VariableReference).Name)
                Case TypeOf e Is GlobalVariableExpression : Return GlobalVar(CType(e, GlobalVariableExpression).Name)
                Case TypeOf e Is ParenthesisExpression
                    Dim x = Expr(CType(e, ParenthesisExpression).Expression, sc)
                    Return If(x.IsConst, x, New TExpr("(" & x.Sql & ")", x.Type))
                Case TypeOf e Is UnaryExpression
                    Dim u = CType(e, UnaryExpression), x = Expr(u.Expression, sc)
                    Select Case u.UnaryExpressionType
                        Case UnaryExpressionType.Negative
                            If x.IsConst AndAlso x.Type IsNot Nothing AndAlso x.Type.IsNumeric Then Return Constant(-CDec(x.Value), x.Type)
                            Return New TExpr("(-" & x.Sql & ")", x.Type)
                        Case UnaryExpressionType.BitwiseNot : Return New TExpr("(~" & x.Sql & ")", x.Type)
                        Case Else : Return x
                    End Select
                Case TypeOf e Is BinaryExpression
                    Dim b = CType(e, BinaryExpression)
                    Return Arith(Expr(b.FirstExpression, sc), Expr(b.SecondExpression, sc), b.BinaryExpressionType)
                Case TypeOf e Is CastCall
                    Dim c = CType(e, CastCall)
                    Return Coerce(Expr(c.Parameter, sc), SqlType.FromRef(c.DataType, True), False)
                Case TypeOf e Is ConvertCall
                    Dim c = CType(e, ConvertCall)
                    Dim style = If(c.Style Is Nothing, -1, CInt(Expr(c.Style, sc).Value))
                    Return Coerce(Expr(c.Parameter, sc), SqlType.FromRef(c.DataType, True), False, style)
                Case TypeOf e Is SearchedCaseExpression
                    Dim c = CType(e, SearchedCaseExpression)
                    Dim parts = c.WhenClauses.Select(Function(w) (Bool(w.WhenExpression, sc), Expr(w.ThenExpression, sc))).ToList
                    Return CaseSql(Nothing, parts.Select(Function(p) p.Item1).ToList, parts.Select(Function(p) p.Item2).ToList, If(c.ElseExpression Is Nothing, Nothing, Expr(c.ElseExpression, sc)))
                Case TypeOf e Is SimpleCaseExpression
                    Dim c = CType(e, SimpleCaseExpression)
                    Dim input = Expr(c.InputExpression, sc)
                    Dim conds = c.WhenClauses.Select(Function(w) Compare(input, Expr(w.WhenExpression, sc), "=")).ToList
                    Return CaseSql(Nothing, conds, c.WhenClauses.Select(Function(w) Expr(w.ThenExpression, sc)).ToList, If(c.ElseExpression Is Nothing, Nothing, Expr(c.ElseExpression, sc)))
                Case TypeOf e Is IIfCall
                    Dim c = CType(e, IIfCall)
                    Return CaseSql(Nothing, {Bool(c.Predicate, sc)}.ToList, {Expr(c.ThenExpression, sc)}.ToList, Expr(c.ElseExpression, sc))
                Case TypeOf e Is CoalesceExpression
                    Dim xs = CType(e, CoalesceExpression).Expressions.Select(Function(x) Expr(x, sc)).ToList
                    Dim t = xs.Aggregate(CType(Nothing, SqlType), Function(a, x) Wider(a, x.Type))
                    Return New TExpr("coalesce(" & String.Join(", ", xs.Select(Function(x) Coerce(x, t, False).Sql)) & ")", t)
                Case TypeOf e Is NullIfExpression
                    Dim n = CType(e, NullIfExpression)
                    Dim a = Expr(n.FirstExpression, sc), b = Expr(n.SecondExpression, sc)
                    Return New TExpr($"CASE WHEN {Compare(a, b, "=")} THEN NULL ELSE {a.Sql} END", a.Type)
                Case TypeOf e Is ScalarSubquery
                    Dim q = Query(CType(e, ScalarSubquery).QueryExpression, sc, False)
                    Return New TExpr("(" & q.Sql & ")", If(q.Columns.Count > 0, q.Columns(0).Type, Nothing))
                Case TypeOf e Is FunctionCall : Return CallFunction(CType(e, FunctionCall), sc)
                Case TypeOf e Is LeftFunctionCall : Return CallBuiltin("LEFT", CType(e, LeftFunctionCall).Parameters, sc)
                Case TypeOf e Is RightFunctionCall : Return CallBuiltin("RIGHT", CType(e, RightFunctionCall).Parameters, sc)
                Case TypeOf e Is ParameterlessCall
                    Select Case CType(e, ParameterlessCall).ParameterlessCallType
                        Case ParameterlessCallType.CurrentTimestamp : Return New TExpr("tsql_now()", SqlType.DateTime)
                        ' SYSTEM_USER and SESSION_USER always give the fixed name "sa" here. SQL
                        ' Server returns the login of the current session.
                        Case ParameterlessCallType.SystemUser, ParameterlessCallType.SessionUser : Return Constant("sa", SqlType.NVarChar(128))
                        ' Every other parameterless call, CURRENT_USER and USER among them, gives
                        ' the fixed name "dbo" here. SQL Server returns the database user of the
                        ' current session.
                        Case Else : Return Constant("dbo", SqlType.NVarChar(128))
                    End Select
                Case Else
                    For Each h In MoreExpr
                        Dim x = h(Me, e, sc)
                        If x IsNot Nothing Then Return x
                    Next
                    Throw SqlServerException.Unsupported(e.GetType.Name)
            End Select
        End Function
        ''' <summary>Expressions added with the later parts.</summary>
        Public Shared ReadOnly MoreExpr As New List(Of Func(Of Translator, ScalarExpression, Scope, TExpr))

        Private Function CaseSql(input As TExpr, conds As List(Of String), thens As List(Of TExpr), els As TExpr) As TExpr
            Dim t = thens.Aggregate(If(els Is Nothing, Nothing, els.Type), Function(a, x) Wider(a, x.Type))
            Dim sb As New StringBuilder("CASE")
            For i = 0 To conds.Count - 1
                sb.Append(" WHEN ").Append(conds(i)).Append(" THEN ").Append(Coerce(thens(i), t, False).Sql)
            Next
            If els IsNot Nothing Then sb.Append(" ELSE ").Append(Coerce(els, t, False).Sql)
            Return New TExpr(sb.Append(" END").ToString, t)
        End Function

        ' ---------------------------------------------------------------- names
        Public Function Column(c As ColumnReferenceExpression, sc As Scope) As TExpr
            If c.ColumnType = ColumnType.Wildcard Then Return New TExpr("*", Nothing)
            If c.MultiPartIdentifier Is Nothing Then Throw SqlServerException.Unsupported(c.ColumnType.ToString)
            Dim ids = c.MultiPartIdentifier.Identifiers
            Dim name = ids.Last.Value
            Dim qual = If(ids.Count > 1, ids(ids.Count - 2).Value, Nothing)
            Dim s = sc
            While s IsNot Nothing
                Dim ot As SqlType = Nothing
                If qual Is Nothing AndAlso s.OutputAliases IsNot Nothing AndAlso s.OutputAliases.TryGetValue(name, ot) Then Return New TExpr(Catalog.Q(name), ot)
                Dim found As Source = Nothing, col As ColumnDef = Nothing
                For Each src In s.Sources
                    If qual IsNot Nothing AndAlso Not String.Equals(qual, src.Alias, StringComparison.OrdinalIgnoreCase) Then Continue For
                    Dim cd = src.Columns.Find(Function(x) String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase))
                    If cd Is Nothing Then Continue For
                    If found IsNot Nothing Then Throw New SqlServerException(209, $"Ambiguous column name '{name}'.", 16, 1, True)
                    found = src : col = cd
                Next
                If found Is Nothing AndAlso qual IsNot Nothing Then
                    For Each src In s.Sources
                        If src.Table Is Nothing OrElse Not String.Equals(qual, src.Table.Name, StringComparison.OrdinalIgnoreCase) Then Continue For
                        col = src.Columns.Find(Function(x) String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase))
                        If col IsNot Nothing Then found = src : Exit For
                    Next
                End If
                If found IsNot Nothing Then Return New TExpr(Catalog.Q(found.Alias) & "." & Catalog.Q(col.Name), col.Type)
                s = s.Parent
            End While
            If qual IsNot Nothing AndAlso Not HasSource(sc, qual) Then Throw New SqlServerException(4104, $"The multi-part identifier ""{String.Join(".", ids.Select(Function(i) i.Value))}"" could not be bound.", 16, 1, True)
            Throw SqlServerException.InvalidColumn(name)
        End Function

        Private Shared Function HasSource(sc As Scope, qual As String) As Boolean
            While sc IsNot Nothing
                If sc.Sources.Any(Function(x) String.Equals(x.Alias, qual, StringComparison.OrdinalIgnoreCase) OrElse (x.Table IsNot Nothing AndAlso String.Equals(x.Table.Name, qual, StringComparison.OrdinalIgnoreCase))) Then Return True
                sc = sc.Parent
            End While
            Return False
        End Function

        Public Function Var(name As String) As TExpr
            Dim v = Vars?.Find(name)
            If v Is Nothing Then Throw New SqlServerException(137, $"Must declare the scalar variable ""{name}"".", 15, 2, True)
            Dim p = UsedVars.FirstOrDefault(Function(kv) kv.Value Is v).Key
            If p Is Nothing Then p = "@v" & UsedVars.Count : UsedVars(p) = v
            Return New TExpr(p, v.Type)
        End Function

        Public Function GlobalVar(name As String) As TExpr
            Select Case name.ToUpperInvariant
                Case "@@IDENTITY" : Return Constant(S.LastIdentity, SqlType.Dec(38, 0))
                Case "@@ROWCOUNT" : Return Constant(CInt(S.RowCount), SqlType.Int)
                Case "@@TRANCOUNT" : Return Constant(S.TranCount, SqlType.Int)
                Case "@@ERROR" : Return Constant(S.LastError, SqlType.Int)
                Case "@@SPID" : Return Constant(S.Spid, New SqlType("smallint"))
                ' @@SERVERNAME reports this machine's name and @@SERVICENAME the fixed
                ' "MSSQLSERVER". SQL Server reports its own configured server and service names,
                ' which need not match these.
                Case "@@SERVERNAME", "@@SERVICENAME" : Return Constant(If(name.ToUpperInvariant = "@@SERVERNAME", Environment.MachineName, "MSSQLSERVER"), SqlType.NVarChar(128))
                ' A fixed text here, not the build string of a running server.
                Case "@@VERSION" : Return Constant("Microsoft SQL Server 2019 (RTM) - 15.0.2000.5 (X64) (SQL Server stand-in on SQLite)", SqlType.NVarChar(300))
                ' Always us_english here. In SQL Server, @@LANGUAGE follows SET LANGUAGE and the
                ' login's default language.
                Case "@@LANGUAGE" : Return Constant("us_english", SqlType.NVarChar(128))
            End Select
            For Each h In MoreGlobal
                Dim x = h(Me, name)
                If x IsNot Nothing Then Return x
            Next
            Throw SqlServerException.Unsupported(name)
        End Function
        Public Shared ReadOnly MoreGlobal As New List(Of Func(Of Translator, String, TExpr))

        ' ---------------------------------------------------------------- conversions and arithmetic
        ''' <summary>e as type t: folded now for a constant, else converted by tsql_cvt when the storage differs.</summary>
        Public Function Coerce(e As TExpr, t As SqlType, assign As Boolean, Optional style As Integer = -1) As TExpr
            If t Is Nothing Then Return e
            If e.IsConst Then
                Dim v = e.Value
                If style >= 0 AndAlso TypeOf v Is Date AndAlso t.Family = TypeFamily.Str Then v = Conversions.FormatDate(CDate(v), style)
                If style >= 0 AndAlso TypeOf v Is String AndAlso t.Family = TypeFamily.DateTime AndAlso Builtins.StyledDate IsNot Nothing Then v = Builtins.StyledDate(CStr(v), style)
                Return Constant(Conversions.Convert(v, t, assign), t)
            End If
            If style < 0 AndAlso Not NeedsCvt(e.Type, t, assign) Then Return New TExpr(e.Sql, t)
            Return New TExpr($"tsql_cvt({e.Sql}, {Catalog.Lit(If(e.Type?.ToString, ""))}, {Catalog.Lit(t.ToString)}, {style}, {If(assign, 1, 0)})", t)
        End Function

        Private Shared Function NeedsCvt(f As SqlType, t As SqlType, assign As Boolean) As Boolean
            If f Is Nothing Then Return True
            If f.Family <> t.Family Then
                Return Not ((f.Family = TypeFamily.Int OrElse f.Family = TypeFamily.Bit) AndAlso (t.Family = TypeFamily.Int OrElse t.Family = TypeFamily.Exact OrElse t.Family = TypeFamily.Float))
            End If
            Select Case t.Family
                Case TypeFamily.Exact : Return f.Scale > t.Scale
                Case TypeFamily.Str, TypeFamily.Binary : Return t.Length > 0 AndAlso (f.Length < 0 OrElse f.Length > t.Length) OrElse t.Name = "char" OrElse t.Name = "nchar"
                Case TypeFamily.DateTime : Return f.Name <> t.Name AndAlso (t.Name = "date" OrElse t.Name = "time" OrElse t.Name = "smalldatetime")
                Case TypeFamily.Int : Return t.Name <> "bigint" AndAlso f.Name = "bigint"
                Case Else : Return False
            End Select
        End Function

        Private Shared Function IntPrecision(t As SqlType) As SqlType
            Select Case t.Name
                Case "bigint" : Return SqlType.Dec(19, 0)
                Case "int" : Return SqlType.Dec(10, 0)
                Case "smallint" : Return SqlType.Dec(5, 0)
                Case "tinyint" : Return SqlType.Dec(3, 0)
                Case "bit" : Return SqlType.Dec(1, 0)
                Case Else : Return t
            End Select
        End Function

        ''' <summary>Decimal result precision and scale as SQL Server derives them (capped at 38).</summary>
        Private Shared Function DecimalResult(a As SqlType, b As SqlType, op As BinaryExpressionType) As SqlType
            a = IntPrecision(a) : b = IntPrecision(b)
            Dim p, s As Integer
            Select Case op
                Case BinaryExpressionType.Multiply : p = a.Precision + b.Precision + 1 : s = a.Scale + b.Scale
                Case BinaryExpressionType.Divide : s = Math.Max(6, a.Scale + b.Precision + 1) : p = a.Precision - a.Scale + b.Scale + s
                Case BinaryExpressionType.Modulo : s = Math.Max(a.Scale, b.Scale) : p = Math.Min(a.Precision - a.Scale, b.Precision - b.Scale) + s
                Case Else : s = Math.Max(a.Scale, b.Scale) : p = Math.Max(a.Precision - a.Scale, b.Precision - b.Scale) + s + 1
            End Select
            If p > 38 Then
                Dim intDigits = p - s
                s = Math.Max(If(op = BinaryExpressionType.Multiply OrElse op = BinaryExpressionType.Divide, Math.Min(s, 6), s), 38 - intDigits)
                s = Math.Min(s, If(intDigits < 32, 38 - intDigits, 6))
                p = 38
            End If
            Return SqlType.Dec(p, s)
        End Function

        Public Function Arith(a As TExpr, b As TExpr, op As BinaryExpressionType) As TExpr
            Dim ta = a.Type, tb = b.Type
            Dim isStr = Function(t As SqlType) t IsNot Nothing AndAlso t.Family = TypeFamily.Str
            If op = BinaryExpressionType.Add AndAlso (isStr(ta) AndAlso (isStr(tb) OrElse tb Is Nothing) OrElse isStr(tb) AndAlso ta Is Nothing) Then
                Dim len = If(ta Is Nothing OrElse tb Is Nothing OrElse ta.Length < 0 OrElse tb.Length < 0, -1, Math.Min(8000, ta.Length + tb.Length))
                Dim t As New SqlType(If(ta?.IsUnicode OrElse tb?.IsUnicode, "nvarchar", "varchar"), len)
                If a.IsConst AndAlso b.IsConst Then Return Constant(If(a.Value Is DBNull.Value OrElse b.Value Is DBNull.Value, DBNull.Value, Conversions.ToText(a.Value) & Conversions.ToText(b.Value)), t)
                Return New TExpr("(" & a.Sql & " || " & b.Sql & ")", t)
            End If
            If (ta IsNot Nothing AndAlso ta.Family = TypeFamily.DateTime) OrElse (tb IsNot Nothing AndAlso tb.Family = TypeFamily.DateTime) Then
                If MoreArith IsNot Nothing Then Return MoreArith(Me, a, b, op)
                ' Any arithmetic with a datetime operand fails here unless MoreArith has been set.
                ' SQL Server itself adds and subtracts numbers of days on datetime values.
                Throw SqlServerException.Unsupported("date arithmetic")
            End If
            ' numbers: a string operand is converted to the other operand's type
            If isStr(ta) Then a = Coerce(a, tb, False) : ta = tb
            If isStr(tb) Then b = Coerce(b, ta, False) : tb = ta
            Dim rt As SqlType
            If ta Is Nothing OrElse tb Is Nothing Then
                rt = If(ta, tb)
            ElseIf ta.Family = TypeFamily.Float OrElse tb.Family = TypeFamily.Float Then
                rt = SqlType.Float
            ElseIf ta.Family = TypeFamily.Exact OrElse tb.Family = TypeFamily.Exact Then
                rt = If(ta.Name.EndsWith("money") AndAlso tb.Name.EndsWith("money"), ta, DecimalResult(ta, tb, op))
            Else
                rt = If(ta.Precedence >= tb.Precedence, ta, tb)
                If rt.Name = "bit" OrElse rt.Name = "tinyint" OrElse rt.Name = "smallint" Then rt = SqlType.Int
            End If
            Dim isInt = rt IsNot Nothing AndAlso rt.Family = TypeFamily.Int
            Select Case op
                Case BinaryExpressionType.Divide : Return New TExpr($"tsql_div({a.Sql}, {b.Sql}, {If(isInt, 1, 0)})", rt)
                Case BinaryExpressionType.Add : Return New TExpr($"({a.Sql} + {b.Sql})", rt)
                Case BinaryExpressionType.Subtract : Return New TExpr($"({a.Sql} - {b.Sql})", rt)
                Case BinaryExpressionType.Multiply : Return New TExpr($"({a.Sql} * {b.Sql})", rt)
                Case BinaryExpressionType.Modulo : Return New TExpr($"({a.Sql} % {b.Sql})", rt)
                Case BinaryExpressionType.BitwiseAnd : Return New TExpr($"({a.Sql} & {b.Sql})", rt)
                Case BinaryExpressionType.BitwiseOr : Return New TExpr($"({a.Sql} | {b.Sql})", rt)
                Case Else : Return New TExpr($"(({a.Sql} | {b.Sql}) - ({a.Sql} & {b.Sql}))", rt)
            End Select
        End Function
        ''' <summary>datetime arithmetic, added with the date functions.</summary>
        Public Shared MoreArith As Func(Of Translator, TExpr, TExpr, BinaryExpressionType, TExpr)

        ' ---------------------------------------------------------------- predicates
        ''' <summary>Both sides of a comparison brought to one type as SQL Server does (a string meets a date or number).</summary>
        Public Sub Unify(ByRef a As TExpr, ByRef b As TExpr)
            Dim ta = a.Type, tb = b.Type
            If ta Is Nothing OrElse tb Is Nothing OrElse ta.Family = tb.Family Then Return
            If ta.Family = TypeFamily.Str AndAlso tb.Family <> TypeFamily.Binary Then
                a = Coerce(a, tb, False)
            ElseIf tb.Family = TypeFamily.Str AndAlso ta.Family <> TypeFamily.Binary Then
                b = Coerce(b, ta, False)
            End If
        End Sub

        Public Function Compare(a As TExpr, b As TExpr, op As String) As String
            Unify(a, b)
            Dim ci = (a.Type IsNot Nothing AndAlso a.Type.Family = TypeFamily.Str) OrElse (b.Type IsNot Nothing AndAlso b.Type.Family = TypeFamily.Str)
            ' Every comparison that touches a string is made case-insensitive here. SQL Server
            ' follows the collation of the column or database, which may be case-sensitive.
            Return a.Sql & " " & op & " " & b.Sql & If(ci, " COLLATE CI", "")
        End Function

        Public Function Bool(e As BooleanExpression, sc As Scope) As String
            Select Case True
                Case TypeOf e Is BooleanComparisonExpression
                    Dim c = CType(e, BooleanComparisonExpression)
                    Dim op As String
                    Select Case c.ComparisonType
                        Case BooleanComparisonType.Equals : op = "="
                        Case BooleanComparisonType.NotEqualToBrackets, BooleanComparisonType.NotEqualToExclamation : op = "<>"
                        Case BooleanComparisonType.GreaterThan : op = ">"
                        Case BooleanComparisonType.LessThan : op = "<"
                        Case BooleanComparisonType.GreaterThanOrEqualTo, BooleanComparisonType.NotLessThan : op = ">="
                        Case BooleanComparisonType.LessThanOrEqualTo, BooleanComparisonType.NotGreaterThan : op = "<="
                        Case Else : Throw SqlServerException.Unsupported("this comparison")
                    End Select
                    Return Compare(Expr(c.FirstExpression, sc), Expr(c.SecondExpression, sc), op)
                Case TypeOf e Is BooleanBinaryExpression
                    Dim b = CType(e, BooleanBinaryExpression)
                    Return "(" & Bool(b.FirstExpression, sc) & If(b.BinaryExpressionType = BooleanBinaryExpressionType.And, " AND ", " OR ") & Bool(b.SecondExpression, sc) & ")"
                Case TypeOf e Is BooleanNotExpression : Return "NOT (" & Bool(CType(e, BooleanNotExpression).Expression, sc) & ")"
                Case TypeOf e Is BooleanParenthesisExpression : Return "(" & Bool(CType(e, BooleanParenthesisExpression).Expression, sc) & ")"
                Case TypeOf e Is BooleanIsNullExpression
                    Dim n = CType(e, BooleanIsNullExpression)
                    Return Expr(n.Expression, sc).Sql & If(n.IsNot, " IS NOT NULL", " IS NULL")
                Case TypeOf e Is InPredicate
                    Dim p = CType(e, InPredicate)
                    Dim x = Expr(p.Expression, sc)
                    Dim ci = x.Type IsNot Nothing AndAlso x.Type.Family = TypeFamily.Str
                    Dim list As String
                    If p.Subquery IsNot Nothing Then
                        list = Query(p.Subquery.QueryExpression, sc, False).Sql
                    Else
                        list = String.Join(", ", p.Values.Select(Function(v)
                                                                     Dim a = x, b = Expr(v, sc)
                                                                     Unify(a, b)
                                                                     ' A string tested against numbers is converted to a number, as SQL Server does.
                                                                     If a IsNot x Then x = a : ci = False
                                                                     If b.Type IsNot Nothing AndAlso b.Type.Family = TypeFamily.Str Then ci = True
                                                                     Return b.Sql
                                                                 End Function))
                    End If
                    ' The IN list is compared case-insensitively whenever a string is involved,
                    ' regardless of any collation that SQL Server would apply.
                    Return "(" & x.Sql & If(ci, " COLLATE CI", "") & If(p.NotDefined, " NOT IN (", " IN (") & list & "))"
                Case TypeOf e Is LikePredicate
                    Dim l = CType(e, LikePredicate)
                    Dim s = Expr(l.FirstExpression, sc).Sql & If(l.NotDefined, " NOT LIKE ", " LIKE ") & Expr(l.SecondExpression, sc).Sql
                    If l.EscapeExpression IsNot Nothing Then s &= " ESCAPE " & Expr(l.EscapeExpression, sc).Sql
                    Return "(" & s & ")"
                Case TypeOf e Is BooleanTernaryExpression
                    Dim t = CType(e, BooleanTernaryExpression)
                    Dim x = Expr(t.FirstExpression, sc)
                    Dim s = "(" & Compare(x, Expr(t.SecondExpression, sc), ">=") & " AND " & Compare(x, Expr(t.ThirdExpression, sc), "<=") & ")"
                    Return If(t.TernaryExpressionType = BooleanTernaryExpressionType.NotBetween, "NOT " & s, s)
                Case TypeOf e Is ExistsPredicate
                    Return "EXISTS (" & Query(CType(e, ExistsPredicate).Subquery.QueryExpression, sc, False).Sql & ")"
                Case Else
                    Throw SqlServerException.Unsupported(e.GetType.Name)
            End Select
        End Function
    End Class
End Namespace
