Imports ZensaNo.My.MyProject

''' <summary>The simple master windows, opened as the Masters menu opens them, saved, reopened for edit.</summary>
Public Class MastersTests
    ''' <summary>Opens a window as the menu (new) or the search (edit) does, and gives the window that opened.</summary>
    Private Shared Function Open(Of T As Form)(menu As String, Optional id As Long = 0) As T
        Return UI.Run(Function()
                          LoadForm(menu, id <> 0, id)
                          Return Application.OpenForms.OfType(Of T).Last
                      End Function)
    End Function

    ''' <summary>Saves a new row under a unique name, reopens it for edit, renames it and saves again.</summary>
    Private Shared Sub SaveAndEdit(Of T As Form)(menu As String, table As String, idCol As String, nameCol As String, box As Func(Of T, TextBox), save As Func(Of T, Button), Optional fill As Action(Of T) = Nothing)
        Dim name = menu & Now.Ticks Mod 100000000
        Dim f = Open(Of T)(menu)
        UI.Run(Sub()
                   box(f).Text = name
                   If fill IsNot Nothing Then fill(f)
                   save(f).PerformClick()
               End Sub)
        Dim id = Session.Scalar("select " & idCol & " from " & table & " where " & nameCol & "='" & name & "'")
        Assert.True(id IsNot Nothing, menu & " not saved: " & UI.TakeMessages())
        f = Open(Of T)(menu, CLng(id))
        UI.Run(Sub()
                   Assert.Equal(name, box(f).Text)
                   box(f).Text = name & "E"
                   save(f).PerformClick()
               End Sub)
        Assert.Equal(name & "E", Session.Scalar("select " & nameCol & " from " & table & " where " & idCol & "=" & CLng(id)))
        Assert.Equal("", UI.TakeMessages())
    End Sub

    <Fact>
    Public Sub Plain_Masters_Save_And_Reopen_For_Edit()
        Session.Login()
        UI.TakeMessages()
        SaveAndEdit(Of frmCategory)("Category", "tblCategories", "CategoryID", "Category", Function(f) f.txtCategoryName, Function(f) f.btnSave)
        SaveAndEdit(Of frmDepartment)("Department", "tblDepartment", "DepartmentID", "Department", Function(f) f.txtDepartmentName, Function(f) f.btnSave)
        SaveAndEdit(Of frmProductGroup)("ProductGroup", "tblProductGroup", "PGID", "PGName", Function(f) f.txtProductGroupName, Function(f) f.btnSave)
        SaveAndEdit(Of frmManufacturer)("Manufacturer", "tblManufacturer", "MnfID", "MnfName", Function(f) f.txtManufactureName, Function(f) f.btnSave)
        SaveAndEdit(Of frmEmployeeCategory)("EmployeeCategory", "tblPayCategories", "CategoryID", "Category", Function(f) f.txtCategory, Function(f) f.btnSave)
        SaveAndEdit(Of frmCostCentre)("CostCentre", "tblCostCentre", "CCID", "CCName", Function(f) f.TxtCostCentre, Function(f) f.cmdSave)
        SaveAndEdit(Of frmArea)("Area", "tblArea", "AreaID", "Area", Function(f) f.txtArea, Function(f) f.btnSave)
        SaveAndEdit(Of frmTaxMode)("TaxMode", "tblTaxMode", "TaxModeID", "TaxMode", Function(f) f.txtTaxMode, Function(f) f.btnSave)
        SaveAndEdit(Of frmStates)("State", "tblStates", "StateID", "State", Function(f) f.txtStateName, Function(f) f.btnSave, Sub(f) f.txtStateCode.Text = "Z9")
        SaveAndEdit(Of frmAgent)("Agent", "tblAgent", "AgentID", "AgentName", Function(f) f.txtName, Function(f) f.btnSave)
    End Sub

    ''' <summary>The Activity Monitor lists tblUserLog; the log triggers made by the database update write the row.</summary>
    <Fact>
    Public Sub A_Saved_Master_Leaves_A_User_Log_Row()
        Session.Login()
        Dim name = "Log" & Now.Ticks Mod 100000000
        Dim f = Open(Of frmCategory)("Category")
        UI.Run(Sub()
                   f.txtCategoryName.Text = name
                   f.btnSave.PerformClick()
               End Sub)
        Assert.Equal("Insert", Session.Scalar("select Action from tblUserLog where WindowName='Category' and ActionDescription='Insert New category " & name & "' and Username='admin'"))
    End Sub
End Class
