''' <summary>
''' Error message class
''' </summary>
Public Class DSPERR
    ''' <summary>
    ''' Zero is success, 1 reports a completed receive, and negative values are failures.
    ''' </summary>
    Public Const SUCCESS As Integer = 0
    Public Const ERR_SUCCESS As Integer = SUCCESS
    Public Const PORT_RECEIVE_COMPLETE As Integer = 1
    Public Const ERR_PORT_NOT_OPEN As Integer = -1
    Public Const ERR_PORT_OPEN_FAILED As Integer = -2
    Public Const ERR_TIMEOUT As Integer = -3
    Public Const ERR_RECEIVE_FAIL As Integer = -4
    ''' <summary>
    ''' Maps a code to the name of its constant. ERR_SUCCESS shares the value 0 and so comes back as
    ''' SUCCESS. Any other value, such as 7, gives ERR_UNKNOWN.
    ''' </summary>
    Public Shared Function ErrorMessage(ByVal i_lErrCode As Long) As String
        Select Case i_lErrCode
            Case SUCCESS : Return "SUCCESS"
            Case PORT_RECEIVE_COMPLETE : Return "PORT_RECEIVE_COMPLETE"
            Case ERR_PORT_NOT_OPEN : Return "ERR_PORT_NOT_OPEN"
            Case ERR_PORT_OPEN_FAILED : Return "ERR_PORT_OPEN_FAILED"
            Case ERR_TIMEOUT : Return "ERR_TIMEOUT"
            Case ERR_RECEIVE_FAIL : Return "ERR_RECEIVE_FAIL"
            Case Else : Return "ERR_UNKNOWN"
        End Select
    End Function

End Class
