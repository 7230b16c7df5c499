''' <summary>
''' Lets a user browse the activity log in two views: a filterable grid (tab 1) and a set of charts
''' (tab 0). On load, four checked lists are filled from the log and act as filters. bindgrid turns
''' those filters and the date and time pickers into a WHERE clause, then binds the result through
''' the shared rsbind object; the search box then filters that data on the Anywhere column.
''' GraphCreate sends per-user count queries and a pivot built by BuilderQry to the chart helpers.
''' The grid rows also drive opening the logged entry's window and marking an entry as deleted.
''' </summary>
Public Class frmuserActivity
    ''' <summary>
    ''' Each filter field holds either "" or an "and ..." fragment that is appended after the WHERE
    ''' condition, and bindgrid rebuilds all of them on every call.
    ''' </summary>
    Public strUsers As String = String.Empty
    Public strActions As String = String.Empty
    Public strVouchers As String = String.Empty
    Public strSystemName As String = String.Empty
    Public strDate As String = String.Empty
    Public strTime As String = String.Empty
    ''' <summary>
    ''' Shared by bindgrid and txtSearch, so the search filter always acts on whatever query
    ''' bindgrid last opened.
    ''' </summary>
    Dim rsbind As New sqlControl
    Private Sub frmuserActivity_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim obj As New WindowStyles
        obj.changewindowColor(Me)

        ' Users and vouchers carry numeric IDs that are read back with GetCheckedItemdata. Actions
        ' and system names are plain text with a constant id of 1, and are read back with
        ' GetCheckedItemString.
        loadcontrol(chkUsers, "select distinct userID,username from tbluserlog where username is not null order by username", False, False, True, False)
        loadcontrol(chkAction, "select distinct 1 as id,action from tbluserlog", False, False, True, False)
        loadcontrol(chkVouchers, "select distinct tblvchtype.VchtypeID,vchtype from tbluserlog inner join tblvchtype on tbluserlog.vchtypeid=tblvchtype.vchtypeid order by vchtype", False, False, True, False)
        loadcontrol(chksystemName, "select distinct 1 as id,systemname from tbluserlog ", False, False, True, False)

        ' Turning the date into text and back through CDate drops the time part, so both date
        ' pickers start at today's midnight.
        dtpFrom.Value = CDate(Date.Now.ToString("dd-MMM-yyyy"))
        dtpTo.Value = CDate(Date.Now.ToString("dd-MMM-yyyy"))
        ' AddHours(-0.01) is 36 seconds, so if From time reads 00:00:00 the To time becomes
        ' 23:59:24.
        dtpToTime.Value = dtpFromTime.Value.AddHours(-0.01)
        ' Because the index is set to 0 just above, the load always builds the charts rather than
        ' the grid.
        tabGraph.SelectedIndex = 0
        If tabGraph.SelectedIndex = 1 Then
            bindgrid()
        Else : GraphCreate()
        End If
    End Sub

    Private Sub btnShow_Click(sender As Object, e As EventArgs) Handles btnShow.Click
        Try
            ' Refreshes only the view on the selected tab, so filter changes reach the other tab
            ' only when it is selected.
            If tabGraph.SelectedIndex = 1 Then
                bindgrid()
            Else
                GraphCreate()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, , "User Log")
        End Try
    End Sub

    Sub bindgrid()
        Try
            Dim checkedUsers As String = chkUsers.GetCheckedItemdata
            ' The checked IDs arrive as a comma list and go straight inside IN(...); an empty list
            ' means no user filter.
            If checkedUsers <> "" Then
                strUsers = "and tbluserlog.UserID in(" & checkedUsers & ")"
            Else
                strUsers = ""
            End If
            ' Quotes are doubled first, then each comma becomes ',' so that "Insert,Update" ends
            ' up as in('Insert','Update'). A name that itself contains a comma is split in two.
            Dim checkedActions As String = chkAction.GetCheckedItemString.Replace("'", "''").Replace(",", "','")
            If checkedActions.Trim <> "" Then
                strActions = "and Action in('" & checkedActions & "')"
            Else
                strActions = ""
            End If
            Dim checkedSystem As String = chksystemName.GetCheckedItemString.Replace("'", "''").Replace(",", "','")
            If checkedSystem.Trim <> "" Then
                strSystemName = "and tbluserlog.systemname in('" & checkedSystem & "')"
            Else
                strSystemName = ""
            End If
            Dim checkedVouchers As String = chkVouchers.GetCheckedItemdata
            If checkedVouchers <> "" Then
                strVouchers = "and tbluserlog.VchtypeID in(" & checkedVouchers & ")"
            Else
                strVouchers = ""
            End If

            ' strDate bounds the whole range from From date plus From time to To date plus To
            ' time. strTime also limits TimeOf to the same time-of-day window on every day. For
            ' example, 01 to 03 with 09:00–17:00 keeps only the 09:00–17:00 rows of each day.
            strDate = "and DateOf between '" & dtpFrom.ValueFormatted & " " & dtpFromTime.Value.ToString("HH:mm:ss") & "'   and '" & dtpTo.ValueFormatted & " " & dtpToTime.Value.ToString("HH:mm:ss") & "'"
            strTime = "and TimeOf between '" & dtpFromTime.Value.ToString("HH:mm:ss") & "'  and '" & dtpToTime.Value.ToString("HH:mm:ss") & "'"
            Dim qry As String = String.Empty
            ' User DCS also sees rows marked Deleted, because the only condition there is Id not
            ' null. Every other user gets the Deleted exclusion instead.
            If DCSApp.UserName.ToUpper = "DCS" Then
                ' Column order is relied on elsewhere: 0 RefID, 1 VchtypeID, 2 ParentVchTypeID,
                ' second-last windowname, last Anywhere. Each part of Anywhere is taken as '' when
                ' NULL, so that one NULL part does not make the whole search column NULL.
                qry = "select RefID,tbluserLog.VchtypeID,ParentVchTypeID,DateOf,format(TimeOf,'HH:mm.ttt'),tbluserLog.systemName as SystemName,Username,Action," &
                          "ActionDescription,NewData as Data,UniqueFiledValue as UniqueData,vchtype as Voucher,windowname,isnull(tbluserlog.SystemName,'')+isnull(tbluserlog.userName,'') +isnull(action,'')+isnull(actiondescription,'')+isnull(NewData,'')+isnull(UniqueFiledValue,'')+isnull(Vchtype,'') as Anywhere" & _
                          " from tbluserLog left outer join tblvchtype on tbluserlog.VchTypeId=tblvchtype.vchtypeid where Id is not null " & strUsers & strActions & strSystemName & strVouchers & strDate & strTime & ""
            Else
                ' The column list matches the DCS query, so the column hiding by index below works
                ' for both.
                qry = "select RefID,tbluserLog.VchtypeID,ParentVchTypeID,DateOf,format(TimeOf,'HH:mm.ttt'),tbluserLog.systemName as SystemName,Username,Action," &
                          "ActionDescription,NewData as Data,UniqueFiledValue as UniqueData,vchtype as Voucher,windowname,isnull(tbluserlog.SystemName,'')+isnull(tbluserlog.userName,'') +isnull(action,'')+isnull(actiondescription,'')+isnull(NewData,'')+isnull(UniqueFiledValue,'')+isnull(Vchtype,'') as Anywhere" & _
                          " from tbluserLog left outer join tblvchtype on tbluserlog.VchTypeId=tblvchtype.vchtypeid where isnull(Deleted ,'')<> 'Deleted' " & strUsers & strActions & strSystemName & strVouchers & strDate & strTime & ""
            End If
            rsbind.Open(qry)
            DGVsearch.DataSource = rsbind.bsData
            DGVsearch.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
            ' RefID, the two type IDs, windowname and Anywhere are hidden but stay in each row for
            ' btnNew and the search box.
            DGVsearch.Columns(0).Visible = False
            DGVsearch.Columns(1).Visible = False
            DGVsearch.Columns(2).Visible = False
            DGVsearch.Columns(DGVsearch.Columns.Count - 1).Visible = False
            DGVsearch.Columns(DGVsearch.Columns.Count - 2).Visible = False
        Catch ex As Exception
            MsgBox(ex.Message, , "User Log")
        End Try
    End Sub
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Sub binduserwisegraph()
        rsbind.Open("select username,action from tbluserlog group by action,username")
        ChartUsers.DataSource = rsbind.sqlDT
        ChartUsers.Series("Series1").XValueMember = "username"
        ChartUsers.Series("Series1").YValueMembers = "Action"
        ' Titles.Add appends another title each time this runs.
        ChartUsers.Titles.Add("Userwise Activities")
        ChartUsers.Series("Series1").IsValueShownAsLabel = True
    End Sub
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        ' Needs a current row whose first cell holds the RefID.
        If Val(DGVsearch.Rows.Count.ToString) < 1 Then Exit Sub
        If DGVsearch.CurrentRow.Cells(0).Value Is Nothing Then Exit Sub
        Dim id As Long = Val(DGVsearch.CurrentRow.Cells(0).Value.ToString)
        ' Only user ADMIN may delete, and deletion is only a flag. The row disappears from a
        ' non-DCS grid the next time bindgrid runs.
        If DCSApp.UserName.ToUpper = "ADMIN" Then
            If MsgBox("Are you sure you want to delete this entry permanently ", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Dim rsdelete As New sqlControl
                rsdelete.Execute("update tbluserlog set Deleted='Deleted' where refid=" & id)
                NotifyIcon("Delete", "Deleted Successfully", 5000)

            Else
                ' Reached when the user answers No to the confirmation.
                NotifyIcon("Delete", "Deletion not Successfull", 5000)
            End If
        Else
            NotifyIcon("Delete", "Only Admin has the privileage to delete", 5000)
        End If
    End Sub

    Private Sub txtSearch_TextChanged(sender As Object, e As EventArgs) Handles txtSearch.TextChanged
        Try

            ' Quotes are doubled so a typed apostrophe stays literal. Errors from the filter
            ' expression are caught and ignored, so typing never shows a message.
            rsbind.Filter(String.Format("AnyWhere  like  '%{0}%' ", txtSearch.Text.ToString.Replace("'", "''")))
        Catch ex As Exception
        End Try
    End Sub
    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        Try
            If Val(DGVsearch.Rows.Count.ToString) <= 0 Then Exit Sub
            If DGVsearch.CurrentRow.Cells(1).Value.ToString Is Nothing Then Exit Sub
            ' Reads RefID from column 0, VchtypeID from column 1 and windowname from the
            ' second-last column, all of them hidden grid columns.
            Dim id As Long = Val(DGVsearch.CurrentRow.Cells(0).Value.ToString)
            Dim VchType As Long = Val(DGVsearch.CurrentRow.Cells(1).Value.ToString)
            Dim WindowName As String = DGVsearch.CurrentRow.Cells(DGVsearch.Columns.Count - 2).Value.ToString

            ' Types 500 through 1005 open with a type of 0, while other types pass their own ID;
            ' for example 700 passes 0 and 12 passes 12.
            If VchType >= 500 And VchType <= 1005 Then
                LoadForm(WindowName, True, id, False, 0, 0, False, False, Nothing, False, Nothing, "")
            Else
                LoadForm(WindowName, True, id, False, VchType, 0, False, False, Nothing, False, Nothing, "")
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub DGVsearch_DoubleClick(sender As Object, e As EventArgs) Handles DGVsearch.DoubleClick
        ' Double-clicking a row does the same as btnNew.
        Call btnNew_Click(sender, e)
    End Sub

    Private Sub tabGraph_Selected(sender As Object, e As TabControlEventArgs) Handles tabGraph.Selected
        ' Rebuilds the newly shown view from the current filters.
        If tabGraph.SelectedIndex = 1 Then
            bindgrid()

        ElseIf tabGraph.SelectedIndex = 0 Then
            GraphCreate()
        End If
    End Sub
    Private Sub GraphCreate()
        Try
            ' Charts use only the From and To date pickers, not the checked lists or times. After
            ' the SQL, ~ separates column names, a chart title and a chart type that
            ' GraphGenerated reads.
            Dim qry As String = "select UserName ,Count(*)  as Activity  from tblUserLog" & _
                        " where Dateof between '" & dtpFrom.Value & "' and '" & dtpTo.Value & "' group by UserName ~Activity~UserName~Activity~User Wise Activity~Pie"
            Call GraphGenerated(ChartUsers, qry)
            ' BuilderQry returns a per-user pivot with one count column per action.
            qry = BuilderQry()
            Call GraphGeneratedMulti(chartAction, qry, "Activity Wise Users")
            qry = "select UserName ,Count(*)  as [Update]  from tblUserLog" & _
                        " where Action = 'Update' and Dateof between '" & dtpFrom.Value & "' and '" & dtpTo.Value & "' group by UserName ~Update~UserName~Update~Largest Updation User~Column"
            Call GraphGenerated(ChartUpdate, qry)

            qry = "select UserName ,Count(*)  as [Delete]  from tblUserLog" & _
                        " where Action = 'Delete' and Dateof between '" & dtpFrom.Value & "' and '" & dtpTo.Value & "' group by UserName ~Delete~UserName~Delete~Largest Deletion User~Column"
            Call GraphGenerated(ChartDelete, qry)

            qry = "select UserName ,Count(*)  as [Insert]  from tblUserLog" & _
                      " where Action = 'Insert' and Dateof between '" & dtpFrom.Value & "' and '" & dtpTo.Value & "' group by UserName ~Insert~UserName~Insert~Largest New Entry User~Column"
            Call GraphGenerated(ChartInsert, qry)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    ''' <summary>
    ''' Builds one Union branch per distinct action, then sums each action column per user. With
    ''' actions Delete and Insert, branch 0 selects count(Action) as [Delete] and 0 as [Insert] for
    ''' Action='Delete', and branch 1 does the reverse. The outer query is then Select UserName,
    ''' Sum([Delete]), Sum([Insert]) from (...) as N group by N.UserName. If there are no actions,
    ''' or if any error occurs, the result is Nothing.
    ''' </summary>
    Private Function BuilderQry() As String
        Try
            Dim rsType As New sqlControl
            Dim rsValue As New sqlControl

            ' The same action list is opened twice: rsType drives the branches and rsValue drives
            ' the columns within each branch, so every branch gets the same columns in the same
            ' order.
            rsType.Open("select distinct (Action) as Type  from tblUserLog where isnull(action, '' ) <> '' order by action")
            rsValue.Open("select distinct (Action) as Type  from tblUserLog where isnull(action, '' ) <> '' order by action")

            Dim strScreen As String
            Dim strScreenMaster As String
            If rsType.RecordCount > 0 Then

                Dim i As Integer = 0
                Dim j As Integer
                While Not rsType.eof
                    ' Doubling ] lets any action name sit inside square brackets.
                    Dim typeName As String = CStr(rsType("Type")).Replace("]", "]]")
                    strScreen = strScreen & " Sum ([" & typeName & "]) As [" & typeName & "],"

                    j = 0
                    ' Rewinds the column list for each new branch.
                    rsValue.MoveFirst()
                    Dim V As String = ""
                    Dim M As String = ""
                    While Not rsValue.eof
                        ' The branch's own action is counted, and every other action column is 0,
                        ' so the Union of branches lines up column by column.
                        If i = j Then

                            V = V & " count(Action)  as [" & CStr(rsValue("Type")).Replace("]", "]]") & "],"

                            ' The alias M plus i is different in each branch, and the quote
                            ' doubling keeps the action literal valid.
                            M = " from tblUserLog M" & i & "  where  Dateof between '" & dtpFrom.Value & "' and '" & dtpTo.Value & "' and Action ='" & CStr(rsValue("Type")).Replace("'", "''") & "' group by username "

                        Else
                            V = V & " 0  as [" & CStr(rsValue("Type")).Replace("]", "]]") & "],"


                        End If
                        rsValue.MoveNext()
                        j += 1
                    End While
                    ' The last branch gets no trailing Union.
                    If i = rsType.RecordCount - 1 Then
                        ' Mid strips the trailing comma left by the column loop.
                        strScreenMaster = strScreenMaster & " Select username , " & Mid(V, 1, V.Length - 1) & M

                    Else
                        strScreenMaster = strScreenMaster & " Select username , " & Mid(V, 1, V.Length - 1) & M & " Union "
                    End If
                    rsType.MoveNext()
                    i += 1
                End While
                ' The outer Sum columns use the same bracketed names as the inner aliases, built
                ' in the same order.
                strScreenMaster = "Select UserName, " & Mid(strScreen, 1, strScreen.Length - 1) & " from ( " & strScreenMaster & " ) as N group by N.UserName "
            End If
            Return strScreenMaster
        Catch ex As Exception
        End Try

    End Function
End Class
