' Reads two print options from the first row of an exchange currency config table, where a value
' of 1 means True. An empty table, or a table without the PrintTotalPriceInReceipt column, leaves
' the matching option False. An error while reading sets only PrintExchangeRateInBillDetail back
' to False.
Option Strict Off
Public Class ExchangeCurrencyConfig_Data
    Public PrintExchangeRateInBillDetail As Boolean = False
    Public PrintTotalPriceInReceipt As Boolean = False

    Public Shared Function NewConfigFromDataTable(ByVal dtExchangeConfig As DataTable) As ExchangeCurrencyConfig_Data
        Dim exchangeData As New ExchangeCurrencyConfig_Data

        If dtExchangeConfig.Rows.Count = 0 Then
            Return exchangeData
        End If

        Try
            If dtExchangeConfig.Rows(0).Item("PrintExchangeRateInBillDetail") = 1 Then
                exchangeData.PrintExchangeRateInBillDetail = True
            Else
                exchangeData.PrintExchangeRateInBillDetail = False
            End If

            ' The column is optional. Checking for it first avoids asking the row for a column the
            ' table does not have.
            If dtExchangeConfig.Columns.Contains("PrintTotalPriceInReceipt") = True Then
                If dtExchangeConfig.Rows(0).Item("PrintTotalPriceInReceipt") = 1 Then
                    exchangeData.PrintTotalPriceInReceipt = True
                Else
                    exchangeData.PrintTotalPriceInReceipt = False
                End If
            Else
                exchangeData.PrintTotalPriceInReceipt = False
            End If
        Catch ex As Exception
            exchangeData.PrintExchangeRateInBillDetail = False
        End Try

        Return exchangeData
    End Function


End Class
