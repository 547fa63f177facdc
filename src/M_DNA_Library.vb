Option Explicit On

Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography

''' <summary>
''' The functions of the licence library DNA.DLL. Each Short answer is success when it is zero or
''' less; any other value is an error code that DNA_Error turns into text.
''' </summary>
Public Module M_DNA_Library

	Public Declare Ansi Function DNA_SetCDMPathName Lib "DNA.DLL" (ByVal CDMPathName As String) As Short
	Public Declare Ansi Function DNA_Validate Lib "DNA.DLL" (ByVal ProductCode As String) As Short
	Public Declare Ansi Function DNA_Query Lib "DNA.DLL" (ByVal ProductCode As String, ByVal ActivationCode As String) As Short
	Public Declare Ansi Function DNA_EvaluateNow Lib "DNA.DLL" (ByVal ProductCode As String) As Short
	Public Declare Ansi Function DNA_Activate Lib "DNA.DLL" (ByVal ProductCode As String, ByVal ActivationCode As String, ByVal Password As String, ByVal Email As String) As Short
	Public Declare Ansi Function DNA_Reactivate Lib "DNA.DLL" (ByVal ProductCode As String, ByVal ActivationCode As String, ByVal OldPassword As String, ByVal NewPassword As String) As Short
	Public Declare Ansi Function DNA_SendPassword Lib "DNA.DLL" (ByVal ProductCode As String, ByVal ActivationCode As String) As Short

	' The library keeps the text it returns, so it is read through a pointer and copied.
	Private Declare Ansi Function DNA_Error_Text Lib "DNA.DLL" Alias "DNA_Error" (ByVal ErrorCode As Short) As IntPtr
	Private Declare Ansi Function DNA_Param_Text Lib "DNA.DLL" Alias "DNA_Param" (ByVal ParamName As String) As IntPtr

	Public Function DNA_Error(ByVal ErrorCode As Short) As String
		Return If(Marshal.PtrToStringAnsi(DNA_Error_Text(ErrorCode)), String.Empty)
	End Function

	Public Function DNA_Param(ByVal ParamName As String) As String
		Return If(Marshal.PtrToStringAnsi(DNA_Param_Text(ParamName)), String.Empty)
	End Function

	''' <summary>
	''' The MD5 digest of the file as hex text, or an empty string when the file is missing.
	''' </summary>
	Public Function MD5File(ByVal FilePath As String) As String
		If Not File.Exists(FilePath) Then
			Return String.Empty
		End If

		Using oMD5 As MD5 = MD5.Create(), oStream As FileStream = File.OpenRead(FilePath)
			Dim bHash() As Byte = oMD5.ComputeHash(oStream)
			Return BitConverter.ToString(bHash).Replace("-", String.Empty)
		End Using
	End Function

End Module
