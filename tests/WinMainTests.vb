Imports System.Reflection

Public Class WinMainTests
	Inherits TempFolderTest

	<Fact>
	Public Sub StartOpensTheWindowWithItsResourcesAndFourTabs()
		' Constructing the form without showing it is enough to load the icon, the picture and the
		' tab captions.
		Using form As New WinMain()
			Assert.NotNull(form.Icon)
			Assert.NotNull(form.pbAppIcon.Image)
			Assert.Equal(New String() {"From-To", "対象ファイル", "動作設定", "バージョン情報"}, _
				form.tabCtrl.TabPages.Cast(Of TabPage)().Select(Function(p) p.Text).ToArray())
		End Using
	End Sub

	<Fact>
	Public Sub DroppedFileGivesTheFolderThatHoldsIt()
		Dim dropped As String = Path.Combine(root, "a.txt")
		' The dropped file need not exist; only its path is used.
		Dim args As New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {dropped}), _
			0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
		Using form As New WinMain()
			' OnDragDrop is protected, so reflection calls it to raise DragDrop on the combo as a
			' real drop would.
			GetType(Control).GetMethod("OnDragDrop", BindingFlags.NonPublic Or BindingFlags.Instance) _
				.Invoke(form.cboInFolder, New Object() {args})
			Assert.Equal(root, form.cboInFolder.Text)
		End Using
	End Sub

	<Fact>
	Public Sub HistoriesAreReadAtStartAndSavedAtClose()
		File.WriteAllText(Path.Combine(root, "fopy.ini"), _
			"[InputHistory]" & vbLf & "0=/in/one" & vbLf & "1=/in/two" & vbLf & _
			"[OutputHistory]" & vbLf & "0=/out/one" & vbLf)
		' The form finds fopy.ini through the current folder, which is why the file sits in root.
		Directory.SetCurrentDirectory(root)

		' No Using block here: Close on a shown form disposes it, and closing is what saves the
		' histories.
		Dim form As New WinMain()
		form.Show()
		Assert.Equal(New Object() {"/in/one", "/in/two"}, form.cboInFolder.Items.Cast(Of Object)().ToArray())
		Assert.Equal(New Object() {"/out/one"}, form.cboOutFolder.Items.Cast(Of Object)().ToArray())
		' The new front item is saved first, so saving follows the combo's order.
		form.cboOutFolder.Items.Insert(0, "/out/new")
		form.Close()

		Dim saved As New OptionInfo(Path.Combine(root, "fopy.ini"))
		saved.LoadInifile()
		Assert.Equal(New Object() {"/in/one", "/in/two"}, saved.InputHistory.ToArray())
		Assert.Equal(New Object() {"/out/new", "/out/one"}, saved.OutputHistory.ToArray())
	End Sub

End Class
