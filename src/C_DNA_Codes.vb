' Supplies licensing values to the protection code: an expiry date read from
' DNA_Param("EXPIRY_DATE") and returned as a short date string, and two values got by passing
' stored constants to C_Decrypt and returning its PlainText. Every read of a property builds a new
' C_Decrypt, so nothing is cached.
Option Explicit On

Public Class C_DNA_Codes

	' Product codes
	Private Const mconMD5_Hash_Code As String = "B8A2F0EF14F0B0EEED4E5245E22E08F7EFFCD2E22BCFB16989078DC4CBC15552CC3A05B6C029109EE9B118F6AA5816C3697AEDF4DDA36E1591DF70D20F687956CE40A567BC4F7DB61C9958D18C628407A08B3C68BD025165CD968F6ABD7D6F0A48F970A318A38D431F01883D2DEC1A8F556C260A5A3079B948AEE6DDC14E3228"
	Private Const mconProduct_Code As String = "B8A290A09C127FAB9AB821ECD7CFB046BCAE04A9299AB52DFA4B6827959F5206A62AC9743AE0DF4C7452FEDDA7760A5218BD5D3F4A3C649D1308A2EAA4D631C3B4F79C816069B5B444D71DF1B30B889FA67EB84A08DA3A9EA5BAC4CBA1F1D3BD6B0F292BE91706CE750EA25259FB"

	Public ReadOnly Property ExpirationDate() As String
		Get
			Dim tReturn As String = String.Empty
			Dim tExpiry As String = DNA_Param("EXPIRY_DATE")

			If tExpiry.Length > 0 Then
				Try
					' If Convert.ToDateTime cannot parse the value, the error is swallowed, so an
					' unreadable expiry and a missing one both give an empty string.
					tReturn = Convert.ToDateTime(tExpiry).ToShortDateString()

				Catch ex As Exception
					' do nothing
				End Try
			End If

			Return tReturn
		End Get
	End Property

	''' <summary>
	''' MD5Valid compares this value with MD5File's result for DNA.DLL using exact string equality,
	''' so the two must match in case and format.
	''' </summary>
	Public ReadOnly Property MD5_Hash_Code() As String
		Get
			Dim lDecrypt As New C_Decrypt(mconMD5_Hash_Code)
			Return lDecrypt.PlainText
		End Get
	End Property

	Public ReadOnly Property ProductCode() As String
		Get
			Dim lDecrypt As New C_Decrypt(mconProduct_Code)
			Return lDecrypt.PlainText
		End Get
	End Property

End Class
