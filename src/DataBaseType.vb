''' <summary>
''' Database engine choice, where SQLServer is 0 and MySQL is 1.
''' </summary>
Public Enum DataBaseType
    SQLServer
    MySQL
End Enum
