''' <summary>
''' Tests copying the src tree into dst through Execute under different OptionInfo settings. Fopy
''' places the copy at dst/src. The constructor builds a fixed tree, so each test's expected files
''' and counts can be read from it. Copy sets up a Fopy and requires Execute to succeed, and
''' CopiedFiles lists the results as sorted relative paths. Tests that expect failure or need an
''' unusual FromFolder build their Fopy by hand.
''' </summary>
Public Class FopyTests
	Inherits TempFolderTest

	Private ReadOnly source As String = Path.Combine(root, "src")
	Private ReadOnly target As String = Path.Combine(root, "dst")
	''' <summary>
	''' Fopy keeps the source folder's own name, so the copy lands one level below target.
	''' </summary>
	Private ReadOnly copied As String = Path.Combine(target, "src")

	Public Sub New()
		' sub/logs holds only a .log file, so a *.txt filter leaves its copy empty; empty holds
		' nothing at all.
		Directory.CreateDirectory(Path.Combine(source, "sub", "logs"))
		Directory.CreateDirectory(Path.Combine(source, "empty"))
		Directory.CreateDirectory(target)
		File.WriteAllText(Path.Combine(source, "a.txt"), "a")
		File.WriteAllText(Path.Combine(source, "b.log"), "b")
		File.WriteAllText(Path.Combine(source, "sub", "c.txt"), "c")
		File.WriteAllText(Path.Combine(source, "sub", "logs", "d.log"), "d")
	End Sub

	' Joins Fopy as btnOutput_Click does.
	Private Function Copy(ByVal optinf As OptionInfo, ByVal toFolder As String) As Fopy
		Dim copyFile As New Fopy(Path.DirectorySeparatorChar)
		copyFile.FromFolder = source
		copyFile.ToFolder = toFolder
		copyFile.OptionInfo = optinf
		Assert.True(copyFile.Execute())
		Return copyFile
	End Function

	Private Function CopiedFiles() As String()
		Return Directory.GetFiles(copied, "*", SearchOption.AllDirectories) _
			.Select(Function(f) f.Substring(copied.Length + 1)).OrderBy(Function(f) f).ToArray()
	End Function

	<Fact>
	Public Sub CopiesMatchingFilesAndDeletesEmptyFolders()
		Dim optinf As New OptionInfo(Path.Combine(root, "fopy.ini"))
		optinf.MatchPattern.Add("*.txt")
		optinf.DeleteEmptyFolder = True

		Dim copyFile As Fopy = Copy(optinf, target)

		Assert.Equal(New String() {"a.txt", Path.Combine("sub", "c.txt")}, CopiedFiles())
		Assert.False(Directory.Exists(Path.Combine(copied, "sub", "logs")))
		Assert.False(Directory.Exists(Path.Combine(copied, "empty")))
		' After the empty folders go, only src and sub remain, and they hold a.txt and c.txt,
		' which gives both counts of two.
		Assert.Equal(2, copyFile.DirCount)
		Assert.Equal(2, copyFile.FileCount)
	End Sub

	<Fact>
	Public Sub CopiesAllFilesAndKeepsEmptyFolders()
		Dim optinf As New OptionInfo(Path.Combine(root, "fopy.ini"))
		optinf.CopyAllFile = True

		Dim copyFile As Fopy = Copy(optinf, target)

		Assert.Equal(4, CopiedFiles().Length)
		Assert.True(Directory.Exists(Path.Combine(copied, "empty")))
		' With every file copied and empty folders kept, the counts equal the tree: four folders
		' (src, sub, logs, empty) and four files.
		Assert.Equal(4, copyFile.DirCount)
		Assert.Equal(4, copyFile.FileCount)
	End Sub

	<Fact>
	Public Sub ClearsTheReadOnlyAttributeOnlyWhenAsked()
		File.SetAttributes(Path.Combine(source, "a.txt"), FileAttributes.ReadOnly)
		Dim optinf As New OptionInfo(Path.Combine(root, "fopy.ini"))
		optinf.MatchPattern.Add("a.txt")

		Copy(optinf, target)
		' A second target leaves the first run's read-only copy in place for the check, and the
		' same OptionInfo is reused with only the flag changed.
		Dim cleared As String = Path.Combine(root, "cleared")
		Directory.CreateDirectory(cleared)
		optinf.ClearFileAttribute = True
		Copy(optinf, cleared)

		Assert.True(File.GetAttributes(Path.Combine(copied, "a.txt")).HasFlag(FileAttributes.ReadOnly))
		Assert.False(File.GetAttributes(Path.Combine(cleared, "src", "a.txt")).HasFlag(FileAttributes.ReadOnly))
	End Sub

	<Fact>
	Public Sub SourceEndingWithTheDelimiterIsCopiedUnderItsName()
		Dim copyFile As New Fopy(Path.DirectorySeparatorChar)
		copyFile.FromFolder = source & Path.DirectorySeparatorChar
		copyFile.ToFolder = target
		copyFile.OptionInfo = New OptionInfo(Path.Combine(root, "fopy.ini"))
		copyFile.OptionInfo.MatchPattern.Add("*.txt")

		Assert.True(copyFile.Execute())
		' The trailing separator must not change the folder name, so dst holds only dst/src.
		Assert.Equal(New String() {copied}, Directory.GetFileSystemEntries(target))
	End Sub

	<Fact>
	Public Sub MissingSourceFolderCopiesNothing()
		' Built by hand because Copy asserts that Execute returns True.
		Dim copyFile As New Fopy(Path.DirectorySeparatorChar)
		copyFile.FromFolder = Path.Combine(root, "missing")
		copyFile.ToFolder = target
		copyFile.OptionInfo = New OptionInfo(Path.Combine(root, "fopy.ini"))

		Assert.False(copyFile.Execute())
		Assert.Empty(Directory.GetFileSystemEntries(target))
	End Sub

End Class
