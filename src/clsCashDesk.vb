''' <summary>
''' The constructor sets every property except strInsertSql and strUpdateSql, so only those two keep
''' their declared defaults.
''' </summary>
Public Class clsCashDesk
    Public Property VchTypeid As Long
    Public Property blnEditMode As Boolean
    Public Property RefId As Integer = 0
    ''' <summary>
    ''' With no access modifier, a property in a class is Public in Visual Basic, so StrMOP,
    ''' dBLbILLaMOUNT, MobileNo and the two SQL strings are as visible as the ones marked Public.
    ''' </summary>
    Property StrMOP As String = "Cash"
    Public Property StrPartyName As String = "<Customer>"
    Public Property IntPartyID As Long = 101
    Public Property KeyBoardmode As String = Nothing
    ''' <summary>
    ''' The literal 00 is plain zero, so the default is the Double 0.0.
    ''' </summary>
    Property dBLbILLaMOUNT As Double = 00
    Property MobileNo As String = ""
    Property strInsertSql As String = ""
    Property strUpdateSql As String = ""
    ''' <summary>
    ''' Although mblnEditMode is passed ByRef, the constructor only reads it, so the caller's
    ''' variable keeps its value.
    ''' </summary>
    Public Sub New(ByVal mVchTypeid As Long, ByRef mblnEditMode As Boolean, ByVal mRefId As Integer, ByVal mStrMOP As String, ByVal mStrPartyName As String, ByVal mIntPartyID As Long, ByVal mKeyBoardmode As String, ByVal mdBLbILLaMOUNT As Double, ByVal mMobileNo As String, ByVal MParentVchTypeID As Long)
        VchTypeid = mVchTypeid
        blnEditMode = mblnEditMode
        RefId = mRefId
        StrMOP = mStrMOP
        StrPartyName = mStrPartyName
        IntPartyID = mIntPartyID
        KeyBoardmode = mKeyBoardmode
        dBLbILLaMOUNT = mdBLbILLaMOUNT
        MobileNo = mMobileNo
    End Sub

End Class
