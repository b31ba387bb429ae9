''' <summary>
''' Integer result codes: 0 for success, small numbers for specific failures, 99 general error,
''' 10000 function error.
''' </summary>
Public Class POSErrorNo
    Public Const POS_SUCCESS As Integer = 0
    Public Const GETTRANSACTION_NOFOUND As Integer = 1
    Public Const GETTABLE_NOFOUND As Integer = 2
    Public Const CANNOTUSEFUNCTION As Integer = 3

    Public Const POS_ERROR As Integer = 99

    Public Const FUNCTIONERROR As Integer = 10000

End Class
