' Holds one reservation time slot: ID, product level, name, start and end time. NewTimeTableDetail
' copies the arguments as given and does not check that StartTime is before EndTime.
Option Strict Off
Public Class Data_ReserveTimeTableDetail
    Public TimeTableID As Integer
    Public TimeTableProductLevelID As Integer
    Public TimeTableName As String
    Public StartTime As DateTime
    Public EndTime As DateTime

    Public Shared Function NewTimeTableDetail(ByVal timeTableID As Integer, ByVal timeTableProductLevelID As Integer, ByVal timeTableName As String, ByVal startTime As DateTime, ByVal endTime As DateTime) As Data_ReserveTimeTableDetail
        Dim newTimeTableData As New Data_ReserveTimeTableDetail

        newTimeTableData.TimeTableID = timeTableID
        newTimeTableData.TimeTableProductLevelID = timeTableProductLevelID
        newTimeTableData.TimeTableName = timeTableName
        newTimeTableData.StartTime = startTime
        newTimeTableData.EndTime = endTime

        Return newTimeTableData
    End Function
End Class
