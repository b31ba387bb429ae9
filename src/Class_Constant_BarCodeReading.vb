''' <summary>
''' Holds barcode-reading settings: fixed positions and digit counts for material codes, and
''' position or delimiter rules for staff text that carries a code and a password. Each class has a
''' shared factory that turns raw integers into typed fields. The factories map numeric flags to
''' Booleans and a reading type that starts at 1 to the enum. Both types are marked Serializable, so
''' .NET serialization can write out their public fields.
''' </summary>
<Serializable()>
Public Class MaterialBarCodeReadingSetting

	Public CodeStartPosition As Integer
	Public CodeNoDigit As Integer
	Public AmountStartPosition As Integer
	Public AmountNoDigit As Integer
	Public NoDecimalForAmount As Integer
	Public PriceStartPosition As Integer
	Public PriceNoDigit As Integer
	Public NoDecimalForPrice As Integer
	Public IsTotalPriceInCode As Boolean

	Public Sub New()
	End Sub
	''' <summary>
	''' Copies each position and digit count exactly as given, with no range checks, so a start or
	''' length that does not fit a scanned code passes through unchanged.
	''' </summary>
	Public Shared Function NewBarCodeReadingSetting(ByVal codeStartPos As Integer, ByVal codeNoDigit As Integer, ByVal amountStartPos As Integer, ByVal amountNoDigit As Integer, ByVal noDecimalForAmount As Integer, ByVal priceStartPos As Integer, ByVal priceNoDigit As Integer, ByVal noDecimalForPrice As Integer, ByVal isTotalPriceInCode As Integer) As MaterialBarCodeReadingSetting
		Dim data As New MaterialBarCodeReadingSetting
		data.CodeStartPosition = codeStartPos
		data.CodeNoDigit = codeNoDigit
		data.AmountStartPosition = amountStartPos
		data.AmountNoDigit = amountNoDigit
		data.NoDecimalForAmount = noDecimalForAmount
		data.PriceStartPosition = priceStartPos
		data.PriceNoDigit = priceNoDigit
		data.NoDecimalForPrice = noDecimalForPrice
		' Only exactly 1 yields True; 0, 2 or -1 all give False.
		If isTotalPriceInCode = 1 Then
			data.IsTotalPriceInCode = True
		Else
			data.IsTotalPriceInCode = False
		End If
		Return data
	End Function
End Class

<Serializable()>
Public Class StaffTextBarCodeReadingSetting
	Public ReadingType As StaffReadingType
	Public TextDelimiter As String
	Public CodeStartPosition As Integer
	Public CodeNoDigit As Integer
	Public PasswordStartPosition As Integer
	Public PasswordNoDigit As Integer
	''' <summary>
	''' Starts False; the factory always overwrites it, so this initializer matters only for
	''' instances built with a bare New.
	''' </summary>
	Public UserNameUsePasswordChar As Boolean = False
	Public Enum StaffReadingType
		FromStartPositionToEndPosition = 0
		FromDelimiter = 1
		AllTextFromStartPositionToEndPosition = 2
		AllTextFromDelimiter = 3
	End Enum
	Public Shared Function NewStaffTextReadingSetting(ByVal readType As Integer, ByVal codeStartPos As Integer, ByVal codeNoDigit As Integer, ByVal passwordStartPos As Integer, ByVal passwordNoDigit As Integer, ByVal textDelimiter As String, ByVal isUsePasswordChar As Integer) As StaffTextBarCodeReadingSetting
		Dim data As New StaffTextBarCodeReadingSetting
		' Input codes run one higher than the enum values: 2 gives FromDelimiter (1), 3 gives
		' value 2, 4 gives value 3, and 1, 0 or any other number falls back to
		' FromStartPositionToEndPosition (0).
		Select Case readType
			Case 2
				data.ReadingType = StaffReadingType.FromDelimiter
			Case 3
				data.ReadingType = StaffReadingType.AllTextFromStartPositionToEndPosition
			Case 4
				data.ReadingType = StaffReadingType.AllTextFromDelimiter
			Case Else
				data.ReadingType = StaffReadingType.FromStartPositionToEndPosition
		End Select

		data.CodeStartPosition = codeStartPos
		data.CodeNoDigit = codeNoDigit
		data.PasswordStartPosition = passwordStartPos
		data.PasswordNoDigit = passwordNoDigit
		data.TextDelimiter = textDelimiter

		' Same flag rule as the material setting: only 1 turns the flag on.
		If isUsePasswordChar = 1 Then
			data.UserNameUsePasswordChar = True
		Else
			data.UserNameUsePasswordChar = False
		End If
		Return data
	End Function
End Class
