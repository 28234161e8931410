' Reads every value of one INI section in key order and rewrites a section from a list. The writer
' names its keys 0, 1, 2…, so the two methods round-trip a list.
Imports System
Imports System.Collections
Imports System.Text

Public Class IniFileUtil

	'指定したsectionのすべてのkeyを取得
	Protected Function GetKeyArray( _
		ByRef section As String, _
		ByRef iniFilePath As String) As ArrayList

		' Collects the value of each key, not the key names.
		Dim valueList As New ArrayList()

		'各々の情報を取得
		Dim buf As StringBuilder = New StringBuilder(2048)
		' 32767 bytes, since VB array bounds are inclusive, so a long key list is not cut off.
		Dim byteArrayBuf(32766) As Byte

		Dim _returnedValue As Integer

		'指定したsectionのすべてのkeyをbyte配列として取得
		_returnedValue = _
			IniFileHandler.GetPrivateProfileStringByByteArray( _
				section, _
				Nothing, _
				String.Empty, _
				byteArrayBuf, _
				byteArrayBuf.Length, _
				String.Copy(iniFilePath))
		If 0 < _returnedValue Then
			' The count includes the null after the last key but not the final one, so subtracting
			' 1 stops Split from making an empty entry. Keys "0" and "1" fill "0\0 1\0 \0" (spaces
			' for clarity), return 4, and decode 3 bytes to "0\01", which splits into {"0","1"}.
			Dim keysAsOneString As String = Encoding.Default.GetString(byteArrayBuf, 0, _returnedValue - 1)
			Dim keysAsStringArray() As String = keysAsOneString.Split(New Char() {Chr(0)})
			Dim _keyString As String
			For Each _keyString In keysAsStringArray
				' The value of each key is read into the 2048-character buffer, and a missing key
				' yields the empty default.
				IniFileHandler.GetPrivateProfileString( _
					section, _
					_keyString, _
					String.Empty, _
					buf, _
					buf.Capacity, _
					String.Copy(iniFilePath))
				valueList.Add(buf.ToString())
			Next
		End If

		Return valueList
	End Function

	'指定したsectionのkeyを書込む
	Protected Sub WriteKeyArray( _
		ByRef section As String, _
		ByRef iniFilePath As String, _
		ByRef patternList As IList)

		'指定したsectionの情報を削除
		IniFileHandler.WritePrivateProfileString( _
			section, _
			Nothing, _
			String.Empty, _
			String.Copy(iniFilePath))

		'指定したsectionの情報を書き込む
		Dim iCount As Integer=0
		Dim patternObjEnum As IEnumerator = patternList.GetEnumerator()
		While patternObjEnum.MoveNext()
			' The counter becomes the key name, so items are stored as 0=…, 1=… in list order,
			' replacing the section cleared above.
			IniFileHandler.WritePrivateProfileString( _
				section, _
				iCount, _
				patternObjEnum.Current, _
				String.Copy(iniFilePath))
			iCount+=1
		End While

	End Sub

End Class
