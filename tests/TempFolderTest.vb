' The tests change the current folder and create forms, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Gives each test a new temporary folder, deleted afterwards.
''' </summary>
Public MustInherit Class TempFolderTest
	Implements IDisposable

	Protected ReadOnly root As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

	Protected Sub New()
		Directory.CreateDirectory(root)
	End Sub

	Public Sub Dispose() Implements IDisposable.Dispose
		Directory.SetCurrentDirectory(Path.GetTempPath())
		Directory.Delete(root, True)
	End Sub

End Class
