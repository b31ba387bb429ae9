''' <summary>
''' Builds the settings tables that the readers take: one row, names and values alternating.
''' </summary>
Friend Module Tables
    Function OneRow(ParamArray nameAndValue() As Object) As DataTable
        Dim dt As New DataTable
        Dim values As New List(Of Object)
        For i = 0 To nameAndValue.Length - 1 Step 2
            dt.Columns.Add(CStr(nameAndValue(i)), GetType(Object))
            values.Add(nameAndValue(i + 1))
        Next
        dt.Rows.Add(values.ToArray())
        Return dt
    End Function
End Module
