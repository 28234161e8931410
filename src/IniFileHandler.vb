' Declares the ANSI Win32 profile functions used to read and write INI files. Most string
' arguments are passed with VBByRefStr.
Imports System
Imports System.Runtime.InteropServices
Imports System.Text

Public Class IniFileHandler

	'iniファイルを扱うためのダイナミックリンクライブラリのインポート

	Public Declare Function GetPrivateProfileString Lib "KERNEL32.DLL" _
		Alias "GetPrivateProfileStringA" ( _
			<MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpAppName As String, _
			<MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpKeyName As String, _
			<MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpDefault As String, _
			ByVal lpReturnedString As StringBuilder, _
			ByVal nSize As Integer, _
			<MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpFileName As String _
		) As Integer

	''' <summary>
	''' Same entry point as above, but the key is passed ByVal as LPStr so Nothing reaches the API
	''' as a null pointer, which makes it return every key name in the section. Those names are
	''' separated by nulls, so a byte array receives them whole where a StringBuilder would stop at
	''' the first null.
	''' </summary>
	Public Declare Function GetPrivateProfileStringByByteArray Lib "KERNEL32.DLL" _
		Alias "GetPrivateProfileStringA" ( _
			<MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpAppName As String, _
			<MarshalAs(UnmanagedType.LPStr)> ByVal lpKeyName As String, _
			<MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpDefault As String, _
			ByVal lpReturnedString() As Byte, _
			ByVal nSize As Integer, _
			<MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpFileName As String _
		) As Integer

	Public Declare Function GetPrivateProfileInt Lib "KERNEL32.DLL" _
		Alias "GetPrivateProfileIntA" ( _
			<MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpAppName As String, _
			<MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpKeyName As String, _
			ByVal nDefault As Integer, _
			<MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpFileName As String _
		) As Integer

	''' <summary>
	''' The key is LPStr ByVal so Nothing can be passed as a null key, which deletes the whole
	''' section.
	''' </summary>
	Public Declare Function WritePrivateProfileString Lib "KERNEL32.DLL" _
		Alias "WritePrivateProfileStringA" ( _
			<MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpAppName As String, _
			<MarshalAs(UnmanagedType.LPStr)> ByVal lpKeyName As String, _
			<MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpString As String, _
			<MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpFileName As String _
		) As Integer

End Class
