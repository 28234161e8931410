' Copies a source folder tree into a new subfolder of the destination that bears the source
' folder's last name, and reports how many folders and files it made. FromFolder, ToFolder and
' OptionInfo must be set before Execute. Execute checks that both folders exist, resets the
' counters and copies recursively. Only files that pass the option's pattern filter are copied.
' Afterwards it can delete the folders left empty and lower the folder count to match. Any
' exception is shown in a message box and turns the result into False.
Imports System
Imports System.IO

Public NotInheritable Class Fopy

	'プライベートメンバー

	'ディレクトリ区切り文字
	Private ReadOnly directoryDelimiter As Char

	'コピー元ディレクトリ
	Private strFromFolder As String

	'コピー先ディレクトリ
	Private strToFolder As String

	'複写時のディレクトリ数
	Private intDirCnt As Integer

	'複写時のファイル数
	Private intFileCnt As Integer

	'オプション情報
	Private optinf As OptionInfo


	'プロパティ

	'コピー元ディレクトリプロパティ
	Public Property FromFolder() As String
		Get
			FromFolder = strFromFolder
		End Get
		Set(ByVal Value As String)
			strFromFolder = Value
		End Set
	End Property

	'コピー先ディレクトリプロパティ
	Public Property ToFolder() As String
		Get
			ToFolder = strToFolder
		End Get
		Set(ByVal Value As String)
			strToFolder = Value
		End Set
	End Property

	'複写時のディレクトリ数
	Public ReadOnly Property DirCount() As Integer
		Get
			DirCount = intDirCnt
		End Get
	End Property

	'複写時のファイル数
	Public ReadOnly Property FileCount() As Integer
		Get
			FileCount = intFileCnt
		End Get
	End Property

	'オプション
	Public Property OptionInfo() As OptionInfo
		Get
			OptionInfo = optinf
		End Get
		Set(ByVal Value As OptionInfo)
			optinf = Value
		End Set
	End Property

	'コンストラクタ
	Public Sub New(ByVal _directoryDelimiter As Char)

		' The delimiter is used both to join paths and to cut the last name off a path.
		directoryDelimiter = _directoryDelimiter

	End Sub

	'フォルダコピー実行
	Public Function Execute() As Boolean

		Dim isOK As Boolean = True

		Try
			If Me.ErrorCheck() Then
				' Counters are reset only when the check passes, so a failed run keeps the
				' previous counts.
				Me.intDirCnt = 0
				Me.intFileCnt = 0
				' FolderCopy returns the top folder it created, and the cleanup works only beneath
				' and on it.
				Me.ArrangeFolder( _
					Me.FolderCopy(strFromFolder, strToFolder))
			Else
				isOK = False
			End If
		Catch ex As Exception
			isOK = False
			MessageBox.Show(ex.ToString(), "Fopy - Error")
		End Try

		Return isOK

	End Function

	'プライベートメソッド

	'エラーチェック
	Private Function ErrorCheck() As Boolean

		'コピー元・コピー先フォルダが実在するか
		If _
			Not System.IO.Directory.Exists(strFromFolder) _
			OrElse Not System.IO.Directory.Exists(strToFolder) _
		Then
			Return False
		End If

		Return True

	End Function

	'フォルダコピー処理
	Private Function FolderCopy( _
		ByRef strInputDir As String, _
		ByRef strOutputDir As String) As String

		'指定ディレクトリ内のファイル一覧取得
		Dim arFileList() As String = _
			Directory.GetFiles(strInputDir)
		'指定ディレクトリ内のフォルダ一覧取得
		Dim arDirList() As String = _
			Directory.GetDirectories(strInputDir)

		'コピー先フォルダ作成
		Dim strNewDir As String = _
			strOutputDir & directoryDelimiter & Me.GetFileDirName(strInputDir.TrimEnd(directoryDelimiter))
		' With "C:\src\" and '\', the trimmed path "C:\src" gives the name "src", so the target
		' becomes ToFolder & "\src". CreateDirectory also succeeds when the folder already exists.
		Directory.CreateDirectory(strNewDir)
		Me.intDirCnt += 1

		'フォルダ内にファイルが在る場合
		If 0 < arFileList.Length Then
			Me.FileCopy(arFileList, strNewDir)
		End If

		'更にフォルダ内にフォルダが在る場合
		If 0 < arDirList.Length Then
			For Each strInput As String In arDirList
				' Each subfolder is copied under the folder just created, so the nesting is
				' mirrored. The returned path is not needed here.
				Me.FolderCopy(strInput, strNewDir)
			Next strInput
		End If

		Return strNewDir

	End Function

	'ファイルコピー処理
	Private Sub FileCopy( _
		ByRef strFileList() As String, _
		ByRef strOutputDir As String)

		For Each strInputFile As String In strFileList

			If Me.IsReleaseFile(strInputFile) Then

				Dim strOutputFile As String = _
					strOutputDir & directoryDelimiter & Me.GetFileDirName(strInputFile)

				' Passing True overwrites a file of the same name that is already in the target.
				File.Copy(strInputFile, strOutputFile, True)
				Me.intFileCnt += 1

				If optinf.ClearFileAttribute Then
					' Attributes are reset only on the copy, and the source file keeps its own.
					System.IO.File.SetAttributes(strOutputFile, IO.FileAttributes.Normal)
				End If

			End If

		Next strInputFile

	End Sub

	'対象ファイルが開放対象か否か
	Private Function IsReleaseFile(ByVal strFilePath As String) As Boolean

		If optinf.CopyAllFile Then
			Return True
		End If

		Dim strFileName As String = Me.GetFileDirName(strFilePath)

		Dim patternEnum As IEnumerator = optinf.MatchPattern.GetEnumerator
		While (patternEnum.MoveNext())
			' The first matching pattern accepts the file, so an empty pattern list copies nothing
			' unless CopyAllFile is set.
			If WildCardMatching.IsMatch(strFileName, patternEnum.Current) Then
				Return True
			End If
		End While

		Return False

	End Function

	'ディレクトリ・フォルダ名取得
	Private Function GetFileDirName(ByVal strPath As String) As String

		With strPath
			' "C:\a\b.txt" gives "b.txt". When there is no delimiter, LastIndexOf returns -1 and
			' the whole string comes back.
			Return .Substring(.LastIndexOf(directoryDelimiter) + 1)
		End With

	End Function

	'フォルダクリーン
	Private Sub ArrangeFolder( _
		ByVal strNewDir As String)

		'空のフォルダを削除する
		If optinf.DeleteEmptyFolder Then
			Me.RemoveEmptyFolder(strNewDir)
		End If

	End Sub

	'空のフォルダを削除する
	Private Sub RemoveEmptyFolder(ByVal strDir As String)

		'再帰的処理

		'指定ディレクトリ内のファイル一覧取得
		Dim arFileList() As String = _
			Directory.GetFiles(strDir)
		'指定ディレクトリ内のフォルダ一覧取得
		Dim arDirList() As String = _
			Directory.GetDirectories(strDir)

		If 0 < arDirList.Length Then
			For Each _strDir As String In arDirList
				' Children are cleaned first, so a folder that only held empty folders can itself
				' become empty.
				Me.RemoveEmptyFolder(_strDir)
			Next _strDir
		End If

		' The subfolders are listed again because the recursion may have deleted some of them. The
		' file list needs no refresh, since only folders are removed.
		arDirList = Directory.GetDirectories(strDir)

		If arFileList.Length <= 0 _
					AndAlso arDirList.Length <= 0 Then

			Directory.Delete(strDir)
			' Keeps DirCount equal to the number of copied folders that remain, and the top folder
			' itself may be removed.
			Me.intDirCnt -= 1
		End If

	End Sub

End Class
