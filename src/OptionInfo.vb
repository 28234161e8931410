' Holds the settings of a packing tool and moves them between memory and an ini file through the
' GetKeyArray and WriteKeyArray methods of the IniFileUtil base class. LoadInifile fills the
' match-pattern list and both history lists from the file whose path the constructor receives.
' SaveInifile writes only the two history lists, so match patterns reach the file only through
' SaveMatchCase. The three Boolean flags are kept in memory and are not read or written by these
' load and save methods.
Imports System.IO

Partial Public NotInheritable Class OptionInfo
	Inherits IniFileUtil


	' iniファイルの各種セクション名

	Const _section_application As String = "ReleasePacker"
	Const _section_match_pattern As String = "MatchPattern"
	Const _section_input_history As String = "InputHistory"
	Const _section_output_history As String = "OutputHistory"

	Private _inifile_path As String

	Private _match_pattern As ArrayList = New ArrayList 
	Private _input_history As ArrayList = New ArrayList 
	Private _output_history As ArrayList = New ArrayList

	Private _deleteEmptyFolder, _clearFileAttribute, _copyAllFile As Boolean

	Public Property InifilePath() As String
		Get
			Return _inifile_path
		End Get

		Set(ByVal Value As String)
			_inifile_path = Value
		End Set
	End Property

	Public Property MatchPattern() As ArrayList
		Get
			Return _match_pattern
		End Get
		Set(ByVal Value As ArrayList)
			_match_pattern = Value
		End Set
	End Property
	Public Property InputHistory() As ArrayList
		Get
			Return _input_history
		End Get
		Set(ByVal Value As ArrayList)
			_input_history = Value
		End Set
	End Property

	Public Property OutputHistory() As ArrayList
		Get
			Return _output_history
		End Get
		Set(ByVal Value As ArrayList)
			_output_history = Value
		End Set
	End Property


	Public Sub New(ByVal strIniPath As String)
		Me._inifile_path = strIniPath
	End Sub

#Region "public methods"
	'/// <summary>
	'/// iniファイルから設定を読み込みます
	'/// </summary>
	Sub LoadInifile()
		' A missing file returns early and keeps the current lists, which are empty unless a
		' caller has set them.
		If Not File.Exists(Me._inifile_path) Then 
			Return
		End If

		' MatchCase設定の読み込み 
		_match_pattern = GetMatchCase(_inifile_path)

		' 入力履歴
		_input_history = Me.GetKeyArray(_section_input_history, _inifile_path)
		_output_history = Me.GetKeyArray(_section_output_history, _inifile_path)
	End Sub

	'/// <summary>
	'/// iniファイルに設定を保存します
	'/// </summary>
	Sub SaveInifile()
		' 入力履歴
		Me.WriteKeyArray(_section_input_history, _inifile_path, _input_history)
		' Both histories go into the same file, each under its own section name, so their keys do
		' not mix.
		Me.WriteKeyArray(_section_output_history, _inifile_path, _output_history)
	End Sub


	''' <summary>
	''' 指定されたファイルに設定されているMatchCaseを読み込みます
	''' </summary>
	''' <param name="strFilePath">iniファイルのパス</param>
	Function GetMatchCase(ByRef strFilePath As String) As ArrayList
		Dim patternList As ArrayList = GetKeyArray( _section_match_pattern, strFilePath)

		' 不正なパターンがある場合は除去します。
		Dim i As Integer
		Dim pattern As String

		i = 0
		' The index moves forward only when a pattern is kept. After a removal, the next item
		' shifts into slot i and is checked without being skipped. For a list {a, bad, c}, i goes
		' from 0 to 1, bad is removed, and c moves to index 1 and is checked.
		Do While i < patternList.Count

			' ワイルドカード判定
			pattern = CStr(patternList(i))
			If WildCardMatching.IsProperPattern(pattern) Then 
				i = i + 1
			Else
				' 不正なパターンであれば即時除去
				patternList.Remove(pattern)
			End If
		Loop

		Return patternList
	End Function

	''' <summary>
	''' MatchCaseをiniファイルに保存します
	''' </summary>
	Sub SaveMatchCase()
		' Writes the in-memory list to this instance's path, while the overload below writes any
		' list to any file.
		WriteKeyArray(_section_match_pattern, _inifile_path, _match_pattern)
	End Sub

	''' <summary>
	''' 指定されたファイルにMatchCaseを保存します
	''' </summary>
	''' <param name="strFilePath">iniファイルのパス</param>
	''' <param name="patternList">保存するパターン</param>
	Sub SaveMatchCase(ByRef strFilePath As String, ByRef patternList As IList)
		WriteKeyArray(_section_match_pattern, strFilePath, patternList)
	End Sub

#End Region



#Region "Property"

	Public Property DeleteEmptyFolder() As Boolean
		Get
			Return _deleteEmptyFolder
		End Get
		Set(ByVal Value As Boolean)
			_deleteEmptyFolder = Value
		End Set
	End Property

	Public Property ClearFileAttribute() As Boolean
		Get
			Return _clearFileAttribute
		End Get
		Set(ByVal Value As Boolean)
			_clearFileAttribute = Value
		End Set
	End Property

	Public Property CopyAllFile() As Boolean
		Get
			Return _copyAllFile
		End Get
		Set(ByVal Value As Boolean)
			_copyAllFile = Value
		End Set
	End Property

#End Region
End Class
