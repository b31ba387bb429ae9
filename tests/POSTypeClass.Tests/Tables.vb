''' <summary>
''' Builds the settings tables that the readers take: one row, names and values alternating.
''' </summary>
Friend Module Tables
    Function OneRow(ParamArray nameAndValue() As Object) As DataTable
        Dim dt As New DataTable
        For i = 0 To nameAndValue.Length - 1 Step 2
            dt.Columns.Add(CStr(nameAndValue(i)), GetType(Object))
        Next
        Dim row = dt.NewRow()
        For i = 0 To nameAndValue.Length - 1 Step 2
            row(CStr(nameAndValue(i))) = nameAndValue(i + 1)
        Next
        dt.Rows.Add(row)
        Return dt
    End Function
End Module
