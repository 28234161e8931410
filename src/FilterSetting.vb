' Lets the user edit the list of file-name patterns held by an OptionInfo object, which must be
' assigned before the form loads. On load the list box is filled from MatchPattern. Add, delete
' and clear then edit only the list box, and save and read exchange it with a pattern file through
' OptionInfo. Only OK copies the list back into MatchPattern and persists it, so Cancel discards
' every edit, including a list read from a file.
Imports System
Imports System.IO
Imports System.Collections

Public Class FilterSetting

	Public Sub New()
		MyBase.New()

		'この呼び出しは、Windowsフォーム デザイナに必要です。
		InitializeComponent()

		'InitializeComponent() 呼び出しの後で初期化を追加してください。

	End Sub

	'オプション情報
	Private optinf As OptionInfo

	'プロパティ

	'オプション
	Public Property OptionInfo() As OptionInfo
		Get
			OptionInfo = optinf
		End Get
		Set(ByVal Value As OptionInfo)
			optinf = Value
		End Set
	End Property

	'イベントプロシージャ

	'フォーム
	Private Sub FilterSetting_Load( _
		ByVal sender As Object, _
		ByVal e As System.EventArgs) _
		Handles MyBase.Load

		If optinf Is Nothing Then
			Close()
		End If

		Dim patternEnum As IEnumerator = optinf.MatchPattern.GetEnumerator()

		With lvPattern
			' BeginUpdate and EndUpdate hold back repainting while the box is refilled item by
			' item.
			.BeginUpdate()
			.Items.Clear()
			While (patternEnum.MoveNext())
				' Going through the helper drops blank and repeated patterns already stored in the
				' options.
				lvPattern_addUniquePattern(patternEnum.Current)
			End While
			.EndUpdate()
		End With

	End Sub

	'対象ファイル追加
	Private Sub btnAdd_Click( _
		ByVal sender As System.Object, _
		ByVal e As System.EventArgs) _
		Handles btnAdd.Click

		Dim newPattern As String = InputBox( _
				"対象ファイルパターンを入力して下さい。" & _
				System.Environment.NewLine & _
				"（*でワイルド・カード指定ができます）", _
				"対象パターン追加")

		' Cancelling the InputBox returns an empty string, which the helper then ignores.
		newPattern = Trim(newPattern)
		If (Not WildCardMatching.IsProperPattern(newPattern)) Then
			MessageBox.Show("*は複数回使えません。", "対象パターン追加エラー")
			' A pattern that IsProperPattern rejects is blanked so that the call below adds
			' nothing.
			newPattern = ""
		End If

		Me.lvPattern_addUniquePattern(newPattern)

	End Sub

	Private Sub lvPattern_addUniquePattern(ByVal pattern As String)

		If (0 < pattern.Length) Then
			' Contains compares items with string equality, which is case-sensitive, so "*.txt"
			' and "*.TXT" are both kept.
			If Not lvPattern.Items.Contains(pattern) Then
				lvPattern.Items.Add(pattern)
			End If
		End If

	End Sub

	'対象ファイル削除
	Private Sub btnDelete_Click( _
		ByVal sender As System.Object, _
		ByVal e As System.EventArgs) _
		Handles btnDelete.Click

		With Me.lvPattern
			' SelectedIndex is -1 when nothing is selected, so the button then does nothing.
			If 0 <= .SelectedIndex Then
				Dim i As Integer = .SelectedIndex
				.Items.RemoveAt(i)

				If 0 < .Items.Count Then
					' Moves the selection to the item that took the removed one's place, or to the
					' new last item. With 3 items, removing index 2 selects Min(2,1)=1, while
					' removing index 0 selects 0.
					.SetSelected( _
						Math.Min(i, .Items.Count - 1), _
						True)
				End If
			End If
		End With
	End Sub

	'対象ファイル全削除
	Private Sub btnClear_Click( _
		ByVal sender As System.Object, _
		ByVal e As System.EventArgs) _
		Handles btnClear.Click

		' Button2 (Cancel) is the default button, so pressing Enter does not wipe the list.
		If System.Windows.Forms.DialogResult.OK _
					= System.Windows.Forms.MessageBox.Show( _
						"全ての項目を削除します。" & _
						System.Environment.NewLine & _
						"よろしいですか？", _
						"全削除確認", _
						MessageBoxButtons.OKCancel, _
						MessageBoxIcon.Question, _
						MessageBoxDefaultButton.Button2) Then

			Me.lvPattern.Items.Clear()

		End If

	End Sub

	'設定ファイル保存
	Private Sub btnSave_Click( _
		ByVal sender As System.Object, _
		ByVal e As System.EventArgs) _
		Handles btnSave.Click

		' Copies the current list box items into a separate ArrayList.
		Dim currentPatterns As New ArrayList(lvPattern.Items)

		If Not currentPatterns Is Nothing Then

			Dim sfd As New SaveFileDialog()

			'ファイル名を設定する
			sfd.FileName = "new_pattern.ptn"
			'はじめに表示されるフォルダを指定する
			sfd.InitialDirectory = System.IO.Directory.GetCurrentDirectory()
			'[ファイルの種類]に表示される選択肢を指定する
			sfd.Filter = "パターンファイル(*.ptn)|*.ptn|すべてのファイル(*.*)|*.*"
			'[ファイルの種類]ではじめに選択されるものを指定する
			sfd.FilterIndex = 1
			'タイトルを設定する
			sfd.Title = "保存先のファイルを指定"

			'ダイアログを表示する
			If sfd.ShowDialog() = DialogResult.OK Then
				' Writes only to the chosen file, and MatchPattern is left unchanged.
				optinf.SaveMatchCase(sfd.FileName, currentPatterns)
			End If

			sfd.Dispose()

			sfd = Nothing

			currentPatterns = Nothing
		End If

	End Sub

	'設定ファイル読込
	Private Sub btnRead_Click( _
		ByVal sender As System.Object, _
		ByVal e As System.EventArgs) _
		Handles btnRead.Click

		Dim ofd As New OpenFileDialog()

		'ファイル名を設定
		'（空の文字列を指定）
		ofd.FileName = ""

		'はじめに表示されるフォルダを指定する
		ofd.InitialDirectory = System.IO.Directory.GetCurrentDirectory()
		'[ファイルの種類]に表示される選択肢を指定する
		ofd.Filter = "パターンファイル(*.ptn)|*.ptn|すべてのファイル(*.*)|*.*"
		'[ファイルの種類]ではじめに選択されるものを指定する
		ofd.FilterIndex = 1
		'タイトルを設定する
		ofd.Title = "開くファイルを選択"
		'ダイアログを表示する
		If ofd.ShowDialog() = DialogResult.OK Then
			' The loaded list replaces the box contents entirely, and blanks and duplicates from
			' the file are dropped.
			Dim loadedPatterns As ArrayList = optinf.GetMatchCase(ofd.FileName)

			With Me.lvPattern
				.BeginUpdate()
				.Items.Clear()

				Dim patternEnum As IEnumerator = loadedPatterns.GetEnumerator()
				While patternEnum.MoveNext()
					lvPattern_addUniquePattern(patternEnum.Current)
				End While

				.EndUpdate()
			End With
		End If

		ofd.Dispose()
		ofd = Nothing

	End Sub

	'OKが押された時の処理
	Private Sub btnOk_Click( _
		ByVal sender As System.Object, _
		ByVal e As System.EventArgs) _
		Handles btnOk.Click

		Dim currentPatterns As New ArrayList(lvPattern.Items)

		If Not currentPatterns Is Nothing Then
			' The options keep this copy, not the list box collection itself.
			optinf.MatchPattern = currentPatterns
		End If

		' The overload without arguments persists the options that were just updated.
		optinf.SaveMatchCase()

		currentPatterns = Nothing

		Close()

	End Sub

	'キャンセルが押された時の処理
	Private Sub btnCancel_Click( _
		ByVal sender As System.Object, _
		ByVal e As System.EventArgs) _
		Handles btnCancel.Click

		Close()
	End Sub
End Class
