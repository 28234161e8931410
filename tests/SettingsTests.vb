''' <summary>
''' Tests how OptionInfo reads and writes its ini file and pattern files, and how the pattern dialog
''' hands its list back for saving. Each test checks the result by loading into a fresh OptionInfo
''' on the same path.
''' </summary>
Public Class SettingsTests
	Inherits TempFolderTest

	Private ReadOnly iniPath As String = Path.Combine(root, "fopy.ini")

	<Fact>
	Public Sub LoadDropsPatternsWithTwoWildCardsAndMissingFileLeavesListsEmpty()
		' No ini file exists yet, so loading must leave both lists empty rather than fail.
		Dim missing As New OptionInfo(iniPath)
		missing.LoadInifile()
		Assert.Empty(missing.MatchPattern)
		Assert.Empty(missing.InputHistory)

		File.WriteAllText(iniPath, "[MatchPattern]" & vbLf & "0=*.txt" & vbLf & "1=*a*" & vbLf & "2=read*" & vbLf)
		Dim optinf As New OptionInfo(iniPath)
		optinf.LoadInifile()
		' *a* has two wild cards and is dropped; the kept entries keep their order.
		Assert.Equal(New Object() {"*.txt", "read*"}, optinf.MatchPattern.ToArray())
	End Sub

	<Fact>
	Public Sub SavingFewerEntriesReplacesTheWholeSection()
		Dim optinf As New OptionInfo(iniPath)
		optinf.InputHistory = New ArrayList(New String() {"/a", "/b", "/c", "/d", "/e"})
		optinf.SaveInifile()
		optinf.InputHistory = New ArrayList(New String() {"/x", "/y", "/z"})
		optinf.SaveInifile()

		Dim saved As New OptionInfo(iniPath)
		saved.LoadInifile()
		Assert.Equal(New Object() {"/x", "/y", "/z"}, saved.InputHistory.ToArray())
		' If the section were merged rather than replaced, keys 3 and 4 from the five-entry save
		' would survive.
		Assert.DoesNotContain("3=", File.ReadAllText(iniPath))
	End Sub

	<Fact>
	Public Sub PatternFileIsWrittenAndReadBack()
		Dim ptnPath As String = Path.Combine(root, "new_pattern.ptn")
		Dim optinf As New OptionInfo(iniPath)
		optinf.SaveMatchCase(ptnPath, New ArrayList(New String() {"*.vb", "read*"}))

		Assert.Equal(New Object() {"*.vb", "read*"}, optinf.GetMatchCase(ptnPath).ToArray())
		' Writing a pattern file must not create the settings file.
		Assert.False(File.Exists(iniPath))
	End Sub

	<Fact>
	Public Sub PatternDialogOkWritesTheListToTheSettingsFile()
		Dim optinf As New OptionInfo(iniPath)
		optinf.MatchPattern.Add("*.txt")
		Using dialog As New FilterSetting()
			dialog.OptionInfo = optinf
			dialog.Show()
			dialog.lvPattern.Items.Add("*.log")
			dialog.btnOk.PerformClick()
		End Using

		Dim saved As New OptionInfo(iniPath)
		saved.LoadInifile()
		' *.txt comes first, so the list already held the OptionInfo patterns after Show, and OK
		' saves it in list order.
		Assert.Equal(New Object() {"*.txt", "*.log"}, saved.MatchPattern.ToArray())
	End Sub

End Class
