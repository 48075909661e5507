''' <summary>
''' Computes a 16-bit CRC by table lookup: the shared constructor fills a 256-entry table once, then
''' ComputeChecksum folds in each byte, starting from zero with no final XOR.
''' </summary>
Public Class CRC16
	#Region "Implementation"

	Private Shared table() As UShort

	Shared Sub New()
		Const POLYNOMIAL As UShort = &HA001
		table = New UShort(255) {}
		Dim value As UShort = 0
		Dim temp As UShort = 0
		For i As UShort = 0 To table.Length - 1
			value = i
			' One right shift per bit, least significant bit first.
			For count As Integer = 8 To 1 Step -1
				If (value And 1) = 1 Then
					value = CUShort((value >> 1) Xor POLYNOMIAL)
				Else
					value >>= 1
				End If
			Next
			table(i) = value
		Next
	End Sub

	#End Region

	#Region "Public API"

	''' <param name="bytes">Byte buffer to get CRC-16 value of.</param>
	Public Shared Function ComputeChecksum(ByVal bytes() As Byte) As UShort
		Dim crc As UShort = 0
		For i As Integer = 0 To bytes.Length - 1
			' And binds tighter than Xor, so this is the CRC's low byte xored with the input byte,
			' always 0 to 255.
			Dim index As Byte = CByte(crc And &HFF Xor bytes(i))
			crc = CUShort((crc >> 8) Xor table(index))
		Next
		' An empty buffer returns 0.
		Return crc
	End Function

	#End Region
End Class
